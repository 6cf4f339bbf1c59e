Imports DevExpress.XtraEditors.Controls
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.Classes.DataLayer
Imports LORVAVEX.EVRERA.Classes.Notifications
Imports LORVAVEX.EVRERA.ControlsUI.FormLibraries.USUARIO
Imports LORVAVEX.EVRERA.DataLayer
Imports LORVAVEX.EVRERA.MainFunctions
Imports LORVAVEX.EVRERA.Enumeraciones.Approuve
Namespace CRM.Forms
Partial Public Class xCRC150011
    Inherits eBookGeneralRibbonForm

    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents barCreateClientBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem3 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup3 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
#Region "Variables"
    Private mClientId As Integer
    Private mCoreBusiness As DataTable
    Private mCountry As DataTable
    Private mState As DataTable
    Private mExecutives As DataTable
    Private mMarketSegment As DataTable
    Private mStatus As DataTable
    Private mAdditionalBooks As List(Of CLS_CustomerAdditionalInfo)
#End Region
#Region "Atributos"

    ''' <summary>
    ''' Obtiene o establece la clave del registro del cliente recién insertado
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ClientId() As Integer
        Get
            Return mClientId
        End Get
        Set(ByVal value As Integer)
            mClientId = value
        End Set
    End Property

    ''' <summary>
    ''' Obtiene o establece los datos de los puestos del negocio
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property dtCoreBusiness() As DataTable
        Get
            Return mCoreBusiness
        End Get
        Set(ByVal value As DataTable)
            mCoreBusiness = value
        End Set
    End Property

    ''' <summary>
    ''' Obtiene o establece los datos de los países para la creación de clientes
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property dtCountry() As DataTable
        Get
            Return mCountry
        End Get
        Set(ByVal value As DataTable)
            mCountry = value
        End Set
    End Property

    ''' <summary>
    ''' Obtiene o establece los datos de los estados
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property dtState() As DataTable
        Get
            Return mState
        End Get
        Set(ByVal value As DataTable)
            mState = value
        End Set
    End Property

    ''' <summary>
    ''' Obtiene o establece el listado de ejecutivos
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property dtExecutives() As DataTable
        Get
            Return mExecutives
        End Get
        Set(ByVal value As DataTable)
            mExecutives = value
        End Set
    End Property

    ''' <summary>
    ''' Obtiene o establece el catálogo de segmentos de mercado
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property dtMarketSegment() As DataTable
        Get
            Return mMarketSegment
        End Get
        Set(ByVal value As DataTable)
            mMarketSegment = value
        End Set
    End Property

    ''' <summary>
    ''' Obtiene o establece el catálogo de estatus de cliente
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property dtStatus() As DataTable
        Get
            Return mStatus
        End Get
        Set(ByVal value As DataTable)
            mStatus = value
        End Set
    End Property

    ''' <summary>
    ''' Obtiene o establece una lista de libros a asignarse al cliente
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property AdditionalBooks As List(Of CLS_CustomerAdditionalInfo)
        Get
            Return mAdditionalBooks
        End Get
        Set(ByVal value As List(Of CLS_CustomerAdditionalInfo))
            mAdditionalBooks = value
        End Set
    End Property
#End Region

