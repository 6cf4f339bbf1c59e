' xEBC560013, the subset's process window: what its callers use while the pieces that hold it stay out of the build.
' xEBC590011's "Procesos" button opens it as New xEBC560013(subset) With {.AllowEditLayout = True}. The constructor is in
' no piece; AllowEditLayout and the m_SubSet that xEBC560013.vb reads stand in xEBC560013.vb, which stays out with
' xEBC560013.2.vb and xEBC560013.3.vb: they rest on the subset viewer that no part holds (CLS_Subset's LoadDataSource,
' CallBack, AddBarButton, EditObject, DeleteObject; V.GetSubSetConfiguration). GridView2 is the view that
' xEBC560013.designer.vb lays out and xEBC560013.vb declares. Bringing xEBC560013.vb in takes these three members out of here.
Namespace eBOOK.Forms
Partial Public Class xEBC560013

    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Private m_SubSet As CLS_SubsetInfo
    Private m_AllowEditLayout As Boolean

    Public Sub New(ByVal subset As CLS_SubsetInfo)
        InitializeComponent()
        m_SubSet = subset
    End Sub

    Public Property AllowEditLayout As Boolean
        Get
            Return m_AllowEditLayout
        End Get
        Set(value As Boolean)
            m_AllowEditLayout = value
        End Set
    End Property

End Class
End Namespace
