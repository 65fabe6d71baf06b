Imports Caudecowin
Imports Caudecowin.My

' The flow program's jobs, run through its own forms on a copy of the example project.
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class FlowProgramTests
    ''' <summary>
    ''' Each test gets its own temporary copy of the example project, so writes to its database
    ''' never reach the shared example.
    ''' </summary>
    Private carpeta As String

    ''' <summary>
    ''' The VB default instance of the main form. It is rebuilt on first access after Borra sets it
    ''' to Nothing.
    ''' </summary>
    Private Shared ReadOnly Property Principal As Form1
        Get
            Return MyProject.Forms.Form1
        End Get
    End Property

    <SetUp>
    Public Sub CopiaEjemplo()
        Dim ejemplo = Path.Combine(Raiz(), "001_Caudecowin", "ejemplo")
        carpeta = Path.Combine(Path.GetTempPath(), "caudeco_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(carpeta)
        ' Only top-level files are copied, because Directory.GetFiles does not recurse.
        For Each f In Directory.GetFiles(ejemplo)
            File.Copy(f, Path.Combine(carpeta, Path.GetFileName(f)))
        Next
        Assert.That(Principal.AbrirProyecto(Path.Combine(carpeta, "proyecto.xml")), [Is].True)
        ' Scenario 1 is the one the later queries filter on with CodEscenario = 1.
        Principal.miEscenario = 1
    End Sub

    <TearDown>
    Public Sub Borra()
        ' The form is released first, then the whole temporary folder is removed recursively.
        MyProject.Forms.Form1 = Nothing
        Directory.Delete(carpeta, True)
    End Sub

    ''' <summary>
    ''' Climbs from the base directory until a parent contains 001_Caudecowin. Past the root,
    ''' GetDirectoryName returns Nothing and Path.Combine throws ArgumentNullException, so a missing
    ''' folder ends in an exception rather than a loop.
    ''' </summary>
    Friend Shared Function Raiz() As String
        Dim d = AppDomain.CurrentDomain.BaseDirectory
        While Not Directory.Exists(Path.Combine(d, "001_Caudecowin"))
            d = Path.GetDirectoryName(d)
        End While
        Return d
    End Function

    <Test>
    Public Sub AStatementThatFailsIsReportedAsFailed()
        Principal.mcBDA.AbrirBDA()
        ' This is Jet's DELETE form. Traducir would rewrite it to "DELETE FROM ECO_Hpu_Temp WHERE
        ' (((ECO_Hpu_Temp.Cod_Hpu) = 2));", with group 1 being the table and group 2 the WHERE
        ' tail. InserSQL2 reports True on success.
        Assert.That(Principal.mcBDA.InserSQL2("DELETE ECO_Hpu_Temp.* FROM (ECO_Hpu_Temp) WHERE (((ECO_Hpu_Temp.Cod_Hpu) = 2));"), [Is].True)
        ' The insert names a table that is not in the example, so it fails, and InserSQL2 returns
        ' False instead of throwing.
        Assert.That(Principal.mcBDA.InserSQL2("INSERT INTO ECO_Nada(Cod) VALUES (1)"), [Is].False)
        Principal.mcBDA.CerrarBDA()
        ' Checked on a reopened connection, the earlier delete stays in effect after the later
        ' statement failed.
        Assert.That(Consulta("SELECT COUNT(*) FROM ECO_Hpu_Temp WHERE Cod_Hpu = 2").Rows(0)(0), [Is].EqualTo(0))
    End Sub

    ''' <summary>Runs a step under a culture that writes decimals with a comma.</summary>
    Friend Shared Sub EnEspanol(paso As Action)
        ' The old culture is restored in Finally even if the step throws. In es-ES, "2,5" reads as
        ' 2.5.
        Dim antes = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-ES")
        Try
            paso()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = antes
        End Try
    End Sub

    ''' <summary>
    ''' Opens the database, runs one query and closes it again, returning the table through the
    ''' function's own name.
    ''' </summary>
    Private Function Consulta(sql As String) As DataTable
        Principal.mcBDA.AbrirBDA()
        Consulta = Principal.mcBDA.dtConsultaBD(sql, False)
        Principal.mcBDA.CerrarBDA()
    End Function

    <Test>
    Public Sub StartReadsTheProjectAndChoosesAScenario()
        Assert.That(Principal.Dt_CurvaHPU.Rows.Count, [Is].EqualTo(2))
        Assert.That(Principal.Dt_Bioperiodo.Rows(1)("Nom_Biop"), [Is].EqualTo("Cría"))
        ' Closing the scenario dialog without choosing leaves the HPU curves menu disabled.
        Using dlg As New DialogHelper() With {.OnDialog = Sub(f) f.Close()}
            Principal.ElegirEscenario()
        End Using
        Assert.That(Principal.CurvasHPUToolStripMenuItem.Enabled, [Is].False)
        Using dlg As New DialogHelper()
            ' Picking index 1 gives scenario 2, and the menu becomes enabled.
            dlg.OnDialog = Sub(f)
                               Dim esc = DirectCast(f, FormEscenario)
                               esc.CB_Escenario.SelectedIndex = 1
                               esc.BT_Aceptar.PerformClick()
                           End Sub
            Principal.ElegirEscenario()
        End Using
        Assert.That(Principal.miEscenario, [Is].EqualTo(2))
        Assert.That(Principal.CurvasHPUToolStripMenuItem.Enabled, [Is].True)
        Using dlg As New DialogHelper()
            ' A missing project shows noarchivoProy. A project naming a database absent from the
            ' folder shows ErrorBD. Both calls return False, and the messages come in that order.
            Assert.That(Principal.AbrirProyecto(Path.Combine(carpeta, "no.xml")), [Is].False)
            File.WriteAllText(Path.Combine(carpeta, "otro.xml"), "<Proyecto><BaseDatos>otra.mdb</BaseDatos></Proyecto>")
            Assert.That(Principal.AbrirProyecto(Path.Combine(carpeta, "otro.xml")), [Is].False)
            Assert.That(dlg.Shown, [Is].EqualTo({Resources.noarchivoProy, Resources.ErrorBD}))
        End Using
    End Sub

    <Test>
    Public Sub ScenarioDialogAsksForAScenarioBeforeAccepting()
        ' Accepting with nothing selected shows IndicarEscenario and leaves NoEscenario True.
        Using dlg As New DialogHelper(), f As New FormEscenario()
            f.CB_Escenario.Items.AddRange({"Actual", "Futuro"})
            f.Show()
            f.BT_Aceptar.PerformClick()
            Assert.That(dlg.Shown, [Is].EqualTo({Resources.IndicarEscenario}))
            Assert.That(f.NoEscenario, [Is].True)
        End Using
    End Sub

    <Test>
    Public Sub OptionsLoadAndAreSavedOnClosing()
        Using f As New Tools()
            f.Show()
            Assert.That(f.TB_NoDatos.Text, [Is].EqualTo("-999"))
            Assert.That(f.CB_Simges.Checked, [Is].True)
            ' The comma decimal is parsed at Close, which runs under es-ES, and is saved as 2.5.
            f.TB_CUQ.Text = "2,5"
            f.CB_Etap.SelectedIndex = 1
            f.CB_Simges.Checked = False
            Dim fuera = Path.Combine(Path.GetTempPath(), "Q_" & Guid.NewGuid().ToString("N") & ".txt")
            File.WriteAllText(fuera, "1 2 3")
            ' The helper answers Yes to the message box and the file dialog with the temporary
            ' path.
            Using dlg As New DialogHelper(DialogResult.Yes) With {.OnDialog = DialogHelper.Archivo(fuera)}
                f.BT_Caudales.PerformClick()
            End Using
            ' The source is deleted before the check, so the file in the project folder must be a
            ' copy. The text box shows only its name.
            File.Delete(fuera)
            Assert.That(File.Exists(Path.Combine(carpeta, Path.GetFileName(fuera))), [Is].True)
            Assert.That(f.TB_Caudales.Text, [Is].EqualTo(Path.GetFileName(fuera)))
            f.CB_Estadísticos.Checked = True
            Dim tabla = DirectCast(f.DG_Estadísticos.DataSource, DataTable)
            tabla.Rows(0)("Info_Num") = 25
            tabla.Rows(2)("Info_Num") = 92.5
            ' Rows 0 and 2 of the percentiles are edited and a blank row is added. Only the three
            ' values 25, 50 and 92.5 are saved.
            tabla.Rows.Add()
            EnEspanol(AddressOf f.Close)
            Assert.That(f.Visible, [Is].False)
        End Using
        Assert.That(Consulta("SELECT Info_Num FROM ECO_Tools WHERE Cod_Tool = 0 AND Cod_Info = 1").Rows(0)(0), [Is].EqualTo(2.5))
        ' The stage choice at index 1 is stored as 1 under Cod_Tool 4. Unchecking the box stores
        ' the text "NoSimges" under Cod_Tool 5.
        Assert.That(Consulta("SELECT Info_Num FROM ECO_Tools WHERE Cod_Tool = 4 AND Cod_Info = 1").Rows(0)(0), [Is].EqualTo(1))
        Assert.That(Consulta("SELECT Info_Text FROM ECO_Tools WHERE Cod_Tool = 5 AND Cod_Info = 0").Rows(0)(0), [Is].EqualTo("NoSimges"))
        Dim percentiles = Consulta("SELECT Info_Num FROM ECO_Tools WHERE Cod_Tool = 7 ORDER BY Cod_Info")
        Assert.That(percentiles.Rows.Cast(Of DataRow).Select(Function(r) CDbl(r(0))), [Is].EqualTo({25, 50, 92.5}))
    End Sub

    <Test>
    Public Sub OptionsRefuseToCloseOnBadValues()
        Using dlg As New DialogHelper(), f As New Tools()
            f.Show()
            f.TB_NMax.Text = "muchos"
            ' Each bad value keeps the form open and adds one message: a non-numeric maximum, a
            ' blank file name, then Caudales.txt missing once the box is unchecked.
            f.Close()
            Assert.That(f.Visible, [Is].True)
            f.TB_NMax.Text = "50"
            f.TB_SE.Text = ""
            f.Close()
            Assert.That(f.Visible, [Is].True)
            f.TB_SE.Text = "SeriesEspecies.txt"
            f.CB_Simges.Checked = False
            f.Close()
            Assert.That(f.Visible, [Is].True)
            Assert.That(dlg.Shown, [Is].EqualTo({"El Número máximo de elementos por curva tiene que ser un número.",
                "No puede haber ningún archivo en blanco.", "El archivo Caudales.txt no se encuentra en el directorio del escenario."}))
            ' With the box checked again, the form closes and the maximum of 50 is saved under
            ' Cod_Tool 2.
            f.CB_Simges.Checked = True
            f.Close()
        End Using
        Assert.That(Consulta("SELECT Info_Num FROM ECO_Tools WHERE Cod_Tool = 2").Rows(0)(0), [Is].EqualTo(50))
    End Sub

    <Test>
    Public Sub HabitatCurveIsCheckedSavedAndDrawn()
        Using dlg As New DialogHelper(), f As New Form_CurvHpu()
            f.Show()
            f.ComboBox1.SelectedIndex = 0
            ' The first curve draws the four HPU values 0, 0.4, 0.8 and 1.
            Assert.That(f.Chart1.Series(0).Points.Select(Function(p) p.YValues(0)), [Is].EqualTo({0, 0.4, 0.8, 1}))
            ' A repeated flow refuses the close with CaudalDupli.
            Principal.Dt_CurvaHPUTemp.Rows(1)("Caudal") = 5
            f.Close()
            Assert.That(f.Visible, [Is].True)
            Assert.That(dlg.Shown, [Is].EqualTo({Resources.CaudalDupli}))
            Principal.Dt_CurvaHPUTemp.Rows(1)("Caudal") = 3
            Principal.Dt_CurvaHPUTemp.Rows.Add(1, 20, 0.7)
            ' Two tab-separated lines are pasted, and row 1 takes the second value, 0.2.
            Clipboard.SetText("1" & vbTab & "0.1" & vbLf & "2" & vbTab & "0.2" & vbLf)
            f.BT_PortPapeles.PerformClick()
            Assert.That(Principal.Dt_CurvaHPUTemp.Rows(1)("Valor_Hpu"), [Is].EqualTo(0.2))
            f.ComboBox1.SelectedIndex = 1
            Principal.Dt_CurvaHPUTemp.Rows(0)("Valor_Hpu") = 0.25
            EnEspanol(AddressOf f.Close)
            Assert.That(f.Visible, [Is].False)
        End Using
        ' Curve 1 in scenario 1 ends with flows 1, 2, 5, 10 and 20. Scenario 2's three rows stay
        ' untouched.
        Dim puntos = Consulta("SELECT Caudal, Valor_Hpu FROM ECO_Hpu_Temp WHERE Cod_Hpu = 1 AND CodEscenario = 1 ORDER BY Caudal")
        Assert.That(puntos.Rows.Cast(Of DataRow).Select(Function(r) CDbl(r(0))), [Is].EqualTo({1, 2, 5, 10, 20}))
        Assert.That(Consulta("SELECT COUNT(*) FROM ECO_Hpu_Temp WHERE CodEscenario = 2").Rows(0)(0), [Is].EqualTo(3))
        ' The edit made after switching to curve 2 is saved too: 0.25, then 0.6 and 0.9.
        puntos = Consulta("SELECT Valor_Hpu FROM ECO_Hpu_Temp WHERE Cod_Hpu = 2 AND CodEscenario = 1 ORDER BY Caudal")
        Assert.That(puntos.Rows.Cast(Of DataRow).Select(Function(r) CDbl(r(0))), [Is].EqualTo({0.25, 0.6, 0.9}))
    End Sub

    <Test>
    Public Sub BioperiodKeepsZeroOrOneAndRunsFromOctober()
        Using f As New Form_Curv_Biop()
            f.Show()
            f.ComboBox_Biop.SelectedIndex = 1
            ' The month axis starts at October.
            Assert.That(f.Chart1.Series(0).Points.Select(Function(p) p.AxisLabel).First(), [Is].EqualTo("Oct"))
            Principal.Dt_CurvaBiop.Rows(0)("Valor_Biop") = 7
            Principal.Dt_CurvaBiop.Rows(1)("Valor_Biop") = 1
            f.ComboBox_Biop.SelectedIndex = 0
            f.Close()
        End Using
        Dim meses = Consulta("SELECT Mes, Valor_Biop FROM ECO_Biop_Temp WHERE Cod_Biop = 2 AND CodEscenario = 1 ORDER BY Mes")
        ' Even after a 7 was entered, the saved values for bioperiod 2 are only 1s and 0s: six of
        ' each in month order.
        Assert.That(meses.Rows.Cast(Of DataRow).Select(Function(r) CDbl(r(1))), [Is].EqualTo({1, 1, 1, 1, 1, 1, 0, 0, 0, 0, 0, 0}))
    End Sub
End Class
