<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xESP130011
    Inherits eBookGeneralRibbonForm

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xESP130011))
        Me.ImageCollection2 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.btHistorico = New DevExpress.XtraEditors.SimpleButton()
        Me.btnInfProyectos = New DevExpress.XtraEditors.SimpleButton()
        Me.lbTitleISO = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Size = New System.Drawing.Size(448, 49)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.LabelControl4)
        Me.ClientPanel.Controls.Add(Me.PanelControl1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 49)
        Me.ClientPanel.Size = New System.Drawing.Size(448, 172)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "delete_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "preview_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "print_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "edit_16x16.png")
        '
        'ImageCollection2
        '
        Me.ImageCollection2.ImageSize = New System.Drawing.Size(24, 24)
        Me.ImageCollection2.ImageStream = CType(resources.GetObject("ImageCollection2.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection2.Images.SetKeyName(0, "add_24.png")
        Me.ImageCollection2.Images.SetKeyName(1, "apply_24.png")
        Me.ImageCollection2.Images.SetKeyName(2, "copy_24.png")
        Me.ImageCollection2.Images.SetKeyName(3, "delete_24.png")
        Me.ImageCollection2.Images.SetKeyName(4, "pivottableofcharts_24.png")
        Me.ImageCollection2.Images.SetKeyName(5, "next_24.png")
        Me.ImageCollection2.Images.SetKeyName(6, "database_24.png")
        Me.ImageCollection2.Images.SetKeyName(7, "excel16_24.png")
        Me.ImageCollection2.Images.SetKeyName(8, "previous_24.png")
        Me.ImageCollection2.Images.SetKeyName(9, "properties_24.png")
        Me.ImageCollection2.Images.SetKeyName(10, "refresh_24.png")
        Me.ImageCollection2.Images.SetKeyName(11, "report_24.png")
        Me.ImageCollection2.Images.SetKeyName(12, "find_24.png")
        Me.ImageCollection2.Images.SetKeyName(13, "filter_24.png")
        Me.ImageCollection2.Images.SetKeyName(14, "exit_24.png")
        Me.ImageCollection2.Images.SetKeyName(15, "clearfilter_24.png")
        Me.ImageCollection2.Images.SetKeyName(16, "limpiarh.ico")
        Me.ImageCollection2.Images.SetKeyName(17, "bdextrac.ico")
        Me.ImageCollection2.Images.SetKeyName(18, "report_16.png")
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl4.Location = New System.Drawing.Point(49, 30)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(135, 13)
        Me.LabelControl4.TabIndex = 14
        Me.LabelControl4.Text = "Consulta de Sostenibilidad"
        '
        'PanelControl1
        '
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.PanelControl1.Controls.Add(Me.btHistorico)
        Me.PanelControl1.Controls.Add(Me.btnInfProyectos)
        Me.PanelControl1.Controls.Add(Me.lbTitleISO)
        Me.PanelControl1.Controls.Add(Me.LabelControl3)
        Me.PanelControl1.Location = New System.Drawing.Point(49, 51)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(350, 91)
        Me.PanelControl1.TabIndex = 13
        '
        'btHistorico
        '
        Me.btHistorico.ImageIndex = 12
        Me.btHistorico.ImageList = Me.ImageCollection2
        Me.btHistorico.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btHistorico.Location = New System.Drawing.Point(14, 31)
        Me.btHistorico.Name = "btHistorico"
        Me.btHistorico.Size = New System.Drawing.Size(42, 23)
        Me.btHistorico.TabIndex = 33
        '
        'btnInfProyectos
        '
        Me.btnInfProyectos.ImageIndex = 7
        Me.btnInfProyectos.ImageList = Me.ImageCollection2
        Me.btnInfProyectos.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnInfProyectos.Location = New System.Drawing.Point(14, 64)
        Me.btnInfProyectos.Name = "btnInfProyectos"
        Me.btnInfProyectos.Size = New System.Drawing.Size(42, 23)
        Me.btnInfProyectos.TabIndex = 35
        Me.btnInfProyectos.Visible = False
        '
        'lbTitleISO
        '
        Me.lbTitleISO.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTitleISO.Location = New System.Drawing.Point(87, 68)
        Me.lbTitleISO.Name = "lbTitleISO"
        Me.lbTitleISO.Size = New System.Drawing.Size(158, 14)
        Me.lbTitleISO.TabIndex = 49
        Me.lbTitleISO.Text = "Proyectos con Estudio de Sostenibilidad"
        Me.lbTitleISO.Visible = False
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Location = New System.Drawing.Point(87, 31)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(170, 14)
        Me.LabelControl3.TabIndex = 48
        Me.LabelControl3.Text = "Proyectos Estudios de Sostenibilidad"
        '
        'xESP130011
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(448, 252)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "xESP130011"
        Me.Text = "Consulta de Sostenibilidad"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        Me.ClientPanel.PerformLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImageCollection2 As DevExpress.Utils.ImageCollection
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents btHistorico As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnInfProyectos As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lbTitleISO As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
End Class
