' Strongly typed access to My/Resources/Helper.resx (manifest resource LORVAVEX.MINETRA.WinForms.Helper.resources).
' Values are worked out from the callers; images are blank placeholders.
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Helper

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("LORVAVEX.MINETRA.WinForms.Helper", GetType(Helper).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property MSG0020() As String
            Get
                Return ResourceManager.GetString("MSG0020")
            End Get
        End Property

        Friend ReadOnly Property MSG0022() As String
            Get
                Return ResourceManager.GetString("MSG0022")
            End Get
        End Property

        Friend ReadOnly Property MSG0023() As String
            Get
                Return ResourceManager.GetString("MSG0023")
            End Get
        End Property

        Friend ReadOnly Property MSG0024() As String
            Get
                Return ResourceManager.GetString("MSG0024")
            End Get
        End Property

        Friend ReadOnly Property MSG0025() As String
            Get
                Return ResourceManager.GetString("MSG0025")
            End Get
        End Property

        Friend ReadOnly Property MSG0026() As String
            Get
                Return ResourceManager.GetString("MSG0026")
            End Get
        End Property

        Friend ReadOnly Property MSG0027() As String
            Get
                Return ResourceManager.GetString("MSG0027")
            End Get
        End Property

        Friend ReadOnly Property MSG0028() As String
            Get
                Return ResourceManager.GetString("MSG0028")
            End Get
        End Property

        Friend ReadOnly Property MSG0029() As String
            Get
                Return ResourceManager.GetString("MSG0029")
            End Get
        End Property

        Friend ReadOnly Property MSG0030() As String
            Get
                Return ResourceManager.GetString("MSG0030")
            End Get
        End Property

        Friend ReadOnly Property MSG0031() As String
            Get
                Return ResourceManager.GetString("MSG0031")
            End Get
        End Property

        Friend ReadOnly Property MSG0032() As String
            Get
                Return ResourceManager.GetString("MSG0032")
            End Get
        End Property

        Friend ReadOnly Property MSG0033() As String
            Get
                Return ResourceManager.GetString("MSG0033")
            End Get
        End Property

        Friend ReadOnly Property MSG0034() As String
            Get
                Return ResourceManager.GetString("MSG0034")
            End Get
        End Property

    End Module

End Namespace
