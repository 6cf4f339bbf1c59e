' Runs the manual entry form that hosts HeaderDetail_Editor and decides which of its toolbar and
' editor buttons stay usable. On its first Load it reads the policy configuration to find the
' accounting system, sets up and loads the editor, records the user as active, and reads the
' user's approval permission. It then disables saving when approval is missing, the accounting
' system blocks editing, or the project is "SINF". The bStart and bEnableEvents flags guard
' one-time setup and re-entry into handlers. lDetenerSalir works with bEnableEvents to decide
' whether FormClosing cancels a close, and closing deletes the active-user record.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.Sinf
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.Sinf
Imports LORVAVEX.MINETRA.WinForms.DORVOVIK.Classes
Imports LORVAVEX.EVRERA

Namespace eBook
Public Class xEBC790010
    Implements CoreFoundation.eBook.BusinessLayer.IPolicy

    Sub New()
        Me.InitializeComponent()
    End Sub

    ''' <summary>
    ''' When True while bEnableEvents is False, FormClosing cancels the close, and it defaults to
    ''' True.
    ''' </summary>
    Public lDetenerSalir As Boolean = True
    Private gPermisos As LORVAVEX.EVRERA.Classes.CLS_PERMISOS
    ''' <summary>
    ''' Defaults to True and is overwritten by GetPermissionUser with the first permission entry;
    ''' False disables the new and save buttons during Load.
    ''' </summary>
    Dim lAprobado As Boolean = True

    Private mintConfigurationId As Int32
    Property ConfigurationId() As Int32 Implements CoreFoundation.eBook.BusinessLayer.IPolicy.ConfigurationId
        Get
            Return mintConfigurationId
        End Get
        Set(ByVal value As Int32)
            mintConfigurationId = value
        End Set
    End Property
    Private mintGrupoValue As Integer
    Property GrupoValue() As Integer Implements CoreFoundation.eBook.BusinessLayer.IPolicy.GrupoValue
        Get
            Return mintGrupoValue
        End Get
        Set(ByVal value As Integer)
            mintGrupoValue = value
        End Set
    End Property
    Private mintAccountingSystemId As Int32
    Property AccountingSystemId() As Int32 Implements CoreFoundation.eBook.BusinessLayer.IPolicy.AccountingSystemId
        Get
            Return mintAccountingSystemId
        End Get
        Set(ByVal value As Int32)
            mintAccountingSystemId = value
        End Set
    End Property


    'Prpiedad de nombre de proyecto
    Private _ProjectName As String
    Public Property ProjectName As String Implements CoreFoundation.eBook.BusinessLayer.IPolicy.ProjectName
        Get
            Return _ProjectName
        End Get
        Set(value As String)
            _ProjectName = value
        End Set
    End Property

    ''' <summary>
    ''' Keeps the two toolbar buttons in opposite states, so Enabled = False leaves New disabled and
    ''' Automatic enabled, and True does the reverse.
    ''' </summary>
    Public Sub ChangePermissionPolice(ByVal Enabled As Boolean) Implements CoreFoundation.eBook.BusinessLayer.IPolicy.ChangePermissionPolice
        Me.NewPolicyBarButtonItem.Enabled = Enabled

        If Enabled = False Then
            Me.AutomaticPolicyBarButtonItem.Enabled = True
        Else
            Me.AutomaticPolicyBarButtonItem.Enabled = False
        End If

    End Sub

    Private Sub xEbcPolizasManual_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' bStart makes the setup run only on the first Load; clearing bEnableEvents makes the
        ' guarded handlers ignore clicks until Finally restores it.
        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Me.FormNameBarStaticItem.Caption = Me.Name
                Me.ProgramMessageBarStaticItem.Caption = My_Instructions
                Try
                    ' A ConfigurationId of zero or less throws into the Catch, which shows the
                    ' message; Finally still applies the SINF lockdown and restores the flag and
                    ' cursor.
                    If mintConfigurationId > 0 Then
                        Dim mAccounting As CLS_PolicyConfigInfo
                        mAccounting = New CLS_PolicyBAL().GetPolicyInfo(Me.ConfigurationId)

                        Me.AccountingSystemId = mAccounting.AccountingSystemId
                        ' IsAccountingSystem is only ever set to True here and is left unchanged
                        ' for a zero system id.
                        If Me.AccountingSystemId > 0 Then
                            HeaderDetail_Editor.IsAccountingSystem = True
                        End If
                        ' The editor's id, group and accounting flag must be assigned before
                        ' LoadControls reads them.
                        HeaderDetail_Editor.IdCaptura = Me.ConfigurationId
                        HeaderDetail_Editor.GrupoValue = Me.GrupoValue

                        HeaderDetail_Editor.LoadControls()
                        ProgramMessageBarStaticItem.Caption = My_Instructions

                        ' GetPermissionUser has to run before the lAprobado check below, or that
                        ' check would see only the default True.
                        ActiveUser()
                        GetPermissionUser()

                        Dim objCA As CLS_AccountingSystemBAL = New CLS_AccountingSystemBAL()
                        Dim objCAInfo As CLS_AccountingSystemInfo = New CLS_AccountingSystemInfo()

                        objCAInfo = objCA.GetEntityObjects(Me.AccountingSystemId)
                        ' If no accounting system record is found, neither the approval check nor
                        ' the edit lock is applied, so the buttons stay enabled even when
                        ' lAprobado is False.
                        If objCAInfo IsNot Nothing Then
                            If Me.lAprobado = False Then
                                NewPolicyBarButtonItem.Enabled = False
                                HeaderDetail_Editor.SavingBtn.Enabled = False
                            End If
                            ' The lock is a text flag and only the exact value "Si" disables new
                            ' and save.
                            If objCAInfo.lBloquearEditarPolizas = "Si" Then
                                NewPolicyBarButtonItem.Enabled = False
                                HeaderDetail_Editor.SavingBtn.Enabled = False
                            End If
                        End If

                        Dim objGConfig As CLS_GeneralConfigBAL = New CLS_GeneralConfigBAL()
                        Dim gConfig As CLS_GeneralConfigInfo = New CLS_GeneralConfigInfo()
                        gConfig = objGConfig.GetEntityObject()
                        ' The automatic button is hidden only when a general config exists and
                        ' does not block automatic policies; a missing config or a blocking one
                        ' shows it disabled, to be unlocked through its click handler.
                        If gConfig IsNot Nothing AndAlso gConfig.BlockAutomaticPolicies = False Then
                            AutomaticPolicyBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                        Else
                            AutomaticPolicyBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                            AutomaticPolicyBarButtonItem.Enabled = False
                        End If
                    Else
                        Throw New Exception(My_Mssgs(3))
                    End If
                Catch ex As Exception
                    MessageBox.Show(String.Format(My_Messages(0), ex.Message))
                Finally
                    ' This runs in Finally, so the four controls are disabled for project "SINF"
                    ' even when setup failed partway.
                    If ProjectName = "SINF" Then
                        NewPolicyBarButtonItem.Enabled = False
                        HeaderDetail_Editor.SavingBtn.Enabled = False
                        HeaderDetail_Editor.AdditionalBtn.Enabled = False
                        HeaderDetail_Editor.ListBtn.Enabled = False
                    End If

                    SetProgramMessage(String.Empty)
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs on every close and deletes by login, including when Load threw before ActiveUser saved
    ''' a record.
    ''' </summary>
    Private Sub xEbcPolizasManual_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Dim oActiveUsersBAL As CLS_ActiveUsersBAL = New CLS_ActiveUsersBAL()
        oActiveUsersBAL.Delete(gUsuario.Login)
    End Sub

    Private Sub NewPolicyBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles NewPolicyBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                ' A positive AccountingSystemId selects the SaveInfo overload that receives it;
                ' otherwise the parameterless one is used.
                If Me.AccountingSystemId > 0 Then
                    HeaderDetail_Editor.SaveInfo(Me.AccountingSystemId)
                Else
                    HeaderDetail_Editor.SaveInfo()
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format(My_Errors(3), ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub HeaderDetail_Editor_My_Message(ByVal sender As Object, ByVal e As LORVAVEX.EVRERA.EventArguments.CLS_MessageEventArgs) Handles HeaderDetail_Editor.My_Message
        SetProgramMessage(e.Message)
    End Sub

    ''' <summary>
    ''' F10 goes through PerformClick, so the same bEnableEvents guard as a mouse click applies, and
    ''' F5 asks the editor to change month.
    ''' </summary>
    Private Sub eBCPolizaManual_Forms_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F10 Then
            NewPolicyBarButtonItem.PerformClick()
        End If
        If e.KeyCode = Keys.F5 Then
            HeaderDetail_Editor.CambiarMes()
        End If
        ' Yes clears lDetenerSalir so the close goes through. No clears bEnableEvents and sets
        ' lDetenerSalir before calling Close, so FormClosing cancels it and re-enables events.
        If e.KeyCode = Keys.Escape Then
            If MessageBox.Show("Se salen estar seguro de salir", String.Empty, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                lDetenerSalir = False
                Me.Close()
            Else
                bEnableEvents = False
                lDetenerSalir = True
                Me.Close()
            End If
        End If
    End Sub

    Private Sub xEBC790010_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Cancels only when both conditions hold, for example when the Escape "No" path runs or
        ' while a handler has bEnableEvents False with the default lDetenerSalir True. A close
        ' with events enabled proceeds normally.
        If Not bEnableEvents Then
            If lDetenerSalir Then
                bEnableEvents = True
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub ActiveUser()
        Dim lstrUsuarioActivo As New CLS_ActiveUsersEntity
        Dim oActiveUsersBAL As New CLS_ActiveUsersBAL

        With lstrUsuarioActivo
            ' Rebuilding from components drops the fractional part of the current second.
            .FechaDeInicio = New DateTime(Now.Year, Now.Month, Now.Day, Now.Hour, Now.Minute, Now.Second)
            .IdCaptura = Me.ConfigurationId
            ' The section label and the configuration id identify where this user is active, and
            ' the record is keyed for deletion by login on close.
            .Seccion = My_label(89)
            .UsuarioActivo = gUsuario.Login
        End With
        oActiveUsersBAL.Save(lstrUsuarioActivo)
    End Sub

    Private Sub GetPermissionUser()
        Try
            Dim objPermissionBAL As CLS_PermissionBAL = New CLS_PermissionBAL()
            Me.gPermisos = objPermissionBAL.GetUserPermissionsOverSinf()
            If Me.gPermisos IsNot Nothing Then
                ' Only the first permission entry is used as the approval flag; a Nothing result
                ' keeps the default True.
                Me.lAprobado = Me.gPermisos(0)
            End If
        Catch ex As Exception
            ' Errors are shown but swallowed, so Load continues with lAprobado unchanged.
            MessageBox.Show(String.Format(My_Errors(20), ex.Message))
        End Try
    End Sub

    Private Sub AutomaticPolicyBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles AutomaticPolicyBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                ' A level-1 user unlocks New and Save directly, while any other level must confirm
                ' and log in as a supervisor.
                If gUsuario.Nivel = 1 Then
                    NewPolicyBarButtonItem.Enabled = True
                    AutomaticPolicyBarButtonItem.Enabled = False
                    HeaderDetail_Editor.SavingBtn.Enabled = True
                Else
                    If MessageBox.Show("Se requiere un permiso de supervisor para continuar. ¿Deseas ingresar tu usuario y contraseña para continuar?", "Aviso", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                        Dim lClassLogin As Object = New Classes.CLS_USUARIO
                        Dim objGeneralClassBAL As New CLS_User
                        ' Login fills lClassLogin, which is typed Object, so reading Nivel below
                        ' is late-bound.
                        If objGeneralClassBAL.Login(lClassLogin, Me, False, Nothing, String.Empty) Then
                            ' Only a login whose level is 1 unlocks the buttons; a failed login
                            ' does nothing further and a lower level gets the
                            ' insufficient-permission notice.
                            If lClassLogin.Nivel = 1 Then
                                NewPolicyBarButtonItem.Enabled = True
                                AutomaticPolicyBarButtonItem.Enabled = False
                                HeaderDetail_Editor.SavingBtn.Enabled = True
                            Else
                                MessageBox.Show("El permiso es insuficiente para generar pólizas automáticas.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format(My_Errors(30), ex.Message), "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub
End Class
End Namespace
