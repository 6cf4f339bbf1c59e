' Records and carries out document substitutions in a signing workflow step. Form_Load reads
' EsPasoUno and IdSustitucion to pick a layout, loads the pending rows into dtPendientes and binds
' the grid; CargaDocPorSustituir then fills the form for the row at Index. The substitute handler
' validates, signs the substitute again for each captured signer, then updates or creates a
' CLS_CicloDocSustitutoInfo record through CLS_CicloDocSustitutoBAL. The authorize handler saves a
' request with no substitute, and the cancel handler deletes the record named by ViewId. Index,
' drvCurrent, dtPendientes, DocIdFirmante and blFirmaSustituida are shared between these handlers.
#Region "Imports"

Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraLayout
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports LORVAVEX.MINETRA.CoreFoundation.Generic.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.eBook.BusinessLayerProxy
Imports LORVAVEX.MINETRA.WinForms.eBook
Imports System.Threading
Imports LORVAVEX.MINETRA.CoreFoundation.eBook


#End Region

Partial Public Class xEBD540010
    Inherits eBookGeneralRibbonForm
#Region "Variables"

    Private itmFlujoTrabajo As LayoutControlItem
    ''' <summary>
    ''' Supplies the signer help table for the current step, keyed by the step Id when the form
    ''' loads.
    ''' </summary>
    Private HelpBook As CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_PasosFlujoDeTrabajoBAL
    Private DialogoFirmas As CLS_FIrmaDeDocumento
    ''' <summary>
    ''' Rows still waiting for a substitute, loaded only in the first step when no IdSustitucion was
    ''' given; Index points into it and the navigation buttons are bounded by its row count.
    ''' </summary>
    Private dtPendientes As DataTable
    Private dtCEGPorFirmantes As DataTable
    ''' <summary>
    ''' Position of the current pending row, used both for dtPendientes.Rows(Index) and for
    ''' CargaDocPorSustituir.
    ''' </summary>
    Private Index As Integer
    ''' <summary>
    ''' Current pending row; its Id column selects the substitution record that is updated, and its
    ''' PrevSustituido and DocumentoId feed the one-replacement guard.
    ''' </summary>
    Private drvCurrent As DataRow
    ''' <summary>
    ''' Signature rows replayed on the substitute; each row supplies a Firmante and an Id.
    ''' </summary>
    Private dtCapturandoFirmas As DataTable
    ''' <summary>
    ''' Element 0 receives the focused grid row's IdDocument just before signing; the whole array
    ''' goes to FirmarDocumentoFAKE and element 0 is saved as IdDoctoSustituto.
    ''' </summary>
    Private DocIdFirmante() As Integer
    ''' <summary>
    ''' Element 0 holds IdSustitucion when the form was opened for a specific document, and the
    ''' array is handed to DescartarDocumento after a save.
    ''' </summary>
    Private DocIdFirmanteCancelado() As Integer
    ''' <summary>
    ''' Set to True after each successful save so the first-step guard can refuse a second
    ''' replacement in the same session.
    ''' </summary>
    Private blFirmaSustituida As Boolean
    ''' <summary>
    ''' Key of the substitution record that the cancel handler deletes; cancelling needs both this
    ''' and DocId above zero.
    ''' </summary>
    Private ViewId As Integer
    ''' <summary>
    ''' Nonzero when the form targets one specific document: it changes the title, is saved as
    ''' IdDoctoSustituido, and its rows are removed from the grid.
    ''' </summary>
    Private IdSustitucion As Integer
    ''' <summary>
    ''' Workflow step that supplies Id, BookId and the optional CamposValidacionSustitucion setting
    ''' that switches extra validation on.
    ''' </summary>
    Private oPasoFlujodeTrabajoEBD54010 As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo
    ''' <summary>
    ''' Signer group of the current user; its Id, FiltroId and OrdenJerarquico go into the pending
    ''' query and the saved records.
    ''' </summary>
    Private oGruposFirmanteDocumento As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_GruposFirmantesInfo
    ''' <summary>
    ''' View bound to gcListaDocPorSustituir in both first-step branches.
    ''' </summary>
    Private dvPendienteXFirmar As DataView
