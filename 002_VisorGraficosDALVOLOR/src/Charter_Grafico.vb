' Hosts a chart control that plots result series taken from a ControlDatos reader (LectorDatos).
' Serie_Resultado holds each series' result index and stays parallel to Chart1.Series, so position
' i in one matches position i in the other. AnyadirSerie, EditarSerie and BorrarSerie add, style
' and remove series. CrearNuevoGraf rewrites the plotted points as sums or averages per grouping
' level and records that choice in PeriodAcum and TipoAcum. GuardaTemp writes the chart to a
' one-tag-per-line text file, and CargaTemp rebuilds the chart from it; the refresh button runs
' them in that order. The sibling panels are injected through write-only properties and kept in
' step with the chart, mostly inside Try blocks whose Catch is empty.
Imports System.IO
Public Class Charter_Grafico


    ''' <summary>
    ''' The sibling panels are set only through the Asignar* write-only properties below and stay
    ''' Nothing until then. That is why most calls into them sit in Try blocks with empty Catch
    ''' clauses. DeshabilitarModulos has no such guard, so it needs all six panels assigned.
    ''' </summary>
    Dim ModuleAdd As Charter_Add
    Dim ModuleObservados As Charter_Observados
    Public ModuleEdicion As Charter_Edicion
    Dim ModuleDisenyo As Charter_Opciones
    Dim ModuleAnalisis As Charter_Analisis
    Dim ModuleResumenes As Charter_Resumenes
    ''' <summary>
    ''' True means the next ZoomIn must first size every axis view to its axis Maximum, and ZoomOut
    ''' does nothing. ZoomIn clears it. ZoomToExtend sets it again, and so does ZoomOut once the X
    ''' view grows back to the full range.
    ''' </summary>
    Dim inicio As Boolean = True 'Para el cambio de zoom
    ''' <summary>
    ''' Counts the copy windows opened by double-click. It only numbers their captions and is never
    ''' decremented.
    ''' </summary>
    Dim secondChart As Integer = 0 'Para contar las hojas que se van abriendo
    ''' <summary>
    ''' The data source for every series. AnyadirSerie, CargaTemp, AjustarDisenyo and CrearNuevoGraf
    ''' all dereference it, so AsignarDatos must run before any of them.
    ''' </summary>
    Dim LectorDatos As ControlDatos
    ''' <summary>
    ''' SplitCollapsed and mSplitWidth are read only by Chart1_MouseDown to place the right-click
    ''' menus in screen coordinates.
    ''' </summary>
    Dim SplitCollapsed As Boolean = True
    Dim mSplitWidth As Integer = 260
    ''' <summary>
    ''' Gates only the mouse-wheel zoom in Chart1_MouseWheel. ZoomIn, ZoomOut and ZoomToExtend
    ''' ignore it.
    ''' </summary>
    Dim Zoomable As Boolean = True
    ''' <summary>
    ''' Used by Chart1_MouseUp to switch the main form's TB_Menus to the edition tab after a series
    ''' is selected.
    ''' </summary>
    Dim formPrincipal As Form1
    ''' <summary>
    ''' The wheel zoom level, moved in steps of 0.05 and kept between 0 and 0.8. ZoomToExtend sets
    ''' it back to 0.
    ''' </summary>
    Dim contaZoom As Double = 0.0
    ''' <summary>
    ''' Chooses the vertical offset of the right-click menu in Chart1_MouseDown: 55 pixels when
    ''' True, 30 when False.
    ''' </summary>
    Dim barraSup As Boolean = True
#Region "Public Interface"

    '*********************************************************************************************
    '*********************************PUBLIC ENUMERATIONS*****************************************
    '*********************************************************************************************


    Public Enum TipoGrafico As Integer
        ''' <summary>
        ''' The Cambia* methods take this type but compare the incoming number with SeriesChartType
        ''' values. Callers therefore pass chart library numbers, not these ordinals.
        ''' </summary>
        Punto = 0
        Linea = 1
        Spline = 2
        Barras = 3
        Columnas = 4
    End Enum
    ''' <summary>
    ''' CambiaTipoLinea matches its argument against ChartDashStyle numbers rather than these
    ''' ordinals.
    ''' </summary>
    Public Enum TipoLinea As Integer
        Continua = 0
        Rayas = 1
        RayaPunto = 2
        RayaPuntoPunto = 3
        Punto = 4
    End Enum
    ''' <summary>
    ''' CambiaTipoPunto matches its argument against MarkerStyle numbers rather than these ordinals.
    ''' </summary>
    Public Enum TipoPuntos As Integer
        Circulo = 0
        Cruz = 1
        Diamante = 2
        Cuadradro = 3
        Estrella10 = 4
        Estrella4 = 5
        Estrella5 = 6
        Estrella6 = 7
        Triangulo = 8
    End Enum
    ''' <summary>
    ''' These codes are compared with LectorDatos.TipoSerie in AnyadirSerie and CrearNuevoGraf.
    ''' AjustarDisenyo uses them to pick the X axis format and interval type. Any other value leaves
    ''' the interval type unchanged.
    ''' </summary>
    Public Enum TipoSeries As Integer
        SerieDiaria = 1
        SerieMensual = 2
        SerieAnual = 3
        SerieHoraria = 4
        SerieString = 5
    End Enum


    '*********************************************************************************************
    '*********************************PUBLIC PROPERTIES*******************************************
    '*********************************************************************************************


    Public WriteOnly Property AsignarAdd() As Charter_Add
        Set(ByVal value As Charter_Add)
            ModuleAdd = value
        End Set
    End Property


    Public WriteOnly Property AsignarObservados() As Charter_Observados
        Set(ByVal value As Charter_Observados)
            ModuleObservados = value
        End Set
    End Property


    Public WriteOnly Property AsignarEdicion() As Charter_Edicion
        Set(ByVal value As Charter_Edicion)
            ModuleEdicion = value
        End Set
    End Property

    Public WriteOnly Property AsignarDisenyo() As Charter_Opciones
        Set(ByVal value As Charter_Opciones)
            ModuleDisenyo = value
        End Set
    End Property

    Public WriteOnly Property AsignarAnalisis() As Charter_Analisis
        Set(ByVal value As Charter_Analisis)
            ModuleAnalisis = value
        End Set
    End Property

    Public WriteOnly Property AsignarResumenes() As Charter_Resumenes
        Set(ByVal value As Charter_Resumenes)
            ModuleResumenes = value
        End Set
    End Property


    Public WriteOnly Property AsignarDatos() As ControlDatos
        Set(ByVal value As ControlDatos)
            ' Must be set before series are added or a file is loaded. Chart1_DoubleClick sets it
            ' on a new chart before copying into it, because the copy's AjustarDisenyo reads it.
            LectorDatos = value
        End Set
    End Property

    ''' <summary>
    ''' This and SplitWidth only feed the right-click menu position: collapsed uses an 8-pixel
    ''' horizontal offset, expanded uses mSplitWidth + 12.
    ''' </summary>
    Public WriteOnly Property SplitCollap() As Boolean
        Set(ByVal value As Boolean)
            SplitCollapsed = value
        End Set
    End Property

    Public WriteOnly Property SplitWidth() As Integer
        Set(ByVal value As Integer)
            mSplitWidth = value
        End Set
    End Property

    Public WriteOnly Property BarraSuperior() As Integer
        Set(ByVal value As Integer)
            barraSup = value
        End Set
    End Property

    Public WriteOnly Property PermitirZoom() As Boolean
        Set(ByVal value As Boolean)
            Zoomable = value
        End Set
    End Property

    Public WriteOnly Property MiFormulario() As Form1
        Set(ByVal value As Form1)
            formPrincipal = value
        End Set
    End Property

    ''' <summary>
    ''' Read by AnyadirSerie only for a series whose result index lies beyond the rows of
    ''' LectorDatos.MatrixValores. When True such a series keeps the line or bar type; when False it
    ''' becomes Point with square markers.
    ''' </summary>
    Public WriteOnly Property SinPuntos() As Boolean
        Set(ByVal value As Boolean)
            mSinPuntos = value
        End Set
    End Property
    '**********************************************************************************************************
    '*****************************PUBLIC VARIABLES Y FUNCIONES*************************************************
    '**********************************************************************************************************

    Friend XML1 As LectorComandos
    ''' <summary>
    ''' Saved as ARCHIVO and handed to LectorDatos.RutaArchivResult(0) by CargaTemp. Its folder also
    ''' holds the TempRefresh.gat file used by the refresh button.
    ''' </summary>
    Public Arch1 As String 'Arch1 oficial
    ''' <summary>
    ''' Optional second results file. It is written as ARCHIVO2 only when non-empty and loaded into
    ''' RutaArchivResult(1).
    ''' </summary>
    Public Arch2 As String
    ''' <summary>
    ''' The suffix counter used when a series name already exists. LimpiarGrafico resets it to 1,
    ''' but removing a series does not, so numbering keeps rising across additions.
    ''' </summary>
    Dim NameSerie As Integer = 1 'EXPLICACION: para evitar que se repita con la misma ruta el mismo archivo añadido.
    ''' <summary>
    ''' Holds the date kind of the series last processed. AnyadirSerie and CrearNuevoGraf set it,
    ''' and AjustarDisenyo and the copy made by CopiarSeries consume it.
    ''' </summary>
    Dim TipoDeSerie As Integer
    Dim mSinPuntos As Boolean = False
    ''' <summary>
    ''' CrearNuevoGraf stores its Agrupacion argument here (0 sum, any other value average).
    ''' GuardaTemp saves it as TIPOACUM.
    ''' </summary>
    Dim TipoAcum As Integer = 0 'Si se agrupa por años, por cuatri, por meses... -> Yearly
    ''' <summary>
    ''' CrearNuevoGraf stores its aTipoG argument here, the row of DameLeySeparX used as the
    ''' grouping key. GuardaTemp saves it as PERIOACUM. When both this and TipoAcum are 0, the chart
    ''' shows raw data.
    ''' </summary>
    Dim PeriodAcum As Integer = 0 'Si es MEDIA, SUMA... -> 0 suma, 1 media
    'Series que se han seleccionado y no seleccionado
    Public Serie_Resultado() As Integer
    ''' <summary>
    ''' Names of the selected series, parallel to PuntoSSeleccionada. An empty first slot means no
    ''' selection; a slot left Nothing by ReDim compares equal to "" in Visual Basic, so it means
    ''' the same.
    ''' </summary>
    Dim SerieSeleccionada() As String
    ''' <summary>
    ''' Set by Chart1_MouseDown after a deselect or a legend right-click so that the next
    ''' Chart1_MouseUp does not mark a series. MouseUp clears it again.
    ''' </summary>
    Dim deseleccionado As Boolean = False
    ''' <summary>
    ''' The last hit test from MouseDown or MouseMove. The legend menu handlers (delete, hide, edit,
    ''' copy) read its Series, so they act on the series under the pointer at the last mouse event.
    ''' </summary>
    Dim hitResult As System.Windows.Forms.DataVisualization.Charting.HitTestResult
    ''' <summary>
    ''' Index of the custom legend item most recently added when a series was hidden.
    ''' </summary>
    Dim oculto As Integer

    'Variable que guardan el formato de las series
    Private PuntoSSeleccionada() As Integer
    ''' <summary>
    ''' Rebuilt by AjustarDisenyo from LectorDatos.DameTituloVentana. It is the base text for the
    ''' window captions set by CrearNuevoGraf and CargaTemp.
    ''' </summary>
    Dim TituloParentForm As String

    'Variables globales basicas
    Dim mbLeyendaSeries As Boolean  'mostrar leyenda?
    Dim mbFondoTrans As Boolean 'fondo transparente?
    Dim msLeyendaX() As String  'leyenda eje X
    Dim mdValoresY(,) As Double
    '-> Esto es la matriz de series del resumen. En cada fila habrá una serie: cada fila me darán los Values que van en el eje y
    Dim msNomSeries() As String
    Dim miTipoResult() As Integer   'cod resultado
    Dim mcColorSeries() As System.Drawing.Color  'Color de cada serie
    Dim miEjeY() As Integer 'eje Y de cada serie
    Dim miTipoGraf() As Integer 'tipo de gráfico
    Dim miTipoLinPunt() As Integer 'tipo de linea del gráfico

