' Asks the user to pick a folder and returns its path, or an empty string when nothing is chosen
' or the dialog fails, after showing a message.
Imports System.Windows.Forms
Namespace Common.Classes
Public Class CLS_Directory
    Public Shared Function SelectPath() As String
        SelectPath = String.Empty
        Try
            Using SelectedFolder As New FolderBrowserDialog
                With SelectedFolder
                    .Description = "Select the directory"
                    ' The dialog result is ignored; cancelling leaves SelectedPath at its initial
                    ' empty value.
                    .ShowDialog()
                    Dim Path As String = .SelectedPath
                    SelectPath = Path
                End With

            End Using
        Catch ex As Exception
            MessageBox.Show($"There was a problem with the access to the Storage Unit... Please try again or call the service technician. {ex.Message}")
        End Try

    End Function
End Class
End Namespace
