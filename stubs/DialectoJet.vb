' Stand-in for the Jet (Access) engine's own SQL dialect, which SQLite does not speak: EditorBDA
' passes each statement it runs through Ejecutar, which rewrites the Jet forms that the programs
' use and leaves every other statement as it is.
Imports System.Data
Imports System.IO
Imports System.Text.RegularExpressions

Friend Module DialectoJet

    ''' <summary>Runs one statement on the open connection, in SQLite's words where Jet's differ.</summary>
    Public Function Ejecutar(ByVal conexion As IDbConnection, ByVal sql As String) As Integer
        Dim texto = Regex.Match(sql, "^\s*SELECT\s+\*\s+INTO\s+\[?(\w+)\]?\s+FROM\s+\[Text;Database=(.*?);Hdr=Yes\]\.\[(.+?)\]\s*;?\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        If texto.Success Then Return TablaDeTexto(conexion, texto.Groups(1).Value, Path.Combine(texto.Groups(2).Value, texto.Groups(3).Value))
        Using cmd = conexion.CreateCommand()
            cmd.CommandText = Traducir(sql)
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    ''' <summary>DELETE T.* FROM (T) becomes DELETE FROM T; UPDATE T SET T.c = v becomes SET c = v.</summary>
    Public Function Traducir(ByVal sql As String) As String
        Dim borrar = Regex.Match(sql, "^\s*DELETE\s+.*?\bFROM\s*\(?\s*(\w+)\)?(.*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        If borrar.Success Then Return "DELETE FROM " & borrar.Groups(1).Value & borrar.Groups(2).Value
        Dim actualizar = Regex.Match(sql, "^\s*UPDATE\s+(\w+)\s+SET\s+(.*?)(\s+WHERE\s.*)?$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        If actualizar.Success Then
            Dim tabla = actualizar.Groups(1).Value
            Return "UPDATE " & tabla & " SET " & Regex.Replace(actualizar.Groups(2).Value, "\b" & tabla & "\.", "", RegexOptions.IgnoreCase) & actualizar.Groups(3).Value
        End If
        Return sql
    End Function

    ''' <summary>Jet's text driver: a new table with the comma-separated file's rows, its header
    ''' line naming the columns.</summary>
    Private Function TablaDeTexto(ByVal conexion As IDbConnection, ByVal tabla As String, ByVal archivo As String) As Integer
        Dim lineas = File.ReadAllLines(archivo, System.Text.Encoding.Default).Where(Function(l) l <> "").ToArray()
        Dim columnas = lineas(0).Split(","c)
        Using cmd = conexion.CreateCommand()
            cmd.CommandText = "CREATE TABLE [" & tabla & "] (" & String.Join(", ", columnas.Select(Function(c) "[" & c.Trim() & "]")) & ")"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "INSERT INTO [" & tabla & "] VALUES (" & String.Join(", ", columnas.Select(Function(c, i) "@p" & i)) & ")"
            For i = 0 To columnas.Length - 1
                Dim p = cmd.CreateParameter()
                p.ParameterName = "@p" & i
                cmd.Parameters.Add(p)
            Next
            For Each linea In lineas.Skip(1)
                Dim campos = linea.Split(","c)
                For i = 0 To columnas.Length - 1
                    CType(cmd.Parameters(i), IDataParameter).Value = If(i < campos.Length, CObj(campos(i)), DBNull.Value)
                Next
                cmd.ExecuteNonQuery()
            Next
        End Using
        Return lineas.Length - 1
    End Function
End Module
