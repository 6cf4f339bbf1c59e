
Namespace Welravia.BusinessLayer
    Partial Public Class CLS_ClientConfiguration
        ' The default background and logo names the configuration entity defines.
        Private Const C_DEFAULT_IMAGE_NAME As String = CLS_WelraviaConfigurationInfo.DefaultImageName
        Private Const C_DEFAULT_IMAGE_LOGO_NAME As String = CLS_WelraviaConfigurationInfo.DefaultLogoName
    End Class
End Namespace
