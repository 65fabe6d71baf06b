''' <summary>
''' Asks for the date format of a results file without a FECHA record, and sets the chosen code
''' on the ControlDatos given with AsignarDatos.
''' </summary>
Public Class FormatoFecha
    Private LectorDatos As ControlDatos
    Private ReadOnly Codigos As Integer() = {-1, -2, -3, -8, -14, 0}

    Public WriteOnly Property AsignarDatos() As ControlDatos
        Set(ByVal value As ControlDatos)
            LectorDatos = value
        End Set
    End Property

    Private Sub FormatoFecha_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        LB_Formato.Text = My.Resources.FormatoFecha
        CB_Formato.SelectedIndex = -1
    End Sub

    Private Sub BT_Aceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Aceptar.Click
        If CB_Formato.SelectedIndex = -1 Then Exit Sub
        LectorDatos.CodFecha = Codigos(CB_Formato.SelectedIndex)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
