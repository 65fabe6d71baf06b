Imports Visor_Graficos_DALVOLOR

' The GESCAL dynamic chart of the Análisis tab: its database and the workbook's macros.
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class GescalTests

    <Test>
    Public Sub QualityResultsAreWrittenUnderTheirLabelAndTheMacrosRun()
        ' Each run gets its own temporary folder, so the copied database and workbook never meet
        ' those of another run; the Finally block deletes the folder with everything in it.
        Dim carpeta = Path.Combine(Path.GetTempPath(), "gescal_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(carpeta)
        ' The Finally block uses this to put the console back after it is redirected below, even
        ' when an assertion fails first.
        Dim salida = Console.Out
        Try
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "gdgescal0.mdb"), Path.Combine(carpeta, "gdgescal.mdb"))
            Dim csv = Path.Combine(carpeta, "calidad.csv")
            ' The file is semicolon-separated, with a header and two rows. The NO3 row has no
            ' value, and the final check shows it stored as -999.
            File.WriteAllText(csv, "Contaminante;Fecha;Elemento;Valor" & vbNewLine & """NH4"";""05-2001"";""E1"";1.5" & vbNewLine & """NO3"";""06-2001"";""E1"";" & vbNewLine)
            Using analisis As New Charter_Analisis(), dlg As New DialogHelper()
                analisis.rutaGD_gescal = carpeta
                Assert.That(analisis.EscribeBD(csv, "Simulado"), [Is].True)
                Assert.That(analisis.EscribeBD(csv, "Simulado"), [Is].True)
                ' The appended row has an empty first field. That makes the next write return
                ' False and show the error message checked below.
                File.AppendAllText(csv, ";07-2001;""E2"";2" & vbNewLine)
                Assert.That(analisis.EscribeBD(csv, "Simulado"), [Is].False)
                ' The messages are joined and their line breaks turned into spaces, so the prefix
                ' matches however the message wraps.
                Assert.That(String.Join("|", dlg.Shown).Replace(vbLf, " ").Replace(vbCr, " "), Does.StartWith("Ha habido un error en el archivo archivo"))
                Dim bd As New EditorBDA(Path.Combine(carpeta, "gdgescal.mdb"), 1)
                bd.AbrirBDA()
                Dim filas = bd.dtsetConsultaBD("SELECT Contaminante, Valor, Tipo, Fecha FROM Calidad ORDER BY Contaminante", "Calidad").Tables(0).Rows
                bd.CerrarBDA()
                ' After the failed write the Calidad table holds no rows, so the rows from the two
                ' earlier successful writes are not left behind.
                Assert.That(filas.Count, [Is].EqualTo(0))

                ' Keeps the header and the first two data rows, dropping the faulty line before
                ' the next write.
                File.WriteAllText(csv, String.Join(vbNewLine, File.ReadAllLines(csv).Take(3)) & vbNewLine)
                ' A culture with a decimal comma reads and writes the values with a point.
                FlowProgramTests.EnEspanol(Sub() analisis.EscribeBD(csv, "Simulado"))
                bd.AbrirBDA()
                filas = bd.dtsetConsultaBD("SELECT Contaminante, Valor, Tipo, Fecha FROM Calidad ORDER BY Contaminante", "Calidad").Tables(0).Rows
                bd.CerrarBDA()
                ' Rows come sorted by contaminant. Tipo is the second argument of EscribeBD, and
                ' Fecha is the text as it appears in the file.
                Assert.That(filas.Cast(Of DataRow).Select(Function(r) r(0) & "=" & r(1) & "/" & r(2) & "/" & r(3)), [Is].EqualTo({"NH4=1.5/Simulado/05-2001", "NO3=-999/Simulado/06-2001"}), String.Join("|", filas.Cast(Of DataRow).Select(Function(r) r(0) & "=" & r(1) & "/" & r(2))))

                File.WriteAllText(Path.Combine(carpeta, "gdgescal.xls"), "")
                Dim consola As New StringWriter()
                Console.SetOut(consola)
                ' The macros report to the console, so the captured text is what shows that
                ' conexion ran with the folder and that ActualizaResultados ran.
                Assert.That(analisis.CrearExcel(), [Is].True)
                Assert.That(consola.ToString(), Does.Contain("macro conexion (" & carpeta & ")").And.Contain("macro ActualizaResultados"))
            End Using
        Finally
            Console.SetOut(salida)
            Directory.Delete(carpeta, True)
        End Try
    End Sub
End Class
