' Batch-signs documents on a ribbon form: InitDataTable builds the grid's columns from template
' PDF-property fields, SaveLote stores the grid's documents as a signing batch, and the public
' FirmarDocumento signs or cancels a list of document ids. Signing first asks the user to
' authenticate, then loads the cycle's signer groups. For each document it picks the group that
' should sign next and passes it to the private FirmarDocumento, which saves the signature,
' updates the signature history and writes a log entry. Per-document outcomes go through
' AddMessage into MensajesDataTable, which VerifyRow reads, so InitDataTable must run first to
' give that table its DocumentId and Mensaje columns.
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Columns
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.DORVOVIK.Forms

Partial Public Class xEBD440010
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'Cancelar comunicando el motivo que origina la cancelación:
    Private m_bbtnCicloCancelar As DevExpress.XtraBars.BarButtonItem

    ''' <summary>
    ''' Per-document result messages keyed by DocumentId; any row here for a document makes
    ''' VerifyRow reject it.
    ''' </summary>
    Private m_MensajesDataTable As DataTable
    ''' <summary>
    ''' Result of the last SaveLote call: True only after LoteBAL.Save returned without an
    ''' exception.
    ''' </summary>
    Private m_Guardado As Boolean
    ''' <summary>
    ''' Whether the user confirmed the identity dialog in the last public FirmarDocumento call;
    ''' False means nothing was signed.
    ''' </summary>
    Private m_Firmado As Boolean
    ''' <summary>
    ''' Read by SaveLote for the batch's cycle id and to choose between the workflow step and the
    ''' hierarchical order.
    ''' </summary>
    Private m_CicloDeFirmasInfo As CLS_CicloDeFirmasInfo
    Private m_GruposFirmantesInfo As CLS_GruposFirmantesInfo
    Private m_MatriculaInfo As CLS_MatriculaInfo
    Private m_DocIds() As Integer
    ''' <summary>
    ''' When above zero, hierarchical and workflow cycles only consider group rows whose
    ''' GrupoFirmanteId matches, and log texts get " del grupo N" appended.
    ''' </summary>
    Public m_GrupoFirmanteId As Integer
    Private m_ColumnasVisibles As DevExpress.XtraGrid.Columns.GridColumnVisibleCollection

    Public Property MatriculaInfo As CLS_MatriculaInfo
        Set(value As CLS_MatriculaInfo)
            Me.m_MatriculaInfo = value
        End Set
        Get
            Return Me.m_MatriculaInfo
        End Get
    End Property

    Public Property DocIds As Integer()
        Set(value As Integer())
            Me.m_DocIds = value
        End Set
        Get
            Return Me.m_DocIds
        End Get
    End Property

    Public Property GrupoFirmanteId As Integer
        Set(value As Integer)
            Me.m_GrupoFirmanteId = value
        End Set
        Get
            Return Me.m_GrupoFirmanteId
        End Get
    End Property

    ''' <summary>
    ''' Exposes the visible-column collection held in m_ColumnasVisibles.
    ''' </summary>
    Public Property m_ColGrid() As GridColumnVisibleCollection
        Set(ByVal value As GridColumnVisibleCollection)
            Me.m_ColumnasVisibles = value
        End Set
        Get
            Return Me.m_ColumnasVisibles
        End Get
    End Property

    ''' <summary>
    ''' VerifyRows - Verifica que el renglón sea válido
    ''' </summary>
    ''' <param name="IdDocument"></param>
    ''' <returns></returns>
    Public Function VerifyRow(ByVal IdDocument As Integer) As Boolean

        ' With messages present, a document is valid only if none of them carries its id: a
        ' message row for DocumentId 7 makes VerifyRow(7) False, while VerifyRow(8) is True.
        If Me.MensajesDataTable.Rows.Count > 0 Then
            If (Me.MensajesDataTable.Select("DocumentId = " & IdDocument).Length) = 0 Then
                VerifyRow = True
            Else
                VerifyRow = False
            End If
        ElseIf IdDocument > 0 Then
            ' With no messages, any positive id is valid; zero or a negative id leaves the
            ' function's default result, False.
            VerifyRow = True
        End If

    End Function

    ''' <summary>
    ''' InitDataTable - Inicializa los campos de template que se deban de mostrar en el grid
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub InitDataTable()

        Dim dt_renglon As New DataTable
        Dim str_dataType As String = String.Empty

        '*******************************************************************************
        'Se busca aquellos campos ligados a template que se desean mostrar en el grid
        '*******************************************************************************
        Dim detColl_template_fields As CLS_Template_Field_Collection = CargaCampos()

        ' The key column is looked up on m_GridViewCampos under three possible names; if none
        ' exists, the table stays without columns but is still bound below.
        Dim var_column As GridColumn = Me.m_GridViewCampos.Columns.ColumnByFieldName("DocumentId")
        If var_column Is Nothing Then var_column = Me.m_GridViewCampos.Columns.ColumnByFieldName("IdDocumento")
        If var_column Is Nothing Then var_column = Me.m_GridViewCampos.Columns.ColumnByFieldName("Id")

        If var_column IsNot Nothing Then

            If detColl_template_fields IsNot Nothing Then
                dt_renglon.Columns.Add("DocumentId")

                For Each DET_Template_Field As CLS_Template_Fields In detColl_template_fields
                    ' Only fields of the PDF-property section become grid columns; other sections
                    ' are skipped.
                    If CStr(DET_Template_Field.SectionType) = eSectionType.PropiedadDePDF Then
                        ' A field type outside these four cases keeps the type name chosen for the
                        ' previous field.
                        Select Case DET_Template_Field.FieldType
                            Case eFieldType.Texto, eFieldType.Codigo
                                str_dataType = "System.String"
                            Case eFieldType.Numero
                                str_dataType = "System.Int32"
                            Case eFieldType.FechaFull
                                str_dataType = "System.DateTime"
                            Case eFieldType.Moneda
                                str_dataType = "System.Decimal"
                        End Select
                        ' Columns are named by the field Description, so two fields sharing a
                        ' description make Columns.Add throw.
                        dt_renglon.Columns.Add(DET_Template_Field.Description, Type.GetType(str_dataType))
                    End If
                Next
            End If
        End If

        Me.m_GridView.GridControl.DataSource = dt_renglon
        Me.SetColumnVisibility(Me.m_GridView)
        Me.SetColumnFormat(Me.m_GridView)

        ' Adding these columns a second time throws, so this method runs once per form.
        Me.MensajesDataTable.Columns.Add("DocumentId")
        Me.MensajesDataTable.Columns.Add("Mensaje")

    End Sub

    ''' <summary>
    ''' SaveLote - Guarda los cambios realizados al lote
    ''' </summary>
    ''' <returns></returns>
    Public Function SaveLote() As Boolean

        Dim Lote As CLS_FirmaPorLoteInfo
        Dim LoteDets As List(Of CLS_FirmasPorLoteDETInfo)
        Dim LoteBAL As CLS_FirmasPorLoteBAL
        Try

            Lote = New CLS_FirmaPorLoteInfo
            LoteDets = New List(Of CLS_FirmasPorLoteDETInfo)
            LoteBAL = New CLS_FirmasPorLoteBAL

            ' The batch key is mandatory; an empty key is reported and nothing is saved.
            If String.IsNullOrEmpty(Me.m_txteClaveFirma.Text) Then
                MessageBox.Show("El folio del lote se ha requerido")
                Me.m_Guardado = False
                Return False
            End If


            If Me.m_GridView.RowCount > 0 Then
                Dim i As Integer
                For i = 0 To Me.m_GridView.RowCount - 1
                    Dim DocumentoLote As CLS_FirmasPorLoteDETInfo

                    DocumentoLote = New CLS_FirmasPorLoteDETInfo
                    DocumentoLote.IdDocumento = Me.m_GridView.GetRowCellValue(i, "DocumentId")
                    ' Each detail's IdLote and the batch's FolioLote both take NextFol, which
                    ' links the details to their batch.
                    DocumentoLote.IdLote = Me.m_MatriculaInfo.NextFol

                    LoteDets.Add(DocumentoLote)
                Next

                ' Lote.Paso below takes the group's workflow step for workflow cycles and its
                ' hierarchical order for every other cycle type.
                Lote.ClaveLote = Me.m_txteClaveFirma.Text
                Lote.FechaFirmado = DateTime.Now
                Lote.DescripcionLote = Me.m_txteDescripcion.Text
                Lote.FolioLote = Me.m_MatriculaInfo.NextFol
                Lote.CicloFirmaId = Me.m_CicloDeFirmasInfo.Id
                '**************************************************
                'Set paso1 o paso2
                Lote.Paso = If(Me.m_CicloDeFirmasInfo.TipodeCiclo = CLS_CicloDeFirmasInfo.eTipoDeCiclo.Flujo_de_Trabajo, Me.m_GruposFirmantesInfo.PasoFlujoTrabajo, Me.m_GruposFirmantesInfo.OrdenJerarquico)
                Lote.Detalle = LoteDets
                LoteBAL.Save(Lote)
                Me.m_Guardado = True

                Return True
            End If

            MessageBox.Show("No hay documentos para guardar en el lote")
            Me.m_Guardado = False
            Return False

        Catch ex As Exception

            ' Any failure, including one from the save itself, is shown to the user and leaves
            ' m_Guardado False.
            MessageBox.Show(ex.Message)
            Me.m_Guardado = False
            Return False

        End Try

    End Function


    Public Sub FirmarDocumento(ByVal Ciclo As CLS_CicloDeFirmasInfo, ByVal docId() As Integer, ByVal cancelar As Integer)

        Dim f_iGroupBAL As New CLS_GruposFirmantesBAL
        Dim f_iFirmaBAL As New CLS_FirmaDelDocumentoBAL
        Dim f_iGroupInfo As CLS_GruposFirmantesInfo = Nothing

        Dim i_iDocId As Integer
        Dim dt_Firmas As DataTable

        Dim Iniciales As String = String.Empty
        Dim Firmante As New xPWC310010

        ' Cancelling the dialog exits before any group is loaded or any document is touched.
        If Firmante.ShowDialog() = DialogResult.OK Then
            Iniciales = Firmante.Usuario.Iniciales
            Me.m_Firmado = True
        Else
            Me.m_Firmado = False
            Exit Sub
        End If

        ' Workflow cycles load only the groups tied to the signer's initials; other cycle types
        ' load all groups of the cycle.
        If Not Ciclo.TipodeCiclo = CLS_CicloDeFirmasInfo.eTipoDeCiclo.Flujo_de_Trabajo Then
            dt_Firmas = Me.getGruposFirmantes(Ciclo.Id)
        Else
            dt_Firmas = Me.getGruposFirmantes(Ciclo.Id, Iniciales)
        End If

        For Each i_iDocId In docId

            f_iGroupInfo = Nothing

            ' *****************************************************
            ' Registro en Bitácora
            ' *****************************************************
            Dim PusherBAL_Firma As New CLS_Bitacora
            PusherBAL_Firma.PushBitacora(LORVAVEX.EVRERA.GLOBAL.gUsuario, CLS_BitacoraInfo.eType.Acciones_de_Usuario, String.Format("El usuario ha seleccionado firmar el documento: {0} con usuario {1}{2}", i_iDocId, LORVAVEX.EVRERA.GLOBAL.gUsuario.Iniciales, If(Me.m_GrupoFirmanteId > 0, String.Format(" del grupo {0}", Me.m_GrupoFirmanteId), String.Empty)), Me.Name)


            ' The sort applies to DefaultView, which the loops below walk, so the first group that
            ' qualifies is the one with the lowest step or order.
            dt_Firmas.DefaultView.Sort = If(Ciclo.TipodeCiclo = CLS_CicloDeFirmasInfo.eTipoDeCiclo.Flujo_de_Trabajo, "Paso ASC", "OrdenJerarquico ASC")

            '***********************************************************
            '* Se recorren los grupos firmantes del ciclo de firmas
            '* (flujo de trabajo, jerárquico, etc.) para obtener el
            '* grupo que firmará el documento
            '***********************************************************
            If Ciclo.TipodeCiclo = CLS_CicloDeFirmasInfo.eTipoDeCiclo.Circulacion_Jerarquica Or Ciclo.TipodeCiclo = CLS_CicloDeFirmasInfo.eTipoDeCiclo.Flujo_de_Trabajo Then
                For Each Row As DataRowView In dt_Firmas.DefaultView

                    'Verificar firmas
                    Dim dt_Firma = GetFirmas(Ciclo.Id, Row("Id"), i_iDocId)
                    Dim dt_users As DataTable = GetUsuariosFirmantes(Row("Id"))

                    ' A fixed group id skips every other group, so only that group can be chosen.
                    If _
                        m_GrupoFirmanteId > 0 AndAlso _
                        m_GrupoFirmanteId <> Row("GrupoFirmanteId") Then

                        Continue For

                    End If

                    ' Because cancelar is an Integer read as a Boolean, any nonzero value chooses
                    ' the first remaining group; otherwise the first group with no signature row
                    ' for this document is chosen. If none qualifies, f_iGroupInfo stays Nothing
                    ' and the private FirmarDocumento records an error message for the document.
                    If dt_Firma Is Nothing OrElse dt_users Is Nothing OrElse dt_Firma.Rows.Count <= 0 OrElse cancelar Then
                        f_iGroupInfo = f_iGroupBAL.GetEntityObject(Row("Id"))
                        Exit For
                    End If
                Next
            Else

                For Each Row As DataRowView In dt_Firmas.DefaultView

                    'Verificar firmas
                    Dim dt_Firma = GetFirmas(Ciclo.Id, Row("Id"), i_iDocId)
                    Dim dt_users As DataTable = GetUsuariosFirmantes(Row("Id"))

                    ' For other cycle types, the group's first user must have the signer's
                    ' initials, the document must have no signature row, and the signer must
                    ' belong to the group; GetUsuarioFirmante throws for a non-member instead of
                    ' returning Nothing.
                    If _
                        dt_users.AsEnumerable().ElementAtOrDefault(0)("Iniciales") = Iniciales And _
                        dt_Firma Is Nothing AndAlso Not GetUsuarioFirmante(Row("Id"), Iniciales) Is Nothing Then

                        f_iGroupInfo = f_iGroupBAL.GetEntityObject(Row("Id"))
                        Exit For

                    End If

                Next
                If f_iGroupInfo Is Nothing Then
                    ' This exception is not caught in this method, so it ends the loop and leaves
                    ' the remaining documents unsigned.
                    Throw New Exception("El usuario no tiene acceso a este documento")
                End If

            End If

            FirmarDocumento(f_iGroupInfo, Ciclo, i_iDocId, Iniciales, cancelar)

        Next

    End Sub

    Public Function getGruposFirmantes(ByVal CicloId As Integer, ByVal Iniciales As String) As DataTable
        Try

            Dim _dt As DataTable = New CLS_GruposFirmantesBAL().GetEntityObjects(CicloId, Iniciales)

            If _dt IsNot Nothing AndAlso _dt.Rows.Count > 0 Then
                Return _dt
            Else
                Throw New Exception("No hay usuarios firmantes definidos para el ciclo de firmas")
            End If

        Catch ex As Exception

            ' The empty-table exception above is caught here too, so callers always receive the
            ' message prefixed with the method name.
            Throw New Exception(String.Format("getGruposFirmantes, {0}", ex.Message))

        End Try
    End Function

    Public Function getGruposFirmantes(ByVal CicloId As Integer) As DataTable
        Try

            Dim _dt As DataTable = New CLS_GruposFirmantesBAL().GetEntityObjects(CicloId)

            If _dt IsNot Nothing AndAlso _dt.Rows.Count > 0 Then
                Return _dt
            Else
                Throw New Exception("No hay usuarios firmantes definidos para el ciclo de firmas")
            End If

        Catch ex As Exception

            Throw New Exception(String.Format("getGruposFirmantes, {0}", ex.Message))

        End Try
    End Function

    Public Function GetFirmas(ByVal CicloId As Integer, ByVal grupoId As Integer, ByVal docId As Integer) As DataTable
        ' CopyToDataTable throws when no row matches the document, and the empty Catch swallows
        ' it, so Nothing means there is no signature row or the query failed.
        Try

            'Verificar existe firma
            Dim c_dt As DataTable = New CLS_FirmaDelDocumentoBAL().GetEntityObjectByCicloGrupo(CicloId, grupoId) _
                .Select(String.Format("{0}={1}", "DocumentoId", docId)).CopyToDataTable

            Return c_dt

        Catch ex As Exception

        End Try

        Return Nothing

    End Function

    Public Function GetUsuariosFirmantes(ByVal grupoId As Integer) As DataTable
        Return New CLS_UsuariosFirmantesBAL().GetEntityObjects(grupoId)
    End Function

    Public Function GetUsuarioFirmante(ByVal GrupoId As Integer, ByVal Iniciales As String) As CLS_UsuariosFirmantesInfo
        Try

            ' Only a negative group id is rejected; zero passes through to the lookup.
            If GrupoId < 0 Then
                Throw New Exception("El id del grupo no es válido")
            ElseIf Not String.IsNullOrEmpty(Iniciales) Then

                Dim UsuarioBAL As CLS_UsuariosFirmantesBAL = New CLS_UsuariosFirmantesBAL
                Dim dtUsers As DataTable = Me.GetUsuariosFirmantes(GrupoId)
                Dim drUsers() As DataRow

                If dtUsers IsNot Nothing Then
                    If dtUsers.Rows.Count > 0 Then
                        ' The initials are inserted between quotes in the filter expression.
                        drUsers = dtUsers.Select(String.Format("{0}='{1}'", "Iniciales", Iniciales))
                        If drUsers.Length > 0 Then
                            Return UsuarioBAL.GetEntityObject(drUsers(0))
                        Else
                            Throw New Exception("El usuario no esta definido dentro de este grupo")
                        End If
                    Else
                        ' A group with no users yields Nothing, whereas initials missing from a
                        ' non-empty group throw.
                        Return Nothing
                    End If
                Else
                    Return Nothing
                End If

            Else
                Throw New Exception("No se ha proveido las iniciales del firmante")
            End If

        Catch ex As Exception

            Throw New Exception(String.Format("GetFirmantes, {0}", ex.Message))

        End Try
    End Function

    Private Sub FirmarDocumento(ByVal Grupo As CLS_GruposFirmantesInfo, ByVal Ciclo As CLS_CicloDeFirmasInfo, ByVal DocId As Integer, ByVal Iniciales As String, ByVal cancelar As Integer)

        Try

            ' A Nothing group arrives when no group qualified; throwing here sends the text to
            ' this method's own Catch, which records it as the document's message.
            If Grupo Is Nothing Then Throw New Exception("La información del grupo es requerida para firmar el documento")

            Dim FirmaBAL As CLS_FirmaDelDocumentoBAL = New CLS_FirmaDelDocumentoBAL
            Dim HistorialFirmaBAL As CLS_HistorialDeFirmasBAL
            Dim driExisteFirma As DataTable

            Dim i_iOrdenJerarquico As Integer

            ' And evaluates both sides, so IsDocFirmado always runs once the membership check
            ' passes, and it puts the Id of a pending signature row into i_iOrdenJerarquico (0
            ' when there is none). With cancelar = 1 the already-signed check is bypassed.
            If _
                    GetUsuarioFirmante(Grupo.Id, Iniciales) IsNot Nothing And _
                    (Me.IsDocFirmado(Ciclo.Id, Grupo.Id, DocId, Iniciales, i_iOrdenJerarquico) = False Or cancelar = 1) Then

                ' Workflow cycles also pass the group's step and the book id; both variants
                ' receive the pending row id obtained above.
                FirmaBAL.Save(If(Ciclo.TipodeCiclo = CLS_CicloDeFirmasInfo.eTipoDeCiclo.Flujo_de_Trabajo, _
                                FirmaBAL.CreateFirmaWF(Ciclo.Id, Grupo.Id, DocId, Iniciales, cancelar, i_iOrdenJerarquico, Grupo.PasoFlujoTrabajo, Ciclo.BookId), _
                                FirmaBAL.CreateFirma(Ciclo.Id, Grupo.Id, DocId, Iniciales, cancelar, i_iOrdenJerarquico)))

                ' The history is re-read after each new entry: the loop ends once the query
                ' returns a table, updating its first row if it has rows, and adds a new history
                ' entry while the query returns Nothing.
                Do
                    driExisteFirma = New DataTable

                    HistorialFirmaBAL = New CLS_HistorialDeFirmasBAL
                    driExisteFirma = HistorialFirmaBAL.GetEntityObjectByCicloDocumento(Ciclo.Id, DocId, Iniciales, Grupo.Id)

                    'Verifica si ya existe firma de los usuarios
                    If Not driExisteFirma Is Nothing Then
                        If driExisteFirma.Rows.Count > 0 Then
                            For Each iDr As DataRow In driExisteFirma.Rows
                                ' Exit For limits the update to the first history row returned.
                                HistorialFirmaBAL.Save(HistorialFirmaBAL.UpdateRegistroHistorialFirmasWF(Ciclo.Id, Grupo.Id, DocId, Iniciales, cancelar, iDr("Id"), Grupo.OrdenJerarquico, Ciclo.BookId, iDr("Fecha")))
                                Exit For
                            Next
                        End If
                        Exit Do
                    End If

                    'Registrar firmante
                    HistorialFirmaBAL.Save(HistorialFirmaBAL.CreateRegistroHistorialFirmasWF(Ciclo.Id, Grupo.Id, DocId, Iniciales, cancelar, DocId, Grupo.OrdenJerarquico, Ciclo.BookId, False))
                Loop

                ' *********************************************************
                ' Registro en Bitácora
                ' *********************************************************
                Dim PusherBAL_Firma As New CLS_Bitacora
                ' Runs only after both the signature and the history were saved without an
                ' exception.
                PusherBAL_Firma.PushBitacora(LORVAVEX.EVRERA.GLOBAL.gUsuario, CLS_BitacoraInfo.eType.Acciones_de_Usuario, String.Format("El usuario ha firmado el documento: {0} con usuario {1}{2}", DocId, Iniciales, If(Me.m_GrupoFirmanteId > 0, String.Format(" del grupo {0}", Me.m_GrupoFirmanteId), String.Empty)), Me.Name)
                ' *****************************************************

                Me.AddMessage(DocId, IIf(cancelar = 1, "Documento cancelado", "Documento firmado") + " correctamente")

            Else
                Throw New Exception("Este documento ya ha sido firmado o no tiene acceso")
            End If

        Catch ex As Exception
            ' Every failure becomes a per-document message, so one bad document does not stop the
            ' others in the batch.
            Me.AddMessage(DocId, ex.Message)
        End Try

    End Sub

    Public Function IsDocFirmado(ByVal CiloId As Integer, ByVal grupoId As Integer, ByVal docId As Integer, ByVal iniciales As String, ByRef id As Integer) As Boolean

        Dim dtFirma As DataTable
        dtFirma = Me.GetFirmas2(CiloId, grupoId, docId)

        If Not dtFirma Is Nothing Then
            If dtFirma.Rows.Count > 0 Then
                ' The ByRef id is set only when the row is neither signed nor cancelled; otherwise
                ' it keeps the caller's value.
                If dtFirma.Rows(0)("EstaFirmado") = 0 And dtFirma.Rows(0)("EstaCancelado") = 0 Then
                    id = dtFirma.Rows(0)("Id")
                End If
                ' Both branches return True exactly when EstaFirmado is 1, so the cancel flag does
                ' not change the result.
                If dtFirma.Rows(0)("EstaCancelado") = 1 Then
                    If dtFirma.Rows(0)("EstaFirmado") = 1 Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    If dtFirma.Rows(0)("EstaFirmado") = 1 Then
                        Return True
                    Else
                        Return False
                    End If
                End If
            End If
        End If
        ' No row, or a Nothing table, counts as not signed.
        Return False

    End Function

End Class
