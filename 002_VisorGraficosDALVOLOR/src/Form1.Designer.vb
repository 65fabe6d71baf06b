<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuevoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CargarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GuardarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.DatosObservadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenúLateralToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.DatosSimuladosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatosObservadosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EdiciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnálisisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResúmenesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpcionesDelGráficoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AyudaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AcercaDeEGrafToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.progBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.St_Label = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TB_Menus = New System.Windows.Forms.TabControl()
        Me.TP_DatosSimul = New System.Windows.Forms.TabPage()
        Me.Charter_Add1 = New Visor_Graficos_DALVOLOR.Charter_Add()
        Me.TP_Observados = New System.Windows.Forms.TabPage()
        Me.Charter_Observados1 = New Visor_Graficos_DALVOLOR.Charter_Observados()
        Me.TP_Edition = New System.Windows.Forms.TabPage()
        Me.Charter_Edicion1 = New Visor_Graficos_DALVOLOR.Charter_Edicion()
        Me.TP_Analisis = New System.Windows.Forms.TabPage()
        Me.Charter_Analisis1 = New Visor_Graficos_DALVOLOR.Charter_Analisis()
        Me.TP_Resum = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TP_Opciones = New System.Windows.Forms.TabPage()
        Me.Charter_Disenyo1 = New Visor_Graficos_DALVOLOR.Charter_Opciones()
        Me.BT_MostrOcult = New System.Windows.Forms.Button()
        Me.Charter_Grafico1 = New Visor_Graficos_DALVOLOR.Charter_Grafico()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TB_Menus.SuspendLayout()
        Me.TP_DatosSimul.SuspendLayout()
        Me.TP_Observados.SuspendLayout()
        Me.TP_Edition.SuspendLayout()
        Me.TP_Analisis.SuspendLayout()
        Me.TP_Resum.SuspendLayout()
        Me.TP_Opciones.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem, Me.VerToolStripMenuItem, Me.AyudaToolStripMenuItem})
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoToolStripMenuItem, Me.CargarToolStripMenuItem, Me.GuardarToolStripMenuItem, Me.ToolStripSeparator1, Me.DatosObservadosToolStripMenuItem, Me.ToolStripSeparator2, Me.SalirToolStripMenuItem})
        resources.ApplyResources(Me.ArchivoToolStripMenuItem, "ArchivoToolStripMenuItem")
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        '
        'NuevoToolStripMenuItem
        '
        Me.NuevoToolStripMenuItem.Name = "NuevoToolStripMenuItem"
        resources.ApplyResources(Me.NuevoToolStripMenuItem, "NuevoToolStripMenuItem")
        '
        'CargarToolStripMenuItem
        '
        Me.CargarToolStripMenuItem.Name = "CargarToolStripMenuItem"
        resources.ApplyResources(Me.CargarToolStripMenuItem, "CargarToolStripMenuItem")
        '
        'GuardarToolStripMenuItem
        '
        resources.ApplyResources(Me.GuardarToolStripMenuItem, "GuardarToolStripMenuItem")
        Me.GuardarToolStripMenuItem.Name = "GuardarToolStripMenuItem"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'DatosObservadosToolStripMenuItem
        '
        resources.ApplyResources(Me.DatosObservadosToolStripMenuItem, "DatosObservadosToolStripMenuItem")
        Me.DatosObservadosToolStripMenuItem.Name = "DatosObservadosToolStripMenuItem"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        resources.ApplyResources(Me.SalirToolStripMenuItem, "SalirToolStripMenuItem")
        '
        'VerToolStripMenuItem
        '
        Me.VerToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenúLateralToolStripMenuItem, Me.ToolStripSeparator3, Me.DatosSimuladosToolStripMenuItem, Me.DatosObservadosToolStripMenuItem1, Me.EdiciónToolStripMenuItem, Me.AnálisisToolStripMenuItem, Me.ResúmenesToolStripMenuItem, Me.OpcionesDelGráficoToolStripMenuItem})
        Me.VerToolStripMenuItem.Name = "VerToolStripMenuItem"
        resources.ApplyResources(Me.VerToolStripMenuItem, "VerToolStripMenuItem")
        '
        'MenúLateralToolStripMenuItem
        '
        Me.MenúLateralToolStripMenuItem.Checked = True
        Me.MenúLateralToolStripMenuItem.CheckOnClick = True
        Me.MenúLateralToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MenúLateralToolStripMenuItem.Name = "MenúLateralToolStripMenuItem"
        resources.ApplyResources(Me.MenúLateralToolStripMenuItem, "MenúLateralToolStripMenuItem")
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'DatosSimuladosToolStripMenuItem
        '
        Me.DatosSimuladosToolStripMenuItem.Checked = True
        Me.DatosSimuladosToolStripMenuItem.CheckOnClick = True
        Me.DatosSimuladosToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DatosSimuladosToolStripMenuItem.Name = "DatosSimuladosToolStripMenuItem"
        resources.ApplyResources(Me.DatosSimuladosToolStripMenuItem, "DatosSimuladosToolStripMenuItem")
        '
        'DatosObservadosToolStripMenuItem1
        '
        Me.DatosObservadosToolStripMenuItem1.Checked = True
        Me.DatosObservadosToolStripMenuItem1.CheckOnClick = True
        Me.DatosObservadosToolStripMenuItem1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DatosObservadosToolStripMenuItem1.Name = "DatosObservadosToolStripMenuItem1"
        resources.ApplyResources(Me.DatosObservadosToolStripMenuItem1, "DatosObservadosToolStripMenuItem1")
        '
        'EdiciónToolStripMenuItem
        '
        Me.EdiciónToolStripMenuItem.Checked = True
        Me.EdiciónToolStripMenuItem.CheckOnClick = True
        Me.EdiciónToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.EdiciónToolStripMenuItem.Name = "EdiciónToolStripMenuItem"
        resources.ApplyResources(Me.EdiciónToolStripMenuItem, "EdiciónToolStripMenuItem")
        '
        'AnálisisToolStripMenuItem
        '
        Me.AnálisisToolStripMenuItem.Checked = True
        Me.AnálisisToolStripMenuItem.CheckOnClick = True
        Me.AnálisisToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AnálisisToolStripMenuItem.Name = "AnálisisToolStripMenuItem"
        resources.ApplyResources(Me.AnálisisToolStripMenuItem, "AnálisisToolStripMenuItem")
        '
        'ResúmenesToolStripMenuItem
        '
        Me.ResúmenesToolStripMenuItem.Checked = True
        Me.ResúmenesToolStripMenuItem.CheckOnClick = True
        Me.ResúmenesToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ResúmenesToolStripMenuItem.Name = "ResúmenesToolStripMenuItem"
        resources.ApplyResources(Me.ResúmenesToolStripMenuItem, "ResúmenesToolStripMenuItem")
        '
        'OpcionesDelGráficoToolStripMenuItem
        '
        Me.OpcionesDelGráficoToolStripMenuItem.Checked = True
        Me.OpcionesDelGráficoToolStripMenuItem.CheckOnClick = True
        Me.OpcionesDelGráficoToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OpcionesDelGráficoToolStripMenuItem.Name = "OpcionesDelGráficoToolStripMenuItem"
        resources.ApplyResources(Me.OpcionesDelGráficoToolStripMenuItem, "OpcionesDelGráficoToolStripMenuItem")
        '
        'AyudaToolStripMenuItem
        '
        Me.AyudaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ManualToolStripMenuItem, Me.AcercaDeEGrafToolStripMenuItem})
        Me.AyudaToolStripMenuItem.Name = "AyudaToolStripMenuItem"
        resources.ApplyResources(Me.AyudaToolStripMenuItem, "AyudaToolStripMenuItem")
        '
        'ManualToolStripMenuItem
        '
        Me.ManualToolStripMenuItem.Name = "ManualToolStripMenuItem"
        resources.ApplyResources(Me.ManualToolStripMenuItem, "ManualToolStripMenuItem")
        '
        'AcercaDeEGrafToolStripMenuItem
        '
        Me.AcercaDeEGrafToolStripMenuItem.Name = "AcercaDeEGrafToolStripMenuItem"
        resources.ApplyResources(Me.AcercaDeEGrafToolStripMenuItem, "AcercaDeEGrafToolStripMenuItem")
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.progBar, Me.St_Label})
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'progBar
        '
        Me.progBar.Name = "progBar"
        resources.ApplyResources(Me.progBar, "progBar")
        '
        'St_Label
        '
        Me.St_Label.Name = "St_Label"
        resources.ApplyResources(Me.St_Label, "St_Label")
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TB_Menus)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.BT_MostrOcult)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Charter_Grafico1)
        '
        'TB_Menus
        '
        resources.ApplyResources(Me.TB_Menus, "TB_Menus")
        Me.TB_Menus.Controls.Add(Me.TP_DatosSimul)
        Me.TB_Menus.Controls.Add(Me.TP_Observados)
        Me.TB_Menus.Controls.Add(Me.TP_Edition)
        Me.TB_Menus.Controls.Add(Me.TP_Analisis)
        Me.TB_Menus.Controls.Add(Me.TP_Resum)
        Me.TB_Menus.Controls.Add(Me.TP_Opciones)
        Me.TB_Menus.HotTrack = True
        Me.TB_Menus.Multiline = True
        Me.TB_Menus.Name = "TB_Menus"
        Me.TB_Menus.SelectedIndex = 0
        '
        'TP_DatosSimul
        '
        Me.TP_DatosSimul.BackColor = System.Drawing.SystemColors.Control
        Me.TP_DatosSimul.Controls.Add(Me.Charter_Add1)
        resources.ApplyResources(Me.TP_DatosSimul, "TP_DatosSimul")
        Me.TP_DatosSimul.Name = "TP_DatosSimul"
        '
        'Charter_Add1
        '
        resources.ApplyResources(Me.Charter_Add1, "Charter_Add1")
        Me.Charter_Add1.Name = "Charter_Add1"
        '
        'TP_Observados
        '
        Me.TP_Observados.BackColor = System.Drawing.SystemColors.Control
        Me.TP_Observados.Controls.Add(Me.Charter_Observados1)
        resources.ApplyResources(Me.TP_Observados, "TP_Observados")
        Me.TP_Observados.Name = "TP_Observados"
        '
        'Charter_Observados1
        '
        resources.ApplyResources(Me.Charter_Observados1, "Charter_Observados1")
        Me.Charter_Observados1.Name = "Charter_Observados1"
        '
        'TP_Edition
        '
        Me.TP_Edition.BackColor = System.Drawing.SystemColors.Control
        Me.TP_Edition.Controls.Add(Me.Charter_Edicion1)
        resources.ApplyResources(Me.TP_Edition, "TP_Edition")
        Me.TP_Edition.Name = "TP_Edition"
        '
        'Charter_Edicion1
        '
        resources.ApplyResources(Me.Charter_Edicion1, "Charter_Edicion1")
        Me.Charter_Edicion1.Name = "Charter_Edicion1"
        '
        'TP_Analisis
        '
        Me.TP_Analisis.BackColor = System.Drawing.SystemColors.Control
        Me.TP_Analisis.Controls.Add(Me.Charter_Analisis1)
        resources.ApplyResources(Me.TP_Analisis, "TP_Analisis")
        Me.TP_Analisis.Name = "TP_Analisis"
        '
        'Charter_Analisis1
        '
        resources.ApplyResources(Me.Charter_Analisis1, "Charter_Analisis1")
        Me.Charter_Analisis1.Name = "Charter_Analisis1"
        '
        'TP_Resum
        '
        Me.TP_Resum.BackColor = System.Drawing.SystemColors.Control
        Me.TP_Resum.Controls.Add(Me.Label2)
        Me.TP_Resum.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.TP_Resum, "TP_Resum")
        Me.TP_Resum.Name = "TP_Resum"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Name = "Label1"
        '
        'TP_Opciones
        '
        Me.TP_Opciones.BackColor = System.Drawing.SystemColors.Control
        Me.TP_Opciones.Controls.Add(Me.Charter_Disenyo1)
        resources.ApplyResources(Me.TP_Opciones, "TP_Opciones")
        Me.TP_Opciones.Name = "TP_Opciones"
        '
        'Charter_Disenyo1
        '
        resources.ApplyResources(Me.Charter_Disenyo1, "Charter_Disenyo1")
        Me.Charter_Disenyo1.Name = "Charter_Disenyo1"
        '
        'BT_MostrOcult
        '
        resources.ApplyResources(Me.BT_MostrOcult, "BT_MostrOcult")
        Me.BT_MostrOcult.Name = "BT_MostrOcult"
        Me.ToolTip1.SetToolTip(Me.BT_MostrOcult, resources.GetString("BT_MostrOcult.ToolTip"))
        Me.BT_MostrOcult.UseVisualStyleBackColor = True
        '
        'Charter_Grafico1
        '
        resources.ApplyResources(Me.Charter_Grafico1, "Charter_Grafico1")
        Me.Charter_Grafico1.FondoTransparente = True
        Me.Charter_Grafico1.LeyendaSeries = False
        Me.Charter_Grafico1.Name = "Charter_Grafico1"
        Me.Charter_Grafico1.TituloEjeX = ""
        Me.Charter_Grafico1.TituloEjeY = ""
        Me.Charter_Grafico1.TítuloPrincipal = ""
        '
        'Form1
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.TB_Menus.ResumeLayout(False)
        Me.TP_DatosSimul.ResumeLayout(False)
        Me.TP_Observados.ResumeLayout(False)
        Me.TP_Edition.ResumeLayout(False)
        Me.TP_Analisis.ResumeLayout(False)
        Me.TP_Resum.ResumeLayout(False)
        Me.TP_Resum.PerformLayout()
        Me.TP_Opciones.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Charter_Grafico1 As Charter_Grafico
    Friend WithEvents Charter_Edicion1 As Charter_Edicion
    Friend WithEvents Charter_Add1 As Charter_Add
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TB_Menus As System.Windows.Forms.TabControl
    Friend WithEvents TP_DatosSimul As System.Windows.Forms.TabPage
    Friend WithEvents TP_Observados As System.Windows.Forms.TabPage
    Friend WithEvents TP_Edition As System.Windows.Forms.TabPage
    Friend WithEvents TP_Analisis As System.Windows.Forms.TabPage
    Friend WithEvents NuevoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CargarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GuardarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DatosObservadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TP_Opciones As System.Windows.Forms.TabPage
    Friend WithEvents Charter_Disenyo1 As Charter_Opciones
    Friend WithEvents Charter_Observados1 As Charter_Observados
    Friend WithEvents Charter_Analisis1 As Charter_Analisis
    Friend WithEvents AyudaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AcercaDeEGrafToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TP_Resum As System.Windows.Forms.TabPage
    Friend WithEvents BT_MostrOcult As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents VerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatosSimuladosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatosObservadosToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EdiciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnálisisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResúmenesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpcionesDelGráficoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenúLateralToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents progBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents St_Label As System.Windows.Forms.ToolStripStatusLabel

End Class
