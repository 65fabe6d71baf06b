<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Charter_Add
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Charter_Add))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BT_Sustituir = New System.Windows.Forms.Button()
        Me.LB_S8 = New System.Windows.Forms.Label()
        Me.CB_S8 = New System.Windows.Forms.ComboBox()
        Me.LB_S7 = New System.Windows.Forms.Label()
        Me.CB_S7 = New System.Windows.Forms.ComboBox()
        Me.LB_S6 = New System.Windows.Forms.Label()
        Me.CB_S6 = New System.Windows.Forms.ComboBox()
        Me.LB_S5 = New System.Windows.Forms.Label()
        Me.CB_S5 = New System.Windows.Forms.ComboBox()
        Me.LB_S4 = New System.Windows.Forms.Label()
        Me.CB_S4 = New System.Windows.Forms.ComboBox()
        Me.LB_S3 = New System.Windows.Forms.Label()
        Me.CB_S3 = New System.Windows.Forms.ComboBox()
        Me.LB_S2 = New System.Windows.Forms.Label()
        Me.CB_S2 = New System.Windows.Forms.ComboBox()
        Me.BT_Anyadir = New System.Windows.Forms.Button()
        Me.LB_S1 = New System.Windows.Forms.Label()
        Me.CB_S1 = New System.Windows.Forms.ComboBox()
        Me.CB_SR_Meses = New System.Windows.Forms.ComboBox()
        Me.CB_SR_Mensual = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.BT_Sustituir)
        Me.GroupBox1.Controls.Add(Me.LB_S8)
        Me.GroupBox1.Controls.Add(Me.CB_S8)
        Me.GroupBox1.Controls.Add(Me.LB_S7)
        Me.GroupBox1.Controls.Add(Me.CB_S7)
        Me.GroupBox1.Controls.Add(Me.LB_S6)
        Me.GroupBox1.Controls.Add(Me.CB_S6)
        Me.GroupBox1.Controls.Add(Me.LB_S5)
        Me.GroupBox1.Controls.Add(Me.CB_S5)
        Me.GroupBox1.Controls.Add(Me.LB_S4)
        Me.GroupBox1.Controls.Add(Me.CB_S4)
        Me.GroupBox1.Controls.Add(Me.LB_S3)
        Me.GroupBox1.Controls.Add(Me.CB_S3)
        Me.GroupBox1.Controls.Add(Me.LB_S2)
        Me.GroupBox1.Controls.Add(Me.CB_S2)
        Me.GroupBox1.Controls.Add(Me.BT_Anyadir)
        Me.GroupBox1.Controls.Add(Me.LB_S1)
        Me.GroupBox1.Controls.Add(Me.CB_S1)
        Me.GroupBox1.Controls.Add(Me.CB_SR_Meses)
        Me.GroupBox1.Controls.Add(Me.CB_SR_Mensual)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(263, 495)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Agregar Series:"
        '
        'BT_Sustituir
        '
        Me.BT_Sustituir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BT_Sustituir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_Sustituir.Image = CType(resources.GetObject("BT_Sustituir.Image"), System.Drawing.Image)
        Me.BT_Sustituir.Location = New System.Drawing.Point(226, 19)
        Me.BT_Sustituir.Name = "BT_Sustituir"
        Me.BT_Sustituir.Size = New System.Drawing.Size(31, 23)
        Me.BT_Sustituir.TabIndex = 42
        Me.BT_Sustituir.UseVisualStyleBackColor = True
        '
        'LB_S8
        '
        Me.LB_S8.AutoSize = True
        Me.LB_S8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB_S8.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LB_S8.Location = New System.Drawing.Point(6, 46)
        Me.LB_S8.Name = "LB_S8"
        Me.LB_S8.Size = New System.Drawing.Size(55, 13)
        Me.LB_S8.TabIndex = 41
        Me.LB_S8.Text = "Etiqueta1:"
        Me.LB_S8.Visible = False
        '
        'CB_S8
        '
        Me.CB_S8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CB_S8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_S8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_S8.FormattingEnabled = True
        Me.CB_S8.Location = New System.Drawing.Point(9, 62)
        Me.CB_S8.Name = "CB_S8"
        Me.CB_S8.Size = New System.Drawing.Size(169, 21)
        Me.CB_S8.TabIndex = 40
        Me.CB_S8.Visible = False
        '
        'LB_S7
        '
        Me.LB_S7.AutoSize = True
        Me.LB_S7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB_S7.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LB_S7.Location = New System.Drawing.Point(6, 86)
        Me.LB_S7.Name = "LB_S7"
        Me.LB_S7.Size = New System.Drawing.Size(55, 13)
        Me.LB_S7.TabIndex = 39
        Me.LB_S7.Text = "Etiqueta1:"
        Me.LB_S7.Visible = False
        '
        'CB_S7
        '
        Me.CB_S7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CB_S7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_S7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_S7.FormattingEnabled = True
        Me.CB_S7.Location = New System.Drawing.Point(9, 102)
        Me.CB_S7.Name = "CB_S7"
        Me.CB_S7.Size = New System.Drawing.Size(169, 21)
        Me.CB_S7.TabIndex = 38
        Me.CB_S7.Visible = False
        '
        'LB_S6
        '
        Me.LB_S6.AutoSize = True
        Me.LB_S6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB_S6.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LB_S6.Location = New System.Drawing.Point(6, 126)
        Me.LB_S6.Name = "LB_S6"
        Me.LB_S6.Size = New System.Drawing.Size(55, 13)
        Me.LB_S6.TabIndex = 37
        Me.LB_S6.Text = "Etiqueta1:"
        Me.LB_S6.Visible = False
        '
        'CB_S6
        '
        Me.CB_S6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CB_S6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_S6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_S6.FormattingEnabled = True
        Me.CB_S6.Location = New System.Drawing.Point(9, 142)
        Me.CB_S6.Name = "CB_S6"
        Me.CB_S6.Size = New System.Drawing.Size(169, 21)
        Me.CB_S6.TabIndex = 36
        Me.CB_S6.Visible = False
        '
        'LB_S5
        '
        Me.LB_S5.AutoSize = True
        Me.LB_S5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB_S5.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LB_S5.Location = New System.Drawing.Point(6, 166)
        Me.LB_S5.Name = "LB_S5"
        Me.LB_S5.Size = New System.Drawing.Size(55, 13)
        Me.LB_S5.TabIndex = 35
        Me.LB_S5.Text = "Etiqueta1:"
        Me.LB_S5.Visible = False
        '
        'CB_S5
        '
        Me.CB_S5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CB_S5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_S5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_S5.FormattingEnabled = True
        Me.CB_S5.Location = New System.Drawing.Point(9, 182)
        Me.CB_S5.Name = "CB_S5"
        Me.CB_S5.Size = New System.Drawing.Size(169, 21)
        Me.CB_S5.TabIndex = 34
        Me.CB_S5.Visible = False
        '
        'LB_S4
        '
        Me.LB_S4.AutoSize = True
        Me.LB_S4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB_S4.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LB_S4.Location = New System.Drawing.Point(6, 206)
        Me.LB_S4.Name = "LB_S4"
        Me.LB_S4.Size = New System.Drawing.Size(55, 13)
        Me.LB_S4.TabIndex = 33
        Me.LB_S4.Text = "Etiqueta1:"
        Me.LB_S4.Visible = False
        '
        'CB_S4
        '
        Me.CB_S4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CB_S4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_S4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_S4.FormattingEnabled = True
        Me.CB_S4.Location = New System.Drawing.Point(9, 222)
        Me.CB_S4.Name = "CB_S4"
        Me.CB_S4.Size = New System.Drawing.Size(169, 21)
        Me.CB_S4.TabIndex = 32
        Me.CB_S4.Visible = False
        '
        'LB_S3
        '
        Me.LB_S3.AutoSize = True
        Me.LB_S3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB_S3.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LB_S3.Location = New System.Drawing.Point(6, 246)
        Me.LB_S3.Name = "LB_S3"
        Me.LB_S3.Size = New System.Drawing.Size(55, 13)
        Me.LB_S3.TabIndex = 31
        Me.LB_S3.Text = "Etiqueta1:"
        Me.LB_S3.Visible = False
        '
        'CB_S3
        '
        Me.CB_S3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CB_S3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_S3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_S3.FormattingEnabled = True
        Me.CB_S3.Location = New System.Drawing.Point(9, 262)
        Me.CB_S3.Name = "CB_S3"
        Me.CB_S3.Size = New System.Drawing.Size(169, 21)
        Me.CB_S3.TabIndex = 30
        Me.CB_S3.Visible = False
        '
        'LB_S2
        '
        Me.LB_S2.AutoSize = True
        Me.LB_S2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB_S2.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LB_S2.Location = New System.Drawing.Point(6, 286)
        Me.LB_S2.Name = "LB_S2"
        Me.LB_S2.Size = New System.Drawing.Size(55, 13)
        Me.LB_S2.TabIndex = 29
        Me.LB_S2.Text = "Etiqueta1:"
        Me.LB_S2.Visible = False
        '
        'CB_S2
        '
        Me.CB_S2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CB_S2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_S2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_S2.FormattingEnabled = True
        Me.CB_S2.Location = New System.Drawing.Point(9, 302)
        Me.CB_S2.Name = "CB_S2"
        Me.CB_S2.Size = New System.Drawing.Size(169, 21)
        Me.CB_S2.TabIndex = 28
        Me.CB_S2.Visible = False
        '
        'BT_Anyadir
        '
        Me.BT_Anyadir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BT_Anyadir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_Anyadir.Image = CType(resources.GetObject("BT_Anyadir.Image"), System.Drawing.Image)
        Me.BT_Anyadir.Location = New System.Drawing.Point(190, 19)
        Me.BT_Anyadir.Name = "BT_Anyadir"
        Me.BT_Anyadir.Size = New System.Drawing.Size(30, 23)
        Me.BT_Anyadir.TabIndex = 27
        Me.BT_Anyadir.UseVisualStyleBackColor = True
        '
        'LB_S1
        '
        Me.LB_S1.AutoSize = True
        Me.LB_S1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB_S1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LB_S1.Location = New System.Drawing.Point(6, 326)
        Me.LB_S1.Name = "LB_S1"
        Me.LB_S1.Size = New System.Drawing.Size(55, 13)
        Me.LB_S1.TabIndex = 26
        Me.LB_S1.Text = "Etiqueta1:"
        Me.LB_S1.Visible = False
        '
        'CB_S1
        '
        Me.CB_S1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CB_S1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_S1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_S1.FormattingEnabled = True
        Me.CB_S1.Location = New System.Drawing.Point(9, 342)
        Me.CB_S1.Name = "CB_S1"
        Me.CB_S1.Size = New System.Drawing.Size(169, 21)
        Me.CB_S1.TabIndex = 25
        Me.CB_S1.Visible = False
        '
        'CB_SR_Meses
        '
        Me.CB_SR_Meses.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CB_SR_Meses.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_SR_Meses.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_SR_Meses.FormattingEnabled = True
        Me.CB_SR_Meses.Location = New System.Drawing.Point(9, 182)
        Me.CB_SR_Meses.Name = "CB_SR_Meses"
        Me.CB_SR_Meses.Size = New System.Drawing.Size(169, 21)
        Me.CB_SR_Meses.TabIndex = 20
        Me.CB_SR_Meses.Visible = False
        '
        'CB_SR_Mensual
        '
        Me.CB_SR_Mensual.AutoSize = True
        Me.CB_SR_Mensual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_SR_Mensual.Location = New System.Drawing.Point(9, 166)
        Me.CB_SR_Mensual.Name = "CB_SR_Mensual"
        Me.CB_SR_Mensual.Size = New System.Drawing.Size(117, 17)
        Me.CB_SR_Mensual.TabIndex = 19
        Me.CB_SR_Mensual.Text = "Trabajar con 1 mes"
        Me.CB_SR_Mensual.UseVisualStyleBackColor = True
        Me.CB_SR_Mensual.Visible = False
        '
        'Charter_Add
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "Charter_Add"
        Me.Size = New System.Drawing.Size(263, 495)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LB_S1 As System.Windows.Forms.Label
    Friend WithEvents CB_S1 As System.Windows.Forms.ComboBox
    Friend WithEvents BT_Anyadir As System.Windows.Forms.Button
    Friend WithEvents LB_S4 As System.Windows.Forms.Label
    Friend WithEvents CB_S4 As System.Windows.Forms.ComboBox
    Friend WithEvents LB_S3 As System.Windows.Forms.Label
    Friend WithEvents CB_S3 As System.Windows.Forms.ComboBox
    Friend WithEvents LB_S2 As System.Windows.Forms.Label
    Friend WithEvents CB_S2 As System.Windows.Forms.ComboBox
    Friend WithEvents LB_S8 As System.Windows.Forms.Label
    Friend WithEvents CB_S8 As System.Windows.Forms.ComboBox
    Friend WithEvents LB_S7 As System.Windows.Forms.Label
    Friend WithEvents CB_S7 As System.Windows.Forms.ComboBox
    Friend WithEvents LB_S6 As System.Windows.Forms.Label
    Friend WithEvents CB_S6 As System.Windows.Forms.ComboBox
    Friend WithEvents LB_S5 As System.Windows.Forms.Label
    Friend WithEvents CB_S5 As System.Windows.Forms.ComboBox
    Friend WithEvents CB_SR_Meses As System.Windows.Forms.ComboBox
    Friend WithEvents CB_SR_Mensual As System.Windows.Forms.CheckBox
    Friend WithEvents BT_Sustituir As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
