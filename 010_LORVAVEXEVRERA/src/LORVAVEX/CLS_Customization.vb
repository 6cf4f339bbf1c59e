' Holds a DevExpress skin name and a culture name and applies them. Apply changes each setting
' only when it is non-empty and differs from the current one, and the culture change reaches only
' the calling thread.
Imports LORVAVEX.EVRERA
Imports System.Threading

Namespace Global.LORVAVEX

    Public Class CLS_Customization

        ''' <summary>
        ''' Defaults to the creating thread's culture, so Apply leaves the culture unchanged unless
        ''' this is reassigned.
        ''' </summary>
        Public Property CultureFormat As String = Thread.CurrentThread.CurrentCulture.Name
        Public Property Theme As String = ""

        Public Sub Apply()
            If Not String.IsNullOrEmpty(Theme) Then
                Dim ThemeActive As String = DevExpress.LookAndFeel.UserLookAndFeel.Default.ActiveSkinName
                If ThemeActive.Equals(Theme) = False Then
                    DevExpress.LookAndFeel.UserLookAndFeel.Default.SetSkinStyle(Theme)
                End If
            End If

            If Not String.IsNullOrEmpty(CultureFormat) Then
                If Thread.CurrentThread.CurrentCulture.Name.Equals(CultureFormat) = False Then
                    Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(CultureFormat)
                End If
            End If
        End Sub

    End Class

End Namespace
