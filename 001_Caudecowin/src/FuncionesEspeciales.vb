Class FuncionesEspeciales


    Public Sub PegarTablaDePortapapeles(ByRef xTabla As DataGridView, ByRef dtOrig As DataTable)
        ' Any error ends the paste with a message, and cells already written keep their new values.
        Try
            With xTabla
                'Comprobamos si el portapapeles tiene texto.
                Dim CopiadoDeExcel As String
                Dim Puntero As Integer
                ' Pasting starts at column 1, so column 0 is never written.
                Dim fila As Integer = 0, Columna As Integer = 1
                'Si el portaples contiene texto
                If My.Computer.Clipboard.ContainsText() Then
                    'Obtenemos el texto del portapapeles.
                    CopiadoDeExcel = My.Computer.Clipboard.GetText()
                    Dim Lineas() As String
                    Dim Celdas() As String
                    'Rompemos el texto por filas.
                    Lineas = Split(Replace(CopiadoDeExcel, vbCrLf, vbLf), vbLf)

                    'Agregar filas necesarias
                    If Lineas.Count > dtOrig.Rows.Count Then
                        Dim nuevasfilas As Integer = Lineas.Count - dtOrig.Rows.Count
                        ' A trailing line feed leaves an empty last piece that is skipped below,
                        ' so one row fewer is added then: 3 pieces over 1 existing row add 1 row.
                        For i As Integer = 0 To nuevasfilas - If(Lineas.Last = "", 2, 1)
                            dtOrig.Rows.Add()
                        Next
                    End If
                    For Each linea In Lineas
                        If Not linea = "" Then
                            'ponemos el puntero en la primera columna.
                            Puntero = Columna
                            ' Rows come from the grid, so the grid must show dtOrig's rows for the
                            ' added rows to be reached.
                            Dim MiFila As DataGridViewRow = .Rows.Item(fila)
                            'Rompemos la línea por las tabulaciones.
                            Celdas = Split(linea, vbTab)
                            'Recorremos las celdas que han ido cayendo en el array. 
                            For Each Celda In Celdas
                                'Ponemos el texto de la celda en la tabla.

                                MiFila.Cells(Puntero).Value = Celda


                                'Pasamos a la siguiente columna.
                                Puntero = Puntero + 1
                                'Si sobrepasamos a columna de las visibles, salimos del bucle.
                                If Puntero >= MiFila.Cells.Count Then
                                    ' Cells beyond the last column are dropped.
                                    Exit For
                                End If
                            Next
                            'Pasamos a la siguiente fila.
                            fila = fila + 1
                            If fila > .Rows.Count Then Exit For
                        End If

                    Next
                End If

            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, My.Resources.Atencion)
        End Try
    End Sub


End Class
