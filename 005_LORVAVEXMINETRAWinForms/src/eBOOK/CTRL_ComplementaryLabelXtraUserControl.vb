' A template's complementary label, used by the capture screen xEBC110014, BookHeaderXtraUserControl and the template
' designer xEBC100013: a caption placed on a header page (ControlConfig gives its
' caption, position and size). In the designer (IsInEditMode) it shows its tab order next to the caption on request.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Namespace eBook
Public Class CTRL_ComplementaryLabelXtraUserControl
    Inherits DevExpress.XtraEditors.XtraUserControl

    Public ReadOnly lbl_Caption As System.Windows.Forms.Label
    Private m_ControlConfig As CLS_ComplementaryTemplateControlInfo

    Public Property IsInEditMode As Boolean

    Public Sub New()
        lbl_Caption = New System.Windows.Forms.Label With {.Name = "lbl_Caption", .Dock = DockStyle.Fill, .Font = New Font("Tahoma", 8.25!, FontStyle.Bold)}
        Controls.Add(lbl_Caption)
        Size = New Size(100, 20)
    End Sub

    Public Property ControlConfig As CLS_ComplementaryTemplateControlInfo
        Get
            Return m_ControlConfig
        End Get
        Set(ByVal value As CLS_ComplementaryTemplateControlInfo)
            m_ControlConfig = value
            If value IsNot Nothing Then
                lbl_Caption.Text = value.Caption
                If Not String.IsNullOrEmpty(value.Name) Then Name = value.Name
            End If
        End Set
    End Property

    ''' <summary>In the designer, shows (True) or hides the control's tab order before its caption.</summary>
    Public Sub ModificaViewTabOrder(ByVal ShowTabOrder As Boolean)
        Dim caption As String = If(m_ControlConfig Is Nothing, lbl_Caption.Text, m_ControlConfig.Caption)
        lbl_Caption.Text = If(ShowTabOrder, String.Format("[{0}] {1}", TabIndex, caption), caption)
    End Sub
End Class
End Namespace
