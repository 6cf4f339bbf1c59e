' Builds a WinForms capture control for an accounting policy's book, driven by IdCaptura.
' LoadControls runs the steps in a fixed order: it reads permissions and the policy configuration,
' resolves the book and template, opens the book dataset with a capture-id/group filter, then
' creates input controls and grid columns from the policy's field list. Leaving txtGrupo repeats
' the configuration and dataset steps with the new group and rebinds the grid. Field controls
' report messages through ControlMessaging, which re-raises them as My_Message. SaveInfo validates
' the header and detail document objects built by CrearControles before updating the dataset.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.Sinf
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA.EventArguments

Namespace eBook
Partial Class BookHeaderDetail_CapturaControl
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblTituloSinf As Label
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton

    ''' <summary>
    ''' Key for the policy lookup in LoadControls and for the field configuration read in
    ''' CargarConfiguracionPoliza; it is also part of the dataset filter.
    ''' </summary>
    Public Property IdCaptura As Integer
    Public Property BookId As Integer
    Public Property TemplateId As Integer
    ''' <summary>
    ''' Only a value above zero builds a filter; zero or less leaves strFiltro as it was.
    ''' </summary>
    Public Property GrupoValue As Integer
    Public Property IsAccountingSystem As Boolean
    Public Property permiteEdicion As Boolean

    ''' <summary>
    ''' Raised only from ControlMessaging, carrying the message text of a field control.
    ''' </summary>
    Public Event My_Message As My_MessageEventHandler

    ' What the steps below read and write and no part declared: the policy configuration, its book,
    ' template fields and field names, the group filter and the user's permissions.
    Private objPolicyBAL As CLS_PolicyBAL
    Private objPolicyInfo As CLS_PolicyConfigInfo
    Private lstCamposPoliza As List(Of CLS_PolicyFieldConfigInfo)
    ''' <summary>
    ''' intIdGuardataProject is filled in LoadControls from the SINF business object; a nonzero
    ''' value enables btnGuardata.
    ''' </summary>
    Private intBookIdPoliza, intTemplateIdPoliza, intIdGuardataProject As Integer
    Private strCampoIdCaptura, strCampoGrupo, strCampoCargo, strCampoAbono As String
    ''' <summary>
    ''' Starts empty, which opens the dataset unfiltered; once a positive group sets it, it keeps
    ''' that value until another positive group replaces it.
    ''' </summary>
    Private strFiltro As String = String.Empty
    ''' <summary>
    ''' Cached: CargarLibro fetches the book only while this is Nothing, so changing BookId
    ''' afterwards does not load a different book.
    ''' </summary>
    Private objBook As CoreFoundation.eBook.EntityObjects.CLS_BookInfo
    Private colCampos As CLS_Template_Field_Collection
    Private objPermisos As LORVAVEX.EVRERA.Classes.CLS_PERMISOS
    ''' <summary>
    ''' Items 0 and 1 of the permissions object; both stay False if no permissions come back.
    ''' </summary>
    Private blnPermisoConsulta, blnPermisoEdicion As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>Empties the field panels and the grid's columns and reads the user's permissions, before a load.</summary>
    Private Sub InicializaControles()
        ' Clearing first keeps a repeated LoadControls from stacking a second set of controls and
        ' grid columns, since CrearControles and AgregarColumna only append.
        pnlEncabezado.Controls.Clear()
        pnlDetalle.Controls.Clear()
        GridView1.Columns.Clear()
        CargarPermisos()
    End Sub

    ''' <summary>Shows the first row of the book's entries in the header field controls.</summary>
    Private Sub CargarDatos()
        ' CargarDataset catches its own errors and can leave the dataset Nothing, so binding is
        ' skipped then.
        If objBookDataset Is Nothing Then Exit Sub
        ' The loop variable is typed CTRL_BASE, so every child of this panel must derive from it
        ' or the cast throws.
        For Each ctrl As CTRL_BASE In pnlEncabezado.Controls
            ctrl.BindTable(objBookDataset.HeaderTable)
        Next
    End Sub

    ''' <summary>A grid column for the field: its name, description and width.</summary>
    Private Sub AgregarColumna(ByVal campo As CLS_Template_Fields)
        If campo Is Nothing Then Exit Sub
        ' Columns.Add() appends, so grid order is the order of calls: the leading fixed column,
        ' the detail fields, then the trailing fixed column.
        Dim col As DevExpress.XtraGrid.Columns.GridColumn = GridView1.Columns.Add()
        col.FieldName = campo.FieldName
        col.Caption = campo.Description
        col.Width = campo.Width
        col.Visible = True
    End Sub

    ''' <summary>The group typed is loaded: the entries are read again with the group's filter.</summary>
    Private Sub txtGrupo_Leave(sender As Object, e As EventArgs) Handles txtGrupo.Leave
        ' Val reads the leading number and CInt rounds it: "12abc" gives 12, while "" or "abc"
        ' gives 0, which leaves the previous filter in place.
        GrupoValue = CInt(Val(txtGrupo.Text))
        ' Dropping the dataset is what makes CargarDataset build a new one; otherwise it would
        ' keep the old, differently filtered data.
        objBookDataset = Nothing
        ' Rerun so strFiltro is rebuilt from the new GrupoValue before the dataset is opened.
        CargarConfiguracionPoliza()
        CargarDataset()
        If objBookDataset IsNot Nothing Then GridControl1.DataSource = objBookDataset.HeaderTable
        CargarDatos()
    End Sub

    ''' <summary>Saves the entries once the header and detail fields are valid (xEBC790010's New policy).</summary>
    Public Sub SaveInfo(Optional ByVal AccountingSystemId As Integer = 0)
        ' OrElse stops at the first failure, so the detail fields are not validated when the
        ' header is invalid.
        If Not IsValidGeneric(objDocumentUI_Enc) OrElse Not IsValidGeneric(objDocumentUI_Det) Then Exit Sub
        objBookDataset.Update()
    End Sub

    ''' <summary>
    ''' The call order matters. CargarConfiguracionPoliza sets BookId and TemplateId, which
    ''' CargarLibro and CargarDataset read. CrearControles needs the book, the dataset and the
    ''' policy field list. CargarDatos needs the controls.
    ''' </summary>
    Public Sub LoadControls()
        Try
            Me.Cursor = Cursors.WaitCursor
            InicializaControles()
            objPolicyBAL = New CLS_PolicyBAL()
            ' Kept in a field because txtGrupo_Leave calls CargarConfiguracionPoliza again without
            ' reloading the policy.
            objPolicyInfo = objPolicyBAL.GetPolicyInfo(IdCaptura)
            CargarConfiguracionPoliza()
            CargarLibro()
            CargarDataset()
            CrearControles()
            CargarDatos()
            ' These checks run after the controls are built. With no capture-id or group field,
            ' the control disposes itself and stops there.
            If strCampoIdCaptura = String.Empty Then
                MessageBox.Show("", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                MyBase.Dispose()
                Exit Sub
            End If
            If strCampoGrupo = String.Empty Then
                MessageBox.Show("", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                MyBase.Dispose()
                Exit Sub
            End If
            ' A preset group repeats the Leave handling. That handler discards the dataset opened
            ' above and reopens it with the group filter, then rebinds the grid and header
            ' controls.
            If GrupoValue > 0 Then
                txtGrupo.Text = CStr(GrupoValue)
                txtGrupo_Leave(txtGrupo, New EventArgs())
            End If
            Dim i As Integer
            Dim ctrl As CTRL_BASE
            Dim objSinf As New CLS_ContabilidadElectronicaSINFbal()
            ' Disabled by default; only a nonzero project id from the SINF business object turns
            ' it on.
            btnGuardata.Enabled = False
            intIdGuardataProject = objSinf.GetIdGuardataProject()
            If intIdGuardataProject <> 0 Then
                btnGuardata.Enabled = True
            End If
            Me.Cursor = Cursors.Default
            ' Each grid column whose Name matches the literal gets a width of 450, and the view
            ' switches to auto column width.
            For i = 0 To GridView1.Columns.Count - 1
                If GridView1.Columns(i).Name.ToString() = "" Then
                    GridView1.OptionsView.ColumnAutoWidth = True
                    GridView1.Columns(i).Width = 450
                End If
            Next
            ' Each detail control's field is checked by name, and matching fields get their
            ' SpecialValidation replaced before any data is entered.
            For Each ctrl In pnlDetalle.Controls
                Dim strFieldName As String = ctrl.Field.FieldName
                If strFieldName = "" Then
                    ctrl.Field.SpecialValidation = ""
                End If
                If strFieldName = "" Then
                    ctrl.Field.SpecialValidation = ""
                End If
                ctrl = Nothing
            Next
        Catch ex As Exception
            ' Resets the cursor so a failure anywhere in the load does not leave the wait cursor
            ' showing.
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message & "")
        End Try
    End Sub

    Public Sub ControlMessaging(sender As Object, e As CLS_MessageEventArgs)
        ' Only the message text is forwarded, in a new args object; the original sender is passed
        ' through unchanged.
        RaiseEvent My_Message(sender, New CLS_MessageEventArgs(e.Message))
    End Sub

    Private Sub CargarConfiguracionPoliza()
        Try
            ' Reads objPolicyInfo, so LoadControls must load it first. The policy's ids overwrite
            ' any BookId or TemplateId set by the caller.
            intBookIdPoliza = objPolicyInfo.BookId
            intTemplateIdPoliza = objPolicyInfo.TemplateId
            BookId = intBookIdPoliza
            TemplateId = intTemplateIdPoliza
            lstCamposPoliza = objPolicyBAL.GetFieldsConfiguration(CStr(IdCaptura))
            ' A lookup that fails throws before the later field names are assigned, so those
            ' fields keep their earlier values. The error is only shown in a message box.
            strCampoIdCaptura = objPolicyBAL.GetIdCapturaField(lstCamposPoliza).FieldName
            strCampoGrupo = objPolicyBAL.GetGroupField(lstCamposPoliza).FieldName
            If GrupoValue > 0 Then
                ' The filter combines the capture-id field with IdCaptura and the group field with
                ' GrupoValue. It is built only for a positive group.
                strFiltro = String.Format("", strCampoIdCaptura, IdCaptura, strCampoGrupo, GrupoValue)
            End If
            strCampoCargo = objPolicyBAL.GetChargeField(lstCamposPoliza).FieldName
            strCampoAbono = objPolicyBAL.GetCreditField(lstCamposPoliza).FieldName
        Catch ex As Exception
            MessageBox.Show(String.Format("", ex.Message))
        End Try
    End Sub

    Private Sub CargarLibro()
        Try
            ' A book already loaded is reused. A BookId of zero or less throws here, the message
            ' box shows the error, and objBook stays Nothing.
            If objBook Is Nothing Then
                If BookId > 0 Then
                    objBook = New CLS_Book().GetBook(BookId)
                Else
                    Throw New Exception("")
                End If
            End If
            ' When the policy gives no template, the book's own template is used.
            If TemplateId <= 0 Then
                TemplateId = objBook.TemplateId
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("", ex.Message))
        End Try
    End Sub

    Private Sub CargarDataset()
        ' Declared ahead so that the bare "Catch ex" below can reuse it as the catch variable.
        Dim ex As Exception
        Try
            ' Built only when absent; callers set the dataset to Nothing to force a reload with
            ' the current BookId and strFiltro.
            If objBookDataset Is Nothing Then
                objBookDataset = New CLS_BookDataset(BookId, strFiltro, "")
            End If
        Catch ex
            MessageBox.Show(ex.Message & "")
        End Try
    End Sub

    ''' <summary>
    ''' Lays out controls three per row, 240 px apart, with rows 20 px apart from y=10; header and
    ''' detail keep separate cursors. Trace: fields one to three land at x=0, 240 and 480 on y=10.
    ''' The counter then reads 4, so the fourth field resets to x=0, y=30.
    ''' </summary>
    Private Sub CrearControles()
        Dim campo As CLS_Template_Fields
        Dim intXEnc As Integer = 0
        Dim intYEnc As Integer = 10
        Dim intColEnc As Integer = 1
        Dim intXDet As Integer = 0
        Dim intYDet As Integer = 10
        Dim intColDet As Integer = 1
        Try
            objDocumentUI_Enc = New CLS_Book_Document()
            objDocumentUI_Enc.HeaderPanel = pnlEncabezado
            objDocumentUI_Det = New CLS_Book_Document()
            objDocumentUI_Det.HeaderPanel = pnlDetalle
            ' With auto-population off, the grid shows only columns added through AgregarColumna,
            ' not every column of HeaderTable.
            GridView1.OptionsBehavior.AutoPopulateColumns = False
            GridControl1.DataSource = objBookDataset.HeaderTable
            lblTitulo.Text = String.Format("", objBook.Name)
            lblTituloSinf.Text = String.Empty
            ' The book's fixed fields are joined to the template's fields and sorted by tab index,
            ' so that lookups below can find either kind.
            colCampos = CLS_Template_Field_Collection.SortFieldsByTabIndex(New CLS_Book().GetFixedFields("") + CLS_Template_Field_Collection.getTemplateFields(TemplateId, ""))
            Dim strSeccion As String
            Dim campoInicial As New CLS_Template_Fields()
            ' The leading column gets a fixed width of 60 and appears only in the grid, with no
            ' input control.
            campoInicial = colCampos.GetField("", "E"c)
            campoInicial.Description = ""
            campoInicial.Width = 60
            AgregarColumna(campoInicial)
            If colCampos IsNot Nothing AndAlso colCampos.Count > 0 Then
                ' Controls are created in the order of the policy's field configuration, not in
                ' tab-index order.
                For Each campoConfig As CLS_PolicyFieldConfigInfo In lstCamposPoliza
                    Dim strCampo As String = String.Empty
                    strCampo = campoConfig.FieldName
                    campo = New CLS_Template_Fields()
                    campo = colCampos.GetField(strCampo, "E"c)
                    ' A configured field is skipped when the template lacks it or the dataset has
                    ' no column of that name.
                    If campo IsNot Nothing AndAlso objBookDataset.HeaderTable.Columns.Contains(campo.FieldName) Then
                        strSeccion = campoConfig.SectionType
                        ' The charge and credit fields only supply their descriptions to these
                        ' labels; they still get controls below like any other field.
                        If campo.FieldName = strCampoCargo Then
                            lblCargo.Text = campo.Description
                        End If
                        If campo.FieldName = strCampoAbono Then
                            lblAbono.Text = campo.Description
                        End If
                        ' The group and capture-id fields get no control, because txtGrupo and
                        ' IdCaptura supply those values.
                        If campo.FieldName <> strCampoGrupo AndAlso campo.FieldName <> strCampoIdCaptura Then
                            ' The clamped width applies to both the control and the grid column: a
                            ' width of 150 becomes 112, while 80 stays 80.
                            If campo.Width > 112 Then
                                campo.Width = 112
                            End If
                            ' The trimmed, upper-cased field type picks the control class: text,
                            ' date, key or number.
                            Select Case campo.FieldType.Trim().ToUpper()
                                Case ""
                                    If strSeccion = "" Then
                                        If intColEnc > 3 Then
                                            intColEnc = 1
                                            intXEnc = 0
                                            intYEnc = intYEnc + 20
                                        End If
                                        campo.Coord_X = intXEnc
                                        campo.Coord_Y = intYEnc
                                        intXEnc = intXEnc + 240
                                        intColEnc = intColEnc + 1
                                        ' A control built with objDocumentUI_Enc is checked as
                                        ' part of the header when SaveInfo validates.
                                        Dim ctrlTextoEnc As New CTRL_TEXTO(campo, objDocumentUI_Enc)
                                        ctrlTextoEnc.Book = objBook
                                        pnlEncabezado.Controls.Add(ctrlTextoEnc)
                                        AddHandler ctrlTextoEnc.My_Message, AddressOf ControlMessaging
                                    End If
                                    If strSeccion = "" Then
                                        ' Detail fields use their own row and column counters, so
                                        ' both panels start their layout at x=0, y=10.
                                        If intColDet > 3 Then
                                            intColDet = 1
                                            intXDet = 0
                                            intYDet = intYDet + 20
                                        End If
                                        campo.Coord_X = intXDet
                                        campo.Coord_Y = intYDet
                                        intXDet = intXDet + 240
                                        intColDet = intColDet + 1
                                        Dim ctrlTextoDet As New CTRL_TEXTO(campo, objDocumentUI_Det)
                                        ctrlTextoDet.Book = objBook
                                        pnlDetalle.Controls.Add(ctrlTextoDet)
                                        AddHandler ctrlTextoDet.My_Message, AddressOf ControlMessaging
                                        ' Only detail-section fields become grid columns;
                                        ' header-only fields appear just in pnlEncabezado.
                                        AgregarColumna(campo)
                                    End If
                                Case ""
                                    If strSeccion = "" Then
                                        If intColEnc > 3 Then
                                            intColEnc = 1
                                            intXEnc = 0
                                            intYEnc = intYEnc + 20
                                        End If
                                        campo.Coord_X = intXEnc
                                        campo.Coord_Y = intYEnc
                                        intXEnc = intXEnc + 240
                                        intColEnc = intColEnc + 1
                                        Dim ctrlFechaEnc As New CTRL_FECHA(campo, objDocumentUI_Enc)
                                        ctrlFechaEnc.Book = objBook
                                        pnlEncabezado.Controls.Add(ctrlFechaEnc)
                                        AddHandler ctrlFechaEnc.My_Message, AddressOf ControlMessaging
                                    End If
                                    If strSeccion = "" Then
                                        If intColDet > 3 Then
                                            intColDet = 1
                                            intXDet = 0
                                            intYDet = intYDet + 20
                                        End If
                                        campo.Coord_X = intXDet
                                        campo.Coord_Y = intYDet
                                        intXDet = intXDet + 240
                                        intColDet = intColDet + 1
                                        Dim ctrlFechaDet As New CTRL_FECHA(campo, objDocumentUI_Det)
                                        ctrlFechaDet.Book = objBook
                                        pnlDetalle.Controls.Add(ctrlFechaDet)
                                        AddHandler ctrlFechaDet.My_Message, AddressOf ControlMessaging
                                        AgregarColumna(campo)
                                    End If
                                Case ""
                                    If strSeccion = "" Then
                                        If intColEnc > 3 Then
                                            intColEnc = 1
                                            intXEnc = 0
                                            intYEnc = intYEnc + 20
                                        End If
                                        campo.Coord_X = intXEnc
                                        campo.Coord_Y = intYEnc
                                        intXEnc = intXEnc + 240
                                        intColEnc = intColEnc + 1
                                        Dim ctrlClaveEnc As New CTRL_CLAVE(campo, objDocumentUI_Enc)
                                        ctrlClaveEnc.Book = objBook
                                        pnlEncabezado.Controls.Add(ctrlClaveEnc)
                                        AddHandler ctrlClaveEnc.My_Message, AddressOf ControlMessaging
                                    End If
                                    If strSeccion = "" Then
                                        If intColDet > 3 Then
                                            intColDet = 1
                                            intXDet = 0
                                            intYDet = intYDet + 20
                                        End If
                                        campo.Coord_X = intXDet
                                        campo.Coord_Y = intYDet
                                        intXDet = intXDet + 240
                                        intColDet = intColDet + 1
                                        Dim ctrlClaveDet As New CTRL_CLAVE(campo, objDocumentUI_Det)
                                        ctrlClaveDet.Book = objBook
                                        pnlDetalle.Controls.Add(ctrlClaveDet)
                                        AddHandler ctrlClaveDet.My_Message, AddressOf ControlMessaging
                                        AgregarColumna(campo)
                                    End If
                                Case ""
                                    If strSeccion = "" Then
                                        If intColEnc > 3 Then
                                            intColEnc = 1
                                            intXEnc = 0
                                            intYEnc = intYEnc + 20
                                        End If
                                        campo.Coord_X = intXEnc
                                        campo.Coord_Y = intYEnc
                                        intXEnc = intXEnc + 240
                                        intColEnc = intColEnc + 1
                                        Dim ctrlNumeroEnc As New CTRL_NUMERO(campo, objDocumentUI_Enc)
                                        ctrlNumeroEnc.Book = objBook
                                        pnlEncabezado.Controls.Add(ctrlNumeroEnc)
                                        AddHandler ctrlNumeroEnc.My_Message, AddressOf ControlMessaging
                                    End If
                                    If strSeccion = "" Then
                                        If intColDet > 3 Then
                                            intColDet = 1
                                            intXDet = 0
                                            intYDet = intYDet + 20
                                        End If
                                        campo.Coord_X = intXDet
                                        campo.Coord_Y = intYDet
                                        intXDet = intXDet + 240
                                        intColDet = intColDet + 1
                                        Dim ctrlNumeroDet As New CTRL_NUMERO(campo, objDocumentUI_Det)
                                        ctrlNumeroDet.Book = objBook
                                        pnlDetalle.Controls.Add(ctrlNumeroDet)
                                        AddHandler ctrlNumeroDet.My_Message, AddressOf ControlMessaging
                                        AgregarColumna(campo)
                                    End If
                            End Select
                        End If
                    End If
                Next
                ' Appended after the loop, so this fixed column always comes last in the grid,
                ' also with width 60.
                Dim campoFinal As CLS_Template_Fields
                campoFinal = New CLS_Template_Fields()
                campoFinal = colCampos.GetField("", "E"c)
                campoFinal.Description = ""
                campoFinal.Width = 60
                AgregarColumna(campoFinal)
            Else
                ' With no template fields, the panels stay empty and only this message is shown.
                MessageBox.Show("")
            End If
        Catch ex As Exception
            MessageBox.Show("" & ex.Message)
        End Try
    End Sub

    Private Sub CargarPermisos()
        Dim objPermisoBAL As CLS_PermissionBAL
        Try
            objPermisoBAL = New CLS_PermissionBAL()
            ' If this returns Nothing, both permission flags keep their previous values.
            objPermisos = objPermisoBAL.GetUserPermissionsOverSinf()
            If objPermisos IsNot Nothing Then
                ' Position 0 holds the query permission and position 1 the edit permission.
                blnPermisoConsulta = objPermisos(0)
                blnPermisoEdicion = objPermisos(1)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("", ex.Message))
        End Try
    End Sub

End Class
End Namespace
