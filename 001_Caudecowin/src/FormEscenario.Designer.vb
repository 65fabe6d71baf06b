<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEscenario
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormEscenario))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CB_Escenario = New System.Windows.Forms.ComboBox()
        Me.BT_Aceptar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 13)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Elige el Escenario:"
        '
        'CB_Escenario
        '
        Me.CB_Escenario.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Escenario.FormattingEnabled = True
        Me.CB_Escenario.Location = New System.Drawing.Point(13, 26)
        Me.CB_Escenario.Name = "CB_Escenario"
        Me.CB_Escenario.Size = New System.Drawing.Size(157, 21)
        Me.CB_Escenario.TabIndex = 25
        '
        'BT_Aceptar
        '
        Me.BT_Aceptar.Location = New System.Drawing.Point(176, 24)
        Me.BT_Aceptar.Name = "BT_Aceptar"
        Me.BT_Aceptar.Size = New System.Drawing.Size(96, 23)
        Me.BT_Aceptar.TabIndex = 26
        Me.BT_Aceptar.Text = "Aceptar"
        Me.BT_Aceptar.UseVisualStyleBackColor = True
        '
        'FormEscenario
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(280, 55)
        Me.Controls.Add(Me.BT_Aceptar)
        Me.Controls.Add(Me.CB_Escenario)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormEscenario"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Escenario"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CB_Escenario As System.Windows.Forms.ComboBox
    Friend WithEvents BT_Aceptar As System.Windows.Forms.Button
End Class