#End Region


#Region "Start Up"

    ''' <summary>
    ''' Picks the layout before any data is shown. When EsPasoUno is false only the authorize button
    ''' is offered. In the first step, IdSustitucion = 0 loads the pending list, while a nonzero
    ''' value targets that single document.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, _
                          ByVal e As EventArgs)


        ' Used here only for the pending-list query.
        Dim oCicloDocSustitutoBAL As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_CicloDocSustitutoBAL

        If IdSustitucion > 0 Then
            Me.Text = String.Format(My.Resources.msgSustituirDocumento, IdSustitucion.ToString)
        Else
            Me.Text = My.Resources.msgRegistrarMotivoSustitucion
        End If
        FormNameBarStaticItem.Caption = Me.Name

        ' Loaded ahead of every branch, so the signer help table exists whichever layout follows.
        dtCEGPorFirmantes = HelpBook.GetSimpleHelpTable(oPasoFlujodeTrabajoEBD54010.Id)

        ' Later steps only authorize: the substitute controls stay hidden, the validation panel is
        ' hidden and the window gets a fixed smaller size.
        If Not EsPasoUno Then
            AutorizaSustituciones.Visibility = BarItemVisibility.Always
            lyoInstruccionSustitucion.Visibility = LayoutVisibility.Never
            Me.Size = New Size(583, 360)
            lcValidaDatos.Visibility = LayoutVisibility.Never

        Else
            bbiSustituirDocumento.Visibility = BarItemVisibility.Always
            lyoCicloDocSustituto.Visibility = LayoutVisibility.Always

            If IdSustitucion = 0 Then
                CreateControlsConfig()
                ' The query is filtered by the signer group's FiltroId plus the step's BookId and
                ' Id, and GetFieldsQuery chooses the returned columns.
                dtPendientes = oCicloDocSustitutoBAL.GetPendientesPorSustituir(oGruposFirmanteDocumento.FiltroId, _
                                                                               oPasoFlujodeTrabajoEBD54010.BookId, _
                                                                               oPasoFlujodeTrabajoEBD54010.Id, _
                                                                               GetFieldsQuery)

                ' A Nothing result ends the load with a message and closes the form; Exit Sub
                ' keeps CargaDocPorSustituir from running on an empty list.
                If dtPendientes IsNot Nothing Then
                    Me.lyoDocPorSustituir.Visibility = LayoutVisibility.Always
                    ' The extra-field panel appears only when CamposValidacionSustitucion holds
                    ' non-blank text; the same test later decides whether ValidarCamposAdicionales
                    ' runs.
                    If oPasoFlujodeTrabajoEBD54010 IsNot Nothing AndAlso Not IsDBNull(oPasoFlujodeTrabajoEBD54010.CamposValidacionSustitucion) AndAlso Not String.IsNullOrWhiteSpace(oPasoFlujodeTrabajoEBD54010.CamposValidacionSustitucion) Then
                        Me.lcValidaDatos.Visibility = LayoutVisibility.Always
                    Else
                        Me.lcValidaDatos.Visibility = LayoutVisibility.Never
                    End If
                    ' Navigation and the list grid appear only for two or more rows; with exactly
                    ' one row the instructions layout stays visible.
                    If dtPendientes.Rows.Count > 1 Then
                        showDataNavigationButtons()
                        Me.gViewer.Visible = True
                        Me.lytSustituciones.Visibility = LayoutVisibility.Always
                        Me.lytInstrucciones.Visibility = LayoutVisibility.Never
                    End If
                Else
                    MessageBox.Show(My.Resources.msgNoDocumentosPendientesPorSustituir, _
                    My.Resources.xcptFlujoDeTrabajo, _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Information)
                    Me.Close()
                    Exit Sub
                End If

                ' These four columns are dropped before binding so the grid does not show them;
                ' each Contains check matters because DataColumnCollection.Remove throws when the
                ' column is absent.
                If Not (dtPendienteXFirmar Is Nothing) Then
                    If dtPendienteXFirmar.Count > 0 Then
                        If dvPendienteXFirmar.Table.Columns.Contains("CategoriaId") Then
                            dvPendienteXFirmar.Table.Columns.Remove("CategoriaId")
                        End If
                        If dvPendienteXFirmar.Table.Columns.Contains("Clase") Then
                            dvPendienteXFirmar.Table.Columns.Remove("Clase")
                        End If
                        If dvPendienteXFirmar.Table.Columns.Contains("CategoriaFirmante") Then
                            dvPendienteXFirmar.Table.Columns.Remove("CategoriaFirmante")
                        End If
                        If dvPendienteXFirmar.Table.Columns.Contains("OrdenJerarquico") Then
                            dvPendienteXFirmar.Table.Columns.Remove("OrdenJerarquico")
                        End If
                    End If
                End If

                gcListaDocPorSustituir.DataSource = Me.dvPendienteXFirmar

            Else

                ' Targeted-document branch: no pending list is loaded and the list layout is
                ' hidden.
                CreateControlsConfig()

                Me.lytSustituciones.Visibility = LayoutVisibility.Never

                If Not (oPasoFlujodeTrabajoEBD54010 Is Nothing) Then
                    If Not IsDBNull(oPasoFlujodeTrabajoEBD54010.CamposValidacionSustitucion) AndAlso Not String.IsNullOrWhiteSpace(oPasoFlujodeTrabajoEBD54010.CamposValidacionSustitucion) Then
                        lcValidaDatos.Visibility = LayoutVisibility.Always

                    Else
                        lcValidaDatos.Visibility = LayoutVisibility.Never

                    End If
                Else
                    lcValidaDatos.Visibility = LayoutVisibility.Never

                End If


                ' Remembers the document being replaced so that DescartarDocumento discards it
                ' after the substitute is saved.
                Me.DocIdFirmanteCancelado(0) = IdSustitucion

                If Not (dtPendienteXFirmar Is Nothing) Then
                    If dtPendienteXFirmar.Count > 0 Then
                        If dvPendienteXFirmar.Table.Columns.Contains("CategoriaId") Then
                            dvPendienteXFirmar.Table.Columns.Remove("CategoriaId")
                        End If
                        If dvPendienteXFirmar.Table.Columns.Contains("Clase") Then
                            dvPendienteXFirmar.Table.Columns.Remove("Clase")
                        End If
                        If dvPendienteXFirmar.Table.Columns.Contains("CategoriaFirmante") Then
                            dvPendienteXFirmar.Table.Columns.Remove("CategoriaFirmante")
                        End If
                        If dvPendienteXFirmar.Table.Columns.Contains("OrdenJerarquico") Then
                            dvPendienteXFirmar.Table.Columns.Remove("OrdenJerarquico")
                        End If
                    End If
                End If

                gcListaDocPorSustituir.DataSource = Me.dvPendienteXFirmar

            End If
        End If
        ' Runs on every path except the empty-list exit, filling the form from the row at the
        ' current Index.
        CargaDocPorSustituir(Index)
        txtMotivo.Focus()

    End Sub

