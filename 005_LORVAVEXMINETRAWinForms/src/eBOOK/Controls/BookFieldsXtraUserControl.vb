' A book's template fields in a list, under a group box that carries the book's name; used by the field mapping screens
' xEBC540011, EC540011 and xEBC650010 and the report wizard xEBR120011. Each item
' shows the field's description; its sub-items are the section (H for header, D for detail), the field id, the SQL
' field name, the length and the display format. Setting BookId loads the book and its header and detail fields;
' Fields can also be set directly. With EnableCheck the items have check boxes, and FieldChecked tells each check.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBOOK.Controls
Public Class BookFieldsXtraUserControl
    Inherits DevExpress.XtraEditors.XtraUserControl

    Public WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Public WithEvents lsvCampos As System.Windows.Forms.ListView

    Private m_BookId As Integer
    Private m_Book As CLS_BookInfo
    Private m_Fields As CLS_Template_Field_Collection

    ''' <summary>A check of an item of the list; sender is this control.</summary>
    Public Event FieldChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs)

    Public Property isMasterBook As Boolean

    Public Sub New()
        GroupControl1 = New DevExpress.XtraEditors.GroupControl With {.Name = "GroupControl1", .Dock = DockStyle.Fill}
        lsvCampos = New System.Windows.Forms.ListView With {.Name = "lsvCampos", .Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True, .HideSelection = False, .MultiSelect = False}
        For Each caption As String In New String() {"Campo", "Sección", "Id", "Nombre SQL", "Longitud", "Formato"}
            lsvCampos.Columns.Add(caption, If(caption = "Campo", 160, 70))
        Next
        GroupControl1.Controls.Add(lsvCampos)
        Controls.Add(GroupControl1)
        Size = New Size(260, 300)
    End Sub

    Public Sub New(ByVal BookId As Integer)
        Me.New()
        Me.BookId = BookId
    End Sub

    ''' <summary>The book shown: setting a positive id loads it and its header and detail fields.</summary>
    Public Property BookId As Integer
        Get
            Return m_BookId
        End Get
        Set(ByVal value As Integer)
            m_BookId = value
            If value <= 0 Then Return
            m_Book = New CLS_Book().GetBook(value)
            If m_Book Is Nothing Then Return
            GroupControl1.Text = m_Book.Name
            Fields = CLS_Template_Field_Collection.SortFieldsByTabIndex(CLS_Template_Field_Collection.getTemplateFields(m_Book.TemplateId))
        End Set
    End Property

    Public Property Book As CLS_BookInfo
        Get
            Return m_Book
        End Get
        Set(ByVal value As CLS_BookInfo)
            m_Book = value
            If value IsNot Nothing Then
                m_BookId = value.Id
                GroupControl1.Text = value.Name
            End If
        End Set
    End Property

    Public ReadOnly Property HeaderTableName As String
        Get
            Return If(m_Book Is Nothing, String.Empty, m_Book.HeaderTableName)
        End Get
    End Property

    Public ReadOnly Property DetailTableName As String
        Get
            Return If(m_Book Is Nothing, String.Empty, m_Book.DetailTableName)
        End Get
    End Property

    ''' <summary>The fields listed; setting them refills the list.</summary>
    Public Property Fields As CLS_Template_Field_Collection
        Get
            Return m_Fields
        End Get
        Set(ByVal value As CLS_Template_Field_Collection)
            m_Fields = value
            lsvCampos.Items.Clear()
            If value Is Nothing Then Return
            For Each fi As CLS_Template_Fields In value
                If fi Is Nothing Then Continue For
                Dim section As String = If(fi.SectionType = "D"c OrElse fi.SectionType = "d"c, "D", "H")
                lsvCampos.Items.Add(New ListViewItem(New String() {fi.Description, section, fi.Id.ToString(), fi.FieldName, fi.Length.ToString(), fi.DisplayFormat}))
            Next
        End Set
    End Property

    Public Property EnableCheck As Boolean
        Get
            Return lsvCampos.CheckBoxes
        End Get
        Set(ByVal value As Boolean)
            lsvCampos.CheckBoxes = value
        End Set
    End Property

    ''' <summary>A new control with the same book, fields and checks.</summary>
    Public Function Copy() As BookFieldsXtraUserControl
        Dim result As New BookFieldsXtraUserControl With {.isMasterBook = isMasterBook, .Size = Size, .Dock = Dock}
        result.Book = m_Book
        result.Fields = m_Fields
        result.EnableCheck = EnableCheck
        For i As Integer = 0 To Math.Min(lsvCampos.Items.Count, result.lsvCampos.Items.Count) - 1
            result.lsvCampos.Items(i).Checked = lsvCampos.Items(i).Checked
        Next
        Return result
    End Function

    Private Sub lsvCampos_ItemCheck(ByVal sender As Object, ByVal e As ItemCheckEventArgs) Handles lsvCampos.ItemCheck
        RaiseEvent FieldChecked(Me, e)
    End Sub

    ''' <summary>A field dragged out of the list carries its item.</summary>
    Private Sub lsvCampos_ItemDrag(ByVal sender As Object, ByVal e As ItemDragEventArgs) Handles lsvCampos.ItemDrag
        DoDragDrop(e.Item, DragDropEffects.Copy)
    End Sub
End Class
End Namespace
