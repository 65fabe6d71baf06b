<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Ayuda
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
        Me.LB_Titulo = New System.Windows.Forms.Label()
        Me.LB_Version = New System.Windows.Forms.Label()
        Me.BT_Aceptar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LB_Titulo
        '
        Me.LB_Titulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.LB_Titulo.Location = New System.Drawing.Point(12, 12)
        Me.LB_Titulo.Name = "LB_Titulo"
        Me.LB_Titulo.Size = New System.Drawing.Size(260, 24)
        Me.LB_Titulo.Text = "eGraf"
        '
        'LB_Version
        '
        Me.LB_Version.Location = New System.Drawing.Point(12, 44)
        Me.LB_Version.Name = "LB_Version"
        Me.LB_Version.Size = New System.Drawing.Size(260, 18)
        '
        'BT_Aceptar
        '
        Me.BT_Aceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BT_Aceptar.Location = New System.Drawing.Point(176, 72)
        Me.BT_Aceptar.Name = "BT_Aceptar"
        Me.BT_Aceptar.Size = New System.Drawing.Size(96, 23)
        Me.BT_Aceptar.Text = "Aceptar"
        '
        'Form_Ayuda
        '
        Me.AcceptButton = Me.BT_Aceptar
        Me.ClientSize = New System.Drawing.Size(284, 106)
        Me.Controls.Add(Me.BT_Aceptar)
        Me.Controls.Add(Me.LB_Version)
        Me.Controls.Add(Me.LB_Titulo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Ayuda"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Acerca de"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LB_Titulo As System.Windows.Forms.Label
    Friend WithEvents LB_Version As System.Windows.Forms.Label
    Friend WithEvents BT_Aceptar As System.Windows.Forms.Button
End Class
