Imports System.Windows.Forms

Namespace Components
Public Class DataGridEnterEvent
    Inherits DataGrid

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        ' On Enter, the grid passes "{ENTER}" and a zero Short to Keysend.Sendkey and returns True
        ' to mark the key handled; other keys get the base grid handling.
        If msg.WParam.ToInt32 = Keys.Enter Then
            Dim cadena As String
            Dim wordOne As Short
            cadena = "{ENTER}"
            wordOne = 0
            Call Keysend.Sendkey(cadena, wordOne)
            ProcessCmdKey = True
        Else
            ProcessCmdKey = MyBase.ProcessCmdKey(msg, keyData)
        End If
    End Function

End Class
End Namespace
