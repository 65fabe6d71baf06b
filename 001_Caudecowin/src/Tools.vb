' A settings form that loads its values from the ECO_Tools table into text boxes, combo boxes,
' check boxes and a percentile grid, and writes them back when the form closes. Each group of
' settings is one Cod_Tool, and its rows are read by position in Cod_Info order, so the save
' methods must keep writing the same Cod_Info values that the loader expects. On closing, a
' pending grid edit is committed first. The numeric fields are checked by ComprobacionesGeneral
' and the file names by ComprobacionesArchivos, and the first failure cancels the close. Only
' after both checks pass do GuardaGenerales (which also calls GuardaDGEstad) and GuardaArchivos
' save. vect_archivos is filled by the file check and then read by GuardaArchivos.
Imports System.IO

Public Class Tools
    ''' <summary>
    ''' Reused for every query in Tools_Load, so it only ever holds the latest Cod_Tool group.
    ''' </summary>
    Private Dt_Tools As DataTable
    ''' <summary>
    ''' Holds the Cod_Tool 7 rows bound to the grid. It is assigned only when the statistics box
    ''' becomes checked, and GuardaDGEstad reads it.
    ''' </summary>
    Private Dt_Percentiles As DataTable

    ''' <summary>
    ''' Set by the grid's DataError handler; reset and tested in Tools_FormClosing.
    ''' </summary>
    Private errorDG As Boolean = False
    ''' <summary>
    ''' Twelve file names, indices 0 to 11, stored as Cod_Info 1 to 12 of Cod_Tool 5.
    ''' </summary>
    Private vect_archivos(11) As String

    Private Sub Tools_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The database stays open until the end of this method. If setting CB_Estadísticos.Checked
        ' below changes the box, its handler runs its own percentile query while this connection
        ' is still open.
        Form1.mcBDA.AbrirBDA()
        'Genrales
        Dt_Tools = Form1.mcBDA.dtConsultaBD("SELECT ECO_Tools.* FROM(ECO_Tools) WHERE(((ECO_Tools.Cod_Tool) = " & 0 & ")) " &
                                            "ORDER BY ECO_Tools.Cod_Info;", False)
        ' Rows(n) throws if the group has fewer rows than the index read. Rows(0) and Rows(1) are
        ' the rows GuardaGenerales updates as Cod_Info 1 and 2 when those are the group's only
        ' rows.
        TB_CUQ.Text = Dt_Tools.Rows(0).Item("Info_Num").ToString
        TB_QUL.Text = Dt_Tools.Rows(1).Item("Info_Num").ToString
        Dt_Tools = Form1.mcBDA.dtConsultaBD("SELECT ECO_Tools.* FROM(ECO_Tools) WHERE(((ECO_Tools.Cod_Tool) = " & 1 & ")) " &
                                            "ORDER BY ECO_Tools.Cod_Info;", False)
        TB_NoDatos.Text = Dt_Tools.Rows(0).Item("Info_Num").ToString
        Dt_Tools = Form1.mcBDA.dtConsultaBD("SELECT ECO_Tools.* FROM(ECO_Tools) WHERE(((ECO_Tools.Cod_Tool) = " & 2 & ")) " &
                                            "ORDER BY ECO_Tools.Cod_Info;", False)
        TB_NMax.Text = Dt_Tools.Rows(0).Item("Info_Num").ToString
        Dt_Tools = Form1.mcBDA.dtConsultaBD("SELECT ECO_Tools.* FROM(ECO_Tools) WHERE(((ECO_Tools.Cod_Tool) = " & 3 & ")) " &
                                            "ORDER BY ECO_Tools.Cod_Info;", False)
        ' The stored text is converted implicitly to an Integer index, e.g. a stored 2 selects the
        ' third item. Text that is not a whole number throws here.
        CB_Resultados.SelectedIndex = Dt_Tools.Rows(0).Item("Info_Num").ToString
        Dt_Tools = Form1.mcBDA.dtConsultaBD("SELECT ECO_Tools.* FROM(ECO_Tools) WHERE(((ECO_Tools.Cod_Tool) = " & 4 & ")) " &
                                            "ORDER BY ECO_Tools.Cod_Info;", False)
        CB_Etap.SelectedIndex = Dt_Tools.Rows(0).Item("Info_Num").ToString
        CB_EtapEspe.SelectedIndex = Dt_Tools.Rows(1).Item("Info_Num").ToString
        CB_EtapMasas.SelectedIndex = Dt_Tools.Rows(2).Item("Info_Num").ToString
        Dt_Tools = Form1.mcBDA.dtConsultaBD("SELECT ECO_Tools.* FROM(ECO_Tools) WHERE(((ECO_Tools.Cod_Tool) = " & 6 & ")) " &
                                            "ORDER BY ECO_Tools.Cod_Info;", False)
        ' The string is compared numerically with 0, so any nonzero stored value checks the box.
        ' GuardaGenerales only ever writes 0 or 1.
        If Dt_Tools.Rows(0).Item("Info_Num").ToString = 0 Then
            CB_Estadísticos.Checked = False
        Else
            CB_Estadísticos.Checked = True
        End If
        'Estadisticos. Evita que se coloreen las filas seleccionadas
        DG_Estadísticos.DefaultCellStyle.Font = New Font(DG_Estadísticos.DefaultCellStyle.Font, FontStyle.Regular)
        DG_Estadísticos.DefaultCellStyle.ForeColor = Color.Black
        'Archivos
        Dt_Tools = Form1.mcBDA.dtConsultaBD("SELECT ECO_Tools.* FROM(ECO_Tools) WHERE(((ECO_Tools.Cod_Tool) = " & 5 & ")) " &
                                            "ORDER BY ECO_Tools.Cod_Info;", False)
        ' Row 0 of Cod_Tool 5 holds the text GuardaArchivos writes, "Simges" or "NoSimges", and
        ' any other text unchecks the box. Changing Checked here fires CB_Simges_CheckedChanged,
        ' which sets the flow file controls' enabled state.
        If Dt_Tools.Rows(0).Item("Info_Text").ToString = "Simges" Then
            CB_Simges.Checked = True
        Else
            CB_Simges.Checked = False
        End If
        ' Row n fills the field whose vect_archivos index is n - 1, e.g. Rows(5) feeds TB_STH,
        ' which ComprobacionesArchivos copies into vect_archivos(4).
        TB_Coeficientes.Text = Dt_Tools.Rows(1).Item("Info_Text").ToString
        TB_Datos.Text = Dt_Tools.Rows(2).Item("Info_Text").ToString
        TB_Caudales.Text = Dt_Tools.Rows(3).Item("Info_Text").ToString
        ' Row 4 is skipped because it holds the fixed ErroresCau.txt name written from
        ' vect_archivos(3).
        TB_STH.Text = Dt_Tools.Rows(5).Item("Info_Text").ToString
        TB_CDH.Text = Dt_Tools.Rows(6).Item("Info_Text").ToString
        TB_SME.Text = Dt_Tools.Rows(7).Item("Info_Text").ToString
        TB_CDHME.Text = Dt_Tools.Rows(8).Item("Info_Text").ToString
        TB_SM.Text = Dt_Tools.Rows(9).Item("Info_Text").ToString
        TB_CDHM.Text = Dt_Tools.Rows(10).Item("Info_Text").ToString
        TB_SE.Text = Dt_Tools.Rows(11).Item("Info_Text").ToString
        TB_CDE.Text = Dt_Tools.Rows(12).Item("Info_Text").ToString
        Form1.mcBDA.CerrarBDA()
    End Sub

    ''' <summary>
    ''' Checking the box reloads the percentiles from the table, then hides every column except
    ''' Info_Num.
    ''' </summary>
    Private Sub CB_Estadísticos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_Estadísticos.CheckedChanged
        If CB_Estadísticos.Checked = True Then
            DG_Estadísticos.Enabled = True
            Dt_Percentiles = Form1.mcBDA.dtConsultaBD("SELECT ECO_Tools.* FROM(ECO_Tools) WHERE(((ECO_Tools.Cod_Tool) = " & 7 & ")) " &
                                                      "ORDER BY ECO_Tools.Cod_Info;", False)
            DG_Estadísticos.DataSource = Dt_Percentiles
            DG_Estadísticos.RowHeadersWidth = 20
            DG_Estadísticos.Columns.Item("Cod_Tool").Visible = False
            DG_Estadísticos.Columns.Item("Cod_Info").Visible = False
            DG_Estadísticos.Columns.Item("Etiqueta").Visible = False
            DG_Estadísticos.Columns.Item("Info_text").Visible = False
            DG_Estadísticos.Columns.Item("Info_Num").HeaderText = "Percentil"
        Else
            ' The grid is saved before DataSource is cleared, because an unbound grid has no rows
            ' and GuardaDGEstad would skip the save.
            GuardaDGEstad()
            DG_Estadísticos.Enabled = False
            DG_Estadísticos.DataSource = Nothing
        End If
    End Sub

    ''' <summary>
    ''' When the grid has no rows, as after unchecking the box, the stored percentiles are left
    ''' untouched.
    ''' </summary>
    Public Sub GuardaDGEstad()
        If DG_Estadísticos.RowCount > 0 Then
            Dt_Percentiles.AcceptChanges()
            Form1.mcBDA.AbrirBDA()
            Form1.mcBDA.InserSQL("DELETE ECO_Tools.* FROM ECO_Tools WHERE (((ECO_Tools.Cod_Tool)=7));")
            ' AcceptChanges runs first so rows deleted in the grid drop out of Rows, since reading
            ' a deleted row's Info_Num would throw. All Cod_Tool 7 rows are then deleted and
            ' reinserted with Cod_Info numbered by the current row order; a row left blank is
            ' not stored.
            For iRow = 0 To Dt_Percentiles.Rows.Count - 1
                ' A blank row is skipped but iRow still advances, so grid values 10, blank, 90 are
                ' stored as Cod_Info 0 and 2. ORDER BY Cod_Info still reads them back in that
                ' order.
                If IsDBNull(Dt_Percentiles.Rows(iRow).Item("Info_Num")) Then Continue For
                ' Str writes the number with a period as the decimal separator regardless of the
                ' current culture, so the SQL literal does not depend on regional settings.
                Form1.mcBDA.InserSQL2("INSERT INTO ECO_Tools(Cod_Tool, Cod_Info, Etiqueta, Info_Num) VALUES (7, " & iRow & ", 'ESTADISTICO', " & Str(Dt_Percentiles.Rows(iRow).Item("Info_Num")) & ")")

            Next
            Form1.mcBDA.CerrarBDA()
        End If
    End Sub

    ''' <summary>
    ''' Raised when a typed cell cannot be converted to the Info_Num column's type. The flag lets
    ''' Tools_FormClosing keep the form open.
    ''' </summary>
    Private Sub DG_Estadísticos_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DG_Estadísticos.DataError
        '  Percentiles.
        MsgBox("El contenido de la celda ha de ser un número.", , My.Resources.Atencion)
        errorDG = True
    End Sub

    ''' <summary>
    ''' With Simges checked, the flow file cannot be edited and ComprobacionesArchivos accepts it
    ''' blank or missing.
    ''' </summary>
    Private Sub CB_Simges_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_Simges.CheckedChanged
        If CB_Simges.Checked Then
            TB_Caudales.Enabled = False
            BT_Caudales.Enabled = False
        Else
            TB_Caudales.Enabled = True
            BT_Caudales.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Nothing is saved unless the grid commit and both checks succeed, and each failure leaves the
    ''' form open.
    ''' </summary>
    Private Sub Tools_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Commits any pending cell edit first so that a non-numeric percentile raises DataError
        ' and sets errorDG before the flag is checked; an error already corrected is forgotten.
        errorDG = False
        DG_Estadísticos.CommitEdit(DataGridViewDataErrorContexts.Commit)
        If errorDG = True Then
            errorDG = False
            e.Cancel = True
            Exit Sub
        End If
        'ComprobAciones
        If ComprobacionesGeneral() = False Then
            e.Cancel = True
            Exit Sub
        End If
        If ComprobacionesArchivos() = False Then
            e.Cancel = True
            Exit Sub
        End If
        ' Guarda.
        GuardaGenerales()
        GuardaArchivos()
    End Sub

    ''' <summary>
    ''' Checks the four numeric fields in order and stops at the first one that fails.
    ''' GuardaGenerales applies the same CDbl conversion, so a field that passes here does not throw
    ''' there.
    ''' </summary>
    Public Function ComprobacionesGeneral() As Boolean
        Try
            ' Empty or non-numeric text throws, and the result is discarded.
            Dim fPrueba As Double = CDbl(TB_CUQ.Text)
        Catch ex As Exception
            MsgBox("El cambio de unidades de Caudal tiene que ser un número.", , My.Resources.Atencion)
            Return False
        End Try
        Try
            Dim fPrueba As Double = CDbl(TB_QUL.Text)
        Catch ex As Exception
            MsgBox("El cambio de unidades de Longitud tiene que ser un número.", , My.Resources.Atencion)
            Return False
        End Try
        Try
            Dim fPrueba As Double = CDbl(TB_NoDatos.Text)
        Catch ex As Exception
            MsgBox("El valor 'Si no hay datos' tiene que ser un número.", , My.Resources.Atencion)
            Return False
        End Try
        Try
            Dim fPrueba As Double = CDbl(TB_NMax.Text)
        Catch ex As Exception
            MsgBox("El Número máximo de elementos por curva tiene que ser un número.", , My.Resources.Atencion)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' The function is declared without a return type, so it returns Object. The Boolean it carries
    ''' is compared with False in Tools_FormClosing.
    ''' </summary>
    Public Function ComprobacionesArchivos()
        vect_archivos(0) = TB_Coeficientes.Text
        vect_archivos(1) = TB_Datos.Text
        vect_archivos(2) = TB_Caudales.Text
        ' This fixed name is never blank and has no directory part, so it passes every check in
        ' the loop below.
        vect_archivos(3) = "ErroresCau.txt"
        vect_archivos(4) = TB_STH.Text
        vect_archivos(5) = TB_CDH.Text
        vect_archivos(6) = TB_SME.Text
        vect_archivos(7) = TB_CDHME.Text
        vect_archivos(8) = TB_SM.Text
        vect_archivos(9) = TB_CDHM.Text
        vect_archivos(10) = TB_SE.Text
        vect_archivos(11) = TB_CDE.Text
        For iVector = 0 To 11
            ' A blank name fails for every index except 2, the flow file, which may be blank only
            ' when Simges is checked.
            If vect_archivos(iVector) = "" Then
                If iVector = 2 Then
                    If Not CB_Simges.Checked Then
                        MsgBox("No puede haber ningún archivo en blanco.", , My.Resources.Atencion)
                        Return False
                    End If
                Else
                    MsgBox("No puede haber ningún archivo en blanco.", , My.Resources.Atencion)
                    Return False
                End If
            Else
                If iVector = 2 Then
                    If Not CB_Simges.Checked Then
                        ' Comprueba que archivos de series y coeficientes existen en el directorio del escenario.
                        If Not File.Exists(Form1.msDirEsc & "\" & vect_archivos(iVector)) Then
                            MsgBox("El archivo " & vect_archivos(iVector) & " no se encuentra en el directorio del escenario.", , My.Resources.Atencion)
                            Return False
                        End If
                    End If
                Else
                    ' El archivo que no sea series y coeficientes tiene que estar en el directorio por definición del escenario.
                    If Not Path.GetDirectoryName(vect_archivos(iVector)) = "" Then
                        If Not Path.GetDirectoryName(vect_archivos(iVector)) = Form1.msDirEsc Then
                            MsgBox("El archivo " & vect_archivos(iVector) & " tiene que estar en el directorio del escenario.", , My.Resources.Atencion)
                            Return False
                        End If
                    End If
                End If
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Numbers are parsed with CDbl using the current culture and written back with Str using a
    ''' period. For example, "1,5" in a comma culture is stored as 1.5. A combo box with no
    ''' selection stores -1.
    ''' </summary>
    Public Sub GuardaGenerales()
        Form1.mcBDA.AbrirBDA()
        Form1.mcBDA.InserSQL("UPDATE ECO_Tools SET ECO_Tools.Info_Num = " & Str(CDbl(TB_CUQ.Text)) &
        " WHERE (((ECO_Tools.Cod_Tool)=0) AND ((ECO_Tools.Cod_Info)=1));")
        Form1.mcBDA.InserSQL("UPDATE ECO_Tools SET ECO_Tools.Info_Num = " & Str(CDbl(TB_QUL.Text)) &
        " WHERE (((ECO_Tools.Cod_Tool)=0) AND ((ECO_Tools.Cod_Info)=2));")
        Form1.mcBDA.InserSQL("UPDATE ECO_Tools SET ECO_Tools.Info_Num = " & Str(CDbl(TB_NoDatos.Text)) &
        " WHERE (((ECO_Tools.Cod_Tool)=1) AND ((ECO_Tools.Cod_Info)=1));")
        Form1.mcBDA.InserSQL("UPDATE ECO_Tools SET ECO_Tools.Info_Num = " & Str(CDbl(TB_NMax.Text)) &
        " WHERE (((ECO_Tools.Cod_Tool)=2) AND ((ECO_Tools.Cod_Info)=1));")
        Form1.mcBDA.InserSQL("UPDATE ECO_Tools SET ECO_Tools.Info_Num = " & CB_Resultados.SelectedIndex &
        " WHERE (((ECO_Tools.Cod_Tool)=3) AND ((ECO_Tools.Cod_Info)=1));")
        Form1.mcBDA.InserSQL("UPDATE ECO_Tools SET ECO_Tools.Info_Num = " & CB_Etap.SelectedIndex &
        " WHERE (((ECO_Tools.Cod_Tool)=4) AND ((ECO_Tools.Cod_Info)=1));")
        Form1.mcBDA.InserSQL("UPDATE ECO_Tools SET ECO_Tools.Info_Num = " & CB_EtapEspe.SelectedIndex &
        " WHERE (((ECO_Tools.Cod_Tool)=4) AND ((ECO_Tools.Cod_Info)=2));")
        Form1.mcBDA.InserSQL("UPDATE ECO_Tools SET ECO_Tools.Info_Num = " & CB_EtapMasas.SelectedIndex &
        " WHERE (((ECO_Tools.Cod_Tool)=4) AND ((ECO_Tools.Cod_Info)=3));")
        If CB_Estadísticos.Checked Then
            Form1.mcBDA.InserSQL("UPDATE ECO_Tools SET ECO_Tools.Info_Num = " & 1 &
            " WHERE (((ECO_Tools.Cod_Tool)=6) AND ((ECO_Tools.Cod_Info)=0));")
        Else
            Form1.mcBDA.InserSQL("UPDATE ECO_Tools SET ECO_Tools.Info_Num = " & 0 &
            " WHERE (((ECO_Tools.Cod_Tool)=6) AND ((ECO_Tools.Cod_Info)=0));")
        End If
        Form1.mcBDA.CerrarBDA()
        ' Called after CerrarBDA because GuardaDGEstad opens and closes its own connection.
        GuardaDGEstad()

    End Sub

    ''' <summary>
    ''' Writes the Simges flag to Cod_Info 0 and then the twelve file names to Cod_Info 1 to 12, all
    ''' in one connection.
    ''' </summary>
    Public Sub GuardaArchivos()
        Form1.mcBDA.AbrirBDA()
        If CB_Simges.Checked = True Then
            Form1.mcBDA.InserSQL("UPDATE ECO_Tools SET ECO_Tools.Info_Text= '" & "Simges" &
            "' WHERE (((ECO_Tools.Cod_Tool)=5) AND ((ECO_Tools.Cod_Info)=0));")
        Else
            Form1.mcBDA.InserSQL("UPDATE ECO_Tools SET ECO_Tools.Info_Text= '" & "NoSimges" &
            "' WHERE (((ECO_Tools.Cod_Tool)=5) AND ((ECO_Tools.Cod_Info)=0));")
        End If
        ' This relies on ComprobacionesArchivos having filled vect_archivos during the same close, so
        ' that check must keep running first.
        For iVector = 0 To 11
            ' Only the file name is stored, with single quotes doubled for the SQL literal.
            ' Cod_Info is the index plus 1 because Cod_Info 0 holds the Simges flag, e.g.
            ' vect_archivos(2), the flow file, goes to Cod_Info 3, which Tools_Load reads back as
            ' Rows(3).
            Form1.mcBDA.InserSQL("UPDATE ECO_Tools SET ECO_Tools.Info_Text = '" & Replace(Path.GetFileName(vect_archivos(iVector)), "'", "''") &
               "' WHERE (((ECO_Tools.Cod_Tool)=5) AND ((ECO_Tools.Cod_Info)=" & iVector + 1 & "));")
        Next
        Form1.mcBDA.CerrarBDA()
    End Sub

    Private Sub BT_Caudales_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Caudales.Click
        PideArchivo("Caudales", TB_Caudales)
    End Sub

    ''' <summary>
    ''' Cancelling the dialog leaves the text box unchanged. A file already in the scenario
    ''' directory is taken by name alone. A file elsewhere is offered for copying, and declining
    ''' clears the text box, which ComprobacionesArchivos later rejects unless Simges is checked.
    ''' </summary>
    Friend Sub PideArchivo(ByVal nombArch As String, ByVal TextBox As TextBox)
        Dim OpenFileDialog1 As New OpenFileDialog()
        With OpenFileDialog1
            ' Pide el archivo.
            .Title = My.Resources.SelecArcDe & nombArch
            .InitialDirectory = Form1.msDirEsc
            ' Devuelve el arhivo.
            If Not .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Exit Sub
            Else
                ' Si el nombre es <> del directorio del escenario pregunta si ha de copiar el archivo.
                If Not Path.GetDirectoryName(.FileName) = Form1.msDirEsc Then
                    Dim iRespuesta As Integer = MsgBox(My.Resources.CopiarAdirectorio, vbYesNo, My.Resources.CopiarArchivo)
                    If iRespuesta = vbYes Then
                        ' The existence check only chooses whether to ask before replacing. Both
                        ' copies pass overwrite as True.
                        If Not My.Computer.FileSystem.FileExists(Form1.msDirEsc & "\" & Path.GetFileName(.FileName)) Then
                            Try
                                ' If the copy throws, the user is told and the text box keeps its previous value.
                                File.Copy(.FileName, Form1.msDirEsc & "\" & Path.GetFileName(.FileName), True)
                                TextBox.Text = Path.GetFileName(.FileName)
                            Catch ex As Exception
                                MsgBox(ex.Message, , My.Resources.Atencion)
                            End Try
                        Else
                            iRespuesta = MsgBox(My.Resources.ReemplazarArchivo, vbYesNo, My.Resources.Reemplazar_Titulo)
                            If iRespuesta = vbYes Then
                                Try
                                    File.Copy(.FileName, Form1.msDirEsc & "\" & Path.GetFileName(.FileName), True)
                                    TextBox.Text = Path.GetFileName(.FileName)
                                Catch ex As Exception
                                    MsgBox(ex.Message, , My.Resources.Atencion)
                                End Try
                            Else
                                ' Refusing to replace an existing scenario file clears the field
                                ' instead of keeping the old name.
                                TextBox.Text = ""
                                Exit Sub
                            End If
                        End If
                    Else
                        TextBox.Text = ""
                        Exit Sub
                    End If
                Else
                    TextBox.Text = Path.GetFileName(.FileName)
                    Exit Sub
                End If
            End If
        End With
    End Sub

End Class
