Namespace Common
''' <summary>
''' Shows a log (frmProgress's action and error logs) read-only in the suite's memo dialog.
''' </summary>
Public Module LogViewer

    Public Sub ShowLog(ByVal title As String, ByVal log As String)
        Using viewer As New LORVAVEX.EVRERA.Forms.Generic.xFrmSimpleMemoEditor()
            viewer.Text = title
            viewer.MemoEdit1.EditValue = log
            viewer.MemoEdit1.Properties.ReadOnly = True
            viewer.ShowDialog()
        End Using
    End Sub

End Module
End Namespace
