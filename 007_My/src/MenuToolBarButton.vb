Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects

''' <summary>
''' A toolbar button that also carries an icon, a font and a menu option; GetMenuOption creates an
''' empty option on first read or after SetMenuOption(Nothing), so it never returns Nothing.
''' </summary>
Public NotInheritable Class MenuToolBarButton

    Inherits ToolBarButton
    Public ButtonIcon As System.Drawing.Icon
    Public ButtonFont As Font
    Private _menuOption As CLS_MenuOptionInfo
    Public Function GetMenuOption() As CLS_MenuOptionInfo
        If Me._menuOption Is Nothing Then Me._menuOption = New CLS_MenuOptionInfo()
        Return Me._menuOption
    End Function
    Public Sub SetMenuOption(ByVal menuOption As CLS_MenuOptionInfo)
        Me._menuOption = menuOption
    End Sub

End Class