#End Region

#Region "Sustituir Documento"

    ''' <summary>
    ''' Replaces the current document. The order is: the one-replacement guards, user confirmation,
    ''' mandatory and optional field checks, an authorization dialog, re-signing the substitute and
    ''' saving the record. Any exception raised along the way is shown by the catch, which also
    ''' closes the wait form.
    ''' </summary>
    Private Sub bbiSustituirDocumento_ItemClick(sender As Object, e As ItemClickEventArgs)

        Try

            ' Only one replacement per document is allowed. In later steps the pending row's
            ' PrevSustituido flag enforces it. In the first step blFirmaSustituida does, and it is
            ' set after a successful replacement in this session; with a pending list it applies
            ' only to rows already marked PrevSustituido. Both guards throw, so the catch
            ' shows the message.
            If Not EsPasoUno AndAlso CBool(drvCurrent(EBD540010_PaneControlDocumentSustituto.PrevSustituido)) Then
                Throw New Exception(String.Format(My.Resources.msgUnSoloDocumentoSustituto, drvCurrent(EBD540010_PaneControlDocumentSustituto.DocumentoId)))
            End If

            If EsPasoUno AndAlso blFirmaSustituida AndAlso (dtPendientes Is Nothing OrElse dtPendientes.Rows.Count = 0 OrElse _
                (Not IsDBNull(dtPendientes.Rows(Index)(EBD540010_PaneControlDocumentSustituto.PrevSustituido)) AndAlso _
                 CBool(dtPendientes.Rows(Index)(EBD540010_PaneControlDocumentSustituto.PrevSustituido)))) Then
                Throw New Exception(String.Format(My.Resources.msgUnSoloDocumentoSustituto, If(IdSustitucion > 0, IdSustitucion, drvCurrent(EBD540010_PaneControlDocumentSustituto.DocumentoId))))
            End If

            ' The user confirms before any validation runs; choosing Cancel leaves everything
            ' unchanged.
            If MessageBox.Show(String.Format(My.Resources.msgConfirmarAdicionarSustituto, Me.lblDocumentoSustituir.Text, Me.GridView1.GetFocusedRowCellValue(EBD540010_PaneControlDocumentSustituto.IdDocument), vbCrLf), _
                                My.Resources.xcptFlujoDeTrabajo, _
                                MessageBoxButtons.OKCancel, _
                                MessageBoxIcon.Question) = Windows.Forms.DialogResult.Cancel Then Exit Sub

            Dim oCicloDocSustitutoBAL As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_CicloDocSustitutoBAL
            Dim oCicloDocSustitutoInfo As New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDocSustitutoInfo
            ' Mandatory fields are checked first, and anything it throws goes to the catch.
            ValidaCamposObligatorios()

            ' With extra validation fields configured, ValidarCamposAdicionales runs for the
            ' current Index; otherwise the user must answer Yes to the notification prompt before
            ' continuing.
            If Not (Me.oPasoFlujodeTrabajoEBD54010 Is Nothing) AndAlso Not (IsDBNull(Me.oPasoFlujodeTrabajoEBD54010.CamposValidacionSustitucion)) AndAlso Not (String.IsNullOrWhiteSpace(Me.oPasoFlujodeTrabajoEBD54010.CamposValidacionSustitucion)) Then
                ValidarCamposAdicionales(Index)

            Else
                If MessageBox.Show(String.Format(My.Resources.msgConfirmarNotificacionSustituto, vbCrLf), _
                                        My.Resources.xcptFlujoDeTrabajo, _
                                        MessageBoxButtons.YesNo, _
                                        MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If

            ' lanzo una excepcion de si no es valida
            ValidateFieldsSustitucion()

            ' Nothing is signed or saved unless this dialog returns OK.
            Dim oViewDefferDocument As New DORVOVIK.Forms.xPWC310010()
            Dim Iniciales As String

            If oViewDefferDocument.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Iniciales = oViewDefferDocument.Usuario.Iniciales

                ' The substitute is whichever grid row has focus at this moment, not necessarily
                ' the row at Index.
                DocIdFirmante(0) = CType(Me.GridView1.GetFocusedRowCellValue(EBD540010_PaneControlDocumentSustituto.IdDocument), Integer)

                ' When CargaFirmasDelDocumento returns True, the existing record is updated after
                ' re-signing; otherwise a new record is built, but only if
                ' ValidateFieldsAutorizaSustitucion passes.
                If CargaFirmasDelDocumento() Then
                    If Not SplashScreenManager1.IsSplashFormVisible Then
                        SplashScreenManager1.ShowWaitForm()
                        SplashScreenManager1.SetWaitFormCaption(My.Resources.msgSustituyendoDocumentos)
                    End If

                    ' One signing call per captured row, with the signer resolved through
                    ' ObtenUsuario and a 3000 ms pause after each; three signers mean about nine
                    ' seconds behind the wait form.
                    For Each item As DataRow In dtCapturandoFirmas.Rows

                        DialogoFirmas.FirmarDocumentoFAKE(oPasoFlujodeTrabajoEBD54010, _
                                                          DocIdFirmante, _
                                                          0, _
                                                          ObtenUsuario(item(EBD540010_PaneControlFirmantesCegHelper.Firmante)), _
                                                          CInt(item(EBD540020_PaneFrmFirmantes.Id)))

                        Thread.Sleep(3000)

                    Next

                    ' The record already stored for drvCurrent is loaded and completed rather than
                    ' created anew, so its requester fields are kept.
                    oCicloDocSustitutoInfo = oCicloDocSustitutoBAL.GetEntityObject(CInt(drvCurrent("Id")))
                    oCicloDocSustitutoInfo.GrupoFirmanteIdSustituyo = oGruposFirmanteDocumento.Id
                    oCicloDocSustitutoInfo.InicialesSustituyo = LORVAVEX.EVRERA.GLOBAL.gUsuario.Iniciales
                    oCicloDocSustitutoInfo.IdDoctoSustituto = DocIdFirmante(0)
                    oCicloDocSustitutoInfo.FechaSustitucion = Now
                    oCicloDocSustitutoInfo.Sustituido = 1


                    oCicloDocSustitutoBAL.Save(oCicloDocSustitutoInfo)

                    blFirmaSustituida = True

                    ' The original document is discarded only when the stored record asks for it
                    ' through a nonzero DescartaDoctoSustituido.
                    If Not oCicloDocSustitutoInfo.DescartaDoctoSustituido = 0 Then
                        DialogoFirmas.DescartarDocumento(DocIdFirmanteCancelado, oPasoFlujodeTrabajoEBD54010.BookId)
                    End If

                    ' Marks the pending row so the guard at the top of this handler refuses a
                    ' second replacement for it.
                    If Not dtPendientes Is Nothing AndAlso dtPendientes.Rows.Count > 0 Then
                        dtPendientes.Rows(Index)(EBD540010_PaneControlDocumentSustituto.PrevSustituido) = 1
                    End If

                    ' Removes the focused row from the grid, so the same substitute cannot be
                    ' picked again.
                    GridView1.DeleteSelectedRows()

                    Me.lblEstadoSustitucion.Text = My.Resources.msgDocumentoSustituido

                Else
                    ' Builds a full record from scratch, with the current user as both requester
                    ' and replacer; DescartaDoctoSustituido is forced to 1, so the discard below
                    ' always runs on this path.
                    If ValidateFieldsAutorizaSustitucion() Then
                        If Not SplashScreenManager1.IsSplashFormVisible Then
                            SplashScreenManager1.ShowWaitForm()
                            SplashScreenManager1.SetWaitFormCaption(My.Resources.msgSustituyendoDocumentos)
                        End If

                        Threading.Thread.Sleep(3000)

                        oCicloDocSustitutoInfo.BookId = oPasoFlujodeTrabajoEBD54010.BookId
                        oCicloDocSustitutoInfo.IdCiclo = oPasoFlujodeTrabajoEBD54010.Id
                        oCicloDocSustitutoInfo.GrupoFirmanteIdSolicitud = oGruposFirmanteDocumento.Id
                        oCicloDocSustitutoInfo.InicialesSolicitante = LORVAVEX.EVRERA.GLOBAL.gUsuario.Iniciales
                        oCicloDocSustitutoInfo.IdDoctoSustituido = IdSustitucion
                        oCicloDocSustitutoInfo.MotivoSustitucion = Me.txtMotivo.Text
                        oCicloDocSustitutoInfo.OrdenPasoOrigenSustitucion = oGruposFirmanteDocumento.OrdenJerarquico
                        oCicloDocSustitutoInfo.GrupoFirmanteIdSustituyo = oGruposFirmanteDocumento.Id
                        oCicloDocSustitutoInfo.InicialesSustituyo = LORVAVEX.EVRERA.GLOBAL.gUsuario.Iniciales
                        oCicloDocSustitutoInfo.IdDoctoSustituto = DocIdFirmante(0)
                        oCicloDocSustitutoInfo.FechaSustitucion = Now
                        oCicloDocSustitutoInfo.Sustituido = 1
                        oCicloDocSustitutoInfo.DescartaDoctoSustituido = 1

                        oCicloDocSustitutoBAL.Save(oCicloDocSustitutoInfo)
                        blFirmaSustituida = True

                        If Not oCicloDocSustitutoInfo.DescartaDoctoSustituido = 0 Then
                            DialogoFirmas.DescartarDocumento(DocIdFirmanteCancelado, oPasoFlujodeTrabajoEBD54010.BookId)
                        End If

                        GridView1.DeleteSelectedRows()

                        Me.lblEstadoSustitucion.Text = My.Resources.msgDocumentoSustituido

                    End If

                End If

                ' Success path close; failures close the wait form in the catch instead.
                If (SplashScreenManager1.IsSplashFormVisible) Then SplashScreenManager1.CloseWaitForm()

            End If


        Catch ex As Exception
            If (SplashScreenManager1.IsSplashFormVisible) Then SplashScreenManager1.CloseWaitForm()
            MessageBox.Show(ex.Message)

        End Try

    End Sub

#End Region

#Region "Autorisa Sustituciones "

    ''' <summary>
    ''' Saves a substitution request without a substitute (Sustituido = 0, IdDoctoSustituto = 0) and
    ''' closes the form. The authorization dialog must return OK and
    ''' ValidateFieldsAutorizaSustitucion must pass, otherwise the form stays open and nothing is
    ''' saved.
    ''' </summary>
    Private Sub AutorizaSustituciones_ItemClick(sender As Object, e As ItemClickEventArgs)

        Try
            Dim oViewDefferDocument As New DORVOVIK.Forms.xPWC310010()
            Dim Iniciales As String

            If oViewDefferDocument.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Iniciales = oViewDefferDocument.Usuario.Iniciales
                If ValidateFieldsAutorizaSustitucion() Then

                    Dim oCicloDocSustitutoBAL As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_CicloDocSustitutoBAL
                    Dim oCicloDocSustitutoInfo As New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDocSustitutoInfo

                    oCicloDocSustitutoInfo.BookId = oPasoFlujodeTrabajoEBD54010.BookId
                    oCicloDocSustitutoInfo.IdCiclo = oPasoFlujodeTrabajoEBD54010.Id
                    oCicloDocSustitutoInfo.GrupoFirmanteIdSolicitud = oGruposFirmanteDocumento.Id
                    oCicloDocSustitutoInfo.InicialesSolicitante = LORVAVEX.EVRERA.GLOBAL.gUsuario.Iniciales
                    oCicloDocSustitutoInfo.IdDoctoSustituido = IdSustitucion
                    oCicloDocSustitutoInfo.MotivoSustitucion = Me.txtMotivo.Text
                    oCicloDocSustitutoInfo.OrdenPasoOrigenSustitucion = oGruposFirmanteDocumento.OrdenJerarquico
                    ' The replacer fields stay empty until a later first-step substitution fills
                    ' them in.
                    oCicloDocSustitutoInfo.GrupoFirmanteIdSustituyo = 0
                    oCicloDocSustitutoInfo.InicialesSustituyo = Nothing
                    oCicloDocSustitutoInfo.IdDoctoSustituto = 0
                    oCicloDocSustitutoInfo.DescartaDoctoSustituido = 1
                    oCicloDocSustitutoInfo.Sustituido = 0

                    oCicloDocSustitutoBAL.Save(oCicloDocSustitutoInfo)

                    MessageBox.Show(My.Resources.msgSustituirDevueltoSolicitante, _
                                    My.Resources.xcptFlujoDeTrabajo, _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Information)

                    Me.Close()


                End If
            End If

        Catch ex As Exception
            ' Errors here are wrapped in the msgErrorNoControlado text, unlike the plain message
            ' shown by the substitute handler.
            MessageBox.Show(String.Format(My.Resources.msgErrorNoControlado, ex.Message))
        End Try
    End Sub

#End Region

#Region "Navegador de Documentos a Sustituir"

    ''' <summary>
    ''' Each navigation button reloads only when Index would change. With five rows and Index 4,
    ''' Next and Last do nothing while Previous loads row 3. The buttons are shown only when
    ''' dtPendientes has more than one row.
    ''' </summary>
    Private Sub btnFirstDocument_ItemClick(sender As Object, e As System.EventArgs)
        If Index > 0 Then CargaDocPorSustituir(0)
    End Sub

    Private Sub btnPreviousDocument_ItemClick(sender As Object, e As System.EventArgs)

        If Index > 0 Then CargaDocPorSustituir(Index - 1)
    End Sub

    Private Sub btnNextDocument_ItemClick(sender As Object, e As System.EventArgs)

        ' Reads dtPendientes.Rows.Count, so it relies on the pending list having been loaded.
        If Index < dtPendientes.Rows.Count - 1 Then CargaDocPorSustituir(Index + 1)

    End Sub

    Private Sub btnLastDocument_ItemClick(sender As Object, e As System.EventArgs)

        If Index < dtPendientes.Rows.Count - 1 Then CargaDocPorSustituir(dtPendientes.Rows.Count - 1)

    End Sub

#End Region

#Region "Mark to Remove"

    ''' <summary>
    ''' Fires for each painted row. When a row's IdDocument matches IdSustitucion, the removal is
    ''' posted with BeginInvoke so the grid is not changed from inside its own style event.
    ''' </summary>
    Private Sub gvListaDocPorSustituir_RowStyle(sender As Object, e As RowStyleEventArgs)

        With CType(sender, GridView)
            If e.RowHandle >= 0 Then
                If GridView1.GetRowCellValue(e.RowHandle, EBD540010_PaneControlDocumentSustituto.IdDocument) = IdSustitucion Then
                    Me.BeginInvoke(New MethodInvoker(AddressOf QuitaDocumentoSustituido))
                End If
            End If

        End With

    End Sub

    ''' <summary>
    ''' Walks the rows from last to first so a deletion does not shift the positions still to be
    ''' checked; with matches at 1 and 2, row 2 goes first and row 1 keeps its position.
    ''' </summary>
    Private Sub QuitaDocumentoSustituido()
        For i As Integer = GridView1.DataRowCount - 1 To 0 Step -1
            If GridView1.GetRowCellValue(i, EBD540010_PaneControlDocumentSustituto.IdDocument) = IdSustitucion Then
                GridView1.DeleteRow(i)
            End If
        Next
    End Sub

#End Region

#Region "Zoom"
    Private Sub bttZoom_Click(sender As Object, e As ButtonPressedEventArgs)
        CambiaControlDocumento(pdcVisor, 0)
    End Sub
#End Region

#Region "Cancelar Sustitucion"

    ''' <summary>
    ''' Deletes the substitution record named by ViewId after confirmation and closes the form.
    ''' Nothing happens unless both ViewId and DocId are positive, and DocId is the number shown in
    ''' both messages.
    ''' </summary>
    Private Sub bbiCancelarSustitucion_ItemClick(sender As Object, e As ItemClickEventArgs)

        Try
            Dim oCicloDocSustitutoBAL As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_CicloDocSustitutoBAL
            If Me.ViewId > 0 And Me.DocId > 0 Then

                If MessageBox.Show(String.Format(My.Resources.msgConfirmCancelarSustitucion, Me.DocId), _
                              My.Resources.xcptFlujoDeTrabajo, _
                              MessageBoxButtons.OKCancel, _
                              MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then

                    ' The record is removed by ViewId alone; DocId is used only for the messages.
                    oCicloDocSustitutoBAL.Delete(Me.ViewId)

                    MessageBox.Show(String.Format(My.Resources.msgDocumentoSustituidoCancelado, Me.DocId), _
                                My.Resources.xcptFlujoDeTrabajo, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Information)
                    Me.Close()
                End If

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

#End Region

End Class
