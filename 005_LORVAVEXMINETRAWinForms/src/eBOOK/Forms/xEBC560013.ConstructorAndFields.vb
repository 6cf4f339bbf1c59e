' xEBC560013, the subset's process window: what xEBC560013.vb uses and no piece in the build holds.
' xEBC590011's "Procesos" button opens it as New xEBC560013(subset) With {.AllowEditLayout = True}; the constructor is
' in no piece. m_SubSet (the subset that xEBC560013.vb reads) is declared in xEBC560013.DocumentListGrid.vb under another type, and W,
' the subset viewer, in xEBC560013.SigningCycleGrid.vb; both pieces stay out of the build (see the README), so they stand here.
' xEBC560013.vb's grid (GridControl1, GridView1), its filter group Rv_Group_page_two and its buttons are joined to
' the ones xEBC560013.designer.vb lays out, and its handlers, which no Handles clause names, to those buttons.
Namespace eBOOK.Forms
Partial Public Class xEBC560013

    Private m_SubSet As CLS_SubsetInfo
    Private W As CLS_Subset
    Private ReadOnly V As New CLS_Subset
    Private m_bIsComission As Boolean
    Private m_Literal As Object
    Private Rv_Group_page_two As DevExpress.XtraBars.Ribbon.RibbonPageGroup

    Public Sub New(ByVal subset As CLS_SubsetInfo)
        InitializeComponent()
        m_SubSet = subset
        GridControl1 = GridControl2
        GridView1 = GridView2
        Rv_Group_page_two = RibbonPageGroup4
        AddHandler BtnRefrescar.ItemClick, AddressOf BarButtonLoad_ItemClick
        AddHandler BtnNuevo.ItemClick, AddressOf BarBtnObjectAdd_ItemClick
        AddHandler BtnEditar.ItemClick, AddressOf BarBtnObjectEdit_ItemClick
        AddHandler BtnEliminar.ItemClick, AddressOf BarBtnObjectDelete_ItemClick
        AddHandler FormClosing, AddressOf xEBC560013_FormClosing
    End Sub

    ''' <summary>The viewer takes the subset the window holds when it opens, and lays its processes on the grid.</summary>
    Private Sub xEBC560013_Load(sender As Object, e As EventArgs) Handles Me.Load
        W = New CLS_Subset With {.Subset = m_SubSet, .SubsetGridView = GridView1}
        W.LoadDataSource()
    End Sub

End Class
End Namespace