#Region "xCRC150011_Load"
    ''' <summary>
    ''' Evento que se desencadena en la carga del formulario
    ''' </summary>
    ''' <param name="sender">Componente que genera el evento</param>
    ''' <param name="e">Argumentos del evento</param>
    ''' <remarks></remarks>
    Private Sub xCRC150011_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The load body runs only once. bStart is cleared before anything else, so a failed load
        ' is not retried.
        If Not bStart Then Exit Sub
        bStart = False
        If Not bEnableEvents Then Exit Sub
        Try
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            FormNameBarStaticItem.Caption = Name
            Text = Lang.GEN_Cliente

            If Not [GLOBAL].gUsuario Is Nothing Then
                ' Users whose Nivel is not 1 get every LookUpEdit and TextEdit in layoutEstudiante
                ' set to read-only. The type check is exact, so editors derived from these types
                ' stay editable.
                If CType([GLOBAL].gUsuario, CLS_ELEMENTO).Nivel <> 1 Then
                    For Each layoutItem As DevExpress.XtraLayout.BaseLayoutItem In lciClient.Items
                        Dim item As DevExpress.XtraLayout.LayoutControlItem = TryCast(layoutItem, DevExpress.XtraLayout.LayoutControlItem)
                        If item Is Nothing Then Continue For
                        If GetType(DevExpress.XtraEditors.LookUpEdit).Equals(item.Control.GetType()) OrElse _
                            GetType(DevExpress.XtraEditors.TextEdit).Equals(item.Control.GetType()) Then
                            ' Late-bound call; both editor types expose Properties.ReadOnly.
                            CType(item.Control, Object).Properties.ReadOnly = True
                        End If
                    Next
                End If
            End If

            GeneralConfig = CLS_GeneralConfigBAL.GetEntityObject()

            'Configuración de estudiante
            BookDS = New CLS_BookDataset(CType(New CLS_Book, CLS_Book).GetId(CLS_Book.const_sClave))
            If Not BookDS Is Nothing AndAlso Not BookDS.HeaderTable Is Nothing Then
                Dim iCount As Integer = BookDS.HeaderTable.Rows.Count
            End If
            'Configuración para la unificación de las bases de datos
            ClientConfiguration = New CLS_ClientConfiguration


            BindControls()

            'Carga la información de los controles dependientes
            CreateFields()

            'Carga los valores de los controles predeterminados
            CargarValoresIniciales()
            'Mensaje inicial
            SetProgramMessage(Lang.GEN_SearchClient)


            ' Runs last, after the controls are bound and filled.
            FindClient()
        Catch ex As Exception
            ' A load error is reported, but the form stays open with whatever was loaded.
            MessageBox.Show(String.Format(Lang.Msg_LoadingControls, ex.Message))
        Finally
            SetProgramMessage(String.Empty)
            Cursor = Cursors.Default
            bEnableEvents = True
        End Try
    End Sub
#End Region

