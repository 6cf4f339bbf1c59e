Imports System.Net
Imports System.IO

Namespace BusinessLayer
Public Class CLS_FTP
  ''' <summary>
  ''' Deletes remote file from ftp server
  ''' </summary>
  ''' <param name="CompleteFTPPath"> It could be or not a directory. Ejm. ftp://asdasd:21/imag/file.pdf </param>
  ''' <param name="UName">optional</param>
  ''' <param name="PWD">optional</param>
  Public Shared Sub DeleteFile(CompleteFTPPath As String, Optional ByVal UName As String = "", Optional ByVal PWD As String = "")
    Try
      Dim reqFTP As FtpWebRequest
      'ftp://xxx.xxx.xxx.xxx/File.pdf
      reqFTP = DirectCast(FtpWebRequest.Create(New Uri(CompleteFTPPath)), FtpWebRequest)
      reqFTP.Credentials = New NetworkCredential(UName, PWD)
      reqFTP.Method = WebRequestMethods.Ftp.DeleteFile
      ' False selects active mode: the server opens the data connection back to this machine.
      reqFTP.UsePassive = False
      Dim response As FtpWebResponse = DirectCast(reqFTP.GetResponse, FtpWebResponse)
      response.Close()
    Catch ex As Exception
      ' Callers get a plain Exception with the path in its message. The original exception is not
      ' attached as inner exception.
      Dim msg As String = String.Format("Ocurrió el eror: {0}, al borrar el archivo remoto: {1}", ex.Message, CompleteFTPPath)
      Console.WriteLine(msg)
      Throw New Exception(msg)
    End Try
  End Sub
  ''' <summary>
  ''' Determine if a remote file exists on the ftp server. The usePassive mode is false in webrequest object.
  ''' </summary>
  ''' <param name="FtpFilePath">Complete path in ftp format. Ejm. ftp://asdasd:21/imag/file.pdf </param>
  ''' <param name="UName">optional</param>
  ''' <param name="PWD">optional</param>
  ''' <returns></returns>
  Public Shared Function FileExist(FtpFilePath As String, Optional ByVal UName As String = "", Optional ByVal PWD As String = "") As Boolean
    Try
      Dim reqFTP As FtpWebRequest
      'ftp://xxx.xxx.xxx.xxx/File.pdf
      reqFTP = DirectCast(FtpWebRequest.Create(New Uri(FtpFilePath)), FtpWebRequest)
      reqFTP.Credentials = New NetworkCredential(UName, PWD)
      reqFTP.Method = WebRequestMethods.Ftp.GetFileSize
      reqFTP.UsePassive = False
      Dim response As FtpWebResponse = DirectCast(reqFTP.GetResponse, FtpWebResponse)
      response.Close()
      Return True
    Catch ex As Exception
      ' Any failure, including wrong credentials, a bad URI or an unreachable server, is reported
      ' as a missing file.
      Return False
    End Try
  End Function
  ''' <summary>
  '''  Determine if a remote ftp folder exists.
  ''' </summary>
  ''' <param name="dir">It looks like or not a complete path. Ejm. ftp://asdasd:21/imag/</param>
  ''' <param name="UName">optional</param>
  ''' <param name="PWD">optional</param>
  ''' <returns></returns>
  Public Shared Function FolderExist(dir As String, Optional ByVal UName As String = "", Optional ByVal PWD As String = "") As Boolean
    Dim Result As Boolean = False
    Try
      Dim reqFTP As FtpWebRequest = CType(FtpWebRequest.Create(New Uri(dir)), FtpWebRequest)
      With reqFTP
        .Credentials = New NetworkCredential(UName, PWD)
        ' Existence is probed by listing the folder URI; only a successful reply counts as
        ' existing.
        .Method = WebRequestMethods.Ftp.ListDirectory
        .UseBinary = True
        .UsePassive = False
      End With
      Dim response As FtpWebResponse = Nothing
      Try
        response = CType(reqFTP.GetResponse(), FtpWebResponse)
        response.Close()
        Result = True
        Return Result
      Catch
        If Not response Is Nothing Then
          response.Close()
        End If
        ' Request failures are swallowed and reported as not existing. Only errors before the
        ' request, such as a malformed URI, reach the outer handler and are rethrown.
        Result = False
      End Try

    Catch ex As Exception
      Dim msg = "Se generó el error: " & ex.Message
      Console.WriteLine(msg)
      Throw New Exception(msg)
    End Try
    Return Result
  End Function
  ''' <summary>
  ''' Create a remote ftp folder
  ''' </summary>
  ''' <param name="Folder">Ejm. ftp://asdasd:21/imag/foldername</param>
  ''' <param name="UName">optional</param>
  ''' <param name="PWD">optiona</param>
  Public Shared Sub CreateFolder(Folder As String, Optional ByVal UName As String = "", Optional ByVal PWD As String = "")
    Try
      ' Checking first avoids sending MKD for a folder that already exists. This request keeps the
      ' default passive mode, while the probe uses active mode.
      If Not FolderExist(Folder, UName, PWD) Then
        Dim reqFTP As FtpWebRequest

        reqFTP = DirectCast(FtpWebRequest.Create(New Uri(Folder)), FtpWebRequest)
        reqFTP.Credentials = New NetworkCredential(UName, PWD)
        reqFTP.Method = WebRequestMethods.Ftp.MakeDirectory
        Dim response As FtpWebResponse = DirectCast(reqFTP.GetResponse, FtpWebResponse)
        response.Close()
      End If
    Catch ex As Exception
      Dim msg As String = "Ocurrió el error: " & ex.Message
      Console.WriteLine(msg)
      Throw New Exception(msg)
    End Try
  End Sub
  ''' <summary>
  ''' Create a remote ftp folder Faster than CreateFolder.
  ''' Call to FolderExist eliminado
  ''' </summary>
  ''' <param name="Folder">Ftp folder.Ejm. ftp://asdasd:21/imag/foldername</param>
  ''' <param name="UName">optional</param>
  ''' <param name="PWD">optional</param>
  Public Shared Sub CreateFolderFast(Folder As String, Optional ByVal UName As String = "", Optional ByVal PWD As String = "")
    Try

      Dim reqFTP As FtpWebRequest

      ' There is no existence check. If the server rejects creating an existing folder, this
      ' throws.
      reqFTP = DirectCast(FtpWebRequest.Create(New Uri(Folder)), FtpWebRequest)
      reqFTP.Credentials = New NetworkCredential(UName, PWD)
      reqFTP.Method = WebRequestMethods.Ftp.MakeDirectory
      Dim response As FtpWebResponse = DirectCast(reqFTP.GetResponse, FtpWebResponse)
      response.Close()

    Catch ex As Exception
      Dim msg As String = "Ocurrió el error: " & ex.Message
      Console.WriteLine(msg)
      Throw New Exception(msg)
    End Try
  End Sub
  ''' <summary>
  ''' Upload file .Backupname = FileName + a index if exists.
  ''' </summary>
  ''' <param name="FTPPath"> Ftp folder included ftp protocol and server name. 'Ejm. ftp://asdasd:21/imag/</param>
  ''' <param name="FileName">filename with extension</param>
  ''' <param name="CompleteLocalPath"></param>
  ''' <param name="UName">optional</param>
  ''' <param name="PWD">optional</param>
  ''' <returns>Return the name with extension of the uploaded file on remote server.</returns>
  ''' <remarks>To overcome the problem of overwriting existing file there could be two options. 
  ''' 1. Deleting the remote file and then uploading it. 2. Changing the name of file to something else uploading it. 
  ''' Both options have limitations that why it is something to looked into more in future.</remarks>
  Public Shared Function UploadFileUsingFTP(FTPPath As String, FileName As String, CompleteLocalPath As String, Optional ByVal UName As String = "", Optional ByVal PWD As String = "") As String
    Dim UploadedFilePath As String = Nothing

    Try
      Dim finfo As FileInfo = New FileInfo(CompleteLocalPath)
      Dim sExtension As String
      ' Splits at the last dot, so "a.b.pdf" gives name "a.b" and extension ".pdf". A name
      ' without a dot gets an empty extension.
      Dim iDot As Integer = FileName.LastIndexOf(".")
      If iDot < 0 Then iDot = FileName.Length
      sExtension = FileName.Substring(iDot)
      FileName = FileName.Remove(iDot)

      ' FTPPath is concatenated directly with the file name, so it must end with "/".
      If FileExist(FTPPath & FileName & sExtension, UName, PWD) Then
        'overcome the problem of overwriting existing file Option: 2. Changing the name of file to something else 
        Dim i As Integer = 1
        Dim str_Backupname As String = String.Format("{0}{1}", FileName, i)
        ' If "report.pdf" exists, this tries "report1.pdf", "report2.pdf" and so on. The first
        ' free name is the one uploaded and returned.
        While FileExist(FTPPath & str_Backupname & sExtension, UName, PWD)
          i += 1
          str_Backupname = String.Format("{0}{1}", FileName, i)
        End While
        FileName = str_Backupname
      End If


      Dim reqFTP As FtpWebRequest
      ' criar o objecto FtpWebRequest  
      ' ftp://xxx.xxx.xxx.xxx/File.pdf 
      reqFTP = DirectCast(FtpWebRequest.Create(New Uri(FTPPath & FileName & sExtension)), FtpWebRequest)
      reqFTP.Credentials = New NetworkCredential(UName, PWD)
      ' Isto lembra a conecçao depois que acaba a accao no ftp
      reqFTP.KeepAlive = False
      reqFTP.UsePassive = False
      'especificar o comando    
      reqFTP.Method = WebRequestMethods.Ftp.UploadFile
      'Especificar o modo de transferencia: binario ou ASCII    
      reqFTP.UseBinary = True
      'uploading   
      reqFTP.ContentLength = finfo.Length


      Dim buffLength As Integer = 2048
      ' The bound is an upper index, so the array holds 2049 bytes; each read fills at most 2048.
      Dim buff(buffLength) As Byte

      Using fs As FileStream = finfo.OpenRead()

      Using stream As Stream = reqFTP.GetRequestStream()

      Dim contentLen As Integer = fs.Read(buff, 0, buffLength)

      'enviar os ficheiros para o FtpServer    
      While contentLen <> 0
        stream.Write(buff, 0, contentLen)
        contentLen = fs.Read(buff, 0, buffLength)
      End While

      fs.Close()
      stream.Close()
      End Using
      End Using
      ' The remote name actually used, which can differ from the FileName passed in.
      UploadedFilePath = FileName & sExtension


    Catch ex As Exception
      Dim msg As String = "Ocurrió el error: " & ex.Message
      Console.WriteLine(msg)
      Throw New Exception(msg)
    End Try
    Return UploadedFilePath

  End Function
  ''' <summary>
  ''' Upload file usig a target name CAUTION: Replace existing file 
  ''' </summary>
  ''' <param name="FTPPath"> Ftp folder included ftp protocol and server name. 'Ejm. ftp://asdasd:21/imag/</param>
  ''' <param name="CompleteLocalPath">Complete path to local file</param>
  ''' <param name="TargetFile">Filename to use on server without protocol and server name</param>
  ''' <param name="UName">optional</param>
  ''' <param name="PWD">optional</param>
  ''' <returns>Return the name of the uploaded local file.</returns>
  Public Shared Function UploadFileUsingFTPToTargetFile(FTPPath As String, CompleteLocalPath As String, TargetFile As String, Optional ByVal UName As String = "", Optional ByVal PWD As String = "") As String
    Dim UploadedFilePath As String = Nothing

    Try
      Dim finfo As FileInfo = New FileInfo(CompleteLocalPath)
      Dim reqFTP As FtpWebRequest
      ' criar o objecto FtpWebRequest  
      ' ftp://xxx.xxx.xxx.xxx/File.pdf 
      reqFTP = DirectCast(FtpWebRequest.Create(New Uri(FTPPath & TargetFile)), FtpWebRequest)
      reqFTP.Credentials = New NetworkCredential(UName, PWD)
      ' Isto lembra a conecçao depois que acaba a accao no ftp
      reqFTP.KeepAlive = False
      reqFTP.UsePassive = False
      'especificar o comando    
      reqFTP.Method = WebRequestMethods.Ftp.UploadFile
      'Especificar o modo de transferencia: binario ou ASCII    
      reqFTP.UseBinary = True
      'uploading   
      reqFTP.ContentLength = finfo.Length


      Dim buffLength As Integer = 2048
      Dim buff(buffLength) As Byte

      Using fs As FileStream = finfo.OpenRead()

      Using stream As Stream = reqFTP.GetRequestStream()

      Dim contentLen As Integer = fs.Read(buff, 0, buffLength)

      'enviar os ficheiros para o FtpServer    
      While contentLen <> 0
        stream.Write(buff, 0, contentLen)
        contentLen = fs.Read(buff, 0, buffLength)
      End While

      fs.Close()
      stream.Close()
      End Using
      End Using
      ' Returns the local file name, not TargetFile.
      UploadedFilePath = finfo.Name


    Catch ex As Exception
      Dim msg As String = "Ocurrió el error: " & ex.Message
      Console.WriteLine(msg)
      Throw New Exception(msg)
    End Try
    Return UploadedFilePath

  End Function
  ''' <summary>
  ''' Upload a file using ftp. CAUTION: Replace existing file 
  ''' </summary>
  ''' <param name="CompleteFTPPath">Complete path to remote file.</param>
  ''' <param name="CompleteLocalPath"></param>
  ''' <param name="UName">optional</param>
  ''' <param name="PWD">optional</param>
  Public Shared Sub ReplaceUploadFileUsingFTP(CompleteFTPPath As String, CompleteLocalPath As String, Optional ByVal UName As String = "", Optional ByVal PWD As String = "")
    Try
      Dim finfo As FileInfo = New FileInfo(CompleteLocalPath)
      Dim reqFTP As FtpWebRequest
      ' criar o objecto FtpWebRequest  
      ' ftp://xxx.xxx.xxx.xxx/File.pdf 
      reqFTP = DirectCast(FtpWebRequest.Create(New Uri(CompleteFTPPath)), FtpWebRequest)
      reqFTP.Credentials = New NetworkCredential(UName, PWD)
      ' Isto lembra a conecçao depois que acaba a accao no ftp
      reqFTP.KeepAlive = False
      reqFTP.UsePassive = False
      'especificar o comando    
      reqFTP.Method = WebRequestMethods.Ftp.UploadFile
      'Especificar o modo de transferencia: binario ou ASCII    
      reqFTP.UseBinary = True
      'uploading   
      reqFTP.ContentLength = finfo.Length


      Dim buffLength As Integer = 2048
      Dim buff(buffLength) As Byte

      Using fs As FileStream = finfo.OpenRead()

      Using stream As Stream = reqFTP.GetRequestStream()

      Dim contentLen As Integer = fs.Read(buff, 0, buffLength)

      'enviar os ficheiros para o FtpServer    
      While contentLen <> 0
        stream.Write(buff, 0, contentLen)
        contentLen = fs.Read(buff, 0, buffLength)
      End While

      fs.Close()
      stream.Close()
      End Using
      End Using


    Catch ex As Exception
      Dim msg As String = "Ocurrió el error: " & ex.Message
      Console.WriteLine(msg)
      Throw New Exception(msg)
    End Try

  End Sub
  ''' <summary>
  ''' Download file from ftp server. CAUTION: Replace existing file 
  ''' </summary>
  ''' <param name="CompleteFTPPath">'Ejm. ftp://asdasd:21/imag/file.pdf</param>
  ''' <param name="CompleteLocalPath">Complete path to local file</param>
  ''' <param name="UName">optional</param>
  ''' <param name="PWD">optional</param>
  Public Shared Sub DownLoadFile(CompleteFTPPath As String, CompleteLocalPath As String, Optional ByVal UName As String = "", Optional ByVal PWD As String = "")
    Try
      Dim reqFTP As FtpWebRequest

      reqFTP = DirectCast(FtpWebRequest.Create(New Uri(CompleteFTPPath)), FtpWebRequest)
      reqFTP.Credentials = New NetworkCredential(UName, PWD)
      ' UsePassive is left at its default, passive mode, unlike the other requests in this class.
      reqFTP.Method = WebRequestMethods.Ftp.DownloadFile
      reqFTP.KeepAlive = False
      reqFTP.UseBinary = True

      Using response As FtpWebResponse = DirectCast(reqFTP.GetResponse, FtpWebResponse)


      Using ftpStream As Stream = response.GetResponseStream()


      ' FileMode.Create truncates an existing local file.
      Using fs As FileStream = New FileStream(CompleteLocalPath, FileMode.Create)


      Dim buffer(2047) As Byte
      ' Starts at 1 so the loop runs at least once. The last pass writes zero bytes and ends it.
      Dim readCount As Integer = 1

      While readCount <> 0
        readCount = ftpStream.Read(buffer, 0, buffer.Length)
        fs.Write(buffer, 0, readCount)

      End While
      ftpStream.Close()
      fs.Flush()
      fs.Close()

      ftpStream.Close()
      response.Close()
      End Using
      End Using
      End Using


    Catch ex As Exception
      Dim msg As String = "Ocurrió el error: " & ex.Message
      Console.WriteLine(msg)
      Throw New Exception(msg)
    End Try
  End Sub


End Class
End Namespace
