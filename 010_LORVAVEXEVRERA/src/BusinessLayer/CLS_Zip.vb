Imports Ionic.Zip
Imports System.IO

Namespace BusinessLayer
''' <summary>
''' Clase de manejo de archivos comprimidos .zip
''' </summary>
''' <remarks>
''' Requiere hacer referencia de Ionic.Zip.dll
''' </remarks>
Public Class CLS_Zip

    ''' <summary>
    ''' Comprime un archivo a uno con extensión .zip
    ''' </summary>
    ''' <param name="SourceFileName">Archivo a comprimir</param>
    ''' <param name="TargetZipFile">Archivo .zip destino</param>
    ''' <returns>true si no hay error, Throws si hay error</returns>
    Public Shared Function CompressFile(SourceFileName As String, TargetZipFile As String) As Boolean
        ' The entry name is SourceFileName exactly as passed, path included, not just the file
        ' name.
        Using zip = New ZipFile
            With zip
                .AddEntry(SourceFileName, CLS_FileAccess.GetFileAsByteArray(SourceFileName))
                .Save(TargetZipFile)
            End With
        End Using

        Return True
    End Function

    ''' <summary>
    ''' Comprime un archivo con una cadena de texto proporcionada como contenido de dicho archivo a uno con extensión .zip
    ''' </summary>
    ''' <param name="SourceFileName">Archivo a comprimir</param>
    ''' <param name="Content">Contenido a usar para el archivo a comprimir</param>
    ''' <param name="TargetZipFile">Archivo .zip destino</param>
    ''' <returns>true si no hay error, Throws si hay error</returns>
    Public Shared Function CompressFile(SourceFileName As String, Content As String, TargetZipFile As String) As Boolean
        ' No file is read here; SourceFileName only names the entry, whose content is Content
        ' encoded as UTF-8.
        Using zip = New ZipFile
            With zip
                .AddEntry(SourceFileName, Content, System.Text.Encoding.UTF8)
                .Save(TargetZipFile)
            End With
        End Using

        Return True
    End Function

    ''' <summary>
    ''' Comprime un archivo con un archivo de texto como contenido a uno con extensión .zip
    ''' </summary>
    ''' <param name="SourceFileName">Archivo a comprimir</param>
    ''' <param name="ContentPath">Ruta del Contenido a usar para el archivo a comprimir</param>
    ''' <param name="TargetZipFile">Archivo .zip destino</param>
    ''' <returns>true si no hay error, Throws si hay error</returns>
    Public Shared Function CompressFileByPath(SourceFileName As String, ContentPath As String, TargetZipFile As String) As Boolean
        Using zip = New ZipFile
            With zip
                ' The content file is read as text and re-encoded as UTF-8, so its bytes are not
                ' copied unchanged.
                .AddEntry(SourceFileName, File.ReadAllText(ContentPath), System.Text.Encoding.UTF8)
                .Save(TargetZipFile)
            End With
        End Using

        Return True
    End Function

    ''' <summary>
    ''' Descomprime un archivo Zip para acceder a éste en su formato normal
    ''' </summary>
    ''' <param name="SourceZipFile">Archivo a descomprimir</param>
    ''' <param name="TargetXMLFile">Archivo destino a descomprimir</param>
    ''' <returns>TargetXMLFile. String con la ruta del archivo descomprimido</returns>
    Public Shared Function DecompressFile(SourceZipFile As String, TargetXMLFile As String) As String
        'Se asegura de liberar el acceso al archivo que fue utilizado 'Como { ... }'
        Using zip As ZipFile = ZipFile.Read(SourceZipFile)
            Dim XMLfile As ZipEntry
            ' The entry's content is written to TargetXMLFile itself, overwriting any existing
            ' file, and only the first entry is extracted before returning.
            For Each XMLfile In zip
                Using output As FileStream = File.Create(TargetXMLFile)
                    XMLfile.Extract(output)
                End Using
                Return TargetXMLFile
            Next
        End Using

        ' Reached only for an archive with no entries; nothing is extracted, but the target path
        ' is still returned.
        Return TargetXMLFile
    End Function


End Class
End Namespace
