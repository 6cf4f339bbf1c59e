' Signs a captured document for the current user and loads the module's working environment.
' LoadSessionVariables copies the book, template, document number, filter and Avp values out of an
' external session. LoadBookConfig uses m_iActualBook to load m_objBook and its template, and
' raises events to enable host buttons. getTableSchema builds m_BookDoc from m_objBook, and
' createTableStyle binds its detail schema, so these must run in that order. On load failures a
' message box is shown and CloseWorkingArea closes the hosting form. XtraButton2_Click resolves
' the signature cycle and signing group, rejects repeat signatures and saves a new one through
' GetFirma.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.eBookServer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports DevExpress.XtraEditors
Imports System.ComponentModel
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.GLOBAL

Namespace eBOOK
Partial Public Class CTRL_BookCapture
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Every refusal below is thrown as an exception and only shown by the Catch as an
    ''' informational message box, so no signature is saved on those paths.
    ''' </summary>
    Private Sub XtraButton2_Click()
        Try
            ' The audit entry is pushed before any check, so it is written even when signing is
            ' then refused.
            BitacoraBAL.PushBitacora(gUsuario, CLS_BitacoraInfo.eType.eProcess, String.Format("Firmar documento: {0} número: {1}", m_objBook.Name, txtNumDoc.Text), Me.Name, CLS_OptionTypeInfo.eMinetraElement.Window)

            Dim m_objUsuariosFirmantesBAL As New CLS_UsuariosFirmantesBAL
            Dim m_objCicloDeFirmasBAL As New CLS_CicloDeFirmasBAL
            Dim dtCiclos As DataTable = m_objCicloDeFirmasBAL.GetCiclosByBookId(m_iActualBook)
            Dim objCicloDeFirmas As CLS_CicloDeFirmasInfo = m_objCicloDeFirmasBAL.GetCicloByBookId(m_iActualBook)
            ' With several cycles the user picks one in a dialog, with exactly one it is used
            ' directly, and with none or a Nothing table signing stops.
            If dtCiclos IsNot Nothing AndAlso dtCiclos.Rows.Count > 1 Then
                Using _frmSelectCicle As New frm_SelectCiclo
                    With _frmSelectCicle
                        .CicloDAtaTable = dtCiclos
                        ' Any result other than OK, such as closing the dialog, aborts signing
                        ' through the Catch.
                        If .ShowDialog = Windows.Forms.DialogResult.OK Then
                            objCicloDeFirmas = m_objCicloDeFirmasBAL.GetEntityObject(.CicloId)
                        Else
                            Throw New Exception("No se selecciono el ciclo de firmas que se desea filtrar.")
                        End If
                    End With
                End Using
            ElseIf dtCiclos IsNot Nothing AndAlso dtCiclos.Rows.Count = 1 Then
                objCicloDeFirmas = m_objCicloDeFirmasBAL.GetEntityObject(dtCiclos.Rows(0))
            Else
                Throw New Exception("El libro no posee ningun ciclo de firmas asociado.")
            End If
            Dim m_objFirmaDelDocumentoBAL As New CLS_FirmaDelDocumentoBAL
            If objCicloDeFirmas IsNot Nothing Then
                Dim _Rowview As DataRowView
                ' Stays 0 when no group is found, and both branches below treat 0 as "no group".
                Dim iIdGrupo As Integer = 0
                'Cargar en un datatable los grupos firmantes
                Dim tbGrupos As DataTable = (New CLS_GruposFirmantesBAL).GetEntityObjects(objCicloDeFirmas.Id)


                If objCicloDeFirmas.TipodeCiclo = CLS_CicloDeFirmasInfo.eTipoDeCiclo.Actas Then ' Se definió que las actas se firmaran en consecutivo de orden

                    ' Acts are signed in order: groups are walked from the highest sOrden down,
                    ' and the first group that still has room is the one the current user must
                    ' belong to. A group has room when its signers outnumber its saved signatures
                    ' for this document number, or when either list is empty. For example, 3 signers
                    ' and 2 signatures on this document means
                    ' the group is chosen. If every group is full, iIdGrupo stays 0.
                    tbGrupos.DefaultView.Sort = String.Format("{0} DESC", CLS_GruposFirmantesInfo.sNombresDeColumnas.sOrden)

                    For Each _Rowview In tbGrupos.DefaultView

                        Dim tbFirmantes As DataTable = m_objUsuariosFirmantesBAL.GetEntityObjects(_Rowview(CLS_GruposFirmantesInfo.sNombresDeColumnas.sIdGrupo))

                        Dim tbFirmas As DataTable = m_objFirmaDelDocumentoBAL.GetEntityObjectByGroup(_Rowview(CLS_GruposFirmantesInfo.sNombresDeColumnas.sIdGrupo))
                        If tbFirmantes IsNot Nothing AndAlso tbFirmantes.Rows.Count > 0 AndAlso tbFirmas IsNot Nothing AndAlso tbFirmas.Rows.Count > 0 Then
                            ' Only signatures for m_DocumentNumber are counted, so a group's
                            ' signatures on other documents don't fill it. For example, 2 signers
                            ' and 2 signatures here means the group is skipped and the next lower
                            ' sOrden is tried.
                            If tbFirmantes.Rows.Count > tbFirmas.Select(String.Format("{0}='{1}'", CLS_FirmaDelDocumentoInfo.sNombresDeColumnas.sDocId, m_DocumentNumber)).Length Then
                                iIdGrupo = _Rowview(CLS_GruposFirmantesInfo.sNombresDeColumnas.sId)
                                Exit For
                            Else
                                Continue For
                            End If
                        Else
                            ' A group with no signers or no signatures at all is taken at once,
                            ' without comparing counts.
                            iIdGrupo = _Rowview(CLS_GruposFirmantesInfo.sNombresDeColumnas.sId)
                            Exit For
                        End If

                    Next

                    ' If no group had room, iIdGrupo is still 0 and this lookup is made with 0.
                    Dim tbUsaurios As DataTable = m_objUsuariosFirmantesBAL.GetEntityObjects(iIdGrupo)
                    If tbUsaurios IsNot Nothing AndAlso tbUsaurios.Rows.Count > 0 Then
                        ' Membership is checked only in the group whose turn it is, so a user from
                        ' a later group can't sign before it.
                        If tbUsaurios.Select(String.Format("{0}='{1}'", CLS_UsuariosFirmantesInfo.sNombresDeColumnas.sUsuario, gUsuario.Iniciales)).Length > 0 Then ' Si existe el usuario actual en el grupo de firmantes que se va a llenar
                            Dim tbFirmas As DataTable = m_objFirmaDelDocumentoBAL.GetEntityObjectByGroup(iIdGrupo)
                            If tbFirmas IsNot Nothing AndAlso tbFirmas.Rows.Count > 0 Then ' Si ya existen firmas para el grupo
                                ' The duplicate test needs both the user's initials and the
                                ' document number to match, so the same user can still sign other
                                ' documents in this group.
                                If tbFirmas.Select(String.Format("{0}='{1}' AND {2}='{3}' ", CLS_FirmaDelDocumentoInfo.sNombresDeColumnas.sUsuario, gUsuario.Iniciales, CLS_FirmaDelDocumentoInfo.sNombresDeColumnas.sDocId, m_DocumentNumber)).Length > 0 Then ' Si ya existen firmas para el usuasario actual para el consecutivo en el documento
                                    Throw New Exception("Ya ha firmado este documento.")
                                Else
                                    m_objFirmaDelDocumentoBAL.Save(GetFirma(iIdGrupo, objCicloDeFirmas.Id))
                                End If
                            Else
                                ' With no signatures saved for the group yet, there is nothing to
                                ' compare and the signature is saved directly.
                                m_objFirmaDelDocumentoBAL.Save(GetFirma(iIdGrupo, objCicloDeFirmas.Id))
                            End If
                        Else
                            Throw New Exception("El usuario actual no esta asociado a ningun grupo de firmantes.")
                        End If
                    Else
                        Throw New Exception("No existen usuarios asociados al grupo de firmantes que se van a llenar.")
                    End If

                Else

                    ' Other cycle types have no order: the first group, in table row order, whose
                    ' signers include the current user is taken, however many have signed.
                    For Each tbFirmantesFirma As DataRow In tbGrupos.Rows
                        Dim tbFirmantes As DataTable = m_objUsuariosFirmantesBAL.GetEntityObjects(tbFirmantesFirma(CLS_GruposFirmantesInfo.sNombresDeColumnas.sIdGrupo))
                        If tbFirmantes IsNot Nothing AndAlso tbFirmantes.Rows.Count > 0 Then
                            If tbFirmantes.Select(String.Format("{0}='{1}'", CLS_UsuariosFirmantesInfo.sNombresDeColumnas.sUsuario, gUsuario.Iniciales)).Length > 0 Then
                                iIdGrupo = tbFirmantesFirma(CLS_GruposFirmantesInfo.sNombresDeColumnas.sId)
                                Exit For
                            End If
                        End If
                    Next
                    ' The Integer is converted to Boolean, so any nonzero group id counts as found
                    ' and 0 means the user belongs to no group.
                    If iIdGrupo Then
                        Dim tbFirmas As DataTable = m_objFirmaDelDocumentoBAL.GetEntityObjectByGroup(iIdGrupo)
                        If tbFirmas IsNot Nothing AndAlso tbFirmas.Rows.Count > 0 Then
                            ' Same duplicate rule as for Actas: user initials plus document
                            ' number.
                            Dim da As DataRow() = tbFirmas.Select(String.Format("{0}='{1}' AND {2}='{3}' ", CLS_FirmaDelDocumentoInfo.sNombresDeColumnas.sUsuario, gUsuario.Iniciales, CLS_FirmaDelDocumentoInfo.sNombresDeColumnas.sDocId, m_DocumentNumber))
                            If da IsNot Nothing AndAlso da.Length > 0 Then
                                Throw New Exception("Ya ha firmado este documento.")
                            Else
                                m_objFirmaDelDocumentoBAL.Save(GetFirma(iIdGrupo, objCicloDeFirmas.Id))
                            End If
                        Else
                            m_objFirmaDelDocumentoBAL.Save(GetFirma(iIdGrupo, objCicloDeFirmas.Id))
                        End If
                    Else
                        Throw New Exception("Usted no es miembro del grupo de firmantes que determina el ciclo.")
                    End If
                End If
            Else
                Throw New Exception("Error: No se encuentra el ciclo de firmas del documento.")

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "| eBook", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Function GetFirma(ByVal Id_Grupo As Integer, ByVal Id_Ciclo As Integer) As CLS_FirmaDelDocumentoInfo
        ' DocId comes from Val of the trimmed text box, so "12abc" gives 12 and non-numeric text
        ' gives 0; the duplicate checks above compare against m_DocumentNumber instead. The
        ' timestamp is local Date.Now.
        Return New CLS_FirmaDelDocumentoInfo With {.DocId = Val(txtNumDoc.Text.Trim), .FechaFirmado = Date.Now, .GrupoFirmante = Id_Grupo, .Iniciales = gUsuario.Iniciales, .Ciclo = Id_Ciclo}
    End Function
    ''' <summary>
    ''' Lanza el evento CurrentBook
    ''' </summary>
    ''' <param name="eMessage"></param>
    ''' <remarks></remarks>
    Private Sub OnMessageState(ByVal eMessage As String)
        Try
            ' Exceptions thrown by CurrentBook handlers come back through RaiseEvent and are
            ' caught here, so a failing listener only shows a warning.
            RaiseEvent CurrentBook(Me, eMessage)
        Catch ex As Exception
            MessageBox.Show(String.Format("Método: OnMessageState" & vbNewLine & " {0}", ex.Message), "| eBook", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
#Region "Metodos Publicos de Manipulación de Controles"
    ''' <summary>
    ''' Devuelve un control para ser insertado en un LayoutControlItem
    ''' </summary>
    ''' <param name="Editor">Control a Insertar en el Layout</param>
    ''' <param name="Description">Texto que se pondra como etiqueta del control si TextVisible=True</param>
    ''' <param name="TextVisible">Determina si el texto dado se mostrara con el control</param>
    ''' <returns>El Layoutcontrol preparado para ser insertado</returns>
    ''' <remarks></remarks>
    Public Function GetLayoutItem(ByVal Editor As System.Windows.Forms.Control, _
        ByVal Description As String, ByVal TextVisible As Boolean) As DevExpress.XtraLayout.LayoutControlItem
        Dim item As New DevExpress.XtraLayout.LayoutControlItem
        item.Control = Editor
        ' The name is built only from the description, so two editors with the same description
        ' get items with the same name.
        item.Name = Funciones.RemoveSpecialCharacters(Description) & "_item"
        item.CustomizationFormText = Description
        item.Text = Description
        item.TextVisible = TextVisible
        Return item
    End Function
    Private Sub CloseWorkingArea()
        ' When the control has no parent form nothing is closed, and the caller's code keeps
        ' running after this returns.
        If Not Me.FormParent Is Nothing Then
            Me.FormParent.Close()
        End If
    End Sub

    Private Sub fireButtonEnabling(ByVal button As ButtonStatusEventArgs.eButton, ByVal Enabled As Boolean)
        ' Buttons are not touched here; whoever handles OnButtonEnabledChange applies the state.
        RaiseEvent OnButtonEnabledChange(Me, New ButtonStatusEventArgs() With {.Button = button, .Enabled = Enabled})
    End Sub

    Private Sub fireButtonVisibility(ByVal button As ButtonStatusEventArgs.eButton, ByVal Enabled As Boolean)
        ' The parameter named Enabled is what gets assigned to Visible.
        RaiseEvent OnButtonVisibilityChange(Me, New ButtonStatusEventArgs() With {.Button = button, .Visible = Enabled})
    End Sub

#End Region

#Region "Carga de Entorno del Módulo"
    ''' <summary>
    ''' Carga las variables que se reciben de sesión externa
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub LoadSessionVariables()
        Dim bVarFound As Boolean
        Try
            ' With SessionId 0 or negative nothing is read, and all properties keep their current
            ' values.
            If Me.SessionId > 0 Then

                Dim objSess As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_SESS_VARS(SessionId)

                ' A session id of 0 after loading means the session wasn't found, so no variables
                ' are read.
                If CDbl(objSess.getSessionId) <> 0 Then
                    'Obtener el valor del Id del libro que se va a firmar
                    Dim _BookId As String = objSess.getVar(String.Format("{0}module_bookid", LORVAVEX.EVRERA.GLOBAL.AppName), bVarFound)
                    ' Each value is applied only when non-empty, so a missing variable never
                    ' clears a value set earlier.
                    If _BookId.Length > 0 Then Me.BookId = _BookId
                    Dim _TempId As String = objSess.getVar("template_id", bVarFound)
                    If _TempId.Length > 0 Then Me.TemplateId = _TempId

                    Dim _DocNumber As String = objSess.getVar(String.Format("{0}module_docnumber", LORVAVEX.EVRERA.GLOBAL.AppName), bVarFound)
                    If _DocNumber.Length > 0 Then
                        Me.DocumentNumber = _DocNumber
                        ' A document number from the session also sets OnlyOneDocument.
                        OnlyOneDocument = True
                    End If


                    Dim sFilter As String = objSess.getVar("Filter_Id", bVarFound)
                    If sFilter.Length > 0 Then
                        ' FilterId changes only for numeric values above 0; "abc", "0" or "-3"
                        ' leave it as it was.
                        If IsNumeric(sFilter) Then
                            If CInt(sFilter) > 0 Then
                                Me.FilterId = CInt(sFilter)
                            End If
                        End If
                    End If

                    ' Each call replaces m_Avps. The capacity of 10 drives ten lookups, numbered 1
                    ' through 10 and formatted with formatos.sformat_fixed_0. Empty values are
                    ' skipped, so the list can hold fewer than ten and positions shift: if only
                    ' the third key has a value it lands at index 0.
                    m_Avps = New ArrayList(10)
                    For _i As Integer = 0 To m_Avps.Capacity - 1
                        Dim _Avp As String = objSess.getVar(String.Concat("Avp", Format(_i + 1, formatos.sformat_fixed_0)), bVarFound)
                        If _Avp.Length > 0 Then m_Avps.Add(_Avp)
                    Next _i
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Concat("Error al intentar cargar variables de entorno: ", ex.Message))
        End Try

    End Sub
    ''' <summary>
    ''' Carga las caracteristicas dependiendo de la configuración en el libro
    ''' </summary>
    ''' <remarks>Env</remarks>
    Protected Overridable Sub LoadBookConfig()
        Try
            OnMessageState("Obteniendo la información del libro actual...")
            ' m_iActualBook must be set beforehand; 0 or less shows a warning and closes the
            ' hosting form.
            If m_iActualBook > 0 Then
                m_objBook = New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetBook(m_iActualBook)
                With m_objBook
                    ' A book with Id 0 is handled as not found, and the parent form is closed.
                    If .Id > 0 Then
                        'en el caption de eBook mostramos el nombre o la descripción del libro actual.
                        Me.Text = String.Format("Capturar {0}", IIf(.Description.Trim <> String.Empty, .Description.Trim.ToUpper, .Name.Trim.ToUpper))
                        ' A template id already set from the session, above 0, wins over the
                        ' book's own template.
                        If m_TemplateId <= 0 Then m_TemplateId = .TemplateId
                        m_Template = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template(m_TemplateId)
                        'detectar si el libro tiene configurados los reportes y procesos
                        'para habilitar o deshabilitar las opciones
                        fireButtonEnabling(ButtonStatusEventArgs.eButton.REPORTES, Not String.IsNullOrWhiteSpace(.Report1) OrElse Not String.IsNullOrWhiteSpace(.Report2))
                        fireButtonEnabling(ButtonStatusEventArgs.eButton.PROCESO_OPCIONAL, Not String.IsNullOrWhiteSpace(.OptionalProcess))
                        fireButtonEnabling(ButtonStatusEventArgs.eButton.LISTA_TAREAS, .TaskList1 > 0 OrElse .TaskList2 > 0)
                        ' Monthly books get per-month table names: prefix, two-digit month, the
                        ' third and fourth characters of the four-digit year, then the book id.
                        ' Month 7 of a year ending in 19 for book 15 gives "diarioe071915".
                        ' ShowDialog's result is not checked, so the date in the picker is used
                        ' however the dialog is closed.
                        If m_objBook.isMonthlyBook Then
                            Using Fecha As New frm_Fecha
                                With Fecha
                                    .ShowDialog()
                                    m_objBook.HeaderTableName = "diarioe" & Format(.dtpDate.Value.Month, "00") & New String(.dtpDate.Value.Year.ToString.ToCharArray(2, 2)) & m_iActualBook
                                    m_objBook.DetailTableName = "diariod" & Format(.dtpDate.Value.Month, "00") & New String(.dtpDate.Value.Year.ToString.ToCharArray(2, 2)) & m_iActualBook
                                End With
                            End Using
                        End If
                        'Inicializar el objeto para la falta de conformidad 

                        objCRM = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_CRM(m_objBook)
                        ' The progress bar advances only when the item exists and already holds a
                        ' value.
                        If ProgressBarEditItem IsNot Nothing AndAlso ProgressBarEditItem.EditValue IsNot Nothing Then ProgressBarEditItem.EditValue += 1 'aumentar valor en el progressbar
                    Else
                        MessageBox.Show("El código de Libro : " & m_iActualBook, "Capturar documentos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        CloseWorkingArea()
                    End If
                End With
            Else
                MessageBox.Show("El libro seleccionado no está configurado en el sistema", "Capturar documentos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                CloseWorkingArea()
            End If
        Catch ex As Exception
            ' TargetSite names the method that threw, which can be a method called from here
            ' rather than this one.
            MessageBox.Show(String.Format("Error al ejecutar el Método: {0}" & vbNewLine & "{1}", ex.TargetSite.Name, ex.Message), "Captura de Documentos", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Obtiene el schema de las tablas del libro (varia dependiendo el módulo del MDIP)
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub getTableSchema()
        Dim tblSchema As New DataTable
        Try
            OnMessageState("Obteniendo la información del libro actual...")
            If m_objBook IsNot Nothing Then
                With m_objBook
                    ' Both header and detail table names must be non-blank; for monthly books they
                    ' only exist after LoadBookConfig has run.
                    If .HeaderTableName IsNot Nothing AndAlso .HeaderTableName.Trim <> String.Empty AndAlso .DetailTableName IsNot Nothing AndAlso .DetailTableName.Trim <> String.Empty Then

                        ' A usable schema needs dtEnc and dtDet both present with at least one
                        ' column; otherwise the operation is cancelled and the form is closed.
                        m_BookDoc = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Book_Document(m_objBook)
                        ' ParentBook is assigned after construction, so the constructor itself
                        ' can't use it.
                        m_BookDoc.ParentBook = m_ParentBook
                        If Not m_BookDoc.dtEnc Is Nothing AndAlso m_BookDoc.dtEnc.Columns.Count > 0 AndAlso Not m_BookDoc.dtDet Is Nothing AndAlso m_BookDoc.dtDet.Columns.Count > 0 Then
                            ' Unlike LoadBookConfig, only EditValue is checked here, not the item
                            ' itself.
                            If ProgressBarEditItem.EditValue IsNot Nothing Then ProgressBarEditItem.EditValue += 1 'aumentar el valor del progressbar
                        Else
                            MessageBox.Show("No es posible cargar el schema de base de datos. Se cancelará la operación", "| eBook", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            CloseWorkingArea()
                        End If
                    Else
                        MessageBox.Show("El libro no posee tablas de encabezados(ENC) asociado en la base de datos, no podrá ser cargado en este módulo", "Capturar documentos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        CloseWorkingArea()
                    End If
                End With
            Else
                MessageBox.Show("Error de configuración, no se puede cargar el libro.", "Capturar documentos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                CloseWorkingArea()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error al cargar el esquema de la tabla del libro asociado" & vbNewLine & "{0}", ex.Message), "Captura de Documentos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Crea las hojas de estilo para comparar los montos de diferentes productos
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub createTableStyle()
        Try
            OnMessageState("Verificando montos de diferentes productos")
            ' dgPop is replaced each time this runs.
            dgPop = New CLS_EBOOKCAPTURA_DATAGRIDVIEW
            pm.Name = String.Empty
            With pm
                .AutoGenerateColumns = False
                ' When BookDataSet has a details table, its Clone is bound, which carries the
                ' columns but no rows; otherwise m_BookDoc.dtDet itself is bound.
                If BookDataSet IsNot Nothing AndAlso BookDataSet.DetailsTable IsNot Nothing Then
                    .DataSource = BookDataSet.DetailsTable.Clone
                Else
                    .DataSource = m_BookDoc.dtDet
                End If
            End With
            Dim dt As New DataTable
            ' m_BookDoc must already be built by getTableSchema. Only Double columns are copied by
            ' name, so detail columns Qty (Double), Code (String) and Amount (Double) give a
            ' totals table with Qty and Amount.
            For Each _dc As System.Data.DataColumn In m_BookDoc.dtDet.Columns
                If GetType(Double).Equals(_dc.DataType) Then
                    dt.Columns.Add(_dc.ColumnName, GetType(Double))
                End If
            Next
            ' A single row is added with every value DBNull, so the totals grid has one row to
            ' show.
            dt.Rows.Add(dt.NewRow)
            Dim pbTotal As DataGridView = totals
            pbTotal.AutoGenerateColumns = False
            pbTotal.DataSource = dt
            ' LoadDefaultColumns runs only after both data sources are bound.
            LoadDefaultColumns()
        Catch ex As Exception
            MessageBox.Show(String.Format("Error en {0}. {1}", ex.TargetSite.Name, ex.Message), "Captura de Documentos", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
    End Sub
#End Region
End Class
End Namespace
