Namespace Welravia.Forms
''' <summary>
''' Ribbon configuration, opened by CLS_FormFunctionTrigger.PerformRibbonConfigurationForm:
''' lists the ribbon's pages, groups and items as CLS_RibbonConfiguration stores them, and the menu
''' options no ribbon holds yet.
''' </summary>
Public Class xESC300011
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub xESC300011_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim ribbon As New CLS_RibbonConfiguration
            RibbonGrid.DataSource = ribbon.GetSimpleTable()
            UnassignedGrid.DataSource = ribbon.GetUnassignedOptionMenu()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub InitializeComponent()
        Me.RibbonGrid = New System.Windows.Forms.DataGridView()
        Me.UnassignedGrid = New System.Windows.Forms.DataGridView()
        Me.SuspendLayout()
        Me.RibbonGrid.Dock = DockStyle.Top
        Me.RibbonGrid.Height = 260
        Me.RibbonGrid.ReadOnly = True
        Me.RibbonGrid.Name = "RibbonGrid"
        Me.UnassignedGrid.Dock = DockStyle.Fill
        Me.UnassignedGrid.ReadOnly = True
        Me.UnassignedGrid.Name = "UnassignedGrid"
        Me.ClientSize = New System.Drawing.Size(640, 480)
        Me.Controls.Add(Me.UnassignedGrid)
        Me.Controls.Add(Me.RibbonGrid)
        Me.Name = "xESC300011"
        Me.Text = "Configuración de la cinta de opciones"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents RibbonGrid As System.Windows.Forms.DataGridView
    Friend WithEvents UnassignedGrid As System.Windows.Forms.DataGridView
End Class
End Namespace
