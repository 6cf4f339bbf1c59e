<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xCalendario
    Inherits eBookGeneralRibbonForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xCalendario))
        Me.SchedulerStorage1 = New DevExpress.XtraScheduler.SchedulerStorage()
        Me.SumaDiasBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RestaDiasBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection()
        Me.DateNavigator1 = New DevExpress.XtraScheduler.DateNavigator()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SchedulerStorage1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.SumaDiasBarButtonItem, Me.RestaDiasBarButtonItem})
        Me.RibbonControl.MaxItemId = 76
        Me.RibbonControl.Size = New System.Drawing.Size(253, 30)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.DateNavigator1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 30)
        Me.ClientPanel.Size = New System.Drawing.Size(253, 179)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "New_16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "Delete_16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "Modify_16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "download2_16.png")
        '
        'SumaDiasBarButtonItem
        '
        Me.SumaDiasBarButtonItem.Caption = "SumaDiasBarButtonItem"
        Me.SumaDiasBarButtonItem.Id = 41
        Me.SumaDiasBarButtonItem.Name = "SumaDiasBarButtonItem"
        '
        'RestaDiasBarButtonItem
        '
        Me.RestaDiasBarButtonItem.Caption = "Resta Dias"
        Me.RestaDiasBarButtonItem.Glyph = CType(resources.GetObject("RestaDiasBarButtonItem.Glyph"), System.Drawing.Image)
        Me.RestaDiasBarButtonItem.Id = 42
        Me.RestaDiasBarButtonItem.LargeGlyph = CType(resources.GetObject("RestaDiasBarButtonItem.LargeGlyph"), System.Drawing.Image)
        Me.RestaDiasBarButtonItem.Name = "RestaDiasBarButtonItem"
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        '
        'DateNavigator1
        '
        Me.DateNavigator1.DateTime = New Date(2013, 6, 21, 0, 0, 0, 0)
        Me.DateNavigator1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DateNavigator1.HotDate = Nothing
        Me.DateNavigator1.Location = New System.Drawing.Point(0, 0)
        Me.DateNavigator1.Name = "DateNavigator1"
        Me.DateNavigator1.CellPadding = New System.Windows.Forms.Padding(2)
        Me.DateNavigator1.Size = New System.Drawing.Size(253, 179)
        Me.DateNavigator1.TabIndex = 2
        '
        'xCalendario
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(253, 232)
        Me.Name = "xCalendario"
        Me.Text = "Calendario"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SchedulerStorage1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SchedulerStorage1 As DevExpress.XtraScheduler.SchedulerStorage
    Friend WithEvents SumaDiasBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RestaDiasBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents DateNavigator1 As DevExpress.XtraScheduler.DateNavigator
End Class
