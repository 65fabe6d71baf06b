' Stand-in for Excel, a host program that can't be had here: the members of its interop types
' that the viewer calls. There is no workbook code to run, so Run only says which macro it was
' asked for.
Namespace Global.Microsoft.Office.Interop.Excel

    <System.Runtime.InteropServices.ProgId("Excel.Application")>
    Public Class Application
        Public Visible As Boolean
        Public ReadOnly Workbooks As New Workbooks()

        Public Function Run(ByVal macro As String, Optional ByVal argumento As Object = Nothing) As Object
            Console.WriteLine("Excel: macro " & macro & If(argumento Is Nothing, "", " (" & argumento.ToString() & ")"))
            Return Nothing
        End Function
    End Class

    Public Class Workbooks
        ''' <summary>Opens a workbook; fails, as Excel does, on a missing file.</summary>
        Public Function Open(ByVal ruta As String) As Workbook
            If Not System.IO.File.Exists(ruta) Then Throw New System.IO.FileNotFoundException("No se encuentra " & ruta, ruta)
            Return New Workbook()
        End Function
    End Class

    Public Class Workbook
    End Class
End Namespace
