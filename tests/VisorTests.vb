Imports System.Reflection
Imports System.Windows.Forms.DataVisualization.Charting
Imports Visor_Graficos_DALVOLOR
Imports Visor_Graficos_DALVOLOR.My

' The chart viewer's jobs, run through its main form on the sample files in tests/data.
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class VisorTests
    ''' <summary>
    ''' Other fixtures use this folder too. It holds the sample results, observed, numeric and
    ''' reserve files that the tests open.
    ''' </summary>
    Friend Shared ReadOnly Datos As String = Path.Combine(FlowProgramTests.Raiz(), "tests", "data")
    ''' <summary>
    ''' This is the form under test. Cierra disposes every other open form and releases this one
    ''' through My.Forms.
    ''' </summary>
    Private ventana As Form1
    Private temporal As String

    ''' <summary>Starts the viewer as its command line would, with these commands.</summary>
    Friend Function Arranca(comandos As String) As Form1
        ' My.Forms hands back the default instance and creates one when none exists, so each test
        ' gets a new form once the previous one has been set to Nothing.
        ventana = MyProject.Forms.Form1
        ' The private commands field is written by reflection before Show, because the tests
        ' expect the commands to have been applied by the time Show returns.
        GetType(Form1).GetField("commands", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(ventana, comandos)
        ventana.Show()
        Return ventana
    End Function

    Friend Shared Function Dato(nombre As String) As String
        Return Path.Combine(Datos, nombre)
    End Function

    Private Function Archivos(nombre As String) As String
        ' Every call pairs the given results file with the same observed file, observado.info.
        Return "<Visor><ARCHIVO>" & Dato(nombre) & "</ARCHIVO><ARCHIVO2>" & Dato("observado.info") & "</ARCHIVO2></Visor>"
    End Function

    Private Function Temp(nombre As String) As String
        Return Path.Combine(temporal, nombre)
    End Function

    <SetUp>
    Public Sub Prepara()
        ' Each test gets a fresh folder for the files it writes, and Cierra removes it.
        temporal = Path.Combine(Path.GetTempPath(), "visor_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(temporal)
    End Sub

    <TearDown>
    Public Sub Cierra()
        ' ToList takes a snapshot first, because disposing a form removes it from OpenForms during
        ' the loop. The main form is left out because the next line releases it.
        For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x IsNot ventana).ToList()
            f.Dispose()
        Next
        ' Setting a My.Forms default instance to Nothing disposes it, so the next Arranca builds a
        ' new Form1 instead of reusing this one.
        MyProject.Forms.Form1 = Nothing
        ventana = Nothing
        Directory.Delete(temporal, True)
    End Sub

    Friend Shared Sub Elige(combo As ComboBox, texto As String)
        ' FindStringExact gives -1 when no item has this text, and the assertion message then
        ' names the missing text.
        combo.SelectedIndex = combo.FindStringExact(texto)
        Assert.That(combo.SelectedIndex, [Is].Not.EqualTo(-1), texto)
    End Sub

    ''' <summary>Picks a series in the simulated-data panel and presses Añadir.</summary>
    Private Sub Anyade(f As Form1, ParamArray nombres As String())
        ' The names fill the combos in the order S8, S7, S6. If fewer names are passed, the
        ' remaining combos are left as they are before Añadir is pressed.
        Dim combos = {f.Charter_Add1.CB_S8, f.Charter_Add1.CB_S7, f.Charter_Add1.CB_S6}
        For i = 0 To nombres.Length - 1
            Elige(combos(i), nombres(i))
        Next
        f.Charter_Add1.BT_Anyadir.PerformClick()
    End Sub

    ''' <summary>Picks the observed volume in the observed-data panel and presses Añadir.</summary>
    Private Sub AnyadeObservado(f As Form1)
        ' The observed tab is brought forward before its panel is used.
        f.TB_Menus.SelectedTab = f.TP_Observados
        Dim obs = f.Charter_Observados1
        Elige(obs.CB_S8, "Embalse")
        Elige(obs.CB_S7, "Embalse Alto")
        Elige(obs.CB_S6, "Volumen observado")
        obs.BT_Add.PerformClick()
    End Sub

    Private Shared Function Grafico(f As Form1) As Chart
        Return f.Charter_Grafico1.Chart1
    End Function

    ''' <summary>Raises a mouse event on a control as Windows Forms would.</summary>
    Friend Shared Sub Raton(c As Control, evento As String, x As Integer, y As Integer, Optional boton As MouseButtons = MouseButtons.Left)
        ' Calls the protected On-method whose name follows "On", for example OnMouseMove for
        ' "MouseMove". It passes one click, a wheel delta of zero and the given button.
        GetType(Control).GetMethod("On" & evento, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New MouseEventArgs(boton, 1, x, y, 0)})
    End Sub

    ''' <summary>A place on the drawn chart where HitTest finds this kind of element.</summary>
    Friend Shared Function Busca(grafico As Chart, tipo As ChartElementType, Optional serie As String = Nothing) As Point
        ' Refresh draws the chart so HitTest works on the current layout. The scan then tests
        ' every second pixel, row by row from the top-left, and returns the first match of the
        ' requested type and, when given, series.
        grafico.Refresh()
        For y = 0 To grafico.Height Step 2
            For x = 0 To grafico.Width Step 2
                Dim r = grafico.HitTest(x, y)
                If r.ChartElementType = tipo AndAlso (serie Is Nothing OrElse r.Series.Name = serie) Then Return New Point(x, y)
            Next
        Next
        ' Assert.Fail throws, so the Return only satisfies the compiler.
        Assert.Fail("Nothing of type " & tipo.ToString() & " on the chart")
        Return Point.Empty
    End Function

    <Test>
    Public Sub StartsWithAResultsAndAnObservedFile()
        Dim f = Arranca(Archivos("mensual.info"))
        ' The window title is taken from the results file. The two element types fill both the
        ' simulated and the observed panels.
        Assert.That(f.Text, [Is].EqualTo("Gráficos AquaToolDMA -- Resultados de ejemplo"))
        Assert.That(f.Charter_Add1.LB_S8.Text, [Is].EqualTo("Tipo de elemento"))
        Assert.That(f.Charter_Add1.CB_S8.Items.Count, [Is].EqualTo(2))
        Assert.That(f.Charter_Observados1.CB_S8.Items.Count, [Is].EqualTo(2))
        ' The menu strip is hidden when the viewer starts with files given in its commands.
        Assert.That(f.MenuStrip1.Visible, [Is].False)
    End Sub

    <Test>
    Public Sub NewOpensAResultsFile()
        Dim f = Arranca("")
        ' With no commands, the simulated-data panel stays disabled until a results file is
        ' opened.
        Assert.That(f.Charter_Add1.Enabled, [Is].False)
        ' DialogHelper.Archivo answers the file dialog with this path.
        Using dlg As New DialogHelper() With {.OnDialog = DialogHelper.Archivo(Dato("diario.info"))}
            f.NuevoToolStripMenuItem.PerformClick()
        End Using
        Assert.That(f.Text, [Is].EqualTo("Gráficos AquaToolDMA -- Caudales diarios"))
        Assert.That(f.Charter_Add1.Enabled, [Is].True)
        ' A daily file offers grouping by days, months and years.
        Assert.That(f.LectorDatos.DameTitulosAcumula(), [Is].EqualTo({"Días", "Meses", "Años"}))
    End Sub

    <Test>
    Public Sub SimulatedDataCascadesAddsAndReplaces()
        Dim f = Arranca(Archivos("mensual.info"))
        Elige(f.Charter_Add1.CB_S8, "Embalse")
        ' Choosing an element type fills the next combo with the elements of that type, two in the
        ' monthly sample.
        Assert.That(f.Charter_Add1.CB_S7.Items.Count, [Is].EqualTo(2))
        Anyade(f, "Embalse", "Embalse Alto", "Volumen")
        Anyade(f, "Embalse", "Embalse Alto", "Vertido")
        ' Series are named after the three choices joined by " - ". A second Añadir adds a series
        ' next to the first one.
        Assert.That(Grafico(f).Series.Select(Function(s) s.Name), [Is].EqualTo({"Embalse - Embalse Alto - Volumen", "Embalse - Embalse Alto - Vertido"}))
        Assert.That(Grafico(f).Series(0).Points(1).YValues(0), [Is].EqualTo(60))
        Elige(f.Charter_Add1.CB_S8, "Demanda")
        Elige(f.Charter_Add1.CB_S7, "Regadío Norte")
        Elige(f.Charter_Add1.CB_S6, "Déficit")
        ' Sustituir replaces every series on the chart with the new one.
        f.Charter_Add1.BT_Sustituir.PerformClick()
        Assert.That(Grafico(f).Series.Select(Function(s) s.Name), [Is].EqualTo({"Demanda - Regadío Norte - Déficit"}))
        Using dlg As New DialogHelper()
            ' Choosing the element type again empties the combos below it, so Añadir refuses with
            ' the message checked below.
            Elige(f.Charter_Add1.CB_S8, "Embalse")
            f.Charter_Add1.BT_Anyadir.PerformClick()
            Assert.That(dlg.Shown, [Is].EqualTo({"Hay algún desplegable sin datos."}))
        End Using
    End Sub

    <Test>
    Public Sub ObservedDataIsLoadedFromTheMenuAndAddedAsPoints()
        ' Only a results file is given, so no observed labels exist until observed data is loaded
        ' from the menu.
        Dim f = Arranca("<ARCHIVO>" & Dato("mensual.info") & "</ARCHIVO>")
        Assert.That(f.LectorDatos.DameEtiquetasDespleg_Obs(), [Is].Null)
        Using dlg As New DialogHelper() With {.OnDialog = DialogHelper.Archivo(Dato("observado.info"))}
            f.DatosObservadosToolStripMenuItem.PerformClick()
        End Using
        AnyadeObservado(f)
        Dim serie = Grafico(f).Series(0)
        ' Observed data is drawn as points and not as a line.
        Assert.That(serie.ChartType, [Is].EqualTo(SeriesChartType.Point))
        Assert.That(serie.Points.Count, [Is].EqualTo(12))
        Assert.That(f.Charter_Grafico1.Serie_Resultado(0), [Is].EqualTo(4))
    End Sub

    <Test>
    Public Sub ObservedSeriesIsGroupedLikeTheResults()
        Dim f = Arranca("<Visor><ARCHIVO>" & Dato("diario.info") & "</ARCHIVO><ARCHIVO2>" & Dato("observado.info") & "</ARCHIVO2></Visor>")
        Anyade(f, "Río Alto")
        f.TB_Menus.SelectedTab = f.TP_Analisis
        ' With the daily file the Fechas items are days, months and years, so index 2 groups by
        ' year. Agrupación 0 sums, as the expected first value 48 + 57 + 63.6 shows.
        f.Charter_Analisis1.CB_Fechas.SelectedIndex = 2
        f.Charter_Analisis1.CB_Agrupac.SelectedIndex = 0
        f.Charter_Analisis1.BT_Mostrar.PerformClick()
        ' The observed series is added after grouping, and it is grouped the same way, giving one
        ' point per year, 1990 and 1991.
        AnyadeObservado(f)
        Dim puntos = Grafico(f).Series(1).Points
        Assert.That(puntos.Select(Function(p) Date.FromOADate(p.XValue).Year), [Is].EqualTo({1990, 1991}))
        Assert.That(puntos(0).YValues(0), [Is].EqualTo(48 + 57 + 63.6).Within(0.001))
    End Sub

    <Test>
    Public Sub ARejectedObservedFileLeavesTheProjectSavable()
        Dim f = Arranca("<ARCHIVO>" & Dato("mensual.info") & "</ARCHIVO>")
        Using dlg As New DialogHelper() With {.OnDialog = DialogHelper.Archivo(Dato("malformado.info"))}
            f.DatosObservadosToolStripMenuItem.PerformClick()
            ' The malformed observed file is refused with ObserIncorr.
            Assert.That(dlg.Shown, [Is].EqualTo({Resources.ObserIncorr}))
        End Using
        Using dlg As New DialogHelper() With {.OnDialog = DialogHelper.Archivo(Temp("p.pry"))}
            f.GuardarToolStripMenuItem.PerformClick()
        End Using
        ' After the refusal, the saved project still names the results file and keeps no trace of
        ' the rejected file.
        Assert.That(File.ReadAllText(Temp("p.pry")), Does.Contain("mensual.info").And.Not.Contain("malformado"))
    End Sub

    <Test>
    Public Sub EditionRenamesAndRestylesASeries()
        Dim f = Arranca(Archivos("mensual.info"))
        Anyade(f, "Embalse", "Embalse Alto", "Volumen")
        Anyade(f, "Embalse", "Embalse Bajo", "Volumen")
        f.TB_Menus.SelectedTab = f.TP_Edition
        Dim ed = f.Charter_Edicion1
        ed.CB_Series.SelectedIndex = 0
        Using dlg As New DialogHelper()
            ' An empty name is refused with NombreRequerido, and the name of another series
            ' already on the chart is refused with NomSerRep.
            ed.TB_Nombre.Text = ""
            ed.BT_Guardar.PerformClick()
            ed.TB_Nombre.Text = "Embalse - Embalse Bajo - Volumen"
            ed.BT_Guardar.PerformClick()
            Assert.That(dlg.Shown, [Is].EqualTo({Resources.NombreRequerido, Resources.NomSerRep}))
        End Using
        ed.TB_Nombre.Text = "Alto"
        ' Index 1 in the three combos gives a line, a dashed border and the secondary axis, as the
        ' assertions below show.
        ed.CB_TipoCurva.SelectedIndex = 1
        ed.CB_TipoLinea.SelectedIndex = 1
        ed.CB_Eje.SelectedIndex = 1
        ed.BT_Guardar.PerformClick()
        Dim s = Grafico(f).Series(0)
        Assert.That(s.Name, [Is].EqualTo("Alto"))
        Assert.That(s.ChartType, [Is].EqualTo(SeriesChartType.Line))
        Assert.That(s.BorderDashStyle, [Is].EqualTo(ChartDashStyle.Dash))
        Assert.That(s.YAxisType, [Is].EqualTo(AxisType.Secondary))
        ' Moving the series to the secondary axis scales AxisY2 to cover its values.
        Assert.That(Grafico(f).ChartAreas(0).AxisY2.Maximum, [Is].GreaterThanOrEqualTo(70))
        ' Bars loaded with a project may be edited while they stay bars.
        Grafico(f).Series(0).ChartType = SeriesChartType.Bar
        Grafico(f).Series(1).ChartType = SeriesChartType.Bar
        ed.CB_Series.SelectedIndex = 1
        Using dlg As New DialogHelper()
            ed.BT_Guardar.PerformClick()
            ' With both series as bars, saving the edit shows no message and leaves the type as
            ' Bar.
            Assert.That(dlg.Shown, [Is].Empty)
        End Using
        Assert.That(Grafico(f).Series(1).ChartType, [Is].EqualTo(SeriesChartType.Bar))
    End Sub

    <Test>
    Public Sub AnalysisSumsAveragesAndShowsTables()
        Dim f = Arranca(Archivos("mensual.info"))
        Anyade(f, "Embalse", "Embalse Alto", "Volumen")
        f.TB_Menus.SelectedTab = f.TP_Analisis
        Dim an = f.Charter_Analisis1
        ' A monthly file offers months and years, but not days.
        Assert.That(an.CB_Fechas.Items.Cast(Of String), [Is].EqualTo({"Meses", "Años"}))
        an.CB_Fechas.SelectedIndex = 0
        an.CB_Agrupac.SelectedIndex = 0
        ' The table opens as its own TablaResumen form, with one row per year, a Total row after
        ' them, and one column per month starting with Oct.
        an.BT_Tabla.PerformClick()
        Dim tabla = Application.OpenForms.OfType(Of TablaResumen).Single()
        Dim dt = DirectCast(tabla.DG_Tabla.DataSource, DataTable)
        Assert.That(dt.Columns(1).ColumnName, [Is].EqualTo("Oct"))
        Assert.That(dt.Rows(0)(0), [Is].EqualTo("1990"))
        Assert.That(dt.Rows(2)(0), [Is].EqualTo("Total"))
        ' The form is disposed so that Single finds only the table the chart opens next.
        tabla.Dispose()
        an.CB_Fechas.SelectedIndex = 1
        an.BT_Mostrar.PerformClick()
        Assert.That(Grafico(f).Series(0).Points.Count, [Is].EqualTo(3))
        ' The chart's table button lists the plotted series, with one row per point under a Fecha
        ' column.
        f.Charter_Grafico1.BT_Table.PerformClick()
        dt = DirectCast(Application.OpenForms.OfType(Of TablaResumen).Single().DG_Tabla.DataSource, DataTable)
        Assert.That(dt.Columns(0).ColumnName, [Is].EqualTo("Fecha"))
        Assert.That(dt.Rows.Count, [Is].EqualTo(3))
        ' A last year with a single month is summed too.
        File.WriteAllLines(Temp("enero.info"), File.ReadAllLines(Dato("mensual.info")).Select(Function(l) If(l.StartsWith("LEYENDA"), String.Join(";", l.Split(";"c).Take(17)), If(l.StartsWith("SERIE"), String.Join(";", l.Split(";"c).Take(23)), l))))
        Using dlg As New DialogHelper() With {.OnDialog = DialogHelper.Archivo(Temp("enero.info"))}
            f.NuevoToolStripMenuItem.PerformClick()
        End Using
        Anyade(f, "Embalse", "Embalse Alto", "Volumen")
        f.TB_Menus.SelectedTab = f.TP_Analisis
        an.CB_Fechas.SelectedIndex = 1
        an.CB_Agrupac.SelectedIndex = 0
        an.BT_Mostrar.PerformClick()
        ' Yearly sums, where the last year's total of 70 comes from its single month.
        Assert.That(Grafico(f).Series(0).Points.Select(Function(p) p.YValues(0)), [Is].EqualTo({177.3, 600, 70}).Within(0.001))
    End Sub

    <Test>
    Public Sub ChartOptionsApply()
        Dim f = Arranca(Archivos("mensual.info"))
        Anyade(f, "Embalse", "Embalse Alto", "Volumen")
        f.TB_Menus.SelectedTab = f.TP_Opciones
        Dim op = f.Charter_Disenyo1
        Dim area = Grafico(f).ChartAreas(0)
        ' The colons put several statements on one line.
        op.TB_Titulo.Text = "Volúmenes" : op.TB_X.Text = "Mes" : op.TB_Y.Text = "hm3"
        op.BT_Titulo.PerformClick()
        Assert.That(Grafico(f).Titles(0).Text, [Is].EqualTo("Volúmenes"))
        Assert.That(area.AxisY.Title, [Is].EqualTo("hm3"))
        ' The zoom buttons are hidden in the panel; ZoomOut once failed on an unused secondary axis.
        f.Charter_Grafico1.ZoomIn() : f.Charter_Grafico1.ZoomIn()
        Assert.That(area.AxisY.ScaleView.Size, [Is].EqualTo(35))
        f.Charter_Grafico1.ZoomOut()
        Assert.That(area.AxisY.ScaleView.Size, [Is].EqualTo(54))
        ' BT_Extend undoes the zoom on the Y axis.
        op.BT_Extend.PerformClick()
        Assert.That(area.AxisY.ScaleView.IsZoomed, [Is].False)
        op.CkB_Fondo.Checked = True
        Assert.That(Grafico(f).BackColor, [Is].EqualTo(Color.Transparent))
        op.CBox_OcultarLeyenda.Checked = True
        Assert.That(Grafico(f).Series(0).IsVisibleInLegend, [Is].False)
        op.CB_Ordenadas1.Checked = True
        Assert.That(area.AxisY.MajorGrid.Enabled, [Is].False)
        op.CB_NoNegativos.Checked = True
        Assert.That(area.AxisY.Minimum, [Is].EqualTo(0))
        op.TB_Min.Text = "10" : op.TB_max.Text = "90"
        op.Button1.PerformClick()
        Assert.That({area.AxisY.Minimum, area.AxisY.Maximum}, [Is].EqualTo({10, 90}))
        ' The first point of this series is 50 (the GESCAL commands test reads the same 50). It
        ' equals TB_Valor, so checking the box hides that point by setting its border width to 0,
        ' and unchecking the box gives back width 2.
        op.TB_Valor.Text = "50"
        op.CB_Valores999.Checked = True
        Assert.That(Grafico(f).Series(0).Points(0).BorderWidth, [Is].EqualTo(0))
        op.CB_Valores999.Checked = False
        Assert.That(Grafico(f).Series(0).Points(0).BorderWidth, [Is].EqualTo(2))
        ' A non-numeric value is only toggled, so nothing beyond the absence of an exception is
        ' checked.
        op.TB_Valor.Text = "mucho"
        op.CB_Valores999.Checked = True
        op.CB_Valores999.Checked = False
        ' Points take their marker back, also the first of a Point series.
        Grafico(f).Series(0).ChartType = SeriesChartType.Point
        op.TB_Valor.Text = "50"
        op.CB_Valores999.Checked = True
        ' In a Point series the matching point is hidden through a transparent marker color
        ' instead of its border.
        Assert.That(Grafico(f).Series(0).Points(0).MarkerColor, [Is].EqualTo(Color.Transparent))
        op.CB_Valores999.Checked = False
        Assert.That(Grafico(f).Series(0).Points.Select(Function(p) p.MarkerColor), Has.None.EqualTo(Color.Transparent))
    End Sub

    <Test>
    Public Sub WheelZoomsAroundTheCursor()
        Dim f = Arranca(Archivos("mensual.info"))
        Anyade(f, "Embalse", "Embalse Alto", "Volumen")
        Dim punto = Busca(Grafico(f), ChartElementType.DataPoint)
        ' A wheel delta of 120 over a data point zooms the X axis around that place.
        GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Grafico(f), {New MouseEventArgs(MouseButtons.None, 0, punto.X, punto.Y, 120)})
        Assert.That(Grafico(f).ChartAreas(0).AxisX.ScaleView.IsZoomed, [Is].True)
    End Sub

    <Test>
    Public Sub ProjectsAndTemplatesAreSavedAndLoaded()
        Dim f = Arranca(Archivos("mensual.info"))
        Anyade(f, "Embalse", "Embalse Alto", "Volumen")
        Anyade(f, "Embalse", "Embalse Bajo", "Volumen")
        Grafico(f).Series(1).ChartType = SeriesChartType.Point
        Grafico(f).Series(1).MarkerStyle = MarkerStyle.Diamond
        Grafico(f).Series(1).Color = Color.Green
        f.Charter_Grafico1.TítuloPrincipal = "Dos embalses"
        ' Styles, the title and CrearNuevoGraf(1, 0) are applied before saving, so the reload
        ' below can be checked against them.
        f.Charter_Grafico1.CrearNuevoGraf(1, 0)
        Using dlg As New DialogHelper() With {.OnDialog = DialogHelper.Archivo(Temp("p.pry"))}
            f.GuardarToolStripMenuItem.PerformClick()
        End Using
        ' The chart is cleared, so everything checked afterwards must come from the project file.
        f.Charter_Grafico1.LimpiarGrafico()
        Using dlg As New DialogHelper() With {.OnDialog = DialogHelper.Archivo(Temp("p.pry"))}
            f.CargarToolStripMenuItem.PerformClick()
        End Using
        Dim g = Grafico(f)
        Assert.That(g.Series.Count, [Is].EqualTo(2))
        Assert.That(g.Series(1).MarkerStyle, [Is].EqualTo(MarkerStyle.Diamond))
        ' Colors are compared by ARGB value, because Color equality also compares whether the
        ' color is a named one.
        Assert.That(g.Series(1).Color.ToArgb(), [Is].EqualTo(Color.Green.ToArgb()))
        Assert.That(g.Titles(0).Text, [Is].EqualTo("Dos embalses"))
        Assert.That(g.Series(0).Points.Count, [Is].EqualTo(3))
        ' A template with fewer series than the chart is refused.
        Anyade(f, "Demanda", "Regadío Norte", "Déficit")
        Using dlg As New DialogHelper() With {.OnDialog = DialogHelper.Archivo(Temp("p.pry"))}
            f.Charter_Grafico1.CargarPlantillaToolStripMenuItem.PerformClick()
            Assert.That(dlg.Shown, [Is].EqualTo({Resources.PlantIncorr}))
        End Using
        ' With the extra series removed, the template's series count matches the chart again, and
        ' the template gives series 1 back its Point type.
        g.Series.RemoveAt(2)
        g.Series(1).ChartType = SeriesChartType.Column
        Using dlg As New DialogHelper() With {.OnDialog = DialogHelper.Archivo(Temp("p.pry"))}
            f.Charter_Grafico1.CargarPlantillaToolStripMenuItem.PerformClick()
        End Using
        Assert.That(g.Series(1).ChartType, [Is].EqualTo(SeriesChartType.Point))
    End Sub

    <Test>
    Public Sub AProjectThatFailsToLoadLeavesTheModulesDisabled()
        Dim f = Arranca(Archivos("mensual.info"))
        ' This project points at the malformed results file.
        File.WriteAllText(Temp("roto.pry"), "<EGRAF><ARCHIVO>" & Dato("malformado.info") & "</ARCHIVO></EGRAF>")
        Using dlg As New DialogHelper() With {.OnDialog = DialogHelper.Archivo(Temp("roto.pry"))}
            f.CargarToolStripMenuItem.PerformClick()
            Assert.That(dlg.Shown, [Is].EqualTo({Resources.FormatoArchoIncorr}))
        End Using
        ' A failed load leaves the modules disabled, even though a valid file was open before it.
        Assert.That(f.Charter_Add1.Enabled, [Is].False)
        Assert.That(f.Charter_Resumenes1.Enabled, [Is].False)
    End Sub

    <Test>
    Public Sub ChartMenuExportsCopiesPrintsAndClears()
        Dim f = Arranca(Archivos("mensual.info"))
        Anyade(f, "Embalse", "Embalse Alto", "Volumen")
        ' Each of the four formats is exported, and each image must be as wide as the chart.
        For Each ext In {".jpg", ".png", ".gif", ".bmp"}
            Using dlg As New DialogHelper() With {.OnDialog = DialogHelper.Archivo(Temp("g" & ext))}
                f.Charter_Grafico1.ExportarImagenToolStripMenuItem.PerformClick()
            End Using
            Using img = Image.FromFile(Temp("g" & ext))
                Assert.That(img.Width, [Is].EqualTo(Grafico(f).Width))
            End Using
        Next
        f.Charter_Grafico1.CopiarAlPortapapelesToolStripMenuItem.PerformClick()
        ' The chart's data goes to the clipboard as text, beginning with the series name.
        Assert.That(Clipboard.GetText(), Does.StartWith("Embalse - Embalse Alto - Volumen"))
        ' Printing and clearing are driven through their menu items; only clearing is checked.
        f.Charter_Grafico1.ImprimirToolStripMenuItem.PerformClick()
        f.Charter_Grafico1.LimpiarGráficoToolStripMenuItem.PerformClick()
        Assert.That(Grafico(f).Series.Count, [Is].EqualTo(0))
    End Sub

    <Test>
    Public Sub LegendItemsHideShowCopyAndDelete()
        Dim f = Arranca(Archivos("mensual.info"))
        Anyade(f, "Embalse", "Embalse Alto", "Volumen")
        Anyade(f, "Embalse", "Embalse Bajo", "Volumen")
        Dim g = Grafico(f)
        ' The menu items act on the legend item under the cursor, so the mouse is moved onto the
        ' second series first. Its place is searched again after every change, because the legend
        ' is redrawn.
        Dim leyenda = Busca(g, ChartElementType.LegendItem, "Embalse - Embalse Bajo - Volumen")
        Raton(g, "MouseMove", leyenda.X, leyenda.Y)
        f.Charter_Grafico1.OcultarMostrarToolStripMenuItem.PerformClick()
        Assert.That(g.Series(1).Enabled, [Is].False)
        ' A hidden series is disabled, and it stays listed in the legend through one custom item.
        Assert.That(g.Legends(0).CustomItems.Count, [Is].EqualTo(1))
        leyenda = Busca(g, ChartElementType.LegendItem, "Embalse - Embalse Bajo - Volumen")
        Raton(g, "MouseMove", leyenda.X, leyenda.Y)
        f.Charter_Grafico1.OcultarMostrarToolStripMenuItem.PerformClick()
        Assert.That(g.Series(1).Enabled, [Is].True)
        leyenda = Busca(g, ChartElementType.LegendItem, "Embalse - Embalse Bajo - Volumen")
        Raton(g, "MouseMove", leyenda.X, leyenda.Y)
        f.Charter_Grafico1.CopiarToolStripMenuItem.PerformClick()
        ' A single series is copied as tab-separated text, with a Fechas column before its name.
        Assert.That(Clipboard.GetText(), Does.StartWith("Fechas" & vbTab & "Embalse - Embalse Bajo - Volumen"))
        f.Charter_Grafico1.EditarToolStripMenuItem.PerformClick()
        ' Editar selects the hovered series in the edition panel.
        Assert.That(f.Charter_Edicion1.CB_Series.SelectedIndex, [Is].EqualTo(1))
        f.Charter_Grafico1.BorrarToolStripMenuItem.PerformClick()
        Assert.That(g.Series.Select(Function(s) s.Name), [Is].EqualTo({"Embalse - Embalse Alto - Volumen"}))
    End Sub

    <Test>
    Public Sub AClickSelectsASeriesAndDeleteRemovesIt()
        Dim f = Arranca(Archivos("mensual.info"))
        Anyade(f, "Embalse", "Embalse Alto", "Volumen")
        Dim g = Grafico(f)
        Dim punto = Busca(g, ChartElementType.DataPoint)
        ' A press and release on a point select its series, which is marked with square markers.
        Raton(g, "MouseDown", punto.X, punto.Y)
        Raton(g, "MouseUp", punto.X, punto.Y)
        Assert.That(g.Series(0).MarkerStyle, [Is].EqualTo(MarkerStyle.Square))
        ' The helper answers the BorrarSerie question with Yes, so Delete removes the selected
        ' series.
        Using dlg As New DialogHelper(DialogResult.Yes)
            GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(g, {New KeyEventArgs(Keys.Delete)})
            Assert.That(dlg.Shown, [Is].EqualTo({Resources.BorrarSerie}))
        End Using
        Assert.That(g.Series.Count, [Is].EqualTo(0))
    End Sub

    <Test>
    Public Sub RefreshRereadsTheFileAndDoubleClickCopiesTheChart()
        File.Copy(Dato("mensual.info"), Temp("r.info"))
        Dim f = Arranca("<ARCHIVO>" & Temp("r.info") & "</ARCHIVO>")
        Anyade(f, "Embalse", "Embalse Alto", "Volumen")
        ' The file is changed under the viewer: the first volume, 50.0 after 322, becomes 77.5,
        ' and Refresh reads the file again.
        File.WriteAllText(Temp("r.info"), File.ReadAllText(Temp("r.info")).Replace(";322;50.0;", ";322;77.5;"))
        f.Charter_Grafico1.BT_Refresh.PerformClick()
        Assert.That(Grafico(f).Series(0).Points(0).YValues(0), [Is].EqualTo(77.5))
        ' Each double click opens a copy of the chart in its own form, numbered in order:
        ' Second_eGraf 1, then Second_eGraf 2.
        f.Charter_Grafico1.Chart1_DoubleClick(Nothing, EventArgs.Empty)
        Dim copia = Application.OpenForms.Cast(Of Form).Single(Function(x) x.Text = "Second_eGraf 1")
        Dim otro = copia.Controls.OfType(Of Charter_Grafico).Single()
        Assert.That(otro.Chart1.Series(0).Points(0).YValues(0), [Is].EqualTo(77.5))
        ' Deleting in the copy leaves the chart's own series as they were.
        Anyade(f, "Embalse", "Embalse Bajo", "Volumen")
        f.Charter_Grafico1.Chart1_DoubleClick(Nothing, EventArgs.Empty)
        otro = Application.OpenForms.Cast(Of Form).Single(Function(x) x.Text = "Second_eGraf 2").Controls.OfType(Of Charter_Grafico).Single()
        otro.BorrarSerie(0)
        f.Charter_Grafico1.BT_Refresh.PerformClick()
        ' After a refresh the main chart still has both series, with first values 77.5 and 38.7.
        Assert.That(Grafico(f).Series.Select(Function(s) s.Points(0).YValues(0)), [Is].EqualTo({77.5, 38.7}))
    End Sub

    <Test>
    Public Sub CommandsOpenEachModelsResults()
        File.Copy(Dato("mensual.info"), Temp("simges.info"))
        File.Copy(Dato("observado.info"), Temp("gescal.info"))
        ' {0} takes the model name. The directory keeps its trailing slash, and the test puts
        ' simges.info and gescal.info in it.
        Dim comandos = "<Visor><Comandos>1</Comandos><Modelo>{0}</Modelo><Directorio>" & temporal & "/</Directorio><Tipo>12</Tipo><NombreElemento>Embalse Alto</NombreElemento><CodElem>1</CodElem></Visor>"
        Dim f = Arranca(String.Format(comandos, "SIMGES"))
        Assert.That(f.TP_DatosSimul.Text, [Is].EqualTo("Resultados SIMGES"))
        Assert.That(Grafico(f).Series(0).Points(0).YValues(0), [Is].EqualTo(50))
        ' The first form is released so that the next Arranca starts a new viewer with the GESCAL
        ' commands.
        MyProject.Forms.Form1 = Nothing
        f = Arranca(String.Format(comandos, "GESCAL"))
        Assert.That(f.TP_Observados.Text, [Is].EqualTo("Resultados SIMGES"))
        Assert.That(f.Charter_Observados1.CB_S8.Items.Count, [Is].EqualTo(2))
        ' The Análisis panel keeps the directory exactly as given, trailing slash included.
        Assert.That(f.Charter_Analisis1.rutaGD_gescal, [Is].EqualTo(temporal & "/"))
    End Sub

    <Test>
    Public Sub NumericModeHasNoZoomObservedOrAnalysis()
        Dim f = Arranca("")
        Using dlg As New DialogHelper() With {.OnDialog = DialogHelper.Archivo(Dato("numeros.info"))}
            f.NuevoToolStripMenuItem.PerformClick()
        End Using
        ' A numeric file takes the observed and analysis tabs out of the tab control and hides the
        ' curve-type combo.
        Assert.That(f.TP_Observados.Parent, [Is].Null)
        Assert.That(f.TP_Analisis.Parent, [Is].Null)
        Assert.That(f.Charter_Edicion1.CB_TipoCurva.Visible, [Is].False)
        Elige(f.Charter_Add1.CB_S8, "Embalse Alto")
        Elige(f.Charter_Add1.CB_S7, "Garantía")
        f.Charter_Add1.BT_Anyadir.PerformClick()
        ' The X values are the numbers read from the file, not dates.
        Assert.That(Grafico(f).Series(0).Points.Select(Function(p) p.XValue), [Is].EqualTo({0.5, 1, 2, 5, 10}))
        f.TB_Menus.SelectedTab = f.TP_Edition
        f.Charter_Edicion1.CB_Series.SelectedIndex = 0
        f.Charter_Edicion1.TB_Nombre.Text = "Garantía Alto"
        f.Charter_Edicion1.BT_Guardar.PerformClick()
        ' Renaming keeps the series as a line.
        Assert.That(Grafico(f).Series.Select(Function(s) s.Name & s.ChartType.ToString()), [Is].EqualTo({"Garantía AltoLine"}))
    End Sub

    <Test>
    Public Sub ReserveModeDrawsOneSeriesPerProbability()
        Dim f = Arranca("<ARCHIVO>" & Dato("reservas.info") & "</ARCHIVO>")
        Anyade(f, "Embalse", "Embalse Alto", "Probabilidad volumen")
        Dim g = Grafico(f)
        ' A reserve file draws one stacked-area series for each probability, named after the
        ' probability.
        Assert.That(g.Series.Select(Function(s) s.Name), [Is].EqualTo({"10", "50", "90"}))
        Assert.That(g.Series(0).ChartType, [Is].EqualTo(SeriesChartType.StackedArea))
        Elige(f.Charter_Add1.CB_S6, "Volumen")
        ' With the monthly option on and 01/2001 chosen, Volumen is drawn as a single curve over
        ' the probabilities, taken in the order 90, 50, 10.
        f.Charter_Add1.CB_SR_Mensual.Checked = True
        Elige(f.Charter_Add1.CB_SR_Meses, "01/2001")
        f.Charter_Add1.BT_Anyadir.PerformClick()
        Dim curva = g.Series.Last()
        Assert.That(curva.Points.Select(Function(p) p.XValue), [Is].EqualTo({90, 50, 10}))
    End Sub

    <Test>
    Public Sub ViewMenuTogglesTabsAndHelpShowsTheDialogs()
        Dim f = Arranca(Archivos("mensual.info"))
        ' Each click toggles the tab: the first click takes it out of the tab control, and the
        ' second puts it back at index 2.
        f.EdiciónToolStripMenuItem.PerformClick()
        Assert.That(f.TP_Edition.Parent, [Is].Null)
        f.EdiciónToolStripMenuItem.PerformClick()
        Assert.That(f.TB_Menus.TabPages.IndexOf(f.TP_Edition), [Is].EqualTo(2))
        f.MenúLateralToolStripMenuItem.PerformClick()
        Assert.That(f.SplitContainer1.Panel1Collapsed, [Is].True)
        Using dlg As New DialogHelper()
            ' The handler records each dialog's caption and closes the dialog, so both the About
            ' form and the missing-manual message return without waiting for input.
            dlg.OnDialog = Sub(d)
                               dlg.Shown.Add(d.Text)
                               d.Close()
                           End Sub
            f.AcercaDeEGrafToolStripMenuItem.PerformClick()
            f.ManualToolStripMenuItem.PerformClick()
            Assert.That(dlg.Shown, [Is].EqualTo({"Acerca de", "No se ha encontrado el archivo 'Manual_eGraf.pdf'. Puede que la reinstalación solucione el problema."}))
        End Using
    End Sub
End Class
