''' <summary>
''' Lets the user pick a combo entry; after the form closes, NoEscenario stays True unless Accept
''' was pressed with a selection, and IndEscenario then holds the zero-based chosen index.
''' </summary>
Public Class FormEscenario
    Public NoEscenario As Boolean = True
    Public IndEscenario As Integer

    Private Sub BT_Aceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Aceptar.Click
        If CB_Escenario.SelectedIndex = -1 Then
            MsgBox(My.Resources.IndicarEscenario, , My.Resources.Atencion)
            Exit Sub
        End If

        IndEscenario = CB_Escenario.SelectedIndex
        NoEscenario = False
        Me.Close()
    End Sub

    Private Sub FormEscenario_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Reset on every load so a reused form closed without accepting never reports an earlier
        ' choice.
        NoEscenario = True
    End Sub
End Class
