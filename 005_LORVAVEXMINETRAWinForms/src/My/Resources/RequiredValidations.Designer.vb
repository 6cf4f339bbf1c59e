' Strongly typed access to My/Resources/RequiredValidations.resx (manifest resource LORVAVEX.MINETRA.WinForms.RequiredValidations.resources).
' Values are worked out from the callers; images are blank placeholders.
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module RequiredValidations

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("LORVAVEX.MINETRA.WinForms.RequiredValidations", GetType(RequiredValidations).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property ClientIsRequired() As String
            Get
                Return ResourceManager.GetString("ClientIsRequired")
            End Get
        End Property

        Friend ReadOnly Property EmpleoEventualesIsRequired() As String
            Get
                Return ResourceManager.GetString("EmpleoEventualesIsRequired")
            End Get
        End Property

        Friend ReadOnly Property EmpleosFijosIsRequired() As String
            Get
                Return ResourceManager.GetString("EmpleosFijosIsRequired")
            End Get
        End Property

        Friend ReadOnly Property HotelNameIsRequired() As String
            Get
                Return ResourceManager.GetString("HotelNameIsRequired")
            End Get
        End Property

        Friend ReadOnly Property NoLisensaIsRequired() As String
            Get
                Return ResourceManager.GetString("NoLisensaIsRequired")
            End Get
        End Property

        Friend ReadOnly Property OrigenEmpleadoIsRequired() As String
            Get
                Return ResourceManager.GetString("OrigenEmpleadoIsRequired")
            End Get
        End Property

        Friend ReadOnly Property RFCIsRequired() As String
            Get
                Return ResourceManager.GetString("RFCIsRequired")
            End Get
        End Property

    End Module

End Namespace
