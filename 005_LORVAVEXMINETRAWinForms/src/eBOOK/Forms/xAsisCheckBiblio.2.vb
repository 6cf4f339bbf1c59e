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
        ''' Every control field is WithEvents: assigning a new instance moves Handles-bound handlers
        ''' onto it, and assigning Nothing detaches them. Dropping WithEvents stops any Handles
        ''' clause naming the field from compiling.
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
        ''' <summary>
        ''' These three are distinct objects from colIdEstadoAsis, colEstadoAsi and colFDesde
        ''' despite the near-identical names, so changing one never changes its counterpart.
        ''' </summary>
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
        ''' <summary>
        ''' colProceso06 through colProceso19 are fourteen separate fields with no array grouping
        ''' them, so adding a process column means declaring a new field.
        ''' </summary>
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
        ''' Private, unlike the Friend fields here, so only code inside this class can reach the
        ''' splash-screen manager.
        ''' </summary>
        Private WithEvents SplashScreenManager1 As DevExpress.XtraSplashScreen.SplashScreenManager
    End Class

End Namespace
