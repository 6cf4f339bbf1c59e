' Declares the controls and data properties of a DevExpress ribbon form derived from
' eBookGeneralRibbonForm: a ribbon page with button groups, two grids with their views, layout
' items around text and memo editors, and a splash screen manager. Each control is a WithEvents
' field, so methods of this class can bind to its events with Handles clauses. The three settable
' properties carry a DataView, a signing-cycle info object and a signer-group info object for the
' class's other code to read.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSplashScreen
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Partial Public Class xEBD440010
    Inherits eBookGeneralRibbonForm

    ''' <summary>
    ''' The ribbon page and groups host the bar button items declared below, so removing a group
    ''' also drops the buttons placed in it.
    ''' </summary>
    Friend WithEvents ribbonPrincipal As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents ribbonGroupInboxBooks As DevExpress.XtraBars.Ribbon.RibbonPageGroup


    Friend WithEvents btnCerrar As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ribbonGroup3 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    ''' <summary>
    ''' This is Public while the other controls are Friend, so code outside the assembly can also
    ''' reach it.
    ''' </summary>
    Public WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection

    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LayoutControl4 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Observaciones As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ItemForFechaCreacion As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GroupControlDocumentosPendientes As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ButtonExaminar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents EmptySpaceItem7 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ButtonDownload As DevExpress.XtraEditors.SimpleButton

    Friend WithEvents EmptySpaceItem10 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ButtonHerramientas As DevExpress.XtraEditors.SimpleButton

    Friend WithEvents ButtonVersiones As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents barButtonGroupConfiguration As DevExpress.XtraBars.BarButtonGroup
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents TextContrasena As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ItemForContrasena As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents MemoRechazo As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents ItemForRechazo As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    ''' <summary>
    ''' This second grid and its view are separate from GridControl1 and GridView1, so settings
    ''' applied to one view do not affect the other.
    ''' </summary>
    Friend WithEvents GridControlDocumentosLLeixdo As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewLeidos As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ItemForDocumentosleidos As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents BarButtonItem4 As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' The manager shows and closes a splash or wait form on demand.
    ''' </summary>
    Friend WithEvents SplashScreenEspere As DevExpress.XtraSplashScreen.SplashScreenManager


    ''' <summary>
    ''' Although the name starts with dt, the type is a DataView, so callers can filter and sort it
    ''' without changing the underlying table.
    ''' </summary>
    Public Property dtPendienteXFirmar As DataView
    Public Property CicloFirmasInfo As CLS_CicloDeFirmasInfo
    Public Property GF As CLS_GruposFirmantesInfo
    ''' <summary>
    ''' As a read-only auto-property, it can be assigned only in a constructor or through its
    ''' backing field, and it stays Nothing until then.
    ''' </summary>
    Public ReadOnly Property MensajesDataTable As DataTable


End Class
