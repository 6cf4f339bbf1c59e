' DirectoryXtraUser: the contact list of the contact directory window (eBook.Forms.xEBC950010).
' It lists the contacts of the loaded book's header table in a grid
' (GridControl1/GridView1) under its own ribbon group, adds, edits, cancels and deletes contacts, and saves a
' deletion through the book's dataset. objDocumentUI is the capture control of the contact: the window only
' sets its header fields read-only; the book capture control (CTRL_BookCapture) does not build yet, so it
' holds Nothing until one is set.
Namespace eBook.Forms

    Public Class DirectoryXtraUser
        Inherits System.Windows.Forms.UserControl

        Public ReadOnly GridControl1 As DevExpress.XtraGrid.GridControl
        Public ReadOnly GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
        Public ReadOnly RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup

        Private _BookDataset As CoreFoundation.eBook.BusinessLayer.CLS_BookDataset

        ''' <summary>True while the focused contact is one added by AddNewContact and not yet stored.</summary>
        Public bNewRow As Boolean

        ''' <summary>The columns the contacts are looked up by (the contact key first).</summary>
        Public Property ColumnsFieldsName As List(Of String)

        Public Property BookId As Integer

        ''' <summary>The capture control of the focused contact; Nothing until one is set.</summary>
        Public Property objDocumentUI As Object

        Public Sub New()
            GridControl1 = New DevExpress.XtraGrid.GridControl()
            GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
            RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
            GridControl1.MainView = GridView1
            GridView1.GridControl = GridControl1
            GridView1.OptionsBehavior.Editable = False
            GridControl1.Dock = DockStyle.Fill
            Me.Controls.Add(GridControl1)
        End Sub

        ''' <summary>The contacts: the grid shows its header table.</summary>
        Public Property BookDataset As CoreFoundation.eBook.BusinessLayer.CLS_BookDataset
            Get
                Return _BookDataset
            End Get
            Set(ByVal value As CoreFoundation.eBook.BusinessLayer.CLS_BookDataset)
                _BookDataset = value
                bNewRow = False
                GridView1.Columns.Clear()
                GridControl1.DataSource = If(value Is Nothing, Nothing, value.HeaderTable)
                GridView1.PopulateColumns()
            End Set
        End Property

        Public Sub AddNewContact()
            GridView1.OptionsBehavior.Editable = True
            GridView1.AddNewRow()
            bNewRow = True
        End Sub

        Public Sub EditContact()
            GridView1.OptionsBehavior.Editable = True
        End Sub

        ''' <summary>Drops the pending edit or new contact; the grid goes back to read-only.</summary>
        Public Sub CancelContact()
            If _BookDataset IsNot Nothing AndAlso _BookDataset.HeaderTable IsNot Nothing Then _BookDataset.HeaderTable.RejectChanges()
            GridView1.OptionsBehavior.Editable = False
            bNewRow = False
        End Sub

        ''' <summary>Deletes the focused contact and stores the deletion.</summary>
        Public Sub DeleteContact()
            Dim row As DataRow = GridView1.GetFocusedDataRow()
            If row Is Nothing OrElse _BookDataset Is Nothing Then Exit Sub
            row.Delete()
            _BookDataset.Update()
        End Sub

    End Class

    ''' <summary>The contact book's columns the directory window looks contacts up by: the contact key and its name.</summary>
    Friend Module ContactDirectoryColumns
        Friend Const COL_TIRD_PARTY_ID_CONTACTOS_EX As String = CoreFoundation.eBook.EntityObjects.DefaultBooks.CLS_ContactUserInfo.FieldName.Id
        Friend Const COLSHORTNAME As String = CoreFoundation.eBook.EntityObjects.DefaultBooks.CLS_ContactUserInfo.FieldName.Name
    End Module

End Namespace
