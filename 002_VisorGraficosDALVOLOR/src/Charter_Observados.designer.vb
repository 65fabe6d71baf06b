<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Charter_Observados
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Charter_Observados))
        Me.GB_Observados = New System.Windows.Forms.GroupBox
        Me.BT_Add = New System.Windows.Forms.Button
        Me.LL_Observados = New System.Windows.Forms.LinkLabel
        Me.LB_S8 = New System.Windows.Forms.Label
        Me.CB_S8 = New System.Windows.Forms.ComboBox
        Me.LB_S7 = New System.Windows.Forms.Label
        Me.CB_S7 = New System.Windows.Forms.ComboBox
        Me.LB_S6 = New System.Windows.Forms.Label
        Me.CB_S6 = New System.Windows.Forms.ComboBox
        Me.LB_S5 = New System.Windows.Forms.Label
        Me.CB_S5 = New System.Windows.Forms.ComboBox
        Me.LB_S4 = New System.Windows.Forms.Label
        Me.CB_S4 = New System.Windows.Forms.ComboBox
        Me.LB_S3 = New System.Windows.Forms.Label
        Me.CB_S3 = New System.Windows.Forms.ComboBox
        Me.LB_S2 = New System.Windows.Forms.Label
        Me.CB_S2 = New System.Windows.Forms.ComboBox
        Me.LB_S1 = New System.Windows.Forms.Label
        Me.CB_S1 = New System.Windows.Forms.ComboBox
        Me.BT_Sustituir = New System.Windows.Forms.Button
        Me.GB_Observados.SuspendLayout()
        Me.SuspendLayout()
        '
        'GB_Observados
        '
        Me.GB_Observados.Controls.Add(Me.BT_Sustituir)
        Me.GB_Observados.Controls.Add(Me.BT_Add)
        Me.GB_Observados.Controls.Add(Me.LL_Observados)
        Me.GB_Observados.Controls.Add(Me.LB_S8)
        Me.GB_Observados.Controls.Add(Me.CB_S8)
        Me.GB_Observados.Controls.Add(Me.LB_S7)
        Me.GB_Observados.Controls.Add(Me.CB_S7)
        Me.GB_Observados.Controls.Add(Me.LB_S6)
        Me.GB_Observados.Controls.Add(Me.CB_S6)
        Me.GB_Observados.Controls.Add(Me.LB_S5)
        Me.GB_Observados.Controls.Add(Me.CB_S5)
        Me.GB_Observados.Controls.Add(Me.LB_S4)
        Me.GB_Observados.Controls.Add(Me.CB_S4)
        Me.GB_Observados.Controls.Add(Me.LB_S3)
        Me.GB_Observados.Controls.Add(Me.CB_S3)
        Me.GB_Observados.Controls.Add(Me.LB_S2)
        Me.GB_Observados.Controls.Add(Me.CB_S2)
        Me.GB_Observados.Controls.Add(Me.LB_S1)
        Me.GB_Observados.Controls.Add(Me.CB_S1)
        Me.GB_Observados.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GB_Observados.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GB_Observados.Location = New System.Drawing.Point(0, 0)
        Me.GB_Observados.Name = "GB_Observados"
        Me.GB_Observados.Size = New System.Drawing.Size(230, 392)
        Me.GB_Observados.TabIndex = 0
        Me.GB_Observados.TabStop = False
        Me.GB_Observados.Text = "Series Observadas"
        '
        'BT_Add
        '
        Me.BT_Add.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BT_Add.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_Add.Image = CType(resources.GetObject("BT_Add.Image"), System.Drawing.Image)
        Me.BT_Add.Location = New System.Drawing.Point(157, 19)
        Me.BT_Add.Name = "BT_Add"
        Me.BT_Add.Size = New System.Drawing.Size(30, 23)
        Me.BT_Add.TabIndex = 60
        Me.BT_Add.UseVisualStyleBackColor = True
        '
        'LL_Observados
        '
        Me.LL_Observados.ActiveLinkColor = System.Drawing.SystemColors.HotTrack
        Me.LL_Observados.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LL_Observados.AutoSize = True
        Me.LL_Observados.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LL_Observados.LinkColor = System.Drawing.SystemColors.HotTrack
        Me.LL_Observados.Location = New System.Drawing.Point(127, 45)
        Me.LL_Observados.Name = "LL_Observados"
        Me.LL_Observados.Size = New System.Drawing.Size(97, 13)
        Me.LL_Observados.TabIndex = 59
        Me.LL_Observados.TabStop = True
        Me.LL_Observados.Text = "¿Cargar Series?"
        '
        'LB_S8
        '
        Me.LB_S8.AutoSize = True
        Me.LB_S8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB_S8.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LB_S8.Location = New System.Drawing.Point(6, 46)
        Me.LB_S8.Name = "LB_S8"
        Me.LB_S8.Size = New System.Drawing.Size(55, 13)
        Me.LB_S8.TabIndex = 58
        Me.LB_S8.Text = "Etiqueta1:"
        Me.LB_S8.Visible = False
        '
        'CB_S8
        '
        Me.CB_S8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_S8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_S8.FormattingEnabled = True
        Me.CB_S8.Location = New System.Drawing.Point(9, 62)
        Me.CB_S8.Name = "CB_S8"
        Me.CB_S8.Size = New System.Drawing.Size(169, 21)
        Me.CB_S8.TabIndex = 57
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
        Me.LB_S7.TabIndex = 56
        Me.LB_S7.Text = "Etiqueta1:"
        Me.LB_S7.Visible = False
        '
        'CB_S7
        '
        Me.CB_S7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_S7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_S7.FormattingEnabled = True
        Me.CB_S7.Location = New System.Drawing.Point(9, 102)
        Me.CB_S7.Name = "CB_S7"
        Me.CB_S7.Size = New System.Drawing.Size(169, 21)
        Me.CB_S7.TabIndex = 55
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
        Me.LB_S6.TabIndex = 54
        Me.LB_S6.Text = "Etiqueta1:"
        Me.LB_S6.Visible = False
        '
        'CB_S6
        '
        Me.CB_S6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_S6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_S6.FormattingEnabled = True
        Me.CB_S6.Location = New System.Drawing.Point(9, 142)
        Me.CB_S6.Name = "CB_S6"
        Me.CB_S6.Size = New System.Drawing.Size(169, 21)
        Me.CB_S6.TabIndex = 53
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
        Me.LB_S5.TabIndex = 52
        Me.LB_S5.Text = "Etiqueta1:"
        Me.LB_S5.Visible = False
        '
        'CB_S5
        '
        Me.CB_S5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_S5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_S5.FormattingEnabled = True
        Me.CB_S5.Location = New System.Drawing.Point(9, 182)
        Me.CB_S5.Name = "CB_S5"
        Me.CB_S5.Size = New System.Drawing.Size(169, 21)
        Me.CB_S5.TabIndex = 51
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
        Me.LB_S4.TabIndex = 50
        Me.LB_S4.Text = "Etiqueta1:"
        Me.LB_S4.Visible = False
        '
        'CB_S4
        '
        Me.CB_S4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_S4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_S4.FormattingEnabled = True
        Me.CB_S4.Location = New System.Drawing.Point(9, 222)
        Me.CB_S4.Name = "CB_S4"
        Me.CB_S4.Size = New System.Drawing.Size(169, 21)
        Me.CB_S4.TabIndex = 49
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
        Me.LB_S3.TabIndex = 48
        Me.LB_S3.Text = "Etiqueta1:"
        Me.LB_S3.Visible = False
        '
        'CB_S3
        '
        Me.CB_S3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_S3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_S3.FormattingEnabled = True
        Me.CB_S3.Location = New System.Drawing.Point(9, 262)
        Me.CB_S3.Name = "CB_S3"
        Me.CB_S3.Size = New System.Drawing.Size(169, 21)
        Me.CB_S3.TabIndex = 47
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
        Me.LB_S2.TabIndex = 46
        Me.LB_S2.Text = "Etiqueta1:"
        Me.LB_S2.Visible = False
        '
        'CB_S2
        '
        Me.CB_S2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_S2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_S2.FormattingEnabled = True
        Me.CB_S2.Location = New System.Drawing.Point(9, 302)
        Me.CB_S2.Name = "CB_S2"
        Me.CB_S2.Size = New System.Drawing.Size(169, 21)
        Me.CB_S2.TabIndex = 45
        Me.CB_S2.Visible = False
        '
        'LB_S1
        '
        Me.LB_S1.AutoSize = True
        Me.LB_S1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB_S1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LB_S1.Location = New System.Drawing.Point(6, 326)
        Me.LB_S1.Name = "LB_S1"
        Me.LB_S1.Size = New System.Drawing.Size(55, 13)
        Me.LB_S1.TabIndex = 43
        Me.LB_S1.Text = "Etiqueta1:"
        Me.LB_S1.Visible = False
        '
        'CB_S1
        '
        Me.CB_S1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_S1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_S1.FormattingEnabled = True
        Me.CB_S1.Location = New System.Drawing.Point(9, 342)
        Me.CB_S1.Name = "CB_S1"
        Me.CB_S1.Size = New System.Drawing.Size(169, 21)
        Me.CB_S1.TabIndex = 42
        Me.CB_S1.Visible = False
        '
        'BT_Sustituir
        '
        Me.BT_Sustituir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BT_Sustituir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_Sustituir.Image = CType(resources.GetObject("BT_Sustituir.Image"), System.Drawing.Image)
        Me.BT_Sustituir.Location = New System.Drawing.Point(193, 19)
        Me.BT_Sustituir.Name = "BT_Sustituir"
        Me.BT_Sustituir.Size = New System.Drawing.Size(31, 23)
        Me.BT_Sustituir.TabIndex = 61
        Me.BT_Sustituir.UseVisualStyleBackColor = True
        '
        'Charter_Observados
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GB_Observados)
        Me.Name = "Charter_Observados"
        Me.Size = New System.Drawing.Size(230, 392)
        Me.GB_Observados.ResumeLayout(False)
        Me.GB_Observados.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GB_Observados As System.Windows.Forms.GroupBox
    Friend WithEvents LB_S8 As System.Windows.Forms.Label
    Friend WithEvents CB_S8 As System.Windows.Forms.ComboBox
    Friend WithEvents LB_S7 As System.Windows.Forms.Label
    Friend WithEvents CB_S7 As System.Windows.Forms.ComboBox
    Friend WithEvents LB_S6 As System.Windows.Forms.Label
    Friend WithEvents CB_S6 As System.Windows.Forms.ComboBox
    Friend WithEvents LB_S5 As System.Windows.Forms.Label
    Friend WithEvents CB_S5 As System.Windows.Forms.ComboBox
    Friend WithEvents LB_S4 As System.Windows.Forms.Label
    Friend WithEvents CB_S4 As System.Windows.Forms.ComboBox
    Friend WithEvents LB_S3 As System.Windows.Forms.Label
    Friend WithEvents CB_S3 As System.Windows.Forms.ComboBox
    Friend WithEvents LB_S2 As System.Windows.Forms.Label
    Friend WithEvents CB_S2 As System.Windows.Forms.ComboBox
    Friend WithEvents LB_S1 As System.Windows.Forms.Label
    Friend WithEvents CB_S1 As System.Windows.Forms.ComboBox
    Friend WithEvents LL_Observados As System.Windows.Forms.LinkLabel
    Friend WithEvents BT_Add As System.Windows.Forms.Button
    Friend WithEvents BT_Sustituir As System.Windows.Forms.Button

End Class
