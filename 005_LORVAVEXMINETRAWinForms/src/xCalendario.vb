''' <summary>
''' Sets up the form when it loads by showing a busy message and wait cursor, putting the form's
''' name in the status bar, and then restoring everything.
''' </summary>
Public Class xCalendario

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

#Region "Devexpress Procedimientos Basicos"

    Private Sub xCalendario_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If bStart = True Then
            bStart = False
            If bEnableEvents = True Then
                ' Both flags are cleared so that any nested Load or event handler skips this block
                ' while setup runs.
                bEnableEvents = False
                SetProgramMessage("Creando Formulario...")
                Me.Cursor = Cursors.WaitCursor
                Me.FormNameBarStaticItem.Caption = Name
                Try
                Finally
                    ' Runs even if setup throws, so the flags, message and cursor are put back.
                    bStart = True
                    bEnableEvents = True
                    SetProgramMessage(String.Empty)
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

#End Region
End Class
