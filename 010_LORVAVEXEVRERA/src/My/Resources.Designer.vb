' Strongly typed access to My/Resources.resx (the part's own strings). The images named by the
' forms are blank placeholders made here.
Namespace My.Resources
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager
        Private resourceCulture As Global.System.Globalization.CultureInfo
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("LORVAVEX.EVRERA.Resources", GetType(Resources).Assembly)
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
        Private Function Placeholder() As Global.System.Drawing.Bitmap
            Return New Global.System.Drawing.Bitmap(16, 16)
        End Function
        Friend ReadOnly Property Application_Title() As String
            Get
                Return ResourceManager.GetString("Application_Title", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ERROR_EN_OPERACION_LICENSE() As String
            Get
                Return ResourceManager.GetString("ERROR_EN_OPERACION_LICENSE", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property EXC_SKS_OnSetSKSAction() As String
            Get
                Return ResourceManager.GetString("EXC_SKS_OnSetSKSAction", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Exception_Unhandled_ShowMessage() As String
            Get
                Return ResourceManager.GetString("Exception_Unhandled_ShowMessage", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property INSERT_PAYMENT_LIC_QUERY_1() As String
            Get
                Return ResourceManager.GetString("INSERT_PAYMENT_LIC_QUERY_1", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property INSERT_PAYMENT_LIC_QUERY_2() As String
            Get
                Return ResourceManager.GetString("INSERT_PAYMENT_LIC_QUERY_2", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property INSERT_PAYMENT_QUERY_1() As String
            Get
                Return ResourceManager.GetString("INSERT_PAYMENT_QUERY_1", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property INSERT_PAYMENT_QUERY_1_DATEFORMAT() As String
            Get
                Return ResourceManager.GetString("INSERT_PAYMENT_QUERY_1_DATEFORMAT", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property INSERT_PAYMENT_QUERY_2() As String
            Get
                Return ResourceManager.GetString("INSERT_PAYMENT_QUERY_2", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property INSERT_PAYMENT_QUERY_3() As String
            Get
                Return ResourceManager.GetString("INSERT_PAYMENT_QUERY_3", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property INSERT_PAYMENT_QUERY_4() As String
            Get
                Return ResourceManager.GetString("INSERT_PAYMENT_QUERY_4", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property MDI_LICENSE_RESET_SELECT() As String
            Get
                Return ResourceManager.GetString("MDI_LICENSE_RESET_SELECT", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property MasterPass() As String
            Get
                Return ResourceManager.GetString("MasterPass", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property MsgHost_Name_Blank() As String
            Get
                Return ResourceManager.GetString("MsgHost_Name_Blank", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property MsgPort_wrong_number() As String
            Get
                Return ResourceManager.GetString("MsgPort_wrong_number", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_COMMA() As String
            Get
                Return ResourceManager.GetString("PK_COMMA", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_DB_KEY() As String
            Get
                Return ResourceManager.GetString("PK_DB_KEY", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_DB_NULO() As String
            Get
                Return ResourceManager.GetString("PK_DB_NULO", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_DB_NULO1() As String
            Get
                Return ResourceManager.GetString("PK_DB_NULO1", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_DEFAULT_COMMENT() As String
            Get
                Return ResourceManager.GetString("PK_DEFAULT_COMMENT", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_DS1() As String
            Get
                Return ResourceManager.GetString("PK_DS1", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_EMAIL_MATCH_CODE() As String
            Get
                Return ResourceManager.GetString("PK_EMAIL_MATCH_CODE", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_ERROR_HOST_DATA_DECRYPT() As String
            Get
                Return ResourceManager.GetString("PK_ERROR_HOST_DATA_DECRYPT", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_ERROR_HOST_DATA_INSERT1() As String
            Get
                Return ResourceManager.GetString("PK_ERROR_HOST_DATA_INSERT1", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_ERROR_HOST_DATA_SAVE() As String
            Get
                Return ResourceManager.GetString("PK_ERROR_HOST_DATA_SAVE", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_ERROR_HOST_DATA_UPDATE1() As String
            Get
                Return ResourceManager.GetString("PK_ERROR_HOST_DATA_UPDATE1", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_ERROR_HOST_GENERIC() As String
            Get
                Return ResourceManager.GetString("PK_ERROR_HOST_GENERIC", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_ERROR_LICENSE_CHECK() As String
            Get
                Return ResourceManager.GetString("PK_ERROR_LICENSE_CHECK", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_ERROR_LICENSE_CHECK1() As String
            Get
                Return ResourceManager.GetString("PK_ERROR_LICENSE_CHECK1", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_ERROR_READING_LICENSE_STRING() As String
            Get
                Return ResourceManager.GetString("PK_ERROR_READING_LICENSE_STRING", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_ERROR_READING_LICENSE_STRING1() As String
            Get
                Return ResourceManager.GetString("PK_ERROR_READING_LICENSE_STRING1", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_ERROR_STRING_LICENSE() As String
            Get
                Return ResourceManager.GetString("PK_ERROR_STRING_LICENSE", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_CLIENTE_CODIGO() As String
            Get
                Return ResourceManager.GetString("PK_HOST_CLIENTE_CODIGO", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_CLIENTE_DATA() As String
            Get
                Return ResourceManager.GetString("PK_HOST_CLIENTE_DATA", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_CLIENTE_NOMBRE() As String
            Get
                Return ResourceManager.GetString("PK_HOST_CLIENTE_NOMBRE", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_CREATION_DATE() As String
            Get
                Return ResourceManager.GetString("PK_HOST_CREATION_DATE", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_DB_PASS() As String
            Get
                Return ResourceManager.GetString("PK_HOST_DB_PASS", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_DB_USER() As String
            Get
                Return ResourceManager.GetString("PK_HOST_DB_USER", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_DESCRIPCION() As String
            Get
                Return ResourceManager.GetString("PK_HOST_DESCRIPCION", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_EMAIL() As String
            Get
                Return ResourceManager.GetString("PK_HOST_EMAIL", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_EXPIRE() As String
            Get
                Return ResourceManager.GetString("PK_HOST_EXPIRE", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_FECHA() As String
            Get
                Return ResourceManager.GetString("PK_HOST_FECHA", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_FECHA_FORMAT() As String
            Get
                Return ResourceManager.GetString("PK_HOST_FECHA_FORMAT", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_ID_CLIENTE() As String
            Get
                Return ResourceManager.GetString("PK_HOST_ID_CLIENTE", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_INSERT1() As String
            Get
                Return ResourceManager.GetString("PK_HOST_INSERT1", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_INSERT2() As String
            Get
                Return ResourceManager.GetString("PK_HOST_INSERT2", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_INSERT4() As String
            Get
                Return ResourceManager.GetString("PK_HOST_INSERT4", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_IS_LIBRARY() As String
            Get
                Return ResourceManager.GetString("PK_HOST_IS_LIBRARY", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_LAST_CHECK() As String
            Get
                Return ResourceManager.GetString("PK_HOST_LAST_CHECK", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_LIC_DATA() As String
            Get
                Return ResourceManager.GetString("PK_HOST_LIC_DATA", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_LIC_TABLE_SCRIPT() As String
            Get
                Return ResourceManager.GetString("PK_HOST_LIC_TABLE_SCRIPT", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_MASTER_LIC() As String
            Get
                Return ResourceManager.GetString("PK_HOST_MASTER_LIC", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_MAX_PROJECTS() As String
            Get
                Return ResourceManager.GetString("PK_HOST_MAX_PROJECTS", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_MAX_USERS() As String
            Get
                Return ResourceManager.GetString("PK_HOST_MAX_USERS", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_NOMBRE_PROYECTO() As String
            Get
                Return ResourceManager.GetString("PK_HOST_NOMBRE_PROYECTO", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_NUEVA() As String
            Get
                Return ResourceManager.GetString("PK_HOST_NUEVA", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_OBJECT_ID() As String
            Get
                Return ResourceManager.GetString("PK_HOST_OBJECT_ID", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_PASS() As String
            Get
                Return ResourceManager.GetString("PK_HOST_PASS", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_PK_USU() As String
            Get
                Return ResourceManager.GetString("PK_HOST_PK_USU", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_PREGUNTA() As String
            Get
                Return ResourceManager.GetString("PK_HOST_PREGUNTA", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_PROYECTO() As String
            Get
                Return ResourceManager.GetString("PK_HOST_PROYECTO", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_RESPUESTA() As String
            Get
                Return ResourceManager.GetString("PK_HOST_RESPUESTA", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_SAVE_ERROR1() As String
            Get
                Return ResourceManager.GetString("PK_HOST_SAVE_ERROR1", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_SEGURIDAD() As String
            Get
                Return ResourceManager.GetString("PK_HOST_SEGURIDAD", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_SELECT_DATA1() As String
            Get
                Return ResourceManager.GetString("PK_HOST_SELECT_DATA1", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_SELECT_DATA2() As String
            Get
                Return ResourceManager.GetString("PK_HOST_SELECT_DATA2", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_SELECT_DATA3() As String
            Get
                Return ResourceManager.GetString("PK_HOST_SELECT_DATA3", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_SELECT_DATA4() As String
            Get
                Return ResourceManager.GetString("PK_HOST_SELECT_DATA4", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_SELECT_DATA7() As String
            Get
                Return ResourceManager.GetString("PK_HOST_SELECT_DATA7", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_SELECT_DATA8() As String
            Get
                Return ResourceManager.GetString("PK_HOST_SELECT_DATA8", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_SELECT_LIC1() As String
            Get
                Return ResourceManager.GetString("PK_HOST_SELECT_LIC1", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_SELECT_LIC2() As String
            Get
                Return ResourceManager.GetString("PK_HOST_SELECT_LIC2", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_SELECT_PROJECT1() As String
            Get
                Return ResourceManager.GetString("PK_HOST_SELECT_PROJECT1", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_SELECT_PUSERS() As String
            Get
                Return ResourceManager.GetString("PK_HOST_SELECT_PUSERS", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_SELECT_USERS() As String
            Get
                Return ResourceManager.GetString("PK_HOST_SELECT_USERS", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_SERIAL() As String
            Get
                Return ResourceManager.GetString("PK_HOST_SERIAL", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_SERVER() As String
            Get
                Return ResourceManager.GetString("PK_HOST_SERVER", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_SISTEMA() As String
            Get
                Return ResourceManager.GetString("PK_HOST_SISTEMA", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_SPONSORCODE() As String
            Get
                Return ResourceManager.GetString("PK_HOST_SPONSORCODE", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_STATUS() As String
            Get
                Return ResourceManager.GetString("PK_HOST_STATUS", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_TIPO() As String
            Get
                Return ResourceManager.GetString("PK_HOST_TIPO", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_TYPE() As String
            Get
                Return ResourceManager.GetString("PK_HOST_TYPE", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_UPDATE1() As String
            Get
                Return ResourceManager.GetString("PK_HOST_UPDATE1", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_UPDATE10() As String
            Get
                Return ResourceManager.GetString("PK_HOST_UPDATE10", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_UPDATE11() As String
            Get
                Return ResourceManager.GetString("PK_HOST_UPDATE11", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_UPDATE12() As String
            Get
                Return ResourceManager.GetString("PK_HOST_UPDATE12", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_UPDATE13() As String
            Get
                Return ResourceManager.GetString("PK_HOST_UPDATE13", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_UPDATE14() As String
            Get
                Return ResourceManager.GetString("PK_HOST_UPDATE14", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_UPDATE2() As String
            Get
                Return ResourceManager.GetString("PK_HOST_UPDATE2", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_UPDATE3() As String
            Get
                Return ResourceManager.GetString("PK_HOST_UPDATE3", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_UPDATE4() As String
            Get
                Return ResourceManager.GetString("PK_HOST_UPDATE4", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_UPDATE5() As String
            Get
                Return ResourceManager.GetString("PK_HOST_UPDATE5", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_UPDATE6() As String
            Get
                Return ResourceManager.GetString("PK_HOST_UPDATE6", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_UPDATE7() As String
            Get
                Return ResourceManager.GetString("PK_HOST_UPDATE7", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_UPDATE8() As String
            Get
                Return ResourceManager.GetString("PK_HOST_UPDATE8", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_UPDATE9() As String
            Get
                Return ResourceManager.GetString("PK_HOST_UPDATE9", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_UPDATE_LIC1() As String
            Get
                Return ResourceManager.GetString("PK_HOST_UPDATE_LIC1", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_UPDATE_LIC2() As String
            Get
                Return ResourceManager.GetString("PK_HOST_UPDATE_LIC2", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_UPDATE_LIC3() As String
            Get
                Return ResourceManager.GetString("PK_HOST_UPDATE_LIC3", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_UPDATE_LIC4() As String
            Get
                Return ResourceManager.GetString("PK_HOST_UPDATE_LIC4", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_UPDATE_LIC5() As String
            Get
                Return ResourceManager.GetString("PK_HOST_UPDATE_LIC5", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_UPDATE_LIC6() As String
            Get
                Return ResourceManager.GetString("PK_HOST_UPDATE_LIC6", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_UPDATE_PROJECT_CATEGORY() As String
            Get
                Return ResourceManager.GetString("PK_HOST_UPDATE_PROJECT_CATEGORY", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_UPDATE_PROJECT_DESCRITION() As String
            Get
                Return ResourceManager.GetString("PK_HOST_UPDATE_PROJECT_DESCRITION", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_UPDATE_PROJECT_PRICE() As String
            Get
                Return ResourceManager.GetString("PK_HOST_UPDATE_PROJECT_PRICE", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_USER() As String
            Get
                Return ResourceManager.GetString("PK_HOST_USER", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_HOST_USERNAME() As String
            Get
                Return ResourceManager.GetString("PK_HOST_USERNAME", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_LICENSE_SAVE_ERROR() As String
            Get
                Return ResourceManager.GetString("PK_LICENSE_SAVE_ERROR", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_LICENSE_TITLE() As String
            Get
                Return ResourceManager.GetString("PK_LICENSE_TITLE", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_LICENSE_TITLE1() As String
            Get
                Return ResourceManager.GetString("PK_LICENSE_TITLE1", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_LICLOCAL_GET_LIB_LIC() As String
            Get
                Return ResourceManager.GetString("PK_LICLOCAL_GET_LIB_LIC", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_LOCAL_CLIENTE() As String
            Get
                Return ResourceManager.GetString("PK_LOCAL_CLIENTE", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_LOCAL_FECHA() As String
            Get
                Return ResourceManager.GetString("PK_LOCAL_FECHA", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_LOCAL_IS_LIBRARY() As String
            Get
                Return ResourceManager.GetString("PK_LOCAL_IS_LIBRARY", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_LOCAL_KEY() As String
            Get
                Return ResourceManager.GetString("PK_LOCAL_KEY", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_LOCAL_LAST_CHECK() As String
            Get
                Return ResourceManager.GetString("PK_LOCAL_LAST_CHECK", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_LOCAL_MAX_PROJECTS() As String
            Get
                Return ResourceManager.GetString("PK_LOCAL_MAX_PROJECTS", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_LOCAL_NOMBRE_PROYECTO() As String
            Get
                Return ResourceManager.GetString("PK_LOCAL_NOMBRE_PROYECTO", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_LOCAL_OBJECT_ID() As String
            Get
                Return ResourceManager.GetString("PK_LOCAL_OBJECT_ID", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_LOCAL_PROYECTO() As String
            Get
                Return ResourceManager.GetString("PK_LOCAL_PROYECTO", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_LOCAL_STATUS() As String
            Get
                Return ResourceManager.GetString("PK_LOCAL_STATUS", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_LOCAL_TIPO() As String
            Get
                Return ResourceManager.GetString("PK_LOCAL_TIPO", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_LOCAL_TYPE() As String
            Get
                Return ResourceManager.GetString("PK_LOCAL_TYPE", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_LOCAL_USER() As String
            Get
                Return ResourceManager.GetString("PK_LOCAL_USER", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_MAX_USERS() As String
            Get
                Return ResourceManager.GetString("PK_MAX_USERS", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_NEWLIB_COMMENT() As String
            Get
                Return ResourceManager.GetString("PK_NEWLIB_COMMENT", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_NEWLIB_NAME() As String
            Get
                Return ResourceManager.GetString("PK_NEWLIB_NAME", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_NEWLIC_CHCK_SERIAL() As String
            Get
                Return ResourceManager.GetString("PK_NEWLIC_CHCK_SERIAL", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_NEWLIC_CHECK_VERIFY_SERIAL1() As String
            Get
                Return ResourceManager.GetString("PK_NEWLIC_CHECK_VERIFY_SERIAL1", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_NEWLIC_FECHA_FORMAT() As String
            Get
                Return ResourceManager.GetString("PK_NEWLIC_FECHA_FORMAT", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_NEWLIC_INSERT1() As String
            Get
                Return ResourceManager.GetString("PK_NEWLIC_INSERT1", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_NEWLIC_INSERT10() As String
            Get
                Return ResourceManager.GetString("PK_NEWLIC_INSERT10", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_NEWLIC_INSERT11() As String
            Get
                Return ResourceManager.GetString("PK_NEWLIC_INSERT11", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_NEWLIC_INSERT12() As String
            Get
                Return ResourceManager.GetString("PK_NEWLIC_INSERT12", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_NEWLIC_INSERT2() As String
            Get
                Return ResourceManager.GetString("PK_NEWLIC_INSERT2", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_NEWLIC_INSERT3() As String
            Get
                Return ResourceManager.GetString("PK_NEWLIC_INSERT3", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_NEWLIC_INSERT4() As String
            Get
                Return ResourceManager.GetString("PK_NEWLIC_INSERT4", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_NEWLIC_INSERT5() As String
            Get
                Return ResourceManager.GetString("PK_NEWLIC_INSERT5", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_NEWLIC_INSERT6() As String
            Get
                Return ResourceManager.GetString("PK_NEWLIC_INSERT6", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_NEWLIC_INSERT7() As String
            Get
                Return ResourceManager.GetString("PK_NEWLIC_INSERT7", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_NEWLIC_INSERT8() As String
            Get
                Return ResourceManager.GetString("PK_NEWLIC_INSERT8", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_NEWLIC_INSERT9() As String
            Get
                Return ResourceManager.GetString("PK_NEWLIC_INSERT9", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_NEWLIC_INSERT_ERROR() As String
            Get
                Return ResourceManager.GetString("PK_NEWLIC_INSERT_ERROR", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_NEWLIC_SELECT1() As String
            Get
                Return ResourceManager.GetString("PK_NEWLIC_SELECT1", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_NEWLIC_SELECT2() As String
            Get
                Return ResourceManager.GetString("PK_NEWLIC_SELECT2", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_NEWLIC_SELECT3() As String
            Get
                Return ResourceManager.GetString("PK_NEWLIC_SELECT3", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_NEWLIC_SERIAL_ERROR() As String
            Get
                Return ResourceManager.GetString("PK_NEWLIC_SERIAL_ERROR", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_NEW_LICENSE_ERROR() As String
            Get
                Return ResourceManager.GetString("PK_NEW_LICENSE_ERROR", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_NEW_LICENSE_ERROR1() As String
            Get
                Return ResourceManager.GetString("PK_NEW_LICENSE_ERROR1", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_NEW_LICENSE_ERROR2() As String
            Get
                Return ResourceManager.GetString("PK_NEW_LICENSE_ERROR2", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_NEW_LICENSE_ERROR3() As String
            Get
                Return ResourceManager.GetString("PK_NEW_LICENSE_ERROR3", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_NEW_LICENSE_ERROR4() As String
            Get
                Return ResourceManager.GetString("PK_NEW_LICENSE_ERROR4", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_NEW_LICENSE_ERROR5() As String
            Get
                Return ResourceManager.GetString("PK_NEW_LICENSE_ERROR5", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_PAYMENT_SAVE_ERROR() As String
            Get
                Return ResourceManager.GetString("PK_PAYMENT_SAVE_ERROR", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_REPL_IS_LIBRARY() As String
            Get
                Return ResourceManager.GetString("PK_REPL_IS_LIBRARY", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_REPL_KEY() As String
            Get
                Return ResourceManager.GetString("PK_REPL_KEY", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_REPL_LAST_CHECK() As String
            Get
                Return ResourceManager.GetString("PK_REPL_LAST_CHECK", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_REPL_MAX_PROJECTS() As String
            Get
                Return ResourceManager.GetString("PK_REPL_MAX_PROJECTS", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_REPL_OBJECT_ID() As String
            Get
                Return ResourceManager.GetString("PK_REPL_OBJECT_ID", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_REPL_STATUS() As String
            Get
                Return ResourceManager.GetString("PK_REPL_STATUS", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_REPL_TIPO() As String
            Get
                Return ResourceManager.GetString("PK_REPL_TIPO", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_REPL_TYPE() As String
            Get
                Return ResourceManager.GetString("PK_REPL_TYPE", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_SUSPEND_UPDT_ERROR() As String
            Get
                Return ResourceManager.GetString("PK_SUSPEND_UPDT_ERROR", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PK_SYSTEM_NAME() As String
            Get
                Return ResourceManager.GetString("PK_SYSTEM_NAME", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PROV_NAME1() As String
            Get
                Return ResourceManager.GetString("PROV_NAME1", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property UPDATE_LIB_DATA_ERROR() As String
            Get
                Return ResourceManager.GetString("UPDATE_LIB_DATA_ERROR", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property UPDATE_LIB_ERROR() As String
            Get
                Return ResourceManager.GetString("UPDATE_LIB_ERROR", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property UPDATE_LIB_LIC() As String
            Get
                Return ResourceManager.GetString("UPDATE_LIB_LIC", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property message_error() As String
            Get
                Return ResourceManager.GetString("message_error", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property message_error_backtrace() As String
            Get
                Return ResourceManager.GetString("message_error_backtrace", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Reports() As Global.System.Drawing.Bitmap
            Get
                Return Placeholder()
            End Get
        End Property
        Friend ReadOnly Property Exit_5() As Global.System.Drawing.Bitmap
            Get
                Return Placeholder()
            End Get
        End Property
        Friend ReadOnly Property add() As Global.System.Drawing.Bitmap
            Get
                Return Placeholder()
            End Get
        End Property
        Friend ReadOnly Property _1425951140_085588_39_keyCodes() As Global.System.Drawing.Bitmap
            Get
                Return Placeholder()
            End Get
        End Property
        Friend ReadOnly Property _519340118932260974() As Global.System.Drawing.Bitmap
            Get
                Return Placeholder()
            End Get
        End Property
        Friend ReadOnly Property _1383120352_14() As Global.System.Drawing.Bitmap
            Get
                Return Placeholder()
            End Get
        End Property
    End Module
End Namespace
