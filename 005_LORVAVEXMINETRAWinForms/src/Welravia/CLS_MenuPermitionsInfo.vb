Namespace Welravia
''' <summary>
''' The kinds of holder a menu permission is saved for (CLS_MenuPermitions passes
''' them to CoreFoundation's SaveMenuPermitionTipo: 1 user, 2 position, 3 group, as its data layer reads them).
''' </summary>
Public Class CLS_MenuPermitionsInfo
    Public Enum eType
        usuario = 1
        puesto = 2
        grupo = 3
    End Enum
End Class
End Namespace
