<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Tools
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Tools))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.TB_NMax = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.TB_NoDatos = New System.Windows.Forms.TextBox
        Me.CB_Estadísticos = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.CB_Etap = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.CB_EtapMasas = New System.Windows.Forms.ComboBox
        Me.CB_EtapEspe = New System.Windows.Forms.ComboBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.TB_QUL = New System.Windows.Forms.TextBox
        Me.DG_Estadísticos = New System.Windows.Forms.DataGridView
        Me.Label1 = New System.Windows.Forms.Label
        Me.TB_CUQ = New System.Windows.Forms.TextBox
        Me.CB_Resultados = New System.Windows.Forms.ComboBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.TB_Caudales = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.CB_Simges = New System.Windows.Forms.CheckBox
        Me.TB_CDE = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.TB_SE = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.BT_Caudales = New System.Windows.Forms.Button
        Me.TB_CDHM = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TB_CDHME = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TB_CDH = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.TB_STH = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.TB_SM = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TB_SME = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TB_Datos = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TB_Coeficientes = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.DG_Estadísticos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.TB_NMax)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.TB_NoDatos)
        Me.GroupBox1.Controls.Add(Me.CB_Estadísticos)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.TB_QUL)
        Me.GroupBox1.Controls.Add(Me.DG_Estadísticos)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TB_CUQ)
        Me.GroupBox1.Controls.Add(Me.CB_Resultados)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.Desktop
        Me.GroupBox1.Location = New System.Drawing.Point(13, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(366, 308)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "General"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label21.Location = New System.Drawing.Point(186, 63)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(147, 13)
        Me.Label21.TabIndex = 19
        Me.Label21.Text = "Nº Elementos máx. por curva:"
        '
        'TB_NMax
        '
        Me.TB_NMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_NMax.Location = New System.Drawing.Point(186, 80)
        Me.TB_NMax.Name = "TB_NMax"
        Me.TB_NMax.Size = New System.Drawing.Size(121, 20)
        Me.TB_NMax.TabIndex = 18
        Me.TB_NMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label11.Location = New System.Drawing.Point(186, 25)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(110, 13)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "Valor si No hay datos:"
        '
        'TB_NoDatos
        '
        Me.TB_NoDatos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_NoDatos.Location = New System.Drawing.Point(186, 41)
        Me.TB_NoDatos.Name = "TB_NoDatos"
        Me.TB_NoDatos.Size = New System.Drawing.Size(121, 20)
        Me.TB_NoDatos.TabIndex = 16
        Me.TB_NoDatos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CB_Estadísticos
        '
        Me.CB_Estadísticos.AutoSize = True
        Me.CB_Estadísticos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Estadísticos.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.CB_Estadísticos.Location = New System.Drawing.Point(186, 103)
        Me.CB_Estadísticos.Name = "CB_Estadísticos"
        Me.CB_Estadísticos.Size = New System.Drawing.Size(87, 17)
        Me.CB_Estadísticos.TabIndex = 15
        Me.CB_Estadísticos.Text = "Estadísticos:"
        Me.CB_Estadísticos.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CB_Etap)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.CB_EtapMasas)
        Me.GroupBox3.Controls.Add(Me.CB_EtapEspe)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.Desktop
        Me.GroupBox3.Location = New System.Drawing.Point(13, 143)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(143, 152)
        Me.GroupBox3.TabIndex = 14
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Acumulaciones"
        '
        'CB_Etap
        '
        Me.CB_Etap.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Etap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Etap.FormattingEnabled = True
        Me.CB_Etap.Items.AddRange(New Object() {"Promedio ponderado", "Mínimos"})
        Me.CB_Etap.Location = New System.Drawing.Point(6, 42)
        Me.CB_Etap.Name = "CB_Etap"
        Me.CB_Etap.Size = New System.Drawing.Size(121, 21)
        Me.CB_Etap.TabIndex = 8
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label19.Location = New System.Drawing.Point(6, 106)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(85, 13)
        Me.Label19.TabIndex = 13
        Me.Label19.Text = "Etapas y Masas:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label17.Location = New System.Drawing.Point(6, 26)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(43, 13)
        Me.Label17.TabIndex = 9
        Me.Label17.Text = "Etapas:"
        '
        'CB_EtapMasas
        '
        Me.CB_EtapMasas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_EtapMasas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_EtapMasas.FormattingEnabled = True
        Me.CB_EtapMasas.Items.AddRange(New Object() {"Promedio ponderado", "Mínimos"})
        Me.CB_EtapMasas.Location = New System.Drawing.Point(6, 122)
        Me.CB_EtapMasas.Name = "CB_EtapMasas"
        Me.CB_EtapMasas.Size = New System.Drawing.Size(121, 21)
        Me.CB_EtapMasas.TabIndex = 12
        '
        'CB_EtapEspe
        '
        Me.CB_EtapEspe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_EtapEspe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_EtapEspe.FormattingEnabled = True
        Me.CB_EtapEspe.Items.AddRange(New Object() {"Promedio ponderado", "Mínimos"})
        Me.CB_EtapEspe.Location = New System.Drawing.Point(6, 82)
        Me.CB_EtapEspe.Name = "CB_EtapEspe"
        Me.CB_EtapEspe.Size = New System.Drawing.Size(121, 21)
        Me.CB_EtapEspe.TabIndex = 10
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label18.Location = New System.Drawing.Point(6, 66)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(97, 13)
        Me.Label18.TabIndex = 11
        Me.Label18.Text = "Etapas y Especies:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label16.Location = New System.Drawing.Point(13, 100)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(78, 13)
        Me.Label16.TabIndex = 7
        Me.Label16.Text = "Resultados en:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label15.Location = New System.Drawing.Point(13, 63)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(128, 13)
        Me.Label15.TabIndex = 6
        Me.Label15.Text = "Cambio unidades Hábitat:"
        '
        'TB_QUL
        '
        Me.TB_QUL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_QUL.Location = New System.Drawing.Point(13, 77)
        Me.TB_QUL.Name = "TB_QUL"
        Me.TB_QUL.Size = New System.Drawing.Size(121, 20)
        Me.TB_QUL.TabIndex = 5
        Me.TB_QUL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DG_Estadísticos
        '
        Me.DG_Estadísticos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DG_Estadísticos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG_Estadísticos.Location = New System.Drawing.Point(186, 126)
        Me.DG_Estadísticos.Name = "DG_Estadísticos"
        Me.DG_Estadísticos.Size = New System.Drawing.Size(163, 169)
        Me.DG_Estadísticos.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label1.Location = New System.Drawing.Point(13, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Cambio unidades Caudal:"
        '
        'TB_CUQ
        '
        Me.TB_CUQ.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_CUQ.Location = New System.Drawing.Point(13, 41)
        Me.TB_CUQ.Name = "TB_CUQ"
        Me.TB_CUQ.Size = New System.Drawing.Size(121, 20)
        Me.TB_CUQ.TabIndex = 1
        Me.TB_CUQ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CB_Resultados
        '
        Me.CB_Resultados.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Resultados.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Resultados.FormattingEnabled = True
        Me.CB_Resultados.Items.AddRange(New Object() {"m²", "%"})
        Me.CB_Resultados.Location = New System.Drawing.Point(13, 116)
        Me.CB_Resultados.Name = "CB_Resultados"
        Me.CB_Resultados.Size = New System.Drawing.Size(78, 21)
        Me.CB_Resultados.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TB_Caudales)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.CB_Simges)
        Me.GroupBox2.Controls.Add(Me.TB_CDE)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.TB_SE)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.BT_Caudales)
        Me.GroupBox2.Controls.Add(Me.TB_CDHM)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.TB_CDHME)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.TB_CDH)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.TB_STH)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.TB_SM)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.TB_SME)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.TB_Datos)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.TB_Coeficientes)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.Desktop
        Me.GroupBox2.Location = New System.Drawing.Point(385, 13)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(378, 308)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Archivos"
        '
        'TB_Caudales
        '
        Me.TB_Caudales.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Caudales.Location = New System.Drawing.Point(200, 41)
        Me.TB_Caudales.Name = "TB_Caudales"
        Me.TB_Caudales.Size = New System.Drawing.Size(138, 20)
        Me.TB_Caudales.TabIndex = 35
        Me.TB_Caudales.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label20.Location = New System.Drawing.Point(197, 25)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(54, 13)
        Me.Label20.TabIndex = 34
        Me.Label20.Text = "Caudales:"
        '
        'CB_Simges
        '
        Me.CB_Simges.AutoSize = True
        Me.CB_Simges.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Simges.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.CB_Simges.Location = New System.Drawing.Point(257, 24)
        Me.CB_Simges.Name = "CB_Simges"
        Me.CB_Simges.Size = New System.Drawing.Size(60, 17)
        Me.CB_Simges.TabIndex = 33
        Me.CB_Simges.Text = "Simges"
        Me.CB_Simges.UseVisualStyleBackColor = True
        '
        'TB_CDE
        '
        Me.TB_CDE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_CDE.Location = New System.Drawing.Point(200, 265)
        Me.TB_CDE.Name = "TB_CDE"
        Me.TB_CDE.Size = New System.Drawing.Size(138, 20)
        Me.TB_CDE.TabIndex = 32
        Me.TB_CDE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label13.Location = New System.Drawing.Point(197, 249)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(79, 13)
        Me.Label13.TabIndex = 31
        Me.Label13.Text = "CDH Especies:"
        '
        'TB_SE
        '
        Me.TB_SE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_SE.Location = New System.Drawing.Point(9, 265)
        Me.TB_SE.Name = "TB_SE"
        Me.TB_SE.Size = New System.Drawing.Size(138, 20)
        Me.TB_SE.TabIndex = 30
        Me.TB_SE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label14.Location = New System.Drawing.Point(5, 249)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(85, 13)
        Me.Label14.TabIndex = 29
        Me.Label14.Text = "Series Especies:"
        '
        'BT_Caudales
        '
        Me.BT_Caudales.Image = CType(resources.GetObject("BT_Caudales.Image"), System.Drawing.Image)
        Me.BT_Caudales.Location = New System.Drawing.Point(344, 33)
        Me.BT_Caudales.Name = "BT_Caudales"
        Me.BT_Caudales.Size = New System.Drawing.Size(27, 28)
        Me.BT_Caudales.TabIndex = 27
        Me.BT_Caudales.UseVisualStyleBackColor = True
        '
        'TB_CDHM
        '
        Me.TB_CDHM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_CDHM.Location = New System.Drawing.Point(200, 226)
        Me.TB_CDHM.Name = "TB_CDHM"
        Me.TB_CDHM.Size = New System.Drawing.Size(138, 20)
        Me.TB_CDHM.TabIndex = 22
        Me.TB_CDHM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label8.Location = New System.Drawing.Point(197, 210)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(67, 13)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "CDH Masas:"
        '
        'TB_CDHME
        '
        Me.TB_CDHME.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_CDHME.Location = New System.Drawing.Point(200, 187)
        Me.TB_CDHME.Name = "TB_CDHME"
        Me.TB_CDHME.Size = New System.Drawing.Size(138, 20)
        Me.TB_CDHME.TabIndex = 20
        Me.TB_CDHME.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label9.Location = New System.Drawing.Point(197, 171)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(108, 13)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "CDH Masas-Especie:"
        '
        'TB_CDH
        '
        Me.TB_CDH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_CDH.Location = New System.Drawing.Point(200, 147)
        Me.TB_CDH.Name = "TB_CDH"
        Me.TB_CDH.Size = New System.Drawing.Size(138, 20)
        Me.TB_CDH.TabIndex = 18
        Me.TB_CDH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label10.Location = New System.Drawing.Point(197, 131)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(126, 13)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "Curvas Duración Hábitat:"
        '
        'TB_STH
        '
        Me.TB_STH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_STH.Location = New System.Drawing.Point(9, 147)
        Me.TB_STH.Name = "TB_STH"
        Me.TB_STH.Size = New System.Drawing.Size(138, 20)
        Me.TB_STH.TabIndex = 14
        Me.TB_STH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label12.Location = New System.Drawing.Point(6, 131)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(109, 13)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = "Series Temp. Hábitat:"
        '
        'TB_SM
        '
        Me.TB_SM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_SM.Location = New System.Drawing.Point(9, 226)
        Me.TB_SM.Name = "TB_SM"
        Me.TB_SM.Size = New System.Drawing.Size(138, 20)
        Me.TB_SM.TabIndex = 12
        Me.TB_SM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label7.Location = New System.Drawing.Point(6, 210)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(73, 13)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Series Masas:"
        '
        'TB_SME
        '
        Me.TB_SME.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_SME.Location = New System.Drawing.Point(9, 187)
        Me.TB_SME.Name = "TB_SME"
        Me.TB_SME.Size = New System.Drawing.Size(138, 20)
        Me.TB_SME.TabIndex = 10
        Me.TB_SME.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label6.Location = New System.Drawing.Point(5, 171)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(119, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Series Masas-Especies:"
        '
        'TB_Datos
        '
        Me.TB_Datos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Datos.Location = New System.Drawing.Point(9, 80)
        Me.TB_Datos.Name = "TB_Datos"
        Me.TB_Datos.Size = New System.Drawing.Size(138, 20)
        Me.TB_Datos.TabIndex = 6
        Me.TB_Datos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label4.Location = New System.Drawing.Point(6, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Datos:"
        '
        'TB_Coeficientes
        '
        Me.TB_Coeficientes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Coeficientes.Location = New System.Drawing.Point(9, 41)
        Me.TB_Coeficientes.Name = "TB_Coeficientes"
        Me.TB_Coeficientes.Size = New System.Drawing.Size(138, 20)
        Me.TB_Coeficientes.TabIndex = 4
        Me.TB_Coeficientes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label3.Location = New System.Drawing.Point(6, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Coeficientes:"
        '
        'Tools
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(779, 330)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Tools"
        Me.Text = "Opciones"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.DG_Estadísticos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TB_CUQ As System.Windows.Forms.TextBox
    Friend WithEvents CB_Resultados As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DG_Estadísticos As System.Windows.Forms.DataGridView
    Friend WithEvents TB_Coeficientes As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents BT_Caudales As System.Windows.Forms.Button
    Friend WithEvents TB_CDHM As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TB_CDHME As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TB_CDH As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TB_STH As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TB_SM As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TB_SME As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TB_Datos As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TB_QUL As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents CB_Estadísticos As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents CB_Etap As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents CB_EtapMasas As System.Windows.Forms.ComboBox
    Friend WithEvents CB_EtapEspe As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TB_Caudales As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents CB_Simges As System.Windows.Forms.CheckBox
    Friend WithEvents TB_CDE As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TB_SE As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TB_NMax As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TB_NoDatos As System.Windows.Forms.TextBox
End Class
