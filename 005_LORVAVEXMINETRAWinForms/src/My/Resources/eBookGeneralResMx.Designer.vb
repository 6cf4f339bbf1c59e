' Strongly typed access to My/Resources/eBookGeneralResMx.resx (manifest resource LORVAVEX.MINETRA.WinForms.eBookGeneralResMx.resources).
' Values are worked out from the callers; images are blank placeholders.
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module eBookGeneralResMx

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("LORVAVEX.MINETRA.WinForms.eBookGeneralResMx", GetType(eBookGeneralResMx).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property msmConfirmDelete() As String
            Get
                Return ResourceManager.GetString("msmConfirmDelete")
            End Get
        End Property

        Friend ReadOnly Property msmErrorCheck() As String
            Get
                Return ResourceManager.GetString("msmErrorCheck")
            End Get
        End Property

        Friend ReadOnly Property msmErrorLoad() As String
            Get
                Return ResourceManager.GetString("msmErrorLoad")
            End Get
        End Property

        Friend ReadOnly Property msmProcError() As String
            Get
                Return ResourceManager.GetString("msmProcError")
            End Get
        End Property

        Friend ReadOnly Property msmRegisterDeleted() As String
            Get
                Return ResourceManager.GetString("msmRegisterDeleted")
            End Get
        End Property

        Friend ReadOnly Property smCaption() As String
            Get
                Return ResourceManager.GetString("smCaption")
            End Get
        End Property

        Friend ReadOnly Property smCarganding() As String
            Get
                Return ResourceManager.GetString("smCarganding")
            End Get
        End Property

        Friend ReadOnly Property smConsoweltOption() As String
            Get
                Return ResourceManager.GetString("smConsoweltOption")
            End Get
        End Property

        Friend ReadOnly Property smDeletting() As String
            Get
                Return ResourceManager.GetString("smDeletting")
            End Get
        End Property

        Friend ReadOnly Property smEventID() As String
            Get
                Return ResourceManager.GetString("smEventID")
            End Get
        End Property

        Friend ReadOnly Property smExporting() As String
            Get
                Return ResourceManager.GetString("smExporting")
            End Get
        End Property

        Friend ReadOnly Property smId() As String
            Get
                Return ResourceManager.GetString("smId")
            End Get
        End Property

        Friend ReadOnly Property smLoading() As String
            Get
                Return ResourceManager.GetString("smLoading")
            End Get
        End Property

        Friend ReadOnly Property smProductName() As String
            Get
                Return ResourceManager.GetString("smProductName")
            End Get
        End Property

        Friend ReadOnly Property smRegisterDeleted() As String
            Get
                Return ResourceManager.GetString("smRegisterDeleted")
            End Get
        End Property

    End Module

End Namespace
