' Converts between System.Drawing images and byte arrays, and shrinks an image to a bounded size
' before writing it out as a JPEG file. The conversions go through an in-memory stream.
' ShrinkImage takes either a file path or an already loaded Bitmap; the path overload loads the
' file and hands the Bitmap to the other overload, which takes ownership of it and disposes it.
' Failures are logged to the console and rethrown as a new Exception whose message embeds the
' original one.
Namespace BusinessLayer
Public Class CLS_Image

#Region "CONVERT-FUNCTIONS"
    ''' <summary>
    ''' Saves the image into a memory stream in the requested format and returns the stream's bytes,
    ''' so the array holds an encoded file such as PNG or JPEG rather than raw pixels.
    ''' </summary>
    Public Shared Function ConvertImageToByteArray(ImageToConvert As System.Drawing.Image, FormatOfImage As System.Drawing.Imaging.ImageFormat) As Byte()
        Dim Result As Byte() = Nothing

        Try
            Using stream As New System.IO.MemoryStream()
                ImageToConvert.Save(stream, FormatOfImage)
                Result = stream.ToArray()
            End Using
        Catch ex As Exception
            Dim ErrMessage As String = String.Format("Error al convertir una imagen a un arreglo de bytes. Mensaje: [{0}]", ex.Message)
            System.Console.WriteLine(ErrMessage)
            Throw New Exception(ErrMessage)
        End Try


        Return Result
    End Function

    Public Shared Function GetImageFromByteArray(ByteArray As Byte()) As System.Drawing.Image
        Dim Result As System.Drawing.Image

        If Not ByteArray Is Nothing Then
            ' The memory stream is left open because GDI+ may keep reading from it while the image
            ' lives, and disposing it here would break later use of the returned image.
            Result = System.Drawing.Image.FromStream(New System.IO.MemoryStream(ByteArray))
        Else
            Result = Nothing
        End If

        Return Result
    End Function


    Public Shared Function ShrinkImage(SourceImageFileFullPath As String, TargetImageFileFullPath As String, DesiredWidth As Integer, DesiredHeight As Integer) As Boolean
        Return ShrinkImage(New System.Drawing.Bitmap(SourceImageFileFullPath), TargetImageFileFullPath, DesiredWidth, DesiredHeight)
    End Function
    Public Shared Function ShrinkImage(SourceImage As System.Drawing.Bitmap, TargetImageFileFullPath As String, DesiredWidth As Integer, DesiredHeight As Integer) As Boolean
        Try
            ' Copying into a fresh bitmap of the same size lets the source be disposed right away.
            ' This also releases the lock that a file-loaded Bitmap holds on its file before the
            ' target is written.
            Dim ImageShrinked As System.Drawing.Bitmap = New System.Drawing.Bitmap(SourceImage.Width, SourceImage.Height)
            Dim GraphicInstance As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(ImageShrinked)

            GraphicInstance.DrawImage(SourceImage, 0, 0, ImageShrinked.Width, ImageShrinked.Height)
            GraphicInstance.Dispose()
            SourceImage.Dispose()

            Dim ScaleByAncho As Boolean = False
            Dim ScaleByAlto As Boolean = False

            ' Portrait images taller than DesiredHeight scale to it, and so do images narrower than
            ' DesiredWidth but taller than DesiredHeight. Other images wider than DesiredWidth scale
            ' to that width; any other image keeps nPercent at 1. For example, 600x800 with
            ' DesiredHeight 400 gives 0.5 and 300x400, and 800x600 with DesiredWidth 400 gives 400x300.
            If ImageShrinked.Height > ImageShrinked.Width Then
                ScaleByAncho = False
                ScaleByAlto = ImageShrinked.Height > DesiredHeight
            Else
                ScaleByAncho = ImageShrinked.Width > DesiredWidth
            End If

            If ImageShrinked.Width < DesiredWidth Then
                ScaleByAncho = False
                If ImageShrinked.Height > DesiredHeight Then ScaleByAlto = True
            End If

            '-- Aplicar mejor ajuste a formato estándar 
            Dim nPercent As Single = 1
            If ImageShrinked.Width > 0 Then
                ' The zero checks avoid dividing by zero. At most one of the two flags is true
                ' here, so only one dimension is bounded: 1000x900 with DesiredWidth 800 and
                ' DesiredHeight 400 scales by 0.8 to 800x720.
                If ScaleByAncho Then nPercent = DesiredWidth / ImageShrinked.Width
            End If

            If ImageShrinked.Height > 0 Then
                If ScaleByAlto Then nPercent = DesiredHeight / ImageShrinked.Height
            End If

            ' Assigning the Single product to Integer rounds to nearest with ties to even rather
            ' than truncating, so 333 x 0.5 = 166.5 gives 166.
            Dim NewWidth As Integer = ImageShrinked.Width * nPercent
            Dim NewHeight As Integer = ImageShrinked.Height * nPercent

            Dim NewImage As New System.Drawing.Bitmap(NewWidth, NewHeight)
            GraphicInstance = System.Drawing.Graphics.FromImage(NewImage)

            GraphicInstance.DrawImage(ImageShrinked, 0, 0, NewImage.Width, NewImage.Height)
            ImageShrinked.Dispose()

            Dim EncoderQuality As System.Drawing.Imaging.EncoderParameters = New System.Drawing.Imaging.EncoderParameters(1)
            ' Quality 80 on the JPEG encoder gives up some detail in exchange for a smaller file.
            EncoderQuality.Param(0) = New System.Drawing.Imaging.EncoderParameter(System.Drawing.Imaging.Encoder.Quality, 80)

            Dim ImageEncoderInfo As System.Drawing.Imaging.ImageCodecInfo = Nothing
            Dim ImageEncoders As System.Drawing.Imaging.ImageCodecInfo() = System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders()

            ' The encoder is chosen by MIME type, so the target is written as JPEG whatever
            ' extension TargetImageFileFullPath has.
            For i As Integer = 0 To ImageEncoders.Length - 1
                If ImageEncoders(i).MimeType = "image/jpeg" Then
                    ImageEncoderInfo = ImageEncoders(i)
                    Exit For
                End If
            Next

            NewImage.Save(TargetImageFileFullPath, ImageEncoderInfo, EncoderQuality)

            Dim ImageCompress As System.Drawing.Bitmap = New System.Drawing.Bitmap(TargetImageFileFullPath)
            Dim ImageForDisplay As System.Drawing.Bitmap = New System.Drawing.Bitmap(ImageCompress.Width, ImageCompress.Height)
            Dim GrafPreview As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(ImageForDisplay)
            GrafPreview.DrawImage(ImageCompress, 0, 0, ImageForDisplay.Width, ImageForDisplay.Height)
            GrafPreview.Dispose()

            ImageCompress.Dispose()
            GraphicInstance.Dispose()
            NewImage.Dispose()
            ImageForDisplay.Dispose()

            ' Success is only ever reported as True; any failure surfaces as an exception, never
            ' as False.
            Return True
        Catch ex As Exception
            Dim ErrMessage As String = String.Format("Error al encoger una imagen. Mensaje: [{0}]", ex.Message)
            System.Console.WriteLine(ErrMessage)
            Throw New Exception(ErrMessage)
        End Try
    End Function
#End Region

End Class
End Namespace
