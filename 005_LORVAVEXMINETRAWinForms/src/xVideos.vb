' Shows a web page in a ribbon form: the caller sets Url before the form loads, and the Load
' handler navigates the embedded browser there once, showing a wait cursor and loading message.
Imports LORVAVEX.MINETRA.Data
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports LORVAVEX.EVRERA

#Region " Imports "

#End Region

Partial Public Class xVideos
    Inherits eBookGeneralRibbonForm

    Private _Url As String


    ''' <summary>
    ''' Read only in Form_Load, so changing it after the form appears does not navigate again.
    ''' </summary>
    Public Property Url() As String
        Get
            Return Me._Url
        End Get
        Set(ByVal Value As String)
            Me._Url = Value
        End Set
    End Property

    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Both flags are cleared while loading, so a reentrant Load call does nothing.
        If Me.bStart Then

            Me.bStart = False
            If bEnableEvents Then
                Me.bEnableEvents = False
                'Cursor 
                Me.Cursor = Cursors.WaitCursor
                'Nombre de la Forma
                Me.FormNameBarStaticItem.Caption = Me.Name
                'Mensaje del Sistema
                SetProgramMessage(LORVAVEX.MINETRA.Controls.xMessages.Loading)
                Try
                    WebBrowser.Navigate(_Url)
                Catch ex As Exception
                    'Muestra un mensaje de error
                    System.Windows.Forms.MessageBox.Show(ex.Message, xEBookNameFormated, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    ' The Finally block restores both flags, the message and the cursor even when
                    ' Navigate throws.
                    Me.bStart = True
                    Me.bEnableEvents = True
                    'Mensaje del Sistema
                    SetProgramMessage(String.Empty)
                    'Regresa el cursor a la normalidad
                    Me.Cursor = Cursors.Default
                End Try
            End If

        End If

    End Sub

End Class
