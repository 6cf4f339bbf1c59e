' Opened by CTRL_ButtonConfig (the parameters button of a button that runs a
' Minetra element): edits the button's Minetra parameters, kept as "name=value;name=value", for the element
' type OptionType. OK writes the text back into ProcessInfo.MinetraParameters; Cancel leaves it as it was.
Namespace eBook.Forms
    Public Class xEBC760010
        Inherits DevExpress.XtraEditors.XtraForm

        Friend WithEvents ParametersMemoEdit As DevExpress.XtraEditors.MemoEdit
        Friend WithEvents OkSimpleButton As DevExpress.XtraEditors.SimpleButton
        Friend WithEvents CancelSimpleButton As DevExpress.XtraEditors.SimpleButton

        Public Property ProcessInfo As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_ButtonInfo
        Public Property OptionType As CLS_OptionTypeInfo.eMinetraElement

        Public Sub New()
            MyBase.New()
            InitializeComponent()
        End Sub

        Private Sub InitializeComponent()
            Me.ParametersMemoEdit = New DevExpress.XtraEditors.MemoEdit()
            Me.OkSimpleButton = New DevExpress.XtraEditors.SimpleButton()
            Me.CancelSimpleButton = New DevExpress.XtraEditors.SimpleButton()
            Me.SuspendLayout()
            Me.ParametersMemoEdit.Name = "ParametersMemoEdit"
            Me.ParametersMemoEdit.Location = New System.Drawing.Point(12, 12)
            Me.ParametersMemoEdit.Size = New System.Drawing.Size(360, 180)
            Me.OkSimpleButton.Name = "OkSimpleButton"
            Me.OkSimpleButton.Text = "Aceptar"
            Me.OkSimpleButton.Location = New System.Drawing.Point(216, 204)
            Me.OkSimpleButton.Size = New System.Drawing.Size(75, 23)
            Me.CancelSimpleButton.Name = "CancelSimpleButton"
            Me.CancelSimpleButton.Text = "Cancelar"
            Me.CancelSimpleButton.Location = New System.Drawing.Point(297, 204)
            Me.CancelSimpleButton.Size = New System.Drawing.Size(75, 23)
            Me.CancelSimpleButton.DialogResult = DialogResult.Cancel
            Me.Controls.Add(Me.ParametersMemoEdit)
            Me.Controls.Add(Me.OkSimpleButton)
            Me.Controls.Add(Me.CancelSimpleButton)
            Me.AcceptButton = Me.OkSimpleButton
            Me.CancelButton = Me.CancelSimpleButton
            Me.ClientSize = New System.Drawing.Size(384, 239)
            Me.Name = "xEBC760010"
            Me.StartPosition = FormStartPosition.CenterParent
            Me.ResumeLayout(False)
        End Sub

        Private Sub xEBC760010_Load(sender As Object, e As EventArgs) Handles Me.Load
            If ProcessInfo Is Nothing Then ProcessInfo = New CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_ButtonInfo
            Me.Text = OptionType.ToString()
            ParametersMemoEdit.Text = ProcessInfo.MinetraParameters
        End Sub

        Private Sub OkSimpleButton_Click(sender As Object, e As EventArgs) Handles OkSimpleButton.Click
            ProcessInfo.MinetraParameters = ParametersMemoEdit.Text
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End Sub

    End Class
End Namespace
