' Compresses and decompresses GZip data for byte arrays, UTF-8 strings and files on disk. The
' string methods wrap the byte methods, so text compressed by CompressString is read back with
' DecompressString.
Imports System.IO
Imports System.IO.Compression

Namespace BusinessLayer
Public Class CLS_GZip
  Public Shared Function CompressBytes(bytes As Byte()) As Byte()
    Using input As IO.MemoryStream = New IO.MemoryStream(bytes)
      Using output = New IO.MemoryStream()
        Using dstream = New IO.Compression.GZipStream(output, IO.Compression.CompressionMode.Compress)
          input.CopyTo(dstream)
        End Using
        ' ToArray is read only after the inner Using ends, because disposing the GZipStream writes
        ' its final block; MemoryStream.ToArray still works after that dispose closes the stream.
        Return output.ToArray
      End Using
    End Using
  End Function

  Public Shared Function DecompressBytes(bytes As Byte()) As Byte()
    Using input As IO.MemoryStream = New IO.MemoryStream(bytes)
      Using output = New IO.MemoryStream()
        Using dstream = New IO.Compression.GZipStream(input, IO.Compression.CompressionMode.Decompress)
          dstream.CopyTo(output)
        End Using
        Return output.ToArray
      End Using
    End Using
  End Function

  ''' <summary>
  ''' UTF-8 here must match the decoding in DecompressString.
  ''' </summary>
  Public Shared Function CompressString(content As String) As Byte()
    Return CompressBytes(Text.Encoding.UTF8.GetBytes(content))
  End Function

  Public Shared Function DecompressString(bytes As Byte()) As String
    Return Text.Encoding.UTF8.GetString(DecompressBytes(bytes))
  End Function

  Public Shared Sub CompressFile(file_to_compress As FileInfo)
    Using original_file_stream As FileStream = file_to_compress.OpenRead()
      ' The ".gz" is appended to the full name, so "a.pdf" becomes "a.pdf.gz"; File.Create
      ' replaces any existing file.
      Using compressed_file_stream As FileStream = File.Create(file_to_compress.FullName + ".gz")
        Using compressor_stream As New GZipStream(compressed_file_stream, CompressionMode.Compress)
          original_file_stream.CopyTo(compressor_stream)
        End Using
      End Using
    End Using
  End Sub

  Public Shared Sub DecompressFile(file_to_decompress As FileInfo)
    Using original_file_stream As FileStream = file_to_decompress.OpenRead()
      ' Only the last extension is removed, so "a.pdf.gz" becomes "a.pdf".
      Using decompressed_file_stream As FileStream = File.Create(file_to_decompress.FullName.Remove(file_to_decompress.FullName.Length - file_to_decompress.Extension.Length))
        Using decompressor_stream As GZipStream = New GZipStream(original_file_stream, CompressionMode.Decompress)
          decompressor_stream.CopyTo(decompressed_file_stream)
        End Using
      End Using
    End Using
  End Sub
End Class
End Namespace
