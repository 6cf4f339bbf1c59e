' A selection dialog that shows one book's header read-only and returns the DocumentId of the row
' the user picks. The caller sets BookId, and optionally BookBindingSource, before the form loads.
' Load then calls Load_Normal_Books, which builds a CLS_BookDataset and binds the navigator and
' header control. The save button reads the current row into SelectedDocument and closes with OK.
' bEnableEvents is cleared around each handler to block re-entrant events.
Option Strict On
Option Explicit On

Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer

Namespace eBook
Public Class xEBB170010
    Inherits eBookGeneralRibbonForm

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Despite its name, this handles Load, and clearing bStart makes it run only once. The Finally
    ''' block restores the cursor and bEnableEvents even when loading fails.
    ''' </summary>
    Private Sub xEBB170010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If bStart = True Then
            bStart = False

            If bEnableEvents = True Then
                'Esta variable se usa para eviar que se llamen eventos y se activen controles
                'debido a que el programa se encuentra inicializando
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                FormNameBarStaticItem.Caption = Name
                Try
                    ' CODE
                    Load_Normal_Books()
                    'End'- CODE
                Catch Excep As Exception
                    MessageBox.Show(String.Format("Error al cargar Par1001 : {0}", Excep.Message))
                Finally
                    SetProgramMessage(String.Empty)
                    bEnableEvents = True
                    Cursor = Cursors.Default
                End Try
            End If

        End If

    End Sub


#Region " Private Variables "

    Private mBookId As Integer
    ''' <summary>
    ''' Set only by the save button, so it stays 0 if the form is closed any other way.
    ''' </summary>
    Private mSelectedDocument As Integer

#End Region

#Region " Properties "

    Public Property BookId() As Integer
        Get
            Return mBookId
        End Get
        Set(ByVal Value As Integer)
            mBookId = Value
        End Set
    End Property

    Public ReadOnly Property SelectedDocument() As Integer
        Get
            Return mSelectedDocument
        End Get
    End Property

    Private mBookBindingSource As BindingSource

    ''' <summary>
    ''' A source supplied before load is kept as it is, and its DataSource is not replaced by the
    ''' new dataset's HeaderTable.
    ''' </summary>
    Public Property BookBindingSource() As BindingSource
        Get
            Return mBookBindingSource
        End Get
        Set(ByVal value As BindingSource)
            mBookBindingSource = value
        End Set
    End Property

#End Region


    Private Sub SaveSimpleButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveSimpleButton.Click
        If bEnableEvents = True Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                ' With no source or no current row, nothing happens and the form stays open.
                If BookBindingSource IsNot Nothing AndAlso BookBindingSource.DataSource IsNot Nothing AndAlso BookBindingSource.Current IsNot Nothing Then
                    ' The value goes through ToString before CInt, so a null DocumentId becomes an
                    ' empty string, CInt throws, and the Catch below shows the message.
                    mSelectedDocument = CInt(CType(BookBindingSource.Current, DataRowView).Item("DocumentId").ToString)
                    Me.DialogResult = DialogResult.OK
                    Close()
                End If
            Catch Excep As Exception
                MessageBox.Show(String.Format("Error al intentar salvar el Encabezado del Libro Ver1003 : {0}", Excep.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub
    ' End Sub Boton Salva Libro

#Region " Private Methods "

    ''' <summary>
    ''' Returns True only when BookId is positive; otherwise it falls through, returns the default
    ''' False and binds nothing.
    ''' </summary>
    Private Function Load_Normal_Books() As Boolean

        If BookId > 0 Then

            With BookHeaderXtraUserControl1
                .BookId = BookId

                'Obtiene el objeto dataset de partidas para el libro en curso
                Dim bd As New CLS_BookDataset(BookId, String.Empty)

                If BookBindingSource Is Nothing Then
                    BookBindingSource = New BindingSource()
                    BookBindingSource.DataSource = bd.HeaderTable
                End If

                ' The navigator is bound even when the dataset has no HeaderTable.
                BookBindingNavigator.BindingSource = BookBindingSource

                If bd.HeaderTable IsNot Nothing Then
                    .BookDataset = bd

                    'Actualiza el apuntador del libro para la forma
                    .BookBindingSource = BookBindingSource
                    'Carga los controles del encabezado
                    .LoadControls()

                    ' Called after LoadControls, so the header is view-only and the form serves
                    ' only to choose a row.
                    .objDocumentUI.SetEditControlsAsReadonly()
                End If
            End With

            Return True
        End If

    End Function

#End Region

End Class
End Namespace
