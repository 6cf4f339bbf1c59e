' Applies a culture format and visual theme, either from a configuration object copied into the
' shared global customization, or from a skin name picked in the editor and set directly on the
' default DevExpress look and feel.
Imports DevExpress.XtraBars.Ribbon

Imports LORVAVEX.EVRERA

Imports LORVAVEX.MINETRA.LanguageManager
Imports LORVAVEX.MINETRA.Logicals.Welravia
Imports LORVAVEX.MINETRA.WinForms.BaseForms
Imports LORVAVEX.MINETRA.WinForms.Enums

Namespace Welravia.Forms
Partial Public Class xESC320010
    Inherits MINETRA.WinForms.eBookGeneralRibbonForm

    Private y As DevExpress.XtraLayout.EmptySpaceItem

#Region " Métodos: Interfaces (Generadas) ..: "

#Region " Métodos Privados .................: "

    Private Sub pvConfiguration(ByVal pclsConfigInfo As CoreFoundation.Welravia.EntityObjects.CLS_WelraviaConfigurationInfo)

        ' Any error, including a null configuration object, is rethrown as a new Exception whose
        ' text embeds the original message.
        Try
            ' A null or empty value leaves the current global setting unchanged, so a partial
            ' configuration overrides only what it supplies.
            If Not String.IsNullOrEmpty(pclsConfigInfo.CultureFormat) Then
                LORVAVEX.EVRERA.GLOBAL.Customization.CultureFormat = pclsConfigInfo.CultureFormat
            End If
            If Not String.IsNullOrEmpty(pclsConfigInfo.Theme) Then
                LORVAVEX.EVRERA.GLOBAL.Customization.Theme = pclsConfigInfo.Theme
            End If
            ' Apply runs even when neither value was set, re-applying the existing global
            ' settings.
            LORVAVEX.EVRERA.GLOBAL.Customization.Apply()
        Catch ex As Exception
            '16 : Ocurrió el siguiente error: {0}
            Throw New Exception(String.Format(VIS_MSG_000016_01, ex.Message))
        End Try

    End Sub

    Private Sub butSkin_EditValueChanged(sender As Object, e As EventArgs)
        Try
            Dim lstrTheme As String = butSkin.Text
            ' An empty skin name is ignored, and any failure from SetSkinStyle is swallowed, so
            ' the form keeps its current skin.
            If Not String.IsNullOrEmpty(lstrTheme) Then
                DevExpress.LookAndFeel.UserLookAndFeel.Default.SetSkinStyle(lstrTheme)
            End If
        Catch ex As Exception
            ' Continuar
        End Try
    End Sub

#End Region

#End Region

End Class
End Namespace
