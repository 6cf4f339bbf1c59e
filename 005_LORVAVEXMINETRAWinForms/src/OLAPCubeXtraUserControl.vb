Imports DevExpress.XtraPivotGrid
Imports LORVAVEX.MINETRA.WinForms.eBook.EventArgsObjects
Imports DevExpress.Printing
Imports LORVAVEX.MINETRA.WinForms.eBook.CustomReportObjects
Imports LORVAVEX.MINETRA.WinForms.eBook
Public Class OLAPCubeXtraUserControl

#Region " Dichiarazioni Eventi "
    ''' <summary>
    ''' Raised only for left clicks on a field header.
    ''' </summary>
    Public Event SelectedHeaderChanged(ByVal sender As Object, ByVal e As CLS_SelectedHeaderChangedEventArgs)
    Public Event SelectedPivotGrid(ByVal sender As Object, ByVal e As EventArgs)
#End Region

    ''' <summary>
    ''' La singola colonna è stata selezionata.
    ''' </summary>
    Private Sub PivotGridControl_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PivotGridControl.MouseClick
        Try
            Cursor = Cursors.WaitCursor
            'Raccolgo le informazioni sulla posizione dove è stato effetuato il click
            If e.Button = MouseButtons.Left Then
                Dim hi As PivotGridHitInfo
                hi = Me.PivotGridControl.CalcHitInfo(New Point(e.X, e.Y))

                'Se sono in una colonna determino i dati della stessa 
                If Not hi Is Nothing AndAlso _
                   Not hi.HeadersAreaInfo Is Nothing AndAlso _
                   Not hi.HeadersAreaInfo.Field Is Nothing Then
                    Dim ev As New CLS_SelectedHeaderChangedEventArgs
                    'Popolo l'evento con le informazioni necessarie
                    ev.Field = hi.HeadersAreaInfo.Field
                    'Sollevo l'evento
                    RaiseEvent SelectedHeaderChanged(sender, ev)
                ElseIf Not hi Is Nothing Then
                    ' Left clicks on the grid that hit no header field land here.
                    RaiseEvent SelectedPivotGrid(Me.PivotGridControl, New EventArgs)
                End If
            End If
        Catch ex As Exception
            ' Exceptions thrown by host handlers of both events also end up here, where they are
            ' shown to the user and not rethrown.
            MessageBox.Show(String.Format("Attenzione, errore nella gestione del Mouse Click: {0}", ex.Message))
        Finally
            ' This runs even when a handler throws, and it resets to Default rather than to the
            ' cursor in use before the click.
            Cursor = Cursors.Default
        End Try
    End Sub

End Class
