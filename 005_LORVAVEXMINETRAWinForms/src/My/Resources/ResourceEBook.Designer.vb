' Strongly typed access to My/Resources/ResourceEBook.resx (manifest resource LORVAVEX.MINETRA.WinForms.ResourceEBook.resources).
' Values are worked out from the callers; images are blank placeholders.
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module ResourceEBook

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("LORVAVEX.MINETRA.WinForms.ResourceEBook", GetType(ResourceEBook).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property CTRL_IntegratorSubset_MESSAGE01() As String
            Get
                Return ResourceManager.GetString("CTRL_IntegratorSubset_MESSAGE01")
            End Get
        End Property

        Friend ReadOnly Property CTRL_IntegratorSubset_MESSAGE02() As String
            Get
                Return ResourceManager.GetString("CTRL_IntegratorSubset_MESSAGE02")
            End Get
        End Property

        Friend ReadOnly Property CTRL_IntegratorSubset_MESSAGE03() As String
            Get
                Return ResourceManager.GetString("CTRL_IntegratorSubset_MESSAGE03")
            End Get
        End Property

        Friend ReadOnly Property CTRL_IntegratorSubset_MESSAGE04() As String
            Get
                Return ResourceManager.GetString("CTRL_IntegratorSubset_MESSAGE04")
            End Get
        End Property

        Friend ReadOnly Property CTRL_IntegratorSubset_MESSAGE05() As String
            Get
                Return ResourceManager.GetString("CTRL_IntegratorSubset_MESSAGE05")
            End Get
        End Property

        Friend ReadOnly Property TitleMessageApplication() As String
            Get
                Return ResourceManager.GetString("TitleMessageApplication")
            End Get
        End Property

    End Module

End Namespace
