' Declares the controls of a ribbon form that hosts integrator, subset and process panels, period
' and search buttons and a year spinner, plus the configuration the form works on. On its first
' load the form either builds a new configuration object from idConfiguracion or keeps one the
' caller already assigned, then calls LoadData. During loading, bEnableEvents is held False and
' the wait cursor is shown. A Finally block restores both even when LoadData throws, so callers
' must set IntegratorConfigInfo or idConfiguracion before the form loads.
Imports DevExpress
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraEditors.Repository
Imports LORVAVEX.MINETRA.WinForms.eBOOK.Controls
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks

Namespace eBOOK.Forms
Partial Public Class xEBC870020
    Inherits eBookGeneralRibbonForm

    ''' <summary>
    ''' WithEvents lets Handles clauses in other parts of this partial class attach to these
    ''' controls, and Friend makes them reachable from elsewhere in the assembly.
    ''' </summary>
    Friend WithEvents btnRedirectIntegrador As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnRedirectTablero As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ctrl_IntegradorPage As CTRL_IntegratorPages
    Friend WithEvents lcgGeneral As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents liPanelInteres As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents liPanelTableros As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents liPanelIntegradores As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents liIntegrador As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents emptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents lcGeneral As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ctrl_IntegradorConjunto As CTRL_IntegratorSubset
    Friend WithEvents lcgPanelFiltros As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents liPeriodicidad As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnBuscar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnEndPeriodo As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnStartPeriodo As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents liRegistroDb As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents liDesde As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents liAnio As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents emptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents lcPanelFiltros As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ctrl_Processes As CTRL_Processes
    Friend WithEvents lcgProcesos As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents liProcesos As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnComputeLCT As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnComputeIntegracion As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnEndPeriodo2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents liComputeLCT As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents liEndPeriodo2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents liUpdateFeature As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents nudAnio As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents liPeriodicidad2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents prilazaUpdateFeature As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents liComputeIntegracion As DevExpress.XtraLayout.LayoutControlItem

    ''' <summary>
    ''' Objeto con la información de los integradores y tableros.
    ''' </summary>
    Public Property IntegratorConfigInfo As CLS_IntegratorConfig_Info

    ''' <summary>
    ''' Read only in Load, and only when IntegratorConfigInfo is Nothing; for example,
    ''' idConfiguracion = 5 with no configuration yields a new one whose Id is 5.
    ''' </summary>
    Public Property idConfiguracion As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub xEBC870020_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' bStart is cleared first so the loading body runs at most once, even if Load fires again.
        If bStart Then
            bStart = False
            If bEnableEvents Then
                ' Kept False while LoadData runs and set back to True in Finally, so any handler
                ' that tests it can skip changes made during loading.
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Text = ""
                ' The status-bar caption shows the form's Name, since the title text was just
                ' blanked.
                FormNameBarStaticItem.Caption = MyBase.Name
                Try
                    If IntegratorConfigInfo Is Nothing Then
                        IntegratorConfigInfo = New CLS_IntegratorConfig_Info()
                        IntegratorConfigInfo.Id = idConfiguracion
                    Else
                        ' With a caller-supplied configuration the liIntegrador layout item is
                        ' disabled, so that part of the layout cannot be used.
                        liIntegrador.Enabled = False
                    End If
                    SetProgramMessage("")
                    LoadData()
                Catch ex As Exception
                    ' The exception is not rethrown: the user sees only its message and the form
                    ' stays open.
                    MessageBox.Show(String.Format("{0}", ex.Message))
                Finally
                    ' Clears the message again whether LoadData succeeded or failed.
                    SetProgramMessage(String.Empty)
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

End Class
End Namespace
