Imports System.Windows.Forms

Namespace BusinessLayer
''' <summary>
''' Clase para manejar las funcionalidades con el OS cliente
''' </summary>
Public Class CLS_Windows

    'MS Windows Version History, MajorMinor
    '3.0      WinNT
    '3.1      WinNT 3.1
    '3.5      WinNT 3.51
    '4.0      Win95
    '4.10     Win98
    '4.90     WinMe
    '5.0      Win2000
    '5.1      WinXP
    '5.2      Win2003
    '6.0      Vista/Win2008
    '6.1      Win7/Win2008R2
    '6.2      Win8
    '6.3      Win8.1
    '10.0     Win10

    ''' <summary>
    ''' Indica que el sistema operativo del cliente sea windows 8, o uno más nuevo
    ''' </summary>
    ''' <returns>True: Si es W8 o más nuevo, False: Si es Windows 7 o inferior</returns>
    Public Shared Function IsWindows8OrNewer() As Boolean

        'Obtener el sistema operativo 
        Dim windows = Environment.OSVersion

        ' Per the table above, 6.2 is Windows 8. On 8.1 and later the reported version depends on
        ' the application manifest, but every reported value is still at least 6.2, so the check
        ' holds.
        Return windows.Platform = PlatformID.Win32NT AndAlso
            (windows.Version.Major > 6 OrElse
             (windows.Version.Major = 6 AndAlso windows.Version.Minor >= 2))

    End Function


End Class
End Namespace
