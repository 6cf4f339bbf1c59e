Option Explicit On
Option Strict On

Namespace eBook.BusinessLayer

    ''' <summary>
    ''' Class to control the write and read actions of the files related to Entity File Attach Information
    ''' </summary>
    Public Class CLS_FileAttach

        ''' <summary>
        ''' Every call in this class goes through this one data-layer instance, so the connection
        ''' string set below applies to all of them.
        ''' </summary>
        Dim dao As New CoreFoundation.eBOOK.DataLayer.CLS_FileAttach

        Public Property ConnectionString As String
            Get
                Return dao.ConnectionString
            End Get
            Set(value As String)
                dao.ConnectionString = value
            End Set
        End Property

        ''' <summary>
        ''' Gets a file attach information object by its code of section(id program) and its id
        ''' </summary>
        Public Function GetFileAttach(ProgramSec As String, SectionId As Integer, IncludeFileData As Boolean) As CoreFoundation.eBook.EntityObjects.CLS_FileAttachInfo
            Return dao.GetFileAttach(ProgramSec, SectionId, IncludeFileData)
        End Function

        ''' <summary>
        ''' Gets a file attach information object by its code of section(id program) and its id and return the choosen file
        ''' </summary>
        Public Function GetFileAttach(ProgramSec As String, SectionId As Integer, IncludeFileData As Boolean, LastRecord As Boolean) As CoreFoundation.eBook.EntityObjects.CLS_FileAttachInfo
            Return dao.GetFileAttach(ProgramSec, SectionId, IncludeFileData, LastRecord)
        End Function

        ''' <summary>
        ''' Gets a file attach information object by its id.
        ''' </summary>
        Public Function GetFileAttach(Id As Int32, IncludeFileData As Boolean) As CoreFoundation.eBook.EntityObjects.CLS_FileAttachInfo
            Return dao.GetFileAttach(Id, IncludeFileData)
        End Function

        ''' <summary>
        ''' Gets the content of a file by its identifier
        ''' </summary>
        ''' <param name="Id">File Identification</param>
        ''' <returns>Byte array with the binary content of the file</returns>
        Public Function GetFileData(Id As Int32) As Byte()
            Return dao.GetFileData(Id)
        End Function

        ''' <summary>
        ''' Gets the content of a file by its code of section(id program).
        ''' </summary>
        ''' <param name="ProgramSec">Identification of the program or process</param>
        ''' <param name="IdSec">Identification of the program and the section</param>
        ''' <returns>Byte array with the binary content of the file</returns>
        Public Function GetFileData(ProgramSec As String, IdSec As Integer) As Byte()
            Return dao.GetFileData(ProgramSec, IdSec, True)
        End Function

        ''' <summary>
        ''' Stores a file attached related with any system object into a database.
        ''' </summary>
        ''' <param name="FileAttachInfo">Entity object with all the information to be stored in the database and the content of the file to store.</param>
        Public Function Save(FileAttachInfo As CoreFoundation.eBook.EntityObjects.CLS_FileAttachInfo) As Integer
            Try
                ' An Id above zero means the record already exists, so it is updated and its own
                ' Id is returned. A zero or negative Id inserts a new record and returns the value
                ' the data layer gives back.
                If FileAttachInfo.Id > 0 Then
                    dao.Update(FileAttachInfo)
                    Return FileAttachInfo.Id
                Else
                    Return dao.Insert(FileAttachInfo)
                End If
            Catch ex As Exception
                Console.WriteLine(String.Format("Class: CLS_FileAttachment => Function: Save => Exception: {0}", ex.Message))
                Throw ex
            End Try
        End Function

        Public Sub Delete(Id As Integer)
            dao.Delete(Id)
        End Sub

        ''' <summary>
        ''' Get the content of the given file and write the file in the given folder.
        ''' </summary>
        ''' <param name="FileAttachInfo">File object with all the information to be stored in the database and the content of the file to store.</param>
        ''' <param name="Path">Target folder where the file will be saved</param>
        Public Function DownloadFileData(FileAttachInfo As CoreFoundation.eBook.EntityObjects.CLS_FileAttachInfo, Path As String) As String
            Dim FullFileName As String = String.Empty
            Dim ReturnValue As String = String.Empty
            Try
                ' A null or blank path throws before anything touches the disk. A missing file
                ' name also throws, below.
                If Path IsNot Nothing AndAlso Path.Trim() <> String.Empty Then
                    Path = LORVAVEX.EVRERA.Funciones.mod_path_(Path)
                    If Not String.IsNullOrEmpty(FileAttachInfo.FileName) Then
                        If Not IO.Directory.Exists(Path) Then IO.Directory.CreateDirectory(Path)
                        ' The file name is appended to the adjusted path as it is, with no
                        ' separator added here.
                        FullFileName = Path & FileAttachInfo.FileName
                        Dim FileInfoInstance As New IO.FileInfo(FullFileName)
                        ' Loads the content when the caller passed none, so FileData is filled in
                        ' even when the local copy ends up being kept.
                        If (FileAttachInfo.FileData Is Nothing OrElse FileAttachInfo.FileData.Length <= 0) Then
                            FileAttachInfo.FileData = GetFileData(FileAttachInfo.ProgramSec, FileAttachInfo.IdSec)
                        End If
                        'if the file doesnt exist, download it
                        If Not FileInfoInstance.Exists Then
                            FileAttachInfo.FileData = GetFileData(FileAttachInfo.ProgramSec, FileAttachInfo.IdSec)
                            If FileAttachInfo.FileData IsNot Nothing Then LORVAVEX.EVRERA.BusinessLayer.CLS_FileAccess.WriteFile(FullFileName, FileAttachInfo.FileData)
                            'if the file already exist, check the file size
                            'If the file is different from the file in the database, download it
                        ElseIf FileInfoInstance.Length <> FileAttachInfo.FileSize Then
                            ' Only the byte length is compared with FileSize, so a local copy of
                            ' the same length is kept unchanged even if its content differs. Here
                            ' an empty result leaves the old file in place, while for a missing
                            ' file only a null result skips the write.
                            FileAttachInfo.FileData = GetFileData(FileAttachInfo.ProgramSec, FileAttachInfo.IdSec)
                            If FileAttachInfo.FileData IsNot Nothing AndAlso FileAttachInfo.FileData.Length > 0 Then LORVAVEX.EVRERA.BusinessLayer.CLS_FileAccess.WriteFile(FullFileName, FileAttachInfo.FileData)
                        End If
                        ' The full path is returned whether the file was written or kept.
                        ReturnValue = FullFileName
                    Else
                        Throw New Exception("The file don't have a name.")
                    End If
                Else
                    Throw New Exception("The path can not be empty.")
                End If

            Catch ex As Exception
                Console.WriteLine("Class: CLS_FileAttach => Method: DownloadFileData => Exception: " & ex.Message)
                Throw ex
            End Try
            Return ReturnValue
        End Function
        ''' <summary>
        ''' Consults the files of the simple help from the database
        ''' </summary>
        Public Function GetSimpleHelpTable() As DataTable
            Return dao.GetSimpleHelpTable()
        End Function
        ''' <summary>
        ''' Stores a file attached related with any system object from any local path into the database.
        ''' </summary>
        ''' <param name="FileAttachInfo">Entity object with all the information to be stored in the database and the content of the file to store.</param>
        ''' <param name="FileFullName">Full name of the file to store.</param>
        Public Function UploadFileData(FileAttachInfo As CoreFoundation.eBook.EntityObjects.CLS_FileAttachInfo, FileFullName As String) As Integer
            Try
                ' A missing local file throws instead of returning zero.
                Dim FileInfoInstance As New IO.FileInfo(FileFullName)
                If FileInfoInstance.Exists Then
                    Dim Data As Byte()
                    Dim FileReaderStream As New IO.FileStream(FileInfoInstance.FullName, IO.FileMode.Open, IO.FileAccess.Read)
                    ReDim Data(CInt(FileReaderStream.Length) - 1)
                    FileReaderStream.Read(Data, 0, CInt(FileReaderStream.Length))

                    ' The limit is 10 * 1024 * 1024 = 10,485,760 bytes. A larger file throws and
                    ' nothing is saved.
                    If FileReaderStream.Length > (10 * 1024 * 1024) Then
                        FileReaderStream.Close()
                        Throw New Exception("The file is too big.")
                    Else
                        ' ContentType takes the extension with its dot, such as ".pdf", not a MIME
                        ' type.
                        FileAttachInfo.FileName = FileInfoInstance.Name
                        FileAttachInfo.FileData = Data
                        FileAttachInfo.ContentType = FileInfoInstance.Extension
                        FileReaderStream.Close()
                        ' Save chooses insert or update from FileAttachInfo.Id, so an Id already
                        ' set on the object overwrites that record.
                        Return Save(FileAttachInfo)
                    End If
                Else
                    Throw New Exception("The file doesn't exist.")
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Find all records according with the content of the File parameter.
        ''' </summary>
        Public Function FindBy(FileAttach As CoreFoundation.eBook.EntityObjects.CLS_FileAttachInfo, IncludeFile As Boolean) As List(Of CoreFoundation.eBook.EntityObjects.CLS_FileAttachInfo)
            Return dao.FindBy(FileAttach, IncludeFile)
        End Function

        ''' <summary>
        ''' Find all records of the simple help according with the content of the File parameter.
        ''' </summary>
        Public Function SimpleHelpFindBy(FileAttach As CoreFoundation.eBook.EntityObjects.CLS_FileAttachInfo) As List(Of CoreFoundation.eBook.EntityObjects.CLS_FileAttachInfo)
            Return dao.SimpleHelpFindBy(FileAttach)
        End Function


        Public Function UpdateTempCrystal(idEf_TemCrystal As Integer, filedata As Byte()) As Integer
            Try

                Return dao.UpdatedbEf_TempCrystal(idEf_TemCrystal, filedata)
            Catch ex As Exception
                Console.WriteLine(String.Format("Class: CLS_FileAttachment => Function: UpdateTempCrystal => Exception: {0}", ex.Message))
                Throw ex
            End Try
        End Function
    End Class
End Namespace
