Namespace DORVOVIK.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xPWC180011
    Inherits eBookGeneralRibbonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xPWC180011))
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.lblUFechaInicy = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.lblUFechaFiny = New System.Windows.Forms.Label()
        Me.lblUFechaIniUsr = New System.Windows.Forms.Label()
        Me.lblUFechaFinUsr = New System.Windows.Forms.Label()
        Me.lblUFechaIniPuesto = New System.Windows.Forms.Label()
        Me.lblUFechaFinPuesto = New System.Windows.Forms.Label()
        Me.lblUHoraInicy = New System.Windows.Forms.Label()
        Me.lblUHoraFiny = New System.Windows.Forms.Label()
        Me.lblUHoraIniUsr = New System.Windows.Forms.Label()
        Me.lblUHoraFinPuesto = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationIcon = CType(resources.GetObject("RibbonControl.ApplicationIcon"), System.Drawing.Bitmap)
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Size = New System.Drawing.Size(782, 49)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.Panel7)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 49)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 499)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "attention_16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "Add_16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "Cancel_16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "ok_16.png")
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.Panel6)
        Me.Panel7.Controls.Add(Me.Panel5)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(782, 499)
        Me.Panel7.TabIndex = 7
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.GridControl1)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(0, 88)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(782, 411)
        Me.Panel6.TabIndex = 7
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.EmbeddedNavigator.Appearance.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.GridControl1.EmbeddedNavigator.Appearance.Options.UseForeColor = True
        Me.GridControl1.Location = New System.Drawing.Point(0, 0)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.MenuManager = Me.RibbonControl
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.Size = New System.Drawing.Size(782, 411)
        Me.GridControl1.TabIndex = 1
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.AutoExpandAllGroups = True
        Me.GridView1.OptionsCustomization.AllowColumnMoving = False
        Me.GridView1.OptionsCustomization.AllowFilter = False
        Me.GridView1.OptionsCustomization.AllowGroup = False
        Me.GridView1.OptionsCustomization.AllowQuickHideColumns = False
        Me.GridView1.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView1.OptionsView.ShowGroupPanel = False
        Me.GridView1.OptionsView.ShowIndicator = False
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.lblUFechaInicy)
        Me.Panel5.Controls.Add(Me.Label24)
        Me.Panel5.Controls.Add(Me.lblUFechaFiny)
        Me.Panel5.Controls.Add(Me.lblUFechaIniUsr)
        Me.Panel5.Controls.Add(Me.lblUFechaFinUsr)
        Me.Panel5.Controls.Add(Me.lblUFechaIniPuesto)
        Me.Panel5.Controls.Add(Me.lblUFechaFinPuesto)
        Me.Panel5.Controls.Add(Me.lblUHoraInicy)
        Me.Panel5.Controls.Add(Me.lblUHoraFiny)
        Me.Panel5.Controls.Add(Me.lblUHoraIniUsr)
        Me.Panel5.Controls.Add(Me.lblUHoraFinPuesto)
        Me.Panel5.Controls.Add(Me.Label7)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(782, 88)
        Me.Panel5.TabIndex = 5
        '
        'lblUFechaInicy
        '
        Me.lblUFechaInicy.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblUFechaInicy.Location = New System.Drawing.Point(88, 8)
        Me.lblUFechaInicy.Name = "lblUFechaInicy"
        Me.lblUFechaInicy.Size = New System.Drawing.Size(210, 21)
        Me.lblUFechaInicy.TabIndex = 12
        Me.lblUFechaInicy.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(334, 56)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(44, 15)
        Me.Label24.TabIndex = 11
        Me.Label24.Text = "Puesto"
        '
        'lblUFechaFiny
        '
        Me.lblUFechaFiny.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblUFechaFiny.Location = New System.Drawing.Point(386, 56)
        Me.lblUFechaFiny.Name = "lblUFechaFiny"
        Me.lblUFechaFiny.Size = New System.Drawing.Size(210, 21)
        Me.lblUFechaFiny.TabIndex = 10
        Me.lblUFechaFiny.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblUFechaIniUsr
        '
        Me.lblUFechaIniUsr.AutoSize = True
        Me.lblUFechaIniUsr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUFechaIniUsr.Location = New System.Drawing.Point(330, 34)
        Me.lblUFechaIniUsr.Name = "lblUFechaIniUsr"
        Me.lblUFechaIniUsr.Size = New System.Drawing.Size(50, 15)
        Me.lblUFechaIniUsr.TabIndex = 9
        Me.lblUFechaIniUsr.Text = "Grupo 1"
        '
        'lblUFechaFinUsr
        '
        Me.lblUFechaFinUsr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblUFechaFinUsr.Location = New System.Drawing.Point(386, 32)
        Me.lblUFechaFinUsr.Name = "lblUFechaFinUsr"
        Me.lblUFechaFinUsr.Size = New System.Drawing.Size(210, 21)
        Me.lblUFechaFinUsr.TabIndex = 8
        Me.lblUFechaFinUsr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblUFechaIniPuesto
        '
        Me.lblUFechaIniPuesto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblUFechaIniPuesto.Location = New System.Drawing.Point(386, 8)
        Me.lblUFechaIniPuesto.Name = "lblUFechaIniPuesto"
        Me.lblUFechaIniPuesto.Size = New System.Drawing.Size(210, 21)
        Me.lblUFechaIniPuesto.TabIndex = 7
        Me.lblUFechaIniPuesto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblUFechaFinPuesto
        '
        Me.lblUFechaFinPuesto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblUFechaFinPuesto.Location = New System.Drawing.Point(88, 56)
        Me.lblUFechaFinPuesto.Name = "lblUFechaFinPuesto"
        Me.lblUFechaFinPuesto.Size = New System.Drawing.Size(210, 21)
        Me.lblUFechaFinPuesto.TabIndex = 6
        Me.lblUFechaFinPuesto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblUHoraInicy
        '
        Me.lblUHoraInicy.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblUHoraInicy.Location = New System.Drawing.Point(88, 32)
        Me.lblUHoraInicy.Name = "lblUHoraInicy"
        Me.lblUHoraInicy.Size = New System.Drawing.Size(210, 21)
        Me.lblUHoraInicy.TabIndex = 5
        Me.lblUHoraInicy.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblUHoraFiny
        '
        Me.lblUHoraFiny.AutoSize = True
        Me.lblUHoraFiny.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUHoraFiny.Location = New System.Drawing.Point(322, 10)
        Me.lblUHoraFiny.Name = "lblUHoraFiny"
        Me.lblUHoraFiny.Size = New System.Drawing.Size(57, 15)
        Me.lblUHoraFiny.TabIndex = 3
        Me.lblUHoraFiny.Text = "Columna"
        '
        'lblUHoraIniUsr
        '
        Me.lblUHoraIniUsr.AutoSize = True
        Me.lblUHoraIniUsr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUHoraIniUsr.Location = New System.Drawing.Point(16, 58)
        Me.lblUHoraIniUsr.Name = "lblUHoraIniUsr"
        Me.lblUHoraIniUsr.Size = New System.Drawing.Size(52, 15)
        Me.lblUHoraIniUsr.TabIndex = 2
        Me.lblUHoraIniUsr.Text = "Usuario"
        '
        'lblUHoraFinPuesto
        '
        Me.lblUHoraFinPuesto.AutoSize = True
        Me.lblUHoraFinPuesto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUHoraFinPuesto.Location = New System.Drawing.Point(16, 34)
        Me.lblUHoraFinPuesto.Name = "lblUHoraFinPuesto"
        Me.lblUHoraFinPuesto.Size = New System.Drawing.Size(58, 15)
        Me.lblUHoraFinPuesto.TabIndex = 1
        Me.lblUHoraFinPuesto.Text = "Generales"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(16, 10)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 15)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Atributos"
        '
        'xPWC180011
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.DescripcionFormulario = "Permisos"
        Me.FechaModificacionFormulario = New Date(2019, 12, 4, 0, 0, 0, 0)
        Me.KeyPreview = True
        Me.Name = "xPWC180011"
        Me.ProgramadorUltimaModificacion = "usuario_x"
        Me.Text = "Permisos"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel7 As Panel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents lblUFechaInicy As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents lblUFechaFiny As Label
    Friend WithEvents lblUFechaIniUsr As Label
    Friend WithEvents lblUFechaFinUsr As Label
    Friend WithEvents lblUFechaIniPuesto As Label
    Friend WithEvents lblUFechaFinPuesto As Label
    Friend WithEvents lblUHoraInicy As Label
    Friend WithEvents lblUHoraFiny As Label
    Friend WithEvents lblUHoraIniUsr As Label
    Friend WithEvents lblUHoraFinPuesto As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
End Class
End Namespace
