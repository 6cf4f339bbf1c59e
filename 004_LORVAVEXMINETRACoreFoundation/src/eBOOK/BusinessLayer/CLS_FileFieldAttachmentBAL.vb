' Validates file attachments and stores them by a key of book id, section type, row id and field
' name, passing every read, write and delete to one data-access object. A stored record is
' detected by asking for its file name for that key: an empty result leads to an insert, anything
' else to an update. UploadFile reads a local file into an entity and then follows the same
' insert-or-update choice, while an empty file path deletes the attachment for the key instead.
' Both validation methods throw on the first bad value, so True is the only value they ever
' return.
Option Explicit On
Option Strict On

Namespace eBook.BusinessLayer
    Public Class CLS_FileFieldAttachmentBAL
        ''' <summary>
        ''' Every other method works through this single instance, and the ConnectionString property
        ''' reads and writes its connection string.
        ''' </summary>
        Dim dao As New CoreFoundation.eBook.DataLayer.CLS_FileFieldAttachmentDAO
        Public Property ConnectionString As String
            Get
                Return dao.ConnectionString
            End Get
            Set(value As String)
                dao.ConnectionString = value
            End Set
        End Property
        Public Function GetFileName(BookId As Integer, SectionType As String, RowId As Integer, FieldName As String) As String
            Return dao.GetFileName(BookId, SectionType, RowId, FieldName)
        End Function
        Public Function GetFileData(BookId As Integer, SectionType As String, RowId As Integer, FieldName As String) As Byte()
            Return dao.GetFileData(BookId, SectionType, RowId, FieldName)
        End Function
        ''' <summary>
        ''' Returns the id from Insert (converted with CInt) for a new record, or the entity's own
        ''' Id after an update; any failure reaches the caller as a new Exception whose message
        ''' names this class and method and adds the original message.
        ''' </summary>
        Public Function Save(FileFieldInfo As eBook.EntityObjects.CLS_FileFieldAttachInfo) As Integer
            Try
                If FileConfigurationIsValid(FileFieldInfo:=FileFieldInfo) Then
                    ' A null or empty file name for the four-part key counts as no stored record.
                    If String.IsNullOrEmpty(GetFileName(BookId:=FileFieldInfo.BookId, SectionType:=FileFieldInfo.SectionType, RowId:=FileFieldInfo.RowId, FieldName:=FileFieldInfo.FieldName)) Then
                        Return CInt(dao.Insert(FileFieldInfo))
                    Else
                        dao.Update(FileFieldInfo)
                        Return FileFieldInfo.Id
                    End If
                End If
            Catch ex As Exception
                Dim msg As String = String.Format("Class: CLS_FileFieldAttachmentBAL => Method: Save => Exception: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function
        ''' <summary>
        ''' Checks run in a fixed order and the first failure throws; for example, an entity with
        ''' BookId 0 and an empty FieldName reports only the BookId message. FileSize is checked on
        ''' its own, apart from the length of FileData.
        ''' </summary>
        Function FileConfigurationIsValid(FileFieldInfo As eBook.EntityObjects.CLS_FileFieldAttachInfo) As Boolean
            If FileFieldInfo Is Nothing Then Throw New Exception("The file can't be null.")
            If FileFieldInfo.BookId <= 0 Then Throw New Exception("BookId can not be empty.")
            If String.IsNullOrEmpty(FileFieldInfo.ContentType) Then Throw New Exception("ContentType can not be empty.")
            If String.IsNullOrEmpty(FileFieldInfo.FieldName) Then Throw New Exception("Field name can not be empty.")
            If FileFieldInfo.FileData Is Nothing OrElse FileFieldInfo.FileData.Length <= 0 Then Throw New Exception("The file has no content.")
            If String.IsNullOrEmpty(FileFieldInfo.FileName) Then Throw New Exception("FileName can not be empty.")
            If FileFieldInfo.FileSize <= 0 Then Throw New Exception("The file can not be less or equal to zero.")
            If FileFieldInfo.RowId <= 0 Then Throw New Exception("RowId can not be empty.")
            If String.IsNullOrEmpty(FileFieldInfo.SectionType) Then Throw New Exception("SectionType can't be empty.")
            If String.IsNullOrEmpty(FileFieldInfo.UserInitials) Then Throw New Exception("UserInitials can't be empty.")
            Return True
        End Function
        Public Function DeleteFile(BookId As Integer, SectionType As String, RowId As Integer, FieldName As String) As Integer
            Return dao.Delete(BookId, SectionType, RowId, FieldName)
        End Function
        Public Function DeleteFile(AttachmentId As Integer) As Integer
            Return dao.Delete(AttachmentId)
        End Function
        ''' <summary>
        ''' Returns True after deleting (empty path) or after storing the file, and False when the
        ''' path does not exist or has no extension, e.g. a path ending in "report" with no dot
        ''' stores nothing and returns False.
        ''' </summary>
        Public Function UploadFile(BookId As Integer, SectionType As String, RowId As Integer, FieldName As String, UserInitials As String, FileFullName As String) As Boolean
            Dim FileFieldInfo As eBook.EntityObjects.CLS_FileFieldAttachInfo
            Dim FileInfo As IO.FileInfo
            Dim RecordId As String
            Dim ReturnValue As Boolean
            Try
                ' The key is validated before the empty-path check, so a delete also needs a
                ' positive BookId and RowId.
                If FieldConfigurationIsValid(BookId:=BookId, SectionType:=SectionType, RowId:=RowId, FieldName:=FieldName) Then
                    If String.IsNullOrEmpty(FileFullName) Then
                        Call dao.Delete(BookId, SectionType, RowId, FieldName)
                        Return True
                    End If
                    If IO.File.Exists(FileFullName) AndAlso IO.Path.HasExtension(FileFullName) Then
                        FileInfo = New IO.FileInfo(FileFullName)
                        If FileInfo.Exists Then
                            ' RecordId receives a file name, not an id; it is read before the
                            ' entity is built so that the insert-or-update choice reflects what
                            ' was stored beforehand.
                            RecordId = GetFileName(BookId:=BookId, SectionType:=SectionType, RowId:=RowId, FieldName:=FieldName)
                            Dim data As Byte() = LORVAVEX.EVRERA.BusinessLayer.CLS_FileAccess.GetFileAsByteArray(FileInfo.FullName)
                            ' ContentType gets the extension with its leading dot, such as ".pdf",
                            ' and FileSize is taken from the byte count, so the size check passes
                            ' whenever data has at least one byte.
                            FileFieldInfo = New eBook.EntityObjects.CLS_FileFieldAttachInfo With {.BookId = BookId,
                                                                                                .ContentType = FileInfo.Extension, .FieldName = FieldName,
                                                                                                .FileData = data, .FileName = FileInfo.Name,
                                                                                                .FileSize = data.Length,
                                                                                                .RowId = RowId, .SectionType = SectionType, .UploadDate = Now,
                                                                                                .UserInitials = UserInitials}
                            If FileConfigurationIsValid(FileFieldInfo) Then
                                ' Unlike Save, the id returned by Insert is dropped here; callers
                                ' only get the Boolean.
                                If String.IsNullOrEmpty(RecordId) Then
                                    dao.Insert(FileFieldInfo)
                                Else
                                    dao.Update(FileFieldInfo)
                                End If
                            End If
                            ReturnValue = True
                        End If
                    End If
                End If
            Catch ex As Exception
                Dim msg As String = String.Format("Class: CLS_FileFieldAttachmentBAL => Method: UploadFile => Exception: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return ReturnValue
        End Function
        ''' <summary>
        ''' Throws instead of returning False; FileConfigurationIsValid repeats these key checks and
        ''' adds the content checks.
        ''' </summary>
        Public Function FieldConfigurationIsValid(BookId As Integer, SectionType As String, RowId As Integer, FieldName As String) As Boolean
            If BookId <= 0 Then Throw New Exception("BookId can not be empty.")
            If String.IsNullOrEmpty(SectionType) Then Throw New Exception("SectionType can't be empty.")
            If RowId <= 0 Then Throw New Exception("Row id can't be empty.")
            If String.IsNullOrEmpty(FieldName) Then Throw New Exception("Field name can not be empty.")
            Return True
        End Function
    End Class
End Namespace
