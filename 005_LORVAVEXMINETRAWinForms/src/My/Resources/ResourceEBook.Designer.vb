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

        Friend ReadOnly Property ChoozeTaskList() As String
            Get
                Return ResourceManager.GetString("ChoozeTaskList")
            End Get
        End Property

        Friend ReadOnly Property fldId() As String
            Get
                Return ResourceManager.GetString("fldId")
            End Get
        End Property

        Friend ReadOnly Property fldIdAyF4x_() As String
            Get
                Return ResourceManager.GetString("fldIdAyF4x_")
            End Get
        End Property

        Friend ReadOnly Property fldName() As String
            Get
                Return ResourceManager.GetString("fldName")
            End Get
        End Property

        Friend ReadOnly Property msgAskForSaveDataBeforeCreateNewDoc_TaskList() As String
            Get
                Return ResourceManager.GetString("msgAskForSaveDataBeforeCreateNewDoc_TaskList")
            End Get
        End Property

        Friend ReadOnly Property msgChooseOneTaskList() As String
            Get
                Return ResourceManager.GetString("msgChooseOneTaskList")
            End Get
        End Property

        Friend ReadOnly Property msgCreateNewDocumentException() As String
            Get
                Return ResourceManager.GetString("msgCreateNewDocumentException")
            End Get
        End Property

        Friend ReadOnly Property msgCreationUserFilter() As String
            Get
                Return ResourceManager.GetString("msgCreationUserFilter")
            End Get
        End Property

        Friend ReadOnly Property msgDoctoNoEncontrado() As String
            Get
                Return ResourceManager.GetString("msgDoctoNoEncontrado")
            End Get
        End Property

        Friend ReadOnly Property msgDoctoNoEspecificado() As String
            Get
                Return ResourceManager.GetString("msgDoctoNoEspecificado")
            End Get
        End Property

        Friend ReadOnly Property msgErrorTitle() As String
            Get
                Return ResourceManager.GetString("msgErrorTitle")
            End Get
        End Property

        Friend ReadOnly Property msgExceptionOnSearchDocument() As String
            Get
                Return ResourceManager.GetString("msgExceptionOnSearchDocument")
            End Get
        End Property

        Friend ReadOnly Property msgInformationTitle() As String
            Get
                Return ResourceManager.GetString("msgInformationTitle")
            End Get
        End Property

        Friend ReadOnly Property msgKeyPressed() As String
            Get
                Return ResourceManager.GetString("msgKeyPressed")
            End Get
        End Property

        Friend ReadOnly Property msgKeyPressedException() As String
            Get
                Return ResourceManager.GetString("msgKeyPressedException")
            End Get
        End Property

        Friend ReadOnly Property msgOnBookDoubleClickBitacora() As String
            Get
                Return ResourceManager.GetString("msgOnBookDoubleClickBitacora")
            End Get
        End Property

        Friend ReadOnly Property msgOnBookDoubleClickException() As String
            Get
                Return ResourceManager.GetString("msgOnBookDoubleClickException")
            End Get
        End Property

        Friend ReadOnly Property msgPostDeleteEventException() As String
            Get
                Return ResourceManager.GetString("msgPostDeleteEventException")
            End Get
        End Property

        Friend ReadOnly Property msgPostLoadEventException() As String
            Get
                Return ResourceManager.GetString("msgPostLoadEventException")
            End Get
        End Property

        Friend ReadOnly Property msgPreDeleteEventException() As String
            Get
                Return ResourceManager.GetString("msgPreDeleteEventException")
            End Get
        End Property

        Friend ReadOnly Property msgProgressBarException() As String
            Get
                Return ResourceManager.GetString("msgProgressBarException")
            End Get
        End Property

        Friend ReadOnly Property msgQuestionSaveBeforeCreateNew() As String
            Get
                Return ResourceManager.GetString("msgQuestionSaveBeforeCreateNew")
            End Get
        End Property

        Friend ReadOnly Property msgResetingControls() As String
            Get
                Return ResourceManager.GetString("msgResetingControls")
            End Get
        End Property

        Friend ReadOnly Property msgResetingControlsError() As String
            Get
                Return ResourceManager.GetString("msgResetingControlsError")
            End Get
        End Property

        Friend ReadOnly Property msgSearchingDocument() As String
            Get
                Return ResourceManager.GetString("msgSearchingDocument")
            End Get
        End Property

        Friend ReadOnly Property msgTaskListTitle() As String
            Get
                Return ResourceManager.GetString("msgTaskListTitle")
            End Get
        End Property

        Friend ReadOnly Property msgTaskListseNotDefinedInBook() As String
            Get
                Return ResourceManager.GetString("msgTaskListseNotDefinedInBook")
            End Get
        End Property

        Friend ReadOnly Property msgWarning() As String
            Get
                Return ResourceManager.GetString("msgWarning")
            End Get
        End Property

        Friend ReadOnly Property strDetailsByUser_Close() As String
            Get
                Return ResourceManager.GetString("strDetailsByUser_Close")
            End Get
        End Property

        Friend ReadOnly Property strSearchFilter() As String
            Get
                Return ResourceManager.GetString("strSearchFilter")
            End Get
        End Property

        Friend ReadOnly Property strSearchFilterClose() As String
            Get
                Return ResourceManager.GetString("strSearchFilterClose")
            End Get
        End Property

    End Module

End Namespace
