' BookRelationsXtraUserControl: the relations page of the report wizard xEBR120011,
' a scrollable panel that holds one row per relation between the master book and a related book;
' the configuration is valid when every choice box of every row holds a value.
Namespace eBook.Controls
    Public Class BookRelationsXtraUserControl
        Inherits DevExpress.XtraEditors.XtraUserControl

        Friend WithEvents RelationConainerXtraScrollableControl As DevExpress.XtraEditors.XtraScrollableControl

        Public Sub New()
            RelationConainerXtraScrollableControl = New DevExpress.XtraEditors.XtraScrollableControl()
            RelationConainerXtraScrollableControl.Dock = System.Windows.Forms.DockStyle.Fill
            RelationConainerXtraScrollableControl.Name = "RelationConainerXtraScrollableControl"
            Me.Controls.Add(RelationConainerXtraScrollableControl)
        End Sub

        Public Function RelationConfigurationIsValid() As Boolean
            Return AllChosen(RelationConainerXtraScrollableControl)
        End Function

        Private Shared Function AllChosen(parent As System.Windows.Forms.Control) As Boolean
            For Each c As System.Windows.Forms.Control In parent.Controls
                If TypeOf c Is System.Windows.Forms.ComboBox AndAlso CType(c, System.Windows.Forms.ComboBox).SelectedItem Is Nothing Then Return False
                If TypeOf c Is DevExpress.XtraEditors.ComboBoxEdit AndAlso CType(c, DevExpress.XtraEditors.ComboBoxEdit).EditValue Is Nothing Then Return False
                If Not AllChosen(c) Then Return False
            Next
            Return True
        End Function
    End Class
End Namespace
