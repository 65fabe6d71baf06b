Imports System.IO

''' <summary>
''' Form1 opens a project, loads its scenario, HPU and bioperiod lists, and makes the user pick a
''' scenario before the curve windows can be used.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Set by AbrirProyecto from the project's BaseDatos path. The other dialogs this form opens
    ''' take their data through it.
    ''' </summary>
    Friend mcBDA As EditorBDA
    ''' <summary>The scenario's folder, where Tools looks for the files: the project's folder.</summary>
    Friend msDirEsc As String
    ''' <summary>CodEscenario of the chosen scenario.</summary>
    Friend miEscenario As Integer
    ''' <summary>
    ''' Cod_Hpu and Nom_Hpu of every row of ECO_Hpu, ordered by code, read once by AbrirProyecto. It
    ''' is Nothing when that query failed.
    ''' </summary>
    Friend Dt_CurvaHPU As DataTable
    Friend Dt_CurvaHPUTemp As DataTable
    ''' <summary>
    ''' Cod_Biop and Nom_Biop of every row of ECO_Biop, ordered by code. It is Nothing when that
    ''' query failed.
    ''' </summary>
    Friend Dt_Bioperiodo As DataTable
    Friend Dt_CurvaBiop As DataTable
    ''' <summary>
    ''' One row per scenario, in CodEscenario order. ElegirEscenario adds the combo items in this
    ''' same row order, so a combo index is also a row index.
    ''' </summary>
    Private Dt_Escenarios As DataTable

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sProyecto As String = ""
        ' A project path given as the first command-line argument skips the file dialog.
        If My.Application.CommandLineArgs.Count > 0 Then
            sProyecto = My.Application.CommandLineArgs(0)
        Else
            Using OpenFileDialog1 As New OpenFileDialog()
                OpenFileDialog1.Title = My.Resources.SeleccionProy
                OpenFileDialog1.Filter = My.Resources.FilterArchivo
                ' Cancelling the dialog closes the main form, because nothing here works without a
                ' project.
                If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                    Me.Close()
                    Exit Sub
                End If
                sProyecto = OpenFileDialog1.FileName
            End Using
        End If
        If Not AbrirProyecto(sProyecto) Then Me.Close()
    End Sub

    ''' <summary>
    ''' Reads the project file, whose BaseDatos tag names the database, absolute or relative to the
    ''' project's folder, and loads the lists the forms use.
    ''' </summary>
    Friend Function AbrirProyecto(ByVal sProyecto As String) As Boolean
        If Not File.Exists(sProyecto) Then
            MsgBox(My.Resources.noarchivoProy, , My.Resources.Atencion)
            Return False
        End If
        Dim lector As New LectorComandos
        lector.Lee(File.ReadAllText(sProyecto))
        ' GetFullPath comes first, so a relative path from the command line resolves to a real
        ' folder. msDirEsc then anchors a relative BaseDatos value.
        msDirEsc = Path.GetDirectoryName(Path.GetFullPath(sProyecto))
        Dim sBaseDatos As String = lector.DameValor("BaseDatos")
        ' Path.Combine returns its second part unchanged when that part is rooted. With msDirEsc
        ' C:\Proy, BaseDatos datos.mdb gives C:\Proy\datos.mdb, while a rooted D:\Otra\datos.mdb
        ' is used as it stands.
        If sBaseDatos = "" OrElse Not File.Exists(Path.Combine(msDirEsc, sBaseDatos)) Then
            MsgBox(My.Resources.ErrorBD, , My.Resources.Atencion)
            Return False
        End If
        mcBDA = New EditorBDA(Path.Combine(msDirEsc, sBaseDatos), 1)
        mcBDA.AbrirBDA()
        ' Each query shows its own message and yields Nothing when it fails. The connection is
        ' closed once the three lists are read.
        Dt_Escenarios = mcBDA.dtConsultaBD("SELECT CodEscenario, Nom_Escenario FROM ECO_Escenarios ORDER BY CodEscenario;", False)
        Dt_CurvaHPU = mcBDA.dtConsultaBD("SELECT Cod_Hpu, Nom_Hpu FROM ECO_Hpu ORDER BY Cod_Hpu;", False)
        Dt_Bioperiodo = mcBDA.dtConsultaBD("SELECT Cod_Biop, Nom_Biop FROM ECO_Biop ORDER BY Cod_Biop;", False)
        mcBDA.CerrarBDA()
        Me.Text = "Caudecowin - " & Path.GetFileNameWithoutExtension(sProyecto)
        ' Only the scenario list decides success. A failed HPU or bioperiod query still returns
        ' True, with that table left Nothing.
        Return Dt_Escenarios IsNot Nothing
    End Function

    ''' <summary>
    ''' The scenario dialog waits until the main form is on screen, so it opens over the form as its
    ''' owner.
    ''' </summary>
    Private Sub Form1_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ElegirEscenario()
    End Sub

    ''' <summary>
    ''' Shows FormEscenario with the project's scenarios. Closed without one, the scenario chosen
    ''' before stays, and with none the items that need one stay disabled.
    ''' </summary>
    Friend Sub ElegirEscenario()
        Using Escenario As New FormEscenario
            For Each fila As DataRow In Dt_Escenarios.Rows
                Escenario.CB_Escenario.Items.Add(fila("Nom_Escenario"))
            Next
            Escenario.ShowDialog(Me)
            If Escenario.NoEscenario Then Exit Sub
            ' IndEscenario is a position in the combo box. It maps straight to a row because the
            ' items were added in Rows order.
            miEscenario = Dt_Escenarios.Rows(Escenario.IndEscenario)("CodEscenario")
            ToolStripStatusLabel1.Text = Escenario.CB_Escenario.Text
        End Using
        ' This is reached only after a scenario is chosen, so both items stay disabled until the
        ' first choice.
        CurvasHPUToolStripMenuItem.Enabled = True
        BioperiodosToolStripMenuItem.Enabled = True
    End Sub

    Private Sub EscenarioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EscenarioToolStripMenuItem.Click
        ElegirEscenario()
    End Sub

    Private Sub OpcionesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpcionesToolStripMenuItem.Click
        Using Opciones As New Tools
            Opciones.ShowDialog(Me)
        End Using
    End Sub

    Private Sub CurvasHPUToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CurvasHPUToolStripMenuItem.Click
        Using Curvas As New Form_CurvHpu
            Curvas.ShowDialog(Me)
        End Using
    End Sub

    Private Sub BioperiodosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BioperiodosToolStripMenuItem.Click
        Using Bioperiodos As New Form_Curv_Biop
            Bioperiodos.ShowDialog(Me)
        End Using
    End Sub

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub
End Class
