Option Strict On
Option Explicit On

Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("BO_EBOOK.My.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property PREFIJO() As String
            Get
                Return ResourceManager.GetString("PREFIJO", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PREFIJO_SUFIJO() As String
            Get
                Return ResourceManager.GetString("PREFIJO_SUFIJO", resourceCulture)
            End Get
        End Property

    End Module

End Namespace
