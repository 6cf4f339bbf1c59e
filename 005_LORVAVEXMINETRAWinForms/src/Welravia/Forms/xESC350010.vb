' Shows the properties of an iDocumentable object in a property grid on a ribbon form. The caller
' must set oDocumentable before the form loads, because the load handler binds it to the grid
' once. Both handlers share the bEnableEvents flag. Each one clears the flag while it works and
' restores it in Finally, so events that arrive meanwhile are ignored.
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.MINETRA.WinForms.Welravia.Classes
Imports DevExpress.XtraScheduler.Xml
Imports LORVAVEX.EVRERA.Interfaces
Imports DevExpress.XtraVerticalGrid

Namespace Welravia.Forms
Public Class xESC350010
    Inherits eBookGeneralRibbonForm

    ''' <summary>
    ''' The load handler reads this only once, so set it before the form is shown.
    ''' </summary>
    Friend WithEvents oDocumentable As iDocumentable

#Region "Eventos de Carga"

    Private Sub FORM_LOAD(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' bStart makes the setup run only on the first Load.
        If bStart Then
            bStart = False
            If bEnableEvents Then
                'deshabilitar eventos
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                Me.Text = p.Ea()
                Me.FormNameBarStaticItem.Caption = Me.Name

                Try
                    ' If binding fails, a message box reports the error and the Finally block
                    ' still restores events and the cursor.
                    Me.GridControlSources.SelectedObject = Me.oDocumentable

                Catch ex As Exception
                    MessageBox.Show(String.Format("Ocurrió un error al cargar vista. {0}", ex.Message))
                Finally
                    ' eliminar mensaje de programa
                    SetProgramMessage(String.Empty)

                    ' habilitar eventos
                    bEnableEvents = True
                    ' restaurar cursor
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

#End Region

#Region "Eventos del Formulario"

#Region "Eventos Personalizados"

#End Region

#Region "Eventos Click"
    Private Sub RibbonCancelar_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles RibbonCancelar.ItemClick
        If bEnableEvents Then
            ' deshabilitar eventos
            bEnableEvents = False
            ' cambiar cursor
            Me.Cursor = Cursors.WaitCursor
            Try
                ' A ShowDialog caller receives OK even when the form closes through this button.
                Me.DialogResult = DialogResult.OK
                Me.Close()
            Catch ex As Exception
                MessageBox.Show(String.Format(" {0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                ' habilitar eventos
                bEnableEvents = True
                ' restaurar cursor
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

#End Region

#End Region

End Class
End Namespace
