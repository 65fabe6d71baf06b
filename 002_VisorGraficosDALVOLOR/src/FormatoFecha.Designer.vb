<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormatoFecha
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LB_Formato = New System.Windows.Forms.Label()
        Me.CB_Formato = New System.Windows.Forms.ComboBox()
        Me.BT_Aceptar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LB_Formato
        '
        Me.LB_Formato.Location = New System.Drawing.Point(12, 9)
        Me.LB_Formato.Name = "LB_Formato"
        Me.LB_Formato.Size = New System.Drawing.Size(300, 30)
        '
        'CB_Formato
        '
        Me.CB_Formato.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Formato.Items.AddRange(New Object() {"Anual (aaaa)", "Mensual (mm/aaaa)", "Diaria (dd/mm/aaaa)", "Horaria (dd/mm/aaaa hh)", "Valores numéricos", "Texto"})
        Me.CB_Formato.Location = New System.Drawing.Point(12, 42)
        Me.CB_Formato.Name = "CB_Formato"
        Me.CB_Formato.Size = New System.Drawing.Size(190, 21)
        '
        'BT_Aceptar
        '
        Me.BT_Aceptar.Location = New System.Drawing.Point(216, 40)
        Me.BT_Aceptar.Name = "BT_Aceptar"
        Me.BT_Aceptar.Size = New System.Drawing.Size(96, 23)
        Me.BT_Aceptar.Text = "Aceptar"
        '
        'FormatoFecha
        '
        Me.AcceptButton = Me.BT_Aceptar
        Me.ClientSize = New System.Drawing.Size(324, 75)
        Me.Controls.Add(Me.BT_Aceptar)
        Me.Controls.Add(Me.CB_Formato)
        Me.Controls.Add(Me.LB_Formato)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormatoFecha"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Formato de fecha"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LB_Formato As System.Windows.Forms.Label
    Friend WithEvents CB_Formato As System.Windows.Forms.ComboBox
    Friend WithEvents BT_Aceptar As System.Windows.Forms.Button
End Class
