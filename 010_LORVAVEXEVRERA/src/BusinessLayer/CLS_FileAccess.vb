Imports System.IO

Namespace BusinessLayer
Public Class CLS_FileAccess
  ''' <summary>
  ''' Asks for one existing file; returns its full name, or String.Empty when the dialog is cancelled.
  ''' </summary>
  Public Shared Function PerformOpenFileDialog(Filter As String, Title As String, InitialDirectory As String) As String
    Using dlg As New System.Windows.Forms.OpenFileDialog With {.Filter = Filter, .Title = Title, .InitialDirectory = InitialDirectory}
      If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then Return dlg.FileName
    End Using
    Return String.Empty
  End Function
  ''' <summary>
  ''' Write file with file content. FileMode.Create
  ''' </summary>
  ''' <param name="FileFullName">As string, Complete file name with path</param>
  ''' <param name="Data">As byte[]</param>
  ''' <remarks>Resolvió error cuando vicios de cuenta pegados descargados</remarks>
  Public Shared Function WriteFile(FileFullName As String, Data As Byte()) As Boolean
    Try
      Dim i As Integer = 0
      ' Up to three attempts with a one-second pause between them. A persistent failure costs
      ' about two seconds before the last exception is rethrown.
      While i < 3
        Try
          ' A null or blank path and null or empty data are rejected by throwing inside the retry,
          ' so they also go through all three attempts.
          If Not FileFullName Is Nothing AndAlso FileFullName.Trim <> String.Empty AndAlso
            Not Data Is Nothing AndAlso Data.Length > 0 Then
            'Write the byte array to the stream
            Using FS As New FileStream(FileFullName, FileMode.Create, FileAccess.Write)
              FS.Write(Data, CInt(0), Data.Length)
              FS.Close()
            End Using
            Return True
          Else
            Throw New Exception("Parámetros insuficientes o incorrectos")
          End If
        Catch ex As Exception
          i += 1
          If i < 3 Then
            Threading.Thread.Sleep(1000)
          Else
            Throw ex
          End If
        End Try
      End While

    Catch ex As Exception
      Console.WriteLine(String.Format("Se generó un error al intentar escribir el archivo. Descripción: {0}", ex.Message))
      Throw ex
    End Try
  End Function
  ''' <summary>
  ''' Get file data as Byte[] 
  ''' </summary>
  ''' <param name="stream">Data as Stream</param>
  Public Shared Function GetStreamAsByteArray(stream As Stream) As Byte()
    ' Needs a seekable stream. A length over Int32.MaxValue makes Convert.ToInt32 throw
    ' OverflowException.
    Dim streamLength As Int32 = Convert.ToInt32(stream.Length)

    Dim fileData As Byte() = New Byte(streamLength - 1) {}

    ' Read the file into a byte array
    stream.Position = 0
    Dim totalRead As Int32 = 0
    While totalRead < streamLength
      Dim bytesRead As Int32 = stream.Read(fileData, totalRead, streamLength - totalRead)
      If bytesRead = 0 Then Exit While
      totalRead += bytesRead
    End While
    If totalRead < streamLength Then Array.Resize(fileData, totalRead)
    ' Closes the caller's stream.
    stream.Close()

    Return fileData
  End Function
  ''' <summary>
  ''' Write a typed and formatted Text (String) to file 
  ''' </summary>
  ''' <param name="FileName"></param>
  ''' <param name="TextContent">To apply Environment.NewLine into string to achive new lines</param>
  ''' <returns></returns>
  Public Shared Function WriteTextFile(FileName As String, TextContent As String) As Boolean
    Try
      Dim i As Integer = 0
      While i < 3
        Try

          ' Overwrites any existing file; StreamWriter writes UTF-8 by default.
          Using sw As New StreamWriter(FileName)
            sw.Write(TextContent)
          End Using
          Return True
        Catch ex As Exception
          i += 1
          If i < 3 Then
            Threading.Thread.Sleep(1000)
          Else
            Throw ex
          End If
        End Try
      End While
    Catch ex As Exception
      Dim msg As String = "Exception: {0}, Writing File: {1}"
      msg = String.Format(msg, ex.Message, FileName)
      Console.WriteLine(msg)
      Throw New Exception(msg)
    End Try
  End Function
  ''' <summary>
  ''' Read text content from file
  ''' </summary>
  ''' <param name="FileName">Complete path to file</param>
  ''' <returns></returns>
  Public Shared Function ReadTextFile(FileName As String) As String

    Try
      Dim i As Integer = 0
      While i < 3
        Try
          ' A missing file is retried too, so a file that appears within about two seconds is
          ' still read.
          If Not String.IsNullOrEmpty(FileName) AndAlso IO.File.Exists(FileName) Then
            Using sr As New StreamReader(FileName)
              Return sr.ReadToEnd()
            End Using
          Else
            Throw New Exception("Parámetros insuficientes o incorrectos")
          End If
        Catch ex As Exception
          i += 1
          If i < 3 Then
            Threading.Thread.Sleep(1000)
          Else
            Throw ex
          End If
        End Try
      End While
    Catch ex As Exception
      Dim msg As String = "Exception: {0}, Reading File: {1}"
      msg = String.Format(msg, ex.Message, FileName)
      Console.WriteLine(msg)
      Throw New Exception(msg)
    End Try

  End Function
  ''' <summary>
  ''' Read a file as Byte[]
  ''' </summary>
  ''' <param name="FileName">Complete path to file</param>
  ''' <returns>Byte[]</returns>
  Public Shared Function GetFileAsByteArray(FileName As String) As Byte()
    Try
      Dim content As Byte() = Nothing
      'Lee el archivo y lo guarda en un array de byte
      Using FS As New FileStream(FileName, FileMode.Open, FileAccess.Read, FileShare.Read)
        content = New Byte(CInt(FS.Length) - 1) {}

        'Posision in the stream
        FS.Read(content, CInt(0), content.Length)
        FS.Close()
      End Using
      'Retorna el array de byte
      Return content
    Catch ex As Exception
      Dim msg As String = String.Format("Exception: {0}, Reading File:", ex.Message)
      Console.WriteLine(msg)
      Throw New Exception(msg)
    End Try

  End Function
  ''' <summary>
  ''' Move a file from one place to a target directory
  ''' Target name same that existing one
  ''' </summary>
  ''' <param name="FilePath">Complete path to file</param>
  ''' <param name="TargetDirectory">Target directory </param>
  ''' <returns></returns>
  Public Shared Function MoveToDirectory(FilePath As String, TargetDirectory As String) As Boolean
    Dim result As Boolean
    Try
      ' Returns False without throwing when the target directory is empty or the source file does
      ' not exist.
      If Not String.IsNullOrEmpty(TargetDirectory) AndAlso File.Exists(FilePath) Then
        Dim filefrom As New FileInfo(FilePath)
        ' Crear directorio de destino si no existe
        If Not Directory.Exists(TargetDirectory) Then
          Directory.CreateDirectory(TargetDirectory)
        End If
        ' Complete path to new file
        Dim DestFileName As String = Path.Combine(TargetDirectory, filefrom.Name)
        ' Evita error al tratar de sobre escribir un archivo en la misma ubicacion
        If String.Compare(FilePath, DestFileName) <> 0 Then
          ' Borrar el archivo si ya existia, no se puede tratar de mover si ya existe el de destino
          If File.Exists(DestFileName) Then
            ' File.Move throws when the destination exists, so an existing file there is deleted
            ' first and its content is lost.
            File.Delete(DestFileName)
          End If
          ' Mover el archivo PDF
          File.Move(FilePath, DestFileName)
        End If
        ' Also True when source and destination were spelled identically and nothing moved. The
        ' comparison is a plain case-sensitive string compare.
        result = True
      End If
    Catch ex As Exception
      Dim msg As String = String.Format("Se generó el error: {0}, al tratar de mover el archivo.", ex.Message)
      Console.WriteLine(msg)
      Throw New Exception(msg)
    End Try
    Return result
  End Function
  ''' <summary>
  ''' Move file to Directory and new name
  ''' </summary>
  ''' <param name="FilePath">Complete path to file</param>
  ''' <param name="TargetDirectory">Target directory</param>
  ''' <param name="TargetName">Filename with extension</param>
  ''' <returns></returns>
  ''' <remarks>use System.Io.Path</remarks>
  Public Shared Function MoveToDirectory(FilePath As String, TargetDirectory As String, TargetName As String) As Boolean
    Dim result As Boolean
    Dim DestFileName As String
    Try
      If Not String.IsNullOrEmpty(TargetDirectory) AndAlso File.Exists(FilePath) Then
        ' If TargetName is an absolute path, Path.Combine returns it unchanged and TargetDirectory
        ' is ignored.
        Dim filefrom As New FileInfo(FilePath)
        ' Crear directorio de destino si no existe
        If Not Directory.Exists(TargetDirectory) Then
          Directory.CreateDirectory(TargetDirectory)
        End If
        ' Complete path to new file
        DestFileName = Path.Combine(TargetDirectory, TargetName)
        ' Evita error al tratar de sobre escribir un archivo en la misma ubicacion
        If String.Compare(FilePath, DestFileName) <> 0 Then
          ' Borrar el archivo si ya existia, no se puede tratar de mover si ya existe el de destino
          If File.Exists(DestFileName) Then
            File.Delete(DestFileName)
          End If
          ' Mover el archivo PDF
          File.Move(FilePath, DestFileName)
        End If
        result = True
      End If
    Catch ex As Exception
      Dim msg As String = String.Format("Se generó el error: {0}, al tratar de mover el archivo.", ex.Message)
      Console.WriteLine(msg)
      Throw New Exception(msg)
    End Try
    Return result
  End Function
End Class
End Namespace
