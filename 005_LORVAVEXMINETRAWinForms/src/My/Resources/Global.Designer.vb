' Strongly typed access to My/Resources/Global.resx (manifest resource LORVAVEX.MINETRA.WinForms.Global.resources).
' Values are worked out from the callers; images are blank placeholders.
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module [Global]

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("LORVAVEX.MINETRA.WinForms.Global", GetType([Global]).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property eb_SustRechazada() As String
            Get
                Return ResourceManager.GetString("eb_SustRechazada")
            End Get
        End Property

        Friend ReadOnly Property ErrorAutorizanteVacio() As String
            Get
                Return ResourceManager.GetString("ErrorAutorizanteVacio")
            End Get
        End Property

        Friend ReadOnly Property ErrorCamposRemplazosVacio() As String
            Get
                Return ResourceManager.GetString("ErrorCamposRemplazosVacio")
            End Get
        End Property

        Friend ReadOnly Property ErrorFieldMvo() As String
            Get
                Return ResourceManager.GetString("ErrorFieldMvo")
            End Get
        End Property

        Friend ReadOnly Property ErrorIdDoctoVacio() As String
            Get
                Return ResourceManager.GetString("ErrorIdDoctoVacio")
            End Get
        End Property

        Friend ReadOnly Property ErrorMvoDoctoSustitutoVacio() As String
            Get
                Return ResourceManager.GetString("ErrorMvoDoctoSustitutoVacio")
            End Get
        End Property

        Friend ReadOnly Property ErrorNombreAutorizanteVacio() As String
            Get
                Return ResourceManager.GetString("ErrorNombreAutorizanteVacio")
            End Get
        End Property

        Friend ReadOnly Property SustRevView() As String
            Get
                Return ResourceManager.GetString("SustRevView")
            End Get
        End Property

    End Module

End Namespace
