' Strongly typed access to My/Resources/common.resx (manifest resource LORVAVEX.MINETRA.WinForms.common.resources).
' Values are worked out from the callers; images are blank placeholders.
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module common

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("LORVAVEX.MINETRA.WinForms.common", GetType(common).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property ErrorLoadingClientAdditionalData() As String
            Get
                Return ResourceManager.GetString("ErrorLoadingClientAdditionalData")
            End Get
        End Property

        Friend ReadOnly Property ErrorSavingDocument() As String
            Get
                Return ResourceManager.GetString("ErrorSavingDocument")
            End Get
        End Property

        Friend ReadOnly Property ErrorSavingHotel() As String
            Get
                Return ResourceManager.GetString("ErrorSavingHotel")
            End Get
        End Property

        Friend ReadOnly Property ErrorSearchingRelationationChanged() As String
            Get
                Return ResourceManager.GetString("ErrorSearchingRelationationChanged")
            End Get
        End Property

        Friend ReadOnly Property LoadingClientAdditionalDocumentsMsg() As String
            Get
                Return ResourceManager.GetString("LoadingClientAdditionalDocumentsMsg")
            End Get
        End Property

        Friend ReadOnly Property SavingHotelDetailMsg() As String
            Get
                Return ResourceManager.GetString("SavingHotelDetailMsg")
            End Get
        End Property

        Friend ReadOnly Property SimpleAddress() As String
            Get
                Return ResourceManager.GetString("SimpleAddress")
            End Get
        End Property

    End Module

End Namespace
