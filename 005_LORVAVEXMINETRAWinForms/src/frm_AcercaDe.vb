''' <summary>
''' About box, shown by CLS_FormFunctionTrigger.PerformAboutUs: the running
''' program's title, version, description and copyright, read from its assembly.
''' </summary>
Public Class frm_AcercaDe
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frm_AcercaDe_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim asm As System.Reflection.Assembly = If(System.Reflection.Assembly.GetEntryAssembly(), System.Reflection.Assembly.GetExecutingAssembly())
        Dim name As System.Reflection.AssemblyName = asm.GetName()
        Dim title As System.Reflection.AssemblyTitleAttribute = CType(Attribute.GetCustomAttribute(asm, GetType(System.Reflection.AssemblyTitleAttribute)), System.Reflection.AssemblyTitleAttribute)
        Dim description As System.Reflection.AssemblyDescriptionAttribute = CType(Attribute.GetCustomAttribute(asm, GetType(System.Reflection.AssemblyDescriptionAttribute)), System.Reflection.AssemblyDescriptionAttribute)
        Dim copyright As System.Reflection.AssemblyCopyrightAttribute = CType(Attribute.GetCustomAttribute(asm, GetType(System.Reflection.AssemblyCopyrightAttribute)), System.Reflection.AssemblyCopyrightAttribute)
        ProductLabel.Text = If(title IsNot Nothing AndAlso title.Title <> String.Empty, title.Title, name.Name)
        VersionLabel.Text = String.Format("Versión {0}", name.Version)
        DescriptionLabel.Text = If(description IsNot Nothing, description.Description, String.Empty)
        CopyrightLabel.Text = If(copyright IsNot Nothing, copyright.Copyright, String.Empty)
        Me.Text = String.Format("Acerca de {0}", ProductLabel.Text)
    End Sub

    Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles OkButton.Click
        Me.Close()
    End Sub

    Private Sub InitializeComponent()
        Me.ProductLabel = New System.Windows.Forms.Label()
        Me.VersionLabel = New System.Windows.Forms.Label()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.CopyrightLabel = New System.Windows.Forms.Label()
        Me.OkButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        Me.ProductLabel.Location = New System.Drawing.Point(12, 12)
        Me.ProductLabel.Size = New System.Drawing.Size(360, 20)
        Me.ProductLabel.Name = "ProductLabel"
        Me.VersionLabel.Location = New System.Drawing.Point(12, 36)
        Me.VersionLabel.Size = New System.Drawing.Size(360, 20)
        Me.VersionLabel.Name = "VersionLabel"
        Me.DescriptionLabel.Location = New System.Drawing.Point(12, 60)
        Me.DescriptionLabel.Size = New System.Drawing.Size(360, 40)
        Me.DescriptionLabel.Name = "DescriptionLabel"
        Me.CopyrightLabel.Location = New System.Drawing.Point(12, 104)
        Me.CopyrightLabel.Size = New System.Drawing.Size(360, 20)
        Me.CopyrightLabel.Name = "CopyrightLabel"
        Me.OkButton.Location = New System.Drawing.Point(297, 132)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Text = "Aceptar"
        Me.ClientSize = New System.Drawing.Size(384, 167)
        Me.Controls.AddRange(New Control() {Me.ProductLabel, Me.VersionLabel, Me.DescriptionLabel, Me.CopyrightLabel, Me.OkButton})
        Me.Name = "frm_AcercaDe"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents ProductLabel As System.Windows.Forms.Label
    Friend WithEvents VersionLabel As System.Windows.Forms.Label
    Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents CopyrightLabel As System.Windows.Forms.Label
    Friend WithEvents OkButton As DevExpress.XtraEditors.SimpleButton
End Class
