Class FuncionesEspeciales
    ''' <summary>
    ''' Pastes tab-separated clipboard rows into the grid, starting at its first row and second
    ''' column. Any exception ends the paste with a message and keeps the cells already written.
    ''' </summary>
    Public Sub PegarTablaDePortapapeles(ByRef xTabla As DataGridView, ByRef dtOrig As DataTable)
        Try
            With xTabla
                Dim lF As Integer = 0
                Dim lC As Integer = 1
                If My.Computer.Clipboard.ContainsText() Then
                    Dim v As String = My.Computer.Clipboard.GetText()
                    Dim lineas() As String = Split(Replace(v, vbCrLf, vbLf), vbLf)

                    ' Text ending in a line feed splits into an empty last element, which the loop
                    ' below skips, so one row fewer than the surplus of lines is added then.
                    If lineas.Count > dtOrig.Rows.Count Then
                        Dim nDif As Integer = lineas.Count - dtOrig.Rows.Count
                        For i As Integer = 0 To nDif - If(lineas.Last = "", 2, 1)
                            dtOrig.Rows.Add()
                        Next
                    End If
                    For Each linea As String In lineas
                        If linea <> "" Then
                            Dim lC2 As Integer = lC
                            With .Rows(lF)
                                For Each Valor As String In Split(linea, vbTab)
                                    .Cells(lC2).Value = Valor
                                    lC2 += 1
                                    ' Values beyond the grid's last column are dropped.
                                    If lC2 >= .Cells.Count Then Exit For
                                Next
                            End With
                            lF += 1
                            If lF > .Rows.Count Then Exit For
                        End If
                    Next
                End If

            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, My.Resources.Atencion)
        End Try

    End Sub
End Class