#End Region
#Region "Modify Items Chart1 Procs"

    '*********************************************************************************************
    '******************************SERIES ADD/CHANGE/REMOVE***************************************
    '*********************************************************************************************
    Public Sub AnyadirSerie(ByVal nameSer As String, ByVal Result As Integer)
        ' Adds a series named nameSer and fills it from result index Result. The series kind from
        ' LectorDatos sets the X value type and label format, and the first series decides between
        ' bar and line. Serie_Resultado must get its new slot before the closing CrearNuevoGraf
        ' call, because that call walks Serie_Resultado to rebuild every series.
        Dim Leyend
        'EXPLICACION: nameser es el nombre de la serie a mostrar y también es el path a mirar para coger información de las series.
        Try
            ' The chart's named collection rejects a name it already holds, so a duplicate lands
            ' in the Catch. The loop retries until Add succeeds.
            Chart1.Series.Add(nameSer) 'Si el nombre ya existe, se le añade un número hasta que no se repita
        Catch ex As Exception
            Dim leave As Boolean = False
            Do
                Try
                    ' The suffix is added to the name as it stands after the last attempt. If "a"
                    ' and "a(1)" both exist, the next try is "a(1)(2)".
                    nameSer = nameSer & "(" & NameSerie & ")"
                    NameSerie = NameSerie + 1
                    Chart1.Series.Add(nameSer)
                    leave = True
                Catch ex2 As Exception
                End Try
            Loop Until leave
        End Try
        Dim tam As Integer
        ' Serie_Resultado is Nothing after LimpiarGrafico, so Length throws and tam becomes 0.
        Try
            tam = Serie_Resultado.Length
        Catch ex As Exception
            tam = 0
        End Try
        ' Grows the array by one slot. Nothing becomes a one-slot array, and a two-slot array
        ' becomes three slots (upper bound 2).
        ReDim Preserve Serie_Resultado(tam)
        ' The new series is last in the chart, so its index equals tam while both collections are
        ' in step. For example, with 2 series already present it lands in slot 2.
        Serie_Resultado(Chart1.Series.IndexOf(nameSer)) = Result
        ' The format comes from the reader's current series kind. Hourly series get a two-line
        ' label of hour and date.
        TipoDeSerie = LectorDatos.TipoSerie 'Detecta si es mensual, anual...

        Select Case TipoDeSerie
            Case TipoSeries.SerieDiaria
                Chart1.Series(nameSer).XValueType = DataVisualization.Charting.ChartValueType.DateTime
                Chart1.ChartAreas(0).AxisX.LabelStyle.Format = "dd/MM/yyyy"
            Case TipoSeries.SerieMensual
                Chart1.Series(nameSer).XValueType = DataVisualization.Charting.ChartValueType.DateTime
                Chart1.ChartAreas(0).AxisX.LabelStyle.Format = "MMMM yyyy"
            Case TipoSeries.SerieAnual
                Chart1.Series(nameSer).XValueType = DataVisualization.Charting.ChartValueType.DateTime
                Chart1.ChartAreas(0).AxisX.LabelStyle.Format = "yyyy"
            Case TipoSeries.SerieHoraria
                Chart1.Series(nameSer).XValueType = DataVisualization.Charting.ChartValueType.DateTime
                Chart1.ChartAreas(0).AxisX.LabelStyle.Format = "hh:00" & vbCrLf & "dd/MM/yyyy"
            ' Text series keep Auto so the X labels stay as category strings rather than dates.
            Case TipoSeries.SerieString
                Chart1.Series(nameSer).XValueType = DataVisualization.Charting.ChartValueType.Auto
        End Select

        ' X labels and Y values are paired by position. The loop runs over the label count, so the
        ' data array needs at least that many entries.
        Leyend = LectorDatos.DameLeyendaX(Result)
        'Aqui en datos obtengo la serie adecuada de datos
        Dim datos() As String = LectorDatos.DameDatosSerie(Result)
        'Aqui ya le asigno los valores de las series
        For i = 0 To Leyend.Length - 1
            Chart1.Series(nameSer).Points.AddXY(Leyend(i), datos(i))
        Next
        Chart1.Series(nameSer).BorderWidth = 2

        ' A new series defaults to Line and copies the type of series 0 only when that one is a
        ' bar chart. Series 0 always exists here because a series was just added.
        Dim tipo As DataVisualization.Charting.SeriesChartType = DataVisualization.Charting.SeriesChartType.Line
        'el tipo como mucho es la misma que series, pues aqui si es linea, y no ha añadido ninguno, se queda esta por defecto
        Try
            If Chart1.Series(0).ChartType() = DataVisualization.Charting.SeriesChartType.Bar Then
                tipo = DataVisualization.Charting.SeriesChartType.Bar
            End If
        Catch ex As Exception

        End Try
        'Condiciones para poner el formato de las series
        'EXPLICACION: Si el resultado propuesto por el usuario es menor o igual que la longitud de la matriz de 'Lector.datosresult' asigno directamente el tipo
        '             al que esta->Xq en este caso significa q viene de un archivo de resultados. Si es mayor que eso asigan lo que marca tipo.

        If Result + 1 <= LectorDatos.MatrixValores.GetLength(0) Then
            Chart1.Series(nameSer).ChartType = tipo
        Else
            If tipo = DataVisualization.Charting.SeriesChartType.Bar Then
                'caso 1: grafico de barras
                Chart1.Series(nameSer).ChartType = tipo
            Else
                If Not (mSinPuntos) Then
                    Chart1.Series(nameSer).ChartType = DataVisualization.Charting.SeriesChartType.Point
                    Chart1.Series(nameSer).MarkerStyle = DataVisualization.Charting.MarkerStyle.Square
                Else
                    Chart1.Series(nameSer).ChartType = tipo
                End If

            End If
        End If
        'Con esto habilita la visualizacion de los valores de X e Y
        Chart1.Series(nameSer).ToolTip = "#VALX - #VALY"
        ' Ties the series to the named chart area that the rest of the class addresses as
        ' ChartArea1 or ChartAreas(0).
        Chart1.Series(nameSer).ChartArea = "ChartArea1"

        ' Drag selection is turned on with the first series. LimpiarGrafico, and BorrarSerie when
        ' the chart empties, turn it off again.
        If Chart1.Series.Count = 1 Then
            Chart1.ChartAreas(0).CursorX.IsUserSelectionEnabled = True
            Chart1.ChartAreas(0).CursorY.IsUserSelectionEnabled = True
        End If

        'Para cuando añado series ya hechas
        CargarSeriesEdicion(nameSer)

        ' When an accumulation is active, CrearNuevoGraf rebuilds all series, the new one
        ' included, so it matches the grouping already shown.
        If PeriodAcum = 0 And TipoAcum = 0 Then
            Exit Sub
        Else
            CrearNuevoGraf(PeriodAcum, TipoAcum)
        End If
    End Sub

    ''' <summary>
    ''' With NumSerMod = -1 a new empty series is added under nomSerie. Otherwise series NumSerMod
    ''' is renamed first, so every later step can find it by the new name. TipoGraf and TipoLinPunt
    ''' are chart library numbers.
    ''' </summary>
    Public Sub EditarSerie(ByVal nomSerie As String, ByVal TipoGraf As Integer, ByVal Eje As Integer, ByVal colorSerie As Drawing.Color, Optional ByVal TipoLinPunt As Integer = 0, Optional ByVal NumSerMod As Integer = -1)
        'Cambio de nombre
        If NumSerMod = -1 Then
            Chart1.Series.Add(nomSerie)
        Else
            Chart1.Series(NumSerMod).Name = nomSerie
        End If
        'Cambia el tipo de gráfico. (Si hay varios gráficos en una misma serie no puedo hacer un cambio global)
        CambiaTipoGrafico(nomSerie, TipoGraf)
        ' Only Line series take a dash style and only Point series take a marker. For other types
        ' TipoLinPunt is ignored.
        If TipoGraf = DataVisualization.Charting.SeriesChartType.Line Then
            CambiaTipoLinea(nomSerie, TipoLinPunt)
        ElseIf TipoGraf = DataVisualization.Charting.SeriesChartType.Point Then
            CambiaTipoPunto(nomSerie, TipoLinPunt)
        End If
        'Para que solo tenga los puntos cuando viene del tipo punto
        If TipoGraf <> DataVisualization.Charting.SeriesChartType.Point Then
            ' Clears markers for any non-point type, so a series switched from Point (or given
            ' squares by AnyadirSerie) is drawn without them.
            Chart1.Series(nomSerie).MarkerStyle = DataVisualization.Charting.MarkerStyle.None
        End If
        'Cambio de eje. por ahora hay dos nada más (primario y secundario).
        Chart1.Series(nomSerie).YAxisType = Eje
        ' Eje selects the primary or secondary Y axis. The scales are recalculated so both axes
        ' fit the series after a move.
        Chart1.ChartAreas(0).RecalculateAxesScale()
        'Se le da color
        Chart1.Series(nomSerie).Color = colorSerie
    End Sub

    ''' <summary>
    ''' Removes the series at indice while the others keep their colors. It shifts Serie_Resultado
    ''' to stay parallel and resets the chart state when no series remain. It does not touch the
    ''' selection arrays, so callers reset those themselves.
    ''' </summary>
    Public Sub BorrarSerie(ByVal indice As Integer)
        'Esto es para recordar el color que tenian anteriormente, y dejarlo estable.
        Chart1.ApplyPaletteColors()
        Dim co(Chart1.Series.Count - 1)
        For i As Integer = 0 To Chart1.Series.Count - 1
            co(i) = Chart1.Series(i).Color
        Next
        'Borra la serie indice del grafico
        Chart1.Series.RemoveAt(indice)

        ' Skips the removed slot in co(). With colors [r, g, b] and indice 1, series 0 gets co(0)
        ' = r, and series 1 finds i = indice, jumps salto to 2 and gets b.
        Dim salto As Integer = 0
        For i As Integer = 0 To Chart1.Series.Count - 1
            If i = indice Then
                salto = salto + 1
            End If
            Chart1.Series(i).Color = co(salto)
            salto = salto + 1
        Next

        'Desplazamiento de numeros de serie
        For i As Integer = indice To Chart1.Series.Count - 1
            Serie_Resultado(i) = Serie_Resultado(i + 1)
        Next i
        ' With no series left the upper bound is -1, which gives an empty array rather than
        ' Nothing.
        ReDim Preserve Serie_Resultado(Chart1.Series.Count - 1)

        ' The empty chart state: no titles, no drag selection, the default caption, and the add
        ' controls re-enabled.
        If Chart1.Series.Count = 0 Then
            Chart1.Titles.Clear()
            Chart1.ChartAreas(0).CursorX.IsUserSelectionEnabled = False
            Chart1.ChartAreas(0).CursorY.IsUserSelectionEnabled = False
            Me.ParentForm.Text = "eGraf"

            Try
                ModuleAdd.BT_Anyadir.Enabled = True
                ModuleAdd.CB_S8.Enabled = True
                ModuleAdd.CB_S7.Enabled = True
            Catch ex As Exception
            End Try

        End If
        ' Keeps the edition panel's list in step with the chart. Errors are ignored when the panel
        ' is not assigned.
        Try
            ModuleEdicion.CargaCBSeries()
            ModuleEdicion.PuestaEnBlanco()
        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Assigning a chart here makes it a copy of this one: it is cleared, given the same layout
    ''' type, and loaded from a serialized snapshot of Chart1, with its own copy of the
    ''' Serie_Resultado array.
    ''' </summary>
    Public WriteOnly Property CopiarSeries() As Charter_Grafico
        Set(ByVal copia As Charter_Grafico)
            ' This chart's X axis is set to FixedCount only while the snapshot is taken. It is set
            ' back to VariableCount, the mode AjustarDisenyo uses, at the end.
            Chart1.ChartAreas(0).AxisX.IntervalAutoMode = DataVisualization.Charting.IntervalAutoMode.FixedCount

            'Se opera por serializacion
            copia.LimpiarGrafico()
            ' The target is cleared and laid out before Load, so the serialized content is applied
            ' over a fresh layout.
            copia.AjustarDisenyo(TipoDeSerie)
            copia.Chart1.Serializer.Content = DataVisualization.Charting.SerializationContents.Default
            Dim forser As New System.IO.MemoryStream
            Me.Chart1.Serializer.Save(forser)
            ' Save leaves the stream at its end, so it must be rewound before Load can read the
            ' snapshot.
            forser.Seek(0, SeekOrigin.Begin) 'situo el cursor al principio de la lectura
            copia.Chart1.Serializer.Load(forser)
            'Libero recursos
            forser.Close()
            'copio los valores viejos que determinan la serie resultado que voy a graficar
            copia.Serie_Resultado = Serie_Resultado?.Clone()
            'Activo las series que estan en el otro
            For i As Integer = 0 To copia.Chart1.Series.Count - 1
                copia.Chart1.Series(i).Enabled = True
            Next
            'Limpio el posible conflicto del nombre de la serie
            copia.Chart1.Legends(0).CustomItems.Clear()
            Chart1.ChartAreas(0).AxisX.IntervalAutoMode = DataVisualization.Charting.IntervalAutoMode.VariableCount
        End Set
    End Property

    Public Sub CargarSeriesEdicion(ByVal namese As String)
        ' Errors are swallowed so a missing edition panel does not stop AnyadirSerie. IndexOf
        ' returns -1 for an unknown name, which leaves the list with nothing selected.
        Try
            'Cargo los valores en el ComboBox del modulo de Edición
            ModuleEdicion.CargaCBSeries()
            'Pongo el ComboBox en el elemento creado
            If Not LectorDatos.CodFecha = -14 Then
                ModuleEdicion.CB_Series.SelectedIndex = Chart1.Series.IndexOf(namese)
            Else
                ModuleEdicion.CB_Series.SelectedIndex = -1
                ModuleEdicion.PuestaEnBlanco()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the points of every series in Serie_Resultado from LectorDatos, either summing
    ''' consecutive runs of equal keys (Agrupacion 0) or averaging them (any other value). The key
    ''' row is cuent(aTipoG, column). It then sets X labels according to LectorDatos.CodFecha,
    ''' rotates date-labelled results so the earliest date comes first, and relayouts the chart.
    ''' Series index a must match chart series index a.
    ''' </summary>
    Public Sub CrearNuevoGraf(ByVal aTipoG As Integer, ByVal Agrupacion As Integer)
        '*ATIPOG: cuatrimestral * anual * etc.
        '*AGRUPACION: suma -> 0 * promedio -> 1

        '*********GESTION DE TITULOS***********************************
        Dim titulo As String = ""
        Dim Datos1() As String
        Dim cod As Integer
        Dim DatosFechasD
        'Titulo principal
        If Agrupacion = 0 Then
            titulo = TituloParentForm + "- Series acumuladas por " + LectorDatos.DameTitulosAcumula(aTipoG)
        ElseIf Agrupacion = 1 Then
            titulo = TituloParentForm + "- " + LectorDatos.DameTitulosAcumula(aTipoG) + " promedio"
        Else
            titulo = TituloParentForm
        End If
        ' Recorded before any data work so that AnyadirSerie, GuardaTemp and BT_Table_Click can
        ' reapply the same grouping. The -14 cases below reset both to 0.
        TipoAcum = Agrupacion
        PeriodAcum = aTipoG
        Me.ParentForm.Text = titulo

        'IMPORTANTE: SOLO PUEDE FUNCIONAR ESTO EN EL CASO DE ANUAL Y MENSUALES. 
        '**************TRATAMIENTO PARA COGER LOS NOMBRES Y VALORES DE EJE X, YA CON ESO, LIMPIO LA GRÁFICA*********************************************

        Dim ejeY() As Double
        Dim fechaYSinFiltr() As String
        Dim cuent(,) As String ' Esto es la cuenta para cuatrimestrales-> y demas agrupamientos
        Dim CA As Integer
        Dim DatosFechasDYsinfil() As Double
        Dim va As Double
        Dim vaTexto As String
        Dim vaAnterior As String
        Dim fecha As String
        Dim cambio As Boolean
        Dim valorm As Double
        Dim fil As Integer
        Dim acum As String
        Dim encont As Boolean

        cod = 0
        ' Each pass takes one series: cuent holds its grouping keys (one row per level, one column
        ' per point), Datos1 holds its Y values, and cod holds the reader's date code.
        For a As Integer = 0 To Serie_Resultado.Length - 1
            CA = Serie_Resultado(a)
            cuent = LectorDatos.DameLeySeparX(CA)
            Datos1 = LectorDatos.DameDatosSerie(CA)
            cod = LectorDatos.CodFecha
            If Agrupacion = 0 Then
                ' Level 0 with sum means no grouping: values and X labels are copied one-for-one
                ' and the label format follows the series kind.
                If aTipoG = 0 Then
                    For i As Integer = 0 To Datos1.Length - 1
                        ReDim Preserve ejeY(i)
                        ejeY(i) = Datos1(i)
                        ReDim Preserve DatosFechasD(i)
                        DatosFechasD(i) = LectorDatos.DameLeyendaX(CA)(i)
                        ReDim Preserve fechaYSinFiltr(i)
                        fechaYSinFiltr(i) = LectorDatos.DameLeyendaX(CA)(i)
                    Next
                    'el formato de visualizacion depende de la agrupacion y del codigo fecha
                    TipoDeSerie = LectorDatos.TipoSerie
                    Select Case TipoDeSerie
                        Case TipoSeries.SerieDiaria
                            Chart1.ChartAreas(0).AxisX.LabelStyle.Format = "dd/MM/yyyy"
                        Case TipoSeries.SerieMensual
                            Chart1.ChartAreas(0).AxisX.LabelStyle.Format = "MMMM yyyy"
                        Case TipoSeries.SerieAnual
                            Chart1.ChartAreas(0).AxisX.LabelStyle.Format = "yyyy"
                        Case TipoSeries.SerieHoraria
                            Chart1.ChartAreas(0).AxisX.LabelStyle.Format = "hh:00" & vbCrLf & "dd/MM/yyyy"
                    End Select
                    'y en el caso de la agrupación por meses o dias, cambiar el codigo fecha a anual o mensual
                Else
                    ' Sums runs of equal consecutive keys. With keys [2001, 2001, 2002] and values
                    ' [1, 2, 4], slot 0 gets 1 + 2 = 3, then the change to 2002 opens slot 1 with
                    ' 4, and the scan stops at the last row, giving [3, 4].
                    va = 0
                    fil = 0
                    cambio = True
                    fecha = cuent(aTipoG, va)
                    ' va is the first row of the current run. The inner loop leaves va on the
                    ' first row of the next run and fil on that run's slot, with cambio set, or
                    ' ends at the last row with cambio cleared.
                    Do While cambio
                        cambio = False
                        ReDim Preserve ejeY(fil), DatosFechasD(fil), fechaYSinFiltr(fil)
                        ejeY(fil) = Datos1(va)
                        'con el codigo fecha/agrup, accedo a la forma de cuenta en los labels
                        Select Case cod
                            Case -2
                                If aTipoG = 1 Then
                                    DatosFechasD(fil) = Convert.ToDateTime("1-1-" + cuent(1, va))
                                    Chart1.ChartAreas(0).AxisX.LabelStyle.Format = "yyyy"
                                    'le cambio el codigo de fecha, y me va a ser mucho más fácil tratar cada caso con una nueva agrupación
                                    TipoDeSerie = TipoSeries.SerieAnual
                                End If
                            Case -3
                                Select Case aTipoG
                                    Case 1
                                        DatosFechasD(fil) = Convert.ToDateTime(cuent(1, va) + "-" + cuent(2, va))
                                        Chart1.ChartAreas(0).AxisX.LabelStyle.Format = "MMMM yyyy"
                                        TipoDeSerie = TipoSeries.SerieMensual
                                    Case 2
                                        DatosFechasD(fil) = Convert.ToDateTime("1-1-" + cuent(2, va))
                                        Chart1.ChartAreas(0).AxisX.LabelStyle.Format = "yyyy"
                                        TipoDeSerie = TipoSeries.SerieAnual
                                End Select
                            Case -15, -12, -11
                                If aTipoG = 1 Then
                                    DatosFechasD(fil) = Convert.ToDateTime("1-1-" + cuent(1, va))
                                    Chart1.ChartAreas(0).AxisX.LabelStyle.Format = "yyyy"
                                    TipoDeSerie = TipoSeries.SerieAnual
                                End If
                            ' Code -14 series cannot be grouped. The accumulation is reset and the
                            ' method leaves at once; series already processed in this call keep
                            ' their rebuilt points and AjustarDisenyo is not called.
                            Case -14
                                'Estas no se pueden pasar a series de curva
                                TipoAcum = 0
                                PeriodAcum = 0
                                Exit Sub
                            ' Other codes keep the raw key text, which is later plotted when cod
                            ' is positive.
                            Case Else
                                fechaYSinFiltr(fil) = cuent(aTipoG, va)
                        End Select
                        'ya tengo las fechas x de la primera cuenta y el primer valor y. Se van a buscar las siguientes cuentas
                        Do While cambio = False And va <= Datos1.Length - 2
                            va = va + 1
                            If cuent(aTipoG, va) = fecha Then
                                ejeY(fil) += Datos1(va)
                            Else
                                fecha = cuent(aTipoG, va)
                                fil = fil + 1
                                cambio = True
                            End If
                        Loop
                    Loop
                End If
            Else
                ' Averaging: each output slot takes one key value acum, scans from vaTexto onward,
                ' sums every row with that key and counts the separate runs of it in valorm.
                ' vaTexto, a String holding a row number, ends on the first row with a different
                ' key and becomes the start of the next slot.
                fil = 0
                encont = False
                cambio = True
                vaTexto = 0
                vaAnterior = 0
                valorm = 0
                acum = cuent(aTipoG, 0)
                fecha = acum
                ' Stops when the next key equals the first key (fecha), meaning the keys have come
                ' round again, or when vaTexto did not move, meaning no other key was found.
                Do While encont = False
                    ReDim Preserve ejeY(fil), DatosFechasD(fil), fechaYSinFiltr(fil)
                    cambio = True
                    ' Averaged labels lose the year. Month and day dates are built in one common
                    ' year so that the "MMMM" or "dd" format shows only the month or day. The top
                    ' level gets the fixed text "Año Promedio". Codes -4, -5 and -9 assign no
                    ' label.
                    Select Case cod
                        Case 0
                            TipoDeSerie = TipoSeries.SerieString
                        Case -1
                            DatosFechasD(fil) = "Año Promedio"
                            TipoDeSerie = TipoSeries.SerieString
                        Case -2
                            Select Case aTipoG
                                Case 0
                                    DatosFechasD(fil) = Convert.ToDateTime(cuent(0, vaTexto) + "-2000")
                                    Chart1.ChartAreas(0).AxisX.LabelStyle.Format = "MMMM"
                                    TipoDeSerie = TipoSeries.SerieMensual
                                Case 1
                                    DatosFechasD(fil) = "Año Promedio"
                                    TipoDeSerie = TipoSeries.SerieString
                            End Select
                        Case -3
                            Select Case aTipoG
                                Case 0
                                    DatosFechasD(fil) = Convert.ToDateTime(cuent(0, vaTexto) + "-1-2000")
                                    Chart1.ChartAreas(0).AxisX.LabelStyle.Format = "dd"
                                    TipoDeSerie = TipoSeries.SerieMensual
                                Case 1
                                    DatosFechasD(fil) = Convert.ToDateTime(cuent(1, vaTexto) + "-2000")
                                    Chart1.ChartAreas(0).AxisX.LabelStyle.Format = "MMMM"
                                    TipoDeSerie = TipoSeries.SerieMensual
                                Case 2
                                    DatosFechasD(fil) = "Año Promedio"
                                    TipoDeSerie = TipoSeries.SerieString
                            End Select
                        Case -4
                        Case -5
                        Case -8
                            Select Case aTipoG
                                Case 0
                                    DatosFechasD(fil) = Convert.ToDateTime(cuent(0, vaTexto) + ":00")
                                    Chart1.ChartAreas(0).AxisX.LabelStyle.Format = "hh:mm"
                                    TipoDeSerie = TipoSeries.SerieHoraria
                                Case 1
                                    DatosFechasD(fil) = Convert.ToDateTime(cuent(1, vaTexto) + "-1-2000")
                                    Chart1.ChartAreas(0).AxisX.LabelStyle.Format = "dd"
                                    TipoDeSerie = TipoSeries.SerieMensual
                                Case 2
                                    DatosFechasD(fil) = Convert.ToDateTime(cuent(2, vaTexto) + "-2000")
                                    Chart1.ChartAreas(0).AxisX.LabelStyle.Format = "MMMM"
                                    TipoDeSerie = TipoSeries.SerieMensual
                                Case 3
                                    DatosFechasD(fil) = "Año Promedio"
                                    TipoDeSerie = TipoSeries.SerieString
                            End Select
                        Case -9
                        Case -15, -12, -11
                            Select Case aTipoG
                                Case 0
                                    DatosFechasD(fil) = Convert.ToDateTime(cuent(0, vaTexto) + "-2000")
                                    Chart1.ChartAreas(0).AxisX.LabelStyle.Format = "MMMM"
                                    TipoDeSerie = TipoSeries.SerieMensual
                                Case 1
                                    DatosFechasD(fil) = "Año Promedio" 'ya he averiguado el año promedio
                                    TipoDeSerie = TipoSeries.SerieString
                            End Select
                        ' As in the sum branch, code -14 resets the accumulation and returns.
                        Case -14
                            'las series diarias no se pueden pasar a promedio
                            TipoAcum = 0
                            PeriodAcum = 0
                            Exit Sub
                        Case Else
                            'y los demás - > los casos que no se pueden calcular y que he convertido ya en no promediables
                            fechaYSinFiltr(fil) = cuent(aTipoG, vaTexto)
                    End Select

                    ' Used when aTipoG is not the last level of DameTitulosAcumula. With keys [1,
                    ' 2, 1, 2] and values [10, 20, 30, 40], key 1 sums 40 over 2 runs giving 20,
                    ' then key 2 sums 60 over 2 runs giving 30, and the next key is 1 again, so
                    ' the loop ends with [20, 30].
                    If Not (LectorDatos.DameTitulosAcumula.Length - 1 = aTipoG) Then
                        For i As Integer = Convert.ToInt32(vaTexto) To Datos1.Length - 1
                            If cuent(aTipoG, i) = acum Then
                                ejeY(fil) += Datos1(i)
                                If i = Datos1.Length - 1 Then
                                    valorm += 1
                                End If
                            Else
                                ' The first row with another key counts the run that just ended
                                ' and marks where the next slot starts. Later runs count when a
                                ' foreign key follows a matching row, and a match on the final row
                                ' counts its run there.
                                If cambio = True Then
                                    valorm += 1
                                    vaTexto = i
                                    cambio = False
                                Else
                                    If cuent(aTipoG, i - 1) = acum Then 'Dos diferentes seguidos
                                        valorm += 1
                                    End If
                                End If
                            End If
                        Next
                    Else
                        ' At the last level the whole series collapses to one value: the sum of
                        ' all rows divided by the number of runs. With keys [2001, 2001, 2002] and
                        ' values [1, 2, 4] that is 7 / 2 = 3.5. vaTexto stays at row 0, so the
                        ' loop ends after one slot.
                        ejeY(fil) += Datos1(0)
                        For i As Integer = 1 To Datos1.Length - 1
                            If cuent(aTipoG, i) = cuent(aTipoG, i - 1) Then
                                ejeY(fil) += Datos1(i)
                            Else
                                ejeY(fil) += Datos1(i)
                                valorm += 1
                            End If
                        Next
                        valorm += 1
                    End If

                    ' Turns the slot's sum into its average. valorm is reset for the next slot,
                    ' and the next key is read at the row vaTexto now points to.
                    ejeY(fil) = ejeY(fil) / valorm
                    fil = fil + 1
                    valorm = 0
                    acum = cuent(aTipoG, vaTexto)
                    If acum = fecha Or vaTexto = vaAnterior Then
                        encont = True
                    End If
                    vaAnterior = vaTexto
                Loop
            End If

            '*******************REORDENO LAS SERIES***********************************************************************************************************************
            '**********************PRIMERO SI FECHA DE INICIO DIFERENTE A ENERO. ********************************************************************************
            '*******************DEVUELVE UNA SERIE REORDENADA************************************************************************************************************

            ReDim DatosFechasDYsinfil(ejeY.Length - 1)
            Dim FechasD() As Date = New Date(DatosFechasD.Length - 1) {}

            Dim valormenor As DateTime
            Dim contamenor As Integer

            ejeY.CopyTo(DatosFechasDYsinfil, 0)

            ' Fails when the labels cannot be placed in a Date array, as with text labels. The
            ' rotation is then skipped.
            Try
                DatosFechasD.CopyTo(FechasD, 0)
            Catch ex As Exception
                GoTo VoleVuelta
            End Try

            'calculo la menor
            valormenor = FechasD(0)
            contamenor = 0

            For i As Integer = 1 To FechasD.Length - 1
                If FechasD(i) < valormenor Then
                    valormenor = FechasD(i)
                    contamenor = i
                End If
            Next

            'Proceso de reordenación
            For i As Integer = 0 To FechasD.Length - 1
                ' Rotates left by contamenor. With dates [Oct, Nov, Jan, Feb], contamenor is 2, so
                ' slots 0 and 1 take Jan and Feb from positions 2 and 3, and slots 2 and 3 take
                ' Oct and Nov from positions 0 and 1.
                If i < FechasD.Length - contamenor Then
                    ejeY(i) = DatosFechasDYsinfil(contamenor + i)
                    DatosFechasD(i) = FechasD(contamenor + i)
                Else
                    ejeY(i) = DatosFechasDYsinfil(i - (FechasD.Length - contamenor))
                    DatosFechasD(i) = FechasD(i - (FechasD.Length - contamenor))
                End If
            Next
            DatosFechasDYsinfil = Nothing
            FechasD = Nothing

