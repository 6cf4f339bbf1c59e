' Strongly typed access to My/Resources/Messages.resx (manifest resource LORVAVEX.MINETRA.WinForms.Messages.resources).
' Values are worked out from the callers; images are blank placeholders.
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Messages

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("LORVAVEX.MINETRA.WinForms.Messages", GetType(Messages).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property ADV_DebeespecificarloscodigosdeUsuario() As String
            Get
                Return ResourceManager.GetString("ADV_DebeespecificarloscodigosdeUsuario")
            End Get
        End Property

        Friend ReadOnly Property Codigo_de_error() As String
            Get
                Return ResourceManager.GetString("Codigo_de_error")
            End Get
        End Property

        Friend ReadOnly Property Confirmacion() As String
            Get
                Return ResourceManager.GetString("Confirmacion")
            End Get
        End Property

        Friend ReadOnly Property DefaultCaption() As String
            Get
                Return ResourceManager.GetString("DefaultCaption")
            End Get
        End Property

        Friend ReadOnly Property ERROR_DebeingresarelnombredeUsuario() As String
            Get
                Return ResourceManager.GetString("ERROR_DebeingresarelnombredeUsuario")
            End Get
        End Property

        Friend ReadOnly Property ERROR_ElusuariodealtaNOesposibleeliminarlo() As String
            Get
                Return ResourceManager.GetString("ERROR_ElusuariodealtaNOesposibleeliminarlo")
            End Get
        End Property

        Friend ReadOnly Property ERROR_FallArevidandoelusuario() As String
            Get
                Return ResourceManager.GetString("ERROR_FallArevidandoelusuario")
            End Get
        End Property

        Friend ReadOnly Property ERROR_NoSeEncontroelJefedelUsuario() As String
            Get
                Return ResourceManager.GetString("ERROR_NoSeEncontroelJefedelUsuario")
            End Get
        End Property

        Friend ReadOnly Property ERROR_ValidandolosdatosdelUsuario() As String
            Get
                Return ResourceManager.GetString("ERROR_ValidandolosdatosdelUsuario")
            End Get
        End Property

        Friend ReadOnly Property EXPORT_TO_EXCEL() As String
            Get
                Return ResourceManager.GetString("EXPORT_TO_EXCEL")
            End Get
        End Property

        Friend ReadOnly Property lbl_errorEnTpassword_keyDown() As String
            Get
                Return ResourceManager.GetString("lbl_errorEnTpassword_keyDown")
            End Get
        End Property

        Friend ReadOnly Property LICENSE_NOT_EXIST() As String
            Get
                Return ResourceManager.GetString("LICENSE_NOT_EXIST")
            End Get
        End Property

        Friend ReadOnly Property MailDearWelravia() As String
            Get
                Return ResourceManager.GetString("MailDearWelravia")
            End Get
        End Property

        Friend ReadOnly Property MailMessageLoginInfo() As String
            Get
                Return ResourceManager.GetString("MailMessageLoginInfo")
            End Get
        End Property

        Friend ReadOnly Property MailMessageTextDefault() As String
            Get
                Return ResourceManager.GetString("MailMessageTextDefault")
            End Get
        End Property

        Friend ReadOnly Property MailMessageWelcomeRoute() As String
            Get
                Return ResourceManager.GetString("MailMessageWelcomeRoute")
            End Get
        End Property

        Friend ReadOnly Property MailMessageWelcomeText() As String
            Get
                Return ResourceManager.GetString("MailMessageWelcomeText")
            End Get
        End Property

        Friend ReadOnly Property MailSubject() As String
            Get
                Return ResourceManager.GetString("MailSubject")
            End Get
        End Property

        Friend ReadOnly Property MSG_BuscandoUsuarios() As String
            Get
                Return ResourceManager.GetString("MSG_BuscandoUsuarios")
            End Get
        End Property

        Friend ReadOnly Property Msg_Elusuarioessiestadodadodebaja() As String
            Get
                Return ResourceManager.GetString("Msg_Elusuarioessiestadodadodebaja")
            End Get
        End Property

        Friend ReadOnly Property MSG_ElUsuariosesalvoexitosamente() As String
            Get
                Return ResourceManager.GetString("MSG_ElUsuariosesalvoexitosamente")
            End Get
        End Property

        Friend ReadOnly Property MSG_ERROR() As String
            Get
                Return ResourceManager.GetString("MSG_ERROR")
            End Get
        End Property

        Friend ReadOnly Property MSG_ERROR_CREANDO_CELDA_GRID() As String
            Get
                Return ResourceManager.GetString("MSG_ERROR_CREANDO_CELDA_GRID")
            End Get
        End Property

        Friend ReadOnly Property MSG_ERROR_EDITANDO_CELDA() As String
            Get
                Return ResourceManager.GetString("MSG_ERROR_EDITANDO_CELDA")
            End Get
        End Property

        Friend ReadOnly Property MSG_ErrorBorrandoelusuarioYaexisteunoconestemismo() As String
            Get
                Return ResourceManager.GetString("MSG_ErrorBorrandoelusuarioYaexisteunoconestemismo")
            End Get
        End Property

        Friend ReadOnly Property MSG_errorBuscando_() As String
            Get
                Return ResourceManager.GetString("MSG_errorBuscando_")
            End Get
        End Property

        Friend ReadOnly Property MSG_ErrorSalvandoelusuario() As String
            Get
                Return ResourceManager.GetString("MSG_ErrorSalvandoelusuario")
            End Get
        End Property

        Friend ReadOnly Property MSG_EscribailosUSUARIOS() As String
            Get
                Return ResourceManager.GetString("MSG_EscribailosUSUARIOS")
            End Get
        End Property

        Friend ReadOnly Property MSG_INFORMACION() As String
            Get
                Return ResourceManager.GetString("MSG_INFORMACION")
            End Get
        End Property

        Friend ReadOnly Property MSG_NOUSUARIOSENCONTRADOS() As String
            Get
                Return ResourceManager.GetString("MSG_NOUSUARIOSENCONTRADOS")
            End Get
        End Property

        Friend ReadOnly Property PRINT_MESSAGE() As String
            Get
                Return ResourceManager.GetString("PRINT_MESSAGE")
            End Get
        End Property

        Friend ReadOnly Property QST_Estaseguroqueladepartamento() As String
            Get
                Return ResourceManager.GetString("QST_Estaseguroqueladepartamento")
            End Get
        End Property

        Friend ReadOnly Property RETRIEVE_THE_DATA() As String
            Get
                Return ResourceManager.GetString("RETRIEVE_THE_DATA")
            End Get
        End Property

        Friend ReadOnly Property EMPLOYEE_LABEL_TEXT_FROM_LORVAVEX() As String
            Get
                Return ResourceManager.GetString("EMPLOYEE_LABEL_TEXT_FROM_LORVAVEX")
            End Get
        End Property

    End Module

End Namespace
