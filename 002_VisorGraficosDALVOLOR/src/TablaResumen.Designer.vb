<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TablaResumen
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TablaResumen))
        Me.DG_Tabla = New System.Windows.Forms.DataGridView()
        Me.CB_Series = New System.Windows.Forms.ComboBox()
        CType(Me.DG_Tabla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DG_Tabla
        '
        Me.DG_Tabla.AllowUserToAddRows = False
        Me.DG_Tabla.AllowUserToDeleteRows = False
        Me.DG_Tabla.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DG_Tabla.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG_Tabla.Location = New System.Drawing.Point(12, 12)
        Me.DG_Tabla.Name = "DG_Tabla"
        Me.DG_Tabla.Size = New System.Drawing.Size(717, 491)
        Me.DG_Tabla.TabIndex = 0
        '
        'CB_Series
        '
        Me.CB_Series.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CB_Series.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Series.FormattingEnabled = True
        Me.CB_Series.Location = New System.Drawing.Point(735, 12)
        Me.CB_Series.Name = "CB_Series"
        Me.CB_Series.Size = New System.Drawing.Size(169, 21)
        Me.CB_Series.TabIndex = 1
        '
        'TablaResumen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(916, 515)
        Me.Controls.Add(Me.CB_Series)
        Me.Controls.Add(Me.DG_Tabla)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "TablaResumen"
        Me.Text = "TablaResumen"
        CType(Me.DG_Tabla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DG_Tabla As System.Windows.Forms.DataGridView
    Friend WithEvents CB_Series As System.Windows.Forms.ComboBox
End Class
