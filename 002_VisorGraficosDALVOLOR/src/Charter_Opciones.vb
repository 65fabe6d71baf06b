Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>
''' Clase de gestión de opciones del Charter.
''' </summary>
''' <remarks></remarks>
Public Class Charter_Opciones

    'CONSTRUCTOR
    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <remarks></remarks>
    Sub New()
        'Iniciamos componentes
        InitializeComponent()
    End Sub

    'VARIABLES COMUNES
    Private GrafPrincipal As Charter_Grafico
    Private LectorDatos As ControlDatos
    Private MinValueY As Double
    Private MinValueY2 As Double
    Private FiltroValor As Double


    'PROPIEDADES

    ''' <summary>
    ''' Control de datos. Necesario para obtener datos
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public WriteOnly Property AsignarDatos() As ControlDatos
        Set(ByVal value As ControlDatos)
            LectorDatos = value
        End Set
    End Property

    ''' <summary>
    ''' Conjunto gráfico al que afecta este diseño.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public WriteOnly Property AsignarGrafico() As Charter_Grafico
        Set(ByVal value As Charter_Grafico)
            GrafPrincipal = value
            ' This links the chart back to this panel. Every handler dereferences GrafPrincipal,
            ' so this must be assigned before the user can touch any control.
            GrafPrincipal.AsignarDisenyo = Me
        End Set
    End Property

    'FUNCIONES 
    ''' <summary>
    ''' Carga inicial
    ''' </summary>
    ''' <remarks></remarks>
    Sub Charter_Opciones_Load()
        ' LectorDatos must be assigned through AsignarDatos first. TB_Y is not filled here and
        ' keeps its current text.
        TB_Titulo.Text = LectorDatos.DameTituloVentana
        TB_X.Text = LectorDatos.DameTituloEjeX
    End Sub

    ''' <summary>
    ''' Mediante este botón se puede limpiar el gráfico actual
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BT_Limpiar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Limpiar.Click
        'Ante la posibilidad de pulsar por error
        Dim RespuestaUsuario As Integer = MsgBox(My.Resources.BorrarTodasSeries, MsgBoxStyle.YesNo, My.Resources.Atencion)
        'Si reponde afirmativamente...
        If RespuestaUsuario = MsgBoxResult.Yes Then
            ' Any other answer leaves the chart as it is.
            GrafPrincipal.LimpiarGrafico()
        End If
    End Sub

    ''' <summary>
    ''' Asignar títulos al gráfico
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BT_Titulo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Titulo.Click
        ' All three titles are applied together, and only on this click. Empty boxes set empty
        ' titles.
        GrafPrincipal.TítuloPrincipal = TB_Titulo.Text
        GrafPrincipal.TituloEjeX = TB_X.Text
        GrafPrincipal.TituloEjeY = TB_Y.Text
    End Sub

    ''' <summary>
    ''' Establecer el Zoom del gráfico hasta sus dimensiones básicas.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BT_Extend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Extend.Click
        GrafPrincipal.ZoomToExtend()
    End Sub

    ''' <summary>
    ''' Aumentar el Zoom.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BT_ZoomIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_ZoomIn.Click
        GrafPrincipal.ZoomIn()
    End Sub

    ''' <summary>
    ''' Disminuir el zoom actual del Gráfico
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BT_ZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_ZoomOut.Click
        GrafPrincipal.ZoomOut()
    End Sub

    ''' <summary>
    ''' Eliminar color de fondo de la propia imagen del gráfico
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CkB_Fondo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CkB_Fondo.CheckedChanged
        'Control del CheckBox
        If CkB_Fondo.Checked Then
            GrafPrincipal.FondoTransparente = False
        Else
            GrafPrincipal.FondoTransparente = True
        End If
    End Sub

    ''' <summary>
    ''' No utilizar la leyenda embebida en el propio gráfico.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CBox_OcultarLeyenda_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBox_OcultarLeyenda.CheckedChanged
        If CBox_OcultarLeyenda.Checked Then
            GrafPrincipal.LeyendaSeries = False
        Else
            GrafPrincipal.LeyendaSeries = True
        End If
    End Sub

    ''' <summary>
    ''' OPCIONES DE REJILLA
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CB_Abcisas_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_Abcisas.CheckedChanged
        If CB_Abcisas.Checked Then
            ' Only the first chart area is affected; other areas keep their grids.
            GrafPrincipal.Chart1.ChartAreas(0).AxisX.MajorGrid.Enabled = False
        Else
            GrafPrincipal.Chart1.ChartAreas(0).AxisX.MajorGrid.Enabled = True
        End If
    End Sub

    Private Sub CB_Ordenadas1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_Ordenadas1.CheckedChanged
        If CB_Ordenadas1.Checked Then
            GrafPrincipal.Chart1.ChartAreas(0).AxisY.MajorGrid.Enabled = False
        Else
            GrafPrincipal.Chart1.ChartAreas(0).AxisY.MajorGrid.Enabled = True
        End If
    End Sub

    Private Sub CB_Ordenadas2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_Ordenadas2.CheckedChanged
        If CB_Ordenadas2.Checked Then
            GrafPrincipal.Chart1.ChartAreas(0).AxisY2.MajorGrid.Enabled = False
        Else
            GrafPrincipal.Chart1.ChartAreas(0).AxisY2.MajorGrid.Enabled = True
        End If
    End Sub

    Private Sub CB_NoNegativos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_NoNegativos.CheckedChanged
        If CB_NoNegativos.Checked Then
            ' The current minima are saved before being forced to 0 so that unchecking can put
            ' them back. Limits applied with Button1 while this is checked are overwritten on
            ' uncheck by these saved values.
            MinValueY = GrafPrincipal.Chart1.ChartAreas(0).AxisY.Minimum
            MinValueY2 = GrafPrincipal.Chart1.ChartAreas(0).AxisY2.Minimum
            GrafPrincipal.Chart1.ChartAreas(0).AxisY.Minimum = 0
            GrafPrincipal.Chart1.ChartAreas(0).AxisY2.Minimum = 0
        Else
            GrafPrincipal.Chart1.ChartAreas(0).AxisY.Minimum = MinValueY
            GrafPrincipal.Chart1.ChartAreas(0).AxisY2.Minimum = MinValueY2
        End If
    End Sub

    Private Sub CB_Valores999_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_Valores999.CheckedChanged
        If CB_Valores999.Checked Then
            'Comprobamos si el campo esta vacio
            If TB_Valor.Text = "" OrElse Not IsNumeric(TB_Valor.Text) Then
                ' Sentinel meaning "no filter applied". The unchecked branch tests for it so that
                ' unchecking after an empty or non-numeric entry changes nothing.
                FiltroValor = 1234567894
                Return
            End If
            'Establecemos el valor
            FiltroValor = CDbl(TB_Valor.Text)
            'Recorremos las series y buscamos el punto. Podemos eliminar el Marker (punto de dato serie)
            For Each serie As Series In GrafPrincipal.Chart1.Series
                ' The non-Point branch also styles point x + 1, when there is one.
                For x = 0 To serie.Points.Count - 1
                    ' This is an exact Double comparison on the first Y value only. For example,
                    ' -999 matches -999.0 but not -999.0001.
                    If serie.Points(x).YValues(0) = FiltroValor Then
                        If serie.ChartType = SeriesChartType.Point Then
                            serie.Points(x).MarkerColor = Color.Transparent
                        Else
                            ' For non-Point series, both this point and the following one lose
                            ' their marker and border, so that the drawing between them disappears
                            ' too.
                            serie.Points(x).MarkerStyle = MarkerStyle.None
                            serie.Points(x).BorderWidth = 0
                            If x + 1 < serie.Points.Count Then
                                serie.Points(x + 1).MarkerStyle = MarkerStyle.None
                                serie.Points(x + 1).BorderWidth = 0
                            End If
                        End If
                    End If
                Next
            Next
        Else
            ' Restoring uses FiltroValor as captured when the box was checked. Editing TB_Valor
            ' while it is checked has no effect on which points are restored.
            If FiltroValor = 1234567894 Then Return
            'Recorremos las series y buscamos el punto. Podemos eliminar el Marker (punto de dato serie)
            For Each serie As Series In GrafPrincipal.Chart1.Series
                For x = 0 To serie.Points.Count - 1
                    If serie.Points(x).YValues(0) = FiltroValor Then
                        If serie.ChartType = SeriesChartType.Point Then
                            serie.Points(x).MarkerColor = serie.MarkerColor
                        Else
                            ' Restored points take the series-level marker and border, so any
                            ' earlier per-point style on them is replaced.
                            serie.Points(x).MarkerStyle = serie.MarkerStyle
                            serie.Points(x).BorderWidth = serie.BorderWidth
                            If x + 1 < serie.Points.Count Then
                                serie.Points(x + 1).MarkerStyle = serie.MarkerStyle
                                serie.Points(x + 1).BorderWidth = serie.BorderWidth
                            End If
                        End If
                    End If
                Next
            Next
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If TB_Min.Text <> "" Then
            Try
                ' CDbl parses using the current culture, so under a Spanish culture "1,5" is 1.5.
                ' Text that cannot be converted throws and is ignored, leaving both axes
                ' unchanged.
                GrafPrincipal.Chart1.ChartAreas(0).AxisY.Minimum = CDbl(TB_Min.Text)
                GrafPrincipal.Chart1.ChartAreas(0).AxisY2.Minimum = CDbl(TB_Min.Text)
            Catch ex As Exception

            End Try
        End If
        ' An empty box leaves that limit untouched, so the minimum and maximum can be set
        ' independently.
        If TB_max.Text <> "" Then
            Try
                GrafPrincipal.Chart1.ChartAreas(0).AxisY.Maximum = CDbl(TB_max.Text)
                GrafPrincipal.Chart1.ChartAreas(0).AxisY2.Maximum = CDbl(TB_max.Text)
            Catch ex As Exception

            End Try
        End If

    End Sub

End Class
