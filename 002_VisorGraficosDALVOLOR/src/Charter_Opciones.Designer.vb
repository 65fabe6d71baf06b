Imports System.Windows.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Charter_Opciones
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Charter_Opciones))
        Me.GB_Options = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.TB_max = New System.Windows.Forms.TextBox
        Me.TB_Min = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.CB_NoNegativos = New System.Windows.Forms.CheckBox
        Me.TB_Valor = New System.Windows.Forms.TextBox
        Me.CB_Valores999 = New System.Windows.Forms.CheckBox
        Me.CB_Ordenadas2 = New System.Windows.Forms.CheckBox
        Me.CB_Ordenadas1 = New System.Windows.Forms.CheckBox
        Me.CB_Abcisas = New System.Windows.Forms.CheckBox
        Me.CBox_OcultarLeyenda = New System.Windows.Forms.CheckBox
        Me.CkB_Fondo = New System.Windows.Forms.CheckBox
        Me.BT_Titulo = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.BT_Extend = New System.Windows.Forms.Button
        Me.TB_Titulo = New System.Windows.Forms.TextBox
        Me.BT_ZoomOut = New System.Windows.Forms.Button
        Me.BT_Limpiar = New System.Windows.Forms.Button
        Me.BT_ZoomIn = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TB_Y = New System.Windows.Forms.TextBox
        Me.TB_X = New System.Windows.Forms.TextBox
        Me.GB_Options.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GB_Options
        '
        Me.GB_Options.Controls.Add(Me.GroupBox1)
        Me.GB_Options.Controls.Add(Me.CB_Ordenadas2)
        Me.GB_Options.Controls.Add(Me.CB_Ordenadas1)
        Me.GB_Options.Controls.Add(Me.CB_Abcisas)
        Me.GB_Options.Controls.Add(Me.CBox_OcultarLeyenda)
        Me.GB_Options.Controls.Add(Me.CkB_Fondo)
        Me.GB_Options.Controls.Add(Me.BT_Titulo)
        Me.GB_Options.Controls.Add(Me.Label3)
        Me.GB_Options.Controls.Add(Me.BT_Extend)
        Me.GB_Options.Controls.Add(Me.TB_Titulo)
        Me.GB_Options.Controls.Add(Me.BT_ZoomOut)
        Me.GB_Options.Controls.Add(Me.BT_Limpiar)
        Me.GB_Options.Controls.Add(Me.BT_ZoomIn)
        Me.GB_Options.Controls.Add(Me.Label2)
        Me.GB_Options.Controls.Add(Me.Label1)
        Me.GB_Options.Controls.Add(Me.TB_Y)
        Me.GB_Options.Controls.Add(Me.TB_X)
        Me.GB_Options.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GB_Options.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GB_Options.Location = New System.Drawing.Point(0, 0)
        Me.GB_Options.Name = "GB_Options"
        Me.GB_Options.Size = New System.Drawing.Size(297, 535)
        Me.GB_Options.TabIndex = 0
        Me.GB_Options.TabStop = False
        Me.GB_Options.Text = "Opciones del Gráfico"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.TB_max)
        Me.GroupBox1.Controls.Add(Me.TB_Min)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.CB_NoNegativos)
        Me.GroupBox1.Controls.Add(Me.TB_Valor)
        Me.GroupBox1.Controls.Add(Me.CB_Valores999)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 326)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(285, 99)
        Me.GroupBox1.TabIndex = 22
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Ejes de ordenadas (Y)"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(132, 22)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(47, 23)
        Me.Button1.TabIndex = 23
        Me.Button1.Text = "Aplicar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TB_max
        '
        Me.TB_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_max.Location = New System.Drawing.Point(79, 32)
        Me.TB_max.Name = "TB_max"
        Me.TB_max.Size = New System.Drawing.Size(47, 20)
        Me.TB_max.TabIndex = 26
        '
        'TB_Min
        '
        Me.TB_Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Min.Location = New System.Drawing.Point(79, 13)
        Me.TB_Min.Name = "TB_Min"
        Me.TB_Min.Size = New System.Drawing.Size(47, 20)
        Me.TB_Min.TabIndex = 25
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(4, 35)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 13)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Valor máximo:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(4, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 13)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Valor mínimo:"
        '
        'CB_NoNegativos
        '
        Me.CB_NoNegativos.AutoSize = True
        Me.CB_NoNegativos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_NoNegativos.Location = New System.Drawing.Point(4, 56)
        Me.CB_NoNegativos.Name = "CB_NoNegativos"
        Me.CB_NoNegativos.Size = New System.Drawing.Size(163, 17)
        Me.CB_NoNegativos.TabIndex = 19
        Me.CB_NoNegativos.Text = "No mostrar valores negativos"
        Me.CB_NoNegativos.UseVisualStyleBackColor = True
        '
        'TB_Valor
        '
        Me.TB_Valor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Valor.Location = New System.Drawing.Point(133, 73)
        Me.TB_Valor.Name = "TB_Valor"
        Me.TB_Valor.Size = New System.Drawing.Size(47, 20)
        Me.TB_Valor.TabIndex = 21
        Me.TB_Valor.Text = "-999"
        '
        'CB_Valores999
        '
        Me.CB_Valores999.AutoSize = True
        Me.CB_Valores999.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Valores999.Location = New System.Drawing.Point(4, 76)
        Me.CB_Valores999.Name = "CB_Valores999"
        Me.CB_Valores999.Size = New System.Drawing.Size(135, 17)
        Me.CB_Valores999.TabIndex = 20
        Me.CB_Valores999.Text = "No mostrar el valor de: "
        Me.CB_Valores999.UseVisualStyleBackColor = True
        '
        'CB_Ordenadas2
        '
        Me.CB_Ordenadas2.AutoSize = True
        Me.CB_Ordenadas2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Ordenadas2.Location = New System.Drawing.Point(10, 234)
        Me.CB_Ordenadas2.Name = "CB_Ordenadas2"
        Me.CB_Ordenadas2.Size = New System.Drawing.Size(200, 17)
        Me.CB_Ordenadas2.TabIndex = 18
        Me.CB_Ordenadas2.Text = "Ocultar Grid Ordenadas (Secundario)"
        Me.CB_Ordenadas2.UseVisualStyleBackColor = True
        '
        'CB_Ordenadas1
        '
        Me.CB_Ordenadas1.AutoSize = True
        Me.CB_Ordenadas1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Ordenadas1.Location = New System.Drawing.Point(10, 211)
        Me.CB_Ordenadas1.Name = "CB_Ordenadas1"
        Me.CB_Ordenadas1.Size = New System.Drawing.Size(186, 17)
        Me.CB_Ordenadas1.TabIndex = 17
        Me.CB_Ordenadas1.Text = "Ocultar Grid Ordenadas (Principal)"
        Me.CB_Ordenadas1.UseVisualStyleBackColor = True
        '
        'CB_Abcisas
        '
        Me.CB_Abcisas.AutoSize = True
        Me.CB_Abcisas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Abcisas.Location = New System.Drawing.Point(10, 188)
        Me.CB_Abcisas.Name = "CB_Abcisas"
        Me.CB_Abcisas.Size = New System.Drawing.Size(122, 17)
        Me.CB_Abcisas.TabIndex = 16
        Me.CB_Abcisas.Text = "Ocultar Grid Abcisas"
        Me.CB_Abcisas.UseVisualStyleBackColor = True
        '
        'CBox_OcultarLeyenda
        '
        Me.CBox_OcultarLeyenda.AutoSize = True
        Me.CBox_OcultarLeyenda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBox_OcultarLeyenda.Location = New System.Drawing.Point(10, 292)
        Me.CBox_OcultarLeyenda.Name = "CBox_OcultarLeyenda"
        Me.CBox_OcultarLeyenda.Size = New System.Drawing.Size(104, 17)
        Me.CBox_OcultarLeyenda.TabIndex = 9
        Me.CBox_OcultarLeyenda.Text = "Ocultar Leyenda"
        Me.CBox_OcultarLeyenda.UseVisualStyleBackColor = True
        '
        'CkB_Fondo
        '
        Me.CkB_Fondo.AutoSize = True
        Me.CkB_Fondo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkB_Fondo.Location = New System.Drawing.Point(10, 269)
        Me.CkB_Fondo.Name = "CkB_Fondo"
        Me.CkB_Fondo.Size = New System.Drawing.Size(122, 17)
        Me.CkB_Fondo.TabIndex = 8
        Me.CkB_Fondo.Text = "Fondo Transparente"
        Me.CkB_Fondo.UseVisualStyleBackColor = True
        '
        'BT_Titulo
        '
        Me.BT_Titulo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BT_Titulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_Titulo.Location = New System.Drawing.Point(194, 146)
        Me.BT_Titulo.Name = "BT_Titulo"
        Me.BT_Titulo.Size = New System.Drawing.Size(97, 23)
        Me.BT_Titulo.TabIndex = 3
        Me.BT_Titulo.Text = "Guardar Títulos"
        Me.BT_Titulo.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label3.Location = New System.Drawing.Point(10, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Título del Gráfico:"
        '
        'BT_Extend
        '
        Me.BT_Extend.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BT_Extend.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BT_Extend.BackgroundImage = CType(resources.GetObject("BT_Extend.BackgroundImage"), System.Drawing.Image)
        Me.BT_Extend.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BT_Extend.Location = New System.Drawing.Point(250, 269)
        Me.BT_Extend.Name = "BT_Extend"
        Me.BT_Extend.Size = New System.Drawing.Size(41, 40)
        Me.BT_Extend.TabIndex = 12
        Me.BT_Extend.UseVisualStyleBackColor = False
        '
        'TB_Titulo
        '
        Me.TB_Titulo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TB_Titulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Titulo.Location = New System.Drawing.Point(10, 42)
        Me.TB_Titulo.Name = "TB_Titulo"
        Me.TB_Titulo.Size = New System.Drawing.Size(281, 20)
        Me.TB_Titulo.TabIndex = 2
        '
        'BT_ZoomOut
        '
        Me.BT_ZoomOut.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BT_ZoomOut.BackgroundImage = CType(resources.GetObject("BT_ZoomOut.BackgroundImage"), System.Drawing.Image)
        Me.BT_ZoomOut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BT_ZoomOut.Location = New System.Drawing.Point(61, 478)
        Me.BT_ZoomOut.Name = "BT_ZoomOut"
        Me.BT_ZoomOut.Size = New System.Drawing.Size(41, 40)
        Me.BT_ZoomOut.TabIndex = 11
        Me.BT_ZoomOut.UseVisualStyleBackColor = False
        Me.BT_ZoomOut.Visible = False
        '
        'BT_Limpiar
        '
        Me.BT_Limpiar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_Limpiar.Location = New System.Drawing.Point(10, 431)
        Me.BT_Limpiar.Name = "BT_Limpiar"
        Me.BT_Limpiar.Size = New System.Drawing.Size(92, 23)
        Me.BT_Limpiar.TabIndex = 1
        Me.BT_Limpiar.Text = "Limpiar Gráfico"
        Me.BT_Limpiar.UseVisualStyleBackColor = True
        '
        'BT_ZoomIn
        '
        Me.BT_ZoomIn.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BT_ZoomIn.BackgroundImage = CType(resources.GetObject("BT_ZoomIn.BackgroundImage"), System.Drawing.Image)
        Me.BT_ZoomIn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BT_ZoomIn.Location = New System.Drawing.Point(13, 478)
        Me.BT_ZoomIn.Name = "BT_ZoomIn"
        Me.BT_ZoomIn.Size = New System.Drawing.Size(41, 40)
        Me.BT_ZoomIn.TabIndex = 10
        Me.BT_ZoomIn.UseVisualStyleBackColor = False
        Me.BT_ZoomIn.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label2.Location = New System.Drawing.Point(10, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Título Eje Y:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label1.Location = New System.Drawing.Point(10, 65)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Título Eje X:"
        '
        'TB_Y
        '
        Me.TB_Y.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TB_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Y.Location = New System.Drawing.Point(10, 120)
        Me.TB_Y.Name = "TB_Y"
        Me.TB_Y.Size = New System.Drawing.Size(281, 20)
        Me.TB_Y.TabIndex = 6
        '
        'TB_X
        '
        Me.TB_X.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TB_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_X.Location = New System.Drawing.Point(10, 81)
        Me.TB_X.Name = "TB_X"
        Me.TB_X.Size = New System.Drawing.Size(281, 20)
        Me.TB_X.TabIndex = 4
        '
        'Charter_Opciones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GB_Options)
        Me.Name = "Charter_Opciones"
        Me.Size = New System.Drawing.Size(297, 535)
        Me.GB_Options.ResumeLayout(False)
        Me.GB_Options.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GB_Options As System.Windows.Forms.GroupBox
    Friend WithEvents CkB_Fondo As System.Windows.Forms.CheckBox
    Friend WithEvents BT_Titulo As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents BT_Extend As System.Windows.Forms.Button
    Friend WithEvents TB_Titulo As System.Windows.Forms.TextBox
    Friend WithEvents BT_ZoomOut As System.Windows.Forms.Button
    Friend WithEvents BT_Limpiar As System.Windows.Forms.Button
    Friend WithEvents BT_ZoomIn As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TB_Y As System.Windows.Forms.TextBox
    Friend WithEvents TB_X As System.Windows.Forms.TextBox
    Friend WithEvents CBox_OcultarLeyenda As System.Windows.Forms.CheckBox
    Friend WithEvents CB_Ordenadas2 As System.Windows.Forms.CheckBox
    Friend WithEvents CB_Ordenadas1 As System.Windows.Forms.CheckBox
    Friend WithEvents CB_Abcisas As System.Windows.Forms.CheckBox
    Friend WithEvents CB_NoNegativos As System.Windows.Forms.CheckBox
    Friend WithEvents TB_Valor As System.Windows.Forms.TextBox
    Friend WithEvents CB_Valores999 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TB_max As System.Windows.Forms.TextBox
    Friend WithEvents TB_Min As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label


End Class
