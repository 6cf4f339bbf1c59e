' The CRM client window (xCRC150011.vb, .ButtonEvents.vb, .BindingAndValidation.vb and .BooksAndReplication.vb) of
' information requests and follow-up: its constructor and the events it joins (load, the follow-up buttons, the
' configured buttons), and the fields and helpers that the four pieces call.
Namespace CRM.Forms
Partial Public Class xCRC150011

    ''' <summary>The client's CRM settings, read on load.</summary>
    Private GeneralConfig As CoreFoundation.CRM.EntityObjects.CLS_GeneralConfigInfo
    ''' <summary>The requests book (CLS_Book.const_sClave): the rows added in this session take the new client's id on save.</summary>
    Private BookDS As CLS_BookDataset
    Private ClientConfiguration As CoreFoundation.Welravia.BusinessLayer.CLS_ClientConfiguration
    ''' <summary>The program named in the message of a client saved with replication errors.</summary>
    Private ReadOnly strProgramName As String = Application.ProductName

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        AddHandler Load, AddressOf xCRC150011_Load
        AddHandler btnShowTasks.ItemClick, AddressOf btnShowTasks_ItemClick
        AddHandler btnNewSchedule.ItemClick, AddressOf btnNewSchedule_ItemClick
        AddHandler btnNewTask.ItemClick, AddressOf btnNewTask_ItemClick
    End Sub

    ''' <summary>The client's header document saves the bound fields (the save reads the new client's id from it).</summary>
    Private ReadOnly Property ControlSaveComponentMngr As CLS_Book_Document
        Get
            Return eb
        End Get
    End Property

    ''' <summary>The names that the save reads from the saved header.</summary>
    Private NotInheritable Class CLS_ControlSaveComponentMngr
        Public NotInheritable Class Schema
            ''' <summary>The header's key: the saved client's id.</summary>
            Public Const colEnc_ClientId As String = "CVE_ENC"
        End Class
    End Class

    ''' <summary>The provider's editors that Reset/Commit/Lock/Toggle act on, in the order the handlers list them.</summary>
    Private ReadOnly Property ProviderFields As DevExpress.XtraEditors.BaseEdit()
        Get
            Return {txtNumDocto, txtRFC, deCreated, txtRegistrationDate, txtGCName, deGCdeCreated, txtGCAmount, prilazaActive}
        End Get
    End Property

    ''' <summary>Takes back an edit: a bound editor returns to its row's value, an unbound one to DefaultValue.</summary>
    Private Sub ResetControl(ByVal ctl As DevExpress.XtraEditors.BaseEdit, ByVal DefaultValue As String)
        If ctl.DataBindings.Count > 0 Then
            ctl.DataBindings(0).BindingManagerBase.CancelCurrentEdit()
        Else
            ctl.EditValue = DefaultValue
        End If
    End Sub

    ''' <summary>Keeps an edit: an empty editor takes DefaultValue, and a bound one writes into its row.</summary>
    Private Sub CommitControl(ByVal ctl As DevExpress.XtraEditors.BaseEdit, ByVal DefaultValue As String)
        If ctl.EditValue Is Nothing OrElse IsDBNull(ctl.EditValue) OrElse String.IsNullOrEmpty(CStr(ctl.EditValue)) Then ctl.EditValue = DefaultValue
        If ctl.DataBindings.Count > 0 Then ctl.DataBindings(0).BindingManagerBase.EndCurrentEdit()
    End Sub

    Private Sub LockFields()
        For Each Field As DevExpress.XtraEditors.BaseEdit In ProviderFields
            Field.Properties.ReadOnly = True
        Next
    End Sub

    Private Sub ToggleFields()
        For Each Field As DevExpress.XtraEditors.BaseEdit In ProviderFields
            Field.Properties.ReadOnly = Not Field.Properties.ReadOnly
        Next
    End Sub

    ''' <summary>A provider is kept only with a valid RFC (the check txtRFC_Validating makes).</summary>
    Private Function ValidateProvider() As Boolean
        If LORVAVEX.EVRERA.BusinessLayer.CLS_RegEx.IsRFCValid(txtRFC.Text.Trim) Then Return True
        MessageBox.Show("Ingrese un RFC válido")
        txtRFC.Focus()
        Return False
    End Function

    ''' <summary>The parts of the window that its configuration holds: the additional books' pages and the configured buttons.</summary>
    Private Sub CargarValoresIniciales()
        CreateAdditionalBooks()
        CreateButtons()
    End Sub

    ''' <summary>A new client starts at its name; an existing one BindControls has already found by ClientId.</summary>
    Private Sub FindClient()
        If ClientId <= 0 Then txtName.Select()
    End Sub

    ''' <summary>Clears the error marks of the client's fields before a save.</summary>
    Private Sub ClearErrors()
        For Each Item As DevExpress.XtraLayout.BaseLayoutItem In lciClient.Items
            Dim Editor = TryCast(TryCast(Item, DevExpress.XtraLayout.LayoutControlItem)?.Control, DevExpress.XtraEditors.BaseEdit)
            If Editor IsNot Nothing Then Editor.ErrorText = String.Empty
        Next
    End Sub

    ''' <summary>
    ''' The client's automatic account, which the save generates once the client has an id ("Genera la cuenta automática
    ''' de clientes"). What that account is made of is in no part, so nothing is generated here.
    ''' </summary>
    Private Sub GenerateClientCounter()
    End Sub

End Class
End Namespace
