Namespace eBook
Partial Class FrmPropiedades
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtAutor As System.Windows.Forms.TextBox
    Friend WithEvents lblAutor As System.Windows.Forms.Label
    Friend WithEvents cbxAutores As System.Windows.Forms.ComboBox
    Friend WithEvents lblFechaElaborada As System.Windows.Forms.Label
    Friend WithEvents lblCalificacion As System.Windows.Forms.Label
    Friend WithEvents cbxCalificacion As System.Windows.Forms.ComboBox
    Friend WithEvents lblNivelAcademic As System.Windows.Forms.Label
    Friend WithEvents cbxNivel As System.Windows.Forms.ComboBox
    Friend WithEvents lblEnsenanza As System.Windows.Forms.Label
    Friend WithEvents cbxAsignatura As System.Windows.Forms.ComboBox
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents txtTitulo As System.Windows.Forms.TextBox
    Friend WithEvents toolTip As System.Windows.Forms.ToolTip

    Friend WithEvents lblEtiqueta As System.Windows.Forms.Label
    Friend WithEvents txtEtiquetas As System.Windows.Forms.TextBox
    Friend WithEvents tabBasica As System.Windows.Forms.Panel
    Friend WithEvents tabAvanzadas As System.Windows.Forms.Panel
    Friend WithEvents tabAnotaciones As System.Windows.Forms.Panel
    Friend WithEvents tabVisibilidad As System.Windows.Forms.Panel
    Friend WithEvents tabTunering As System.Windows.Forms.Panel
    Friend WithEvents tabDerecho As System.Windows.Forms.Panel
    Friend WithEvents tabInvestigacion As System.Windows.Forms.Panel
    Friend WithEvents tabAvance As System.Windows.Forms.Panel
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents cbxVersion As System.Windows.Forms.ComboBox
    Friend WithEvents lblPalabraClave As System.Windows.Forms.Label
    Friend WithEvents txtPalabraClave As System.Windows.Forms.TextBox
    Friend WithEvents linPapel0 As System.Windows.Forms.Label
    Friend WithEvents tabGeneral As System.Windows.Forms.Panel
    Friend WithEvents lblDescripFoto As System.Windows.Forms.Label
    Friend WithEvents txtDescripcionFoto As System.Windows.Forms.TextBox
    Friend WithEvents tabMultimedia As System.Windows.Forms.Panel
    Friend WithEvents cbxLenguaje As System.Windows.Forms.ComboBox
    Friend WithEvents lblDescripVideo As System.Windows.Forms.Label
    Friend WithEvents txtDescripcionVideo As System.Windows.Forms.TextBox
    Friend WithEvents lblLenguaje As System.Windows.Forms.Label
    Friend WithEvents lblDescripAudio As System.Windows.Forms.Label
    Friend WithEvents txtDescripcionAudio As System.Windows.Forms.TextBox
    Friend WithEvents cbxTipoCurriculo As System.Windows.Forms.ComboBox
    Friend WithEvents lblTipoCurriculo As System.Windows.Forms.Label
    ''' <summary>Controls the load and save pieces and the sheet callers (xEBC100013) use and no part declared, typed from their use.</summary>
    Friend WithEvents BaseLayoutItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lcgAparienciaControl As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents rgb_Resultado As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents rgp_Referencia As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tbxDocumentacion As DevExpress.XtraEditors.TextEdit
    Friend WithEvents NavBarGroupItem1 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents NavBarGroupItem1g As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents NavBarGroupItem1g1 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents NavBarGroupItem1g2 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents NPCombo1l As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents NPCombo1r As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents NPCombo1rb As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents NPCombo1t As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cb_DefaultValue As System.Windows.Forms.CheckBox
    Friend WithEvents ckebxIsEntity As System.Windows.Forms.CheckBox
    Friend WithEvents Actualiza_Campo As System.Windows.Forms.ComboBox
    Friend WithEvents AutomaticFunction As System.Windows.Forms.ComboBox
    Friend WithEvents Campo_Padre As System.Windows.Forms.ComboBox
    Friend WithEvents cboActualizaChecka As System.Windows.Forms.ComboBox
    Friend WithEvents cboCampoBase As System.Windows.Forms.ComboBox
    Friend WithEvents cboCampoLlave As System.Windows.Forms.ComboBox
    Friend WithEvents cboCampoLlaveBNG As System.Windows.Forms.ComboBox
    Friend WithEvents cboCampoPadre As System.Windows.Forms.ComboBox
    Friend WithEvents cboDuplicado As System.Windows.Forms.ComboBox
    Friend WithEvents cboEnvironmentVariable As System.Windows.Forms.ComboBox
    Friend WithEvents cboFuncionAutomatica As System.Windows.Forms.ComboBox
    Friend WithEvents cboObligatorio As System.Windows.Forms.ComboBox
    Friend WithEvents cboOculto As System.Windows.Forms.ComboBox
    Friend WithEvents cboRelacional As System.Windows.Forms.ComboBox
    Friend WithEvents cboSoloLectura As System.Windows.Forms.ComboBox
    Friend WithEvents cboTipoHora As System.Windows.Forms.ComboBox
    Friend WithEvents cboUseColor As System.Windows.Forms.ComboBox
    Friend WithEvents cboValorDefecto As System.Windows.Forms.ComboBox
    Friend WithEvents cboVariableEntorno As System.Windows.Forms.ComboBox
    Friend WithEvents cbxCampoBase As System.Windows.Forms.ComboBox
    Friend WithEvents cbxDuplicado As System.Windows.Forms.ComboBox
    Friend WithEvents cbxEnvironmentVar As System.Windows.Forms.ComboBox
    Friend WithEvents cbxHidden As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cbxKeyField As System.Windows.Forms.ComboBox
    Friend WithEvents cbxObligatorio As System.Windows.Forms.ComboBox
    Friend WithEvents cbxPadre As System.Windows.Forms.ComboBox
    Friend WithEvents cbxPassword As System.Windows.Forms.ComboBox
    Friend WithEvents cbxRelacional As System.Windows.Forms.ComboBox
    Friend WithEvents cbxSoloLectura As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cbxWebService As System.Windows.Forms.ComboBox
    Friend WithEvents chbDuplicado As System.Windows.Forms.ComboBox
    Friend WithEvents chbEsCampoLlave As System.Windows.Forms.ComboBox
    Friend WithEvents chbMultiple As System.Windows.Forms.ComboBox
    Friend WithEvents chbObligatorio As System.Windows.Forms.ComboBox
    Friend WithEvents chbRelacional As System.Windows.Forms.ComboBox
    Friend WithEvents ckbDinamico As System.Windows.Forms.ComboBox
    Friend WithEvents cmb24Horas As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_Duplicado As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_EsLlave As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_FuncionAutomatica As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_Multiple As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_NoActualiza As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_Obligatorio As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_Oculto As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_Relacional As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_SoloLectura As System.Windows.Forms.ComboBox
    Friend WithEvents cmbActualizaChecaBNG As System.Windows.Forms.ComboBox
    Friend WithEvents cmbActualizaChecaVoB As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCampoPadre As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDefValue As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDuplicado As System.Windows.Forms.ComboBox
    Friend WithEvents cmbEs_Campo_Llave_BNG As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFieldEmail As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFuncionAutomatica As System.Windows.Forms.ComboBox
    Friend WithEvents cmbObligatorio As System.Windows.Forms.ComboBox
    Friend WithEvents cmbOculto As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPassword As System.Windows.Forms.ComboBox
    Friend WithEvents cmbRelacional As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSoloLectura As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTipoFuncionAutomatica As System.Windows.Forms.ComboBox
    Friend WithEvents cmbVariable As System.Windows.Forms.ComboBox
    Friend WithEvents cmbVariableEntorno As System.Windows.Forms.ComboBox
    Friend WithEvents cmbWebService As System.Windows.Forms.ComboBox
    Friend WithEvents cmbxValidaDuplicado As System.Windows.Forms.ComboBox
    Friend WithEvents ColumnInsertOnly As System.Windows.Forms.ComboBox
    Friend WithEvents EnvironmentVariable As System.Windows.Forms.ComboBox
    Friend WithEvents Es_Llave As System.Windows.Forms.ComboBox
    Friend WithEvents Es_Relacional As System.Windows.Forms.ComboBox
    Friend WithEvents IsTotalizable As System.Windows.Forms.ComboBox
    Friend WithEvents KeepHide As System.Windows.Forms.ComboBox
    Friend WithEvents NavBarGroupItem1o As System.Windows.Forms.ComboBox
    Friend WithEvents NPCombo1CD As System.Windows.Forms.ComboBox
    Friend WithEvents NPCombo1g1 As System.Windows.Forms.ComboBox
    Friend WithEvents NPCombo1g2 As System.Windows.Forms.ComboBox
    Friend WithEvents NPCombo1i As System.Windows.Forms.ComboBox
    Friend WithEvents NPCombo1m As System.Windows.Forms.ComboBox
    Friend WithEvents SoloLectura As System.Windows.Forms.ComboBox
    Friend WithEvents tbxFuncionAutomatica As System.Windows.Forms.ComboBox
    Friend WithEvents te_AutomaticFunction As System.Windows.Forms.ComboBox
    Friend WithEvents te_BaseField As System.Windows.Forms.ComboBox
    Friend WithEvents te_Checked As System.Windows.Forms.ComboBox
    Friend WithEvents te_Oculto As System.Windows.Forms.ComboBox
    Friend WithEvents te_OnlyRead As System.Windows.Forms.ComboBox
    Friend WithEvents te_PrimaryKey As System.Windows.Forms.ComboBox
    Friend WithEvents txtActualizaCha As System.Windows.Forms.ComboBox
    Friend WithEvents txtCampoOculto As System.Windows.Forms.ComboBox
    Friend WithEvents txtFuncionAutomatica As System.Windows.Forms.ComboBox
    Friend WithEvents txtMultilinea As System.Windows.Forms.ComboBox
    Friend WithEvents txtSoloLectura As System.Windows.Forms.ComboBox
    Friend WithEvents ubcCampoLlaveBNG As System.Windows.Forms.ComboBox
    Friend WithEvents UseColor As System.Windows.Forms.ComboBox
    Friend WithEvents Campo_Filtro As System.Windows.Forms.TextBox
    Friend WithEvents cb_Agrupacion As System.Windows.Forms.TextBox
    Friend WithEvents cb_CampoBNG As System.Windows.Forms.TextBox
    Friend WithEvents cb_NameControl As System.Windows.Forms.TextBox
    Friend WithEvents cbxCampoFiltro As System.Windows.Forms.TextBox
    Friend WithEvents cmb_Campo As System.Windows.Forms.TextBox
    Friend WithEvents DefaultValue As System.Windows.Forms.TextBox
    Friend WithEvents Descripcion_Campo As System.Windows.Forms.TextBox
    Friend WithEvents DisplayFormat As System.Windows.Forms.TextBox
    Friend WithEvents Documentacion As System.Windows.Forms.TextBox
    Friend WithEvents Formula As System.Windows.Forms.TextBox
    Friend WithEvents FuncionEspecial As System.Windows.Forms.TextBox
    Friend WithEvents FunctionInParameters As System.Windows.Forms.TextBox
    Friend WithEvents FunctionOutParameters As System.Windows.Forms.TextBox
    Friend WithEvents Help_Descripcion As System.Windows.Forms.TextBox
    Friend WithEvents IndexCampo As System.Windows.Forms.TextBox
    Friend WithEvents lblCampo As System.Windows.Forms.TextBox
    Friend WithEvents lblTabla As System.Windows.Forms.TextBox
    Friend WithEvents LinkToBook As System.Windows.Forms.TextBox
    Friend WithEvents NavBarGroup1f As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarGroup1k As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarGroup1l As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarGroup1n As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarGroup1V As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarItem1tx As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents navgControlFuncion As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents ng_Valores As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents Nombre_Vista As System.Windows.Forms.TextBox
    Friend WithEvents NombreCampo As System.Windows.Forms.TextBox
    Friend WithEvents NPCombo1b As System.Windows.Forms.ComboBox
    Friend WithEvents NPCombo1l4 As System.Windows.Forms.ComboBox
    Friend WithEvents NPCombo1lo As System.Windows.Forms.ComboBox
    Friend WithEvents NPCombo1lr As System.Windows.Forms.ComboBox
    Friend WithEvents Ordene_Calculo As System.Windows.Forms.TextBox
    Friend WithEvents rb_In As System.Windows.Forms.TextBox
    Friend WithEvents rb_Out As System.Windows.Forms.TextBox
    Friend WithEvents sqlTextCampo As System.Windows.Forms.TextBox
    Friend WithEvents sqlTextDepen_Campo As System.Windows.Forms.TextBox
    Friend WithEvents sqlTextDepen_Marca As System.Windows.Forms.TextBox
    Friend WithEvents sqlTextDepen_Tipo As System.Windows.Forms.TextBox
    Friend WithEvents sqlTextFampo As System.Windows.Forms.TextBox
    Friend WithEvents sqlTextObj_especifico As System.Windows.Forms.TextBox
    Friend WithEvents sqlTextObj_general As System.Windows.Forms.TextBox
    Friend WithEvents sqlTextTampo As System.Windows.Forms.TextBox
    Friend WithEvents sqlTextTemplate As System.Windows.Forms.TextBox
    Friend WithEvents sqlTextTitle As System.Windows.Forms.TextBox
    Friend WithEvents StaticTextWithHistory1l2 As System.Windows.Forms.TextBox
    Friend WithEvents Tabla_BNG1 As System.Windows.Forms.TextBox
    Friend WithEvents Tabla_BNG12 As System.Windows.Forms.TextBox
    Friend WithEvents tb_CampoBNG As System.Windows.Forms.TextBox
    Friend WithEvents tb_Descripcion As System.Windows.Forms.TextBox
    Friend WithEvents tb_Documentation As System.Windows.Forms.TextBox
    Friend WithEvents tb_SpecialFunction As System.Windows.Forms.TextBox
    Friend WithEvents tb_SpecialValidation As System.Windows.Forms.TextBox
    Friend WithEvents tbxDefValue As System.Windows.Forms.TextBox
    Friend WithEvents tbxDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents tbxFuncionEspecial As System.Windows.Forms.TextBox
    Friend WithEvents tbxFunctionInParameters As System.Windows.Forms.TextBox
    Friend WithEvents tbxFunctionOutParameters As System.Windows.Forms.TextBox
    Friend WithEvents tbxInsertIn As System.Windows.Forms.TextBox
    Friend WithEvents tbxInsertOut As System.Windows.Forms.TextBox
    Friend WithEvents tbxNombre As System.Windows.Forms.TextBox
    Friend WithEvents tbxTabIndex As System.Windows.Forms.TextBox
    Friend WithEvents tbxValidacionEspecial As System.Windows.Forms.TextBox
    Friend WithEvents tbxWidth As System.Windows.Forms.TextBox
    Friend WithEvents tbxWPConfig As System.Windows.Forms.TextBox
    Friend WithEvents tbxWPField As System.Windows.Forms.TextBox
    Friend WithEvents tbxWPSeccion As System.Windows.Forms.TextBox
    Friend WithEvents tbxWPTable As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxTextUser5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxTextUser8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxTextUserEditor1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxTextUserMemoEdit1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxTopico As System.Windows.Forms.TextBox
    Friend WithEvents TextEdit10 As System.Windows.Forms.TextBox
    Friend WithEvents txbCalculateFunction As System.Windows.Forms.TextBox
    Friend WithEvents txbDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents txBoxCampoLlave As System.Windows.Forms.TextBox
    Friend WithEvents txBoxTextUser1 As System.Windows.Forms.TextBox
    Friend WithEvents txBoxTextUser2 As System.Windows.Forms.TextBox
    Friend WithEvents txBoxTextUser3 As System.Windows.Forms.TextBox
    Friend WithEvents txbTabIndex As System.Windows.Forms.TextBox
    Friend WithEvents txbTreeNodeName As System.Windows.Forms.TextBox
    Friend WithEvents txbTreePath As System.Windows.Forms.TextBox
    Friend WithEvents txt_Ancho As System.Windows.Forms.TextBox
    Friend WithEvents txt_CampoFiltro As System.Windows.Forms.TextBox
    Friend WithEvents txt_Config As System.Windows.Forms.TextBox
    Friend WithEvents txt_Descripcion As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txt_Documentacion As System.Windows.Forms.TextBox
    Friend WithEvents txt_Funcion As System.Windows.Forms.TextBox
    Friend WithEvents txt_FunctionInParameters As System.Windows.Forms.TextBox
    Friend WithEvents txt_FunctionOutParameters As System.Windows.Forms.TextBox
    Friend WithEvents txt_Longitud As System.Windows.Forms.TextBox
    Friend WithEvents txt_Nombre As System.Windows.Forms.TextBox
    Friend WithEvents txt_OrdenTab As System.Windows.Forms.TextBox
    Friend WithEvents txt_TablaBNG As System.Windows.Forms.TextBox
    Friend WithEvents txt_Ubica As System.Windows.Forms.TextBox
    Friend WithEvents txt_ValidacionEspecial As System.Windows.Forms.TextBox
    Friend WithEvents txt_valorDefault As System.Windows.Forms.TextBox
    Friend WithEvents txtAnchoCelda As System.Windows.Forms.TextBox
    Friend WithEvents txtCampoBng As System.Windows.Forms.TextBox
    Friend WithEvents txtCampoFiltro As System.Windows.Forms.TextBox
    Friend WithEvents txtCampoIndice As System.Windows.Forms.TextBox
    Friend WithEvents txtCampoNombre As System.Windows.Forms.TextBox
    Friend WithEvents txtCampoNomDBNG As System.Windows.Forms.TextBox
    Friend WithEvents txtConfiguracion As System.Windows.Forms.TextBox
    Friend WithEvents txtConfiguracionVirtual As System.Windows.Forms.TextBox
    Friend WithEvents txtDefValue As System.Windows.Forms.TextBox
    Friend WithEvents txtDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents txtDescripcionBNG As System.Windows.Forms.TextBox
    Friend WithEvents txtDisplayFormat As System.Windows.Forms.TextBox
    Friend WithEvents txtDocumentacion As System.Windows.Forms.TextBox
    Friend WithEvents txtEta As System.Windows.Forms.TextBox
    Friend WithEvents txtEtaBNG As System.Windows.Forms.TextBox
    Friend WithEvents txtEtaC As System.Windows.Forms.TextBox
    Friend WithEvents txtFuncion As System.Windows.Forms.TextBox
    Friend WithEvents txtFuncionEspecial As System.Windows.Forms.TextBox
    Friend WithEvents txtFunctionInParameters As System.Windows.Forms.TextBox
    Friend WithEvents txtFunctionInParams As System.Windows.Forms.TextBox
    Friend WithEvents txtFunctionOutParameters As System.Windows.Forms.TextBox
    Friend WithEvents txtFunctionOutParams As System.Windows.Forms.TextBox
    Friend WithEvents txtLinkaVista As System.Windows.Forms.TextBox
    Friend WithEvents txtLinkToBook As System.Windows.Forms.TextBox
    Friend WithEvents txtMensaje As System.Windows.Forms.TextBox
    Friend WithEvents txtNombreCampoBNG As System.Windows.Forms.TextBox
    Friend WithEvents txtNoTabulacion As System.Windows.Forms.TextBox
    Friend WithEvents txtOrdenCalculo As System.Windows.Forms.TextBox
    Friend WithEvents txtParameterIn As System.Windows.Forms.TextBox
    Friend WithEvents txtParameterOut As System.Windows.Forms.TextBox
    Friend WithEvents txtParametrosEntrada As System.Windows.Forms.TextBox
    Friend WithEvents txtParametrosSalida As System.Windows.Forms.TextBox
    Friend WithEvents txtTabIndex As System.Windows.Forms.TextBox
    Friend WithEvents txtTablaBNG As System.Windows.Forms.TextBox
    Friend WithEvents txtTablaPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtTablaVirtual As System.Windows.Forms.TextBox
    Friend WithEvents TxtValDefault As System.Windows.Forms.TextBox
    Friend WithEvents txtValidacion As System.Windows.Forms.TextBox
    Friend WithEvents txtValidacionEspecial As System.Windows.Forms.TextBox
    Friend WithEvents txtValorPredeterminado As System.Windows.Forms.TextBox
    Friend WithEvents txtVariablesEntrada As System.Windows.Forms.TextBox
    Friend WithEvents txtVariablesSalida As System.Windows.Forms.TextBox
    Friend WithEvents txtWidth As System.Windows.Forms.TextBox
    Friend WithEvents Validacion As System.Windows.Forms.TextBox
    Friend WithEvents ValidacionEspecial As System.Windows.Forms.TextBox
    Friend WithEvents Width_Campo As System.Windows.Forms.TextBox
    Friend WithEvents tetxxt_nombre As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txt_Subtitulo As System.Windows.Forms.TextBox
    Friend WithEvents txt_Titulo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TtxtForecastDepth As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ti_X As System.Windows.Forms.TextBox
    Friend WithEvents ti_Y As System.Windows.Forms.TextBox
    Friend WithEvents cmb_FieldType As System.Windows.Forms.ComboBox
    Friend WithEvents ti_Ancho As System.Windows.Forms.TextBox
    Friend WithEvents flpControles As System.Windows.Forms.FlowLayoutPanel

    ''' <summary>Opens the sheet for a field of a form (CLS_Controles) held in its panel or tab control.</summary>
    Public Sub New(ByVal campo As CLS_Controles, ByVal contenedor As Control, ByVal grid As DataGrid)
        InitializeComponent()
        csv = campo
        Qf = contenedor
        Rf = grid
    End Sub

    ''' <summary>Opens the sheet for a column of a grid (CLS_TextBoxColumn).</summary>
    Public Sub New(ByVal columna As CLS_TextBoxColumn, ByVal contenedor As Control, ByVal grid As DataGrid)
        InitializeComponent()
        csw = columna
        Qf = contenedor
        Rf = grid
    End Sub

    ''' <summary>Read-only view: every editor of the sheet is disabled.</summary>
    Public Sub deshabilitaTodoslosCampos()
        For Each c As Control In Me.flpControles.Controls
            c.Enabled = False
        Next
    End Sub

    ''' <summary>
    ''' What the load and save pieces keep between the load (True) and the save (False) of one field type,
    ''' declared once here: the link values read at load time and written back on save, and the flags that
    ''' let a save go ahead without a name (nothing sets them, so they stay False).
    ''' </summary>
    Private strTableStart, strColumnStart, strColSpan, strRowSpan, strAltura As String
    Private Codigo_Clasificacion_Jerarquica, Codigo_Especifico, Nombre_Clasificacion_Jerarquica, Nombre_Clasificacion_Especifica, ListaValores As String
    Private m_oType, m_TipoDatoBD, m_MaximoLongitudBD, m_ValorDefectoBD, m_EsNullableBD As String
    Private iPostLookupSecundario, iPostNombreVista, iPostCampoDescripcion, iPostCampoValor, iPostDatosBrowse As String
    Private NCampoAnteriorBNG, MaximoBNG, MinimoBNG, DefectoBNG, ConfiguracionBNG As String
    Private blnEsModuloCreacion, f_C_to_Collection, esControlDocumentosSimplificado, m_NombreBloqueado, EsCampoUsuario, fCargaFicha As Boolean
    Private Vista_DAC As New LORVAVEX.EVRERA.DataAccess.CLS_DATA(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
    Private dbVistas As New LORVAVEX.EVRERA.DataAccess.CLS_DATA(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)

    ''' <summary>The index lists' choice that chains a field to another list instead of a position.</summary>
    Private Const strOpcionEncadenada As String = "Encadenada"

    ''' <summary>The text field's link table (the Entero/Texto piece): its data-set table, its table and columns.</summary>
    Private Const TABLA_DATASET As String = "TCB"
    Private Const DB_TABLA_TCB As String = "TCB"
    Private Const COL_TOTALBNG_TCB As String = "TOTALBNG"
    Private Const COL_COLUMNAS_TCB As String = "COLUMNAS"
    Private Const COL_CANTERIOR_TCB As String = "CANTERIOR"
    Private Const COL_CACTUAL_TCB As String = "CACTUAL"
    Private Const COL_TABLABASE_TCB As String = "TABLABASE"
    Private Const COL_CTABLABASE_TCB As String = "CTABLABASE"
    Private Const COL_CODIGO_TCB As String = "CODIGO"
    Private Const COL_CCONFIGURACION_TCB As String = "CCONFIGURACION"
    Private Const COL_CONFIGURACION_TCB As String = "CONFIGURACION"
    Private Const COL_MAX_TCB As String = "MAX"
    Private Const COL_MIN_TCB As String = "MIN"
    Private Const COL_DEFAULT_TCB As String = "DEFAULT"

    ''' <summary>Joins a book's id and the field's table in a link code, as the other pieces join them.</summary>
    Private NotInheritable Class csComunesQueries
        Public Const VCH_PREFIJO_CORPORACION As String = "_"
    End Class

    ''' <summary>The group-content table of the campo-temporal piece: a row by its id, and a book's table.</summary>
    Private Const SQL_GrupContTableSelectID As String = "SELECT * FROM GrupContTable WHERE ID = "
    Private Const SQL_GrupContTableSelectIDTable As String = "SELECT * FROM "

    ''' <summary>
    ''' A changed base-field order (1 to 5) moves to this field: the other field of the same panel or tab
    ''' control that held it is no longer a base field (Yf lists the holders when the sheet loads).
    ''' </summary>
    Private Sub RecorreCamposBase(ByVal orden As String, ByVal campo As CLS_Controles, ByVal clave As String)
        Dim campos As New List(Of Control)
        If TypeOf Qf Is TabControl Then
            For Each pagina As TabPage In CType(Qf, TabControl).TabPages
                campos.AddRange(pagina.Controls.Cast(Of Control))
            Next
        ElseIf Qf IsNot Nothing Then
            campos.AddRange(Qf.Controls.Cast(Of Control))
        End If
        For Each otro As Control In campos
            If TypeOf otro Is CLS_Controles AndAlso otro IsNot campo AndAlso Trim(CType(otro, CLS_Controles).esCampoBase) = orden Then
                CType(otro, CLS_Controles).DesMarcaCampoBase2()
            End If
        Next
        campo.esCampoBase = orden
        campo.ActualizaLabelLlave()
    End Sub

    ''' <summary>The sheet's own names: the caption of its messages and the template section its field help lists.</summary>
    Private NotInheritable Class Constants
        Public NotInheritable Class Book
            Public Const FullCaption As String = "eBook"
        End Class
        Public NotInheritable Class DataFieldName
            Public Const Capitulo_1 As String = "Capitulo_1"
        End Class
    End Class

    ''' <summary>
    ''' The campo-temporal column piece's names: its data-set tables, the pieces of its look-up of the tree
    ''' entry, the columns it fills, the tags of an entity or event default and the texts of its messages.
    ''' </summary>
    Private NotInheritable Class NombreTablasDS
        Public Const Table1 As String = "Table1"
        Public Const Data As String = "Data"
        Public Const Tabla3 As String = "Tabla3"
    End Class
    Private Const ctSQL_Select As String = "SELECT * FROM "
    Private Const ctSQL_and As String = " AND "
    Private Const ctCampo_Book As String = "ID_BOOK = '"
    Private Const ctCampo_Tabla As String = "TABLA = '"
    Private Const ctCampo_column As String = "COLUMNA = '"
    Private Const ctCampo_Requerida As String = "REQUERIDA = '"
    Private Const ctCampo_RamVariable As String = "RAM_VARIABLE = '"
    Private Const ctCampo_textovar As String = "TEXTO_VAR = '"
    Private Const CampoSeparador As String = "_"
    Private Const CampoNumCreado As String = "NUM_CREADO"
    Private Const CampoTreeName As String = "TRE_NOMBRE"
    Private Const CampoHdrLbl As String = "Hdr: "
    Private Const CampoDetLbl As String = "Det: "
    Private Const ENTITY_TAG As String = "ENTITY"
    Private Const EVENT_TAG As String = "EVENT"
    Private NotInheritable Class MESSAGES
        Public Const MSG003_PROPIEDADES_FunctionName As String = "Error en "
        Public Const MESSAGE_Error_Message As String = ": "
        Public Const TITLE_PROPIEDADES_Error As String = "Propiedades"
    End Class
    ''' <summary>The value of a hidden column's Oculto flag, as the other pieces compare it ("TRUE").</summary>
    Private NotInheritable Class MonthView
        Public Const TextEditMADErStatus__ST__ST As String = "TRUE"
    End Class


    Private Sub InitializeComponent()
        Me.pnlGeneral = New System.Windows.Forms.Panel()
        Me.pnlGeneral.Name = "pnlGeneral"
        Me.NavBarGeneral = New DevExpress.XtraNavBar.NavBarControl()
        Me.NavBarGeneral.Name = "NavBarGeneral"
        Me.grpGeneral = New DevExpress.XtraNavBar.NavBarGroup()
        Me.grcGeneral = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.grcGeneral.Name = "grcGeneral"
        Me.Layout1 = New DevExpress.XtraLayout.LayoutControl()
        Me.Layout1.Name = "Layout1"
        Me.mmeDescripcion = New DevExpress.XtraEditors.MemoEdit()
        Me.mmeDescripcion.Name = "mmeDescripcion"
        Me.txtNombre = New DevExpress.XtraEditors.TextEdit()
        Me.txtNombre.Name = "txtNombre"
        Me.cboAnno = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cboAnno.Name = "cboAnno"
        Me.cboTema = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cboTema.Name = "cboTema"
        Me.txtOrden = New DevExpress.XtraEditors.SpinEdit()
        Me.txtOrden.Name = "txtOrden"
        Me.cboTipo = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cboTipo.Name = "cboTipo"
        Me.txtProyecto = New DevExpress.XtraEditors.TextEdit()
        Me.txtProyecto.Name = "txtProyecto"
        Me.grpOpciones = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layDescripcion = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layTipoPublicacion = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layProyecto = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layAño = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.pnlDetalle = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.pnlDetalle.Name = "pnlDetalle"
        Me.NavBarGroupControlContainer2 = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.NavBarGroupControlContainer2.Name = "NavBarGroupControlContainer2"
        Me.NavBarGeneral1 = New DevExpress.XtraNavBar.NavBarGroup()
        Me.navBarGroup10 = New DevExpress.XtraNavBar.NavBarGroup()
        Me.prilazaVisible = New DevExpress.XtraEditors.CheckEdit()
        Me.prilazaVisible.Name = "prilazaVisible"
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Layout2 = New DevExpress.XtraLayout.LayoutControl()
        Me.Layout2.Name = "Layout2"
        Me.txtNumero = New DevExpress.XtraEditors.TextEdit()
        Me.txtNumero.Name = "txtNumero"
        Me.grpOpciones1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.layNumero = New DevExpress.XtraLayout.LayoutControlItem()
        Me.cboTAutor = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cboTAutor.Name = "cboTAutor"
        Me.txtVolumen = New DevExpress.XtraEditors.TextEdit()
        Me.txtVolumen.Name = "txtVolumen"
        Me.laycTipo = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.[if] = New DevExpress.XtraLayout.LayoutControlItem()
        Me.txtEdit1 = New DevExpress.XtraEditors.TextEdit()
        Me.txtEdit1.Name = "txtEdit1"
        Me.txtEdit2 = New DevExpress.XtraEditors.TextEdit()
        Me.txtEdit2.Name = "txtEdit2"
        Me.cboEdit1 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cboEdit1.Name = "cboEdit1"
        Me.cboEdit2 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cboEdit2.Name = "cboEdit2"
        Me.txtEdit3 = New DevExpress.XtraEditors.TextEdit()
        Me.txtEdit3.Name = "txtEdit3"
        Me.spnEdit1 = New DevExpress.XtraEditors.SpinEdit()
        Me.spnEdit1.Name = "spnEdit1"
        Me.cboEdit3 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cboEdit3.Name = "cboEdit3"
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.btnEdit1 = New DevExpress.XtraEditors.ButtonEdit()
        Me.btnEdit1.Name = "btnEdit1"
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.btnEdit2 = New DevExpress.XtraEditors.ButtonEdit()
        Me.btnEdit2.Name = "btnEdit2"
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.txtEdit4 = New DevExpress.XtraEditors.TextEdit()
        Me.txtEdit4.Name = "txtEdit4"
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.cboEdit4 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cboEdit4.Name = "cboEdit4"
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.cboEdit5 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cboEdit5.Name = "cboEdit5"
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.spnEdit2 = New DevExpress.XtraEditors.SpinEdit()
        Me.spnEdit2.Name = "spnEdit2"
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.spnEdit3 = New DevExpress.XtraEditors.SpinEdit()
        Me.spnEdit3.Name = "spnEdit3"
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Label4 = New Label()
        Me.Label4.Name = "Label4"
        Me.lblChanOficForm = New Label()
        Me.lblChanOficForm.Name = "lblChanOficForm"
        Me.lblChanHabOF = New Label()
        Me.lblChanHabOF.Name = "lblChanHabOF"
        Me.lblColaJuri1 = New Label()
        Me.lblColaJuri1.Name = "lblColaJuri1"
        Me.lblColaJuri2 = New Label()
        Me.lblColaJuri2.Name = "lblColaJuri2"
        Me.Label40Peis = New Panel()
        Me.Label40Peis.Name = "Label40Peis"
        Me.cmbMotEstatPosterEventos = New ComboBox()
        Me.cmbMotEstatPosterEventos.Name = "cmbMotEstatPosterEventos"
        Me.txtHabEstatEvenPos = New TextBox()
        Me.txtHabEstatEvenPos.Name = "txtHabEstatEvenPos"
        Me.txtNivelAProcEvePl = New TextBox()
        Me.txtNivelAProcEvePl.Name = "txtNivelAProcEvePl"
        Me.pnlEventosPl = New Panel()
        Me.pnlEventosPl.Name = "pnlEventosPl"
        Me.cmbArmaForm2 = New ComboBox()
        Me.cmbArmaForm2.Name = "cmbArmaForm2"
        Me.txtNoActEvePl = New TextBox()
        Me.txtNoActEvePl.Name = "txtNoActEvePl"
        Me.txtNivelAProcEvePos = New TextBox()
        Me.txtNivelAProcEvePos.Name = "txtNivelAProcEvePos"
        Me.cmbColaJuriForm2 = New ComboBox()
        Me.cmbColaJuriForm2.Name = "cmbColaJuriForm2"
        Me.lblArmaForm2 = New Label()
        Me.lblArmaForm2.Name = "lblArmaForm2"
        Me.lblMotEstatPosterEventos = New Label()
        Me.lblMotEstatPosterEventos.Name = "lblMotEstatPosterEventos"
        Me.cmbChanOficForm = New ComboBox()
        Me.cmbChanOficForm.Name = "cmbChanOficForm"
        Me.lblNivelAProcEvePl = New Label()
        Me.lblNivelAProcEvePl.Name = "lblNivelAProcEvePl"
        Me.nbcConsEventosPl = New DevExpress.XtraNavBar.NavBarControl()
        Me.nbcConsEventosPl.Name = "nbcConsEventosPl"
        Me.nbgConsEventosPl = New DevExpress.XtraNavBar.NavBarGroup()
        Me.con01 = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.con01.Name = "con01"
        Me.con02 = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.con02.Name = "con02"
        Me.con06 = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.con06.Name = "con06"
        Me.con07 = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.con07.Name = "con07"
        Me.con08 = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.con08.Name = "con08"
        Me.nbgUtilSimultaneasEvePl = New DevExpress.XtraNavBar.NavBarGroup()
        Me.gcgRecomEventosPl = New DevExpress.XtraNavBar.NavBarGroup()
        Me.gcgEquiComEquiControlEveP = New DevExpress.XtraNavBar.NavBarGroup()
        Me.nbgPerEmpleadosEventosPl = New DevExpress.XtraNavBar.NavBarGroup()
        Me.nbcUtilSimultaneasEvePl = New DevExpress.XtraNavBar.NavBarControl()
        Me.nbcUtilSimultaneasEvePl.Name = "nbcUtilSimultaneasEvePl"
        Me.con03 = New DevExpress.XtraNavBar.NavBarGroup()
        Me.Con05 = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.Con05.Name = "Con05"
        Me.con09 = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.con09.Name = "con09"
        Me.con04 = New DevExpress.XtraNavBar.NavBarGroup()
        Me.con10 = New DevExpress.XtraNavBar.NavBarGroup()
        Me.nbgRecomEventosPl = New DevExpress.XtraNavBar.NavBarGroup()
        Me.ncgUtilSimultaneasEvePl = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.ncgUtilSimultaneasEvePl.Name = "ncgUtilSimultaneasEvePl"
        Me.ncgPerEmpleadosEventosPl = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.ncgPerEmpleadosEventosPl.Name = "ncgPerEmpleadosEventosPl"
        Me.nbcPerEmpleadosEventosPl = New DevExpress.XtraNavBar.NavBarControl()
        Me.nbcPerEmpleadosEventosPl.Name = "nbcPerEmpleadosEventosPl"
        Me.nbgEquiControlEvePl = New DevExpress.XtraNavBar.NavBarGroup()
        Me.nbgEventosPlGeneral = New DevExpress.XtraNavBar.NavBarGroup()
        Me.LciEstadoOrigen = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CbxEstado = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.CbxEstado.Name = "CbxEstado"
        Me.LciValor = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SpnValor = New DevExpress.XtraEditors.SpinEdit()
        Me.SpnValor.Name = "SpnValor"
        Me.LciOpcion1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CbxOpcion1 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.CbxOpcion1.Name = "CbxOpcion1"
        Me.LciOpcion2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CbxOpcion2 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.CbxOpcion2.Name = "CbxOpcion2"
        Me.LciOpcion3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CbxOpcion3 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.CbxOpcion3.Name = "CbxOpcion3"
        Me.LciTexto1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TxtTexto1 = New DevExpress.XtraEditors.TextEdit()
        Me.TxtTexto1.Name = "TxtTexto1"
        Me.LciItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LciItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TxtTexto2 = New DevExpress.XtraEditors.TextEdit()
        Me.TxtTexto2.Name = "TxtTexto2"
        Me.LciTexto2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.MemObservaciones = New DevExpress.XtraEditors.MemoEdit()
        Me.MemObservaciones.Name = "MemObservaciones"
        Me.LciObservaciones = New DevExpress.XtraLayout.LayoutControlItem()
        Me.PnlDatos = New DevExpress.XtraEditors.PanelControl()
        Me.PnlDatos.Name = "PnlDatos"
        Me.TxtDato1 = New System.Windows.Forms.TextBox()
        Me.TxtDato1.Name = "TxtDato1"
        Me.LblDato1 = New System.Windows.Forms.Label()
        Me.LblDato1.Name = "LblDato1"
        Me.LblDato2 = New System.Windows.Forms.Label()
        Me.LblDato2.Name = "LblDato2"
        Me.TxtDato2 = New System.Windows.Forms.TextBox()
        Me.TxtDato2.Name = "TxtDato2"
        Me.TxtDato3 = New System.Windows.Forms.TextBox()
        Me.TxtDato3.Name = "TxtDato3"
        Me.LblDato3 = New System.Windows.Forms.Label()
        Me.LblDato3.Name = "LblDato3"
        Me.LblDato4 = New System.Windows.Forms.Label()
        Me.LblDato4.Name = "LblDato4"
        Me.TxtDato4 = New System.Windows.Forms.TextBox()
        Me.TxtDato4.Name = "TxtDato4"
        Me.TxtDato5 = New System.Windows.Forms.TextBox()
        Me.TxtDato5.Name = "TxtDato5"
        Me.LblDato5 = New System.Windows.Forms.Label()
        Me.LblDato5.Name = "LblDato5"
        Me.LblDato6 = New System.Windows.Forms.Label()
        Me.LblDato6.Name = "LblDato6"
        Me.TxtDato6 = New System.Windows.Forms.TextBox()
        Me.TxtDato6.Name = "TxtDato6"
        Me.TxtDato7 = New System.Windows.Forms.TextBox()
        Me.TxtDato7.Name = "TxtDato7"
        Me.LblDato7 = New System.Windows.Forms.Label()
        Me.LblDato7.Name = "LblDato7"
        Me.LblDato8 = New System.Windows.Forms.Label()
        Me.LblDato8.Name = "LblDato8"
        Me.TxtDato8 = New System.Windows.Forms.TextBox()
        Me.TxtDato8.Name = "TxtDato8"
        Me.NbgPrd = New DevExpress.XtraNavBar.NavBarGroup()
        Me.NbgConfContact = New DevExpress.XtraNavBar.NavBarGroup()
        Me.NbcPrd = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.NbcPrd.Name = "NbcPrd"
        Me.NbcConfContact = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.NbcConfContact.Name = "NbcConfContact"
        Me.NbcWd = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.NbcWd.Name = "NbcWd"
        Me.NavBarC = New DevExpress.XtraNavBar.NavBarControl()
        Me.NavBarC.Name = "NavBarC"
        Me.NbgConcurso = New DevExpress.XtraNavBar.NavBarGroup()
        Me.NbcPg = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.NbcPg.Name = "NbcPg"
        Me.NbcAt = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.NbcAt.Name = "NbcAt"
        Me.NbcPtPU = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.NbcPtPU.Name = "NbcPtPU"
        Me.NbcConcurso = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.NbcConcurso.Name = "NbcConcurso"
        Me.NbgWd = New DevExpress.XtraNavBar.NavBarGroup()
        Me.NbgPg = New DevExpress.XtraNavBar.NavBarGroup()
        Me.NbgAt = New DevExpress.XtraNavBar.NavBarGroup()
        Me.NbcGeneral = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.NbcGeneral.Name = "NbcGeneral"
        Me.NbgPtPU = New DevExpress.XtraNavBar.NavBarGroup()
        Me.PnlConcurso = New System.Windows.Forms.Panel()
        Me.PnlConcurso.Name = "PnlConcurso"
        Me.CboTipoProcConc = New System.Windows.Forms.ComboBox()
        Me.CboTipoProcConc.Name = "CboTipoProcConc"
        Me.lblTipoProc = New System.Windows.Forms.Label()
        Me.lblTipoProc.Name = "lblTipoProc"
        Me.CboTipoRef = New System.Windows.Forms.ComboBox()
        Me.CboTipoRef.Name = "CboTipoRef"
        Me.lblIdRef = New System.Windows.Forms.Label()
        Me.lblIdRef.Name = "lblIdRef"
        Me.txtIdRefConc = New System.Windows.Forms.TextBox()
        Me.txtIdRefConc.Name = "txtIdRefConc"
        Me.TxtFecVigPresRef = New System.Windows.Forms.TextBox()
        Me.TxtFecVigPresRef.Name = "TxtFecVigPresRef"
        Me.lblFecVig = New System.Windows.Forms.Label()
        Me.lblFecVig.Name = "lblFecVig"
        Me.LblDesRef = New System.Windows.Forms.Label()
        Me.LblDesRef.Name = "LblDesRef"
        Me.TxtDesRef = New System.Windows.Forms.ComboBox()
        Me.TxtDesRef.Name = "TxtDesRef"
        Me.LblConidGen = New System.Windows.Forms.Label()
        Me.LblConidGen.Name = "LblConidGen"
        Me.TxtConIdGen = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.TxtConIdGen.Name = "TxtConIdGen"
        Me.cboIdSistema = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cboIdSistema.Name = "cboIdSistema"
        Me.CboCkListVerificacion = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.CboCkListVerificacion.Name = "CboCkListVerificacion"
        Me.lblIdentForRef = New System.Windows.Forms.Label()
        Me.lblIdentForRef.Name = "lblIdentForRef"
        Me.CboIdentFor = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.CboIdentFor.Name = "CboIdentFor"
        Me.LayoutControl7 = New DevExpress.XtraLayout.LayoutControl()
        Me.LayoutControl7.Name = "LayoutControl7"
        Me.TxtDesc = New DevExpress.XtraEditors.TextEdit()
        Me.TxtDesc.Name = "TxtDesc"
        Me.LayWordConc = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LblDsMemo = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CboNumMemo = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.CboNumMemo.Name = "CboNumMemo"
        Me.LblOpcAdj = New DevExpress.XtraLayout.LayoutControlItem()
        Me.cboOpcAdj = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cboOpcAdj.Name = "cboOpcAdj"
        Me.cboUbicacionContable = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cboUbicacionContable.Name = "cboUbicacionContable"
        Me.lciUbicacionContable = New DevExpress.XtraLayout.LayoutControlItem()
        Me.spinQuinquenios = New DevExpress.XtraEditors.SpinEdit()
        Me.spinQuinquenios.Name = "spinQuinquenios"
        Me.lciQuinquenios = New DevExpress.XtraLayout.LayoutControlItem()
        Me.txtApartados = New DevExpress.XtraEditors.TextEdit()
        Me.txtApartados.Name = "txtApartados"
        Me.lciApartados = New DevExpress.XtraLayout.LayoutControlItem()
        Me.cboSistemaPresupuestal = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cboSistemaPresupuestal.Name = "cboSistemaPresupuestal"
        Me.lciSistemaPresupuestal = New DevExpress.XtraLayout.LayoutControlItem()
        Me.cboInstancia = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cboInstancia.Name = "cboInstancia"
        Me.lciInstancia = New DevExpress.XtraLayout.LayoutControlItem()
        Me.txtFuente = New DevExpress.XtraEditors.TextEdit()
        Me.txtFuente.Name = "txtFuente"
        Me.lciFuente = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lciSituacion = New DevExpress.XtraLayout.LayoutControlItem()
        Me.txtFolios = New DevExpress.XtraEditors.TextEdit()
        Me.txtFolios.Name = "txtFolios"
        Me.lciFolios = New DevExpress.XtraLayout.LayoutControlItem()
        Me.txtDescripcionMovimiento = New DevExpress.XtraEditors.MemoEdit()
        Me.txtDescripcionMovimiento.Name = "txtDescripcionMovimiento"
        Me.lciDescripcionMovimiento = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lcPropiedades = New DevExpress.XtraLayout.LayoutControl()
        Me.lcPropiedades.Name = "lcPropiedades"
        Me.txtValor = New DevExpress.XtraEditors.TextEdit()
        Me.txtValor.Name = "txtValor"
        Me.lcgPropiedades = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.cboConcepto = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cboConcepto.Name = "cboConcepto"
        Me.lciConcepto = New DevExpress.XtraLayout.LayoutControlItem()
        Me.txtFechaAdquisicion = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtFechaAdquisicion.Name = "txtFechaAdquisicion"
        Me.lciFechaAdquisicion = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lciSeccion = New DevExpress.XtraLayout.LayoutControlItem()
        Me.cboSeccion = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cboSeccion.Name = "cboSeccion"
        Me.txtFechaBaja = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtFechaBaja.Name = "txtFechaBaja"
        Me.lciFechaBaja = New DevExpress.XtraLayout.LayoutControlItem()
        Me.txtReferencia = New DevExpress.XtraEditors.MemoEdit()
        Me.txtReferencia.Name = "txtReferencia"
        Me.txtObservacion = New DevExpress.XtraEditors.TextEdit()
        Me.txtObservacion.Name = "txtObservacion"
        Me.txtDenominacion = New DevExpress.XtraEditors.TextEdit()
        Me.txtDenominacion.Name = "txtDenominacion"
        Me.cmbTipoDato = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cmbTipoDato.Name = "cmbTipoDato"
        Me.txtLongitud = New DevExpress.XtraEditors.TextEdit()
        Me.txtLongitud.Name = "txtLongitud"
        Me.txtPosDecimal = New DevExpress.XtraEditors.TextEdit()
        Me.txtPosDecimal.Name = "txtPosDecimal"
        Me.txtValorInicial = New DevExpress.XtraEditors.TextEdit()
        Me.txtValorInicial.Name = "txtValorInicial"
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.txtCodigo.Name = "txtCodigo"
        Me.lblCodigo = New System.Windows.Forms.Label()
        Me.lblCodigo.Name = "lblCodigo"
        Me.lblIdentificacion = New System.Windows.Forms.Label()
        Me.lblIdentificacion.Name = "lblIdentificacion"
        Me.txtIdentificacion = New System.Windows.Forms.TextBox()
        Me.txtIdentificacion.Name = "txtIdentificacion"
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl()
        Me.LayoutControl2.Name = "LayoutControl2"
        Me.txtValorFinal = New DevExpress.XtraEditors.TextEdit()
        Me.txtValorFinal.Name = "txtValorFinal"
        Me.txtFormula = New DevExpress.XtraEditors.TextEdit()
        Me.txtFormula.Name = "txtFormula"
        Me.btnFormula = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.btnFormula.Name = "btnFormula"
        Me.txtMagnitudInicial = New DevExpress.XtraEditors.TextEdit()
        Me.txtMagnitudInicial.Name = "txtMagnitudInicial"
        Me.txtMagnitudFinal = New DevExpress.XtraEditors.TextEdit()
        Me.txtMagnitudFinal.Name = "txtMagnitudFinal"
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.cmbNivel = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cmbNivel.Name = "cmbNivel"
        Me.LayoutControlItem27 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.cmbTipoMagVI = New ComboBox()
        Me.cmbTipoMagVI.Name = "cmbTipoMagVI"
        Me.lblTipoMagVI = New Label()
        Me.lblTipoMagVI.Name = "lblTipoMagVI"
        Me.btnValorInicial = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.btnValorInicial.Name = "btnValorInicial"
        Me.LayoutControlItem28 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.cmbLongitud = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cmbLongitud.Name = "cmbLongitud"
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.cmbVIIndeterminado = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cmbVIIndeterminado.Name = "cmbVIIndeterminado"
        Me.cmbTipoMagVF = New ComboBox()
        Me.cmbTipoMagVF.Name = "cmbTipoMagVF"
        Me.txtAutor = New System.Windows.Forms.TextBox()
        Me.txtAutor.Name = "txtAutor"
        Me.lblAutor = New System.Windows.Forms.Label()
        Me.lblAutor.Name = "lblAutor"
        Me.cbxAutores = New System.Windows.Forms.ComboBox()
        Me.cbxAutores.Name = "cbxAutores"
        Me.lblFechaElaborada = New System.Windows.Forms.Label()
        Me.lblFechaElaborada.Name = "lblFechaElaborada"
        Me.lblCalificacion = New System.Windows.Forms.Label()
        Me.lblCalificacion.Name = "lblCalificacion"
        Me.cbxCalificacion = New System.Windows.Forms.ComboBox()
        Me.cbxCalificacion.Name = "cbxCalificacion"
        Me.lblNivelAcademic = New System.Windows.Forms.Label()
        Me.lblNivelAcademic.Name = "lblNivelAcademic"
        Me.cbxNivel = New System.Windows.Forms.ComboBox()
        Me.cbxNivel.Name = "cbxNivel"
        Me.lblEnsenanza = New System.Windows.Forms.Label()
        Me.lblEnsenanza.Name = "lblEnsenanza"
        Me.cbxAsignatura = New System.Windows.Forms.ComboBox()
        Me.cbxAsignatura.Name = "cbxAsignatura"
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.lblTitulo.Name = "lblTitulo"
        Me.txtTitulo = New System.Windows.Forms.TextBox()
        Me.txtTitulo.Name = "txtTitulo"
        Me.toolTip = New System.Windows.Forms.ToolTip()
        Me.lblEtiqueta = New System.Windows.Forms.Label()
        Me.lblEtiqueta.Name = "lblEtiqueta"
        Me.txtEtiquetas = New System.Windows.Forms.TextBox()
        Me.txtEtiquetas.Name = "txtEtiquetas"
        Me.tabBasica = New System.Windows.Forms.Panel()
        Me.tabBasica.Name = "tabBasica"
        Me.tabAvanzadas = New System.Windows.Forms.Panel()
        Me.tabAvanzadas.Name = "tabAvanzadas"
        Me.tabAnotaciones = New System.Windows.Forms.Panel()
        Me.tabAnotaciones.Name = "tabAnotaciones"
        Me.tabVisibilidad = New System.Windows.Forms.Panel()
        Me.tabVisibilidad.Name = "tabVisibilidad"
        Me.tabTunering = New System.Windows.Forms.Panel()
        Me.tabTunering.Name = "tabTunering"
        Me.tabDerecho = New System.Windows.Forms.Panel()
        Me.tabDerecho.Name = "tabDerecho"
        Me.tabInvestigacion = New System.Windows.Forms.Panel()
        Me.tabInvestigacion.Name = "tabInvestigacion"
        Me.tabAvance = New System.Windows.Forms.Panel()
        Me.tabAvance.Name = "tabAvance"
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblVersion.Name = "lblVersion"
        Me.cbxVersion = New System.Windows.Forms.ComboBox()
        Me.cbxVersion.Name = "cbxVersion"
        Me.lblPalabraClave = New System.Windows.Forms.Label()
        Me.lblPalabraClave.Name = "lblPalabraClave"
        Me.txtPalabraClave = New System.Windows.Forms.TextBox()
        Me.txtPalabraClave.Name = "txtPalabraClave"
        Me.linPapel0 = New System.Windows.Forms.Label()
        Me.linPapel0.Name = "linPapel0"
        Me.tabGeneral = New System.Windows.Forms.Panel()
        Me.tabGeneral.Name = "tabGeneral"
        Me.lblDescripFoto = New System.Windows.Forms.Label()
        Me.lblDescripFoto.Name = "lblDescripFoto"
        Me.txtDescripcionFoto = New System.Windows.Forms.TextBox()
        Me.txtDescripcionFoto.Name = "txtDescripcionFoto"
        Me.tabMultimedia = New System.Windows.Forms.Panel()
        Me.tabMultimedia.Name = "tabMultimedia"
        Me.cbxLenguaje = New System.Windows.Forms.ComboBox()
        Me.cbxLenguaje.Name = "cbxLenguaje"
        Me.lblDescripVideo = New System.Windows.Forms.Label()
        Me.lblDescripVideo.Name = "lblDescripVideo"
        Me.txtDescripcionVideo = New System.Windows.Forms.TextBox()
        Me.txtDescripcionVideo.Name = "txtDescripcionVideo"
        Me.lblLenguaje = New System.Windows.Forms.Label()
        Me.lblLenguaje.Name = "lblLenguaje"
        Me.lblDescripAudio = New System.Windows.Forms.Label()
        Me.lblDescripAudio.Name = "lblDescripAudio"
        Me.txtDescripcionAudio = New System.Windows.Forms.TextBox()
        Me.txtDescripcionAudio.Name = "txtDescripcionAudio"
        Me.cbxTipoCurriculo = New System.Windows.Forms.ComboBox()
        Me.cbxTipoCurriculo.Name = "cbxTipoCurriculo"
        Me.lblTipoCurriculo = New System.Windows.Forms.Label()
        Me.lblTipoCurriculo.Name = "lblTipoCurriculo"
        Me.BaseLayoutItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lcgAparienciaControl = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.rgb_Resultado = New DevExpress.XtraLayout.LayoutControlItem()
        Me.rgp_Referencia = New DevExpress.XtraLayout.LayoutControlItem()
        Me.tbxDocumentacion = New DevExpress.XtraEditors.TextEdit()
        Me.tbxDocumentacion.Name = "tbxDocumentacion"
        Me.NavBarGroupItem1 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.NavBarGroupItem1.Name = "NavBarGroupItem1"
        Me.NavBarGroupItem1g = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.NavBarGroupItem1g.Name = "NavBarGroupItem1g"
        Me.NavBarGroupItem1g1 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.NavBarGroupItem1g1.Name = "NavBarGroupItem1g1"
        Me.NavBarGroupItem1g2 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.NavBarGroupItem1g2.Name = "NavBarGroupItem1g2"
        Me.NPCombo1l = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.NPCombo1l.Name = "NPCombo1l"
        Me.NPCombo1r = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.NPCombo1r.Name = "NPCombo1r"
        Me.NPCombo1rb = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.NPCombo1rb.Name = "NPCombo1rb"
        Me.NPCombo1t = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.NPCombo1t.Name = "NPCombo1t"
        Me.cb_DefaultValue = New System.Windows.Forms.CheckBox()
        Me.cb_DefaultValue.Name = "cb_DefaultValue"
        Me.ckebxIsEntity = New System.Windows.Forms.CheckBox()
        Me.ckebxIsEntity.Name = "ckebxIsEntity"
        Me.Actualiza_Campo = New System.Windows.Forms.ComboBox()
        Me.Actualiza_Campo.Name = "Actualiza_Campo"
        Me.AutomaticFunction = New System.Windows.Forms.ComboBox()
        Me.AutomaticFunction.Name = "AutomaticFunction"
        Me.Campo_Padre = New System.Windows.Forms.ComboBox()
        Me.Campo_Padre.Name = "Campo_Padre"
        Me.cboActualizaChecka = New System.Windows.Forms.ComboBox()
        Me.cboActualizaChecka.Name = "cboActualizaChecka"
        Me.cboCampoBase = New System.Windows.Forms.ComboBox()
        Me.cboCampoBase.Name = "cboCampoBase"
        Me.cboCampoLlave = New System.Windows.Forms.ComboBox()
        Me.cboCampoLlave.Name = "cboCampoLlave"
        Me.cboCampoLlaveBNG = New System.Windows.Forms.ComboBox()
        Me.cboCampoLlaveBNG.Name = "cboCampoLlaveBNG"
        Me.cboCampoPadre = New System.Windows.Forms.ComboBox()
        Me.cboCampoPadre.Name = "cboCampoPadre"
        Me.cboDuplicado = New System.Windows.Forms.ComboBox()
        Me.cboDuplicado.Name = "cboDuplicado"
        Me.cboEnvironmentVariable = New System.Windows.Forms.ComboBox()
        Me.cboEnvironmentVariable.Name = "cboEnvironmentVariable"
        Me.cboFuncionAutomatica = New System.Windows.Forms.ComboBox()
        Me.cboFuncionAutomatica.Name = "cboFuncionAutomatica"
        Me.cboObligatorio = New System.Windows.Forms.ComboBox()
        Me.cboObligatorio.Name = "cboObligatorio"
        Me.cboOculto = New System.Windows.Forms.ComboBox()
        Me.cboOculto.Name = "cboOculto"
        Me.cboRelacional = New System.Windows.Forms.ComboBox()
        Me.cboRelacional.Name = "cboRelacional"
        Me.cboSoloLectura = New System.Windows.Forms.ComboBox()
        Me.cboSoloLectura.Name = "cboSoloLectura"
        Me.cboTipoHora = New System.Windows.Forms.ComboBox()
        Me.cboTipoHora.Name = "cboTipoHora"
        Me.cboUseColor = New System.Windows.Forms.ComboBox()
        Me.cboUseColor.Name = "cboUseColor"
        Me.cboValorDefecto = New System.Windows.Forms.ComboBox()
        Me.cboValorDefecto.Name = "cboValorDefecto"
        Me.cboVariableEntorno = New System.Windows.Forms.ComboBox()
        Me.cboVariableEntorno.Name = "cboVariableEntorno"
        Me.cbxCampoBase = New System.Windows.Forms.ComboBox()
        Me.cbxCampoBase.Name = "cbxCampoBase"
        Me.cbxDuplicado = New System.Windows.Forms.ComboBox()
        Me.cbxDuplicado.Name = "cbxDuplicado"
        Me.cbxEnvironmentVar = New System.Windows.Forms.ComboBox()
        Me.cbxEnvironmentVar.Name = "cbxEnvironmentVar"
        Me.cbxHidden = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cbxHidden.Name = "cbxHidden"
        Me.cbxKeyField = New System.Windows.Forms.ComboBox()
        Me.cbxKeyField.Name = "cbxKeyField"
        Me.cbxObligatorio = New System.Windows.Forms.ComboBox()
        Me.cbxObligatorio.Name = "cbxObligatorio"
        Me.cbxPadre = New System.Windows.Forms.ComboBox()
        Me.cbxPadre.Name = "cbxPadre"
        Me.cbxPassword = New System.Windows.Forms.ComboBox()
        Me.cbxPassword.Name = "cbxPassword"
        Me.cbxRelacional = New System.Windows.Forms.ComboBox()
        Me.cbxRelacional.Name = "cbxRelacional"
        Me.cbxSoloLectura = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cbxSoloLectura.Name = "cbxSoloLectura"
        Me.cbxWebService = New System.Windows.Forms.ComboBox()
        Me.cbxWebService.Name = "cbxWebService"
        Me.chbDuplicado = New System.Windows.Forms.ComboBox()
        Me.chbDuplicado.Name = "chbDuplicado"
        Me.chbDuplicado.Items.AddRange(New Object() {"No", "Si"})
        Me.chbEsCampoLlave = New System.Windows.Forms.ComboBox()
        Me.chbEsCampoLlave.Name = "chbEsCampoLlave"
        Me.chbEsCampoLlave.Items.AddRange(New Object() {"N", "S"})
        Me.chbMultiple = New System.Windows.Forms.ComboBox()
        Me.chbMultiple.Name = "chbMultiple"
        Me.chbMultiple.Items.AddRange(New Object() {"No", "Si"})
        Me.chbObligatorio = New System.Windows.Forms.ComboBox()
        Me.chbObligatorio.Name = "chbObligatorio"
        Me.chbObligatorio.Items.AddRange(New Object() {"No", "Si"})
        Me.chbRelacional = New System.Windows.Forms.ComboBox()
        Me.chbRelacional.Name = "chbRelacional"
        Me.chbRelacional.Items.AddRange(New Object() {"No", "Si"})
        Me.ckbDinamico = New System.Windows.Forms.ComboBox()
        Me.ckbDinamico.Name = "ckbDinamico"
        Me.cmb24Horas = New System.Windows.Forms.ComboBox()
        Me.cmb24Horas.Name = "cmb24Horas"
        Me.cmb_Duplicado = New System.Windows.Forms.ComboBox()
        Me.cmb_Duplicado.Name = "cmb_Duplicado"
        Me.cmb_EsLlave = New System.Windows.Forms.ComboBox()
        Me.cmb_EsLlave.Name = "cmb_EsLlave"
        Me.cmb_FuncionAutomatica = New System.Windows.Forms.ComboBox()
        Me.cmb_FuncionAutomatica.Name = "cmb_FuncionAutomatica"
        Me.cmb_Multiple = New System.Windows.Forms.ComboBox()
        Me.cmb_Multiple.Name = "cmb_Multiple"
        Me.cmb_NoActualiza = New System.Windows.Forms.ComboBox()
        Me.cmb_NoActualiza.Name = "cmb_NoActualiza"
        Me.cmb_Obligatorio = New System.Windows.Forms.ComboBox()
        Me.cmb_Obligatorio.Name = "cmb_Obligatorio"
        Me.cmb_Oculto = New System.Windows.Forms.ComboBox()
        Me.cmb_Oculto.Name = "cmb_Oculto"
        Me.cmb_Relacional = New System.Windows.Forms.ComboBox()
        Me.cmb_Relacional.Name = "cmb_Relacional"
        Me.cmb_SoloLectura = New System.Windows.Forms.ComboBox()
        Me.cmb_SoloLectura.Name = "cmb_SoloLectura"
        Me.cmbActualizaChecaBNG = New System.Windows.Forms.ComboBox()
        Me.cmbActualizaChecaBNG.Name = "cmbActualizaChecaBNG"
        Me.cmbActualizaChecaVoB = New System.Windows.Forms.ComboBox()
        Me.cmbActualizaChecaVoB.Name = "cmbActualizaChecaVoB"
        Me.cmbCampoPadre = New System.Windows.Forms.ComboBox()
        Me.cmbCampoPadre.Name = "cmbCampoPadre"
        Me.cmbDefValue = New System.Windows.Forms.ComboBox()
        Me.cmbDefValue.Name = "cmbDefValue"
        Me.cmbDuplicado = New System.Windows.Forms.ComboBox()
        Me.cmbDuplicado.Name = "cmbDuplicado"
        Me.cmbEs_Campo_Llave_BNG = New System.Windows.Forms.ComboBox()
        Me.cmbEs_Campo_Llave_BNG.Name = "cmbEs_Campo_Llave_BNG"
        Me.cmbFieldEmail = New System.Windows.Forms.ComboBox()
        Me.cmbFieldEmail.Name = "cmbFieldEmail"
        Me.cmbFieldEmail.Items.AddRange(New Object() {"No", "Si"})
        Me.cmbFuncionAutomatica = New System.Windows.Forms.ComboBox()
        Me.cmbFuncionAutomatica.Name = "cmbFuncionAutomatica"
        Me.cmbObligatorio = New System.Windows.Forms.ComboBox()
        Me.cmbObligatorio.Name = "cmbObligatorio"
        Me.cmbOculto = New System.Windows.Forms.ComboBox()
        Me.cmbOculto.Name = "cmbOculto"
        Me.cmbPassword = New System.Windows.Forms.ComboBox()
        Me.cmbPassword.Name = "cmbPassword"
        Me.cmbRelacional = New System.Windows.Forms.ComboBox()
        Me.cmbRelacional.Name = "cmbRelacional"
        Me.cmbSoloLectura = New System.Windows.Forms.ComboBox()
        Me.cmbSoloLectura.Name = "cmbSoloLectura"
        Me.cmbTipoFuncionAutomatica = New System.Windows.Forms.ComboBox()
        Me.cmbTipoFuncionAutomatica.Name = "cmbTipoFuncionAutomatica"
        Me.cmbVariable = New System.Windows.Forms.ComboBox()
        Me.cmbVariable.Name = "cmbVariable"
        Me.cmbVariableEntorno = New System.Windows.Forms.ComboBox()
        Me.cmbVariableEntorno.Name = "cmbVariableEntorno"
        Me.cmbWebService = New System.Windows.Forms.ComboBox()
        Me.cmbWebService.Name = "cmbWebService"
        Me.cmbxValidaDuplicado = New System.Windows.Forms.ComboBox()
        Me.cmbxValidaDuplicado.Name = "cmbxValidaDuplicado"
        Me.ColumnInsertOnly = New System.Windows.Forms.ComboBox()
        Me.ColumnInsertOnly.Name = "ColumnInsertOnly"
        Me.EnvironmentVariable = New System.Windows.Forms.ComboBox()
        Me.EnvironmentVariable.Name = "EnvironmentVariable"
        Me.Es_Llave = New System.Windows.Forms.ComboBox()
        Me.Es_Llave.Name = "Es_Llave"
        Me.Es_Relacional = New System.Windows.Forms.ComboBox()
        Me.Es_Relacional.Name = "Es_Relacional"
        Me.IsTotalizable = New System.Windows.Forms.ComboBox()
        Me.IsTotalizable.Name = "IsTotalizable"
        Me.KeepHide = New System.Windows.Forms.ComboBox()
        Me.KeepHide.Name = "KeepHide"
        Me.NavBarGroupItem1o = New System.Windows.Forms.ComboBox()
        Me.NavBarGroupItem1o.Name = "NavBarGroupItem1o"
        Me.NPCombo1CD = New System.Windows.Forms.ComboBox()
        Me.NPCombo1CD.Name = "NPCombo1CD"
        Me.NPCombo1g1 = New System.Windows.Forms.ComboBox()
        Me.NPCombo1g1.Name = "NPCombo1g1"
        Me.NPCombo1g2 = New System.Windows.Forms.ComboBox()
        Me.NPCombo1g2.Name = "NPCombo1g2"
        Me.NPCombo1i = New System.Windows.Forms.ComboBox()
        Me.NPCombo1i.Name = "NPCombo1i"
        Me.NPCombo1m = New System.Windows.Forms.ComboBox()
        Me.NPCombo1m.Name = "NPCombo1m"
        Me.SoloLectura = New System.Windows.Forms.ComboBox()
        Me.SoloLectura.Name = "SoloLectura"
        Me.tbxFuncionAutomatica = New System.Windows.Forms.ComboBox()
        Me.tbxFuncionAutomatica.Name = "tbxFuncionAutomatica"
        Me.te_AutomaticFunction = New System.Windows.Forms.ComboBox()
        Me.te_AutomaticFunction.Name = "te_AutomaticFunction"
        Me.te_BaseField = New System.Windows.Forms.ComboBox()
        Me.te_BaseField.Name = "te_BaseField"
        Me.te_Checked = New System.Windows.Forms.ComboBox()
        Me.te_Checked.Name = "te_Checked"
        Me.te_Oculto = New System.Windows.Forms.ComboBox()
        Me.te_Oculto.Name = "te_Oculto"
        Me.te_OnlyRead = New System.Windows.Forms.ComboBox()
        Me.te_OnlyRead.Name = "te_OnlyRead"
        Me.te_PrimaryKey = New System.Windows.Forms.ComboBox()
        Me.te_PrimaryKey.Name = "te_PrimaryKey"
        Me.txtActualizaCha = New System.Windows.Forms.ComboBox()
        Me.txtActualizaCha.Name = "txtActualizaCha"
        Me.txtActualizaCha.Items.AddRange(New Object() {"Verdadero", "Falso"})
        Me.txtCampoOculto = New System.Windows.Forms.ComboBox()
        Me.txtCampoOculto.Name = "txtCampoOculto"
        Me.txtCampoOculto.Items.AddRange(New Object() {"Falso", "Verdadero"})
        Me.txtFuncionAutomatica = New System.Windows.Forms.ComboBox()
        Me.txtFuncionAutomatica.Name = "txtFuncionAutomatica"
        Me.txtFuncionAutomatica.Items.AddRange(New Object() {"N", "S"})
        Me.txtMultilinea = New System.Windows.Forms.ComboBox()
        Me.txtMultilinea.Name = "txtMultilinea"
        Me.txtMultilinea.Items.AddRange(New Object() {"No", "Si"})
        Me.txtSoloLectura = New System.Windows.Forms.ComboBox()
        Me.txtSoloLectura.Name = "txtSoloLectura"
        Me.txtSoloLectura.Items.AddRange(New Object() {"Falso", "Verdadero"})
        Me.ubcCampoLlaveBNG = New System.Windows.Forms.ComboBox()
        Me.ubcCampoLlaveBNG.Name = "ubcCampoLlaveBNG"
        Me.UseColor = New System.Windows.Forms.ComboBox()
        Me.UseColor.Name = "UseColor"
        Me.Campo_Filtro = New System.Windows.Forms.TextBox()
        Me.Campo_Filtro.Name = "Campo_Filtro"
        Me.cb_Agrupacion = New System.Windows.Forms.TextBox()
        Me.cb_Agrupacion.Name = "cb_Agrupacion"
        Me.cb_CampoBNG = New System.Windows.Forms.TextBox()
        Me.cb_CampoBNG.Name = "cb_CampoBNG"
        Me.cb_NameControl = New System.Windows.Forms.TextBox()
        Me.cb_NameControl.Name = "cb_NameControl"
        Me.cbxCampoFiltro = New System.Windows.Forms.TextBox()
        Me.cbxCampoFiltro.Name = "cbxCampoFiltro"
        Me.cmb_Campo = New System.Windows.Forms.TextBox()
        Me.cmb_Campo.Name = "cmb_Campo"
        Me.DefaultValue = New System.Windows.Forms.TextBox()
        Me.DefaultValue.Name = "DefaultValue"
        Me.Descripcion_Campo = New System.Windows.Forms.TextBox()
        Me.Descripcion_Campo.Name = "Descripcion_Campo"
        Me.DisplayFormat = New System.Windows.Forms.TextBox()
        Me.DisplayFormat.Name = "DisplayFormat"
        Me.Documentacion = New System.Windows.Forms.TextBox()
        Me.Documentacion.Name = "Documentacion"
        Me.Formula = New System.Windows.Forms.TextBox()
        Me.Formula.Name = "Formula"
        Me.FuncionEspecial = New System.Windows.Forms.TextBox()
        Me.FuncionEspecial.Name = "FuncionEspecial"
        Me.FunctionInParameters = New System.Windows.Forms.TextBox()
        Me.FunctionInParameters.Name = "FunctionInParameters"
        Me.FunctionOutParameters = New System.Windows.Forms.TextBox()
        Me.FunctionOutParameters.Name = "FunctionOutParameters"
        Me.Help_Descripcion = New System.Windows.Forms.TextBox()
        Me.Help_Descripcion.Name = "Help_Descripcion"
        Me.IndexCampo = New System.Windows.Forms.TextBox()
        Me.IndexCampo.Name = "IndexCampo"
        Me.lblCampo = New System.Windows.Forms.TextBox()
        Me.lblCampo.Name = "lblCampo"
        Me.lblTabla = New System.Windows.Forms.TextBox()
        Me.lblTabla.Name = "lblTabla"
        Me.LinkToBook = New System.Windows.Forms.TextBox()
        Me.LinkToBook.Name = "LinkToBook"
        Me.NavBarGroup1f = New DevExpress.XtraNavBar.NavBarGroup()
        Me.NavBarGroup1k = New DevExpress.XtraNavBar.NavBarGroup()
        Me.NavBarGroup1l = New DevExpress.XtraNavBar.NavBarGroup()
        Me.NavBarGroup1n = New DevExpress.XtraNavBar.NavBarGroup()
        Me.NavBarGroup1V = New DevExpress.XtraNavBar.NavBarGroup()
        Me.NavBarItem1tx = New DevExpress.XtraNavBar.NavBarItem()
        Me.navgControlFuncion = New DevExpress.XtraNavBar.NavBarGroup()
        Me.ng_Valores = New DevExpress.XtraNavBar.NavBarGroup()
        Me.Nombre_Vista = New System.Windows.Forms.TextBox()
        Me.Nombre_Vista.Name = "Nombre_Vista"
        Me.NombreCampo = New System.Windows.Forms.TextBox()
        Me.NombreCampo.Name = "NombreCampo"
        Me.NPCombo1b = New System.Windows.Forms.ComboBox()
        Me.NPCombo1b.Name = "NPCombo1b"
        Me.NPCombo1l4 = New System.Windows.Forms.ComboBox()
        Me.NPCombo1l4.Name = "NPCombo1l4"
        Me.NPCombo1lo = New System.Windows.Forms.ComboBox()
        Me.NPCombo1lo.Name = "NPCombo1lo"
        Me.NPCombo1lr = New System.Windows.Forms.ComboBox()
        Me.NPCombo1lr.Name = "NPCombo1lr"
        Me.Ordene_Calculo = New System.Windows.Forms.TextBox()
        Me.Ordene_Calculo.Name = "Ordene_Calculo"
        Me.rb_In = New System.Windows.Forms.TextBox()
        Me.rb_In.Name = "rb_In"
        Me.rb_Out = New System.Windows.Forms.TextBox()
        Me.rb_Out.Name = "rb_Out"
        Me.sqlTextCampo = New System.Windows.Forms.TextBox()
        Me.sqlTextCampo.Name = "sqlTextCampo"
        Me.sqlTextDepen_Campo = New System.Windows.Forms.TextBox()
        Me.sqlTextDepen_Campo.Name = "sqlTextDepen_Campo"
        Me.sqlTextDepen_Marca = New System.Windows.Forms.TextBox()
        Me.sqlTextDepen_Marca.Name = "sqlTextDepen_Marca"
        Me.sqlTextDepen_Tipo = New System.Windows.Forms.TextBox()
        Me.sqlTextDepen_Tipo.Name = "sqlTextDepen_Tipo"
        Me.sqlTextFampo = New System.Windows.Forms.TextBox()
        Me.sqlTextFampo.Name = "sqlTextFampo"
        Me.sqlTextObj_especifico = New System.Windows.Forms.TextBox()
        Me.sqlTextObj_especifico.Name = "sqlTextObj_especifico"
        Me.sqlTextObj_general = New System.Windows.Forms.TextBox()
        Me.sqlTextObj_general.Name = "sqlTextObj_general"
        Me.sqlTextTampo = New System.Windows.Forms.TextBox()
        Me.sqlTextTampo.Name = "sqlTextTampo"
        Me.sqlTextTemplate = New System.Windows.Forms.TextBox()
        Me.sqlTextTemplate.Name = "sqlTextTemplate"
        Me.sqlTextTitle = New System.Windows.Forms.TextBox()
        Me.sqlTextTitle.Name = "sqlTextTitle"
        Me.StaticTextWithHistory1l2 = New System.Windows.Forms.TextBox()
        Me.StaticTextWithHistory1l2.Name = "StaticTextWithHistory1l2"
        Me.Tabla_BNG1 = New System.Windows.Forms.TextBox()
        Me.Tabla_BNG1.Name = "Tabla_BNG1"
        Me.Tabla_BNG12 = New System.Windows.Forms.TextBox()
        Me.Tabla_BNG12.Name = "Tabla_BNG12"
        Me.tb_CampoBNG = New System.Windows.Forms.TextBox()
        Me.tb_CampoBNG.Name = "tb_CampoBNG"
        Me.tb_Descripcion = New System.Windows.Forms.TextBox()
        Me.tb_Descripcion.Name = "tb_Descripcion"
        Me.tb_Documentation = New System.Windows.Forms.TextBox()
        Me.tb_Documentation.Name = "tb_Documentation"
        Me.tb_SpecialFunction = New System.Windows.Forms.TextBox()
        Me.tb_SpecialFunction.Name = "tb_SpecialFunction"
        Me.tb_SpecialValidation = New System.Windows.Forms.TextBox()
        Me.tb_SpecialValidation.Name = "tb_SpecialValidation"
        Me.tbxDefValue = New System.Windows.Forms.TextBox()
        Me.tbxDefValue.Name = "tbxDefValue"
        Me.tbxDescripcion = New System.Windows.Forms.TextBox()
        Me.tbxDescripcion.Name = "tbxDescripcion"
        Me.tbxFuncionEspecial = New System.Windows.Forms.TextBox()
        Me.tbxFuncionEspecial.Name = "tbxFuncionEspecial"
        Me.tbxFunctionInParameters = New System.Windows.Forms.TextBox()
        Me.tbxFunctionInParameters.Name = "tbxFunctionInParameters"
        Me.tbxFunctionOutParameters = New System.Windows.Forms.TextBox()
        Me.tbxFunctionOutParameters.Name = "tbxFunctionOutParameters"
        Me.tbxInsertIn = New System.Windows.Forms.TextBox()
        Me.tbxInsertIn.Name = "tbxInsertIn"
        Me.tbxInsertOut = New System.Windows.Forms.TextBox()
        Me.tbxInsertOut.Name = "tbxInsertOut"
        Me.tbxNombre = New System.Windows.Forms.TextBox()
        Me.tbxNombre.Name = "tbxNombre"
        Me.tbxTabIndex = New System.Windows.Forms.TextBox()
        Me.tbxTabIndex.Name = "tbxTabIndex"
        Me.tbxValidacionEspecial = New System.Windows.Forms.TextBox()
        Me.tbxValidacionEspecial.Name = "tbxValidacionEspecial"
        Me.tbxWidth = New System.Windows.Forms.TextBox()
        Me.tbxWidth.Name = "tbxWidth"
        Me.tbxWPConfig = New System.Windows.Forms.TextBox()
        Me.tbxWPConfig.Name = "tbxWPConfig"
        Me.tbxWPField = New System.Windows.Forms.TextBox()
        Me.tbxWPField.Name = "tbxWPField"
        Me.tbxWPSeccion = New System.Windows.Forms.TextBox()
        Me.tbxWPSeccion.Name = "tbxWPSeccion"
        Me.tbxWPTable = New System.Windows.Forms.TextBox()
        Me.tbxWPTable.Name = "tbxWPTable"
        Me.TextBoxTextUser5 = New System.Windows.Forms.TextBox()
        Me.TextBoxTextUser5.Name = "TextBoxTextUser5"
        Me.TextBoxTextUser8 = New System.Windows.Forms.TextBox()
        Me.TextBoxTextUser8.Name = "TextBoxTextUser8"
        Me.TextBoxTextUserEditor1 = New System.Windows.Forms.TextBox()
        Me.TextBoxTextUserEditor1.Name = "TextBoxTextUserEditor1"
        Me.TextBoxTextUserMemoEdit1 = New System.Windows.Forms.TextBox()
        Me.TextBoxTextUserMemoEdit1.Name = "TextBoxTextUserMemoEdit1"
        Me.TextBoxTopico = New System.Windows.Forms.TextBox()
        Me.TextBoxTopico.Name = "TextBoxTopico"
        Me.TextEdit10 = New System.Windows.Forms.TextBox()
        Me.TextEdit10.Name = "TextEdit10"
        Me.txbCalculateFunction = New System.Windows.Forms.TextBox()
        Me.txbCalculateFunction.Name = "txbCalculateFunction"
        Me.txbDescripcion = New System.Windows.Forms.TextBox()
        Me.txbDescripcion.Name = "txbDescripcion"
        Me.txBoxCampoLlave = New System.Windows.Forms.TextBox()
        Me.txBoxCampoLlave.Name = "txBoxCampoLlave"
        Me.txBoxTextUser1 = New System.Windows.Forms.TextBox()
        Me.txBoxTextUser1.Name = "txBoxTextUser1"
        Me.txBoxTextUser2 = New System.Windows.Forms.TextBox()
        Me.txBoxTextUser2.Name = "txBoxTextUser2"
        Me.txBoxTextUser3 = New System.Windows.Forms.TextBox()
        Me.txBoxTextUser3.Name = "txBoxTextUser3"
        Me.txbTabIndex = New System.Windows.Forms.TextBox()
        Me.txbTabIndex.Name = "txbTabIndex"
        Me.txbTreeNodeName = New System.Windows.Forms.TextBox()
        Me.txbTreeNodeName.Name = "txbTreeNodeName"
        Me.txbTreePath = New System.Windows.Forms.TextBox()
        Me.txbTreePath.Name = "txbTreePath"
        Me.txt_Ancho = New System.Windows.Forms.TextBox()
        Me.txt_Ancho.Name = "txt_Ancho"
        Me.txt_CampoFiltro = New System.Windows.Forms.TextBox()
        Me.txt_CampoFiltro.Name = "txt_CampoFiltro"
        Me.txt_Config = New System.Windows.Forms.TextBox()
        Me.txt_Config.Name = "txt_Config"
        Me.txt_Descripcion = New DevExpress.XtraEditors.TextEdit()
        Me.txt_Descripcion.Name = "txt_Descripcion"
        Me.txt_Documentacion = New System.Windows.Forms.TextBox()
        Me.txt_Documentacion.Name = "txt_Documentacion"
        Me.txt_Funcion = New System.Windows.Forms.TextBox()
        Me.txt_Funcion.Name = "txt_Funcion"
        Me.txt_FunctionInParameters = New System.Windows.Forms.TextBox()
        Me.txt_FunctionInParameters.Name = "txt_FunctionInParameters"
        Me.txt_FunctionOutParameters = New System.Windows.Forms.TextBox()
        Me.txt_FunctionOutParameters.Name = "txt_FunctionOutParameters"
        Me.txt_Longitud = New System.Windows.Forms.TextBox()
        Me.txt_Longitud.Name = "txt_Longitud"
        Me.txt_Nombre = New System.Windows.Forms.TextBox()
        Me.txt_Nombre.Name = "txt_Nombre"
        Me.txt_OrdenTab = New System.Windows.Forms.TextBox()
        Me.txt_OrdenTab.Name = "txt_OrdenTab"
        Me.txt_TablaBNG = New System.Windows.Forms.TextBox()
        Me.txt_TablaBNG.Name = "txt_TablaBNG"
        Me.txt_Ubica = New System.Windows.Forms.TextBox()
        Me.txt_Ubica.Name = "txt_Ubica"
        Me.txt_ValidacionEspecial = New System.Windows.Forms.TextBox()
        Me.txt_ValidacionEspecial.Name = "txt_ValidacionEspecial"
        Me.txt_valorDefault = New System.Windows.Forms.TextBox()
        Me.txt_valorDefault.Name = "txt_valorDefault"
        Me.txtAnchoCelda = New System.Windows.Forms.TextBox()
        Me.txtAnchoCelda.Name = "txtAnchoCelda"
        Me.txtCampoBng = New System.Windows.Forms.TextBox()
        Me.txtCampoBng.Name = "txtCampoBng"
        Me.txtCampoFiltro = New System.Windows.Forms.TextBox()
        Me.txtCampoFiltro.Name = "txtCampoFiltro"
        Me.txtCampoIndice = New System.Windows.Forms.TextBox()
        Me.txtCampoIndice.Name = "txtCampoIndice"
        Me.txtCampoNombre = New System.Windows.Forms.TextBox()
        Me.txtCampoNombre.Name = "txtCampoNombre"
        Me.txtCampoNomDBNG = New System.Windows.Forms.TextBox()
        Me.txtCampoNomDBNG.Name = "txtCampoNomDBNG"
        Me.txtConfiguracion = New System.Windows.Forms.TextBox()
        Me.txtConfiguracion.Name = "txtConfiguracion"
        Me.txtConfiguracionVirtual = New System.Windows.Forms.TextBox()
        Me.txtConfiguracionVirtual.Name = "txtConfiguracionVirtual"
        Me.txtDefValue = New System.Windows.Forms.TextBox()
        Me.txtDefValue.Name = "txtDefValue"
        Me.txtDescripcion = New System.Windows.Forms.TextBox()
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcionBNG = New System.Windows.Forms.TextBox()
        Me.txtDescripcionBNG.Name = "txtDescripcionBNG"
        Me.txtDisplayFormat = New System.Windows.Forms.TextBox()
        Me.txtDisplayFormat.Name = "txtDisplayFormat"
        Me.txtDocumentacion = New System.Windows.Forms.TextBox()
        Me.txtDocumentacion.Name = "txtDocumentacion"
        Me.txtEta = New System.Windows.Forms.TextBox()
        Me.txtEta.Name = "txtEta"
        Me.txtEtaBNG = New System.Windows.Forms.TextBox()
        Me.txtEtaBNG.Name = "txtEtaBNG"
        Me.txtEtaC = New System.Windows.Forms.TextBox()
        Me.txtEtaC.Name = "txtEtaC"
        Me.txtFuncion = New System.Windows.Forms.TextBox()
        Me.txtFuncion.Name = "txtFuncion"
        Me.txtFuncionEspecial = New System.Windows.Forms.TextBox()
        Me.txtFuncionEspecial.Name = "txtFuncionEspecial"
        Me.txtFunctionInParameters = New System.Windows.Forms.TextBox()
        Me.txtFunctionInParameters.Name = "txtFunctionInParameters"
        Me.txtFunctionInParams = New System.Windows.Forms.TextBox()
        Me.txtFunctionInParams.Name = "txtFunctionInParams"
        Me.txtFunctionOutParameters = New System.Windows.Forms.TextBox()
        Me.txtFunctionOutParameters.Name = "txtFunctionOutParameters"
        Me.txtFunctionOutParams = New System.Windows.Forms.TextBox()
        Me.txtFunctionOutParams.Name = "txtFunctionOutParams"
        Me.txtLinkaVista = New System.Windows.Forms.TextBox()
        Me.txtLinkaVista.Name = "txtLinkaVista"
        Me.txtLinkToBook = New System.Windows.Forms.TextBox()
        Me.txtLinkToBook.Name = "txtLinkToBook"
        Me.txtMensaje = New System.Windows.Forms.TextBox()
        Me.txtMensaje.Name = "txtMensaje"
        Me.txtNombreCampoBNG = New System.Windows.Forms.TextBox()
        Me.txtNombreCampoBNG.Name = "txtNombreCampoBNG"
        Me.txtNoTabulacion = New System.Windows.Forms.TextBox()
        Me.txtNoTabulacion.Name = "txtNoTabulacion"
        Me.txtOrdenCalculo = New System.Windows.Forms.TextBox()
        Me.txtOrdenCalculo.Name = "txtOrdenCalculo"
        Me.txtParameterIn = New System.Windows.Forms.TextBox()
        Me.txtParameterIn.Name = "txtParameterIn"
        Me.txtParameterOut = New System.Windows.Forms.TextBox()
        Me.txtParameterOut.Name = "txtParameterOut"
        Me.txtParametrosEntrada = New System.Windows.Forms.TextBox()
        Me.txtParametrosEntrada.Name = "txtParametrosEntrada"
        Me.txtParametrosSalida = New System.Windows.Forms.TextBox()
        Me.txtParametrosSalida.Name = "txtParametrosSalida"
        Me.txtTabIndex = New System.Windows.Forms.TextBox()
        Me.txtTabIndex.Name = "txtTabIndex"
        Me.txtTablaBNG = New System.Windows.Forms.TextBox()
        Me.txtTablaBNG.Name = "txtTablaBNG"
        Me.txtTablaPassword = New System.Windows.Forms.TextBox()
        Me.txtTablaPassword.Name = "txtTablaPassword"
        Me.txtTablaVirtual = New System.Windows.Forms.TextBox()
        Me.txtTablaVirtual.Name = "txtTablaVirtual"
        Me.TxtValDefault = New System.Windows.Forms.TextBox()
        Me.TxtValDefault.Name = "TxtValDefault"
        Me.txtValidacion = New System.Windows.Forms.TextBox()
        Me.txtValidacion.Name = "txtValidacion"
        Me.txtValidacionEspecial = New System.Windows.Forms.TextBox()
        Me.txtValidacionEspecial.Name = "txtValidacionEspecial"
        Me.txtValorPredeterminado = New System.Windows.Forms.TextBox()
        Me.txtValorPredeterminado.Name = "txtValorPredeterminado"
        Me.txtVariablesEntrada = New System.Windows.Forms.TextBox()
        Me.txtVariablesEntrada.Name = "txtVariablesEntrada"
        Me.txtVariablesSalida = New System.Windows.Forms.TextBox()
        Me.txtVariablesSalida.Name = "txtVariablesSalida"
        Me.txtWidth = New System.Windows.Forms.TextBox()
        Me.txtWidth.Name = "txtWidth"
        Me.Validacion = New System.Windows.Forms.TextBox()
        Me.Validacion.Name = "Validacion"
        Me.ValidacionEspecial = New System.Windows.Forms.TextBox()
        Me.ValidacionEspecial.Name = "ValidacionEspecial"
        Me.Width_Campo = New System.Windows.Forms.TextBox()
        Me.Width_Campo.Name = "Width_Campo"
        Me.tetxxt_nombre = New DevExpress.XtraEditors.TextEdit()
        Me.tetxxt_nombre.Name = "tetxxt_nombre"
        Me.txt_Subtitulo = New System.Windows.Forms.TextBox()
        Me.txt_Subtitulo.Name = "txt_Subtitulo"
        Me.txt_Titulo = New DevExpress.XtraEditors.TextEdit()
        Me.txt_Titulo.Name = "txt_Titulo"
        Me.TtxtForecastDepth = New DevExpress.XtraEditors.TextEdit()
        Me.TtxtForecastDepth.Name = "TtxtForecastDepth"
        Me.ti_X = New System.Windows.Forms.TextBox()
        Me.ti_X.Name = "ti_X"
        Me.ti_Y = New System.Windows.Forms.TextBox()
        Me.ti_Y.Name = "ti_Y"
        Me.cmb_FieldType = New System.Windows.Forms.ComboBox()
        Me.cmb_FieldType.Name = "cmb_FieldType"
        Me.ti_Ancho = New System.Windows.Forms.TextBox()
        Me.ti_Ancho.Name = "ti_Ancho"
        Me.flpControles = New System.Windows.Forms.FlowLayoutPanel()
        Me.flpControles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpControles.AutoScroll = True
        Me.flpControles.Controls.AddRange(New Control() {Me.pnlGeneral, Me.NavBarGeneral, Me.grcGeneral, Me.Layout1, Me.mmeDescripcion, Me.txtNombre})
        Me.flpControles.Controls.AddRange(New Control() {Me.cboAnno, Me.cboTema, Me.txtOrden, Me.cboTipo, Me.txtProyecto, Me.pnlDetalle})
        Me.flpControles.Controls.AddRange(New Control() {Me.NavBarGroupControlContainer2, Me.prilazaVisible, Me.Layout2, Me.txtNumero, Me.cboTAutor, Me.txtVolumen})
        Me.flpControles.Controls.AddRange(New Control() {Me.txtEdit1, Me.txtEdit2, Me.cboEdit1, Me.cboEdit2, Me.txtEdit3, Me.spnEdit1})
        Me.flpControles.Controls.AddRange(New Control() {Me.cboEdit3, Me.btnEdit1, Me.btnEdit2, Me.LayoutControl1, Me.txtEdit4, Me.cboEdit4})
        Me.flpControles.Controls.AddRange(New Control() {Me.cboEdit5, Me.spnEdit2, Me.spnEdit3, Me.Label4, Me.lblChanOficForm, Me.lblChanHabOF})
        Me.flpControles.Controls.AddRange(New Control() {Me.lblColaJuri1, Me.lblColaJuri2, Me.Label40Peis, Me.cmbMotEstatPosterEventos, Me.txtHabEstatEvenPos, Me.txtNivelAProcEvePl})
        Me.flpControles.Controls.AddRange(New Control() {Me.pnlEventosPl, Me.cmbArmaForm2, Me.txtNoActEvePl, Me.txtNivelAProcEvePos, Me.cmbColaJuriForm2, Me.lblArmaForm2})
        Me.flpControles.Controls.AddRange(New Control() {Me.lblMotEstatPosterEventos, Me.cmbChanOficForm, Me.lblNivelAProcEvePl, Me.nbcConsEventosPl, Me.con01, Me.con02})
        Me.flpControles.Controls.AddRange(New Control() {Me.con06, Me.con07, Me.con08, Me.nbcUtilSimultaneasEvePl, Me.Con05, Me.con09})
        Me.flpControles.Controls.AddRange(New Control() {Me.ncgUtilSimultaneasEvePl, Me.ncgPerEmpleadosEventosPl, Me.nbcPerEmpleadosEventosPl, Me.CbxEstado, Me.SpnValor, Me.CbxOpcion1})
        Me.flpControles.Controls.AddRange(New Control() {Me.CbxOpcion2, Me.CbxOpcion3, Me.TxtTexto1, Me.TxtTexto2, Me.MemObservaciones, Me.PnlDatos})
        Me.flpControles.Controls.AddRange(New Control() {Me.TxtDato1, Me.LblDato1, Me.LblDato2, Me.TxtDato2, Me.TxtDato3, Me.LblDato3})
        Me.flpControles.Controls.AddRange(New Control() {Me.LblDato4, Me.TxtDato4, Me.TxtDato5, Me.LblDato5, Me.LblDato6, Me.TxtDato6})
        Me.flpControles.Controls.AddRange(New Control() {Me.TxtDato7, Me.LblDato7, Me.LblDato8, Me.TxtDato8, Me.NbcPrd, Me.NbcConfContact})
        Me.flpControles.Controls.AddRange(New Control() {Me.NbcWd, Me.NavBarC, Me.NbcPg, Me.NbcAt, Me.NbcPtPU, Me.NbcConcurso})
        Me.flpControles.Controls.AddRange(New Control() {Me.NbcGeneral, Me.PnlConcurso, Me.CboTipoProcConc, Me.lblTipoProc, Me.CboTipoRef, Me.lblIdRef})
        Me.flpControles.Controls.AddRange(New Control() {Me.txtIdRefConc, Me.TxtFecVigPresRef, Me.lblFecVig, Me.LblDesRef, Me.TxtDesRef, Me.LblConidGen})
        Me.flpControles.Controls.AddRange(New Control() {Me.TxtConIdGen, Me.cboIdSistema, Me.CboCkListVerificacion, Me.lblIdentForRef, Me.CboIdentFor, Me.LayoutControl7})
        Me.flpControles.Controls.AddRange(New Control() {Me.TxtDesc, Me.CboNumMemo, Me.cboOpcAdj, Me.cboUbicacionContable, Me.spinQuinquenios, Me.txtApartados})
        Me.flpControles.Controls.AddRange(New Control() {Me.cboSistemaPresupuestal, Me.cboInstancia, Me.txtFuente, Me.txtFolios, Me.txtDescripcionMovimiento, Me.lcPropiedades})
        Me.flpControles.Controls.AddRange(New Control() {Me.txtValor, Me.cboConcepto, Me.txtFechaAdquisicion, Me.cboSeccion, Me.txtFechaBaja, Me.txtReferencia})
        Me.flpControles.Controls.AddRange(New Control() {Me.txtObservacion, Me.txtDenominacion, Me.cmbTipoDato, Me.txtLongitud, Me.txtPosDecimal, Me.txtValorInicial})
        Me.flpControles.Controls.AddRange(New Control() {Me.txtCodigo, Me.lblCodigo, Me.lblIdentificacion, Me.txtIdentificacion, Me.LayoutControl2, Me.txtValorFinal})
        Me.flpControles.Controls.AddRange(New Control() {Me.txtFormula, Me.btnFormula, Me.txtMagnitudInicial, Me.txtMagnitudFinal, Me.cmbNivel, Me.cmbTipoMagVI})
        Me.flpControles.Controls.AddRange(New Control() {Me.lblTipoMagVI, Me.btnValorInicial, Me.cmbLongitud, Me.cmbVIIndeterminado, Me.cmbTipoMagVF, Me.txtAutor})
        Me.flpControles.Controls.AddRange(New Control() {Me.lblAutor, Me.cbxAutores, Me.lblFechaElaborada, Me.lblCalificacion, Me.cbxCalificacion, Me.lblNivelAcademic})
        Me.flpControles.Controls.AddRange(New Control() {Me.cbxNivel, Me.lblEnsenanza, Me.cbxAsignatura, Me.lblTitulo, Me.txtTitulo, Me.lblEtiqueta})
        Me.flpControles.Controls.AddRange(New Control() {Me.txtEtiquetas, Me.tabBasica, Me.tabAvanzadas, Me.tabAnotaciones, Me.tabVisibilidad, Me.tabTunering})
        Me.flpControles.Controls.AddRange(New Control() {Me.tabDerecho, Me.tabInvestigacion, Me.tabAvance, Me.lblVersion, Me.cbxVersion, Me.lblPalabraClave})
        Me.flpControles.Controls.AddRange(New Control() {Me.txtPalabraClave, Me.linPapel0, Me.tabGeneral, Me.lblDescripFoto, Me.txtDescripcionFoto, Me.tabMultimedia})
        Me.flpControles.Controls.AddRange(New Control() {Me.cbxLenguaje, Me.lblDescripVideo, Me.txtDescripcionVideo, Me.lblLenguaje, Me.lblDescripAudio, Me.txtDescripcionAudio})
        Me.flpControles.Controls.AddRange(New Control() {Me.cbxTipoCurriculo, Me.lblTipoCurriculo, Me.tbxDocumentacion, Me.NavBarGroupItem1, Me.NavBarGroupItem1g, Me.NavBarGroupItem1g1})
        Me.flpControles.Controls.AddRange(New Control() {Me.NavBarGroupItem1g2, Me.NPCombo1l, Me.NPCombo1r, Me.NPCombo1rb, Me.NPCombo1t, Me.cb_DefaultValue})
        Me.flpControles.Controls.AddRange(New Control() {Me.ckebxIsEntity, Me.Actualiza_Campo, Me.AutomaticFunction, Me.Campo_Padre, Me.cboActualizaChecka, Me.cboCampoBase})
        Me.flpControles.Controls.AddRange(New Control() {Me.cboCampoLlave, Me.cboCampoLlaveBNG, Me.cboCampoPadre, Me.cboDuplicado, Me.cboEnvironmentVariable, Me.cboFuncionAutomatica})
        Me.flpControles.Controls.AddRange(New Control() {Me.cboObligatorio, Me.cboOculto, Me.cboRelacional, Me.cboSoloLectura, Me.cboTipoHora, Me.cboUseColor})
        Me.flpControles.Controls.AddRange(New Control() {Me.cboValorDefecto, Me.cboVariableEntorno, Me.cbxCampoBase, Me.cbxDuplicado, Me.cbxEnvironmentVar, Me.cbxHidden})
        Me.flpControles.Controls.AddRange(New Control() {Me.cbxKeyField, Me.cbxObligatorio, Me.cbxPadre, Me.cbxPassword, Me.cbxRelacional, Me.cbxSoloLectura})
        Me.flpControles.Controls.AddRange(New Control() {Me.cbxWebService, Me.chbDuplicado, Me.chbEsCampoLlave, Me.chbMultiple, Me.chbObligatorio, Me.chbRelacional})
        Me.flpControles.Controls.AddRange(New Control() {Me.ckbDinamico, Me.cmb24Horas, Me.cmb_Duplicado, Me.cmb_EsLlave, Me.cmb_FuncionAutomatica, Me.cmb_Multiple})
        Me.flpControles.Controls.AddRange(New Control() {Me.cmb_NoActualiza, Me.cmb_Obligatorio, Me.cmb_Oculto, Me.cmb_Relacional, Me.cmb_SoloLectura, Me.cmbActualizaChecaBNG})
        Me.flpControles.Controls.AddRange(New Control() {Me.cmbActualizaChecaVoB, Me.cmbCampoPadre, Me.cmbDefValue, Me.cmbDuplicado, Me.cmbEs_Campo_Llave_BNG, Me.cmbFieldEmail})
        Me.flpControles.Controls.AddRange(New Control() {Me.cmbFuncionAutomatica, Me.cmbObligatorio, Me.cmbOculto, Me.cmbPassword, Me.cmbRelacional, Me.cmbSoloLectura})
        Me.flpControles.Controls.AddRange(New Control() {Me.cmbTipoFuncionAutomatica, Me.cmbVariable, Me.cmbVariableEntorno, Me.cmbWebService, Me.cmbxValidaDuplicado, Me.ColumnInsertOnly})
        Me.flpControles.Controls.AddRange(New Control() {Me.EnvironmentVariable, Me.Es_Llave, Me.Es_Relacional, Me.IsTotalizable, Me.KeepHide, Me.NavBarGroupItem1o})
        Me.flpControles.Controls.AddRange(New Control() {Me.NPCombo1CD, Me.NPCombo1g1, Me.NPCombo1g2, Me.NPCombo1i, Me.NPCombo1m, Me.SoloLectura})
        Me.flpControles.Controls.AddRange(New Control() {Me.tbxFuncionAutomatica, Me.te_AutomaticFunction, Me.te_BaseField, Me.te_Checked, Me.te_Oculto, Me.te_OnlyRead})
        Me.flpControles.Controls.AddRange(New Control() {Me.te_PrimaryKey, Me.txtActualizaCha, Me.txtCampoOculto, Me.txtFuncionAutomatica, Me.txtMultilinea, Me.txtSoloLectura})
        Me.flpControles.Controls.AddRange(New Control() {Me.ubcCampoLlaveBNG, Me.UseColor, Me.Campo_Filtro, Me.cb_Agrupacion, Me.cb_CampoBNG, Me.cb_NameControl})
        Me.flpControles.Controls.AddRange(New Control() {Me.cbxCampoFiltro, Me.cmb_Campo, Me.DefaultValue, Me.Descripcion_Campo, Me.DisplayFormat, Me.Documentacion})
        Me.flpControles.Controls.AddRange(New Control() {Me.Formula, Me.FuncionEspecial, Me.FunctionInParameters, Me.FunctionOutParameters, Me.Help_Descripcion, Me.IndexCampo})
        Me.flpControles.Controls.AddRange(New Control() {Me.lblCampo, Me.lblTabla, Me.LinkToBook, Me.Nombre_Vista, Me.NombreCampo, Me.NPCombo1b})
        Me.flpControles.Controls.AddRange(New Control() {Me.NPCombo1l4, Me.NPCombo1lo, Me.NPCombo1lr, Me.Ordene_Calculo, Me.rb_In, Me.rb_Out})
        Me.flpControles.Controls.AddRange(New Control() {Me.sqlTextCampo, Me.sqlTextDepen_Campo, Me.sqlTextDepen_Marca, Me.sqlTextDepen_Tipo, Me.sqlTextFampo, Me.sqlTextObj_especifico})
        Me.flpControles.Controls.AddRange(New Control() {Me.sqlTextObj_general, Me.sqlTextTampo, Me.sqlTextTemplate, Me.sqlTextTitle, Me.StaticTextWithHistory1l2, Me.Tabla_BNG1})
        Me.flpControles.Controls.AddRange(New Control() {Me.Tabla_BNG12, Me.tb_CampoBNG, Me.tb_Descripcion, Me.tb_Documentation, Me.tb_SpecialFunction, Me.tb_SpecialValidation})
        Me.flpControles.Controls.AddRange(New Control() {Me.tbxDefValue, Me.tbxDescripcion, Me.tbxFuncionEspecial, Me.tbxFunctionInParameters, Me.tbxFunctionOutParameters, Me.tbxInsertIn})
        Me.flpControles.Controls.AddRange(New Control() {Me.tbxInsertOut, Me.tbxNombre, Me.tbxTabIndex, Me.tbxValidacionEspecial, Me.tbxWidth, Me.tbxWPConfig})
        Me.flpControles.Controls.AddRange(New Control() {Me.tbxWPField, Me.tbxWPSeccion, Me.tbxWPTable, Me.TextBoxTextUser5, Me.TextBoxTextUser8, Me.TextBoxTextUserEditor1})
        Me.flpControles.Controls.AddRange(New Control() {Me.TextBoxTextUserMemoEdit1, Me.TextBoxTopico, Me.TextEdit10, Me.txbCalculateFunction, Me.txbDescripcion, Me.txBoxCampoLlave})
        Me.flpControles.Controls.AddRange(New Control() {Me.txBoxTextUser1, Me.txBoxTextUser2, Me.txBoxTextUser3, Me.txbTabIndex, Me.txbTreeNodeName, Me.txbTreePath})
        Me.flpControles.Controls.AddRange(New Control() {Me.txt_Ancho, Me.txt_CampoFiltro, Me.txt_Config, Me.txt_Descripcion, Me.txt_Documentacion, Me.txt_Funcion})
        Me.flpControles.Controls.AddRange(New Control() {Me.txt_FunctionInParameters, Me.txt_FunctionOutParameters, Me.txt_Longitud, Me.txt_Nombre, Me.txt_OrdenTab, Me.txt_TablaBNG})
        Me.flpControles.Controls.AddRange(New Control() {Me.txt_Ubica, Me.txt_ValidacionEspecial, Me.txt_valorDefault, Me.txtAnchoCelda, Me.txtCampoBng, Me.txtCampoFiltro})
        Me.flpControles.Controls.AddRange(New Control() {Me.txtCampoIndice, Me.txtCampoNombre, Me.txtCampoNomDBNG, Me.txtConfiguracion, Me.txtConfiguracionVirtual, Me.txtDefValue})
        Me.flpControles.Controls.AddRange(New Control() {Me.txtDescripcion, Me.txtDescripcionBNG, Me.txtDisplayFormat, Me.txtDocumentacion, Me.txtEta, Me.txtEtaBNG})
        Me.flpControles.Controls.AddRange(New Control() {Me.txtEtaC, Me.txtFuncion, Me.txtFuncionEspecial, Me.txtFunctionInParameters, Me.txtFunctionInParams, Me.txtFunctionOutParameters})
        Me.flpControles.Controls.AddRange(New Control() {Me.txtFunctionOutParams, Me.txtLinkaVista, Me.txtLinkToBook, Me.txtMensaje, Me.txtNombreCampoBNG, Me.txtNoTabulacion})
        Me.flpControles.Controls.AddRange(New Control() {Me.txtOrdenCalculo, Me.txtParameterIn, Me.txtParameterOut, Me.txtParametrosEntrada, Me.txtParametrosSalida, Me.txtTabIndex})
        Me.flpControles.Controls.AddRange(New Control() {Me.txtTablaBNG, Me.txtTablaPassword, Me.txtTablaVirtual, Me.TxtValDefault, Me.txtValidacion, Me.txtValidacionEspecial})
        Me.flpControles.Controls.AddRange(New Control() {Me.txtValorPredeterminado, Me.txtVariablesEntrada, Me.txtVariablesSalida, Me.txtWidth, Me.Validacion, Me.ValidacionEspecial})
        Me.flpControles.Controls.AddRange(New Control() {Me.Width_Campo, Me.tetxxt_nombre, Me.txt_Subtitulo, Me.txt_Titulo, Me.TtxtForecastDepth, Me.ti_X})
        Me.flpControles.Controls.AddRange(New Control() {Me.ti_Y, Me.cmb_FieldType, Me.ti_Ancho})
        Me.Controls.Add(Me.flpControles)
        Me.ClientSize = New System.Drawing.Size(640, 480)
        Me.Name = "FrmPropiedades"
    End Sub
End Class
End Namespace
