Namespace Components
    ''' <summary>
    ''' Maps a grid row number to an index in the icon list of Controls.CLS_ICON_COLUMN.
    ''' </summary>
    Public Delegate Function delegateGetIconIndexForRow(ByVal rowNum As Integer) As Integer
End Namespace
