''' <summary>The about dialog that Ayuda > Acerca de shows.</summary>
Public Class Form_Ayuda
    Private Sub Form_Ayuda_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        LB_Version.Text = "Versión " & My.Application.Info.Version.ToString()
    End Sub
End Class
