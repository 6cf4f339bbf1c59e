' Lists users in a DevExpress grid and lets the ribbon create, edit, delete, export, print and
' search them, and open related HSEQ and project forms for the focused user. RefreshGrid loads the
' user table from CLS_User and adds a name column, one lookup per row, through
' ComputeWeekDayAndScheduleDate. It runs after load and after each dialog that may change data.
' Most handlers share the bEnableEvents flag: each clears it on entry, exits if it is already
' clear, and sets it back in Finally, so a second click during work is ignored.
Imports LORVAVEX.MINETRA.CoreFoundation
Imports DevExpress.XtraGrid.Columns
Imports LORVAVEX.MINETRA.WinForms.Common

Namespace DORVOVIK.Forms
Public Class xPWC270010
    Inherits eBookGeneralRibbonForm

#Region "Constructors"

    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

#End Region

#Region "Control Events Handlers"

    ''' <summary>
    ''' Runs the first grid load under two guards. bStart is cleared while the load runs and set
    ''' again in Finally, so a nested Load call exits at once. bEnableEvents keeps ribbon handlers
    ''' that check it from starting during the load.
    ''' </summary>
    Private Sub xPWC270010_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If bStart Then
            bStart = False
        Else
            Exit Sub
        End If

        If bEnableEvents = False Then
            Exit Sub
        Else
            bEnableEvents = False
        End If

        SetProgramMessage("Cargando Pantalla")

        FormNameBarStaticItem.Caption = Me.Name

        ' The find panel is shown at start; search_Click only shows it again after the user closes
        ' it.
        GridView.ShowFindPanel()

        Try

            RefreshGrid()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            bEnableEvents = True
            bStart = True
            SetProgramMessage(String.Empty)
        End Try

    End Sub


    ''' <summary>
    ''' Opens the user editor with no initials set. The grid is reloaded whatever the dialog result,
    ''' so a user saved in it shows up at once.
    ''' </summary>
    Private Sub crear_Click(ByVal Sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles RibbonButtonCrear.ItemClick

        Dim userForm As xPWC100012 = New xPWC100012()
        userForm.ShowDialog()
        RefreshGrid()

    End Sub


    ''' <summary>
    ''' Edit goes through the same path as a double-click on the grid, so both entry points act the
    ''' same.
    ''' </summary>
    Private Sub update_Click(ByVal Sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles RibbonButtonUpdate.ItemClick

        pwcGrid_DoubleClick(Me, New EventArgs)

    End Sub


    ''' <summary>
    ''' Deletes the focused user after a Yes/No prompt that shows the full name. Nothing happens
    ''' when no row is focused or the user answers No.
    ''' </summary>
    Private Sub eliminar_Click(ByVal Sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles RibbonButtonDelete.ItemClick

        If GridView.GetFocusedRow IsNot Nothing Then

            If MessageBox.Show(String.Format("¿Está usted seguro de querer ELIMINAR al siguiente usuario?" & ControlChars.CrLf & "{0}",
                GridView.GetFocusedRowCellDisplayText(GridColumnFullName)),
                "DORVOVIK", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

                ' This first check compares the grid's display text exactly, so "VC" is stopped
                ' here. A row showing "vc" passes it but is stopped by the case-insensitive check
                ' on the loaded object below, with a different message.
                If GridView.GetFocusedRowCellDisplayText(GridColumnInitials) <> "VC" Then

                    Dim userId As Integer = CInt(GridView.GetFocusedRowCellValue(GridColumnUserId))

                    ' Ids of zero or less skip the lookup and the delete without any message.
                    If userId > 0 Then

                        Dim userObject As LORVAVEX.EVRERA.Classes.CLS_USUARIO = LORVAVEX.EVRERA.Classes.CLS_USUARIO.GetUserById_(userId)

                        If userObject IsNot Nothing Then

                            If String.Compare(userObject.Iniciales, "VC", True) = 0 Then
                                MessageBox.Show("El Usuario VC no se puede modificar.")
                                Exit Sub
                            End If

                            ' A Delete result of zero or less gives no message and no refresh, so
                            ' the grid stays as it was.
                            If userObject.Delete > 0 Then
                                MessageBox.Show("El Usuario ha sido eliminado.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                RefreshGrid()
                            End If

                        End If

                    End If

                Else
                    MessageBox.Show("El usuario VC no se puede eliminar.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            End If

        End If
    End Sub

    ''' <summary>
    ''' Exports the whole grid control, not only the focused row, and opens the file.
    ''' </summary>
    Private Sub exportar_Click(ByVal Sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles RibbonButtonExcelExport.ItemClick

        Common.Classes.CLS_Excel.ExportAndOpenExcelFile(pwcGrid)

    End Sub

    ''' <summary>
    ''' Opens the editor for the focused user. The user is loaded by id through a CLS_User built
    ''' with the pass connection string, and the editor gets only the initials. Users with empty
    ''' initials, or ids not found, open nothing. The grid is reloaded after the dialog closes.
    ''' </summary>
    Private Sub pwcGrid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles pwcGrid.DoubleClick

        If GridView.GetFocusedRow IsNot Nothing Then

            Dim userId As Integer = CInt(GridView.GetFocusedRowCellValue(GridColumnUserId))

            If userId > 0 Then

                Dim _clsuser As CoreFoundation.DORVOVIK.BusinessLayer.CLS_User = New CoreFoundation.DORVOVIK.BusinessLayer.CLS_User(LORVAVEX.EVRERA.GLOBAL.CONFIG.PassConnectionString)

                ' The instance created here is replaced by the GetEntityObject result on the next
                ' statement.
                Dim _clsUserInfo As CoreFoundation.DORVOVIK.EntityObjects.CLS_UserInfo = New CoreFoundation.DORVOVIK.EntityObjects.CLS_UserInfo

                _clsUserInfo = _clsuser.GetEntityObject(userId)

                If _clsUserInfo Is Nothing Then Exit Sub

                Dim userInitials = _clsUserInfo.Initials

                If Not String.IsNullOrEmpty(userInitials) Then

                    Dim _xPWC100012 As xPWC100012 = New xPWC100012() With
                    {
                        .UserInitialsParm = userInitials
                    }

                    _xPWC100012.ShowDialog()

                    RefreshGrid()

                End If

            End If

        End If

    End Sub


    Private Sub search_Click(ByVal Sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles RibbonButtonFind.ItemClick

        GridView.ShowFindPanel()

    End Sub


    ''' <summary>
    ''' Looks the user up by the initials the grid shows. It opens xPWC180011 only if a user with
    ''' non-empty initials comes back. This handler does not check bEnableEvents and has no Try, so
    ''' an exception from the lookup leaves the handler.
    ''' </summary>
    Private Sub computeHSEQ(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles RibbonButtonProjectsOpen.ItemClick

        If GridView.GetFocusedRow IsNot Nothing Then

            Dim Initials = GridView.GetFocusedRowCellDisplayText(GridColumnInitials).ToString()

            Dim _clsuser As CoreFoundation.DORVOVIK.BusinessLayer.CLS_User = New CoreFoundation.DORVOVIK.BusinessLayer.CLS_User(LORVAVEX.EVRERA.GLOBAL.CONFIG.PassConnectionString)

            Dim _clsUserInfo As CoreFoundation.DORVOVIK.EntityObjects.CLS_UserInfo = New CoreFoundation.DORVOVIK.EntityObjects.CLS_UserInfo

            _clsUserInfo = _clsuser.GetUser(Initials)

            If _clsUserInfo IsNot Nothing Then

                If Not String.IsNullOrEmpty(_clsUserInfo.Initials) Then

                    ' Using disposes the form when the modal dialog returns.
                    Using _formularioXPWC180011 As xPWC180011 = New xPWC180011 With
                    {
                        .userInitials = Initials
                    }
                        _formularioXPWC180011.ShowDialog()
                    End Using

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Same lookup as computeHSEQ, but it opens the HSEQ update form with the initials as the
    ''' suggested user. It runs under the bEnableEvents guard with a wait cursor. Errors are shown
    ''' in a message box, and Finally restores the cursor and the flag.
    ''' </summary>
    Private Sub updatehsq(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles RibbonButtonHSEQUpdate.ItemClick

        If bEnableEvents Then
            bEnableEvents = False
        Else
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor

        Try

            If GridView.GetFocusedRow IsNot Nothing Then

                Dim Initials = GridView.GetFocusedRowCellDisplayText(GridColumnInitials).ToString()

                Dim _clsuser As CoreFoundation.DORVOVIK.BusinessLayer.CLS_User = New CoreFoundation.DORVOVIK.BusinessLayer.CLS_User(LORVAVEX.EVRERA.GLOBAL.CONFIG.PassConnectionString)

                Dim _clsUserInfo As CoreFoundation.DORVOVIK.EntityObjects.CLS_UserInfo = New CoreFoundation.DORVOVIK.EntityObjects.CLS_UserInfo

                _clsUserInfo = _clsuser.GetUser(Initials)

                If _clsUserInfo IsNot Nothing Then

                    If Not String.IsNullOrEmpty(_clsUserInfo.Initials) Then

                        Dim _userHSQform As Welravia.Forms.xESC120011 = New Welravia.Forms.xESC120011 With {
                        .suggestedUser = Initials
                        }

                        _userHSQform.ShowDialog()

                    End If

                End If

            End If


        Catch ex As Exception

            MessageBox.Show(String.Format("An error has occurred: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Finally

            SetProgramMessage(String.Empty)
            Cursor = Cursors.Default
            bEnableEvents = True

        End Try

    End Sub

    ''' <summary>
    ''' Opens the projects-by-user form with the deserialized project list and the focused row's
    ''' initials, under the bEnableEvents guard.
    ''' </summary>
    Private Sub OpenProjectsByUserForm(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles RibbonButtonProjects.ItemClick

        If bEnableEvents Then
            bEnableEvents = False
        Else
            Exit Sub
        End If

        Try

            Cursor = Cursors.WaitCursor

            Using _projectsByUser As xPWC300010 = New xPWC300010()

                ' If deserializing the projects or reading the initials throws, the empty Catch
                ' drops the exception and the dialog still opens with whatever was set before the
                ' failure.
                Try

                    Dim _Project As CoreFoundation.Prilaza_Net.BusinessLayer.CLS_Project = New CoreFoundation.Prilaza_Net.BusinessLayer.CLS_Project
                    _projectsByUser.Projects = _Project.DeserializeProjects
                    ' With no focused row, GetFocusedRowCellValue gives Nothing and CStr passes
                    ' Nothing on.
                    _projectsByUser.Iniciales = CStr(GridView.GetFocusedRowCellValue(GridColumnInitials))

                Catch

                End Try

                _projectsByUser.ShowDialog()

            End Using

        Catch ex As Exception

            MessageBox.Show(String.Format("Ocurrio el siguiente error: {0}", ex.Message))

        Finally

            SetProgramMessage(String.Empty)
            Cursor = Cursors.Default
            bEnableEvents = True

        End Try

    End Sub


    ''' <summary>
    ''' Print preview runs under the bEnableEvents guard, so repeated clicks while the preview opens
    ''' are ignored.
    ''' </summary>
    Private Sub print_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles RibbonButtonPrint.ItemClick

        If bEnableEvents Then
            bEnableEvents = False
        Else
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor

        Try

            GridView.ShowPrintPreview()

        Catch ex As Exception

            MessageBox.Show(String.Format("Ha ocurrido el siguiente error: {0}", ex.Message))

        Finally

            SetProgramMessage(String.Empty)
            bEnableEvents = True
            Cursor = Cursors.Default

        End Try

    End Sub

#End Region

#Region "Methods Declaration"

    ''' <summary>
    ''' Rebuilds the grid data from a new table. The user table comes from a CLS_User built with its
    ''' parameterless constructor, gets the extra name column, is bound, sorted by UserId ascending,
    ''' and row handle 0 gets focus. Any error is shown in a message box and the previous binding
    ''' stays.
    ''' </summary>
    Private Sub RefreshGrid()

        Try

            Dim _clsUser As CoreFoundation.DORVOVIK.BusinessLayer.CLS_User = New CoreFoundation.DORVOVIK.BusinessLayer.CLS_User

            Me.SetProgramMessage("Obteniendo Datos de Empleados")
            Dim _table As DataTable = _clsUser.GetSimpleHelpTable
            Me.SetProgramMessage("Obteniendo Datos Extra")
            _table = ComputeWeekDayAndScheduleDate(_table)
            pwcGrid.DataSource = _table

            'Order by UserId Ascendent
            GridView.Columns(GridColumnUserId.FieldName).SortOrder = DevExpress.Data.ColumnSortOrder.Ascending

            GridView.FocusedRowHandle = 0

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub 'REFRESH GRID


    ''' <summary>
    ''' Adds a string column WeekDayScheduleDateFormated to the table passed in and fills it row by
    ''' row. A row's UserId is used for a GetEntityObject lookup. For example, UserId 5 with a user
    ''' found gets that user's Name, and UserId 0 or a user not found gets "-". The caller's table
    ''' is changed in place, and Columns.Add throws if the column already exists, so it must get a
    ''' table without that column.
    ''' </summary>
    Private Function ComputeWeekDayAndScheduleDate(ByVal paramTable As System.Data.DataTable) As System.Data.DataTable

        Dim _cls_User As CoreFoundation.DORVOVIK.BusinessLayer.CLS_User = New CoreFoundation.DORVOVIK.BusinessLayer.CLS_User
        Dim _ClientByVatBase As CoreFoundation.DORVOVIK.EntityObjects.CLS_UserInfo

        Dim columnNextWeekDate As DataColumn = New DataColumn("WeekDayScheduleDateFormated")

        paramTable.Columns.Add(columnNextWeekDate)
        For Each row As DataRow In paramTable.Rows

            ' CInt throws on a DBNull UserId. The exception goes up to RefreshGrid's Catch, and
            ' the grid is not rebound.
            Dim agenteId As Integer = CInt(row("UserId"))

            If agenteId > 0 Then

                _ClientByVatBase = _cls_User.GetEntityObject(agenteId)

                If _ClientByVatBase IsNot Nothing Then
                    row("WeekDayScheduleDateFormated") = _ClientByVatBase.Name
                Else
                    row("WeekDayScheduleDateFormated") = "-"
                End If
            Else
                row("WeekDayScheduleDateFormated") = "-"
            End If
        Next

        Return paramTable

    End Function

#End Region

End Class
End Namespace