' From here the series at chart index a is overwritten. This relies on Serie_Resultado(a)
' belonging to that chart series.
VoleVuelta:
            'Pone a blanco la serie de la que partía
            Chart1.Series(a).Points.Clear()
            ' Code 0 plots every value under the single label "Valor Promedio". A positive code
            ' uses the raw key text, and a negative code uses the date labels.
            If cod = 0 Then
                For i As Integer = 0 To ejeY.Length - 1
                    Chart1.Series(a).Points.AddXY("Valor Promedio", ejeY(i))
                Next
            ElseIf cod > 0 Then
                For i As Integer = 0 To ejeY.Length - 1
                    Chart1.Series(a).Points.AddXY(fechaYSinFiltr(i), ejeY(i))
                Next
            Else
                For i As Integer = 0 To ejeY.Length - 1
                    Chart1.Series(a).Points.AddXY(DatosFechasD(i), ejeY(i))
                Next
            End If

            ' The arrays are erased so the next series starts from empty ones when ReDim Preserve
            ' grows them again.
            Erase Datos1
            Erase cuent
            Erase ejeY
            Erase DatosFechasD
        Next
        ' The axis interval follows the TipoDeSerie left by the last series processed.
        AjustarDisenyo(TipoDeSerie)
    End Sub

#End Region
#Region "Actions Uno"


    '*********************************************************************************************
    '***********************************FILES*****************************************************
    '*********************************************************************************************


    Public Sub GuardaTemp(ByVal rutaArchEscr As String)
        ' Writes the chart as one tag per line inside EGRAF. The tags are the source files, then
        ' per series NOMBRE, RESULTADO, TIPO_GRAF, TIPO_LIN or TIPO_PUNTO, EJE and COLOR, then
        ' axis titles, title and the accumulation. CargaTemp and the template loader read this
        ' same layout.
        Dim registro = ""
        'Para evitar que se guarde seleccionado.
        Try
            ' Selected series show a temporary square marker, so their saved markers are restored
            ' first and TIPO_PUNTO records the real one. With nothing selected the first lookup
            ' throws and is ignored.
            For i As Integer = 0 To SerieSeleccionada.Length - 1
                Chart1.Series(SerieSeleccionada(i)).MarkerStyle = PuntoSSeleccionada(i)
            Next
            ReDim SerieSeleccionada(0), PuntoSSeleccionada(0)
        Catch ex As Exception

        End Try
        Try
            ' False overwrites any existing file.
            Using sw As New StreamWriter(rutaArchEscr, False) ' Escribe el archivo de resultados
                sw.WriteLine("<EGRAF>")
                registro = "<ARCHIVO>" + Arch1 + "</ARCHIVO>"
                sw.WriteLine(registro)
                If Not Arch2 = "" Then
                    registro = "<ARCHIVO2>" + Arch2 + "</ARCHIVO2>"
                    sw.WriteLine(registro)
                End If
                sw.WriteLine("<SERIES>")
                registro = "<NUMERO>" & Chart1.Series.Count & "</NUMERO>"
                sw.WriteLine(registro)
                For i As Integer = 0 To Chart1.Series.Count - 1
                    registro = "<NOMBRE>" & Chart1.Series(i).Name & "</NOMBRE>"
                    sw.WriteLine(registro)
                    registro = "<RESULTADO>" & Serie_Resultado(i) & "</RESULTADO>"
                    sw.WriteLine(registro)
                    registro = "<TIPO_GRAF>" & Chart1.Series(i).ChartType & "</TIPO_GRAF>"
                    sw.WriteLine(registro)
                    ' TIPO_LIN is written only for Line series and TIPO_PUNTO only for Point
                    ' series. Their occurrences are therefore numbered among those series only,
                    ' which is why the readers keep separate counters for them. Enum values are
                    ' written as numbers.
                    If Chart1.Series(i).ChartType.ToString = "Line" Then
                        registro = "<TIPO_LIN>" & Chart1.Series(i).BorderDashStyle & "</TIPO_LIN>"
                        sw.WriteLine(registro)
                    End If
                    If Chart1.Series(i).ChartType.ToString = "Point" Then
                        registro = "<TIPO_PUNTO>" & Chart1.Series(i).MarkerStyle & "</TIPO_PUNTO>"
                        sw.WriteLine(registro)
                    End If
                    registro = "<EJE>" & Chart1.Series(i).YAxisType & "</EJE>"
                    sw.WriteLine(registro)
                    ' Applying the palette makes automatically coloured series hold their drawn
                    ' colour, so the saved ARGB is a real colour rather than an empty one.
                    Chart1.ApplyPaletteColors()
                    registro = "<COLOR>" & Chart1.Series(i).Color.ToArgb & "</COLOR>"
                    sw.WriteLine(registro)
                Next
                sw.WriteLine("</SERIES>")
                ' Axis titles and the chart title are written only when set. CargaTemp treats a
                ' missing tag that reads back as Nothing or "False" as absent.
                If Not Chart1.ChartAreas("ChartArea1").AxisX.Title = "" Then
                    registro = "<EJE_X>" & Chart1.ChartAreas("ChartArea1").AxisX.Title & "</EJE_X>"
                    sw.WriteLine(registro)
                End If
                If Not Chart1.ChartAreas("ChartArea1").AxisY.Title = "" Then
                    registro = "<EJE_Y>" & Chart1.ChartAreas("ChartArea1").AxisY.Title & "</EJE_Y>"
                    sw.WriteLine(registro)
                End If
                If Chart1.Titles.Count > 0 Then
                    registro = "<TITULO>" & Chart1.Titles(0).Text & "</TITULO>"
                    sw.WriteLine(registro)
                End If
                ' The accumulation is always written, so a reload can call CrearNuevoGraf with the
                ' same arguments.
                registro = "<PERIOACUM>" & PeriodAcum & "</PERIOACUM>"
                sw.WriteLine(registro)
                registro = "<TIPOACUM>" & TipoAcum & "</TIPOACUM>"
                sw.WriteLine(registro)
                sw.WriteLine("</EGRAF>")
                sw.Close()
            End Using
        Catch ex As Exception
            ' Write errors are shown in a message box and nothing is returned to the caller.
            MsgBox(ex.ToString)
        End Try

    End Sub


    ''' <summary>
    ''' Loads a file written by GuardaTemp. It points LectorDatos at ARCHIVO and, if present,
    ''' ARCHIVO2, checking LecturaCorrecta after each, then rebuilds series, styles, titles and
    ''' accumulation. It returns False on failure. The early returns for an unreadable file or a
    ''' missing ARCHIVO leave the chart as it was; later failures clear the chart and disable the
    ''' panels.
    ''' </summary>
    Public Function CargaTemp(ByVal St_rutaArchEscr As String) As Boolean
        Dim valor As String = "" 'Esto sirve para mandar el valor de la linea que estoy leyendo
        Dim acum1 = 0
        Dim acum2 = 0 'Para saber cuando llego al final
        Dim correcto As Boolean = False
        Dim coloract As Drawing.Color

        Dim valorPeriodAcum As Integer
        Dim valorTipoAcum As Integer
        Dim leyendX
        ' Cleared before the Try so no old result indices remain, whatever the outcome.
        Serie_Resultado = Nothing

        Try
            XML1 = New LectorComandos
            If Not (XML1.Lee(St_rutaArchEscr)) Then
                Return False
            End If
            valor = XML1.DameValor("ARCHIVO", 0)
            Arch1 = valor
            If Arch1 = "" Or Arch1 = "False" Then
                Return False
            End If
            ' The reader is given the path, and LecturaCorrecta is checked at once so that a bad
            ' results file stops the load before the chart is cleared.
            LectorDatos.RutaArchivResult(0) = Arch1
            correcto = LectorDatos.LecturaCorrecta
            If Not correcto Then
                CargaTemp = False
                DeshabilitarModulos()
                Exit Function
            End If
            valor = XML1.DameValor("ARCHIVO2", 0)
            Arch2 = valor
            If Not Arch2 = "" And Not Arch2 = "False" Then
                LectorDatos.RutaArchivResult(1) = Arch2
                correcto = LectorDatos.LecturaCorrecta
                If Not correcto Then
                    MsgBox(My.Resources.ObserIncorr2, , My.Resources.Atencion)
                    CargaTemp = False
                    DeshabilitarModulos()
                    Exit Function
                End If
            End If

            ' The chart is cleared only after the data files are accepted. AjustarDisenyo also
            ' refreshes TituloParentForm, which the caption below uses.
            LimpiarGrafico()
            AjustarDisenyo(LectorDatos.TipoSerie)
            valor = XML1.DameValor("NUMERO", 0)
            ' Series are rebuilt by position i. A duplicate name or an unreadable number throws,
            ' which lands in the outer Catch.
            Dim NumeroSeries = System.Convert.ToInt32(valor)
            For i As Integer = 0 To NumeroSeries - 1
                valor = XML1.DameValor("NOMBRE", i)
                Chart1.Series.Add(valor)
                valor = XML1.DameValor("RESULTADO", i)

                Dim tam As Integer
                Try
                    tam = Serie_Resultado.Length
                Catch ex As Exception
                    tam = 0
                End Try
                ' Grows Serie_Resultado one slot per series, from Nothing to one slot on the first
                ' pass, so slot i is always present.
                ReDim Preserve Serie_Resultado(tam)
                Serie_Resultado(i) = System.Convert.ToInt32(valor)

                leyendX = LectorDatos.DameLeyendaX(System.Convert.ToInt32(valor))
                Dim datos() As String = LectorDatos.DameDatosSerie(System.Convert.ToInt32(valor))

                ' Points are refilled from the reader, not from the file. The file stores only the
                ' result index.
                For pos = 0 To leyendX.Length - 1
                    Chart1.Series(i).Points.AddXY(leyendX(pos), datos(pos))
                Next
                Chart1.Series(i).BorderWidth = 2

                Chart1.Series(i).ToolTip = "#VALX - #VALY"
                valor = XML1.DameValor("TIPO_GRAF", i)
                ' The stored number is converted implicitly to the chart type.
                Chart1.Series(i).ChartType = System.Convert.ToInt32(valor)
                ' acum1 and acum2 count Line and Point series separately, matching how GuardaTemp
                ' wrote the tags. For types Line, Point, Line, the series read TIPO_LIN 0,
                ' TIPO_PUNTO 0 and TIPO_LIN 1.
                If Chart1.Series(i).ChartType = DataVisualization.Charting.SeriesChartType.Line Then
                    valor = XML1.DameValor("TIPO_LIN", acum1)
                    acum1 = acum1 + 1
                    Chart1.Series(i).BorderDashStyle = CType(valor, DataVisualization.Charting.ChartDashStyle)
                ElseIf Chart1.Series(i).ChartType = DataVisualization.Charting.SeriesChartType.Point Then
                    valor = XML1.DameValor("TIPO_PUNTO", acum2)
                    acum2 = acum2 + 1
                    Chart1.Series(i).MarkerStyle = CType(valor, DataVisualization.Charting.MarkerStyle)
                End If

                valor = XML1.DameValor("EJE", i)
                Chart1.Series(i).YAxisType = System.Convert.ToInt32(valor)
                valor = XML1.DameValor("COLOR", i)
                ' The stored ARGB text is converted to an Integer for FromArgb.
                coloract = Drawing.Color.FromArgb(valor)
                Chart1.Series(i).Color = coloract
            Next
            valor = XML1.DameValor("EJE_X", 0)
            ' Only a present tag sets a title. Absent tags leave the blank titles from
            ' LimpiarGrafico.
            If Not valor = Nothing And valor <> "False" Then
                Chart1.ChartAreas("ChartArea1").AxisX.Title = valor
                Dim drawFont As New Font("Comic Sans MS", 8, System.Drawing.FontStyle.Bold)
                Chart1.ChartAreas("ChartArea1").AxisX.TitleFont = drawFont
            End If
            valor = XML1.DameValor("EJE_Y", 0)
            If Not valor = Nothing And valor <> "False" Then
                Chart1.ChartAreas("ChartArea1").AxisY.Title = valor
                Dim drawFont As New Font("Comic Sans MS", 8, System.Drawing.FontStyle.Bold)
                Chart1.ChartAreas("ChartArea1").AxisY.TitleFont = drawFont
                Chart1.ChartAreas("ChartArea1").AxisY.TextOrientation = DataVisualization.Charting.TextOrientation.Rotated270
            End If

            valor = XML1.DameValor("TITULO", 0)
            If Not valor = Nothing And valor <> "False" Then
                If Chart1.Titles.Count = 0 Then
                    Chart1.Titles.Add("Grafico")
                End If
                Dim drawFont As New Font("Comic Sans MS", 12, System.Drawing.FontStyle.Bold)
                Chart1.Titles(0).Font = drawFont
                Chart1.Titles(0).Text = valor
            End If
            ' The accumulation is applied last because CrearNuevoGraf walks the Serie_Resultado
            ' built above. With both values 0 the caption returns to the base title.
            valorPeriodAcum = CInt(XML1.DameValor("PERIOACUM", 0))
            valorTipoAcum = CInt(XML1.DameValor("TIPOACUM", 0))
            If valorPeriodAcum = 0 And valorTipoAcum = 0 Then
                Me.ParentForm.Text = TituloParentForm
            Else
                CrearNuevoGraf(valorPeriodAcum, valorTipoAcum)
            End If
            ' Drag selection is turned back on because LimpiarGrafico turned it off.
            Chart1.ChartAreas(0).CursorX.IsUserSelectionEnabled = True
            Chart1.ChartAreas(0).CursorY.IsUserSelectionEnabled = True
        Catch ex As Exception
            ' Any failure clears the chart and disables every panel before returning False.
            CargaTemp = False
            DeshabilitarModulos()
            Exit Function
        End Try
        CargaTemp = True
    End Function

    ''' <summary>
    ''' Clears the chart and disables all six panels. None of the calls is guarded, so every panel
    ''' must have been assigned.
    ''' </summary>
    Public Sub DeshabilitarModulos()

        LimpiarGrafico()
        ModuleAdd.Enabled = False
        ModuleDisenyo.Enabled = False
        ModuleEdicion.Enabled = False
        ModuleAnalisis.Enabled = False
        ModuleResumenes.Enabled = False
        ModuleObservados.Enabled = False

    End Sub

    ''' <summary>
    ''' Reloads the chart from its data files while keeping its layout. It saves the current state
    ''' to TempRefresh.gat beside Arch1, raises LectorDatos.refrescar, reloads with CargaTemp,
    ''' reruns the panels' Load routines, then deletes the file and lowers the flag. The parent form
    ''' is disabled for the whole sequence.
    ''' </summary>
    Private Sub BT_Refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Refresh.Click
        'Esto es para evitar la mala recarga del gráfico.
        Me.ParentForm.Enabled = False
        'Hacemos una copia de los datos del gráfico actualizado en un archivo temporal.
        GuardaTemp(Path.GetDirectoryName(Arch1) + "\TempRefresh.gat")
        ' The flag stays raised only while CargaTemp re-reads the files. It is lowered again after
        ' the temporary file is deleted.
        LectorDatos.refrescar = True
        'Después generamos toda la configuración del nuevo gráfico
        Try
            ' The panels are reloaded only when the load succeeded. Otherwise the user is told and
            ' the panels are disabled.
            If CargaTemp(Path.GetDirectoryName(Arch1) + "\TempRefresh.gat") Then
                ModuleEdicion.Charter_Edicion_Load()
                ModuleAdd.Charter_Add_Load()
                ModuleObservados.Charter_Observados_Load()
                ModuleDisenyo.Charter_Opciones_Load()
                ModuleAnalisis.Charter_Analisis_Load()
            Else
                MsgBox("Ha habido un problema al refrescar el gráfico.", MsgBoxStyle.Critical, My.Resources.Atencion)
                DeshabilitarModulos()
            End If

        Catch ex As Exception

        End Try

        'Borramos el archivo temporal de resultados
        Try
            ' The temporary file is removed whether or not the reload worked. Deletion errors are
            ' ignored.
            File.Delete(Path.GetDirectoryName(Arch1) + "\TempRefresh.gat")
        Catch ex As Exception

        End Try

        LectorDatos.refrescar = False
        Me.ParentForm.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns the chart to its empty state: no series or titles, zoom reset, automatic Y limits,
    ''' no accumulation, no result indices, and a selection made of one empty slot. The design
    ''' panel's title box is refilled from the reader.
    ''' </summary>
    Public Sub LimpiarGrafico()
        Chart1.Series.Clear()
        Chart1.Titles.Clear()
        Chart1.ChartAreas("ChartArea1").AxisX.Title = ""
        Chart1.ChartAreas("ChartArea1").AxisY.Title = ""
        Chart1.ChartAreas(0).CursorX.IsUserSelectionEnabled = False
        Chart1.ChartAreas(0).CursorY.IsUserSelectionEnabled = False
        Chart1.ChartAreas(0).AxisX.ScaleView.ZoomReset()
        Chart1.ChartAreas(0).AxisX2.ScaleView.ZoomReset()
        Chart1.ChartAreas(0).AxisY.ScaleView.ZoomReset()
        Chart1.ChartAreas(0).AxisY2.ScaleView.ZoomReset()
        ' NaN limits give the axes back automatic scaling after values set by other code.
        Chart1.ChartAreas(0).AxisY.Minimum = Double.NaN
        Chart1.ChartAreas(0).AxisY.Maximum = Double.NaN
        Chart1.ChartAreas(0).AxisY2.Minimum = Double.NaN
        Chart1.ChartAreas(0).AxisY2.Maximum = Double.NaN
        Me.BT_Refresh.Enabled = True
        Me.BT_Table.Enabled = True
        Try
            ModuleDisenyo.TB_Titulo.Text = LectorDatos.DameTituloVentana
            ModuleDisenyo.TB_X.Text = ""
            ModuleDisenyo.TB_Y.Text = ""
        Catch ex As Exception
        End Try
        ' Clearing the accumulation here means the next AnyadirSerie shows raw data.
        PeriodAcum = 0
        TipoAcum = 0
        Serie_Resultado = Nothing
        NameSerie = 1
        ' Para saber si he pinchado sobre un subtoolstrip
        ReDim SerieSeleccionada(0)
        ' The empty first slot is the "nothing selected" mark tested by MouseDown, KeyDown and
        ' GuardaTemp.
        SerieSeleccionada(0) = ""
        ReDim PuntoSSeleccionada(0)
        ' No automatic context menu. Chart1_MouseDown shows the series or legend menu itself at a
        ' computed position.
        Chart1.ContextMenuStrip = Nothing
        Try
            ModuleEdicion.CB_Series.Items.Clear()
            ModuleEdicion.PuestaEnBlanco()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Applies the fixed look of the chart area: X interval type from the series kind, dotted
    ''' grids, -45 degree X labels, scroll bars outside the area, invisible cursors and a bottom
    ''' legend. Built-in zoom is turned off because ZoomIn, ZoomOut and the wheel handler set the
    ''' views directly.
    ''' </summary>
    Public Sub AjustarDisenyo(ByVal tiposSerie As Integer)

        ' Rebuilt on every call, so CrearNuevoGraf and CargaTemp build their captions on the
        ' current window title.
        TituloParentForm = "Graficos AquaTool -- " + LectorDatos.DameTituloVentana

        'AJUSTE DEL INTERVALO DE LA LEY DE SERIE
        Select Case tiposSerie
            ' Unknown codes leave the previous interval type in place.
            Case TipoSeries.SerieDiaria
                Chart1.ChartAreas(0).AxisX.IntervalType = DataVisualization.Charting.DateTimeIntervalType.Days
            Case TipoSeries.SerieMensual
                Chart1.ChartAreas(0).AxisX.IntervalType = DataVisualization.Charting.DateTimeIntervalType.Months
            Case TipoSeries.SerieAnual
                Chart1.ChartAreas(0).AxisX.IntervalType = DataVisualization.Charting.DateTimeIntervalType.Years
            Case TipoSeries.SerieHoraria
                Chart1.ChartAreas(0).AxisX.IntervalType = DataVisualization.Charting.DateTimeIntervalType.Hours
            Case TipoSeries.SerieString
                Chart1.ChartAreas(0).AxisX.IntervalType = DataVisualization.Charting.DateTimeIntervalType.Auto
        End Select
        'Deja adaptable las categorias de fecha
        Chart1.ChartAreas(0).AxisX.IntervalAutoMode = DataVisualization.Charting.IntervalAutoMode.VariableCount
        'Añade el grid vertical
        Chart1.ChartAreas(0).AxisX.MajorGrid.Enabled = True
        Chart1.ChartAreas(0).AxisX.MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dot
        Chart1.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.Black
        Chart1.ChartAreas(0).AxisX.LineColor = Color.Black
        Chart1.ChartAreas(0).AxisY.LineColor = Color.Black
        'Añade el grid horizontal
        Chart1.ChartAreas(0).AxisY.MajorGrid.Enabled = True
        Chart1.ChartAreas(0).AxisY.MajorGrid.LineColor = Color.Black
        Chart1.ChartAreas(0).AxisY.MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dot
        Chart1.ChartAreas(0).AxisY2.MajorGrid.LineColor = Color.Black
        Chart1.ChartAreas(0).AxisY2.MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dash
        Chart1.ChartAreas(0).AxisY2.LineColor = Color.Black

        'Esto hace que el nombre de los X aparezca rotado 45 grados
        Chart1.ChartAreas(0).AxisX.LabelStyle.Angle = -45
        'Estas líneas son para anular el zoom que viene por defecto
        Chart1.ChartAreas(0).AxisX.ScaleView.Zoomable = False
        ' With axis zoom off, drag selection does not zoom. The selection cursors are kept only
        ' for their scrolling.
        Chart1.ChartAreas(0).AxisY.ScaleView.Zoomable = False
        Chart1.ChartAreas(0).AxisY2.ScaleView.Zoomable = False
        'Hago que pueda hacer Scroll
        Chart1.ChartAreas(0).CursorX.AutoScroll = True
        Chart1.ChartAreas(0).CursorY.AutoScroll = True
        'La siguientes 2 lineas son para no aumentar el rango despues del ultimo punto.
        Chart1.ChartAreas(0).AxisX.IsMarginVisible = False
        Chart1.ChartAreas(0).AxisX2.IsMarginVisible = False
        ' X ends exactly at the first and last points, while the Y axes keep a margin above and
        ' below the data.
        Chart1.ChartAreas(0).AxisY.IsMarginVisible = True
        Chart1.ChartAreas(0).AxisY2.IsMarginVisible = True

        'Esto sirve para quitar el cursor especial de pinchar de selección
        Chart1.ChartAreas(0).CursorX.SelectionColor = Color.Transparent
        Chart1.ChartAreas(0).CursorY.SelectionColor = Color.Transparent
        ' The cursors stay enabled but are drawn transparent, so clicks register without a visible
        ' line or selection band.
        Chart1.ChartAreas(0).CursorX.IsUserEnabled = True
        Chart1.ChartAreas(0).CursorX.IntervalOffsetType = DataVisualization.Charting.DateTimeIntervalType.Auto
        Chart1.ChartAreas(0).CursorY.IsUserEnabled = True
        'Para que no me salgan los 2 cursores (que no me deje seleccionar)
        Chart1.ChartAreas(0).CursorX.LineColor = Color.Transparent
        Chart1.ChartAreas(0).CursorY.LineColor = Color.Transparent

        'cambiamos ancho de barras:
        Chart1.ChartAreas(0).AxisX.ScrollBar.Size = 10
        Chart1.ChartAreas(0).AxisX2.ScrollBar.Size = 10
        Chart1.ChartAreas(0).AxisY.ScrollBar.Size = 10
        Chart1.ChartAreas(0).AxisY2.ScrollBar.Size = 10

        'creamos las barras fuera del chartArea
        Chart1.ChartAreas(0).AxisX.ScrollBar.IsPositionedInside = False
        Chart1.ChartAreas(0).AxisY.ScrollBar.IsPositionedInside = False
        Chart1.ChartAreas(0).AxisX2.ScrollBar.IsPositionedInside = False
        Chart1.ChartAreas(0).AxisY2.ScrollBar.IsPositionedInside = False
        Chart1.ChartAreas(0).AxisY.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
        Chart1.ChartAreas(0).AxisY2.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
        Chart1.ChartAreas(0).AxisX.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
        Chart1.ChartAreas(0).AxisX2.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All

        ' Esto lo hacemos para poner las barras deslizadoras del gráfico con un color de fondo un poco 'serio'
        Chart1.ChartAreas(0).AxisX.ScrollBar.ButtonColor = Color.LightGray
        Chart1.ChartAreas(0).AxisX.ScrollBar.BackColor = Color.LightGray
        Chart1.ChartAreas(0).AxisY.ScrollBar.ButtonColor = Color.LightGray
        Chart1.ChartAreas(0).AxisY.ScrollBar.BackColor = Color.LightGray
        Chart1.ChartAreas(0).AxisY2.ScrollBar.ButtonColor = Color.LightGray
        Chart1.ChartAreas(0).AxisY2.ScrollBar.BackColor = Color.LightGray
        ' Creación de la leyenda de las series
        Try
            ' Legend names must be unique. After the first call Add throws, and the Catch skips
            ' the styling, so the legend is added and styled only once.
            Dim Leyend1 As DataVisualization.Charting.Legend
            Chart1.Legends.Add("Leyenda")
            Leyend1 = Chart1.Legends(0)
            Leyend1.Alignment = Drawing.StringAlignment.Center
            Leyend1.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
            Leyend1.BorderColor = Drawing.Color.RoyalBlue
            Leyend1.BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
        Catch ex As Exception

        End Try
    End Sub

