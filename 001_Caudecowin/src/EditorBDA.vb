Imports Mono.Data.Sqlite

''' <summary>
''' The programs' Access database. An .mdb path names an SQLite database file here, and each
''' statement that changes data goes through DialectoJet, which speaks Jet's SQL to SQLite.
''' </summary>
Public Class EditorBDA
    Private ReadOnly mConexion As SqliteConnection

    Public Sub New(ByVal rutaBD As String, ByVal tipo As Integer)
        mConexion = New SqliteConnection("Data Source=" & rutaBD.Replace("\"c, IO.Path.DirectorySeparatorChar) & ";FailIfMissing=True")
    End Sub

    Public Sub AbrirBDA()
        Try
            If mConexion.State <> ConnectionState.Open Then mConexion.Open()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, My.Resources.Atencion)
        End Try
    End Sub

    ''' <summary>Closes the connection; a query still opens it for its own run, as a data adapter does.</summary>
    Public Sub CerrarBDA()
        mConexion.Close()
    End Sub

    ''' <summary>Runs a statement that changes data, telling the user when it fails.</summary>
    Public Sub InserSQL(ByVal sql As String)
        Try
            DialectoJet.Ejecutar(mConexion, sql)
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & sql, MsgBoxStyle.Critical, My.Resources.Atencion)
        End Try
    End Sub

    ''' <summary>Runs a statement that changes data; False when it fails.</summary>
    Public Function InserSQL2(ByVal sql As String) As Boolean
        Try
            DialectoJet.Ejecutar(mConexion, sql)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function dtConsultaBD(ByVal sql As String, ByVal bEsquema As Boolean) As DataTable
        Dim ds As DataSet = dtsetConsultaBD(sql, "Consulta")
        If ds Is Nothing Then Return Nothing
        Return ds.Tables(0)
    End Function

    Public Function dtsetConsultaBD(ByVal sql As String, ByVal tabla As String) As DataSet
        Try
            Dim ds As New DataSet
            Using da As New SqliteDataAdapter(sql, mConexion)
                da.Fill(ds, tabla)
            End Using
            Return ds
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & sql, MsgBoxStyle.Critical, My.Resources.Atencion)
            Return Nothing
        End Try
    End Function
End Class
