Option Explicit On
Imports System
Imports System.Windows
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing

Public Class Charter_Edicion

    Dim colorSerie As Color
    Dim coloreado As Boolean = False
    Dim barras As Boolean = False
    Dim GrafPrincipal As Charter_Grafico
    Dim Simrisk As Boolean = False

    ''' <summary>
    ''' This must be set before Charter_Edicion_Load, because every series lookup goes through
    ''' GrafPrincipal. It also registers this panel with the chart.
    ''' </summary>
    WriteOnly Property AsignarGrafico() As Charter_Grafico
        Set(ByVal value As Charter_Grafico)
            GrafPrincipal = value
            GrafPrincipal.AsignarEdicion = Me
        End Set
    End Property

    WriteOnly Property EsSimrisk() As Boolean
        Set(ByVal value As Boolean)
            Simrisk = value
        End Set
    End Property


    ''' <summary>
    ''' This has no Handles clause, so it must be called explicitly after AsignarGrafico and
    ''' EsSimrisk are set.
    ''' </summary>
    Sub Charter_Edicion_Load()
        CargaCBSeries()
        LB_TipoCurv.Visible = False 'Para que no se vea antes de seleccionar el tipo de curva.
        CB_TipoLinea.Visible = False

        ' The earlier hiding of the line-type combo is overridden here in both branches.
        If Simrisk Then
            CB_Eje.Visible = False
            Label5.Visible = False
            CB_TipoCurva.Visible = False
            CB_TipoLinea.Visible = False
            Label4.Visible = False
            LB_TipoCurv.Visible = False
        Else
            CB_Eje.Visible = True
            Label5.Visible = True
            CB_TipoCurva.Visible = True
            CB_TipoLinea.Visible = True
            Label4.Visible = True
            LB_TipoCurv.Visible = True
        End If
    End Sub


    Private Sub BT_Guardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Guardar.Click

        Dim tipografico, tipolinea As Integer

        ' Comprobaciones calls CB_Series.SelectedItem.ToString, so the method must not be reached
        ' with no series selected.
        If CB_Series.SelectedIndex = -1 Then 'Comprueba que se ha seleccionado una serie de entre las que hay.
            MsgBox(My.Resources.NoSerieEditar, MsgBoxStyle.OkOnly, My.Resources.Atencion)
            Exit Sub
        End If

        If Comprobaciones() = False Then
            'La información es incorrecta, no se realizan cambios
        Else

            Dim ColoresSeries(GrafPrincipal.Chart1.Series.Count - 1) As Object 'Array para almacenar los colores de las series
            ' ApplyPaletteColors writes the palette colors into series whose color was left empty,
            ' so the values captured below are real colors and can be put back after the edit.
            GrafPrincipal.Chart1.ApplyPaletteColors()

            For i = 0 To GrafPrincipal.Chart1.Series.Count - 1 'Almacena los colores, para dejarlos fijos tras el cambio de serie.
                ColoresSeries(i) = GrafPrincipal.Chart1.Series(i).Color
            Next

            'Traduce el tipo de gráfico:
            If CB_TipoCurva.Visible = True Then
                tipografico = CambiaTipoGraf(CB_TipoCurva.SelectedIndex)
            Else
                ' In Simrisk mode the type combo is hidden, and the series keeps its current chart
                ' type.
                tipografico = GrafPrincipal.Chart1.Series.Item(CB_Series.SelectedIndex).ChartType
            End If

            'Traduce el tipo de línea, si lo hay:
            tipolinea = -1
            If CB_TipoCurva.SelectedIndex = 1 Then
                tipolinea = CambiaTipoLinea(CB_TipoLinea.SelectedIndex)
            ElseIf CB_TipoCurva.SelectedIndex = 0 Then
                tipolinea = CambiaTipoPunto(CB_TipoLinea.SelectedIndex)
            End If

            ' Only Point (0) and Line (1) carry a style, and every other type passes 0.
            If CB_TipoCurva.SelectedIndex = 1 Or CB_TipoCurva.SelectedIndex = 0 Then 'Llama a la rutina de actualización
                GrafPrincipal.EditarSerie(TB_Nombre.Text, tipografico, CB_Eje.SelectedIndex, colorSerie, tipolinea, CB_Series.SelectedIndex)
            Else
                GrafPrincipal.EditarSerie(TB_Nombre.Text, tipografico, CB_Eje.SelectedIndex, colorSerie, 0, CB_Series.SelectedIndex)
            End If

            ' Colors are restored by position, so this relies on each series keeping the index it
            ' had when ColoresSeries was filled. The edited series is skipped by its new name and
            ' keeps the color passed to EditarSerie.
            For i = 0 To GrafPrincipal.Chart1.Series.Count - 1 'Asigna los colores de nuevo
                If GrafPrincipal.Chart1.Series.Item(i).Name <> TB_Nombre.Text Then
                    GrafPrincipal.Chart1.Series.Item(i).Color = ColoresSeries(i)
                End If
            Next

            ' Reloading clears the selection. Setting it again fires
            ' CB_Series_SelectedIndexChanged, which refreshes the fields from the series as
            ' applied. IndexOf returns -1 if the name is not found.
            CargaCBSeries() 'Actualiza el combo de series de edición con los cambios efectuados.
            CB_Series.SelectedIndex = GrafPrincipal.Chart1.Series.IndexOf(TB_Nombre.Text) 'Selecciona la serie que estaba seleccionada tras la actualización.

        End If
    End Sub

    ''' <summary>
    ''' This needs GrafPrincipal to be set. Clearing the items also drops the current selection.
    ''' </summary>
    Sub CargaCBSeries()
        CB_Series.Items.Clear()
        For i = 0 To GrafPrincipal.Chart1.Series.Count - 1 'Carga en CB_Series las series presentes en el gráfico
            CB_Series.Items.Add(GrafPrincipal.Chart1.Series(i).Name)
        Next
    End Sub

    Function Comprobaciones() As Boolean 'Controles para evitar cambios en la serie a editar que den problemas o conflictos

        If TB_Nombre.Text = "" Then 'Comprueba que se ha dado un Nombre para la serie
            MsgBox(My.Resources.NombreRequerido, MsgBoxStyle.OkOnly, My.Resources.Atencion)
            Return False
        End If

        ' This comparison is case-sensitive, so a rename that only changes case skips the
        ' duplicate search.
        If TB_Nombre.Text <> CB_Series.SelectedItem.ToString Then 'Si el nombre no es el mismo que el de la serie a editar, comprueba que no hay otra serie con ese nombre, para evitar duplicidad
            For i = 0 To GrafPrincipal.Chart1.Series.Count - 1
                If GrafPrincipal.Chart1.Series(i).Name = TB_Nombre.Text Then
                    MsgBox(My.Resources.NomSerRep, MsgBoxStyle.OkOnly, My.Resources.Atencion)
                    Return False
                End If
            Next
        End If

        'Comprueba que se ha seleccionado un tipo de gráfico: en caso de ser simrisk, no se usa el combo de tipo de gráfico
        If CB_TipoCurva.Visible = True Then
            If CB_TipoCurva.SelectedIndex = -1 Then
                MsgBox(My.Resources.FaltaTipoCurva, MsgBoxStyle.OkOnly, My.Resources.Atencion)
                Return False
            End If

            'Si hay elementos para comparar, comparar el tipo de elemento a representar. Si es resto, barras, barras apiladas, hay que hacer que no haya ese tipo de elementos de distinto tipo
            If CB_Series.Items.Count > 1 Then
                ' The flag follows the chart, as in AnyadirSerie: another series drawn as bars.
                barras = GrafPrincipal.Chart1.Series(If(CB_Series.SelectedIndex = 0, 1, 0)).ChartType = SeriesChartType.Bar
                If barras = False Then
                    If CB_TipoCurva.SelectedIndex = 3 Then
                        MsgBox(My.Resources.NoBarrasResto, MsgBoxStyle.OkOnly, My.Resources.Atencion)
                        Return False
                    End If
                Else
                    If CB_TipoCurva.SelectedIndex <> 3 Then
                        MsgBox(My.Resources.NoBarrasResto, MsgBoxStyle.OkOnly, My.Resources.Atencion)
                        Return False
                    End If
                End If
            End If

            ' The flag is updated here, before the line-type and axis checks below have run.
            If CB_TipoCurva.SelectedIndex = 3 Then 'Si el tipo es barras, lo registra
                barras = True
            Else : barras = False
            End If

        End If

        'Si es una línea, comprueba que tiene tipo de línea
        If CB_TipoLinea.Visible = True Then
            ' A hidden line-type combo means the type is neither Point nor Line, or the panel is
            ' in Simrisk mode, so no style is required.
            If CB_TipoCurva.SelectedIndex = 1 And CB_TipoLinea.SelectedIndex = -1 Then
                MsgBox(My.Resources.FaltaTipoLinea, MsgBoxStyle.OkOnly, My.Resources.Atencion)
                Return False
            End If

            'Si es un punto, comprueba que tiene tipo de punto
            If CB_TipoCurva.SelectedIndex = 0 And CB_TipoLinea.SelectedIndex = -1 Then
                MsgBox(My.Resources.FaltaTipoPunto, MsgBoxStyle.OkOnly, My.Resources.Atencion)
                Return False
            End If
        End If

        'Comprueba que se ha seleccionado un eje, si es que hay eje a seleccionar
        If CB_Eje.Visible = True Then
            If CB_Eje.SelectedIndex = -1 Then
                MsgBox(My.Resources.FaltaEje, MsgBoxStyle.OkOnly, My.Resources.Atencion)
                Return False
            End If
        End If

        Return True

    End Function

    ''' <summary>
    ''' Setting CB_TipoCurva to -1 fires its handler, which hides the line-type combo.
    ''' </summary>
    Sub PuestaEnBlanco()
        TB_Nombre.Text = ""
        Panel1.BackColor = SystemColors.Control
        CB_Eje.SelectedIndex = -1
        CB_TipoCurva.SelectedIndex = -1
    End Sub

    Private Sub CB_Series_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_Series.SelectedIndexChanged
        Dim devuelto As String

        TB_Nombre.Text = CB_Series.SelectedItem.ToString

        devuelto = GrafPrincipal.Chart1.Series.Item(TB_Nombre.Text).ChartType.ToString
        ' Setting CB_TipoCurva fires its SelectedIndexChanged handler, which refills CB_TipoLinea.
        ' The line or marker style has to be selected after this call or the refill would clear
        ' it.
        SelectTipoGrafico(devuelto)

        If devuelto = "Line" Then
            devuelto = GrafPrincipal.Chart1.Series.Item(TB_Nombre.Text).BorderDashStyle.ToString
            SelectTipoLinea(devuelto)
        ElseIf devuelto = "Point" Then
            devuelto = GrafPrincipal.Chart1.Series.Item(TB_Nombre.Text).MarkerStyle.ToString
            SelectTipoPunto(devuelto)
        End If

        devuelto = GrafPrincipal.Chart1.Series.Item(TB_Nombre.Text).YAxisType.ToString
        SelectTipoEje(devuelto)

        ' Without this, a series colored by the palette would show an empty color in Panel1 and
        ' pass it back on save.
        GrafPrincipal.Chart1.ApplyPaletteColors()
        Panel1.BackColor = GrafPrincipal.Chart1.Series.Item(TB_Nombre.Text).Color
        coloreado = True
        colorSerie = Panel1.BackColor

    End Sub


    Sub SelectTipoGrafico(ByVal tipografico As String)
        Select Case tipografico
            Case "Point" : CB_TipoCurva.SelectedIndex = 0
            Case "Line" : CB_TipoCurva.SelectedIndex = 1
            Case "Spline" : CB_TipoCurva.SelectedIndex = 2
            Case "Bar" : CB_TipoCurva.SelectedIndex = 3
            Case "Column" : CB_TipoCurva.SelectedIndex = 4
            Case "StackedColumn100" : CB_TipoCurva.SelectedIndex = 5
            Case Else : CB_TipoCurva.SelectedIndex = -1
        End Select
    End Sub

    Sub SelectTipoLinea(ByVal tipocurva As String)
        Select Case tipocurva
            Case "Solid" : CB_TipoLinea.SelectedIndex = 0
            Case "Dash" : CB_TipoLinea.SelectedIndex = 1
            Case "DashDot" : CB_TipoLinea.SelectedIndex = 2
            Case "DashDotDot" : CB_TipoLinea.SelectedIndex = 3
            Case "Dot" : CB_TipoLinea.SelectedIndex = 4
        End Select
    End Sub

    Sub SelectTipoPunto(ByVal tipopunto As String)
        Select Case tipopunto
            Case "Circle" : CB_TipoLinea.SelectedIndex = 0
            Case "Cross" : CB_TipoLinea.SelectedIndex = 1
            Case "Diamond" : CB_TipoLinea.SelectedIndex = 2
            Case "Square" : CB_TipoLinea.SelectedIndex = 3
            Case "Star10" : CB_TipoLinea.SelectedIndex = 4
            Case "Star4" : CB_TipoLinea.SelectedIndex = 5
            Case "Star5" : CB_TipoLinea.SelectedIndex = 6
            Case "Star6" : CB_TipoLinea.SelectedIndex = 7
            Case "Triangle" : CB_TipoLinea.SelectedIndex = 8
        End Select
    End Sub

    Sub SelectTipoEje(ByVal tipoeje As String)
        Select Case tipoeje
            Case "Primary" : CB_Eje.SelectedIndex = 0
            Case "Secondary" : CB_Eje.SelectedIndex = 1
        End Select
    End Sub

    ''' <summary>
    ''' The returned integers are SeriesChartType values that must round-trip with
    ''' SelectTipoGrafico. For example, index 3 ("Barras") gives 7, which reads back as "Bar". Any
    ''' index outside 0–5 returns 0.
    ''' </summary>
    Function CambiaTipoGraf(ByVal indice As Integer) As Integer
        Dim tipografico As Integer
        Select Case indice
            Case 0 : tipografico = SeriesChartType.Point
            Case 1 : tipografico = SeriesChartType.Line
            Case 2 : tipografico = SeriesChartType.Spline
            Case 3 : tipografico = SeriesChartType.Bar
            Case 4 : tipografico = SeriesChartType.Column
            Case 5 : tipografico = SeriesChartType.StackedColumn100
        End Select
        Return tipografico
    End Function
    ''' <summary>
    ''' Returns ChartDashStyle values in the item order of MuestraCB_Linea. An index outside 0–4
    ''' returns 0.
    ''' </summary>
    Function CambiaTipoLinea(ByVal indice As Integer) As Integer
        Dim tipolinea As Integer
        Select Case indice
            Case 0 : tipolinea = ChartDashStyle.Solid
            Case 1 : tipolinea = ChartDashStyle.Dash
            Case 2 : tipolinea = ChartDashStyle.DashDot
            Case 3 : tipolinea = ChartDashStyle.DashDotDot
            Case 4 : tipolinea = ChartDashStyle.Dot
        End Select
        Return tipolinea
    End Function
    ''' <summary>
    ''' Returns MarkerStyle values in the item order of MuestraCB_Punto. An index outside 0–8
    ''' returns 0.
    ''' </summary>
    Function CambiaTipoPunto(ByVal indice As Integer) As Integer
        Dim tipopunto As Integer
        Select Case indice
            Case 0 : tipopunto = MarkerStyle.Circle
            Case 1 : tipopunto = MarkerStyle.Cross
            Case 2 : tipopunto = MarkerStyle.Diamond
            Case 3 : tipopunto = MarkerStyle.Square
            Case 4 : tipopunto = MarkerStyle.Star10
            Case 5 : tipopunto = MarkerStyle.Star4
            Case 6 : tipopunto = MarkerStyle.Star5
            Case 7 : tipopunto = MarkerStyle.Star6
            Case 8 : tipopunto = MarkerStyle.Triangle
        End Select
        Return tipopunto
    End Function
    
    Private Sub CB_TipoCurva_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_TipoCurva.SelectedIndexChanged
        If CB_TipoCurva.SelectedIndex = 1 Then
            MuestraCB_Linea()
        ElseIf CB_TipoCurva.SelectedIndex = 0 Then
            MuestraCB_Punto()
        Else : LB_TipoCurv.Visible = False
            CB_TipoLinea.Visible = False
        End If
    End Sub

    Sub MuestraCB_Linea()
        LB_TipoCurv.Visible = True
        CB_TipoLinea.Visible = True
        LB_TipoCurv.Text = My.Resources.TipoLinea
        CB_TipoLinea.Items.Clear()
        CB_TipoLinea.Items.Add(My.Resources.LineaL)
        CB_TipoLinea.Items.Add(My.Resources.LineaR)
        CB_TipoLinea.Items.Add(My.Resources.LineaRP)
        CB_TipoLinea.Items.Add(My.Resources.LineaRPP)
        CB_TipoLinea.Items.Add(My.Resources.LineaP)
    End Sub

    Sub MuestraCB_Punto()
        LB_TipoCurv.Visible = True
        CB_TipoLinea.Visible = True
        LB_TipoCurv.Text = My.Resources.TipoPunto 'Muestra el combo para definir el tipo de punto, si procede.
        CB_TipoLinea.Items.Clear()
        CB_TipoLinea.Items.Add("Circle")
        CB_TipoLinea.Items.Add("Cross")
        CB_TipoLinea.Items.Add("Diamond")
        CB_TipoLinea.Items.Add("Square")
        CB_TipoLinea.Items.Add("Star10")
        CB_TipoLinea.Items.Add("Star4")
        CB_TipoLinea.Items.Add("Star5")
        CB_TipoLinea.Items.Add("Star6")
        CB_TipoLinea.Items.Add("Triangle")
    End Sub

    ''' <summary>
    ''' On Cancel, colorSerie keeps its last value and the panel is repainted with it.
    ''' </summary>
    Private Sub Panel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel1.Click

        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            colorSerie = ColorDialog1.Color
            coloreado = True
        End If
        Panel1.BackColor = colorSerie

    End Sub

End Class