#End Region
#Region "Actions Dos"
    '*********************************************************************************************
    '***********************ZOOM IN/OUT/INICIAL. MOVIMIENTO BARRAS********************************
    '*********************************************************************************************


    Public Sub ZoomIn()
        'Solo me hace el Zoom IN si he acabado el proceso de cargar Series en el chart
        If Chart1.Series.Count <> 0 Then
            'Si es el primer toque de "+" , la función de aumentar de zoom me lo coje mal. 'inicializo la cosa
            If inicio = True Then
                'con esto hago que se alargue el tamaño los datos desde ahora (para evitar el "rebote")
                Chart1.ChartAreas(0).AxisX.ScaleView.Size = Chart1.ChartAreas(0).AxisX.Maximum
                ' The first press sets each view to its axis Maximum, so the division below starts
                ' from a defined size.
                Chart1.ChartAreas(0).AxisX2.ScaleView.Size = Chart1.ChartAreas(0).AxisX2.Maximum
                Chart1.ChartAreas(0).AxisY.ScaleView.Size = Chart1.ChartAreas(0).AxisY.Maximum
                Chart1.ChartAreas(0).AxisY2.ScaleView.Size = Chart1.ChartAreas(0).AxisY2.Maximum
                inicio = False
            End If
            ' Aquí no existe inicio, es porque ya estoy metiendo zoom, así que hay q vigilar q el tamaño no sea 0
            Dim tamanyo As Integer

            ' Each press shrinks the view by 1.5, rounded to an integer. A Maximum of 36 gives 24,
            ' then 16, then 11.
            tamanyo = CInt(Chart1.ChartAreas(0).AxisX.ScaleView.Size / 1.5)
            Chart1.ChartAreas(0).AxisX.ScaleView.Size = tamanyo
            ' The secondary axes shrink only when their view already has a positive size.
            If Chart1.ChartAreas(0).AxisX2.ScaleView.Size > 0 Then
                tamanyo = CInt(Chart1.ChartAreas(0).AxisX2.ScaleView.Size / 1.5)
                Chart1.ChartAreas(0).AxisX2.ScaleView.Size = tamanyo
            End If

            tamanyo = CInt(Chart1.ChartAreas(0).AxisY.ScaleView.Size / 1.5)
            Chart1.ChartAreas(0).AxisY.ScaleView.Size = tamanyo
            If Chart1.ChartAreas(0).AxisY2.ScaleView.Size > 0 Then
                tamanyo = CInt(Chart1.ChartAreas(0).AxisY2.ScaleView.Size / 1.5)
                Chart1.ChartAreas(0).AxisY2.ScaleView.Size = tamanyo
            End If

        End If

    End Sub

    ''' <summary>
    ''' Grows the views by 1.55 per press and only after a ZoomIn. Once the X view reaches the axis
    ''' Maximum the zoom is reset and inicio is set again. Y views are clamped to their Maximum, and
    ''' every view is scrolled back to its start.
    ''' </summary>
    Public Sub ZoomOut()
        'Solo me hace el Zoom Out si he acabado el proceso de cargar Series en el chart
        If Chart1.Series.Count <> 0 Then
            Dim tamanyo As Integer

            ' Sizes round to integers. 11 becomes 17, then 26, then 40.
            If Not (inicio) Then
                tamanyo = CInt(Chart1.ChartAreas(0).AxisX.ScaleView.Size * 1.55)
                Chart1.ChartAreas(0).AxisX.ScaleView.Size = tamanyo
                If Chart1.ChartAreas(0).AxisX2.ScaleView.Size > 0 Then
                    tamanyo = CInt(Chart1.ChartAreas(0).AxisX2.ScaleView.Size * 1.55)
                    Chart1.ChartAreas(0).AxisX2.ScaleView.Size = tamanyo
                End If

                tamanyo = CInt(Chart1.ChartAreas(0).AxisY.ScaleView.Size * 1.55)
                Chart1.ChartAreas(0).AxisY.ScaleView.Size = tamanyo
                If Chart1.ChartAreas(0).AxisY2.ScaleView.Size > 0 Then
                    tamanyo = CInt(Chart1.ChartAreas(0).AxisY2.ScaleView.Size * 1.55)
                    Chart1.ChartAreas(0).AxisY2.ScaleView.Size = tamanyo
                End If

                ' Reaching the full X range ends zooming. The next ZoomIn starts over from the
                ' axis Maximum.
                If Chart1.ChartAreas(0).AxisX.ScaleView.Size >= Chart1.ChartAreas(0).AxisX.Maximum Then
                    Chart1.ChartAreas(0).AxisX.ScaleView.ZoomReset()
                    inicio = True
                End If
                If Chart1.ChartAreas(0).AxisX2.ScaleView.Size > 0 And Chart1.ChartAreas(0).AxisX2.ScaleView.Size >= Chart1.ChartAreas(0).AxisX2.Maximum Then
                    Chart1.ChartAreas(0).AxisX2.ScaleView.ZoomReset()
                    inicio = True
                End If
                ' Y views are capped at their Maximum rather than reset.
                If Chart1.ChartAreas(0).AxisY.ScaleView.Size >= Chart1.ChartAreas(0).AxisY.Maximum Then
                    Chart1.ChartAreas(0).AxisY.ScaleView.Size = Chart1.ChartAreas(0).AxisY.Maximum
                End If
                If Chart1.ChartAreas(0).AxisY.ScaleView.Size > 0 And Chart1.ChartAreas(0).AxisY2.ScaleView.Size >= Chart1.ChartAreas(0).AxisY2.Maximum Then
                    Chart1.ChartAreas(0).AxisY2.ScaleView.Size = Chart1.ChartAreas(0).AxisY2.Maximum
                End If
                ' After each step the views move back to the start of the axes, so the visible
                ' window always begins at X Minimum and Y 0.
                Chart1.ChartAreas(0).AxisX.ScaleView.Position = Chart1.ChartAreas(0).AxisX.Minimum
                Chart1.ChartAreas(0).AxisY.ScaleView.Position = 0
                Chart1.ChartAreas(0).AxisY2.ScaleView.Position = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets all four views and both zoom counters, so the buttons and the wheel start over from
    ''' the full chart.
    ''' </summary>
    Public Sub ZoomToExtend()

        If Chart1.Series.Count = 0 Then Exit Sub

        ' 1000 undoes that many stacked zoom steps, enough to return to the unzoomed view.
        Chart1.ChartAreas(0).AxisX.ScaleView.ZoomReset(1000)
        Chart1.ChartAreas(0).AxisX2.ScaleView.ZoomReset(1000)
        Chart1.ChartAreas(0).AxisY.ScaleView.ZoomReset(1000)
        Chart1.ChartAreas(0).AxisY2.ScaleView.ZoomReset(1000)
        'inicializo la cosa
        inicio = True
        ' Zeroed so the next wheel notch starts from the smallest step.
        contaZoom = 0
    End Sub

    Private Sub Chart1_AxisScrollBarClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.DataVisualization.Charting.ScrollBarEventArgs) Handles Chart1.AxisScrollBarClicked
        ' The scroll bar's reset button is intercepted and marked handled. It runs ZoomToExtend
        ' instead, which resets all axes and the zoom counters.
        If e.ButtonType = DataVisualization.Charting.ScrollBarButtonType.ZoomReset Then
            e.IsHandled = True
            ZoomToExtend()
        End If
    End Sub

    ''' <summary>
    ''' Zooms both axes around the values under the pointer. The window runs from value × (0.05 +
    ''' contaZoom) to value × (1.95 − contaZoom). At X value 100 the first notch gives 10 to 190,
    ''' and the cap of 0.8 gives 85 to 115.
    ''' </summary>
    Private Sub Chart1_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Chart1.MouseWheel
        'Si se ha desactivado la posiblidad de usar el Zoom del gráfico con el mouse no me deja hacer zoom y vuelve.
        If Not (Zoomable) Then
            Exit Sub
        End If
        ' Only the direction of the wheel matters. Each notch moves the level by 0.05 whatever the
        ' delta size.
        Dim sign = Math.Sign(e.Delta)
        Dim valorY As Integer = Chart1.ChartAreas(0).AxisY.PixelPositionToValue(e.Y)
        Dim valorX As Integer = Chart1.ChartAreas(0).AxisX.PixelPositionToValue(e.X)
        If sign > 0 Then
            contaZoom = contaZoom + 0.05
            ' Past the cap the level is pinned at 0.8 and the notch does nothing.
            If contaZoom > 0.8 Then
                contaZoom = 0.8
                Exit Sub
            End If
        ElseIf sign < 0 Then
            contaZoom = contaZoom - 0.05
            ' Zooming out to 0 or below returns to the full view instead of computing a window.
            If contaZoom <= 0 Then
                ZoomToExtend()
                contaZoom = 0
                Exit Sub
            End If
        End If

        ' An axis whose value under the pointer is 0 or negative is not zoomed.
        If valorX > 0 Then
            Chart1.ChartAreas(0).AxisX.ScaleView.Zoom(valorX * (0.05 + contaZoom), valorX * (1.95 - contaZoom))
        End If
        If valorY > 0 Then
            Chart1.ChartAreas(0).AxisY.ScaleView.Zoom(valorY * (0.05 + contaZoom), valorY * (1.95 - contaZoom))
        End If

    End Sub

