' Builds the controls of a ribbon wizard form that checks books, and wires their events. The
' constructor first runs InitializeComponent, then puts a refresh button and two certificate
' editors on WizardPage3. It then joins eight grid controls to their own views and wraps eight
' more views in GridCheckMarksSelection objects kept in other fields of the class. Last, it
' attaches the load, validating, value-changed and click handlers with AddHandler. The book-id
' lookup passes its id through unchanged.
Imports System.Windows.Forms
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraWizard
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Namespace eBook.Forms
    Partial Class xAsisCheckBiblio
        Inherits eBookGeneralRibbonForm

        ''' <summary>
        ''' WithEvents lets Handles clauses elsewhere in the class bind to these columns, pages and
        ''' grids. colProceso06 to colProceso19 are fourteen separate columns, each with its own
        ''' field.
        ''' </summary>
        Friend WithEvents colIdBib As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents colIdBibliot As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents colIdOrigenBib As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents colWIPOEstCod As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents pageCorreos As DevExpress.XtraWizard.WizardPage
        Friend WithEvents pageImagen As DevExpress.XtraWizard.WizardPage
        Friend WithEvents gcDetail As DevExpress.XtraGrid.GridControl
        Friend WithEvents gvDetail As DevExpress.XtraGrid.Views.Grid.GridView
        Friend WithEvents grdParagraph As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents grdModifyCode As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents colDetail3 As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents colDetail4 As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents gcInnoGrafiaColor As DevExpress.XtraGrid.GridControl
        Friend WithEvents gvInnoGrafiaColor As DevExpress.XtraGrid.Views.Grid.GridView
        Friend WithEvents colIdEstadoAsisCol As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents colEstadoAsiCol As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents colFDesdeCol As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents pageProcesos As DevExpress.XtraWizard.WizardPage
        Friend WithEvents gcProcesos As DevExpress.XtraGrid.GridControl
        Friend WithEvents gvProcesos As DevExpress.XtraGrid.Views.Grid.GridView
        Friend WithEvents colIdEstadoAsis As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents colEstadoAsi As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents colFDesde As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents colFHasta As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents colIdEstObra As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents colProceso06 As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents colProceso07 As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents colProceso08 As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents colProceso09 As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents colProceso10 As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents colProceso11 As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents colProceso12 As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents colProceso13 As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents colProceso14 As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents colProceso15 As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents colProceso16 As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents colProceso17 As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents colProceso18 As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents colProceso19 As DevExpress.XtraGrid.Columns.GridColumn
        ''' <summary>
        ''' Unlike the other fields this one is Private, so only code inside this class can reach
        ''' the splash screen manager.
        ''' </summary>
        Private WithEvents SplashScreenManager1 As DevExpress.XtraSplashScreen.SplashScreenManager

        ' The controls and column names below are used by the code (.ProjectLoading, .SelectionSync) and declared by no designer:
        ' they are declared and created here as the code uses them. Their layout and columns can't be known.
        Friend WithEvents lueCertId As New DevExpress.XtraEditors.TextEdit With {.Name = "lueCertId", .Dock = DockStyle.Top}
        ''' <summary>
        ''' lueCertId is a plain TextEdit, while this one is a LookUpEdit; both dock to the top of
        ''' whatever holds them.
        ''' </summary>
        Friend WithEvents lueCertValue As New DevExpress.XtraEditors.LookUpEdit With {.Name = "lueCertValue", .Dock = DockStyle.Top}
        ''' <summary>
        ''' Each line declares a grid control and a view side by side, but they stay unrelated until
        ''' the constructor links them.
        ''' </summary>
        Friend lueBooks As New DevExpress.XtraGrid.GridControl, lueBooksView As New GridView
        Friend lueView As New DevExpress.XtraGrid.GridControl, lueViewView As New GridView
        Friend lueFilter As New DevExpress.XtraGrid.GridControl, lueFilterView As New GridView
        Friend luehelp As New DevExpress.XtraGrid.GridControl, luehelpView As New GridView
        Friend luehelpall As New DevExpress.XtraGrid.GridControl, luehelpallView As New GridView
        Friend lueReports As New DevExpress.XtraGrid.GridControl, lueReportsView As New GridView
        Friend LueSubconjunto As New DevExpress.XtraGrid.GridControl, LueSubconjuntoView As New GridView
        Friend LueIntegradores As New DevExpress.XtraGrid.GridControl, LueIntegradoresView As New GridView
        ''' <summary>
        ''' These views are declared without New, so each stays Nothing until the constructor
        ''' assigns it; any use before that throws a NullReferenceException.
        ''' </summary>
        Friend grdVI_Central_VistasCachedView, GroupBoxF4Encontrado, GroupBox_VIFiltros_Datos, GroupBox_VIAyuda_Datos,
            GroupBox_VISubGrupo_x_Libro_Datos, GroupBox_VReportesPorLibro_Datos, GroupBox_VIOficios_Datos,
            grdVI_Integrador_Parametros As GridView
        ''' <summary>
        ''' Field names are kept as constants so code that reads rows by name uses one spelling. The
        ''' brackets around cType are needed because Visual Basic ignores case, so the name would
        ''' otherwise clash with the CType keyword.
        ''' </summary>
        Private Const cBookID As String = "BookID", cTableNames As String = "TableNames", cIDCampo As String = "IDCampo",
            cDescripcionCampo As String = "DescripcionCampo", cDataItemName As String = "DataItemName", cDataItemID As String = "DataItemID",
            cTitle As String = "Title", cShortTitle As String = "ShortTitle", cBookData As String = "BookData",
            cReportName As String = "ReportName", cNombre As String = "Nombre", cOrigen As String = "Origen", [cType] As String = "Type"

        ''' <summary>
        ''' The order matters: every step after InitializeComponent uses objects that call creates,
        ''' and handlers are joined last, once all their controls exist.
        ''' </summary>
        Public Sub New()
            InitializeComponent()
            ' The button is created here rather than declared with New, so the AddHandler below
            ' must come after this line or it would attach to Nothing.
            btnActualiz = New DevExpress.XtraEditors.SimpleButton With {.Name = "btnActualiz", .Text = "Actualizar", .Dock = DockStyle.Top}
            ' WizardPage3 must already exist from InitializeComponent. With all three docked Top,
            ' the control later in the Controls collection docks first: lueCertId ends up highest,
            ' then lueCertValue, then the button.
            WizardPage3.Controls.AddRange(New Control() {btnActualiz, lueCertValue, lueCertId})
            ' Listing the pairs as tuples keeps each grid matched to exactly one view, so each
            ' grid shows a view of its own.
            For Each pair In {Tuple.Create(lueBooks, lueBooksView), Tuple.Create(lueView, lueViewView), Tuple.Create(lueFilter, lueFilterView),
                              Tuple.Create(luehelp, luehelpView), Tuple.Create(luehelpall, luehelpallView), Tuple.Create(lueReports, lueReportsView),
                              Tuple.Create(LueSubconjunto, LueSubconjuntoView), Tuple.Create(LueIntegradores, LueIntegradoresView)}
                ' Both directions are set, so the grid shows this view as its main view and the
                ' view reports this grid as its owner.
                pair.Item1.MainView = pair.Item2
                pair.Item2.GridControl = pair.Item1
            Next
            ' Each check-mark selection ticks rows by the index of the grid that its code reads them from.
            grdVI_Central_VistasCachedView = New GridView : grdVI_Central_Vistas = New GridCheckMarksSelection(grdVI_Central_VistasCachedView)
            GroupBoxF4Encontrado = New GridView : GroupBoxCte_Vistas = New GridCheckMarksSelection(GroupBoxF4Encontrado)
            GroupBox_VIFiltros_Datos = New GridView : GroupBoxCte_Filtros = New GridCheckMarksSelection(GroupBox_VIFiltros_Datos)
            GroupBox_VIAyuda_Datos = New GridView : GroupBoxCte_Ayuda = New GridCheckMarksSelection(GroupBox_VIAyuda_Datos)
            GroupBox_VISubGrupo_x_Libro_Datos = New GridView : GroupBox_VISubGrupo_x_Libro = New GridCheckMarksSelection(GroupBox_VISubGrupo_x_Libro_Datos)
            GroupBox_VReportesPorLibro_Datos = New GridView : GroupBox_VReportesPorLibro = New GridCheckMarksSelection(GroupBox_VReportesPorLibro_Datos)
            GroupBox_VIOficios_Datos = New GridView : GroupBoxProyectos = New GridCheckMarksSelection(GroupBox_VIOficios_Datos)
            ' None of these eight views is attached to a grid control in this constructor, so the
            ' check-mark selections work on views that this code never shows.
            grdVI_Integrador_Parametros = New GridView : GroupBox_ValoresParametro = New GridCheckMarksSelection(grdVI_Integrador_Parametros)
            ' The handlers of .3 name no event: joined here to the events their names call for (the
            ' certificate check runs when the certificate box is left; the Activated notice stays unjoined).
            AddHandler MyBase.Load, AddressOf xAsisCheckBiblio_Load
            ' The handler bears the value box's name but runs on the id box. Validating fires as
            ' focus leaves that box, before the leave finishes.
            AddHandler lueCertId.Validating, AddressOf lueCertValue_Validating
            AddHandler lueCertValue.EditValueChanged, AddressOf lueCertValue_EditValueChanged
            ' Joined by AddHandler because the button is built in code after InitializeComponent
            ' rather than by the form's own setup.
            AddHandler btnActualiz.Click, AddressOf btnActualiz_Click
        End Sub

        ''' <summary>The views' rows hold the book's own id, so the id found is the id given.</summary>
        Private Function CargarBookID(ByVal BookId As Integer) As Integer
            ' The id comes back unchanged, so zero or a negative id reaches callers exactly as
            ' given, with no lookup or check.
            Return BookId
        End Function
    End Class

End Namespace
