Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports System.IO
Imports System.Drawing.Imaging
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA

Namespace Welravia.BusinessLayer
    ''' <summary>
    ''' Loads and saves the station configuration. It also keeps the background and logo images as
    ''' files the UI can display, and restores them from the database when they are missing.
    ''' </summary>
    Public Class CLS_ClientConfiguration
        Dim rt As New DataLayer.CLS_CONFIG99

        Public Property ConnectionString As String
            Get
                Return rt.ConnectionString
            End Get
            Set(value As String)
                rt.ConnectionString = value
            End Set
        End Property

        ''' <summary>
        ''' Obtiene la configuración de la Estación
        ''' </summary>
        ''' <returns>Item de configuración</returns>
        Public Function GetConfig() As CLS_WelraviaConfigurationInfo
            ' The global flag decides which source the configuration is read from.
            If LORVAVEX.EVRERA.GLOBAL.LoadFromDbMinetra Then Return rt.GetConfigDbMinetra() Else Return rt.GetConfig()
        End Function

        Public Function GetConfig(ByVal UserName As String) As CLS_WelraviaConfigurationInfo
            Return rt.GetConfig(UserName)
        End Function

        ''' <summary>
        ''' Guarda los datos del Item de configuración en la base de datos
        ''' </summary>
        ''' <param name="ConfigInfo">Item de configuración</param>
        ''' <returns>1 si la operación es exitosa, 0 en caso contrario</returns>
        Public Function Save(ByVal ConfigInfo As CLS_WelraviaConfigurationInfo) As Integer
            ' Id 0 marks a record that was never stored, so it is inserted. Any other Id updates
            ' the existing row.
            If ConfigInfo.Id = 0 Then
                Return rt.Insert(ConfigInfo)
            Else
                Return rt.Update(ConfigInfo)
            End If
        End Function

        ''' <summary>
        ''' Elimina la imágen del Item de configuración (se brinda la posibilidad de regresar a la imagen predeterminada del sistema)
        ''' </summary>
        ''' <returns>1 si la operación es exitosa, 0 en caso contrario</returns>
        Public Function ClearImage() As Integer
            Try
                ' Only an existing record (Id > 0) is changed. With no record, nothing is written.
                Dim item As CLS_WelraviaConfigurationInfo = rt.GetConfig(String.Empty)
                If item IsNot Nothing Then
                    If item.Id > 0 Then
                        item.Image = New Byte() {}
                        ' Storing the default name makes GetPublishedImageName take the
                        ' default-image branch from now on.
                        item.ImageName = C_DEFAULT_IMAGE_NAME
                        Return rt.Update(item)
                    End If
                End If
            Catch ex As Exception
                Console.WriteLine(String.Format("CLS_ClientConfiguration.ClearImage: Error al actualizar la Imagen de Fondo. {0}", ex.Message))
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Determina el nombre del archivo físico de la imagen que debe ser desplegada
        ''' </summary>
        ''' <param name="ConfigInfo">Item de configuración</param>
        ''' <returns>Nombre de archivo completo de la imagen de fondo a desplegar en el QuickLaunch</returns>
        Public Function GetPublishedImageName(ByVal ConfigInfo As CLS_WelraviaConfigurationInfo) As String
            ' The default name is returned unchanged when no file could be found or produced.
            Dim sRes As String = C_DEFAULT_IMAGE_NAME
            Dim sImageName As String
            Try
                If ConfigInfo Is Nothing Then
                    Throw New Exception("CLS_ClientConfiguration.GetPubliasedImageName: No se ha establecido la configuración del Cliente")
                Else
                    ' The comparison ignores case.
                    If String.Compare(ConfigInfo.ImageName, C_DEFAULT_IMAGE_NAME, True) <> 0 Then
                        sImageName = ConfigInfo.ImageName
                        ' If the stored path is missing, the file name after the last backslash is
                        ' looked for in the current directory. For example, D:\img\fondo.jpg
                        ' becomes <current dir>\fondo.jpg. With no backslash, the whole name is
                        ' used.
                        If File.Exists(sImageName) Then
                            sRes = ConfigInfo.ImageName
                        Else
                            ' 20150620 El archivo no existe 
                            sImageName = Path.Combine(Environment.CurrentDirectory, sImageName.Substring(sImageName.LastIndexOf("\") + 1))
                            If File.Exists(sImageName) Then
                                ' El archivo existe y ya fue información nuevamente
                                sRes = sImageName
                            Else
                                ' Debe obtener la información de la imagen de la base de datos (Image)
                                Dim arrBytesImage As Byte() = rt.GetImageData()
                                ' The file is written only when the database holds image bytes.
                                ' Otherwise the default name is returned.
                                If arrBytesImage IsNot Nothing AndAlso arrBytesImage.Length > 0 Then
                                    ' The restored copy is written to the current directory, not
                                    ' to the originally stored path.
                                    CLS_FileAccess.WriteFile(sImageName, arrBytesImage)
                                    sRes = sImageName
                                End If
                            End If
                        End If
                    Else
                        ' La imagen predeterminada, despliegue de la imagen y guardado del archivo en el directorio 
                        Dim fn As String
                        ' A relative default name is checked against the current directory. If
                        ' that file is already there, the bare default name is returned and
                        ' nothing is written.
                        If Not File.Exists(C_DEFAULT_IMAGE_NAME) Then
                            fn = Path.Combine(Environment.CurrentDirectory, C_DEFAULT_IMAGE_NAME)
                            ' The built-in bitmap is saved as JPEG under the default name in the
                            ' current directory.
                            Dim arrData As Byte() = CLS_Image.ConvertImageToByteArray(ResourceStrings.GetBitmapG(), ImageFormat.Jpeg)
                            CLS_FileAccess.WriteFile(fn, arrData)
                            sRes = fn
                        End If
                    End If
                End If
            Catch ex As Exception
                Console.WriteLine(String.Format("CLS_ClientConfiguration.GetPublishedImage: Error al obtener la Imagen de Fondo. {0}", ex.Message))
                Throw ex
            End Try
            Return sRes
        End Function

        ''' <summary>
        ''' Instala en la base de datos la imagen especificada como fondo del quick launch
        ''' </summary>
        ''' <param name="ImageFullPath">Nombre de archivo físico de la imagen a cargar (JPG)</param>
        ''' <returns>True si la operación es exitosa, False en caso contrario</returns>
        Public Function InstallBackgroundImage(ByVal ImageFullPath As String) As Boolean
            Dim sRes As Boolean
            Dim item As CLS_WelraviaConfigurationInfo = Nothing
            Try
                ' A missing source file is not an error. The method simply returns False.
                If IO.File.Exists(ImageFullPath) Then
                    item = rt.GetConfig(String.Empty)
                    If item IsNot Nothing AndAlso item.Id > 0 Then
                        ' The image is installed only while the published image is still the
                        ' default one. A custom image has to be removed first with ClearImage,
                        ' otherwise False is returned. This call may also write image files as a
                        ' side effect.
                        If InStr(GetPublishedImageName(item), C_DEFAULT_IMAGE_NAME) > 0 Then
                            item.Image = CLS_FileAccess.GetFileAsByteArray(ImageFullPath)
                            item.ImageName = ImageFullPath
                            Save(item)
                            sRes = True
                        End If
                    Else
                        ' There is no stored configuration record to update.
                        Throw New Exception("No se ha podido actualizar la información de la Imagen de Fondo")
                    End If
                End If
            Catch ex As Exception
                Dim sMsg As String = String.Format("Error al momento de instalar la imagen de fondo. {0}", ex.Message)
                Console.WriteLine(sMsg)
                ' The original exception is not kept. Only its message text is carried into the
                ' new one.
                Throw New Exception(sMsg)
            End Try
            Return sRes

        End Function

        ''' <summary>
        ''' Instala en la base de datos la imagen especificada como fondo del quick launch
        ''' </summary>
        ''' <returns>True si la operación es exitosa, False en caso contrario</returns>
        Public Function InstallBackgroundImage(ByVal ImageBytes As Byte(), ByVal ImagePath As String) As Boolean
            Dim sRes As Boolean
            Dim item As CLS_WelraviaConfigurationInfo = Nothing
            Try
                item = rt.GetConfig(String.Empty)
                If item IsNot Nothing AndAlso item.Id > 0 Then
                    ' This follows the same rule as the path overload. The bytes and name are
                    ' stored exactly as given.
                    If InStr(GetPublishedImageName(item), C_DEFAULT_IMAGE_NAME) > 0 Then
                        item.Image = ImageBytes
                        item.ImageName = ImagePath
                        Save(item)
                        sRes = True
                    End If
                Else
                    Throw New Exception("No se ha podido actualizar la información de la Imagen de Fondo")
                End If
            Catch ex As Exception
                Dim sMsg As String = String.Format("Error al momento de instalar la imagen de fondo. {0}", ex.Message)
                Console.WriteLine(sMsg)
                Throw New Exception(sMsg)
            End Try
            Return sRes
        End Function

        ''' <summary>
        ''' Elimina la imágen del logo de la estación
        ''' </summary>
        ''' <returns>1 si la operación es exitosa, 0 en caso contrario</returns>
        Public Function ClearLogoImage() As Integer
            Try
                Dim item As CLS_WelraviaConfigurationInfo = rt.GetConfig(String.Empty)
                If item IsNot Nothing Then
                    If item.Id > 0 Then
                        item.LogoFileData = New Byte() {}
                        ' Logo counterpart of ClearImage. Storing the default logo name lets
                        ' InstallLogoImage accept a new logo.
                        item.LogoFileName = C_DEFAULT_IMAGE_LOGO_NAME
                        Return rt.Update(item)
                    End If
                End If
            Catch ex As Exception
                Console.WriteLine(String.Format("CLS_ClientConfiguration.ClearLogoImage: Error al actualizar la Imagen de logotipo. {0}", ex.Message))
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Determina el nombre del archivo físico de la imagen que debe ser desplegada
        ''' </summary>
        ''' <param name="ConfigInfo">Item de configuración</param>
        ''' <returns>Nombre de archivo completo de la imagen de fondo a desplegar en el QuickLaunch</returns>
        Public Function GetPublishedLogoImageName(ByVal ConfigInfo As CLS_WelraviaConfigurationInfo) As String
            Dim sRes As String = C_DEFAULT_IMAGE_LOGO_NAME
            Dim sImageName As String
            Try
                If ConfigInfo Is Nothing Then
                    Throw New Exception("CLS_ClientConfiguration.GetPubliasedImageName: No se ha establecido la configuración del Cliente")
                Else
                    ' The logo name is compared against the default logo name, ignoring case.
                    If String.Compare(ConfigInfo.LogoFileName, C_DEFAULT_IMAGE_LOGO_NAME, True) <> 0 Then
                        sImageName = ConfigInfo.LogoFileName
                        If File.Exists(sImageName) Then
                            sRes = ConfigInfo.LogoFileName
                        Else
                            ' Debe obtener la información de la imagen de la base de datos (Image)
                            Dim arrBytesImage As Byte() = rt.GetLogoFileData()
                            If arrBytesImage IsNot Nothing AndAlso arrBytesImage.Length > 0 Then
                                ' Unlike the background image, the restored logo is written back
                                ' to its stored full path.
                                CLS_FileAccess.WriteFile(sImageName, arrBytesImage)
                                sRes = ConfigInfo.LogoFileName
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                Console.WriteLine(String.Format("CLS_ClientConfiguration.GetPublishLogoeImage: Error al obtener la Imagen de logotipo. {0}", ex.Message))
                Throw ex
            End Try
            Return sRes
        End Function

        ''' <summary>
        ''' Obtiene los bytes de imagen del Logo del Configurador.
        ''' </summary>
        ''' <returns>Arreglo de bytes con la imagen del logo</returns>
        Public Function GetLogoFileData() As Byte()
            Return rt.GetLogoFileData()
        End Function

        ''' <summary>
        ''' Instala en la base de datos la imagen especificada como Logo
        ''' </summary>
        ''' <param name="LogoFullPath">Nombre de archivo físico de la imagen a cargar (Logo)</param>
        ''' <returns>True si la operación es exitosa, False en caso contrario</returns>
        Public Function InstallLogoImage(ByVal LogoFullPath As String) As Boolean
            Dim sRes As Boolean
            Dim item As CLS_WelraviaConfigurationInfo = Nothing
            Try
                If IO.File.Exists(LogoFullPath) Then
                    item = rt.GetConfig(String.Empty)
                    If item IsNot Nothing AndAlso item.Id > 0 Then
                        ' The logo is replaced only while the published logo still has the default
                        ' name. Otherwise False is returned.
                        If InStr(GetPublishedLogoImageName(item), C_DEFAULT_IMAGE_LOGO_NAME) > 0 Then
                            item.LogoFileData = CLS_FileAccess.GetFileAsByteArray(LogoFullPath)
                            item.LogoFileName = LogoFullPath
                            Save(item)
                            sRes = True
                        End If
                    Else
                        Throw New Exception("No se ha podido actualizar la información de la Imagen de Fondo")
                    End If
                End If
            Catch ex As Exception
                Dim sMsg As String = String.Format("Error al momento de instalar la imagen de logotipo. {0}", ex.Message)
                Console.WriteLine(sMsg)
                Throw New Exception(sMsg)
            End Try
            Return sRes
        End Function

        Public Function UpdateTrainingProject(ByVal LastProductionProjectId As Integer) As Boolean
            Return rt.UpdateTrainingProject(LastProductionProjectId)
        End Function

        Public Function GetOptionType() As Integer
            Return rt.GetOptionType()
        End Function

        Public Function UpdateOptionTypeId() As Integer
            Return rt.UpdateOptionTypeId
        End Function
    End Class
End Namespace