#End Region
#Region "Customize Chart1"

    '*********************************************************************************************
    '***********************DISEÑO/EDICIÓN TipoGrafico, Color LineaT, TipoPunto.******************
    '*********************************************************************************************
    'NOTA: SE PUEDE HACER GLOBAL O SERIE
    'nota: LAS COSAS QUE VAYA A CAMBIAR EN CADA SERIE PASARSELO POR PARÁMETRO PARA HACERLO COMÚN


    Public Sub CambiaTipoGrafico(ByVal serie As String, ByVal tipo As Charter_Grafico.TipoGrafico)
        ' Sets the chart type when the number matches one of the listed SeriesChartType values.
        ' Any other number leaves the series unchanged. EditarSerie calls it before applying line
        ' or marker styles.
        Select Case tipo
            Case DataVisualization.Charting.SeriesChartType.Point
                Chart1.Series(serie).ChartType = DataVisualization.Charting.SeriesChartType.Point
            Case DataVisualization.Charting.SeriesChartType.Line
                Chart1.Series(serie).ChartType = DataVisualization.Charting.SeriesChartType.Line
            Case DataVisualization.Charting.SeriesChartType.Spline
                Chart1.Series(serie).ChartType = DataVisualization.Charting.SeriesChartType.Spline
            Case DataVisualization.Charting.SeriesChartType.Bar
                Chart1.Series(serie).ChartType = DataVisualization.Charting.SeriesChartType.Bar
            Case DataVisualization.Charting.SeriesChartType.Column
                Chart1.Series(serie).ChartType = DataVisualization.Charting.SeriesChartType.Column
            Case DataVisualization.Charting.SeriesChartType.StackedColumn100
                Chart1.Series(serie).ChartType = DataVisualization.Charting.SeriesChartType.StackedColumn100
        End Select

    End Sub

    ''' <summary>
    ''' Matches the number against ChartDashStyle values. Unmatched numbers leave the dash style as
    ''' it was.
    ''' </summary>
    Public Sub CambiaTipoLinea(ByVal serie As String, ByVal tipo As Charter_Grafico.TipoLinea)
        Select Case tipo
            Case DataVisualization.Charting.ChartDashStyle.Solid
                Chart1.Series(serie).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
            Case DataVisualization.Charting.ChartDashStyle.Dash
                Chart1.Series(serie).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dash
            Case DataVisualization.Charting.ChartDashStyle.DashDot
                Chart1.Series(serie).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.DashDot
            Case DataVisualization.Charting.ChartDashStyle.DashDotDot
                Chart1.Series(serie).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.DashDotDot
            Case DataVisualization.Charting.ChartDashStyle.Dot
                Chart1.Series(serie).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dot
        End Select


    End Sub
    ''' <summary>
    ''' Matches the number against MarkerStyle values. Unmatched numbers leave the marker as it was.
    ''' </summary>
    Public Sub CambiaTipoPunto(ByVal serie As String, ByVal tipo As Charter_Grafico.TipoPuntos)
        Select Case tipo
            Case DataVisualization.Charting.MarkerStyle.Circle
                Chart1.Series(serie).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
            Case DataVisualization.Charting.MarkerStyle.Cross
                Chart1.Series(serie).MarkerStyle = DataVisualization.Charting.MarkerStyle.Cross
            Case DataVisualization.Charting.MarkerStyle.Diamond
                Chart1.Series(serie).MarkerStyle = DataVisualization.Charting.MarkerStyle.Diamond
            Case DataVisualization.Charting.MarkerStyle.Square
                Chart1.Series(serie).MarkerStyle = DataVisualization.Charting.MarkerStyle.Square
            Case DataVisualization.Charting.MarkerStyle.Star10
                Chart1.Series(serie).MarkerStyle = DataVisualization.Charting.MarkerStyle.Star10
            Case DataVisualization.Charting.MarkerStyle.Star4
                Chart1.Series(serie).MarkerStyle = DataVisualization.Charting.MarkerStyle.Star4
            Case DataVisualization.Charting.MarkerStyle.Star5
                Chart1.Series(serie).MarkerStyle = DataVisualization.Charting.MarkerStyle.Star5
            Case DataVisualization.Charting.MarkerStyle.Star6
                Chart1.Series(serie).MarkerStyle = DataVisualization.Charting.MarkerStyle.Star6
            Case DataVisualization.Charting.MarkerStyle.Triangle
                Chart1.Series(serie).MarkerStyle = DataVisualization.Charting.MarkerStyle.Triangle
        End Select

    End Sub


#End Region

    Private Sub ImprimirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripMenuItem.Click
        ' Passing True shows the print dialog before printing.
        Chart1.Printing.Print(True)
    End Sub

    ''' <summary>
    ''' Saves the chart as an image whose format follows the chosen file extension. Cancelling the
    ''' dialog does nothing.
    ''' </summary>
    Private Sub ExportarImagenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarImagenToolStripMenuItem.Click
        Dim Archivo As New System.Windows.Forms.SaveFileDialog
        With Archivo
            .Title = My.Resources.NomGuardImagen
            .FileName = "Graph"
            .Filter = "JPG|*.jpg| PNG| *.png| GIF| *.gif| BMP| *.bmp"
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Dim strFileName As String = Archivo.FileName
                Dim ext = System.IO.Path.GetExtension(strFileName)
                ' The comparison is case-sensitive, so an extension not written exactly in lower
                ' case falls to the PNG default.
                Select Case ext
                    Case ".jpg"
                        Chart1.SaveImage(strFileName, System.Drawing.Imaging.ImageFormat.Jpeg)
                    Case ".png"
                        Chart1.SaveImage(strFileName, System.Drawing.Imaging.ImageFormat.Png)
                    Case ".gif"
                        Chart1.SaveImage(strFileName, System.Drawing.Imaging.ImageFormat.Gif)
                    Case ".bmp"
                        Chart1.SaveImage(strFileName, System.Drawing.Imaging.ImageFormat.Bmp)
                    Case Else
                        Chart1.SaveImage(strFileName, System.Drawing.Imaging.ImageFormat.Png)
                End Select
            Else
                Exit Sub
            End If
        End With
    End Sub

    ''' <summary>
    ''' Copies every series to the clipboard as tab-separated text. The first row holds the series
    ''' names, the second repeats "Fechas" and the name for each series, then each row holds one X
    ''' and Y pair per series.
    ''' </summary>
    Private Sub CopiarAlPortapapelesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopiarAlPortapapelesToolStripMenuItem.Click
        If Chart1.Series.Count = 0 Then
            MsgBox(My.Resources.NoSeriesExportar)
            Exit Sub
        End If

        ' The export gives one table per series, with X in column 0 and Y in column 1.
        Dim data As DataSet = Chart1.DataManipulator.ExportSeriesValues()
        Dim acum As String = ""
        For i As Integer = 0 To data.Tables.Count - 1
            acum = acum + data.Tables(i).TableName + vbTab + vbTab
        Next
        ' Trailing tabs are trimmed so each row ends at its last value.
        acum = acum.TrimEnd(vbTab)
        acum = acum + vbCrLf

        ' Series i is paired with table i, which relies on the export keeping series order.
        For i As Integer = 0 To data.Tables.Count - 1
            acum = acum + "Fechas" + vbTab + Chart1.Series(i).Name + vbTab
        Next
        acum = acum.TrimEnd(vbTab)
        acum = acum + vbCrLf

        ' The row count comes from the first table. When another series has fewer points the
        ' indexing throws and the user is told nothing was copied.
        Try
            For j = 0 To data.Tables(0).Rows.Count - 1
                For i As Integer = 0 To data.Tables.Count - 1
                    acum = acum + data.Tables(i).Rows(j)(0).ToString + vbTab + data.Tables(i).Rows(j)(1).ToString + vbTab
                Next
                acum = acum.TrimEnd(vbTab)
                acum = acum + vbCrLf
            Next
            Clipboard.Clear()
            Clipboard.SetText(acum)

        Catch ex As Exception
            MsgBox(My.Resources.NoCopiado, , My.Resources.Atencion)
        End Try
    End Sub

