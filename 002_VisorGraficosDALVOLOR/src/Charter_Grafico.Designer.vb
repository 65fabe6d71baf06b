<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Charter_Grafico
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
        Me.components = New System.ComponentModel.Container
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Charter_Grafico))
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.LimpiarGráficoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CargarPlantillaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GuardarPlantillaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopiarAlPortapapelesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportarImagenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImprimirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RestablecerZoomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_Leyenda = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BorrarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OcultarMostrarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopiarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BT_Refresh = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BT_Table = New System.Windows.Forms.Button
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.CMS_Leyenda.SuspendLayout()
        Me.SuspendLayout()
        '
        'Chart1
        '
        ChartArea1.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Me.Chart1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Chart1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Chart1.Location = New System.Drawing.Point(0, 0)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.Size = New System.Drawing.Size(604, 352)
        Me.Chart1.TabIndex = 0
        Me.Chart1.Text = "Chart1"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LimpiarGráficoToolStripMenuItem, Me.CargarPlantillaToolStripMenuItem, Me.GuardarPlantillaToolStripMenuItem, Me.CopiarAlPortapapelesToolStripMenuItem, Me.ExportarImagenToolStripMenuItem, Me.ImprimirToolStripMenuItem, Me.RestablecerZoomToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(233, 158)
        '
        'LimpiarGráficoToolStripMenuItem
        '
        Me.LimpiarGráficoToolStripMenuItem.Name = "LimpiarGráficoToolStripMenuItem"
        Me.LimpiarGráficoToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.LimpiarGráficoToolStripMenuItem.Text = "Limpiar Gráfico"
        '
        'CargarPlantillaToolStripMenuItem
        '
        Me.CargarPlantillaToolStripMenuItem.Name = "CargarPlantillaToolStripMenuItem"
        Me.CargarPlantillaToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.CargarPlantillaToolStripMenuItem.Text = "Cargar Plantilla Formato"
        '
        'GuardarPlantillaToolStripMenuItem
        '
        Me.GuardarPlantillaToolStripMenuItem.Name = "GuardarPlantillaToolStripMenuItem"
        Me.GuardarPlantillaToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.GuardarPlantillaToolStripMenuItem.Text = "Guardar Proyecto/Formato"
        '
        'CopiarAlPortapapelesToolStripMenuItem
        '
        Me.CopiarAlPortapapelesToolStripMenuItem.Name = "CopiarAlPortapapelesToolStripMenuItem"
        Me.CopiarAlPortapapelesToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.CopiarAlPortapapelesToolStripMenuItem.Text = "Copiar valores al portapapeles"
        '
        'ExportarImagenToolStripMenuItem
        '
        Me.ExportarImagenToolStripMenuItem.Name = "ExportarImagenToolStripMenuItem"
        Me.ExportarImagenToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.ExportarImagenToolStripMenuItem.Text = "Exportar Imagen..."
        '
        'ImprimirToolStripMenuItem
        '
        Me.ImprimirToolStripMenuItem.Name = "ImprimirToolStripMenuItem"
        Me.ImprimirToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.ImprimirToolStripMenuItem.Text = "Imprimir..."
        '
        'RestablecerZoomToolStripMenuItem
        '
        Me.RestablecerZoomToolStripMenuItem.Name = "RestablecerZoomToolStripMenuItem"
        Me.RestablecerZoomToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.RestablecerZoomToolStripMenuItem.Text = "Restablecer Zoom"
        '
        'CMS_Leyenda
        '
        Me.CMS_Leyenda.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditarToolStripMenuItem, Me.BorrarToolStripMenuItem, Me.OcultarMostrarToolStripMenuItem, Me.CopiarToolStripMenuItem})
        Me.CMS_Leyenda.Name = "CMS_Leyenda"
        Me.CMS_Leyenda.Size = New System.Drawing.Size(193, 92)
        '
        'EditarToolStripMenuItem
        '
        Me.EditarToolStripMenuItem.Name = "EditarToolStripMenuItem"
        Me.EditarToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.EditarToolStripMenuItem.Text = "Editar Serie"
        '
        'BorrarToolStripMenuItem
        '
        Me.BorrarToolStripMenuItem.Name = "BorrarToolStripMenuItem"
        Me.BorrarToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.BorrarToolStripMenuItem.Text = "Borrar Serie"
        '
        'OcultarMostrarToolStripMenuItem
        '
        Me.OcultarMostrarToolStripMenuItem.Name = "OcultarMostrarToolStripMenuItem"
        Me.OcultarMostrarToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.OcultarMostrarToolStripMenuItem.Text = "Ocultar/Mostrar"
        '
        'CopiarToolStripMenuItem
        '
        Me.CopiarToolStripMenuItem.Name = "CopiarToolStripMenuItem"
        Me.CopiarToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.CopiarToolStripMenuItem.Text = "Copiar al portapapeles"
        '
        'BT_Refresh
        '
        Me.BT_Refresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BT_Refresh.BackColor = System.Drawing.Color.Transparent
        Me.BT_Refresh.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.BT_Refresh.Image = CType(resources.GetObject("BT_Refresh.Image"), System.Drawing.Image)
        Me.BT_Refresh.Location = New System.Drawing.Point(543, 298)
        Me.BT_Refresh.Name = "BT_Refresh"
        Me.BT_Refresh.Size = New System.Drawing.Size(58, 52)
        Me.BT_Refresh.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.BT_Refresh, "Actualizar gráfico.")
        Me.BT_Refresh.UseVisualStyleBackColor = True
        Me.BT_Refresh.Visible = False
        '
        'BT_Table
        '
        Me.BT_Table.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BT_Table.BackColor = System.Drawing.Color.Transparent
        Me.BT_Table.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.BT_Table.Image = CType(resources.GetObject("BT_Table.Image"), System.Drawing.Image)
        Me.BT_Table.Location = New System.Drawing.Point(3, 297)
        Me.BT_Table.Name = "BT_Table"
        Me.BT_Table.Size = New System.Drawing.Size(58, 52)
        Me.BT_Table.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.BT_Table, "Ver resumen resultados.")
        Me.BT_Table.UseVisualStyleBackColor = True
        Me.BT_Table.Visible = False
        '
        'Charter_Grafico
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.BT_Table)
        Me.Controls.Add(Me.BT_Refresh)
        Me.Controls.Add(Me.Chart1)
        Me.Name = "Charter_Grafico"
        Me.Size = New System.Drawing.Size(604, 352)
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.CMS_Leyenda.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ImprimirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportarImagenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopiarAlPortapapelesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CargarPlantillaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GuardarPlantillaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_Leyenda As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents BorrarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OcultarMostrarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BT_Refresh As System.Windows.Forms.Button
    Friend WithEvents CopiarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RestablecerZoomToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents LimpiarGráficoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BT_Table As System.Windows.Forms.Button
End Class