#Region "CreateClientBarButtonItem_ItemClick"
    Private Sub CreateClientBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barCreateClientBarButtonItem.ItemClick
        If Not bEnableEvents Then Exit Sub
        Try
            ' Blocks re-entry, such as a second click, while the save is in progress. The Finally
            ' block always turns events back on.
            bEnableEvents = False
            Cursor = Cursors.WaitCursor

            Dim GeneralConfigInfo As CLS_GeneralConfigInfo = Nothing

            If ValidarDataEncabezado() Then

                ' A ClientId of 0 means no client has been saved yet. Only then is a code
                ' generated. Once a save has set the id, a later click keeps the typed key.
                Dim AddAutomaticKey As Boolean = (ClientId = 0)

                ' Read again at click time, apart from the GeneralConfig loaded on open, and this
                ' copy is what gets saved with the new next code.
                GeneralConfigInfo = CLS_GeneralConfigBAL.GetEntityObject

                If AddAutomaticKey Then
                    Dim ClientNextCode As String = GeneralConfigInfo.ClientNextCode

                    ' An empty stored next code falls back to the default initial code.
                    If String.IsNullOrEmpty(ClientNextCode) Then
                        txtClave.Text = Lang.GEN_DefaultInitialCode
                    Else
                        txtClave.Text = ClientNextCode
                    End If

                    'Genera una clave única
                    Do
                        Dim daoClient As New CLS_ClientDAL
                        Dim ClientFilter As New CLS_ClientInfo

                        ClientFilter.Clave = txtClave.Text
                        Dim lst As List(Of CLS_ClientInfo) = daoClient.FindBy(ClientFilter)

                        If lst Is Nothing Then
                            'Error
                            Exit Do
                        ElseIf lst.Count <= 0 Then
                            Exit Do
                        End If

                        txtClave.Text = CLS_AlphaNumericCodes.GetNextCode36(txtClave.Text)
                    Loop
                End If

                SetProgramMessage(Lang.GEN_CreatingClient)

                ClearErrors()

                ControlSaveComponentMngr.Save()

                'Si se dio de alta un nuevo cliente entonces dar de alta
                If Not IsDBNull(ControlSaveComponentMngr.dtEnc.Rows(0)(CLS_ControlSaveComponentMngr.Schema.colEnc_ClientId)) Then

                    ClientId = CType(ControlSaveComponentMngr.dtEnc.Rows(0)(CLS_ControlSaveComponentMngr.Schema.colEnc_ClientId), Integer)
                End If

                ' If the save gave no id, ClientId stays 0. In that case nothing else runs and no
                ' message is shown.
                If ClientId > 0 Then

                    'Actualizar siguiente clave automática
                    If AddAutomaticKey Then
                        ' Stores the code after the one just used, so the next new client starts
                        ' past it. This runs only when the key was generated here and the save
                        ' produced an id.
                        GeneralConfigInfo.ClientNextCode = CLS_AlphaNumericCodes.GetNextCode36(txtClave.Text)
                        CLS_GeneralConfigBAL.Save(GeneralConfigInfo)
                    End If

                    'Agregar referencia hacia el cliente a los registros nuevos:
                    'No se puede asignar la referencia al principio pues con SaveComponents no se puede actualizar
                    'un registro recién creado (falla, pues en la inserción de SaveComponents, este campo se excluye)
                    Dim Rows() As DataRow = BookDS.HeaderTable.Select(String.Empty, String.Empty, DataViewRowState.Added)

                    ' Only rows added in this session get the client id. Rows that already exist
                    ' keep their current reference.
                    If Not Rows Is Nothing AndAlso Rows.Length > 0 Then
                        For Each CurrentRow As DataRow In Rows
                            ' The client reference is set only after the save because
                            ' SaveComponents leaves this field out when it inserts, and the new id
                            ' only exists once the save has run. It must be set before
                            ' BookDataset.Update so the update writes the link.
                            CurrentRow(CLS_BookDataset.ColumnClientId) = ClientId
                        Next
                    End If

                    'Actualiza el registro original desde donde se realizó
                    'la migración (ó solicitud):
                    BookDS.Update()

                    'Genera la cuenta automática de clientes:
                    GenerateClientCounter()

                    'Crea una copia del cliente en FRONT
                    Dim sFrontErrors As String = String.Empty

                    If GeneralConfigInfo.AllowFrontReplication Then

                        SetProgramMessage(Lang.GEN_Front_CreatingClient)
                        sFrontErrors = ReplicateCompanyHotels()
                    End If

                    If String.IsNullOrEmpty(sFrontErrors) Then
                        MessageBox.Show(Lang.GEN_SuccessfullyClientCreated, Name, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        DialogResult = Windows.Forms.DialogResult.OK
                        Close()
                    Else
                        MessageBox.Show(String.Format(Lang.Msg_WarningSuccessfullyErrorClientCreated, strProgramName, sFrontErrors))
                        ' Replication errors do not undo the client, which is already saved. The
                        ' result is still OK. Setting DialogResult on a form shown with ShowDialog
                        ' also closes it.
                        DialogResult = Windows.Forms.DialogResult.OK
                    End If
                End If
            End If
        Catch Ex As Exception
            ' Steps already written to the database before the error are not undone here.
            MessageBox.Show(String.Format(Lang.Msg_ErrorCreatingClient, Ex.Message))
        Finally

            SetProgramMessage(String.Empty)
            Cursor = Cursors.Default
            bEnableEvents = True
        End Try

    End Sub
#End Region

#Region "AllowNumbers"
    Private Sub AllowNumbers(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Only keys for which Char.IsDigit is true get through, and that includes Unicode digits
        ' other than 0 to 9.
        If Not Char.IsDigit(e.KeyChar) Then e.Handled = True
    End Sub
#End Region

#Region "tePrimaryEmail_Validating"
    ''' <summary>
    ''' Evento que se desencadena en la validación de la cuenta de correo primaria
    ''' </summary>
    ''' <param name="sender">Componente que genera el evento</param>
    ''' <param name="e">Argumentos del evento</param>
    ''' <remarks></remarks>
    Private Sub tePrimaryEmail_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If Not CLS_Email.IsValidEmailAddress(sender.Text) Then
            MessageBox.Show(Lang.GEN_WarningInvalidEmail)
            ' Cancelling keeps focus in the field until the address passes the check.
            e.Cancel = True
        End If
    End Sub
#End Region

End Class
End Namespace