#Region "Menu ToolStrip"
    Private Sub Chart1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart1.Click
        ' Taking focus on click lets the chart receive the Delete key in Chart1_KeyDown.
        Chart1.Focus()
    End Sub


    ''' <summary>
    ''' Applies the styling of a file in the GuardaTemp layout to the current series by position:
    ''' type, dash or marker, Y axis and colour. Names, data and titles stay as they are.
    ''' </summary>
    Private Sub CargarPlantillaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CargarPlantillaToolStripMenuItem.Click
        Dim Archivo As New System.Windows.Forms.OpenFileDialog
        With Archivo
            .Title = My.Resources.SeleccionePlantilla
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Dim strFileName As String = Archivo.FileName
                XML1 = New LectorComandos
                If Not (XML1.Lee(strFileName)) Then
                    Exit Sub
                End If
                Dim valor As String = XML1.DameValor("NUMERO", 0)

                'Número de series
                If Chart1.Series.Count > Convert.ToInt32(valor) Then
                    ' The template must describe at least as many series as the chart has. Extra
                    ' template entries are ignored.
                    MsgBox(My.Resources.PlantIncorr, , My.Resources.Atencion)
                    Exit Sub
                End If

                ' Separate counters follow the way TIPO_LIN and TIPO_PUNTO were written: one per
                ' Line or Point series, in order.
                Dim numLinea As Integer = 0
                Dim numPunto As Integer = 0


                For i As Integer = 0 To Chart1.Series.Count - 1
                    valor = XML1.DameValor("TIPO_GRAF", i)
                    Chart1.Series(i).ChartType = System.Convert.ToInt32(valor)

                    If Chart1.Series(i).ChartType = DataVisualization.Charting.SeriesChartType.Line Then
                        valor = XML1.DameValor("TIPO_LIN", numLinea)
                        numLinea = numLinea + 1
                        Chart1.Series(i).BorderDashStyle = CType(valor, DataVisualization.Charting.ChartDashStyle)
                    ElseIf Chart1.Series(i).ChartType = DataVisualization.Charting.SeriesChartType.Point Then
                        valor = XML1.DameValor("TIPO_PUNTO", numPunto)
                        numPunto = numPunto + 1
                        Chart1.Series(i).MarkerStyle = CType(valor, DataVisualization.Charting.MarkerStyle)
                    End If

                    valor = XML1.DameValor("EJE", i)
                    Chart1.Series(i).YAxisType = System.Convert.ToInt32(valor)
                    valor = XML1.DameValor("COLOR", i)
                    Dim coloract As Drawing.Color = Drawing.Color.FromArgb(valor)
                    Chart1.Series(i).Color = coloract
                Next
            End If
        End With

    End Sub

    ''' <summary>
    ''' A template is the same file GuardaTemp writes, data file paths included.
    ''' </summary>
    Private Sub GuardarPlantillaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuardarPlantillaToolStripMenuItem.Click
        Dim Archivo As New System.Windows.Forms.SaveFileDialog
        Dim strFileName As String

        With Archivo
            .Title = My.Resources.NomGuardPlantilla
            .Filter = My.Resources.FilterProyect

            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                strFileName = Archivo.FileName
            Else
                Exit Sub
            End If
        End With

        GuardaTemp(strFileName)

    End Sub

    Private Sub RestablecerZoomToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestablecerZoomToolStripMenuItem.Click
        ZoomToExtend()
    End Sub
#End Region

    ''' <summary>
    ''' Only a chart on the first open form reacts. It opens a window holding a copy made through
    ''' CopiarSeries. Charts in those copy windows ignore double-clicks because their parent is not
    ''' the first form.
    ''' </summary>
    Public Sub Chart1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart1.DoubleClick
        Dim formPadre As System.Windows.Forms.Form = Me.ParentForm
        If formPadre Is Application.OpenForms.Item(0) Then
            secondChart = secondChart + 1
            Dim nuevoForm As New System.Windows.Forms.Form
            Dim nuevochart = New Charter_Grafico

            nuevochart.Parent = nuevoForm
            nuevochart.Dock = DockStyle.Fill
            ' The reader is assigned before copying because the copy's AjustarDisenyo reads it.
            ' Both charts share the same reader object.
            nuevochart.AsignarDatos = LectorDatos
            ' The property setter copies this chart into nuevochart.
            CopiarSeries = nuevochart

            nuevoForm.Text = "Second_eGraf" & " " & secondChart
            nuevoForm.Icon = Me.ParentForm.Icon
            nuevoForm.Height = 565
            nuevoForm.Width = 700

            nuevoForm.Show()
        End If
    End Sub

    Public Property TituloEjeX() As String
        Get
            Return Chart1.ChartAreas("ChartArea1").AxisX.Title
        End Get
        Set(ByVal value As String)
            ' The chart title changes only when series exist, but the design panel's text box is
            ' updated either way.
            If Chart1.Series.Count > 0 Then
                Chart1.ChartAreas("ChartArea1").AxisX.Title = value
                Dim drawFont As New Font("Times New Roman", 8, System.Drawing.FontStyle.Bold)
                Chart1.ChartAreas("ChartArea1").AxisX.TitleFont = drawFont
            End If
            Try
                ModuleDisenyo.TB_X.Text = value
            Catch ex As Exception
            End Try
        End Set
    End Property

    Public Property TituloEjeY() As String
        Get
            Return Chart1.ChartAreas("ChartArea1").AxisY.Title
        End Get
        Set(ByVal value As String)
            ' Same rule as the X title. The Y title is also rotated to run up the axis.
            If Chart1.Series.Count > 0 Then
                Chart1.ChartAreas("ChartArea1").AxisY.Title = value
                Dim drawFont As New Font("Times New Roman", 8, System.Drawing.FontStyle.Bold)
                Chart1.ChartAreas("ChartArea1").AxisY.TitleFont = drawFont
                Chart1.ChartAreas("ChartArea1").AxisY.TextOrientation = DataVisualization.Charting.TextOrientation.Rotated270
            End If
            Try
                ModuleDisenyo.TB_Y.Text = value
            Catch ex As Exception
            End Try
        End Set
    End Property

    Public Property TítuloPrincipal() As String
        Get
            If Chart1.Titles.Count > 0 Then
                Return Chart1.Titles(0).Text
            End If
            Return ""
        End Get
        Set(ByVal value As String)
            If Chart1.Series.Count > 0 Then
                ' An empty value removes the title. Otherwise one title is created if needed and
                ' then reused, and the text box is mirrored only while series exist.
                If value = "" Then
                    Try
                        Chart1.Titles.Clear()
                    Catch ex As Exception

                    End Try
                    Exit Property
                End If
                If Chart1.Titles.Count = 0 Then
                    Chart1.Titles.Add("Grafico")
                End If

                Chart1.Titles(0).Text = value
                Dim drawFont As New Font("Times New Roman", 12, System.Drawing.FontStyle.Bold)
                Chart1.Titles(0).Font = drawFont
                Try
                    ModuleDisenyo.TB_Titulo.Text = value
                Catch ex As Exception
                End Try

            End If
        End Set
    End Property

    Public Property LeyendaSeries() As Boolean
        Get
            Return mbLeyendaSeries
        End Get
        Set(ByVal value As Boolean)
            mbLeyendaSeries = value
            ' Applies only to series present now. Series added later keep the library's legend
            ' setting.
            For i = 0 To Chart1.Series.Count - 1
                Chart1.Series(i).IsVisibleInLegend = value
            Next i
        End Set
    End Property

    Public Property FondoTransparente() As Boolean
        Get
            Return mbFondoTrans
        End Get
        Set(ByVal value As Boolean)
            mbFondoTrans = value
            ' False gives a transparent chart and area; True gives white.
            If Not value Then
                Chart1.BackColor = Color.Transparent
                Chart1.ChartAreas(0).BackColor = Color.Transparent
            Else
                Chart1.BackColor = Color.White
                Chart1.ChartAreas(0).BackColor = Color.White
            End If
        End Set
    End Property

    ''' <summary>
    ''' If the X view is zoomed, the release ends a zoom. The design panel's zoom buttons are hidden
    ''' and the selection arrays are emptied without restoring markers. Otherwise a non-right
    ''' release marks the series that MouseDown added last.
    ''' </summary>
    Private Sub Chart1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Chart1.MouseUp
        If Chart1.ChartAreas(0).AxisX.ScaleView.IsZoomed Then
            'Si por ejemplo he pulsado solo el mouse control y el mouse down (LA RUEDECITA)
            'Es para saber si se ha hecho zoom.
            Try
                ModuleDisenyo.BT_ZoomIn.Visible = False
                ModuleDisenyo.BT_ZoomOut.Visible = False
            Catch ex As Exception
            End Try
            ReDim SerieSeleccionada(0)
            ReDim PuntoSSeleccionada(0)
        ElseIf Not e.Button = System.Windows.Forms.MouseButtons.Right Then
            Try
                If Not deseleccionado Then
                    ' Saving the old marker before replacing it is what lets deselecting and
                    ' GuardaTemp put it back.
                    PuntoSSeleccionada(PuntoSSeleccionada.Length - 1) = Chart1.Series(SerieSeleccionada(SerieSeleccionada.Length - 1)).MarkerStyle
                    Chart1.Series(SerieSeleccionada(SerieSeleccionada.Length - 1)).MarkerStyle = DataVisualization.Charting.MarkerStyle.Square
                    Chart1.Series(SerieSeleccionada(SerieSeleccionada.Length - 1)).MarkerBorderColor = Color.Black
                    ModuleEdicion.CB_Series.SelectedIndex = Chart1.Series.IndexOf(SerieSeleccionada(SerieSeleccionada.Length - 1))
                    formPrincipal.TB_Menus.SelectedTab = formPrincipal.TB_Menus.TabPages("TP_Edition")
                End If
                deseleccionado = False

            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' The selection is kept in two parallel arrays: SerieSeleccionada holds series names and
    ''' PuntoSSeleccionada holds the marker each series had before it was selected. MouseDown only
    ''' adds or removes a name. Chart1_MouseUp then stores the old marker in the last slot and draws
    ''' the selection square. deseleccionado tells MouseUp to skip that step after a deselect or a
    ''' legend right-click.
    ''' </summary>
    Private Sub Chart1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Chart1.MouseDown
        ' Kept in the field so the legend menu handlers act on the element clicked here.
        hitResult = Chart1.HitTest(e.X, e.Y)
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Dim formPadre As System.Windows.Forms.Form = Me.ParentForm
            Dim pt As Drawing.Point
            If formPadre Is Application.OpenForms.Item(0) Then
                ' The offsets depend on barraSup (30 or 55 down) and on whether the split panel is
                ' collapsed (8 or mSplitWidth + 12 across). Only the main form,
                ' Application.OpenForms(0), gets these adjustments; charts in other windows always
                ' use 8 and 30.
                If Not (barraSup) Then
                    If (SplitCollapsed) Then
                        pt.X = Me.ParentForm.Location.X + e.X + 8
                        pt.Y = Me.ParentForm.Location.Y + e.Y + 30
                    Else
                        pt.X = Me.ParentForm.Location.X + e.X + mSplitWidth + 12
                        pt.Y = Me.ParentForm.Location.Y + e.Y + 30
                    End If
                Else
                    If (SplitCollapsed) Then
                        pt.X = Me.ParentForm.Location.X + e.X + 8
                        pt.Y = Me.ParentForm.Location.Y + e.Y + 55
                    Else
                        ' Positions are in screen coordinates. A form at (100, 50), a click at
                        ' (200, 120), the top bar shown and a 260-pixel split panel give (572,
                        ' 225).
                        pt.X = Me.ParentForm.Location.X + e.X + mSplitWidth + 12
                        pt.Y = Me.ParentForm.Location.Y + e.Y + 55
                    End If
                End If
            Else
                pt.X = Me.ParentForm.Location.X + e.X + 8
                pt.Y = Me.ParentForm.Location.Y + e.Y + 30
            End If

            ' A right-click on a legend entry opens the legend menu and sets deseleccionado so
            ' MouseUp does not select that series. Elsewhere the chart menu opens only when there
            ' are series.
            If hitResult.ChartElementType = DataVisualization.Charting.ChartElementType.LegendItem Then
                deseleccionado = True
                CMS_Leyenda.Show(pt)
            ElseIf Chart1.Series.Count > 0 Then
                ContextMenuStrip1.Show(pt)
            End If
        ElseIf hitResult.ChartElementType = DataVisualization.Charting.ChartElementType.DataPoint Or hitResult.ChartElementType = DataVisualization.Charting.ChartElementType.LegendItem Then
            ' An empty first slot means nothing is selected, so the name goes straight into slot
            ' 0. MouseUp later stores its marker.
            If SerieSeleccionada(0) = "" Then
                SerieSeleccionada(0) = hitResult.Series.Name.ToString
            ElseIf CompruebaSeleccion(hitResult.Series.Name.ToString()) > -1 Then
                'retorno a la seleccion anterior
                Chart1.Series(hitResult.Series.Name.ToString()).MarkerBorderColor = Chart1.Series(hitResult.Series.Name.ToString()).Color
                Chart1.Series(hitResult.Series.Name.ToString()).MarkerStyle = PuntoSSeleccionada(CompruebaSeleccion(hitResult.Series.Name.ToString()))
                ' Removes the entry by shifting both arrays down one place. With [A, B, C] and B
                ' clicked, they become [A, C, C] and are then trimmed to [A, C].
                For i As Integer = CompruebaSeleccion(hitResult.Series.Name.ToString()) To SerieSeleccionada.Length - 2
                    SerieSeleccionada(i) = SerieSeleccionada(i + 1)
                    PuntoSSeleccionada(i) = PuntoSSeleccionada(i + 1)
                Next
                ' A single entry cannot be trimmed, so the arrays are recreated with one empty
                ' slot.
                If SerieSeleccionada.Length = 1 Then
                    ReDim SerieSeleccionada(0), PuntoSSeleccionada(0)
                Else
                    ReDim Preserve SerieSeleccionada(SerieSeleccionada.Length - 2), PuntoSSeleccionada(PuntoSSeleccionada.Length - 2)
                End If
                deseleccionado = True
            Else
                ' Both arrays grow together so the new name and its future marker share the last
                ' index.
                ReDim Preserve SerieSeleccionada(SerieSeleccionada.Length), PuntoSSeleccionada(PuntoSSeleccionada.Length)
                SerieSeleccionada(SerieSeleccionada.Length - 1) = hitResult.Series.Name.ToString
            End If
        Else
            'retorno a la seleccion anterior(La que se hizo caso de que si sea la misma o la nueva)
            Try
                ' A click on empty chart space restores every selected series' border colour and
                ' marker. With nothing selected the lookup throws and is ignored.
                For i As Integer = 0 To SerieSeleccionada.Length - 1
                    Chart1.Series(SerieSeleccionada(i)).MarkerBorderColor = Chart1.Series(SerieSeleccionada(i)).Color
                    Chart1.Series(SerieSeleccionada(i)).MarkerStyle = PuntoSSeleccionada(i)
                Next
                ReDim SerieSeleccionada(0), PuntoSSeleccionada(0)
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Linear search by name. It returns the slot index, or -1 when the series is not selected.
    ''' </summary>
    Public Function CompruebaSeleccion(ByVal nombreSerie As String) As Integer
        For i As Integer = 0 To SerieSeleccionada.Length - 1
            If SerieSeleccionada(i) = nombreSerie Then
                Return i
            End If
        Next
        Return -1
    End Function

    Private Sub Chart1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Chart1.MouseMove
        ' Also refreshes hitResult, so the field always holds the latest element under the
        ' pointer.
        hitResult = Chart1.HitTest(e.X, e.Y)
        If hitResult.ChartElementType = DataVisualization.Charting.ChartElementType.DataPoint Or hitResult.ChartElementType = DataVisualization.Charting.ChartElementType.LegendItem Then
            ' Change the mouse cursor to be a hand.
            Cursor = Cursors.Hand
        Else
            'Si tengo el ratón apartado se pone en modo normal
            Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Delete removes the selected series after confirmation, with a different prompt for one
    ''' series or several.
    ''' </summary>
    Private Sub Chart1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Chart1.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' Nothing happens when the first slot is empty, meaning no selection.
            If Not SerieSeleccionada(0) = "" Then
                If (SerieSeleccionada.Length = 1) Then
                    If (MsgBox(My.Resources.BorrarSerie, MsgBoxStyle.YesNo, My.Resources.Atencion) = MsgBoxResult.Yes) Then
                        BorrarSerie(Chart1.Series.IndexOf(SerieSeleccionada(0)))
                        ReDim SerieSeleccionada(0)
                        ReDim PuntoSSeleccionada(0)
                    End If
                Else
                    If MsgBox(My.Resources.DeseaBorrar & SerieSeleccionada.Length & My.Resources.DeseaBorrar2, MsgBoxStyle.YesNo, My.Resources.Atencion) = MsgBoxResult.Yes Then

                        ' The index is looked up by name on each pass because every BorrarSerie
                        ' shifts the series after it. BorrarSerie leaves the selection arrays
                        ' alone, so they are reset afterwards.
                        For i As Integer = 0 To SerieSeleccionada.Length - 1
                            BorrarSerie(Chart1.Series.IndexOf(SerieSeleccionada(i)))
                        Next
                        ReDim SerieSeleccionada(0)
                        ReDim PuntoSSeleccionada(0)
                    End If
                End If
            End If
        End If
    End Sub


    Private Sub Chart1_GetToolTipText(ByVal sender As Object, ByVal e As System.Windows.Forms.DataVisualization.Charting.ToolTipEventArgs) Handles Chart1.GetToolTipText
        ' Replaces the default tooltip text set in AnyadirSerie with "series: X - Y".
        Select Case e.HitTestResult.ChartElementType
            Case DataVisualization.Charting.ChartElementType.DataPoint
                Dim pointIndex As Integer = e.HitTestResult.PointIndex
                Dim puntoDatos As System.Windows.Forms.DataVisualization.Charting.DataPoint = e.HitTestResult.Series.Points(pointIndex)
                Dim cod = 0
                cod = LectorDatos.CodFecha
                Select Case cod
                    ' A negative date code means X values are OLE Automation dates, so they are
                    ' turned back into dates. For example 36526 shows as 1 January 2000.
                    Case Is < 0
                        ' For code -14, X values whose text is under four characters are shown as
                        ' they are instead of as dates.
                        If cod = -14 Then
                            If puntoDatos.XValue.ToString.Length < 4 Then 'Si es mensual por "nombre de meses" se pone este formato
                                e.Text = e.HitTestResult.Series.Name.ToString & ": " & puntoDatos.XValue & " - " & puntoDatos.YValues(0).ToString()
                            Else
                                e.Text = e.HitTestResult.Series.Name.ToString & ": " & Date.FromOADate(puntoDatos.XValue) & " - " & puntoDatos.YValues(0).ToString()
                            End If
                        Else
                            e.Text = e.HitTestResult.Series.Name.ToString & ": " & Date.FromOADate(puntoDatos.XValue) & " - " & puntoDatos.YValues(0).ToString()
                        End If
                    ' Zero or positive codes plot text categories, so the point's axis label is
                    ' shown.
                    Case Else
                        e.Text = e.HitTestResult.Series.Name.ToString & ": " & puntoDatos.AxisLabel & " - " & puntoDatos.YValues(0).ToString()
                End Select
        End Select
    End Sub

    '*****************************************SECCIÓN DE ONCLICK EN LAS LEYENDAS(TRATAMIENTO DE SERIES ANALISIS)********************************************************

    Private Sub BorrarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripMenuItem.Click
        ' Restores the markers of selected series first, so no selection square outlives the
        ' delete. Errors from an empty selection are ignored.
        Try
            For i As Integer = 0 To SerieSeleccionada.Length - 1
                Chart1.Series(SerieSeleccionada(i)).MarkerBorderColor = Chart1.Series(SerieSeleccionada(i)).Color
                Chart1.Series(SerieSeleccionada(i)).MarkerStyle = PuntoSSeleccionada(i)
            Next
        Catch ex As Exception
        End Try
        ' Deletes the series under the legend right-click. Its hidden-series legend entry, if any,
        ' is removed by name afterwards.
        BorrarSerie(Chart1.Series.IndexOf(hitResult.Series.Name.ToString()))
        Dim n = buscanomoculto(hitResult.Series.Name.ToString())
        If n > -1 Then Chart1.Legends(0).CustomItems.RemoveAt(n)
        ReDim SerieSeleccionada(0)
        ReDim PuntoSSeleccionada(0)
    End Sub

    Private Sub OcultarMostrarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OcultarMostrarToolStripMenuItem.Click

        ' Toggles the series under the legend right-click. Hiding disables it and adds a
        ' transparent rectangle to the legend under its name, so the entry stays visible. Showing
        ' removes that entry again.
        If (Chart1.Series(hitResult.Series.Name.ToString()).Enabled) Then
            Dim acceso As DataVisualization.Charting.LegendItem
            Chart1.Series(hitResult.Series.Name.ToString()).Enabled() = False
            acceso = New System.Windows.Forms.DataVisualization.Charting.LegendItem
            acceso.Name = hitResult.Series.Name.ToString()
            acceso.ImageStyle = System.Windows.Forms.DataVisualization.Charting.LegendImageStyle.Rectangle
            acceso.ShadowOffset = 1
            acceso.Color = Color.Transparent
            acceso.MarkerStyle = DataVisualization.Charting.MarkerStyle.None

            Chart1.Legends(0).CustomItems.Add(acceso)
            oculto = Chart1.Legends(0).CustomItems.Count - 1
            Chart1.Legends(0).CustomItems(oculto).SeriesName = hitResult.Series.Name.ToString()
        Else
            ' The custom item is found by the series name given when it was added.
            Dim n = buscanomoculto(hitResult.Series.Name.ToString())
            Chart1.Legends(0).CustomItems.RemoveAt(n)
            Chart1.Series(hitResult.Series.Name.ToString()).Enabled() = True
        End If
    End Sub

    Private Sub EditarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditarToolStripMenuItem.Click
        Dim pagina As Windows.Forms.TabPage
        ' The edition panel must sit on a tab page inside a tab control. If not, the cast or
        ' lookup fails and the message tells the user to show that tab first.
        Try
            pagina = ModuleEdicion.Parent()
            Dim navegador As TabControl = pagina.Parent()
            navegador.SelectedTab = pagina
            ModuleEdicion.CB_Series.SelectedIndex = Chart1.Series.IndexOf(hitResult.Series.Name.ToString())
        Catch ex As Exception
            MsgBox("Debe mostrar primero la pestaña 'Edición' desde el menú 'Ver' en la barra superior.")
        End Try

    End Sub

    Private Sub CopiarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopiarToolStripMenuItem.Click
        ' Copies only the series under the legend right-click as "Fechas" and name, then one X and
        ' Y line per row. Its table is found by the series index.
        Dim data As DataSet = Chart1.DataManipulator.ExportSeriesValues()
        Dim acum As String = ""
        acum = acum + "Fechas" + vbTab + hitResult.Series.Name.ToString()

        acum = acum + vbCrLf
        ' The row count comes from table 0, the first series' table.
        For j = 0 To data.Tables(0).Rows.Count - 1
            acum = acum + data.Tables(Chart1.Series.IndexOf(hitResult.Series.Name.ToString())).Rows(j)(0).ToString + vbTab + data.Tables(Chart1.Series.IndexOf(hitResult.Series.Name.ToString())).Rows(j)(1).ToString
            acum = acum + vbCrLf
        Next

        Clipboard.Clear()
        Clipboard.SetText(acum)
    End Sub

    ''' <summary>
    ''' Linear search of the legend's custom items by name. It returns -1 when none matches.
    ''' </summary>
    Function buscanomoculto(ByVal nombreoculto As String) As Integer
        For i As Integer = 0 To Chart1.Legends(0).CustomItems.Count - 1
            If Chart1.Legends(0).CustomItems(i).Name = nombreoculto Then
                Return i
            End If
        Next
        Return -1
    End Function

