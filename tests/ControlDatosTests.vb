Imports Visor_Graficos_DALVOLOR
Imports Visor_Graficos_DALVOLOR.My

' The viewer's reader of result files, as its main form and chart use it.
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class ControlDatosTests
    ''' <summary>
    ''' The main form under test, fetched again in each SetUp. Cierra sets the default instance to
    ''' Nothing, so the next access builds a fresh form and no state carries from one test to the
    ''' next.
    ''' </summary>
    Private ventana As Form1

    <SetUp>
    Public Sub Arranca()
        ventana = MyProject.Forms.Form1
        ventana.Show()
    End Sub

    <TearDown>
    Public Sub Cierra()
        MyProject.Forms.Form1 = Nothing
    End Sub

    ''' <summary>
    ''' Fills OnDialog with a file-dialog answer only when the caller has not set one, then clicks
    ''' New. The helper's timer answers the modal file dialog while PerformClick is still running.
    ''' </summary>
    Private Sub Nuevo(archivo As String, dlg As DialogHelper)
        If dlg.OnDialog Is Nothing Then dlg.OnDialog = DialogHelper.Archivo(VisorTests.Dato(archivo))
        ventana.NuevoToolStripMenuItem.PerformClick()
    End Sub

    <Test>
    Public Sub MonthlySeriesIsSummedByYearAndAveragedByMonth()
        Using dlg As New DialogHelper()
            Nuevo("mensual.info", dlg)
        End Using
        Dim grafico = ventana.Charter_Grafico1
        grafico.AnyadirSerie("Volumen", 0)
        ' The series holds one point per month: 24 points, the first on 1 October 1990.
        Dim puntos = grafico.Chart1.Series(0).Points
        Assert.That(puntos.Count, [Is].EqualTo(24))
        Assert.That(Date.FromOADate(puntos(0).XValue), [Is].EqualTo(New Date(1990, 10, 1)))
        ' Summing by year gives three calendar years. 1990 only has October to December, so its
        ' total is the three values 50 + 60 + 67.3 = 177.3.
        grafico.CrearNuevoGraf(1, 0)
        Assert.That(puntos.Select(Function(p) Date.FromOADate(p.XValue).Year), [Is].EqualTo({1990, 1991, 1992}))
        Assert.That(puntos(0).YValues(0), [Is].EqualTo(50 + 60 + 67.3).Within(0.001))
        ' Averaging by month gives twelve points, dated in 2000 as the assertions show, and the
        ' form title ends in "- Meses promedio".
        grafico.CrearNuevoGraf(0, 1)
        Assert.That(puntos.Count, [Is].EqualTo(12))
        Assert.That(Date.FromOADate(puntos(0).XValue), [Is].EqualTo(New Date(2000, 1, 1)))
        Assert.That(puntos(0).YValues(0), [Is].EqualTo(70).Within(0.001))
        Assert.That(ventana.Text, Does.EndWith("- Meses promedio"))
    End Sub

    <Test>
    Public Sub DailyKeysGroupByDayMonthAndYear()
        Using dlg As New DialogHelper()
            Nuevo("diario.info", dlg)
        End Using
        ' Column 4 of the keys holds day, month and year as strings, "1", "1", "2000", for the
        ' first daily row.
        Dim claves = ventana.LectorDatos.DameLeySeparX(0)
        Assert.That({claves(0, 4), claves(1, 4), claves(2, 4)}, [Is].EqualTo({"1", "1", "2000"}))
        ventana.Charter_Grafico1.AnyadirSerie("Río", 0)
        ventana.Charter_Grafico1.CrearNuevoGraf(1, 0)
        Dim puntos = ventana.Charter_Grafico1.Chart1.Series(0).Points
        ' Grouped by year, the river series gives 10 and 26, with the second point dated 1 January
        ' 2000.
        Assert.That(puntos.Select(Function(p) p.YValues(0)), [Is].EqualTo({10, 26}))
        Assert.That(Date.FromOADate(puntos(1).XValue), [Is].EqualTo(New Date(2000, 1, 1)))
    End Sub

    <Test>
    Public Sub MalformedFileIsRefused()
        Using dlg As New DialogHelper()
            Nuevo("malformado.info", dlg)
            ' A malformed file must bring up exactly one message, FormatoArchoIncorr. The read is
            ' then marked failed and the add button stays disabled.
            Assert.That(dlg.Shown, [Is].EqualTo({Resources.FormatoArchoIncorr}))
        End Using
        Assert.That(ventana.Charter_Add1.Enabled, [Is].False)
        Assert.That(ventana.LectorDatos.LecturaCorrecta, [Is].False)
    End Sub

    <Test>
    Public Sub FileWithoutDateCodeTakesTheFormatChosenWhenItFits()
        ' Hands out one index per FormatoFecha dialog, in order, 1 then 0. Dequeue throws if more
        ' format dialogs appear than choices queued.
        Dim elecciones As New Queue(Of Integer)({1, 0})
        Using dlg As New DialogHelper()
            dlg.OnDialog = Sub(f)
                               Dim formato = TryCast(f, FormatoFecha)
                               If formato Is Nothing Then
                                   ' Any other modal dialog is taken to be the file dialog and
                                   ' gets the same data file path.
                                   DialogHelper.Archivo(VisorTests.Dato("sinfecha.info"))(f)
                               Else
                                   formato.CB_Formato.SelectedIndex = elecciones.Dequeue()
                                   formato.BT_Aceptar.PerformClick()
                               End If
                           End Sub
            Nuevo("sinfecha.info", dlg)
            Assert.That(dlg.Shown, [Is].EqualTo({Resources.FormatoFechaInc}))
        End Using
        ' After a format is chosen by hand, CodFecha is -1 and TipoSerie is 3, and adding a series
        ' is enabled.
        Assert.That(ventana.LectorDatos.CodFecha, [Is].EqualTo(-1))
        Assert.That(ventana.LectorDatos.TipoSerie, [Is].EqualTo(3))
        Assert.That(ventana.Charter_Add1.Enabled, [Is].True)
    End Sub
End Class
