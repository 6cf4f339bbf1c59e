' Declares the state of a ribbon-based eBook form: the constructor builds the designer controls,
' Dispose releases the designer's component container, and the class holds the control references
' and the module-level fields for the form's working state. Field initializers run before the
' constructor body, so the objects created with New and the connection string already exist when
' InitializeComponent runs. Controls are declared WithEvents so that handlers can bind to them
' through Handles clauses.
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports System.ComponentModel

Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.PRILAZA_NET
Imports LORVAVEX.MINETRA.CoreFoundation.PRILAZA_NET.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.eBook

Imports LORVAVEX.MINETRA.WinForms.eBOOK.Forms.xEBC410011

Imports SpreadsheetGear
Imports SpreadsheetGear.Advanced.Cells
Imports SpreadsheetGear.Windows.Forms

Imports DevExpress.Data
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.DXErrorProvider

Namespace eBOOK.Forms
Partial Public Class xEBC140015
    Inherits eBookGeneralRibbonForm

    ''' <summary>
    ''' InitializeComponent has to run before any control field is used, because until then every
    ''' WithEvents field is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer adds no container-owned component, hence the
        ' check. On the finalizer path (disposing False), managed components are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed in every case, whichever branch ran above.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With WithEvents, assigning a new instance to one of these fields moves any Handles-bound
    ''' event handlers to the new object and detaches them from the old one.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSignDocument As System.Windows.Forms.MenuItem
    Friend WithEvents BntMakeOrderClass As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents BntPrintIstanzeList As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents rpBook As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgPagationType As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents panelPComboPaginazione As System.Windows.Forms.Panel
    Friend WithEvents bntRunFacsimile As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TxtProgressivoMandato As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents ComboPaginazione As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents btn_FORMATTAZIONE As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents buttonClienteFolder As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents buttonFacsimileCostopag As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnFacsimileImport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents buttonDownloadXmlFirme As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnall35 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnEsportaDocumenti As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnRunFacsimileOnPDFWeb As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnAdvanced As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents grdVeicolard As DevExpress.XtraEditors.GroupControl
    Friend WithEvents PrgBook As XtraProgressControl
    Friend WithEvents CLS_DATAGRID_BOOKDETAIL1 As CLS_DATAGRID_BOOKDETAIL
    Friend WithEvents ImmaginiGriglia As DevExpress.Utils.ImageCollection
    Friend WithEvents menuDocumentoPRGFAccertamenti As BarButtonItem
    Friend WithEvents resMenuStampaDetermine As BarButtonItem
    Friend WithEvents bntSendLAWDocument As SimpleButton

#Region " Variabili a Livello di Modulo "

    ''' <summary>
    ''' Dim at class level is Private. This field starts at -1 rather than the Integer default of 0.
    ''' </summary>
    Dim _idTemplateClass As Integer = -1

    Private m_ExcelImportCNF As New LORVAVEX.MINETRA.CoreFoundation.eBook.CLS_EXCEL_IMPORT_CNF
    ''' <summary>
    ''' 10 is only the initial capacity, and the ArrayList grows past it as items are added.
    ''' </summary>
    Private m_listTemporaryDir As New ArrayList(10)


    'Form per la gestione dei dati ed della formattazione dei campi
    Private xEBC410011 As xEBC410011

    Dim _ProjectInfo As CLS_BookInfo

    Dim _templateClass As CLS_Template
    ''' <summary>
    ''' Unlike the strings below it, this one has no initializer, so it is Nothing until assigned.
    ''' </summary>
    Dim _DocBookApp As String
    Dim _Formato As String = String.Empty
    Dim _ProgressivoMand As String = String.Empty
    Private _ProjectCode As String = String.Empty


    'Collection dove saranno contenuti tutti i campi che devono essere trasmessi in fase
    'di firma digitale. Per il momento solo i campi tabellari e gli importi
    Private _colTemplateBookFieldList As CLS_Template_Field_Collection
    Private _colTemplateBookFieldList_Fixed As CLS_Template_Field_Collection
    Private _datasetBook As CLS_BookDataset

    'Oggetto per (solo per questo documento) caricare tutti i progetti associati alla classe
    Private _projectInfo_Load As CLS_ProjectInfo

    ''' <summary>
    ''' The value is read once when the form is created, so later changes to the configured
    ''' connection string do not reach this instance.
    ''' </summary>
    Private strProject As String = LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString

    'Determinano lo stile dell'appendice, relativamente alla sue orientamento
    Private FlagVal_Orizzonale As Integer = 0

    Private FlagVal_Verticale As Integer = 0

    Private codClasse As Integer = 0


    ''' <summary>
    ''' This field is public and has no initializer, so it is Nothing until some code holding the
    ''' form sets it.
    ''' </summary>
    Public SessionId As String


    Private _IdCert As Integer = 0
    'x importazione documenti dei finanziamenti manuale
    Private _RdoSingleDoc As String = String.Empty

    'modifica del 20111130: x caricare lo stato del form non considerando il grid bensi la grid e la combo
    Dim _intScelta As Integer = -1

    ''' <summary>
    ''' These flags start False, which matches the Boolean default, so the initializer only makes
    ''' that explicit.
    ''' </summary>
    Private _bDirectPrintActive As Boolean = False

    Private _isDetermineAccertamenti As Boolean = False
    Private _isLaw As Boolean = False

#End Region

#Region " Menu Standard "

#End Region

#Region " Toolbar Standard "

#End Region

End Class
End Namespace
