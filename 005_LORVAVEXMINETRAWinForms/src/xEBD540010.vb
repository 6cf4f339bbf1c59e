' Adds substitution-review logic to a ribbon form: it loads a document pending replacement into
' the form's controls, checks that the authorizer, document and reason fields are filled in, and
' loads the signatures of the target document. CargaDocPorSustituir sets MvosDocDestino(0), and
' CargaFirmasDelDocumento falls back to that value when DocId is 0, so loading a row first lets
' the signature lookup use the replaced document's id. The properties wrap fields that these
' methods also read directly. Setting DocId, CicloDeFirmas, GF and EsPendSustitucion before
' calling CargaDocPorSustituir decides which branch it takes. Validation comes in two styles over
' the same four fields: one shows a message and returns False, the other throws with the same
' resource text.
Imports System.Data.SqlClient
Imports DevExpress.Spreadsheet
Imports DevExpress.Spreadsheet.Export
Imports DevExpress.Spreadsheet.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.COMMON.Enums
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports DevExpress.Spreadsheet.Localization
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.Common
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.EVRERA.Classes.DocProps
Imports LORVAVEX.MINETRA.WinForms.eBook
Imports WS.Presentacion
Imports Microsoft.Office.Interop
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.XtraSpreadsheet.Forms
Imports DevExpress.Spreadsheet.Drawings
Partial Public Class xEBD540010
    Inherits eBookGeneralRibbonForm

    Friend WithEvents btnAutorizaSustitucion As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lcItemBtnAutoriza As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem35 As DevExpress.XtraLayout.SimpleSeparator
    Friend WithEvents SplashScreenManager2 As DevExpress.XtraSplashScreen.SplashScreenManager
    ''' <summary>
    ''' Receives the same document id as txtDocId in every branch of CargaDocPorSustituir.
    ''' </summary>
    Friend WithEvents btEditTxtDR As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents lcItemTxtDR As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lcDrRouting As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents lcGpoMaestra As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem

    'NUEVAS PROPIEDADES

#Region "Propiedades"

    ''' <summary>
    ''' Read directly by CargaDocPorSustituir and CargaFirmasDelDocumento. A value of 0 makes the
    ''' signature lookup use MvosDocDestino(0) instead.
    ''' </summary>
    Public Property DocId As Int32
        Get
            Return _iDocID
        End Get
        Set(value As Int32)
            _iDocID = value
        End Set
    End Property

    ''' <summary>
    ''' Supplies BookId to the substitution and mandatory-field lookups and Id to the signature
    ''' lookup. If it is Nothing, ValidaCamposObligatorios throws and CargaFirmasDelDocumento
    ''' returns False.
    ''' </summary>
    Public Property CicloDeFirmas As CLS_CicloDeFirmasInfo
        Get
            Return _ciclodeFirmas
        End Get
        Set(value As CLS_CicloDeFirmasInfo)
            _ciclodeFirmas = value
        End Set
    End Property

    ''' <summary>
    ''' Its OrdenJerarquico picks the authorizer's name from Table_GF when no substitution row is
    ''' loaded.
    ''' </summary>
    Public Property GF As CLS_GruposFirmantesInfo
        Get
            Return _GF
        End Get
        Set(value As CLS_GruposFirmantesInfo)
            _GF = value
        End Set
    End Property

    Public Property dtPendienteXFirmar As DataView
        Get
            Return _dtPxF
        End Get
        Set(value As DataView)
            _dtPxF = value
        End Set
    End Property

    Public Property EsPasoUno As Boolean
        Get
            Return _esPasoUno
        End Get
        Set(value As Boolean)
            _esPasoUno = value
        End Set
    End Property

    ''' <summary>
    ''' When True and no substitution row exists at the given index, CargaDocPorSustituir reads the
    ''' stored substitution record instead of starting a new one from the current user.
    ''' </summary>
    Public Property EsPendSustitucion As Boolean
        Get
            Return _esPendSust
        End Get
        Set(value As Boolean)
            _esPendSust = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' muestra los botones para la navegacion entre documentos firmantes
    ''' </summary>
    Public Sub showDataNavigationButtons()
        ' Shows the record-navigation, authorize, user and document-id items. The labels below are
        ' made unfocusable so tabbing skips them.
        itemMvoFirstRecord.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        itemMvoPrevRecord.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        lcItemBtnAutoriza.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        itemMvoNextRecord.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        lcItemUserInitial.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        lcItemUserName.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        itemDocumentId.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

        lblUserInitials.AllowFocus = False
        txtCamposValid.AllowFocus = False
        lcSolicitante.AllowFocus = False
        lblRowsCount.AllowFocus = False
    End Sub
#Region "Documentos por sustituir"
    ''' <summary>
    ''' Checks initials, name, document id and reason in that order and shows a message only for the
    ''' first blank field. Any unexpected error also returns False without a message.
    ''' </summary>
    Public Function ValidateFieldsAutorizaSustitucion() As Boolean
        Try
            If String.IsNullOrWhiteSpace(txtUserInitials.Text) Then

                MessageBox.Show(My.Resources.Global.ErrorAutorizanteVacio)

                Return False
            End If

            If String.IsNullOrWhiteSpace(txtUserName.Text) Then

                MessageBox.Show(My.Resources.Global.ErrorNombreAutorizanteVacio)

                Return False
            End If

            If String.IsNullOrWhiteSpace(txtDocId.Text) Then

                MessageBox.Show(My.Resources.Global.ErrorIdDoctoVacio)

                Return False
            End If

            If String.IsNullOrWhiteSpace(txtMvoSolicitante.Text) Then

                MessageBox.Show(My.Resources.Global.ErrorMvoDoctoSustitutoVacio)

                Return False
            End If

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same checks and order as ValidateFieldsAutorizaSustitucion, but the first blank field raises
    ''' an exception whose message is the resource text. Callers must catch it instead of testing a
    ''' result.
    ''' </summary>
    Public Sub ValidateFieldsSustitucion()
        Try
            If String.IsNullOrWhiteSpace(txtUserInitials.Text) Then
                Throw New Exception(My.Resources.Global.ErrorAutorizanteVacio)
            End If
            If String.IsNullOrWhiteSpace(txtUserName.Text) Then
                Throw New Exception(My.Resources.Global.ErrorNombreAutorizanteVacio)
            End If
            If String.IsNullOrWhiteSpace(txtDocId.Text) Then
                Throw New Exception(My.Resources.Global.ErrorIdDoctoVacio)
            End If
            If String.IsNullOrWhiteSpace(txtMvoSolicitante.Text) Then
                Throw New Exception(My.Resources.Global.ErrorMvoDoctoSustitutoVacio)
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the substitution controls from one of three sources: the row at Indice, the stored
    ''' substitution record for DocId, or a new request built from the current user and DocId.
    ''' </summary>
    Public Sub CargaDocPorSustituir(Indice As Integer)
        Try
            ' Table_DocPorSustituir being Nothing yields a Nothing row and takes the first branch.
            ' An index outside the table raises an error that is passed on to the caller.
            row_docPorSustituir = Table_DocPorSustituir?.Rows(Indice)
            If row_docPorSustituir Is Nothing Then
                ' Stored-record path. If no record exists for DocId, the controls are left as they
                ' were, but the name lookup below still runs.
                If (EsPendSustitucion = True) Then
                    Dim objBL = New CLS_CicloDocSustitutoBAL
                    Dim objEntity As CLS_CicloDocSustitutoInfo = objBL.GetEntityObjectByIdDocto(_iDocID)
                    If (objEntity IsNot Nothing) Then
                        Dim doctoSustituto As CLS_CicloDocSustitutoInfo
                        doctoSustituto = objEntity
                        Me.txtUserInitials.Text = doctoSustituto.InicialesSolicitante
                        Me.txtDocId.Text = doctoSustituto.IdDoctoSustituido
                        Me.btEditTxtDR.Text = doctoSustituto.IdDoctoSustituido
                        Me.txtMvoSolicitante.Text = doctoSustituto.MotivoSustitucion
                        txtMvoSolicitante.ReadOnly = True
                        ' Kept so later steps can refer to the stored substitution record.
                        idCicloDocSustituido = doctoSustituto.Id
                        doctoSustituto = Nothing
                        ' Swaps the ribbon buttons: buttonEdit1 is hidden and the restore button
                        ' is shown.
                        Me.buttonEdit1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                        btnRestore.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                    End If
                Else
                    ' New-request path: the current user requests replacement of this same
                    ' document.
                    Me.txtUserInitials.Text = gUsuario.Iniciales
                    Me.txtDocId.Text = _iDocID.ToString
                    Me.btEditTxtDR.Text = _iDocID.ToString

                    ' Existing row data is loaded only when the cycle defines substitution
                    ' validation fields. Otherwise only initials and id are set.
                    If _ciclodeFirmas IsNot Nothing AndAlso Not IsDBNull(_ciclodeFirmas.CamposValidacionSustitucion) AndAlso Not String.IsNullOrWhiteSpace(_ciclodeFirmas.CamposValidacionSustitucion) Then
                        Dim objBL As New CLS_CicloDocSustitutoBAL
                        row_docPorSustituir = objBL.GetRowDocPorSustituir(_iDocID, _ciclodeFirmas.BookId, Me.GetFieldsQuery)
                        Me.LoadDataOnControls()
                    End If
                End If
                ' Takes the first signer-group row whose Orden matches. If none match, drl(0)
                ' raises an error that is passed on to the caller.
                Dim drl As DataRow() = Table_GF.Select(String.Format("Orden = '{0}'", GF.OrdenJerarquico))
                Me.txtUserName.Text = drl(0)("Nombre")
                Me.txtUserName.Tag = drl(0)("IdUsuario")
            Else
                ' Table-row path: every control comes from the row, including the authorizer
                ' resolved through the row's own OrdenJerarquico.
                Me.txtUserInitials.Text = row_docPorSustituir("Ultimo_Inic")
                Me.txtDocId.Text = row_docPorSustituir("IdDoctoSustituido")
                Me.btEditTxtDR.Text = row_docPorSustituir("IdDoctoSustituido")
                Me.edtCampoValidacion.EditValue = row_docPorSustituir("CampoValidacion")
                Dim drxGF As DataRow() = Table_GF.Select(String.Format("Orden = '{0}'", row_docPorSustituir("OrdenJerarquico")))
                Me.txtUserName.Text = drxGF(0)("Nombre")
                Me.txtUserName.Tag = drxGF(0)("IdUsuario")
                Me.txtMvoSolicitante.Text = row_docPorSustituir("MotivoSust")
                Me.LoadDataOnControls()
                ' The rejection notice appears only when EsRechazado is true. Otherwise the label
                ' is cleared so a message from an earlier row does not stay visible.
                Dim verMsg As String = If(CBool(row_docPorSustituir("EsRechazado")), Global.LORVAVEX.MINETRA.WinForms.My.Resources.Global.eb_SustRechazada, String.Empty)
                Me.lblMsgSus.Text = verMsg
                mCambiaDoc = row_docPorSustituir("EsRechazado")
                mIndiceActual = Indice
                ' Shows a one-based position. For example, Indice 0 in a table of 3 rows gives 1
                ' and 3.
                Me.lblBookTitle.Text = String.Format(Global.LORVAVEX.MINETRA.WinForms.My.Resources.Global.SustRevView, (Indice + 1), Table_DocPorSustituir.Rows.Count)
                Me.txtMvoSolicitante.ReadOnly = True
                ' Stored so CargaFirmasDelDocumento can find signatures when DocId is 0.
                MvosDocDestino(0) = row_docPorSustituir("IdDoctoSustituido")
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Replaces FirmaDeDoc with a new instance on each call. Returns True only when the signature
    ''' table for the cycle and document exists and has at least one row. A Nothing cycle or any
    ''' other error returns False.
    ''' </summary>
    Public Function CargaFirmasDelDocumento() As Boolean
        Try
            Me.FirmaDeDoc = New CLS_FIrmaDeDocumento()
            table_firmasDelDestino = Me.FirmaDeDoc.GetFirmas3(CicloDeFirmas.Id, If(_iDocID = 0, MvosDocDestino(0), _iDocID))
            If Not table_firmasDelDestino Is Nothing Then
                If Me.table_firmasDelDestino.Rows.Count > 0 Then
                    Return True
                End If
            End If
            Return False
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the user for the given initials, or Nothing when none is found or the lookup fails,
    ''' so callers only need to test for Nothing.
    ''' </summary>
    Public Function ObtenUsuario(Iniciales As String) As CLS_USUARIO
        Try
            Dim mUsr As New CLS_USUARIO
            mUsr = CLS_USUARIO.GetUsuaurioByIniciales_(Iniciales)
            If Not mUsr Is Nothing Then
                Return mUsr
            Else
                Return Nothing
            End If
        Catch
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Resolves the mandatory fields through book, template and field list, then checks them on the
    ''' focused grid row. Returns False when there are no mandatory fields or no focused row. It
    ''' stops at the first field holding DBNull.
    ''' </summary>
    Public Function ValidaCamposObligatorios() As Boolean
        Dim valor, mNomCampo As String
        valor = String.Empty
        mNomCampo = String.Empty
        Try
            Dim exist As Boolean = False
            Dim objBook As New CLS_Book
            Dim rowBook = objBook.GetBook(Me.CicloDeFirmas.BookId)
            Dim objTemplate As New CLS_Template(rowBook.TemplateId)


            Dim mTamplateFieldMdt As CLS_Template_Field_Collection
            mTamplateFieldMdt = CLS_Template_Field_Collection.getMadatoryFields(CLS_Template_Field_Collection.getTemplateFields(objTemplate.Id))
            ' Grid rows are expected to be DataRowView. Any other type fails the cast and lands in
            ' the Catch below.
            Dim currRow As DataRowView = DirectCast(Me.xEBD540010_Grid1View1BandedGridView1.GetFocusedRow(), DataRowView)
            If (mTamplateFieldMdt IsNot Nothing AndAlso mTamplateFieldMdt.Count > 0) AndAlso currRow IsNot Nothing Then
                ' Kept for the error message, so a failure can name both the field and this row's
                ' Ultimo_Mvo value.
                valor = currRow("Ultimo_Mvo")
                For Each templateField As CLS_Template_Fields In mTamplateFieldMdt
                    mNomCampo = templateField.FieldName
                    If Not IsDBNull(currRow(templateField.FieldName)) Then
                        exist = True
                    Else
                        exist = False
                        Throw New Exception(My.Resources.Global.ErrorCamposRemplazosVacio)
                    End If
                Next
            End If

            If exist = True Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception

            ' Every failure, including a book or template load error, becomes this message.
            ' Example: with mandatory fields A and B and only B null, it names B and the row's
            ' Ultimo_Mvo. If the error happens before the loop, the field name is empty.
            Throw New Exception(String.Format(My.Resources.Global.ErrorFieldMvo, mNomCampo, valor))
        End Try
    End Function
#Region "Transfer to Excel"
    ''' <summary>
    ''' Has no checks and returns True. The Catch only forwards the message of an unexpected error.
    ''' </summary>
    Public Function ValidarImpBeneTipo() As Boolean
        Try
            Dim mOk As Boolean = True

            Return mOk
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function
#End Region


    ''' <summary>
    ''' Set by CargaFirmasDelDocumento and kept afterwards, so it holds the signature object from
    ''' the latest load.
    ''' </summary>
    Friend WithEvents FirmaDeDoc As CLS_FIrmaDeDocumento
End Class
