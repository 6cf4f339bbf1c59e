' On its first Shown event, the form loads the client configuration and the integrator
' configuration selected by idConfigIntegrador, then applies the screen configuration for that
' integrator's book. It then builds validation rules, key fields, focus and transitions, and
' finally shows or hides the email button and agenda group according to the integrator settings.
' The bStart flag makes this load run once. The bEnableEvents flag is turned off while the load or
' a key press is handled, so other handlers gated on it skip their work until the Finally block
' restores it. Pressing Ctrl+G saves through the ribbon's save button.
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.LookAndFeel
Imports DevExpress.Charts.Model
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.eBook.Controls
Namespace eBook.Forms
Partial Public Class xEBC850010
    Inherits eBookGeneralRibbonForm
#Region "Variables de la interface"
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents AgendaRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem3 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarButtonItem4 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup3 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents EmailBarButtonItem As DevExpress.XtraBars.BarButtonItem

    Public WithEvents BookHeaderXtraUserControlPrincipal As BookHeaderXtraUserControl
    Public WithEvents SaveBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ToolService1 As CoreFoundation.MinetraToolService.Service1
#End Region
    Public Event AfterEditFormSaved As AfterEditFormSavedEventHandler
    Public Property ClientId As Integer
    Public Property dtCoreBusiness As DataTable
    Public Property dtCountry As DataTable
    Public Property dtState As DataTable
    Public Property dtExecutives As DataTable
    Public Property dtMarketSegment As DataTable
    Public Property dtStatus As DataTable
    Public Property AdditionalBooks As List(Of CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorPestanasInfo)

    ''' <summary>
    ''' Must be set before the form is first shown, because Form_Shown passes it to GetEntityObject
    ''' to fetch the integrator configuration.
    ''' </summary>
    Public Property idConfigIntegrador As Integer
    Public Property ManagementForm As xEBC860010
    Public Property CustomObject As Object
    Public Property RowSelected As DataRow

    ''' <summary>
    ''' bStart is cleared straight away, so every later Shown event does nothing. The load also runs
    ''' only while bEnableEvents is True. The Finally block resets the cursor, clears the status
    ''' message and re-enables events even when a step throws.
    ''' </summary>
    Private Sub Form_Shown(ByVal sender As Object, ByVal e As System.EventArgs)
        If bStart = True Then
            bStart = False
            If bEnableEvents Then
                Try
                    Me.bEnableEvents = False
                    Cursor = Cursors.WaitCursor
                    FormNameBarStaticItem.Caption = Name
                    Text = ActualizaTituloForm()
                    FormNameBarStaticItem.Caption = Name
                    ' The list is recreated before CreateClaveFields2 runs further down this
                    ' method, so each load starts from an empty list.
                    Me.CreatesClaveFieldsList = New List(Of String)
                    If Not gUsuario Is Nothing Then
                        Dim e_Usuario As CLS_ELEMENTO = gUsuario
                        ' Only users whose Nivel is not 1 get their editors pre-validated. The
                        ' type test uses exact equality, so controls derived from LookUpEdit or
                        ' TextEdit are not matched and are left alone.
                        If e_Usuario.Nivel <> 1 Then
                            For Each layItem As DevExpress.XtraLayout.LayoutControlItem In Me.LayoutControl1.Items.OfType(Of DevExpress.XtraLayout.LayoutControlItem)()
                                If GetType(DevExpress.XtraEditors.LookUpEdit).Equals(layItem.Control.GetType) OrElse _
                                   GetType(DevExpress.XtraEditors.TextEdit).Equals(layItem.Control.GetType) Then
                                    ' DoValidate is late-bound through reflection with a single
                                    ' True argument. If no matching method exists, the call
                                    ' throws, and the outer Catch reports it and stops the rest of
                                    ' the load.
                                    layItem.Control.GetType.InvokeMember("DoValidate", Reflection.BindingFlags.InvokeMethod, Nothing, layItem.Control, New Object() {True})
                                End If
                            Next
                        End If
                    End If
                    SetProgramMessage("Cargando la configuración del cliente")
                    Dim cls_ClientConfiguration_BAL As New CoreFoundation.Welravia.BusinessLayer.CLS_ClientConfiguration
                    corEntityClientConfiguration = cls_ClientConfiguration_BAL.GetConfig
                    SetProgramMessage("Cargando la configuración del integrador")
                    Dim cls_Integrador_BAL As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_IntegradorConfigBAL
                    corEntityIntegradorConfig = cls_Integrador_BAL.GetEntityObject(idConfigIntegrador)
                    ' If GetEntityObject returns Nothing, the screen configuration, email button
                    ' and agenda handling below are all skipped, and those ribbon items keep their
                    ' designer state.
                    If Not corEntityIntegradorConfig Is Nothing Then
                        LoadIntegradorScreenConfig(corEntityIntegradorConfig.BookId)
                    End If
                    SetProgramMessage("Cargando contenido en pantalla")

                    Me.Show()

                    CreateValidationRules()

                    SetProgramMessage("Creando campos de validación")
                    CreateClaveFields2()
                    SetProgramMessage("Seteando focos ")
                    SetFocus()
                    SetProgramMessage("Carganco transiciones ")
                    CreateTransitionFormList()

                    If Not corEntityIntegradorConfig Is Nothing Then
                        If corEntityIntegradorConfig.ShowEmailButton Then
                            VerifyEmailTemplateIcon()
                            ' Visibility is set in both branches, so the integrator configuration
                            ' alone decides whether the email button appears.
                            EmailBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                        Else
                            EmailBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                        End If
                        ' The agenda group is only ever made visible here, never hidden. When
                        ' UsarAgenda is False it keeps whatever visibility it already had.
                        If corEntityIntegradorConfig.UsarAgenda Then
                            CargaAgenda()
                            AgendaRibbonPageGroup.Visible = True
                        End If
                    End If

                    RibbonControl.Focus()
                Catch ex As Exception
                    ' A failure at any step skips every later step, but the form stays open with
                    ' only the steps before the failure applied.
                    MessageBox.Show(String.Format("Ocurrió un error al cargar el contenido de la pantalla {0}", ex.Message))
                Finally
                    SetProgramMessage(String.Empty)
                    Me.Cursor = Cursors.Default
                    Me.bEnableEvents = True
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' The handler does nothing while bEnableEvents is False, for example during the first-show
    ''' load.
    ''' </summary>
    Private Sub FormGeneric_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If bEnableEvents Then
            Me.bEnableEvents = False
            Try
                If e.Control AndAlso e.KeyCode = Keys.G Then
                    ' Events are re-enabled just around PerformClick so that a save handler gated
                    ' on bEnableEvents can run. They are disabled again until the Finally block
                    ' restores them.
                    Me.bEnableEvents = True
                    SaveBarButtonItem.PerformClick()
                    Me.bEnableEvents = False
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                SetProgramMessage(String.Empty)
                Me.Cursor = Cursors.Default
                Me.bEnableEvents = True
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Holds key field names. It is replaced by a new empty list on the first-show load.
    ''' </summary>
    Friend WithEvents CreatesClaveFieldsList As List(Of String)
End Class
End Namespace