#Region "Operaciones"

    '***************************//////////////////>>>>>>>>>>> OPERADORES<<<<<<<<<<<////////////////////////**********************************
    Public Shared Operator =(ByVal copia As Charter_Grafico, ByVal origen As Charter_Grafico) As Boolean
        ' Used as an assignment, not a test: it rebuilds copia from origen. copia is cleared, laid
        ' out as daily, and each series is re-added by name and result index, then restyled in
        ' place by EditarSerie with NumSerMod i. Only Line and Point series are restyled. It
        ' returns False if any step throws.
        Try
            copia.LimpiarGrafico()
            copia.AjustarDisenyo(1)
            ' Re-adding reads the data from copia's own reader, so copia must have one assigned.
            For i As Integer = 0 To origen.Chart1.Series.Count - 1
                copia.AnyadirSerie(origen.Chart1.Series(i).Name, origen.Serie_Resultado(i))
                ' Series of other types keep whatever type AnyadirSerie chose for them.
                If origen.Chart1.Series(i).ChartType = DataVisualization.Charting.SeriesChartType.Line Then
                    copia.EditarSerie(origen.Chart1.Series(i).Name, origen.Chart1.Series(i).ChartType, origen.Chart1.Series(i).YAxisType, origen.Chart1.Series(i).Color, origen.Chart1.Series(i).BorderDashStyle, i)
                ElseIf origen.Chart1.Series(i).ChartType = DataVisualization.Charting.SeriesChartType.Point Then
                    copia.EditarSerie(origen.Chart1.Series(i).Name, origen.Chart1.Series(i).ChartType, origen.Chart1.Series(i).YAxisType, origen.Chart1.Series(i).Color, origen.Chart1.Series(i).MarkerStyle, i)

                End If
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Operator

    ''' <summary>
    ''' Always returns False and changes nothing.
    ''' </summary>
    Public Shared Operator <>(ByVal origen As Charter_Grafico, ByVal copia As Charter_Grafico) As Boolean
        'No se usa esta versión del operator <>, pero es obligatorio declararla junto al operador =
        Return False
    End Operator

    Private Sub LimpiarGráficoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LimpiarGráficoToolStripMenuItem.Click
        ' Clears the chart through the same routine used before every load.
        LimpiarGrafico()
    End Sub

    '*******************************************************************************
    '**************************BOTÓN TABLA CON RESULTADOS***************************
    '*******************************************************************************

    Private Sub BT_Table_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Table.Click
        ' Shows a message and does nothing when the chart is empty.
        If Chart1.Series.Count = 0 Then
            MsgBox("No hay series representadas.")
            Exit Sub
        End If
        ' Re-applies the current accumulation so the table matches the chart. With both values 0
        ' this reloads the raw points from the reader.
        CrearNuevoGraf(PeriodAcum, TipoAcum)
        Dim Tabla As New TablaResumen
        Tabla.AsignarGrafico = Me
        ' The table gets the reader's date code for raw data and 0 when the points are
        ' accumulated.
        If PeriodAcum = 0 And TipoAcum = 0 Then
            Tabla.CodigoFecha = LectorDatos.CodFecha
        Else
            Tabla.CodigoFecha = 0
        End If
        Tabla.Show()
    End Sub

#End Region

End Class
