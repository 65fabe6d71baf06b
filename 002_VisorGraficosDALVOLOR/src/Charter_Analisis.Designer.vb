<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Charter_Analisis
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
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
        Me.GB_Analisis = New System.Windows.Forms.GroupBox()
        Me.BT_Tabla = New System.Windows.Forms.Button()
        Me.GB_Gescal = New System.Windows.Forms.GroupBox()
        Me.BT_GenerarGD = New System.Windows.Forms.Button()
        Me.BT_Mostrar = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CB_Agrupac = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CB_Fechas = New System.Windows.Forms.ComboBox()
        Me.GB_Analisis.SuspendLayout()
        Me.GB_Gescal.SuspendLayout()
        Me.SuspendLayout()
        '
        'GB_Analisis
        '
        Me.GB_Analisis.Controls.Add(Me.BT_Tabla)
        Me.GB_Analisis.Controls.Add(Me.GB_Gescal)
        Me.GB_Analisis.Controls.Add(Me.BT_Mostrar)
        Me.GB_Analisis.Controls.Add(Me.Label4)
        Me.GB_Analisis.Controls.Add(Me.CB_Agrupac)
        Me.GB_Analisis.Controls.Add(Me.Label5)
        Me.GB_Analisis.Controls.Add(Me.CB_Fechas)
        Me.GB_Analisis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GB_Analisis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GB_Analisis.Location = New System.Drawing.Point(0, 0)
        Me.GB_Analisis.Name = "GB_Analisis"
        Me.GB_Analisis.Size = New System.Drawing.Size(227, 258)
        Me.GB_Analisis.TabIndex = 0
        Me.GB_Analisis.TabStop = False
        Me.GB_Analisis.Text = "Análisis"
        '
        'BT_Tabla
        '
        Me.BT_Tabla.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BT_Tabla.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_Tabla.Location = New System.Drawing.Point(102, 127)
        Me.BT_Tabla.Name = "BT_Tabla"
        Me.BT_Tabla.Size = New System.Drawing.Size(113, 23)
        Me.BT_Tabla.TabIndex = 49
        Me.BT_Tabla.Text = "Ver Tabla Resumen"
        Me.BT_Tabla.UseVisualStyleBackColor = True
        '
        'GB_Gescal
        '
        Me.GB_Gescal.Controls.Add(Me.BT_GenerarGD)
        Me.GB_Gescal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GB_Gescal.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.GB_Gescal.Location = New System.Drawing.Point(9, 156)
        Me.GB_Gescal.Name = "GB_Gescal"
        Me.GB_Gescal.Size = New System.Drawing.Size(206, 51)
        Me.GB_Gescal.TabIndex = 48
        Me.GB_Gescal.TabStop = False
        Me.GB_Gescal.Text = "GESCAL"
        Me.GB_Gescal.Visible = False
        '
        'BT_GenerarGD
        '
        Me.BT_GenerarGD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_GenerarGD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BT_GenerarGD.Location = New System.Drawing.Point(53, 19)
        Me.BT_GenerarGD.Name = "BT_GenerarGD"
        Me.BT_GenerarGD.Size = New System.Drawing.Size(147, 23)
        Me.BT_GenerarGD.TabIndex = 0
        Me.BT_GenerarGD.Text = "Generar Gráfico Dinámico"
        Me.BT_GenerarGD.UseVisualStyleBackColor = True
        '
        'BT_Mostrar
        '
        Me.BT_Mostrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BT_Mostrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_Mostrar.Location = New System.Drawing.Point(102, 98)
        Me.BT_Mostrar.Name = "BT_Mostrar"
        Me.BT_Mostrar.Size = New System.Drawing.Size(113, 23)
        Me.BT_Mostrar.TabIndex = 47
        Me.BT_Mostrar.Text = "Actualizar Gráfico"
        Me.BT_Mostrar.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label4.Location = New System.Drawing.Point(6, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 46
        Me.Label4.Text = "Operación:"
        '
        'CB_Agrupac
        '
        Me.CB_Agrupac.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Agrupac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Agrupac.FormattingEnabled = True
        Me.CB_Agrupac.Items.AddRange(New Object() {"Acumulación", "Promedio"})
        Me.CB_Agrupac.Location = New System.Drawing.Point(77, 61)
        Me.CB_Agrupac.Name = "CB_Agrupac"
        Me.CB_Agrupac.Size = New System.Drawing.Size(138, 21)
        Me.CB_Agrupac.TabIndex = 45
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label5.Location = New System.Drawing.Point(6, 38)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(63, 13)
        Me.Label5.TabIndex = 44
        Me.Label5.Text = "Mostrar por:"
        '
        'CB_Fechas
        '
        Me.CB_Fechas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Fechas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Fechas.FormattingEnabled = True
        Me.CB_Fechas.Location = New System.Drawing.Point(77, 35)
        Me.CB_Fechas.Name = "CB_Fechas"
        Me.CB_Fechas.Size = New System.Drawing.Size(138, 21)
        Me.CB_Fechas.TabIndex = 43
        '
        'Charter_Analisis
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GB_Analisis)
        Me.Name = "Charter_Analisis"
        Me.Size = New System.Drawing.Size(227, 258)
        Me.GB_Analisis.ResumeLayout(False)
        Me.GB_Analisis.PerformLayout()
        Me.GB_Gescal.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GB_Analisis As System.Windows.Forms.GroupBox
    Friend WithEvents BT_Mostrar As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CB_Agrupac As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CB_Fechas As System.Windows.Forms.ComboBox
    Friend WithEvents GB_Gescal As System.Windows.Forms.GroupBox
    Friend WithEvents BT_GenerarGD As System.Windows.Forms.Button
    Friend WithEvents BT_Tabla As System.Windows.Forms.Button

End Class
