' Event data for one grid cell: its row and column indices and a Boolean enable value, all
' settable later.
Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.Logic.Data

Public Class DataGridEnableEventArgs
    Inherits EventArgs

    ''' <summary>
    ''' Assigns the auto-properties' implicit underscore-prefixed backing fields directly.
    ''' </summary>
    Public Sub New(ByVal row As Int32, ByVal col As Int32, ByVal val As Boolean)
        _Row = row
        _Column = col
        _EnableValue = val
    End Sub
    Public Property Column As Int32
    Public Property Row As Int32
    Public Property EnableValue As Boolean
End Class
