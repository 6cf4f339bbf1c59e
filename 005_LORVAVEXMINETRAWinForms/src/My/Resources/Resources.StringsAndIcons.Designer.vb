' The rest of My.Resources.Resources: the entries of My/Resources/Resources.resx
' (manifest resource LORVAVEX.MINETRA.WinForms.Resources.resources) that the part's files read.
' Values are worked out from the callers; images are blank placeholders.
Namespace My.Resources

    Partial Friend Module Resources

        Private valuesMan As Global.System.Resources.ResourceManager

        ' The manager of My/Resources/Resources.resx; xEBW100010 also reads keys through it by name.
        Friend ReadOnly Property ResManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(valuesMan, Nothing) Then
                    valuesMan = New Global.System.Resources.ResourceManager("LORVAVEX.MINETRA.WinForms.Resources", GetType(Resources).Assembly)
                End If
                Return valuesMan
            End Get
        End Property

        Friend ReadOnly Property ALT_A() As String
            Get
                Return ResManager.GetString("ALT_A")
            End Get
        End Property

        Friend ReadOnly Property ALT_B() As String
            Get
                Return ResManager.GetString("ALT_B")
            End Get
        End Property

        Friend ReadOnly Property ALT_C() As String
            Get
                Return ResManager.GetString("ALT_C")
            End Get
        End Property

        Friend ReadOnly Property ALT_CTRL_P() As String
            Get
                Return ResManager.GetString("ALT_CTRL_P")
            End Get
        End Property

        Friend ReadOnly Property ALT_D() As String
            Get
                Return ResManager.GetString("ALT_D")
            End Get
        End Property

        Friend ReadOnly Property ALT_E() As String
            Get
                Return ResManager.GetString("ALT_E")
            End Get
        End Property

        Friend ReadOnly Property ALT_M() As String
            Get
                Return ResManager.GetString("ALT_M")
            End Get
        End Property

        Friend ReadOnly Property AT() As String
            Get
                Return ResManager.GetString("AT")
            End Get
        End Property

        Friend ReadOnly Property cap_WFGM_InvalidValue() As String
            Get
                Return ResManager.GetString("cap_WFGM_InvalidValue")
            End Get
        End Property

        Friend ReadOnly Property CEROSTRING() As String
            Get
                Return ResManager.GetString("CEROSTRING")
            End Get
        End Property

        Friend ReadOnly Property cfgEspiritBooks() As String
            Get
                Return ResManager.GetString("cfgEspiritBooks")
            End Get
        End Property

        Friend ReadOnly Property CMB_ID() As String
            Get
                Return ResManager.GetString("CMB_ID")
            End Get
        End Property

        Friend ReadOnly Property COLUMN_SETTINGS() As String
            Get
                Return ResManager.GetString("COLUMN_SETTINGS")
            End Get
        End Property

        Friend ReadOnly Property Columns_Id() As String
            Get
                Return ResManager.GetString("Columns_Id")
            End Get
        End Property

        Friend ReadOnly Property COMM_MSG_NOT_OPERATION_NOT_COMPLITE_EXCEPTION_0_() As String
            Get
                Return ResManager.GetString("COMM_MSG_NOT_OPERATION_NOT_COMPLITE_EXCEPTION_0_")
            End Get
        End Property

        Friend ReadOnly Property ConfigurationName() As String
            Get
                Return ResManager.GetString("ConfigurationName")
            End Get
        End Property

        Friend ReadOnly Property ConfigureControls() As String
            Get
                Return ResManager.GetString("ConfigureControls")
            End Get
        End Property

        Friend ReadOnly Property CONFIRM() As String
            Get
                Return ResManager.GetString("CONFIRM")
            End Get
        End Property

        Friend ReadOnly Property db_CCId() As String
            Get
                Return ResManager.GetString("db_CCId")
            End Get
        End Property

        Friend ReadOnly Property db_EmptyString() As String
            Get
                Return ResManager.GetString("db_EmptyString")
            End Get
        End Property

        Friend ReadOnly Property db_EmptyZeroPrefix() As String
            Get
                Return ResManager.GetString("db_EmptyZeroPrefix")
            End Get
        End Property

        Friend ReadOnly Property DocumentationPath() As String
            Get
                Return ResManager.GetString("DocumentationPath")
            End Get
        End Property

        Friend ReadOnly Property DumpProses() As String
            Get
                Return ResManager.GetString("DumpProses")
            End Get
        End Property

        Friend ReadOnly Property ER_BOTON_BUSCAR() As String
            Get
                Return ResManager.GetString("ER_BOTON_BUSCAR")
            End Get
        End Property

        Friend ReadOnly Property ER_BOTON_START() As String
            Get
                Return ResManager.GetString("ER_BOTON_START")
            End Get
        End Property

        Friend ReadOnly Property ER_BUSCAR_USUARIO() As String
            Get
                Return ResManager.GetString("ER_BUSCAR_USUARIO")
            End Get
        End Property

        Friend ReadOnly Property ER_CLASS_GETPERMISOS() As String
            Get
                Return ResManager.GetString("ER_CLASS_GETPERMISOS")
            End Get
        End Property

        Friend ReadOnly Property ER_CLASS_OBTENER_SISTEMAS() As String
            Get
                Return ResManager.GetString("ER_CLASS_OBTENER_SISTEMAS")
            End Get
        End Property

        Friend ReadOnly Property ER_EXISTE_USUARIO_INI() As String
            Get
                Return ResManager.GetString("ER_EXISTE_USUARIO_INI")
            End Get
        End Property

        Friend ReadOnly Property ER_NO_USUARIOS_INI() As String
            Get
                Return ResManager.GetString("ER_NO_USUARIOS_INI")
            End Get
        End Property

        Friend ReadOnly Property ER_OBTENER_INF_PUESTO() As String
            Get
                Return ResManager.GetString("ER_OBTENER_INF_PUESTO")
            End Get
        End Property

        Friend ReadOnly Property ER_RETORNAR_USUARIO() As String
            Get
                Return ResManager.GetString("ER_RETORNAR_USUARIO")
            End Get
        End Property

        Friend ReadOnly Property [Error]() As String
            Get
                Return ResManager.GetString("Error")
            End Get
        End Property

        Friend ReadOnly Property Error_BindTable() As String
            Get
                Return ResManager.GetString("Error_BindTable")
            End Get
        End Property

        Friend ReadOnly Property Error_make_obj_Field() As String
            Get
                Return ResManager.GetString("Error_make_obj_Field")
            End Get
        End Property

        Friend ReadOnly Property ERROR_MESSAGE_FORM() As String
            Get
                Return ResManager.GetString("ERROR_MESSAGE_FORM")
            End Get
        End Property

        Friend ReadOnly Property ERROR_QUESTOINS_DIALOG() As String
            Get
                Return ResManager.GetString("ERROR_QUESTOINS_DIALOG")
            End Get
        End Property

        Friend ReadOnly Property Error_SaveMultipleHelp() As String
            Get
                Return ResManager.GetString("Error_SaveMultipleHelp")
            End Get
        End Property

        Friend ReadOnly Property Error_SetDocumentNumber() As String
            Get
                Return ResManager.GetString("Error_SetDocumentNumber")
            End Get
        End Property

        Friend ReadOnly Property Error_txtField_KeyDown() As String
            Get
                Return ResManager.GetString("Error_txtField_KeyDown")
            End Get
        End Property

        Friend ReadOnly Property Error_txtField_KeyPress() As String
            Get
                Return ResManager.GetString("Error_txtField_KeyPress")
            End Get
        End Property

        Friend ReadOnly Property ErrorCargandoControles() As String
            Get
                Return ResManager.GetString("ErrorCargandoControles")
            End Get
        End Property

        Friend ReadOnly Property ErrorCreandoBoton() As String
            Get
                Return ResManager.GetString("ErrorCreandoBoton")
            End Get
        End Property

        Friend ReadOnly Property ErrorCreandoBotonIcono() As String
            Get
                Return ResManager.GetString("ErrorCreandoBotonIcono")
            End Get
        End Property

        Friend ReadOnly Property ErrorCreandoBotonTexto() As String
            Get
                Return ResManager.GetString("ErrorCreandoBotonTexto")
            End Get
        End Property

        Friend ReadOnly Property ErrorOcurred() As String
            Get
                Return ResManager.GetString("ErrorOcurred")
            End Get
        End Property

        Friend ReadOnly Property ErrorShowDbProperties() As String
            Get
                Return ResManager.GetString("ErrorShowDbProperties")
            End Get
        End Property

        Friend ReadOnly Property FORM() As String
            Get
                Return ResManager.GetString("FORM")
            End Get
        End Property

        Friend ReadOnly Property gUI_CommandExecError() As String
            Get
                Return ResManager.GetString("gUI_CommandExecError")
            End Get
        End Property

        Friend ReadOnly Property gUI_ConfirmationOptionCaption() As String
            Get
                Return ResManager.GetString("gUI_ConfirmationOptionCaption")
            End Get
        End Property

        Friend ReadOnly Property gUI_DeleteConfirmation() As String
            Get
                Return ResManager.GetString("gUI_DeleteConfirmation")
            End Get
        End Property

        Friend ReadOnly Property gUI_ErrorAffectedRow() As String
            Get
                Return ResManager.GetString("gUI_ErrorAffectedRow")
            End Get
        End Property

        Friend ReadOnly Property gUI_ErrorDeletingRow() As String
            Get
                Return ResManager.GetString("gUI_ErrorDeletingRow")
            End Get
        End Property

        Friend ReadOnly Property gUI_ErrorFinding() As String
            Get
                Return ResManager.GetString("gUI_ErrorFinding")
            End Get
        End Property

        Friend ReadOnly Property gUI_ErrorProcessRequest() As String
            Get
                Return ResManager.GetString("gUI_ErrorProcessRequest")
            End Get
        End Property

        Friend ReadOnly Property gUI_LoadingNotesManager() As String
            Get
                Return ResManager.GetString("gUI_LoadingNotesManager")
            End Get
        End Property

        Friend ReadOnly Property gUI_No_Rows_Grid() As String
            Get
                Return ResManager.GetString("gUI_No_Rows_Grid")
            End Get
        End Property

        Friend ReadOnly Property gUI_PreparingConFilter() As String
            Get
                Return ResManager.GetString("gUI_PreparingConFilter")
            End Get
        End Property

        Friend ReadOnly Property gUI_SaveDone() As String
            Get
                Return ResManager.GetString("gUI_SaveDone")
            End Get
        End Property

        Friend ReadOnly Property gUI_SaveError() As String
            Get
                Return ResManager.GetString("gUI_SaveError")
            End Get
        End Property

        Friend ReadOnly Property gUI_SaveException() As String
            Get
                Return ResManager.GetString("gUI_SaveException")
            End Get
        End Property

        Friend ReadOnly Property gUI_SaveMCaption() As String
            Get
                Return ResManager.GetString("gUI_SaveMCaption")
            End Get
        End Property

        Friend ReadOnly Property gUI_SavingInformation() As String
            Get
                Return ResManager.GetString("gUI_SavingInformation")
            End Get
        End Property

        Friend ReadOnly Property gUI_Validating() As String
            Get
                Return ResManager.GetString("gUI_Validating")
            End Get
        End Property

        Friend ReadOnly Property HLPLBL_ErrorEn() As String
            Get
                Return ResManager.GetString("HLPLBL_ErrorEn")
            End Get
        End Property

        Friend ReadOnly Property HLPLBL_Ternatelogan() As String
            Get
                Return ResManager.GetString("HLPLBL_Ternatelogan")
            End Get
        End Property

        Friend ReadOnly Property HLPMSG_LoadFuncionTitle() As String
            Get
                Return ResManager.GetString("HLPMSG_LoadFuncionTitle")
            End Get
        End Property

        Friend ReadOnly Property HLPTAG_TwoDots() As String
            Get
                Return ResManager.GetString("HLPTAG_TwoDots")
            End Get
        End Property

        Friend ReadOnly Property LBLMSG_EBOOKMANAGER() As String
            Get
                Return ResManager.GetString("LBLMSG_EBOOKMANAGER")
            End Get
        End Property

        Friend ReadOnly Property LBLMSG_MINETRA() As String
            Get
                Return ResManager.GetString("LBLMSG_MINETRA")
            End Get
        End Property

        Friend ReadOnly Property LBLMSG_SavedRecordSuccess_lbl() As String
            Get
                Return ResManager.GetString("LBLMSG_SavedRecordSuccess_lbl")
            End Get
        End Property

        Friend ReadOnly Property LIC_SYSTEMS() As String
            Get
                Return ResManager.GetString("LIC_SYSTEMS")
            End Get
        End Property

        Friend ReadOnly Property mensaje1() As String
            Get
                Return ResManager.GetString("mensaje1")
            End Get
        End Property

        Friend ReadOnly Property mensaje11() As String
            Get
                Return ResManager.GetString("mensaje11")
            End Get
        End Property

        Friend ReadOnly Property mensaje12() As String
            Get
                Return ResManager.GetString("mensaje12")
            End Get
        End Property

        Friend ReadOnly Property mensaje13() As String
            Get
                Return ResManager.GetString("mensaje13")
            End Get
        End Property

        Friend ReadOnly Property mensaje14() As String
            Get
                Return ResManager.GetString("mensaje14")
            End Get
        End Property

        Friend ReadOnly Property mensaje15() As String
            Get
                Return ResManager.GetString("mensaje15")
            End Get
        End Property

        Friend ReadOnly Property mensaje16() As String
            Get
                Return ResManager.GetString("mensaje16")
            End Get
        End Property

        Friend ReadOnly Property mensaje3() As String
            Get
                Return ResManager.GetString("mensaje3")
            End Get
        End Property

        Friend ReadOnly Property mensaje4() As String
            Get
                Return ResManager.GetString("mensaje4")
            End Get
        End Property

        Friend ReadOnly Property mensaje5() As String
            Get
                Return ResManager.GetString("mensaje5")
            End Get
        End Property

        Friend ReadOnly Property mensaje6() As String
            Get
                Return ResManager.GetString("mensaje6")
            End Get
        End Property

        Friend ReadOnly Property MessageBoxErrorMsg() As String
            Get
                Return ResManager.GetString("MessageBoxErrorMsg")
            End Get
        End Property

        Friend ReadOnly Property MESSAGES() As String
            Get
                Return ResManager.GetString("MESSAGES")
            End Get
        End Property

        Friend ReadOnly Property MINETRA_HELP() As String
            Get
                Return ResManager.GetString("MINETRA_HELP")
            End Get
        End Property

        Friend ReadOnly Property MNU_ALT_N() As String
            Get
                Return ResManager.GetString("MNU_ALT_N")
            End Get
        End Property

        Friend ReadOnly Property MSG_ASIGN_PASS() As String
            Get
                Return ResManager.GetString("MSG_ASIGN_PASS")
            End Get
        End Property

        Friend ReadOnly Property MSG_ASIGNAR_CORREO() As String
            Get
                Return ResManager.GetString("MSG_ASIGNAR_CORREO")
            End Get
        End Property

        Friend ReadOnly Property MSG_CONFIR_CORREO() As String
            Get
                Return ResManager.GetString("MSG_CONFIR_CORREO")
            End Get
        End Property

        Friend ReadOnly Property MSG_DEF_INICIALES() As String
            Get
                Return ResManager.GetString("MSG_DEF_INICIALES")
            End Get
        End Property

        Friend ReadOnly Property MSG_DEF_LOGIN() As String
            Get
                Return ResManager.GetString("MSG_DEF_LOGIN")
            End Get
        End Property

        Friend ReadOnly Property Msg_Inconsistencia() As String
            Get
                Return ResManager.GetString("Msg_Inconsistencia")
            End Get
        End Property

        Friend ReadOnly Property MSG_JEFE_USUARIO() As String
            Get
                Return ResManager.GetString("MSG_JEFE_USUARIO")
            End Get
        End Property

        Friend ReadOnly Property MSG_NO_USUARIO_INI() As String
            Get
                Return ResManager.GetString("MSG_NO_USUARIO_INI")
            End Get
        End Property

        Friend ReadOnly Property MSG_NOM_PUESTO() As String
            Get
                Return ResManager.GetString("MSG_NOM_PUESTO")
            End Get
        End Property

        Friend ReadOnly Property MSG_SISTEMA() As String
            Get
                Return ResManager.GetString("MSG_SISTEMA")
            End Get
        End Property

        Friend ReadOnly Property MSG_XEBC340010_ASK_DELETEITEM() As String
            Get
                Return ResManager.GetString("MSG_XEBC340010_ASK_DELETEITEM")
            End Get
        End Property

        Friend ReadOnly Property MSG_XEBC340010_RECORSADD() As String
            Get
                Return ResManager.GetString("MSG_XEBC340010_RECORSADD")
            End Get
        End Property

        Friend ReadOnly Property msgConfirmarAdicionarSustituto() As String
            Get
                Return ResManager.GetString("msgConfirmarAdicionarSustituto")
            End Get
        End Property

        Friend ReadOnly Property msgConfirmarNotificacionSustituto() As String
            Get
                Return ResManager.GetString("msgConfirmarNotificacionSustituto")
            End Get
        End Property

        Friend ReadOnly Property msgConfirmCancelarSustitucion() As String
            Get
                Return ResManager.GetString("msgConfirmCancelarSustitucion")
            End Get
        End Property

        Friend ReadOnly Property msgDocumentoSustituido() As String
            Get
                Return ResManager.GetString("msgDocumentoSustituido")
            End Get
        End Property

        Friend ReadOnly Property msgDocumentoSustituidoCancelado() As String
            Get
                Return ResManager.GetString("msgDocumentoSustituidoCancelado")
            End Get
        End Property

        Friend ReadOnly Property msgErrorNoControlado() As String
            Get
                Return ResManager.GetString("msgErrorNoControlado")
            End Get
        End Property

        Friend ReadOnly Property msgNoDocumentosPendientesPorSustituir() As String
            Get
                Return ResManager.GetString("msgNoDocumentosPendientesPorSustituir")
            End Get
        End Property

        Friend ReadOnly Property msgRegistrarMotivoSustitucion() As String
            Get
                Return ResManager.GetString("msgRegistrarMotivoSustitucion")
            End Get
        End Property

        Friend ReadOnly Property msgSustituirDevueltoSolicitante() As String
            Get
                Return ResManager.GetString("msgSustituirDevueltoSolicitante")
            End Get
        End Property

        Friend ReadOnly Property msgSustituirDocumento() As String
            Get
                Return ResManager.GetString("msgSustituirDocumento")
            End Get
        End Property

        Friend ReadOnly Property msgSustituyendoDocumentos() As String
            Get
                Return ResManager.GetString("msgSustituyendoDocumentos")
            End Get
        End Property

        Friend ReadOnly Property msgUnSoloDocumentoSustituto() As String
            Get
                Return ResManager.GetString("msgUnSoloDocumentoSustituto")
            End Get
        End Property

        Friend ReadOnly Property NEW_AGENDA() As String
            Get
                Return ResManager.GetString("NEW_AGENDA")
            End Get
        End Property

        Friend ReadOnly Property PleaseWait() As String
            Get
                Return ResManager.GetString("PleaseWait")
            End Get
        End Property

        Friend ReadOnly Property pml_strBookIdSessionKey() As String
            Get
                Return ResManager.GetString("pml_strBookIdSessionKey")
            End Get
        End Property

        Friend ReadOnly Property pml_strProcessing() As String
            Get
                Return ResManager.GetString("pml_strProcessing")
            End Get
        End Property

        Friend ReadOnly Property pmsg_aplicationonerror() As String
            Get
                Return ResManager.GetString("pmsg_aplicationonerror")
            End Get
        End Property

        Friend ReadOnly Property pmsg_aplicationstatuserror() As String
            Get
                Return ResManager.GetString("pmsg_aplicationstatuserror")
            End Get
        End Property

        Friend ReadOnly Property pmsg_CatalogIdDoesNotExit() As String
            Get
                Return ResManager.GetString("pmsg_CatalogIdDoesNotExit")
            End Get
        End Property

        Friend ReadOnly Property pmsg_catalogloadedsuccessfuly() As String
            Get
                Return ResManager.GetString("pmsg_catalogloadedsuccessfuly")
            End Get
        End Property

        Friend ReadOnly Property pmsg_CreatingVirtualBook() As String
            Get
                Return ResManager.GetString("pmsg_CreatingVirtualBook")
            End Get
        End Property

        Friend ReadOnly Property pmsg_ErrorOnThreadRoutine() As String
            Get
                Return ResManager.GetString("pmsg_ErrorOnThreadRoutine")
            End Get
        End Property

        Friend ReadOnly Property pmsg_errorwhileUpdatingNewCataloginfo() As String
            Get
                Return ResManager.GetString("pmsg_errorwhileUpdatingNewCataloginfo")
            End Get
        End Property

        Friend ReadOnly Property pmsg_errwhilegettingsessionparams() As String
            Get
                Return ResManager.GetString("pmsg_errwhilegettingsessionparams")
            End Get
        End Property

        Friend ReadOnly Property pmsg_NoBookIdProvidedPleaseReportSolmelioIT() As String
            Get
                Return ResManager.GetString("pmsg_NoBookIdProvidedPleaseReportSolmelioIT")
            End Get
        End Property

        Friend ReadOnly Property pmsg_VirtualBook() As String
            Get
                Return ResManager.GetString("pmsg_VirtualBook")
            End Get
        End Property

        Friend ReadOnly Property pmsg_WasCreatedPlsReloadDesktop() As String
            Get
                Return ResManager.GetString("pmsg_WasCreatedPlsReloadDesktop")
            End Get
        End Property

        Friend ReadOnly Property PRINT_PAGE() As String
            Get
                Return ResManager.GetString("PRINT_PAGE")
            End Get
        End Property

        Friend ReadOnly Property PRS_GUA_CANT_GET_DCF_NAME_BECAUSE_0_() As String
            Get
                Return ResManager.GetString("PRS_GUA_CANT_GET_DCF_NAME_BECAUSE_0_")
            End Get
        End Property

        Friend ReadOnly Property PRS_GUA_CANT_GET_EMAIL_TEMPLATE_NAME_BECAUSE_0_() As String
            Get
                Return ResManager.GetString("PRS_GUA_CANT_GET_EMAIL_TEMPLATE_NAME_BECAUSE_0_")
            End Get
        End Property

        Friend ReadOnly Property PRS_GUA_CANT_GET_FILTER_NAME_BECAUSE_0_() As String
            Get
                Return ResManager.GetString("PRS_GUA_CANT_GET_FILTER_NAME_BECAUSE_0_")
            End Get
        End Property

        Friend ReadOnly Property PRS_GUA_CANT_GET_SIGNCYCLES_NAME_BECAUSE_0_() As String
            Get
                Return ResManager.GetString("PRS_GUA_CANT_GET_SIGNCYCLES_NAME_BECAUSE_0_")
            End Get
        End Property

        Friend ReadOnly Property QRY_MAIL_VER() As String
            Get
                Return ResManager.GetString("QRY_MAIL_VER")
            End Get
        End Property

        Friend ReadOnly Property QRY_NO_USUARIOS() As String
            Get
                Return ResManager.GetString("QRY_NO_USUARIOS")
            End Get
        End Property

        Friend ReadOnly Property QUICK_START_GUIDE() As String
            Get
                Return ResManager.GetString("QUICK_START_GUIDE")
            End Get
        End Property

        Friend ReadOnly Property SB() As String
            Get
                Return ResManager.GetString("SB")
            End Get
        End Property

        Friend ReadOnly Property STR_ERROR() As String
            Get
                Return ResManager.GetString("STR_ERROR")
            End Get
        End Property

        Friend ReadOnly Property str_WFGM_FormException() As String
            Get
                Return ResManager.GetString("str_WFGM_FormException")
            End Get
        End Property

        Friend ReadOnly Property str_WFGM_ValueMayNotBeEmpty() As String
            Get
                Return ResManager.GetString("str_WFGM_ValueMayNotBeEmpty")
            End Get
        End Property

        Friend ReadOnly Property TABLE_SETTINGS() As String
            Get
                Return ResManager.GetString("TABLE_SETTINGS")
            End Get
        End Property

        Friend ReadOnly Property TITULO_AYUDA_USUARIOS() As String
            Get
                Return ResManager.GetString("TITULO_AYUDA_USUARIOS")
            End Get
        End Property

        Friend ReadOnly Property TXT_CORREO() As String
            Get
                Return ResManager.GetString("TXT_CORREO")
            End Get
        End Property

        Friend ReadOnly Property TXT_INICIALES() As String
            Get
                Return ResManager.GetString("TXT_INICIALES")
            End Get
        End Property

        Friend ReadOnly Property xcptFlujoDeTrabajo() As String
            Get
                Return ResManager.GetString("xcptFlujoDeTrabajo")
            End Get
        End Property

        Friend ReadOnly Property xEBD440010() As String
            Get
                Return ResManager.GetString("xEBD440010")
            End Get
        End Property

        Friend ReadOnly Property xEBD440010_0() As String
            Get
                Return ResManager.GetString("xEBD440010_0")
            End Get
        End Property

        Friend ReadOnly Property xEBD440010_ConSeri() As String
            Get
                Return ResManager.GetString("xEBD440010_ConSeri")
            End Get
        End Property

        Friend ReadOnly Property xEBD440010_ContentDocument() As String
            Get
                Return ResManager.GetString("xEBD440010_ContentDocument")
            End Get
        End Property

        Friend ReadOnly Property xEBD440010_DocumentosAFirmar() As String
            Get
                Return ResManager.GetString("xEBD440010_DocumentosAFirmar")
            End Get
        End Property

        Friend ReadOnly Property xEBD440010_Exception1() As String
            Get
                Return ResManager.GetString("xEBD440010_Exception1")
            End Get
        End Property

        Friend ReadOnly Property xEBD440010_Exception2() As String
            Get
                Return ResManager.GetString("xEBD440010_Exception2")
            End Get
        End Property

        Friend ReadOnly Property xEBD440010_FindDocuments() As String
            Get
                Return ResManager.GetString("xEBD440010_FindDocuments")
            End Get
        End Property

        Friend ReadOnly Property xEBD440010_Searching_Row() As String
            Get
                Return ResManager.GetString("xEBD440010_Searching_Row")
            End Get
        End Property

        Friend ReadOnly Property xEBD440010_SinSerie() As String
            Get
                Return ResManager.GetString("xEBD440010_SinSerie")
            End Get
        End Property

        Friend ReadOnly Property _1293736752_find() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("_1293736752_find"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _1293736899_remove() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("_1293736899_remove"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _Down() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("_Down"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _End() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("_End"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property accept() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("accept"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Add48x48() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("Add48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property alerts() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("alerts"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property apply_48() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("apply_48"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Appointment() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("Appointment"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_black_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("arrow_black_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_blue_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("arrow_blue_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_BlueXL_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("arrow_BlueXL_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_green_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("arrow_green_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_GreenXL_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("arrow_GreenXL_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_orange_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("arrow_orange_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_red_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("arrow_red_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_yellow_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("arrow_yellow_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ayuda_bn() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("ayuda_bn"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bandera_bw() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("bandera_bw"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BarButtonItem2_Image() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("BarButtonItem2_Image"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ben_amarillo() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("ben_amarillo"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ben_azul() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("ben_azul"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ben_naranja() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("ben_naranja"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ben_plomo() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("ben_plomo"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ben_rojo() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("ben_rojo"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ben_rosado() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("ben_rosado"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ben_verde() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("ben_verde"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ben_violeta() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("ben_violeta"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BMPTOOL005() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("BMPTOOL005"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BMPTOOL132() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("BMPTOOL132"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BMPTOOL232() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("BMPTOOL232"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property button_cancel() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("button_cancel"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property c_briefcase() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("c_briefcase"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cancel() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("cancel"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cancelar() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("cancelar"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Cancelar01() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("Cancelar01"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cerrar() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("cerrar"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cerrarx32() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("cerrarx32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property chart() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("chart"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Citric() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("Citric"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property clear24x24() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("clear24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property computer() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("computer"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Configuration1030x706() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("Configuration1030x706"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Configuration256x256() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("Configuration256x256"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Contact() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("Contact"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Default_Logo_16x16__1_() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("Default_Logo_16x16__1_"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property delete() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("delete"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property delete24x24() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("delete24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Delete_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("Delete_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DocumentAdd_Blanco32() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("DocumentAdd_Blanco32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DocumentResource() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("DocumentResource"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property eArrow48() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("eArrow48"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property edit_icon() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("edit_icon"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property EditImage() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("EditImage"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property email() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("email"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property eQuestion48() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("eQuestion48"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property exportcojonudo() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("exportcojonudo"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ExportToExcel() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("ExportToExcel"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FIND() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("FIND"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property flag() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("flag"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Forbidden_special() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("Forbidden_special"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GenerarExcelHS() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("GenerarExcelHS"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Glyphs() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("Glyphs"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GRIDS_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("GRIDS_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property group_friends() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("group_friends"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property help() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("help"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ICONO_BASE_DATOS() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("ICONO_BASE_DATOS"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property img16x16_Exit() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("img16x16_Exit"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property img16x16_Form() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("img16x16_Form"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property img16x16_Impersonation() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("img16x16_Impersonation"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property img16x16_Message_Write() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("img16x16_Message_Write"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property lorvavex_boton_2() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("lorvavex_boton_2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LORVAVEX_BOTON_3() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("LORVAVEX_BOTON_3"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LORVAVEX_BOTON_4() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("LORVAVEX_BOTON_4"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Menu() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("Menu"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MLDEBFCO() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("MLDEBFCO"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property nodo() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("nodo"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Ok() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("Ok"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property open_file_small() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("open_file_small"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pageImage() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("pageImage"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PaginaDePresentacion() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("PaginaDePresentacion"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Pagos_ico() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("Pagos_ico"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ParametersImage() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("ParametersImage"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pnl_top_crud_body() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("pnl_top_crud_body"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pnl_top_crud_cabezote() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("pnl_top_crud_cabezote"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pnl_top_crud_errata() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("pnl_top_crud_errata"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pnl_top_crud_piepagina() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("pnl_top_crud_piepagina"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pnl_top_crud_prelim() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("pnl_top_crud_prelim"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pnl_top_crud_refs() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("pnl_top_crud_refs"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Preferences_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("Preferences_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pri_img_exaustivo() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("pri_img_exaustivo"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property procnasa_logo_square_white_background_cropped() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("procnasa_logo_square_white_background_cropped"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PWC__20____copia() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("PWC__20____copia"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Requirement1030x706w() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("Requirement1030x706w"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property save_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("save_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property save_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("save_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SaveTableHS() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("SaveTableHS"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Select_24x24() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("Select_24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SISPRINT1() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("SISPRINT1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property UploadFiles_ico() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("UploadFiles_ico"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property User() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("User"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property WizardNextTodos_Azul32() As System.Drawing.Bitmap
            Get
                Return CType(ResManager.GetObject("WizardNextTodos_Azul32"), System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
