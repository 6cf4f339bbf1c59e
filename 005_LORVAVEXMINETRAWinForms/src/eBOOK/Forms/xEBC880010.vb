' Shows CLS_SubConjuntosIntegradorInfo records in a DevExpress grid and lets the user add or edit
' them through the xEBC890010 dialog, re-save the focused row with its Id negated, print-preview
' the grid, or export it to Excel. Every load goes through llenarGrid, which passes the form's
' SubConjuntosIntegradorInfo property to the business layer's FindBy as the search filter. The
' inherited bEnableEvents flag works as a re-entry guard. Each ribbon handler clears it, shows a
' wait cursor, and restores both in a Finally block. The inherited bStart flag limits the initial
' load to the first activation.
Option Explicit On

Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports DevExpress.XtraBars.ItemClickEventArgs
Imports DevExpress.XtraBars
Imports yFunctions=LORVAVEX.MINETRA.WinForms.Common.Resources.Functions
Imports pFunctions=LORVAVEX.MINETRA.WinForms.xBook.My.Resources.uiFunctions

Namespace eBook.Forms
''' <summary>
''' SubConjuntosIntegradorInfo is both the filter for FindBy and the object handed to the add
''' dialog. A caller may set it before showing the form; if it is Nothing at load time, llenarGrid
''' creates an empty one.
''' </summary>
Public Class xEBC880010
    Inherits eBookGeneralRibbonForm

#Region "Atributos"
#End Region

#Region "Construcción y Destrucción del Objeto"
    Public Sub New()

        ' Llamada requerida por el diseñador.
        InitializeComponent()

    End Sub
#End Region

#Region "Propiedades"
    '/// <summary>
    '/// Propiedades
    '/// </summary>

    Public Property SubConjuntosIntegradorInfo As CLS_SubConjuntosIntegradorInfo
#End Region

#Region "Eventos"
    ''' <summary>
    ''' Activated fires each time the form regains focus, so clearing bStart here makes the title
    ''' setup and first grid load happen only once.
    ''' </summary>
    Private Sub xEBC880010_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If Me.bStart Then
            Me.bStart = False
            If Me.bEnableEvents Then
                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                Me.Text = My.Resources.uiFunctions.SubconjuntoIntegrador
                Me.FormNameBarStaticItem.Caption = Me.Name.ToString 'Nombre estandar del formulario para extraer el procedimiento de ayuda

                Me.SubConjuntosIntegradorView.ShowFindPanel()
                Try
                    Me.llenarGrid()
                Catch exc As Exception
                    MessageBox.Show(String.Format(yFunctions.MensajeGenerico, exc.Message))
                Finally
                    ' Because this runs in Finally, the flag and cursor are restored even if
                    ' loading fails, so later clicks are not blocked for good.
                    Me.SetProgramMessage(String.Empty)
                    Me.bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

    Private Sub AgregarRegistroBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles AgregarRegistroBarButtonItem.ItemClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Using frm As New xEBC890010
                    frm.SubConjuntosIntegradorInfo = Me.SubConjuntosIntegradorInfo

                    If frm.ShowDialog = DialogResult.OK Then
                        ' The dialog received this same instance. Clearing SubconjuntoId and
                        ' SubconjuntoName before reloading means any values left there are not
                        ' used as filter criteria.
                        Me.SubConjuntosIntegradorInfo.SubconjuntoId = 0
                        Me.SubConjuntosIntegradorInfo.SubconjuntoName = Nothing
                        Me.llenarGrid()
                    End If
                End Using

            Catch exc As Exception
                MessageBox.Show(String.Format(yFunctions.MensajeAgregarRegistro, exc.Message))
            Finally
                Me.SetProgramMessage(String.Empty)
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' This handler does nothing on an empty grid or when no row is focused. Otherwise the focused
    ''' row object itself is passed to the dialog, and the grid is reloaded from the business layer
    ''' only when the dialog returns OK.
    ''' </summary>
    Private Sub ModificarRegistroBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles ModificarRegistroBarButtonItem.ItemClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                'Verifica si existe algún registro en la tabla
                If Me.SubConjuntosIntegradorView.RowCount > 0 Then
                    If Me.SubConjuntosIntegradorView.GetFocusedRow() IsNot Nothing Then
                        Using frm As New xEBC890010
                            ' CType throws if the focused row is not a
                            ' CLS_SubConjuntosIntegradorInfo. The Catch below then reports it with
                            ' the modify-record message.
                            frm.SubConjuntosIntegradorInfo = CType(Me.SubConjuntosIntegradorView.GetFocusedRow(), CLS_SubConjuntosIntegradorInfo)
                            If frm.ShowDialog() = DialogResult.OK Then
                                Me.llenarGrid()
                            End If
                        End Using
                    End If
                End If
            Catch exc As Exception
                MessageBox.Show(String.Format(yFunctions.MensajeModificarRegistro, exc.Message))
            Finally
                Me.SetProgramMessage(String.Empty)
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' After a Yes/No confirmation, the focused record's Id is negated and the record is passed to
    ''' CLS_SubConjuntosIntegradorBAL.Save. The success message is shown and the grid reloaded. For
    ''' example, Id 42 is saved as -42.
    ''' </summary>
    Private Sub CopiarRegistroButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles CopiarRegistroBarButtonItem.ItemClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                If Me.SubConjuntosIntegradorGridControl.DataSource IsNot Nothing Then
                    If Me.SubConjuntosIntegradorView.GetFocusedRow IsNot Nothing Then
                        If MessageBox.Show(My.Resources.uiFunctions.MensajeEliminarRegistro, yFunctions.EliminarRegistro,
                            MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                            Dim infoc As CLS_SubConjuntosIntegradorInfo = TryCast(Me.SubConjuntosIntegradorView.GetFocusedRow(), CLS_SubConjuntosIntegradorInfo)
                            Dim BalObj As New CLS_SubConjuntosIntegradorBAL
                            If infoc IsNot Nothing Then
                                With infoc
                                    .Id *= -1
                                End With
                                Try
                                    BalObj.Save(infoc)
                                Catch
                                    ' Negating again restores the in-memory row (-42 * -1 = 42)
                                    ' before the exception is rethrown to the outer Catch. An Id
                                    ' of 0 is unchanged either way.
                                    infoc.Id *= -1
                                    Throw
                                End Try
                                MessageBox.Show(yFunctions.MensajeGrabarNuevoRegistro, yFunctions.Guardar, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                llenarGrid()
                            End If
                        End If
                    End If
                End If
            Catch exc As Exception
                MessageBox.Show(String.Format(yFunctions.MensajeJerarquiaCategoria, exc.Message))
            Finally
                Me.SetProgramMessage(String.Empty)
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Bound to EliminarRegistroBarButtonItem, this handler sets a status message and then opens
    ''' the grid control's print preview. The message is cleared in Finally.
    ''' </summary>
    Private Sub VistaPreviaRegistroButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles EliminarRegistroBarButtonItem.ItemClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Me.SetProgramMessage(My.Resources.uiFunctions.GeneratingPrintPreview)
                Me.SubConjuntosIntegradorGridControl.ShowPrintPreview()
            Catch exc As Exception
                MessageBox.Show(String.Format(yFunctions.MensajeVistaPreviaRegistro, exc.Message))
            Finally
                Me.SetProgramMessage(String.Empty)
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Bound to ActualizarVistaRegistroBarButtonItem, this handler gives the grid control to
    ''' CLS_Excel.ExportAndOpenExcelFile and reports any failure with the export message.
    ''' </summary>
    Private Sub ExportToExcelBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles ActualizarVistaRegistroBarButtonItem.ItemClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Me.SetProgramMessage(My.Resources.uiFunctions.PreparingExcel)
                CLS_Excel.ExportAndOpenExcelFile(Me.SubConjuntosIntegradorGridControl)
            Catch exc As Exception
                MessageBox.Show(String.Format(yFunctions.MensajeExportarExcel, exc.Message))
            Finally
                Me.SetProgramMessage(String.Empty)
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub SubConjuntosIntegradorGridControl_DoubleClick(sender As Object, e As EventArgs) Handles SubConjuntosIntegradorGridControl.DoubleClick
        ' PerformClick sends the double-click through the edit handler, so it gets the same
        ' bEnableEvents guard, row checks and error reporting.
        Me.ModificarRegistroBarButtonItem.PerformClick()
    End Sub

    Private Sub ActualizarVistaButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BtnVerDashboards.ItemClick
        ' Only reopens the find panel; the data is not reloaded.
        Me.SubConjuntosIntegradorView.ShowFindPanel()
    End Sub
#End Region

#Region "Metodos"
    ''' <summary>
    ''' This method does not touch bEnableEvents or the cursor; its callers manage them. It catches
    ''' its own errors, so a FindBy failure is reported here with the CargarGridLista message and
    ''' never reaches the caller's Catch.
    ''' </summary>
    Private Sub llenarGrid()
        Try
            If Me.SubConjuntosIntegradorInfo Is Nothing Then
                ' The status text is set only when a new empty filter is created. Every caller
                ' clears it in its Finally block.
                Me.SetProgramMessage("Extrayendo conjuntos de la base de datos")
                Me.SubConjuntosIntegradorInfo = New CLS_SubConjuntosIntegradorInfo
            End If

            Dim BalObj As New CLS_SubConjuntosIntegradorBAL
            ' The FindBy result replaces the whole DataSource. Row objects obtained before this
            ' call are no longer bound to the grid afterwards.
            Me.SubConjuntosIntegradorGridControl.DataSource = BalObj.FindBy(SubConjuntosIntegradorInfo)
        Catch exc As Exception
            MessageBox.Show(String.Format(yFunctions.CargarGridLista, exc.Message))
        End Try


    End Sub
#End Region
End Class
End Namespace
