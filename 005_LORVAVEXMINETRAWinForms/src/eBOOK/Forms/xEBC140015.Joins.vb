' xEBC140015: the members that its parts call and none holds (in no part): whether a load is running,
' the first load by the form's filter, the grid menu's "Mostrar Todo" and the search button.
Namespace eBOOK.Forms
    Partial Public Class xEBC140015

        Private _OnProcess As Boolean

        ''' <summary>True while the book's rows are being loaded.</summary>
        Private Function eBookIsOnProcess() As Boolean
            Return _OnProcess
        End Function

        ''' <summary>Loads the book's rows under the form's PredefinedFilter, as the first activation does.</summary>
        Private Sub LoadCalculatedCells(ByVal filterId As Integer)
            _OnProcess = True
            Try
                LoadCalculatedCells(If(PredefinedFilter, String.Empty), filterId)
            Finally
                _OnProcess = False
            End Try
        End Sub

        ''' <summary>Shows every hidden column again, at the width the visible ones take.</summary>
        Private Sub mnuMostrarTodo_Click(ByVal sender As Object, ByVal e As EventArgs)
            If GridDetail.TableStyles.Count = 0 Then Exit Sub
            For Each column As DataGridColumnStyle In GridDetail.TableStyles(0).GridColumnStyles
                If column.Width = 0 Then column.Width = 80
            Next
        End Sub

        ''' <summary>The search button refreshes the rows under the filter typed.</summary>
        Private Sub RunSearchButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RunSearchButton.Click
            refreshbt(sender, e)
        End Sub
    End Class
End Namespace
