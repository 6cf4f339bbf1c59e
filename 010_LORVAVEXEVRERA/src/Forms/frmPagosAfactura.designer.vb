Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPagosAfactura
    Inherits System.Windows.Forms.Form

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

    Friend WithEvents StatusBar As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanelEstado As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlBotonera As System.Windows.Forms.Panel
    Friend WithEvents pnlFrmBody As System.Windows.Forms.Panel
    Friend WithEvents PanelHeader As System.Windows.Forms.Panel
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents lblInfo2 As System.Windows.Forms.Label
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents btnConsultar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents StatusBarPanel2 As System.Windows.Forms.StatusBarPanel

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.StatusBar = New System.Windows.Forms.StatusBar()
        Me.StatusBarPanelEstado = New System.Windows.Forms.StatusBarPanel()
        Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel()
        Me.pnlBotonera = New System.Windows.Forms.Panel()
        Me.btnConsultar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.pnlFrmBody = New System.Windows.Forms.Panel()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.PanelHeader = New System.Windows.Forms.Panel()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.lblInfo2 = New System.Windows.Forms.Label()
        CType(Me.StatusBarPanelEstado, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBotonera.SuspendLayout()
        Me.pnlFrmBody.SuspendLayout()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusBar
        '
        Me.StatusBar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusBar.Location = New System.Drawing.Point(0, 413)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanelEstado, Me.StatusBarPanel2})
        Me.StatusBar.ShowPanels = True
        Me.StatusBar.Size = New System.Drawing.Size(863, 24)
        Me.StatusBar.SizingGrip = False
        Me.StatusBar.TabIndex = 4
        Me.StatusBar.Text = "StatusBar1"
        '
        'StatusBarPanelEstado
        '
        Me.StatusBarPanelEstado.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.StatusBarPanelEstado.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StatusBarPanelEstado.Name = "StatusBarPanelEstado"
        Me.StatusBarPanelEstado.Text = "[Estado]"
        Me.StatusBarPanelEstado.Width = 99
        '
        'StatusBarPanel2
        '
        Me.StatusBarPanel2.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel2.Name = "StatusBarPanel2"
        Me.StatusBarPanel2.Text = "Consultar Recibos de Pago"
        Me.StatusBarPanel2.Width = 764
        '
        'pnlBotonera
        '
        Me.pnlBotonera.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlBotonera.Controls.Add(Me.btnConsultar)
        Me.pnlBotonera.Controls.Add(Me.btnCancelar)
        Me.pnlBotonera.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlBotonera.Location = New System.Drawing.Point(0, 0)
        Me.pnlBotonera.Name = "pnlBotonera"
        Me.pnlBotonera.Size = New System.Drawing.Size(863, 56)
        Me.pnlBotonera.TabIndex = 5
        '
        'btnConsultar
        '
        Me.btnConsultar.Image = Global.LORVAVEX.EVRERA.My.Resources.Resources.Reports
        Me.btnConsultar.Location = New System.Drawing.Point(77, 4)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Size = New System.Drawing.Size(75, 47)
        Me.btnConsultar.TabIndex = 1
        Me.btnConsultar.Text = "[F2] Buscar"
        Me.btnConsultar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnConsultar.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.Image = Global.LORVAVEX.EVRERA.My.Resources.Resources.Exit_5
        Me.btnCancelar.Location = New System.Drawing.Point(3, 4)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(75, 47)
        Me.btnCancelar.TabIndex = 0
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'pnlFrmBody
        '
        Me.pnlFrmBody.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlFrmBody.Controls.Add(Me.GridControl1)
        Me.pnlFrmBody.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFrmBody.Location = New System.Drawing.Point(0, 102)
        Me.pnlFrmBody.Name = "pnlFrmBody"
        Me.pnlFrmBody.Size = New System.Drawing.Size(863, 311)
        Me.pnlFrmBody.TabIndex = 6
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.Location = New System.Drawing.Point(0, 0)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.Size = New System.Drawing.Size(859, 307)
        Me.GridControl1.TabIndex = 0
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsView.ShowFooter = True
        '
        'PanelHeader
        '
        Me.PanelHeader.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelHeader.Controls.Add(Me.lblInfo)
        Me.PanelHeader.Controls.Add(Me.lblInfo2)
        Me.PanelHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelHeader.Location = New System.Drawing.Point(0, 56)
        Me.PanelHeader.Name = "PanelHeader"
        Me.PanelHeader.Size = New System.Drawing.Size(863, 46)
        Me.PanelHeader.TabIndex = 0
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblInfo.Location = New System.Drawing.Point(10, 5)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(250, 17)
        Me.lblInfo.TabIndex = 13
        Me.lblInfo.Text = "Clave de Bco. / Referencia / Periodo"
        '
        'lblInfo2
        '
        Me.lblInfo2.AutoSize = True
        Me.lblInfo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblInfo2.Location = New System.Drawing.Point(10, 22)
        Me.lblInfo2.Name = "lblInfo2"
        Me.lblInfo2.Size = New System.Drawing.Size(157, 17)
        Me.lblInfo2.TabIndex = 14
        Me.lblInfo2.Text = "Información [Banco]"
        '
        'frmPagosAfactura
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(863, 437)
        Me.Controls.Add(Me.pnlFrmBody)
        Me.Controls.Add(Me.PanelHeader)
        Me.Controls.Add(Me.pnlBotonera)
        Me.Controls.Add(Me.StatusBar)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPagosAfactura"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Información Detallada"
        CType(Me.StatusBarPanelEstado, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBotonera.ResumeLayout(False)
        Me.pnlFrmBody.ResumeLayout(False)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelHeader.ResumeLayout(False)
        Me.PanelHeader.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
