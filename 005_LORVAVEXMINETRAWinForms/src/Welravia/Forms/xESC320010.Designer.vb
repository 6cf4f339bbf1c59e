Namespace Welravia.Forms
Partial Class xESC320010
    Inherits eBookGeneralRibbonForm

    ''' <summary>
    ''' Inicialización de controles del formulario.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xESC320010))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem5 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem6 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem7 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem8 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem17 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem9 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip10 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem19 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem10 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem10 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem20 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.wizardConfiguracionFTP = New DevExpress.XtraWizard.WizardControl()
        Me.welcomePageIntroduccion = New DevExpress.XtraWizard.WelcomeWizardPage()
        Me.pageDatosEstudio = New DevExpress.XtraWizard.WizardPage()
        Me.grpDatosEstudio = New DevExpress.XtraEditors.GroupControl()
        Me.layDatosEstudio = New DevExpress.XtraLayout.LayoutControl()
        Me.cmbFormatosEst2 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cmbFormatosEst = New DevExpress.XtraEditors.LookUpEdit()
        Me.CmbExpertosPublicaciones = New DevExpress.XtraEditors.LookUpEdit()
        Me.ImageEditorModoApertura = New DevExpress.XtraEditors.ImageEdit()
        Me.imgImagenTemplat = New DevExpress.XtraEditors.ImageEdit()
        Me.txtRutaProcede = New DevExpress.XtraEditors.TextEdit()
        Me.txtNombreEstudio = New DevExpress.XtraEditors.TextEdit()
        Me.layDatosEstudioRoot = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.itemFormaRotacion = New DevExpress.XtraLayout.LayoutControlItem()
        Me.itemImagenAsociado = New DevExpress.XtraLayout.LayoutControlItem()
        Me.itemRutaProcede = New DevExpress.XtraLayout.LayoutControlItem()
        Me.itemNombreEstudio = New DevExpress.XtraLayout.LayoutControlItem()
        Me.emptyEstudio4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.emptyEstudio5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.emptyEstudio1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.emptyEstudio3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.emptyEstudio6 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.emptyEstudio7 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.itemExpertoPublicaciones = New DevExpress.XtraLayout.LayoutControlItem()
        Me.itemTiposFormato = New DevExpress.XtraLayout.LayoutControlItem()
        Me.itemFormatosEst2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.itemParametro1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.itemParametro2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.completionPage = New DevExpress.XtraWizard.CompletionWizardPage()
        Me.pageServidorFTP = New DevExpress.XtraWizard.WizardPage()
        Me.grpServidorFTP = New DevExpress.XtraEditors.GroupControl()
        Me.layServidorFTP = New DevExpress.XtraLayout.LayoutControl()
        Me.btnProgramacion = New DevExpress.XtraEditors.SimpleButton()
        Me.txtCarpetaFTP = New DevExpress.XtraEditors.TextEdit()
        Me.txtPuertoFTP = New DevExpress.XtraEditors.SpinEdit()
        Me.txtServidorFTP = New DevExpress.XtraEditors.TextEdit()
        Me.txtContraseña = New DevExpress.XtraEditors.TextEdit()
        Me.txtRutaCarpetaPlantillas = New DevExpress.XtraEditors.TextEdit()
        Me.prilazaActualizaPlantilla = New DevExpress.XtraEditors.CheckEdit()
        Me.layServidorFTPRoot = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.itemRutaCarpetaLocal = New DevExpress.XtraLayout.LayoutControlItem()
        Me.itemServidorFTP = New DevExpress.XtraLayout.LayoutControlItem()
        Me.itemContraseña = New DevExpress.XtraLayout.LayoutControlItem()
        Me.itemPuerto = New DevExpress.XtraLayout.LayoutControlItem()
        Me.emptyServidor9 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.emptyServidor2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.emptyServidor4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.itemCarpetaFTP = New DevExpress.XtraLayout.LayoutControlItem()
        Me.itemProgramacion = New DevExpress.XtraLayout.LayoutControlItem()
        Me.emptyServidorInferior = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.itemActualizarPlantillas = New DevExpress.XtraLayout.LayoutControlItem()
        Me.pageNuevoServidor = New DevExpress.XtraWizard.WizardPage()
        Me.grpNuevoServidor = New DevExpress.XtraEditors.GroupControl()
        Me.layNuevoServidor = New DevExpress.XtraLayout.LayoutControl()
        Me.lblRutaDescripcion = New DevExpress.XtraEditors.LabelControl()
        Me.cmbRutaCarpetaArchivos = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.txtUsuarioFTP = New DevExpress.XtraEditors.TextEdit()
        Me.spnPuertoFTP = New DevExpress.XtraEditors.SpinEdit()
        Me.prilazaNuevoServidor = New DevExpress.XtraEditors.CheckEdit()
        Me.layNuevoServidorRoot = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.grpNuevoServidorContenedor = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.grpDatosNuevoServidor = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.itemPrilazaNuevoServidor = New DevExpress.XtraLayout.LayoutControlItem()
        Me.itemPuertoNuevo = New DevExpress.XtraLayout.LayoutControlItem()
        Me.itemUsuario = New DevExpress.XtraLayout.LayoutControlItem()
        Me.emptyInformacionAdicional = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.grpRutaCarpetaArchivos = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.itemRutaCarpetaArchivos = New DevExpress.XtraLayout.LayoutControlItem()
        Me.itemRutaDescripcion = New DevExpress.XtraLayout.LayoutControlItem()
        Me.emptyTipoProducto = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.pageActualizacionPlantillas = New DevExpress.XtraWizard.WizardPage()
        Me.lblCargar = New DevExpress.XtraEditors.LabelControl()
        Me.layRutaProcede = New DevExpress.XtraEditors.LookUpEdit()
        Me.rdGroupActPlantillas = New DevExpress.XtraEditors.RadioGroup()
        Me.pageProxy = New DevExpress.XtraWizard.WizardPage()
        Me.grpProxy = New DevExpress.XtraEditors.GroupControl()
        Me.ctlProxyConfiguration = New LORVAVEX.MINETRA.WinForms.Common.Controls.ProxyConfigurationXtraUserControl()
        Me.pageParametros = New DevExpress.XtraWizard.WizardPage()
        Me.grpParametros = New DevExpress.XtraEditors.GroupControl()
        Me.layParametros = New DevExpress.XtraLayout.LayoutControl()
        Me.spnParametro1 = New DevExpress.XtraEditors.SpinEdit()
        Me.spnParametro2 = New DevExpress.XtraEditors.SpinEdit()
        Me.layParametrosRoot = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.itemParametro1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.emptyParametros = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.itemParametro2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.btnProgramacionApi = New DevExpress.XtraEditors.SimpleButton()
        Me.itemNombreEstudio2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.itemNombreEstudio3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.wsMinetraToolService = New LORVAVEX.MINETRA.CoreFoundation.MinetraToolService.Service1()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wizardConfiguracionFTP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.wizardConfiguracionFTP.SuspendLayout()
        Me.pageDatosEstudio.SuspendLayout()
        CType(Me.grpDatosEstudio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDatosEstudio.SuspendLayout()
        CType(Me.layDatosEstudio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.layDatosEstudio.SuspendLayout()
        CType(Me.cmbFormatosEst2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbFormatosEst.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmbExpertosPublicaciones.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageEditorModoApertura.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgImagenTemplat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRutaProcede.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNombreEstudio.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layDatosEstudioRoot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.itemFormaRotacion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.itemImagenAsociado, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.itemRutaProcede, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.itemNombreEstudio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.emptyEstudio4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.emptyEstudio5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.emptyEstudio1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.emptyEstudio3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.emptyEstudio6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.emptyEstudio7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.itemExpertoPublicaciones, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.itemTiposFormato, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.itemFormatosEst2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.itemParametro1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.itemParametro2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageServidorFTP.SuspendLayout()
        CType(Me.grpServidorFTP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpServidorFTP.SuspendLayout()
        CType(Me.layServidorFTP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.layServidorFTP.SuspendLayout()
        CType(Me.txtCarpetaFTP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPuertoFTP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtServidorFTP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtContraseña.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRutaCarpetaPlantillas.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.prilazaActualizaPlantilla.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layServidorFTPRoot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.itemRutaCarpetaLocal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.itemServidorFTP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.itemContraseña, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.itemPuerto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.emptyServidor9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.emptyServidor2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.emptyServidor4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.itemCarpetaFTP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.itemProgramacion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.emptyServidorInferior, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.itemActualizarPlantillas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageNuevoServidor.SuspendLayout()
        CType(Me.grpNuevoServidor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpNuevoServidor.SuspendLayout()
        CType(Me.layNuevoServidor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.layNuevoServidor.SuspendLayout()
        CType(Me.cmbRutaCarpetaArchivos.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUsuarioFTP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spnPuertoFTP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.prilazaNuevoServidor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layNuevoServidorRoot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpNuevoServidorContenedor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpDatosNuevoServidor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.itemPrilazaNuevoServidor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.itemPuertoNuevo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.itemUsuario, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.emptyInformacionAdicional, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpRutaCarpetaArchivos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.itemRutaCarpetaArchivos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.itemRutaDescripcion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.emptyTipoProducto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageActualizacionPlantillas.SuspendLayout()
        CType(Me.layRutaProcede.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rdGroupActPlantillas.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageProxy.SuspendLayout()
        CType(Me.grpProxy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpProxy.SuspendLayout()
        Me.pageParametros.SuspendLayout()
        CType(Me.grpParametros, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpParametros.SuspendLayout()
        CType(Me.layParametros, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.layParametros.SuspendLayout()
        CType(Me.spnParametro1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spnParametro2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layParametrosRoot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.itemParametro1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.emptyParametros, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.itemParametro2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.itemNombreEstudio2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.itemNombreEstudio3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationButtonImageOptions.Image = CType(resources.GetObject("RibbonControl.ApplicationButtonImageOptions.Image"), System.Drawing.Image)
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.SearchEditItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Far
        Me.RibbonControl.SearchEditItem.EditWidth = 150
        Me.RibbonControl.SearchEditItem.Id = -5000
        Me.RibbonControl.SearchEditItem.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[True]
        Me.RibbonControl.Size = New System.Drawing.Size(782, 58)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.wizardConfiguracionFTP)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 497)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "")
        '
        'wizardConfiguracionFTP
        '
        Me.wizardConfiguracionFTP.Controls.Add(Me.welcomePageIntroduccion)
        Me.wizardConfiguracionFTP.Controls.Add(Me.pageDatosEstudio)
        Me.wizardConfiguracionFTP.Controls.Add(Me.completionPage)
        Me.wizardConfiguracionFTP.Controls.Add(Me.pageServidorFTP)
        Me.wizardConfiguracionFTP.Controls.Add(Me.pageNuevoServidor)
        Me.wizardConfiguracionFTP.Controls.Add(Me.pageActualizacionPlantillas)
        Me.wizardConfiguracionFTP.Controls.Add(Me.pageProxy)
        Me.wizardConfiguracionFTP.Controls.Add(Me.pageParametros)
        Me.wizardConfiguracionFTP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wizardConfiguracionFTP.FinishText = "Finalizar la configuración del asistente."
        Me.wizardConfiguracionFTP.HeaderImage = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.pageImage
        Me.wizardConfiguracionFTP.HelpText = "Asistente para la configuración de servidor FTP"
        Me.wizardConfiguracionFTP.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.PaginaDePresentacion
        Me.wizardConfiguracionFTP.ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.wizardConfiguracionFTP.Name = "wizardConfiguracionFTP"
        Me.wizardConfiguracionFTP.Pages.AddRange(New DevExpress.XtraWizard.BaseWizardPage() {Me.welcomePageIntroduccion, Me.pageActualizacionPlantillas, Me.pageDatosEstudio, Me.pageServidorFTP, Me.pageProxy, Me.pageParametros, Me.pageNuevoServidor, Me.completionPage})
        Me.wizardConfiguracionFTP.PreviousText = "Regresar al paso anterior del asistente."
        Me.wizardConfiguracionFTP.Size = New System.Drawing.Size(782, 497)
        Me.wizardConfiguracionFTP.Text = "Asistente de configuración del servidor FTP para el estudio"
        Me.wizardConfiguracionFTP.TitleImage = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.pageImage
        Me.wizardConfiguracionFTP.UseCancelButton = False
        '
        'welcomePageIntroduccion
        '
        Me.welcomePageIntroduccion.AllowCancel = False
        Me.welcomePageIntroduccion.IntroductionText = resources.GetString("rel96wlcs33jpcu73rffRBNRexh7tjpibtjyIcyjCa.IntroductionText")
        Me.welcomePageIntroduccion.Name = "welcomePageIntroduccion"
        Me.welcomePageIntroduccion.ProceedText = "Establecer la configuración del servidor FTP para iniciar el proceso."
        Me.welcomePageIntroduccion.Size = New System.Drawing.Size(565, 365)
        Me.welcomePageIntroduccion.Text = "Introducción al asistente para la configuración del servidor FTP"
        '
        'pageDatosEstudio
        '
        Me.pageDatosEstudio.Controls.Add(Me.grpDatosEstudio)
        Me.pageDatosEstudio.DescriptionText = "Ingrese la configuración de conexión al Servidor FTP"
        Me.pageDatosEstudio.Name = "pageDatosEstudio"
        Me.pageDatosEstudio.Size = New System.Drawing.Size(750, 354)
        Me.pageDatosEstudio.Text = "Información de configuración del servidor FTP"
        '
        'grpDatosEstudio
        '
        Me.grpDatosEstudio.Controls.Add(Me.layDatosEstudio)
        Me.grpDatosEstudio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpDatosEstudio.Location = New System.Drawing.Point(0, 0)
        Me.grpDatosEstudio.Name = "grpDatosEstudio"
        Me.grpDatosEstudio.Size = New System.Drawing.Size(750, 354)
        Me.grpDatosEstudio.TabIndex = 0
        Me.grpDatosEstudio.Text = "Datos para la configuración del Servidor FTP."
        '
        'layDatosEstudio
        '
        Me.layDatosEstudio.Controls.Add(Me.cmbFormatosEst2)
        Me.layDatosEstudio.Controls.Add(Me.cmbFormatosEst)
        Me.layDatosEstudio.Controls.Add(Me.CmbExpertosPublicaciones)
        Me.layDatosEstudio.Controls.Add(Me.ImageEditorModoApertura)
        Me.layDatosEstudio.Controls.Add(Me.imgImagenTemplat)
        Me.layDatosEstudio.Controls.Add(Me.txtRutaProcede)
        Me.layDatosEstudio.Controls.Add(Me.txtNombreEstudio)
        Me.layDatosEstudio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.layDatosEstudio.Location = New System.Drawing.Point(2, 23)
        Me.layDatosEstudio.Name = "Información de configuración del servidor FTP"
        Me.layDatosEstudio.OptionsView.UseDefaultDragAndDropRendering = False
        Me.layDatosEstudio.Root = Me.layDatosEstudioRoot
        Me.layDatosEstudio.Size = New System.Drawing.Size(746, 329)
        Me.layDatosEstudio.TabIndex = 0
        Me.layDatosEstudio.Text = "Información de configuración del servidor FTP"
        '
        'cmbFormatosEst2
        '
        Me.cmbFormatosEst2.Location = New System.Drawing.Point(182, 146)
        Me.cmbFormatosEst2.MenuManager = Me.RibbonControl
        Me.cmbFormatosEst2.Name = "cmbFormatosEst2"
        Me.cmbFormatosEst2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbFormatosEst2.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbFormatosEst2.Size = New System.Drawing.Size(494, 20)
        Me.cmbFormatosEst2.StyleController = Me.layDatosEstudio
        Me.cmbFormatosEst2.TabIndex = 19
        '
        'cmbFormatosEst
        '
        Me.cmbFormatosEst.Location = New System.Drawing.Point(182, 122)
        Me.cmbFormatosEst.MenuManager = Me.RibbonControl
        Me.cmbFormatosEst.Name = "cmbFormatosEst"
        Me.cmbFormatosEst.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbFormatosEst.Size = New System.Drawing.Size(494, 20)
        Me.cmbFormatosEst.StyleController = Me.layDatosEstudio
        ToolTipTitleItem1.Text = "Tipos de formato"
        ToolTipItem1.Text = "Seleccione el Tipo de formato para la búsqueda de la plantilla de salida."
        ToolTipTitleItem2.Text = "Estudio"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.cmbFormatosEst.SuperTip = SuperToolTip1
        Me.cmbFormatosEst.TabIndex = 18
        '
        'CmbExpertosPublicaciones
        '
        Me.CmbExpertosPublicaciones.Location = New System.Drawing.Point(182, 36)
        Me.CmbExpertosPublicaciones.MenuManager = Me.RibbonControl
        Me.CmbExpertosPublicaciones.Name = "CmbExpertosPublicaciones"
        Me.CmbExpertosPublicaciones.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CmbExpertosPublicaciones.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ide_Expert", "Ide_Expert"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Des_NombreCompletoPersona", "Nombre del Experto en Publicaciones")})
        Me.CmbExpertosPublicaciones.Properties.NullText = "Seleccione el Experto en publicaciones."
        Me.CmbExpertosPublicaciones.Size = New System.Drawing.Size(494, 20)
        Me.CmbExpertosPublicaciones.StyleController = Me.layDatosEstudio
        Me.CmbExpertosPublicaciones.TabIndex = 16
        '
        'ImageEditorModoApertura
        '
        Me.ImageEditorModoApertura.Location = New System.Drawing.Point(182, 74)
        Me.ImageEditorModoApertura.MenuManager = Me.RibbonControl
        Me.ImageEditorModoApertura.Name = "ImageEditorModoApertura"
        Me.ImageEditorModoApertura.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ImageEditorModoApertura.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.ImageEditorModoApertura.Size = New System.Drawing.Size(494, 20)
        Me.ImageEditorModoApertura.StyleController = Me.layDatosEstudio
        ToolTipTitleItem3.Text = ""
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = ""
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Estudio"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.ImageEditorModoApertura.SuperTip = SuperToolTip2
        Me.ImageEditorModoApertura.TabIndex = 15
        '
        'imgImagenTemplat
        '
        Me.imgImagenTemplat.Location = New System.Drawing.Point(182, 98)
        Me.imgImagenTemplat.MenuManager = Me.RibbonControl
        Me.imgImagenTemplat.Name = "imgImagenTemplat"
        Me.imgImagenTemplat.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.imgImagenTemplat.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.imgImagenTemplat.Size = New System.Drawing.Size(494, 20)
        Me.imgImagenTemplat.StyleController = Me.layDatosEstudio
        ToolTipTitleItem5.Text = ""
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = ""
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "Estudio"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.imgImagenTemplat.SuperTip = SuperToolTip3
        Me.imgImagenTemplat.TabIndex = 14
        '
        'txtRutaProcede
        '
        Me.txtRutaProcede.Location = New System.Drawing.Point(182, 214)
        Me.txtRutaProcede.MenuManager = Me.RibbonControl
        Me.txtRutaProcede.Name = "txtRutaProcede"
        Me.txtRutaProcede.Size = New System.Drawing.Size(494, 20)
        Me.txtRutaProcede.StyleController = Me.layDatosEstudio
        ToolTipTitleItem7.Text = "Ruta de acceso"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Ruta procede del estudio."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "Estudio"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.txtRutaProcede.SuperTip = SuperToolTip4
        Me.txtRutaProcede.TabIndex = 13
        Me.txtRutaProcede.Visible = False
        '
        'txtNombreEstudio
        '
        Me.txtNombreEstudio.Location = New System.Drawing.Point(182, 12)
        Me.txtNombreEstudio.MenuManager = Me.RibbonControl
        Me.txtNombreEstudio.Name = "txtNombreEstudio"
        Me.txtNombreEstudio.Size = New System.Drawing.Size(494, 20)
        Me.txtNombreEstudio.StyleController = Me.layDatosEstudio
        ToolTipTitleItem9.Text = "Nombre del Experto en Publicaciones"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = ""
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "Estudio"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.txtNombreEstudio.SuperTip = SuperToolTip5
        Me.txtNombreEstudio.TabIndex = 12
        '
        'layDatosEstudioRoot
        '
        Me.layDatosEstudioRoot.CustomizationFormText = "Layout"
        Me.layDatosEstudioRoot.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.layDatosEstudioRoot.GroupBordersVisible = False
        Me.layDatosEstudioRoot.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.itemFormaRotacion, Me.itemImagenAsociado, Me.itemRutaProcede, Me.itemNombreEstudio, Me.emptyEstudio4, Me.emptyEstudio5, Me.emptyEstudio1, Me.emptyEstudio3, Me.emptyEstudio6, Me.emptyEstudio7, Me.itemExpertoPublicaciones, Me.itemTiposFormato, Me.itemFormatosEst2})
        Me.layDatosEstudioRoot.Name = "Layout"
        Me.layDatosEstudioRoot.Size = New System.Drawing.Size(746, 329)
        Me.layDatosEstudioRoot.TextVisible = False
        '
        'itemFormaRotacion
        '
        Me.itemFormaRotacion.Control = Me.ImageEditorModoApertura
        Me.itemFormaRotacion.CustomizationFormText = "Tipo de Formato"
        Me.itemFormaRotacion.Location = New System.Drawing.Point(58, 62)
        Me.itemFormaRotacion.Name = "cmbFormaRotacion"
        Me.itemFormaRotacion.Size = New System.Drawing.Size(610, 24)
        Me.itemFormaRotacion.Text = "Tipo de Formato"
        Me.itemFormaRotacion.TextSize = New System.Drawing.Size(109, 13)
        '
        'itemImagenAsociado
        '
        Me.itemImagenAsociado.Control = Me.imgImagenTemplat
        Me.itemImagenAsociado.CustomizationFormText = "Imagen Asociado"
        Me.itemImagenAsociado.Location = New System.Drawing.Point(58, 86)
        Me.itemImagenAsociado.Name = "barImagenAsociado"
        Me.itemImagenAsociado.Size = New System.Drawing.Size(610, 24)
        Me.itemImagenAsociado.Text = "Imagen Asociado"
        Me.itemImagenAsociado.TextSize = New System.Drawing.Size(109, 13)
        '
        'itemRutaProcede
        '
        Me.itemRutaProcede.Control = Me.txtRutaProcede
        Me.itemRutaProcede.CustomizationFormText = "Ruta de procede"
        Me.itemRutaProcede.Location = New System.Drawing.Point(58, 202)
        Me.itemRutaProcede.Name = "itemRutaProcede"
        Me.itemRutaProcede.Size = New System.Drawing.Size(610, 24)
        Me.itemRutaProcede.Text = "Ruta de procede"
        Me.itemRutaProcede.TextSize = New System.Drawing.Size(109, 13)
        Me.itemRutaProcede.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'itemNombreEstudio
        '
        Me.itemNombreEstudio.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.itemNombreEstudio.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.itemNombreEstudio.AppearanceItemCaption.Options.UseFont = True
        Me.itemNombreEstudio.AppearanceItemCaption.Options.UseForeColor = True
        Me.itemNombreEstudio.Control = Me.txtNombreEstudio
        Me.itemNombreEstudio.CustomizationFormText = "Nombre del Estudio"
        Me.itemNombreEstudio.Location = New System.Drawing.Point(58, 0)
        Me.itemNombreEstudio.Name = "Nombre del Estudio"
        Me.itemNombreEstudio.Size = New System.Drawing.Size(610, 24)
        Me.itemNombreEstudio.Text = "Nombre del Estudio"
        Me.itemNombreEstudio.TextSize = New System.Drawing.Size(109, 13)
        '
        'emptyEstudio4
        '
        Me.emptyEstudio4.AllowHotTrack = False
        Me.emptyEstudio4.CustomizationFormText = "emptySpaceItem4"
        Me.emptyEstudio4.Location = New System.Drawing.Point(58, 226)
        Me.emptyEstudio4.Name = "emptySpaceItem4"
        Me.emptyEstudio4.Size = New System.Drawing.Size(610, 10)
        Me.emptyEstudio4.TextSize = New System.Drawing.Size(0, 0)
        '
        'emptyEstudio5
        '
        Me.emptyEstudio5.AllowHotTrack = False
        Me.emptyEstudio5.CustomizationFormText = "emptySpaceItem5"
        Me.emptyEstudio5.Location = New System.Drawing.Point(668, 0)
        Me.emptyEstudio5.Name = "emptySpaceItem5"
        Me.emptyEstudio5.Size = New System.Drawing.Size(58, 236)
        Me.emptyEstudio5.TextSize = New System.Drawing.Size(0, 0)
        '
        'emptyEstudio1
        '
        Me.emptyEstudio1.AllowHotTrack = False
        Me.emptyEstudio1.CustomizationFormText = "emptySpaceItem1"
        Me.emptyEstudio1.Location = New System.Drawing.Point(0, 0)
        Me.emptyEstudio1.Name = "emptySpaceItem1"
        Me.emptyEstudio1.Size = New System.Drawing.Size(58, 236)
        Me.emptyEstudio1.TextSize = New System.Drawing.Size(0, 0)
        '
        'emptyEstudio3
        '
        Me.emptyEstudio3.AllowHotTrack = False
        Me.emptyEstudio3.CustomizationFormText = "emptySpaceItem3"
        Me.emptyEstudio3.Location = New System.Drawing.Point(0, 236)
        Me.emptyEstudio3.Name = "emptySpaceItem3"
        Me.emptyEstudio3.Size = New System.Drawing.Size(726, 73)
        Me.emptyEstudio3.TextSize = New System.Drawing.Size(0, 0)
        '
        'emptyEstudio6
        '
        Me.emptyEstudio6.AllowHotTrack = False
        Me.emptyEstudio6.CustomizationFormText = "emptySpaceItem6"
        Me.emptyEstudio6.Location = New System.Drawing.Point(58, 158)
        Me.emptyEstudio6.Name = "emptySpaceItem6"
        Me.emptyEstudio6.Size = New System.Drawing.Size(610, 44)
        Me.emptyEstudio6.TextSize = New System.Drawing.Size(0, 0)
        '
        'emptyEstudio7
        '
        Me.emptyEstudio7.AllowHotTrack = False
        Me.emptyEstudio7.CustomizationFormText = "emptySpaceItem7"
        Me.emptyEstudio7.Location = New System.Drawing.Point(58, 48)
        Me.emptyEstudio7.Name = "emptySpaceItem7"
        Me.emptyEstudio7.Size = New System.Drawing.Size(610, 14)
        Me.emptyEstudio7.TextSize = New System.Drawing.Size(0, 0)
        '
        'itemExpertoPublicaciones
        '
        Me.itemExpertoPublicaciones.Control = Me.CmbExpertosPublicaciones
        Me.itemExpertoPublicaciones.CustomizationFormText = "Experto Publicaciones"
        Me.itemExpertoPublicaciones.Location = New System.Drawing.Point(58, 24)
        Me.itemExpertoPublicaciones.Name = "Experto Publicaciones"
        Me.itemExpertoPublicaciones.Size = New System.Drawing.Size(610, 24)
        Me.itemExpertoPublicaciones.Text = "Experto Publicaciones"
        Me.itemExpertoPublicaciones.TextSize = New System.Drawing.Size(109, 13)
        '
        'itemTiposFormato
        '
        Me.itemTiposFormato.Control = Me.cmbFormatosEst
        Me.itemTiposFormato.Location = New System.Drawing.Point(58, 110)
        Me.itemTiposFormato.Name = "itemTiposFormato"
        Me.itemTiposFormato.Size = New System.Drawing.Size(610, 24)
        Me.itemTiposFormato.Text = "Tipos de formato"
        Me.itemTiposFormato.TextSize = New System.Drawing.Size(109, 13)
        '
        'itemFormatosEst2
        '
        Me.itemFormatosEst2.Control = Me.cmbFormatosEst2
        Me.itemFormatosEst2.Location = New System.Drawing.Point(58, 134)
        Me.itemFormatosEst2.Name = "itemFormatosEst2"
        Me.itemFormatosEst2.Size = New System.Drawing.Size(610, 24)
        Me.itemFormatosEst2.Text = ""
        Me.itemFormatosEst2.TextSize = New System.Drawing.Size(109, 13)
        '
        'completionPage
        '
        Me.completionPage.FinishText = "- Presione el botón finalizar para completar el proceso."
        Me.completionPage.Name = "completionPage"
        Me.completionPage.Size = New System.Drawing.Size(565, 365)
        Me.completionPage.Text = "Configuración exitosa"
        '
        'pageServidorFTP
        '
        Me.pageServidorFTP.Controls.Add(Me.grpServidorFTP)
        Me.pageServidorFTP.DescriptionText = "Corrija los errores para realizar la Configuración"
        Me.pageServidorFTP.Name = "pageServidorFTP"
        Me.pageServidorFTP.Size = New System.Drawing.Size(750, 354)
        Me.pageServidorFTP.Text = "Información de configuración del servidor FTP"
        '
        'grpServidorFTP
        '
        Me.grpServidorFTP.Controls.Add(Me.layServidorFTP)
        Me.grpServidorFTP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpServidorFTP.Location = New System.Drawing.Point(0, 0)
        Me.grpServidorFTP.Name = "ServidorFTP"
        Me.grpServidorFTP.Size = New System.Drawing.Size(750, 354)
        Me.grpServidorFTP.TabIndex = 0
        Me.grpServidorFTP.Text = "Configuración del ServidorFTP"
        '
        'layServidorFTP
        '
        Me.layServidorFTP.Controls.Add(Me.btnProgramacion)
        Me.layServidorFTP.Controls.Add(Me.txtCarpetaFTP)
        Me.layServidorFTP.Controls.Add(Me.txtPuertoFTP)
        Me.layServidorFTP.Controls.Add(Me.txtServidorFTP)
        Me.layServidorFTP.Controls.Add(Me.txtContraseña)
        Me.layServidorFTP.Controls.Add(Me.txtRutaCarpetaPlantillas)
        Me.layServidorFTP.Controls.Add(Me.prilazaActualizaPlantilla)
        Me.layServidorFTP.Location = New System.Drawing.Point(16, 72)
        Me.layServidorFTP.Name = "Shape.Definition"
        Me.layServidorFTP.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(312, 309, 250, 350)
        Me.layServidorFTP.OptionsView.UseDefaultDragAndDropRendering = False
        Me.layServidorFTP.Root = Me.layServidorFTPRoot
        Me.layServidorFTP.Size = New System.Drawing.Size(660, 142)
        Me.layServidorFTP.TabIndex = 21
        Me.layServidorFTP.Text = "Shape.Definition"
        '
        'btnProgramacion
        '
        Me.btnProgramacion.Location = New System.Drawing.Point(519, 100)
        Me.btnProgramacion.Name = "btnProgramacion"
        Me.btnProgramacion.Size = New System.Drawing.Size(129, 22)
        Me.btnProgramacion.StyleController = Me.layServidorFTP
        Me.btnProgramacion.TabIndex = 24
        Me.btnProgramacion.Text = "Programación API"
        '
        'txtCarpetaFTP
        '
        Me.txtCarpetaFTP.Properties.NullValuePrompt = "Ingrese la carpeta del servidor FTP donde estarán sus archivos."
        Me.txtCarpetaFTP.Location = New System.Drawing.Point(115, 36)
        Me.txtCarpetaFTP.MenuManager = Me.RibbonControl
        Me.txtCarpetaFTP.Name = "txtCarpetaFTP"
        Me.txtCarpetaFTP.Size = New System.Drawing.Size(219, 20)
        Me.txtCarpetaFTP.StyleController = Me.layServidorFTP
        Me.txtCarpetaFTP.TabIndex = 23
        '
        'txtPuertoFTP
        '
        Me.txtPuertoFTP.EditValue = New Decimal(New Integer() {21, 0, 0, 0})
        Me.txtPuertoFTP.Location = New System.Drawing.Point(451, 12)
        Me.txtPuertoFTP.Name = "txtPuertoFTP"
        Me.txtPuertoFTP.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtPuertoFTP.Properties.IsFloatValue = False
        Me.txtPuertoFTP.Properties.Mask.EditMask = "N00"
        Me.txtPuertoFTP.Size = New System.Drawing.Size(197, 20)
        Me.txtPuertoFTP.StyleController = Me.layServidorFTP
        ToolTipTitleItem11.Text = "Puerto del Servidor FTP"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Ingrese el Puerto del servidor FTP."
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "Recomendación"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.txtPuertoFTP.SuperTip = SuperToolTip6
        Me.txtPuertoFTP.TabIndex = 9
        '
        'txtServidorFTP
        '
        Me.txtServidorFTP.EditValue = "ftp.servidor.example"
        Me.txtServidorFTP.Location = New System.Drawing.Point(115, 12)
        Me.txtServidorFTP.MenuManager = Me.RibbonControl
        Me.txtServidorFTP.Name = "txtServidorFTP"
        Me.txtServidorFTP.Size = New System.Drawing.Size(219, 20)
        Me.txtServidorFTP.StyleController = Me.layServidorFTP
        Me.txtServidorFTP.TabIndex = 6
        '
        'txtContraseña
        '
        Me.txtContraseña.EditValue = "NC"
        Me.txtContraseña.Location = New System.Drawing.Point(451, 36)
        Me.txtContraseña.MenuManager = Me.RibbonControl
        Me.txtContraseña.Name = "txtContraseña"
        Me.txtContraseña.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtContraseña.Size = New System.Drawing.Size(197, 20)
        Me.txtContraseña.StyleController = Me.layServidorFTP
        Me.txtContraseña.TabIndex = 0
        '
        'txtRutaCarpetaPlantillas
        '
        Me.txtRutaCarpetaPlantillas.Location = New System.Drawing.Point(115, 100)
        Me.txtRutaCarpetaPlantillas.MenuManager = Me.RibbonControl
        Me.txtRutaCarpetaPlantillas.Name = "txtRutaCarpetaPlantillas"
        Me.txtRutaCarpetaPlantillas.Size = New System.Drawing.Size(400, 20)
        Me.txtRutaCarpetaPlantillas.StyleController = Me.layServidorFTP
        ToolTipTitleItem13.Text = "Ruta local de la carpeta donde se alamacenarían las plantillas, siempre y cuando " &
    "el servidor ftp este indisponible o por algún motivo no permita la descarga de l" &
    "a plantilla del producto a generar. "
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Ingrese la ruta donde se alojarían la plantilla en el nuevo servidor."
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "Estudio"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.txtRutaCarpetaPlantillas.SuperTip = SuperToolTip7
        Me.txtRutaCarpetaPlantillas.TabIndex = 4
        '
        'prilazaActualizaPlantilla
        '
        Me.prilazaActualizaPlantilla.EditValue = True
        Me.prilazaActualizaPlantilla.Location = New System.Drawing.Point(12, 60)
        Me.prilazaActualizaPlantilla.MenuManager = Me.RibbonControl
        Me.prilazaActualizaPlantilla.Name = "prilazaActualizaPlantilla"
        Me.prilazaActualizaPlantilla.Properties.Caption = "Desea subir las plantillas de los estudios actuales al Nuevo Servidor FTP"
        Me.prilazaActualizaPlantilla.Size = New System.Drawing.Size(503, 20)
        Me.prilazaActualizaPlantilla.StyleController = Me.layServidorFTP
        Me.prilazaActualizaPlantilla.TabIndex = 20
        '
        'layServidorFTPRoot
        '
        Me.layServidorFTPRoot.CustomizationFormText = "Sección"
        Me.layServidorFTPRoot.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.layServidorFTPRoot.GroupBordersVisible = False
        Me.layServidorFTPRoot.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.itemRutaCarpetaLocal, Me.itemServidorFTP, Me.itemContraseña, Me.itemPuerto, Me.emptyServidor9, Me.emptyServidor2, Me.emptyServidor4, Me.itemCarpetaFTP, Me.itemProgramacion, Me.emptyServidorInferior, Me.itemActualizarPlantillas})
        Me.layServidorFTPRoot.Name = "Layout"
        Me.layServidorFTPRoot.Size = New System.Drawing.Size(660, 142)
        Me.layServidorFTPRoot.TextVisible = False
        '
        'itemRutaCarpetaLocal
        '
        Me.itemRutaCarpetaLocal.Control = Me.txtRutaCarpetaPlantillas
        Me.itemRutaCarpetaLocal.CustomizationFormText = "Ruta Carpeta Local"
        Me.itemRutaCarpetaLocal.Location = New System.Drawing.Point(0, 88)
        Me.itemRutaCarpetaLocal.Name = "Ruta Carpeta Local"
        Me.itemRutaCarpetaLocal.Size = New System.Drawing.Size(507, 24)
        Me.itemRutaCarpetaLocal.Text = "Ruta carpeta local"
        Me.itemRutaCarpetaLocal.TextSize = New System.Drawing.Size(100, 13)
        '
        'itemServidorFTP
        '
        Me.itemServidorFTP.Control = Me.txtServidorFTP
        Me.itemServidorFTP.CustomizationFormText = "layoutControlItem6"
        Me.itemServidorFTP.Location = New System.Drawing.Point(0, 0)
        Me.itemServidorFTP.Name = "layoutControlItem6"
        Me.itemServidorFTP.Size = New System.Drawing.Size(326, 24)
        Me.itemServidorFTP.Text = "Servidor FTP"
        Me.itemServidorFTP.TextSize = New System.Drawing.Size(100, 13)
        '
        'itemContraseña
        '
        Me.itemContraseña.Control = Me.txtContraseña
        Me.itemContraseña.CustomizationFormText = "layoutControlItem7"
        Me.itemContraseña.Location = New System.Drawing.Point(336, 24)
        Me.itemContraseña.Name = "layoutControlItem7"
        Me.itemContraseña.Size = New System.Drawing.Size(304, 24)
        Me.itemContraseña.Text = "Contraseña"
        Me.itemContraseña.TextSize = New System.Drawing.Size(100, 13)
        '
        'itemPuerto
        '
        Me.itemPuerto.Control = Me.txtPuertoFTP
        Me.itemPuerto.CustomizationFormText = "Puerto del Servidor FTP."
        Me.itemPuerto.Location = New System.Drawing.Point(336, 0)
        Me.itemPuerto.Name = "Puerto del Servidor FTP."
        Me.itemPuerto.Size = New System.Drawing.Size(304, 24)
        Me.itemPuerto.Text = "Puerto"
        Me.itemPuerto.TextSize = New System.Drawing.Size(100, 13)
        '
        'emptyServidor9
        '
        Me.emptyServidor9.AllowHotTrack = False
        Me.emptyServidor9.CustomizationFormText = "layoutControlItem9"
        Me.emptyServidor9.Location = New System.Drawing.Point(326, 0)
        Me.emptyServidor9.Name = "layoutControlItem9"
        Me.emptyServidor9.Size = New System.Drawing.Size(10, 48)
        Me.emptyServidor9.TextSize = New System.Drawing.Size(0, 0)
        '
        'emptyServidor2
        '
        Me.emptyServidor2.AllowHotTrack = False
        Me.emptyServidor2.CustomizationFormText = "emptySpaceItem2"
        Me.emptyServidor2.Location = New System.Drawing.Point(0, 72)
        Me.emptyServidor2.Name = "emptySpaceItem2"
        Me.emptyServidor2.Size = New System.Drawing.Size(507, 16)
        Me.emptyServidor2.TextSize = New System.Drawing.Size(0, 0)
        '
        'emptyServidor4
        '
        Me.emptyServidor4.AllowHotTrack = False
        Me.emptyServidor4.CustomizationFormText = "emptySpaceItem4"
        Me.emptyServidor4.Location = New System.Drawing.Point(507, 48)
        Me.emptyServidor4.Name = "emptySpaceItem4"
        Me.emptyServidor4.Size = New System.Drawing.Size(133, 40)
        Me.emptyServidor4.TextSize = New System.Drawing.Size(0, 0)
        '
        'itemCarpetaFTP
        '
        Me.itemCarpetaFTP.Control = Me.txtCarpetaFTP
        Me.itemCarpetaFTP.CustomizationFormText = "Carpeta FTP"
        Me.itemCarpetaFTP.Location = New System.Drawing.Point(0, 24)
        Me.itemCarpetaFTP.Name = "Carpeta FTP"
        Me.itemCarpetaFTP.Size = New System.Drawing.Size(326, 24)
        Me.itemCarpetaFTP.Text = "Carpeta FTP"
        Me.itemCarpetaFTP.TextSize = New System.Drawing.Size(100, 13)
        '
        'itemProgramacion
        '
        Me.itemProgramacion.Control = Me.btnProgramacion
        Me.itemProgramacion.CustomizationFormText = "itemProgramacion"
        Me.itemProgramacion.Location = New System.Drawing.Point(507, 88)
        Me.itemProgramacion.Name = "itemProgramacion"
        Me.itemProgramacion.Size = New System.Drawing.Size(133, 34)
        Me.itemProgramacion.TextSize = New System.Drawing.Size(0, 0)
        Me.itemProgramacion.TextVisible = False
        '
        'emptyServidorInferior
        '
        Me.emptyServidorInferior.AllowHotTrack = False
        Me.emptyServidorInferior.CustomizationFormText = "emptyServidorInferior"
        Me.emptyServidorInferior.Location = New System.Drawing.Point(0, 112)
        Me.emptyServidorInferior.Name = "emptyServidorInferior"
        Me.emptyServidorInferior.Size = New System.Drawing.Size(507, 10)
        Me.emptyServidorInferior.TextSize = New System.Drawing.Size(0, 0)
        '
        'itemActualizarPlantillas
        '
        Me.itemActualizarPlantillas.Control = Me.prilazaActualizaPlantilla
        Me.itemActualizarPlantillas.CustomizationFormText = "Actualizar Plantillas"
        Me.itemActualizarPlantillas.Location = New System.Drawing.Point(0, 48)
        Me.itemActualizarPlantillas.Name = "Actualizar Plantillas"
        Me.itemActualizarPlantillas.Size = New System.Drawing.Size(507, 24)
        Me.itemActualizarPlantillas.TextSize = New System.Drawing.Size(0, 0)
        Me.itemActualizarPlantillas.TextVisible = False
        '
        'pageNuevoServidor
        '
        Me.pageNuevoServidor.Controls.Add(Me.grpNuevoServidor)
        Me.pageNuevoServidor.DescriptionText = ""
        Me.pageNuevoServidor.Name = "pageNuevoServidor"
        Me.pageNuevoServidor.Size = New System.Drawing.Size(750, 354)
        Me.pageNuevoServidor.Text = "Información de configuración del servidor FTP"
        '
        'grpNuevoServidor
        '
        Me.grpNuevoServidor.Controls.Add(Me.layNuevoServidor)
        Me.grpNuevoServidor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpNuevoServidor.Location = New System.Drawing.Point(0, 0)
        Me.grpNuevoServidor.Name = "grpNuevoServidor"
        Me.grpNuevoServidor.Size = New System.Drawing.Size(750, 354)
        Me.grpNuevoServidor.TabIndex = 0
        Me.grpNuevoServidor.Text = ""
        '
        'layNuevoServidor
        '
        Me.layNuevoServidor.Controls.Add(Me.lblRutaDescripcion)
        Me.layNuevoServidor.Controls.Add(Me.cmbRutaCarpetaArchivos)
        Me.layNuevoServidor.Controls.Add(Me.txtUsuarioFTP)
        Me.layNuevoServidor.Controls.Add(Me.spnPuertoFTP)
        Me.layNuevoServidor.Controls.Add(Me.prilazaNuevoServidor)
        Me.layNuevoServidor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.layNuevoServidor.Location = New System.Drawing.Point(2, 23)
        Me.layNuevoServidor.Name = "layNuevoServidor"
        Me.layNuevoServidor.Root = Me.layNuevoServidorRoot
        Me.layNuevoServidor.Size = New System.Drawing.Size(746, 329)
        Me.layNuevoServidor.TabIndex = 0
        Me.layNuevoServidor.Text = "layNuevoServidor"
        '
        'lblRutaDescripcion
        '
        Me.lblRutaDescripcion.Location = New System.Drawing.Point(34, 217)
        Me.lblRutaDescripcion.Name = "lblRutaDescripcion"
        Me.lblRutaDescripcion.Size = New System.Drawing.Size(683, 13)
        Me.lblRutaDescripcion.StyleController = Me.layNuevoServidor
        Me.lblRutaDescripcion.TabIndex = 22
        '
        'cmbRutaCarpetaArchivos
        '
        Me.cmbRutaCarpetaArchivos.Location = New System.Drawing.Point(254, 172)
        Me.cmbRutaCarpetaArchivos.MenuManager = Me.RibbonControl
        Me.cmbRutaCarpetaArchivos.Name = "cmbRutaCarpetaArchivos"
        Me.cmbRutaCarpetaArchivos.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbRutaCarpetaArchivos.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbRutaCarpetaArchivos.Size = New System.Drawing.Size(463, 20)
        Me.cmbRutaCarpetaArchivos.StyleController = Me.layNuevoServidor
        ToolTipTitleItem15.Text = ""
        ToolTipItem8.Text = ""
        ToolTipTitleItem16.Text = "Estudio"
        SuperToolTip8.Items.Add(ToolTipTitleItem15)
        SuperToolTip8.Items.Add(ToolTipItem8)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip8.Items.Add(ToolTipTitleItem16)
        Me.cmbRutaCarpetaArchivos.SuperTip = SuperToolTip8
        Me.cmbRutaCarpetaArchivos.TabIndex = 21
        '
        'txtUsuarioFTP
        '
        Me.txtUsuarioFTP.Location = New System.Drawing.Point(254, 103)
        Me.txtUsuarioFTP.Name = "txtUsuarioFTP"
        Me.txtUsuarioFTP.Size = New System.Drawing.Size(463, 20)
        Me.txtUsuarioFTP.StyleController = Me.layNuevoServidor
        Me.txtUsuarioFTP.TabIndex = 19
        '
        'spnPuertoFTP
        '
        Me.spnPuertoFTP.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.spnPuertoFTP.Location = New System.Drawing.Point(667, 79)
        Me.spnPuertoFTP.Name = "spnPuertoFTP"
        Me.spnPuertoFTP.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.spnPuertoFTP.Properties.IsFloatValue = False
        Me.spnPuertoFTP.Properties.Mask.EditMask = "N00"
        Me.spnPuertoFTP.Size = New System.Drawing.Size(50, 20)
        Me.spnPuertoFTP.StyleController = Me.layNuevoServidor
        ToolTipTitleItem17.Text = "Puerto del Servidor FTP"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Ingrese el Puerto del servidor FTP."
        ToolTipTitleItem18.LeftIndent = 6
        ToolTipTitleItem18.Text = "Recomendación"
        SuperToolTip9.Items.Add(ToolTipTitleItem17)
        SuperToolTip9.Items.Add(ToolTipItem9)
        SuperToolTip9.Items.Add(ToolTipSeparatorItem9)
        SuperToolTip9.Items.Add(ToolTipTitleItem18)
        Me.spnPuertoFTP.SuperTip = SuperToolTip9
        Me.spnPuertoFTP.TabIndex = 10
        '
        'prilazaNuevoServidor
        '
        Me.prilazaNuevoServidor.Location = New System.Drawing.Point(34, 55)
        Me.prilazaNuevoServidor.Name = "prilazaNuevoServidor"
        Me.prilazaNuevoServidor.Properties.Caption = ""
        Me.prilazaNuevoServidor.Size = New System.Drawing.Size(683, 20)
        Me.prilazaNuevoServidor.StyleController = Me.layNuevoServidor
        ToolTipTitleItem19.Text = ""
        ToolTipItem10.LeftIndent = 6
        ToolTipItem10.Text = ""
        ToolTipTitleItem20.LeftIndent = 6
        ToolTipTitleItem20.Text = "Estudio"
        SuperToolTip10.Items.Add(ToolTipTitleItem19)
        SuperToolTip10.Items.Add(ToolTipItem10)
        SuperToolTip10.Items.Add(ToolTipSeparatorItem10)
        SuperToolTip10.Items.Add(ToolTipTitleItem20)
        Me.prilazaNuevoServidor.SuperTip = SuperToolTip10
        Me.prilazaNuevoServidor.TabIndex = 18
        '
        'layNuevoServidorRoot
        '
        Me.layNuevoServidorRoot.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.layNuevoServidorRoot.GroupBordersVisible = False
        Me.layNuevoServidorRoot.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.grpNuevoServidorContenedor})
        Me.layNuevoServidorRoot.Name = "Layout"
        Me.layNuevoServidorRoot.Size = New System.Drawing.Size(751, 329)
        Me.layNuevoServidorRoot.TextVisible = False
        '
        'grpNuevoServidorContenedor
        '
        Me.grpNuevoServidorContenedor.CustomizationFormText = "emptySpaceItem8"
        Me.grpNuevoServidorContenedor.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.grpNuevoServidorContenedor.GroupBordersVisible = False
        Me.grpNuevoServidorContenedor.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.grpDatosNuevoServidor, Me.emptyInformacionAdicional, Me.grpRutaCarpetaArchivos})
        Me.grpNuevoServidorContenedor.Location = New System.Drawing.Point(0, 0)
        Me.grpNuevoServidorContenedor.Name = "grpNuevoServidorContenedor"
        Me.grpNuevoServidorContenedor.Size = New System.Drawing.Size(731, 309)
        Me.grpNuevoServidorContenedor.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.grpNuevoServidorContenedor.Text = "Layout"
        Me.grpNuevoServidorContenedor.TextVisible = False
        '
        'grpDatosNuevoServidor
        '
        Me.grpDatosNuevoServidor.CustomizationFormText = "Datos para la configuración del Servidor FTP."
        Me.grpDatosNuevoServidor.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.itemPrilazaNuevoServidor, Me.itemPuertoNuevo, Me.itemUsuario})
        Me.grpDatosNuevoServidor.Location = New System.Drawing.Point(0, 0)
        Me.grpDatosNuevoServidor.Name = "Servidor FTP"
        Me.grpDatosNuevoServidor.Size = New System.Drawing.Size(711, 117)
        Me.grpDatosNuevoServidor.Text = "Datos para la configuración del Servidor FTP."
        '
        'itemPrilazaNuevoServidor
        '
        Me.itemPrilazaNuevoServidor.Control = Me.prilazaNuevoServidor
        Me.itemPrilazaNuevoServidor.ControlAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.itemPrilazaNuevoServidor.CustomizationFormText = "Contraseña"
        Me.itemPrilazaNuevoServidor.Location = New System.Drawing.Point(0, 0)
        Me.itemPrilazaNuevoServidor.Name = "Contraseña"
        Me.itemPrilazaNuevoServidor.Size = New System.Drawing.Size(687, 24)
        Me.itemPrilazaNuevoServidor.TextSize = New System.Drawing.Size(0, 0)
        Me.itemPrilazaNuevoServidor.TextVisible = False
        '
        'itemPuertoNuevo
        '
        Me.itemPuertoNuevo.Control = Me.spnPuertoFTP
        Me.itemPuertoNuevo.ControlAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.itemPuertoNuevo.CustomizationFormText = "Puerto"
        Me.itemPuertoNuevo.Location = New System.Drawing.Point(0, 24)
        Me.itemPuertoNuevo.Name = "Puerto"
        Me.itemPuertoNuevo.Size = New System.Drawing.Size(687, 24)
        Me.itemPuertoNuevo.Text = "Puerto"
        Me.itemPuertoNuevo.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.itemPuertoNuevo.TextSize = New System.Drawing.Size(628, 13)
        Me.itemPuertoNuevo.TextToControlDistance = 5
        '
        'itemUsuario
        '
        Me.itemUsuario.Control = Me.txtUsuarioFTP
        Me.itemUsuario.ControlAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.itemUsuario.CustomizationFormText = "Usuario"
        Me.itemUsuario.Location = New System.Drawing.Point(0, 48)
        Me.itemUsuario.Name = "Usuario"
        Me.itemUsuario.Size = New System.Drawing.Size(687, 24)
        Me.itemUsuario.Text = "Usuario"
        Me.itemUsuario.TextLocation = DevExpress.Utils.Locations.Left
        Me.itemUsuario.TextSize = New System.Drawing.Size(217, 13)
        '
        'emptyInformacionAdicional
        '
        Me.emptyInformacionAdicional.AllowHotTrack = False
        Me.emptyInformacionAdicional.Location = New System.Drawing.Point(0, 224)
        Me.emptyInformacionAdicional.Name = "Información Adicional"
        Me.emptyInformacionAdicional.Size = New System.Drawing.Size(711, 65)
        Me.emptyInformacionAdicional.TextSize = New System.Drawing.Size(0, 0)
        '
        'grpRutaCarpetaArchivos
        '
        Me.grpRutaCarpetaArchivos.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.itemRutaCarpetaArchivos, Me.itemRutaDescripcion, Me.emptyTipoProducto})
        Me.grpRutaCarpetaArchivos.Location = New System.Drawing.Point(0, 117)
        Me.grpRutaCarpetaArchivos.Name = "emptySpaceItem8"
        Me.grpRutaCarpetaArchivos.Size = New System.Drawing.Size(711, 107)
        Me.grpRutaCarpetaArchivos.Text = "Ruta Carpeta de Archivos"
        '
        'itemRutaCarpetaArchivos
        '
        Me.itemRutaCarpetaArchivos.Control = Me.cmbRutaCarpetaArchivos
        Me.itemRutaCarpetaArchivos.CustomizationFormText = "Ruta Carpeta Archivos"
        Me.itemRutaCarpetaArchivos.Location = New System.Drawing.Point(0, 0)
        Me.itemRutaCarpetaArchivos.Name = "Ruta Carpeta Archivos"
        Me.itemRutaCarpetaArchivos.Size = New System.Drawing.Size(687, 24)
        Me.itemRutaCarpetaArchivos.Text = "Ruta Carpeta Archivos"
        Me.itemRutaCarpetaArchivos.TextLocation = DevExpress.Utils.Locations.Left
        Me.itemRutaCarpetaArchivos.TextSize = New System.Drawing.Size(217, 13)
        '
        'itemRutaDescripcion
        '
        Me.itemRutaDescripcion.Control = Me.lblRutaDescripcion
        Me.itemRutaDescripcion.Location = New System.Drawing.Point(0, 45)
        Me.itemRutaDescripcion.Name = "txtRutaDescr"
        Me.itemRutaDescripcion.Size = New System.Drawing.Size(687, 17)
        Me.itemRutaDescripcion.TextSize = New System.Drawing.Size(0, 0)
        Me.itemRutaDescripcion.TextVisible = False
        '
        'emptyTipoProducto
        '
        Me.emptyTipoProducto.AllowHotTrack = False
        Me.emptyTipoProducto.Location = New System.Drawing.Point(0, 24)
        Me.emptyTipoProducto.Name = "tipoProducto"
        Me.emptyTipoProducto.Size = New System.Drawing.Size(687, 21)
        Me.emptyTipoProducto.TextSize = New System.Drawing.Size(0, 0)
        '
        'pageActualizacionPlantillas
        '
        Me.pageActualizacionPlantillas.Controls.Add(Me.lblCargar)
        Me.pageActualizacionPlantillas.Controls.Add(Me.layRutaProcede)
        Me.pageActualizacionPlantillas.Controls.Add(Me.rdGroupActPlantillas)
        Me.pageActualizacionPlantillas.DescriptionText = "Configuración del Nuevo Servidor de FTP"
        Me.pageActualizacionPlantillas.Name = "pageActualizacionPlantillas"
        Me.pageActualizacionPlantillas.Size = New System.Drawing.Size(750, 354)
        Me.pageActualizacionPlantillas.Text = "Configuración del Nuevo Servidor de FTP"
        '
        'lblCargar
        '
        Me.lblCargar.Enabled = False
        Me.lblCargar.Location = New System.Drawing.Point(191, 215)
        Me.lblCargar.Name = "lblCargar"
        Me.lblCargar.Size = New System.Drawing.Size(40, 13)
        Me.lblCargar.TabIndex = 2
        Me.lblCargar.Text = "cargar"
        '
        'layRutaProcede
        '
        Me.layRutaProcede.Enabled = False
        Me.layRutaProcede.Location = New System.Drawing.Point(244, 212)
        Me.layRutaProcede.MenuManager = Me.RibbonControl
        Me.layRutaProcede.Name = "layRutaProcede"
        Me.layRutaProcede.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.layRutaProcede.Properties.NullText = "Ingrese la ruta del arhivo de la plantilla de posdesacople."
        Me.layRutaProcede.Size = New System.Drawing.Size(207, 20)
        Me.layRutaProcede.TabIndex = 1
        '
        'rdGroupActPlantillas
        '
        Me.rdGroupActPlantillas.Location = New System.Drawing.Point(86, 47)
        Me.rdGroupActPlantillas.MenuManager = Me.RibbonControl
        Me.rdGroupActPlantillas.Name = "rdGroupActPlantillas"
        Me.rdGroupActPlantillas.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Actualizar todos las Plantillas de los Estudios al Nuevo Servidor FTP"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Las Plantillas se actualizarán al momento de Generar, Recibir o Entregar el Estud" &
        "io: ")})
        Me.rdGroupActPlantillas.Size = New System.Drawing.Size(580, 198)
        Me.rdGroupActPlantillas.TabIndex = 0
        '
        'pageProxy
        '
        Me.pageProxy.Controls.Add(Me.grpProxy)
        Me.pageProxy.DescriptionText = ""
        Me.pageProxy.Name = "pageProxy"
        Me.pageProxy.Size = New System.Drawing.Size(750, 354)
        Me.pageProxy.Text = "Información de configuración del servidor FTP"
        '
        'grpProxy
        '
        Me.grpProxy.Controls.Add(Me.ctlProxyConfiguration)
        Me.grpProxy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpProxy.Location = New System.Drawing.Point(0, 0)
        Me.grpProxy.Name = "grpProxy"
        Me.grpProxy.Size = New System.Drawing.Size(750, 354)
        Me.grpProxy.TabIndex = 0
        Me.grpProxy.Text = ""
        '
        'ctlProxyConfiguration
        '
        Me.ctlProxyConfiguration.Location = New System.Drawing.Point(134, 83)
        Me.ctlProxyConfiguration.Name = "ctlProxyConfiguration"
        Me.ctlProxyConfiguration.ProxyDomain = String.Empty
        Me.ctlProxyConfiguration.ProxyPass = Nothing
        Me.ctlProxyConfiguration.ProxyPort = 80
        Me.ctlProxyConfiguration.ProxyServer = Nothing
        Me.ctlProxyConfiguration.ProxyUserName = Nothing
        Me.ctlProxyConfiguration.Size = New System.Drawing.Size(516, 233)
        Me.ctlProxyConfiguration.TabIndex = 0
        '
        'pageParametros
        '
        Me.pageParametros.Controls.Add(Me.grpParametros)
        Me.pageParametros.DescriptionText = ""
        Me.pageParametros.Name = "pageParametros"
        Me.pageParametros.Size = New System.Drawing.Size(750, 354)
        Me.pageParametros.Text = ""
        '
        'grpParametros
        '
        Me.grpParametros.Controls.Add(Me.layParametros)
        Me.grpParametros.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpParametros.Location = New System.Drawing.Point(0, 0)
        Me.grpParametros.Name = "grpParametros"
        Me.grpParametros.Size = New System.Drawing.Size(750, 354)
        Me.grpParametros.TabIndex = 0
        Me.grpParametros.Text = ""
        '
        'layParametros
        '
        Me.layParametros.Controls.Add(Me.spnParametro1)
        Me.layParametros.Controls.Add(Me.spnParametro2)
        Me.layParametros.Dock = System.Windows.Forms.DockStyle.Fill
        Me.layParametros.Location = New System.Drawing.Point(2, 23)
        Me.layParametros.Name = "layParametros"
        Me.layParametros.Root = Me.layParametrosRoot
        Me.layParametros.Size = New System.Drawing.Size(746, 329)
        Me.layParametros.TabIndex = 0
        Me.layParametros.Text = "layParametros"
        '
        'spnParametro1
        '
        Me.spnParametro1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.spnParametro1.Location = New System.Drawing.Point(141, 12)
        Me.spnParametro1.MenuManager = Me.RibbonControl
        Me.spnParametro1.Name = "spnParametro1"
        Me.spnParametro1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.spnParametro1.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.[Default]
        Me.spnParametro1.Properties.Mask.EditMask = ""
        Me.spnParametro1.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.spnParametro1.Properties.MaxLength = 3
        Me.spnParametro1.Properties.MaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.spnParametro1.Size = New System.Drawing.Size(593, 20)
        Me.spnParametro1.StyleController = Me.layParametros
        Me.spnParametro1.TabIndex = 4
        '
        'spnParametro2
        '
        Me.spnParametro2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.spnParametro2.Location = New System.Drawing.Point(141, 36)
        Me.spnParametro2.MenuManager = Me.RibbonControl
        Me.spnParametro2.Name = "spnParametro2"
        Me.spnParametro2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.spnParametro2.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.[Default]
        Me.spnParametro2.Properties.Mask.EditMask = ""
        Me.spnParametro2.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.spnParametro2.Properties.MaxLength = 5
        Me.spnParametro2.Properties.MaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.spnParametro2.Size = New System.Drawing.Size(593, 20)
        Me.spnParametro2.StyleController = Me.layParametros
        Me.spnParametro2.TabIndex = 5
        '
        'layParametrosRoot
        '
        Me.layParametrosRoot.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.layParametrosRoot.GroupBordersVisible = False
        Me.layParametrosRoot.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.itemParametro1, Me.emptyParametros, Me.itemParametro2})
        Me.layParametrosRoot.Name = "layParametrosRoot"
        Me.layParametrosRoot.Size = New System.Drawing.Size(746, 329)
        Me.layParametrosRoot.TextVisible = False
        '
        'itemParametro1
        '
        Me.itemParametro1.Control = Me.spnParametro1
        Me.itemParametro1.Location = New System.Drawing.Point(0, 0)
        Me.itemParametro1.Name = "itemParametro1"
        Me.itemParametro1.Size = New System.Drawing.Size(726, 24)
        Me.itemParametro1.Text = ""
        Me.itemParametro1.TextSize = New System.Drawing.Size(126, 13)
        '
        'emptyParametros
        '
        Me.emptyParametros.AllowHotTrack = False
        Me.emptyParametros.Location = New System.Drawing.Point(0, 48)
        Me.emptyParametros.Name = "emptyParametros"
        Me.emptyParametros.Size = New System.Drawing.Size(726, 261)
        Me.emptyParametros.TextSize = New System.Drawing.Size(0, 0)
        '
        'itemParametro2
        '
        Me.itemParametro2.Control = Me.spnParametro2
        Me.itemParametro2.Location = New System.Drawing.Point(0, 24)
        Me.itemParametro2.Name = "itemParametro2"
        Me.itemParametro2.Size = New System.Drawing.Size(726, 24)
        Me.itemParametro2.Text = ""
        Me.itemParametro2.TextSize = New System.Drawing.Size(126, 13)
        '
        'btnProgramacionApi
        '
        Me.btnProgramacionApi.Location = New System.Drawing.Point(12, 84)
        Me.btnProgramacionApi.Name = "btnProgramacionApi"
        Me.btnProgramacionApi.Size = New System.Drawing.Size(490, 22)
        Me.btnProgramacionApi.TabIndex = 11
        Me.btnProgramacionApi.Text = "Programación API"
        '
        'itemNombreEstudio2
        '
        Me.itemNombreEstudio2.Control = Me.txtNombreEstudio
        Me.itemNombreEstudio2.CustomizationFormText = "Nombre del Estudio"
        Me.itemNombreEstudio2.Location = New System.Drawing.Point(58, 0)
        Me.itemNombreEstudio2.Name = "Nombre del Estudio"
        Me.itemNombreEstudio2.Size = New System.Drawing.Size(610, 24)
        Me.itemNombreEstudio2.Text = "Nombre del Estudio"
        Me.itemNombreEstudio2.TextSize = New System.Drawing.Size(93, 13)
        '
        'itemNombreEstudio3
        '
        Me.itemNombreEstudio3.Control = Me.txtNombreEstudio
        Me.itemNombreEstudio3.CustomizationFormText = "Nombre del Estudio"
        Me.itemNombreEstudio3.Location = New System.Drawing.Point(58, 0)
        Me.itemNombreEstudio3.Name = "Nombre del Estudio"
        Me.itemNombreEstudio3.Size = New System.Drawing.Size(610, 24)
        Me.itemNombreEstudio3.Text = "Nombre del Estudio"
        Me.itemNombreEstudio3.TextSize = New System.Drawing.Size(93, 13)
        '
        'wsMinetraToolService
        '
        Me.wsMinetraToolService.Credentials = Nothing
        Me.wsMinetraToolService.Url = "http://localhost/cmtppublicaciones/Service1.asmx"
        Me.wsMinetraToolService.UseDefaultCredentials = False
        '
        'minetra
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.DescripcionFormulario = "Aplicación usada para la generación de estudios electrónicos que se utiliza en la" &
    "s fases de comercialización, desarrollo y entrega de proyectos"
        Me.FechaCreacionFormulario = New Date(2019, 5, 13, 13, 17, 53, 0)
        Me.IconOptions.Icon = CType(resources.GetObject("minetra.IconOptions.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximumSize = New System.Drawing.Size(792, 580)
        Me.MinimumSize = New System.Drawing.Size(784, 580)
        Me.Name = "minetra"
        Me.ProgramadorAutor = "Carlos Ruiz Mendoza"
        Me.Text = "Generador de estudios electrónicos"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wizardConfiguracionFTP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.wizardConfiguracionFTP.ResumeLayout(False)
        Me.pageDatosEstudio.ResumeLayout(False)
        CType(Me.grpDatosEstudio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDatosEstudio.ResumeLayout(False)
        CType(Me.layDatosEstudio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.layDatosEstudio.ResumeLayout(False)
        CType(Me.cmbFormatosEst2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbFormatosEst.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmbExpertosPublicaciones.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageEditorModoApertura.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgImagenTemplat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRutaProcede.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNombreEstudio.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layDatosEstudioRoot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.itemFormaRotacion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.itemImagenAsociado, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.itemRutaProcede, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.itemNombreEstudio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.emptyEstudio4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.emptyEstudio5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.emptyEstudio1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.emptyEstudio3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.emptyEstudio6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.emptyEstudio7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.itemExpertoPublicaciones, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.itemTiposFormato, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.itemFormatosEst2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.itemParametro1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.itemParametro2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageServidorFTP.ResumeLayout(False)
        CType(Me.grpServidorFTP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpServidorFTP.ResumeLayout(False)
        CType(Me.layServidorFTP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.layServidorFTP.ResumeLayout(False)
        CType(Me.txtCarpetaFTP.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPuertoFTP.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtServidorFTP.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtContraseña.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRutaCarpetaPlantillas.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.prilazaActualizaPlantilla.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layServidorFTPRoot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.itemRutaCarpetaLocal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.itemServidorFTP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.itemContraseña, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.itemPuerto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.emptyServidor9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.emptyServidor2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.emptyServidor4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.itemCarpetaFTP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.itemProgramacion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.emptyServidorInferior, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.itemActualizarPlantillas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageNuevoServidor.ResumeLayout(False)
        CType(Me.grpNuevoServidor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpNuevoServidor.ResumeLayout(False)
        CType(Me.layNuevoServidor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.layNuevoServidor.ResumeLayout(False)
        CType(Me.cmbRutaCarpetaArchivos.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUsuarioFTP.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spnPuertoFTP.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.prilazaNuevoServidor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layNuevoServidorRoot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpNuevoServidorContenedor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpDatosNuevoServidor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.itemPrilazaNuevoServidor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.itemPuertoNuevo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.itemUsuario, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.emptyInformacionAdicional, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpRutaCarpetaArchivos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.itemRutaCarpetaArchivos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.itemRutaDescripcion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.emptyTipoProducto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageActualizacionPlantillas.ResumeLayout(False)
        Me.pageActualizacionPlantillas.PerformLayout()
        CType(Me.layRutaProcede.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rdGroupActPlantillas.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageProxy.ResumeLayout(False)
        CType(Me.grpProxy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpProxy.ResumeLayout(False)
        Me.pageParametros.ResumeLayout(False)
        CType(Me.grpParametros, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpParametros.ResumeLayout(False)
        CType(Me.layParametros, System.ComponentModel.ISupportInitialize).EndInit()
        Me.layParametros.ResumeLayout(False)
        CType(Me.spnParametro1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spnParametro2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layParametrosRoot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.itemParametro1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.emptyParametros, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.itemParametro2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.itemNombreEstudio2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.itemNombreEstudio3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents wizardConfiguracionFTP As DevExpress.XtraWizard.WizardControl
    Friend WithEvents welcomePageIntroduccion As DevExpress.XtraWizard.WelcomeWizardPage
    Friend WithEvents pageDatosEstudio As DevExpress.XtraWizard.WizardPage
    Friend WithEvents grpDatosEstudio As DevExpress.XtraEditors.GroupControl
    Friend WithEvents layDatosEstudio As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents cmbFormatosEst2 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cmbFormatosEst As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents CmbExpertosPublicaciones As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ImageEditorModoApertura As DevExpress.XtraEditors.ImageEdit
    Friend WithEvents imgImagenTemplat As DevExpress.XtraEditors.ImageEdit
    Friend WithEvents txtRutaProcede As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtNombreEstudio As DevExpress.XtraEditors.TextEdit
    Friend WithEvents layDatosEstudioRoot As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents itemFormaRotacion As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents itemImagenAsociado As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents itemRutaProcede As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents itemNombreEstudio As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents emptyEstudio4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents emptyEstudio5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents emptyEstudio1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents emptyEstudio3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents emptyEstudio6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents emptyEstudio7 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents itemExpertoPublicaciones As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents itemTiposFormato As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents itemFormatosEst2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents itemParametro1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents itemParametro2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents completionPage As DevExpress.XtraWizard.CompletionWizardPage
    Friend WithEvents pageServidorFTP As DevExpress.XtraWizard.WizardPage
    Friend WithEvents grpServidorFTP As DevExpress.XtraEditors.GroupControl
    Friend WithEvents layServidorFTP As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents btnProgramacion As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtCarpetaFTP As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPuertoFTP As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtServidorFTP As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtRutaCarpetaPlantillas As DevExpress.XtraEditors.TextEdit
    Friend WithEvents prilazaActualizaPlantilla As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents layServidorFTPRoot As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents itemRutaCarpetaLocal As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents itemServidorFTP As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents itemPuerto As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents emptyServidor9 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents emptyServidor2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents emptyServidor4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents itemCarpetaFTP As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents itemProgramacion As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents emptyServidorInferior As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents itemActualizarPlantillas As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents pageNuevoServidor As DevExpress.XtraWizard.WizardPage
    Friend WithEvents grpNuevoServidor As DevExpress.XtraEditors.GroupControl
    Friend WithEvents layNuevoServidor As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents lblRutaDescripcion As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbRutaCarpetaArchivos As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtUsuarioFTP As DevExpress.XtraEditors.TextEdit
    Friend WithEvents spnPuertoFTP As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents prilazaNuevoServidor As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents layNuevoServidorRoot As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents grpNuevoServidorContenedor As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents grpDatosNuevoServidor As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents itemPrilazaNuevoServidor As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents itemPuertoNuevo As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents itemUsuario As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents emptyInformacionAdicional As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents grpRutaCarpetaArchivos As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents itemRutaCarpetaArchivos As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents itemRutaDescripcion As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents emptyTipoProducto As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents pageActualizacionPlantillas As DevExpress.XtraWizard.WizardPage
    Friend WithEvents lblCargar As DevExpress.XtraEditors.LabelControl
    Friend WithEvents layRutaProcede As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents rdGroupActPlantillas As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents pageProxy As DevExpress.XtraWizard.WizardPage
    Friend WithEvents grpProxy As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ctlProxyConfiguration As LORVAVEX.MINETRA.WinForms.Common.Controls.ProxyConfigurationXtraUserControl
    Friend WithEvents pageParametros As DevExpress.XtraWizard.WizardPage
    Friend WithEvents grpParametros As DevExpress.XtraEditors.GroupControl
    Friend WithEvents layParametros As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents spnParametro1 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents spnParametro2 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents layParametrosRoot As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents emptyParametros As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents btnProgramacionApi As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents itemNombreEstudio2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents itemNombreEstudio3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents wsMinetraToolService As LORVAVEX.MINETRA.CoreFoundation.MinetraToolService.Service1
End Class
End Namespace
