' TabularBookXtraUserControl: a book's documents as one grid (xEBC850010's detail tabs), its rows the book data set's
' header rows, edited in place and saved by the caller through BookDataset.Update.
' Its caller sets TemplateId, BookDataset and BookId and reads Book, BookGridControl and HeaderFields.
Namespace eBook.Controls
Public Class TabularBookXtraUserControl
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private m_BookDataset As CoreFoundation.eBook.BusinessLayer.CLS_BookDataset
    Private m_BookId As Integer
    Private m_TemplateId As Integer
    Private m_HeaderFields As CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection

    Public ReadOnly Property BookGridControl As DevExpress.XtraGrid.GridControl

    Public Sub New()
        BookGridControl = New DevExpress.XtraGrid.GridControl With {.Dock = DockStyle.Fill, .Name = "BookGridControl"}
        Controls.Add(BookGridControl)
    End Sub

    ''' <summary>The template (view) whose header fields the grid shows; HeaderFields is read from it.</summary>
    Public Property TemplateId As Integer
        Get
            Return m_TemplateId
        End Get
        Set(value As Integer)
            m_TemplateId = value
            m_HeaderFields = CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection.getTemplateFields(value, "H", CONFIG.SystemConnectionString)
        End Set
    End Property

    Public ReadOnly Property HeaderFields As CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection
        Get
            Return m_HeaderFields
        End Get
    End Property

    ''' <summary>The book's documents; the grid shows and edits its header table.</summary>
    Public Property BookDataset As CoreFoundation.eBook.BusinessLayer.CLS_BookDataset
        Get
            Return m_BookDataset
        End Get
        Set(value As CoreFoundation.eBook.BusinessLayer.CLS_BookDataset)
            m_BookDataset = value
            BookGridControl.DataSource = If(value Is Nothing, Nothing, value.HeaderTable)
        End Set
    End Property

    Public Property BookId As Integer
        Get
            Return m_BookId
        End Get
        Set(value As Integer)
            m_BookId = value
            Book = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetBook(value)
        End Set
    End Property

    Public Property Book As CoreFoundation.eBook.EntityObjects.CLS_BookInfo
End Class
End Namespace
