' Edits one button configuration, held in ProcessInfo, inside a DevExpress user control and stores
' it. LoadCombobox fills the program, section, process-type and option-type lists from enum names.
' DisplayProcess then binds the text editors to ProcessInfo and copies the remaining values into
' the combos and check boxes. Save runs DataIsValid, then OriginalValues to commit the bindings
' and copy every control back into ProcessInfo, then CLS_Button.Save, and uploads the icon only
' when its file exists on disk. Two combos are read and written by position, so their items must
' keep the order LoadCombobox gives them.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports System.IO
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.InternalBooks


Partial Public Class CTRL_ButtonConfig
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private cmbAuxiliar As DevExpress.XtraEditors.ComboBoxEdit
    ''' <summary>The button being edited: the one ProcessInfo holds.</summary>
    Private ReadOnly Property mobjButton As CLS_ButtonInfo
        Get
            Return ProcessInfo
        End Get
    End Property

    ''' <summary>
    ''' Safe to call again for a new ProcessInfo: each editor's old bindings are cleared first,
    ''' because adding a second binding for the same property raises an error. Does nothing when
    ''' ProcessInfo is Nothing.
    ''' </summary>
    Private Sub DisplayProcess()
        Try
            If ProcessInfo Is Nothing = False Then
                Me.txtCode.DataBindings.Clear()
                Me.txtOrden.DataBindings.Clear()
                Me.txtExeFullPath.DataBindings.Clear()
                Me.txtStoredProcedure.DataBindings.Clear()
                Me.txtPrompt.DataBindings.Clear()
                Me.txtDescripcion.DataBindings.Clear()
                Me.txtIconPath.DataBindings.Clear()
                Me.txtExeParameters.DataBindings.Clear()
                Me.txtOptionTypeId.DataBindings.Clear()
                ' The combos and check boxes are cleared here but not bound again below; they are
                ' set by hand from ProcessInfo and read back by hand in OriginalValues.
                Me.cmbProgramName.DataBindings.Clear()
                Me.cmbProcessType.DataBindings.Clear()
                Me.txtMinetraOptionType.DataBindings.Clear()
                Me.txtIdConfiguracion.DataBindings.Clear()
                Me.txtProgramSection.DataBindings.Clear()
                Me.prilazaUpdateAfterExecution.DataBindings.Clear()
                Me.txtEnabled.DataBindings.Clear()
                Me.txtButtonType.DataBindings.Clear()

                Me.txtCode.DataBindings.Add("EditValue", Me.ProcessInfo, "Code")
                Me.txtOrden.DataBindings.Add("EditValue", Me.ProcessInfo, "Order")
                Me.txtExeFullPath.DataBindings.Add("EditValue", Me.ProcessInfo, "ExeFullPath")
                Me.txtStoredProcedure.DataBindings.Add("EditValue", Me.ProcessInfo, "StoredProcedure")
                Me.txtPrompt.DataBindings.Add("EditValue", Me.ProcessInfo, "Prompt")
                Me.txtDescripcion.DataBindings.Add("EditValue", Me.ProcessInfo, "Description")
                Me.txtIconPath.DataBindings.Add("EditValue", Me.ProcessInfo, "IconPath")
                Me.txtExeParameters.DataBindings.Add("EditValue", Me.ProcessInfo, "ExeParameters")
                Me.txtIdConfiguracion.DataBindings.Add("EditValue", Me.ProcessInfo, "idConfiguracion")
                Me.txtButtonType.DataBindings.Add("EditValue", Me.ProcessInfo, "GroupKey")
                Me.txtOptionTypeId.DataBindings.Add("EditValue", Me.ProcessInfo, "OptionTypeId")

                ' OriginalValues copies OptionTypeId back from Tag, not from Text, so Tag is
                ' seeded with the current value here.
                Me.txtOptionTypeId.Tag = Me.ProcessInfo.OptionTypeId
                Me.txtOptionTypeId.Text = Me.ProcessInfo.OptionTypeId
                Me.txtMinetraParameters.Text = Me.ProcessInfo.MinetraParameters

                Me.cmbProgramName.SelectedItem = Me.ProcessInfo.ProgramName
                ' ProcessType and MinetraOptionType are used as list positions. They match the
                ' enum only while the enum values run 0, 1, 2 and so on, in the order of the names
                ' loaded by LoadCombobox.
                Me.cmbProcessType.SelectedIndex = Me.ProcessInfo.ProcessType
                Me.txtMinetraOptionType.SelectedIndex = Me.ProcessInfo.MinetraOptionType
                Me.txtProgramSection.SelectedItem = Me.ProcessInfo.ProgramSectionName
                Me.prilazaUpdateAfterExecution.Checked = Me.ProcessInfo.UpdateAfterExecution
                Me.txtEnabled.Checked = Me.ProcessInfo.Enabled

                ' Once a button has a database Id and a non-blank Code, its code can no longer be
                ' edited. This keeps the uniqueness check in DataIsValid, which runs only for new
                ' buttons, meaningful.
                If Me.mobjButton IsNot Nothing AndAlso Me.mobjButton.Id > 0 AndAlso Not String.IsNullOrWhiteSpace(Me.mobjButton.Code) Then
                    Me.txtCode.Enabled = False
                End If
            End If

        Catch ex As Exception
            MessageBox.Show($"Error al desplegar el proceso: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Application.DoEvents lets the status bar repaint at once while a long task is still running
    ''' on the UI thread. If StatusBar is Nothing, nothing happens.
    ''' </summary>
    Private Sub DisplayStatus(ByVal Status As String)
        Try
            If Me.StatusBar Is Nothing = False Then
                Me.StatusBar.ProgramMessage = Status
                Application.DoEvents()
            End If
        Catch ex As Exception
            MessageBox.Show($"Error al desplegar el estado: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Needs DisplayProcess to have run first: DataBindings("EditValue") returns Nothing for an
    ''' unbound editor, and reading BindingManagerBase from it throws. The error is shown and
    ''' rethrown to Save.
    ''' </summary>
    Private Sub OriginalValues()
        Try
            ' EndCurrentEdit pushes any pending editor value into the bound ProcessInfo property
            ' before the explicit copies below run.
            If Me.txtCode.DataBindings("EditValue").BindingManagerBase Is Nothing = False Then
                Me.txtCode.DataBindings("EditValue").BindingManagerBase.EndCurrentEdit()
            End If
            Me.txtOrden.DataBindings("EditValue").BindingManagerBase.EndCurrentEdit()
            If Me.txtExeFullPath.DataBindings("EditValue").BindingManagerBase Is Nothing = False Then
                Me.txtExeFullPath.DataBindings("EditValue").BindingManagerBase.EndCurrentEdit()
            End If
            If Me.txtStoredProcedure.DataBindings("EditValue").BindingManagerBase Is Nothing = False Then
                Me.txtStoredProcedure.DataBindings("EditValue").BindingManagerBase.EndCurrentEdit()
            End If
            If Me.txtPrompt.DataBindings("EditValue").BindingManagerBase Is Nothing = False Then
                Me.txtPrompt.DataBindings("EditValue").BindingManagerBase.EndCurrentEdit()
            End If
            If Me.txtDescripcion.DataBindings("EditValue").BindingManagerBase Is Nothing = False Then
                Me.txtDescripcion.DataBindings("EditValue").BindingManagerBase.EndCurrentEdit()
            End If
            If Me.txtIconPath.DataBindings("EditValue").BindingManagerBase Is Nothing = False Then
                Me.txtIconPath.DataBindings("EditValue").BindingManagerBase.EndCurrentEdit()
            End If
            If Me.txtExeParameters.DataBindings("EditValue").BindingManagerBase Is Nothing = False Then
                Me.txtExeParameters.DataBindings("EditValue").BindingManagerBase.EndCurrentEdit()
            End If
            If Me.txtIdConfiguracion.DataBindings("EditValue").BindingManagerBase Is Nothing = False Then
                Me.txtIdConfiguracion.DataBindings("EditValue").BindingManagerBase.EndCurrentEdit()
            End If
            If Me.txtButtonType.DataBindings("EditValue").BindingManagerBase Is Nothing = False Then
                Me.txtButtonType.DataBindings("EditValue").BindingManagerBase.EndCurrentEdit()
            End If
            If Me.txtOptionTypeId.DataBindings("EditValue").BindingManagerBase Is Nothing = False Then
                Me.txtOptionTypeId.DataBindings("EditValue").BindingManagerBase.EndCurrentEdit()
            End If

            ' These properties have no binding, so their values are copied across one by one. The
            ' bound text fields are also assigned again from the controls' current text.
            Me.ProcessInfo.MinetraParameters = Me.txtMinetraParameters.Text

            Me.ProcessInfo.ProgramName = Me.cmbProgramName.SelectedItem
            Me.ProcessInfo.ProcessType = Me.cmbProcessType.SelectedIndex
            Me.ProcessInfo.MinetraOptionType = Me.txtMinetraOptionType.SelectedIndex
            Me.ProcessInfo.ProgramSectionName = Me.txtProgramSection.SelectedItem
            ' Needs a non-Nothing EditValue on txtButtonType; otherwise ToString throws and the
            ' exception is rethrown.
            Me.ProcessInfo.GroupKey = Me.txtButtonType.EditValue.ToString
            Me.ProcessInfo.Code = Me.txtCode.Text
            Me.ProcessInfo.Prompt = Me.txtPrompt.Text
            Me.ProcessInfo.Description = Me.txtDescripcion.Text
            Me.ProcessInfo.Order = Me.txtOrden.EditValue
            Me.ProcessInfo.ExeFullPath = Me.txtExeFullPath.Text
            Me.ProcessInfo.StoredProcedure = Me.txtStoredProcedure.Text
            If Me.txtOptionTypeId.Tag IsNot Nothing Then
                Me.ProcessInfo.OptionTypeId = CType(Me.txtOptionTypeId.Tag, String)
            End If

            Me.ProcessInfo.IconPath = Me.txtIconPath.Text
            Me.ProcessInfo.ExeParameters = Me.txtExeParameters.Text
            ' An empty IdConfiguracion text leaves the previous value in place. Text that is not
            ' numeric makes CInt throw, which shows the error, rethrows, and makes Save return 0.
            If Not String.IsNullOrEmpty(Me.txtIdConfiguracion.Text) Then
                Me.ProcessInfo.IdConfiguracion = CInt(Me.txtIdConfiguracion.Text)
            End If
            Me.ProcessInfo.UpdateAfterExecution = Me.prilazaUpdateAfterExecution.Checked
            Me.ProcessInfo.Enabled = Me.txtEnabled.Checked

        Catch ex As Exception
            MessageBox.Show($"Error al Cargar Valores Originales: {ex.Message}")
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Funcion que valida informacion para su almacenamiento
    ''' </summary>
    Public Function DataIsValid() As Boolean
        ' Checks run top to bottom and stop at the first failure. Each failure shows a message and
        ' moves focus to the offending control. Any unexpected exception ends up in the outer
        ' Catch, which returns the default False.
        Try
            If Me.cmbProgramName.SelectedItem Is Nothing Then
                MessageBox.Show("Favor de indicar el nombre del proceso a ejecutar")
                Me.cmbProgramName.Focus()
                Return False
            ElseIf Me.cmbProgramName.SelectedIndex < 0 Then
                MessageBox.Show("Favor de indicar el nombre del proceso a ejecutar")
                Me.cmbProgramName.Focus()
                Return False
            End If

            If Me.txtProgramSection.SelectedItem Is Nothing Then
                MessageBox.Show("Favor de indicar la sección del programa donde se ubica el botón")
                Me.txtProgramSection.Focus()
                Return False
            ElseIf Me.txtProgramSection.SelectedIndex < 0 Then
                MessageBox.Show("Favor de indicar la sección del programa donde se ubica el botón")
                Me.txtProgramSection.Focus()
                Return False
            End If

            If String.IsNullOrWhiteSpace(Me.txtCode.Text.Trim) Then
                MessageBox.Show("Favor de indicar el código identificador del botón", "Elementos de Configuración del Sistema de Gestión de Activos Estratégicos", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.txtCode.Focus()
                Return False
            ElseIf Me.ProcessInfo.Id <= 0 AndAlso CLS_Button.Exists(Me.txtCode.Text.Trim) Then
                'El codigo identificador de cada boton debe ser unico
                MessageBox.Show($"El código identificador del botón {Me.txtCode.Text.Trim} ya existe, favor de proporcionar uno distinto.", "Elementos de Configuración del Sistema de Gestión de Activos Estratégicos", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.txtCode.Focus()
                Return False
            End If

            If String.IsNullOrEmpty(Me.txtPrompt.Text.Trim) Then
                MessageBox.Show("Favor de indicar el texto descriptivo para identificar al botón.")
                Me.txtPrompt.Focus()
                Return False
            Else

                ' FindId receives the whole ProcessInfo object. Any positive result is treated as
                ' another button with the same prompt in the chosen section.
                If CLS_Button.FindId(Me.mobjButton) > 0 Then
                    MessageBox.Show($"Ya existe un botón llamado {Me.txtPrompt.Text.Trim} en la sección {Me.txtProgramSection.Text}", "Elementos de Configuración del Sistema de Gestión de Activos Estratégicos", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.txtPrompt.Focus()
                    Return False
                End If
            End If

            ' Index 0, the first process type, is rejected as well as no selection (-1).
            If Me.cmbProcessType.SelectedIndex <= 0 Then
                MessageBox.Show("Favor de indicar el tipo del proceso")
                Me.cmbProcessType.Focus()
                Return False
            End If

            ' The And operator evaluates both sides in every case; type 1 requires an executable
            ' path.
            If Me.cmbProcessType.SelectedIndex = 1 And String.IsNullOrEmpty(Me.txtExeFullPath.Text.Trim) Then
                MessageBox.Show("Favor de indicar la ruta del ejecutable")
                Me.txtExeFullPath.Focus()
                Return False
            End If

            ' Type 4 requires an assembly path, and that assembly must load and pass
            ' VerifyRequirements.
            If Me.cmbProcessType.SelectedIndex = 4 Then

                If String.IsNullOrWhiteSpace(Me.txtExeFullPath.Text) Then
                    MessageBox.Show("Favor de indicar la ruta del ensamblado.")
                    Me.txtExeFullPath.Focus()
                    Return False
                End If

                'Valida que el ensamblado indicado cumpla con el estandar minimo de interfase 
                'para ser ejecutado como un modulo de analisis de datos
                Try

                    ' The Using block disposes the assembly manager once checking is done. A load
                    ' or verify exception shows its own message here and fails validation without
                    ' reaching the outer Catch.
                    Using loAM As New LORVAVEX.EVRERA.BusinessLayer.CLS_AssemblyManager

                        loAM.LoadAssembly(Me.txtExeFullPath.Text)
                        loAM.VerifyRequirements()

                    End Using

                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Elementos de Configuración del Sistema de Gestión de Activos Estratégicos", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.txtExeFullPath.Focus()

                    Return False

                End Try

            End If

            Return True

        Catch ex As Exception
            MessageBox.Show($"Error al validar los datos: {ex.Message}")
        End Try
    End Function

    ''' <summary>
    ''' Returns the id produced by CLS_Button.Save. It returns 0 when validation fails or an
    ''' exception is shown, because Exit Function and the Catch both return the Int32 default.
    ''' </summary>
    Public Function Save() As Int32

        Try
            If Not Me.DataIsValid Then
                Exit Function
            End If

            ' Must follow validation and come before saving, so that the object passed to
            ' CLS_Button.Save holds the values on screen.
            OriginalValues()

            Dim loBtn As New CLS_Button

            Dim liSectionProgramNameId As Int32 = loBtn.Save(Me.ProcessInfo)

            ' The icon is uploaded against the id just returned, tagged with the current user's
            ' initials. A path that is blank or missing on disk is skipped without any message.
            If Not String.IsNullOrEmpty(Me.ProcessInfo.IconPath) Then
                If File.Exists(Me.ProcessInfo.IconPath) Then
                    loBtn.UploadIconImageFile(liSectionProgramNameId, Me.ProcessInfo.IconPath, LORVAVEX.EVRERA.GLOBAL.gUsuario.Iniciales)
                End If
            End If

            Return liSectionProgramNameId

        Catch ex As Exception

            MessageBox.Show($"Error al almacaenar: {ex.Message}")

        End Try

    End Function

    ''' <summary>
    ''' Items are appended without clearing, so call this once per control instance and before
    ''' DisplayProcess, which selects items by position and value.
    ''' </summary>
    Public Sub LoadCombobox()

        Try

            Dim lsPrgrmName As String = Nothing
            ' Enum.GetNames returns names in ascending order of their values, which gives the list
            ' positions DisplayProcess and OriginalValues depend on.
            Dim aProgramas() As String = System.Enum.GetNames(GetType(CLS_ButtonInfo.eProgramName))

            If aProgramas IsNot Nothing Then
                If aProgramas.Length > 0 Then
                    For Each lsPrgrmName In aProgramas
                        Me.cmbProgramName.Properties.Items.Add(lsPrgrmName)
                    Next
                End If
            End If

            Dim str As String() = System.Enum.GetNames(GetType(CLS_ButtonInfo.eSectionProgramName))
            If str IsNot Nothing Then
                If str.Length > 0 Then
                    For Each lItem As String In str
                        Me.txtProgramSection.Properties.Items.Add(lItem)
                    Next
                End If
            End If

            str = System.Enum.GetNames(GetType(CLS_ButtonInfo.eType))
            If str IsNot Nothing Then
                If str.Length > 0 Then
                    For Each lItem As String In str
                        Me.cmbProcessType.Properties.Items.Add(lItem)
                    Next
                End If
            End If

            str = System.Enum.GetNames(GetType(CLS_OptionTypeInfo.eMinetraElement))
            If str IsNot Nothing Then
                If str.Length > 0 Then
                    For Each lItem As String In str
                        Me.txtMinetraOptionType.Properties.Items.Add(lItem)
                    Next
                End If
            End If
            ' Runs after every list has been filled. An exception at any point stops the remaining
            ' loading and is shown as a message.
            Me.LoadCategoryInfo()
        Catch ex As Exception
            MessageBox.Show($"Error al cargar las lista desplegable: {ex.Message}")
        End Try

    End Sub

End Class
