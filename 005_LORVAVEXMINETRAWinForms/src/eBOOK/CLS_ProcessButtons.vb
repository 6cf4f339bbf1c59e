' Builds and wires the process-launch buttons for eBOOK forms. Button definitions and groups are
' read through CLS_Button and CLS_ButtonsGroup_BAL, filtered by Id, enabled flag and menu-option
' permissions, and turned into one DockPanel per group holding a ToolboxControl, or into
' ProcessBarButtonItem bar buttons. Loading works in one step (LoadProcessButtons) or in two:
' LoadProcessButtonsData gathers data, icons and layout without creating controls, and
' CreateProcessControls then builds the panels from that result. AddProcessPanels docks the panels
' into a DockManager, restores a saved layout, and hooks click, resize, docking and tooltip
' handlers; clicks surface as OnProcessButtonClick under the shared _IsFree guard. The shared
' PerformProcessButton turns a button's parameter strings and the selected DataRow into a
' Hashtable and hands it to CLS_Process.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.InternalBooks
Imports DevExpress.XtraBars.Docking
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports DevExpress.XtraToolbox
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports System.IO
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.BackgroundTask
Imports DevExpress.XtraBars

Namespace eBOOK
''' <summary>
''' Instance members hold the tooltip controller and the click guard, so panels should be passed to
''' AddProcessPanels on the same instance whose OnProcessButtonClick the caller subscribes to; the
''' shared helpers need no instance.
''' </summary>
Public Class CLS_ProcessButtons


    ''' <summary>
    ''' The single controller is shared by every toolbox that AddProcessPanels attaches, so one
    ''' GetActiveObjectInfo handler builds item tooltips for all panels.
    ''' </summary>
    Public Sub New()
        ToolTipControllerInstance = New ToolTipController()
    End Sub
#Region "Events"

    ''' <summary>
    ''' Raised synchronously inside the toolbox or bar click handler while _IsFree is False,
    ''' carrying the CLS_ButtonInfo of the clicked item.
    ''' </summary>
    Public Event OnProcessButtonClick(ByVal e As CLS_ButtonInfo)
#End Region


#Region "Properties"

    ''' <summary>
    ''' Re-entrancy guard shared by both click handlers: while a subscriber is still handling a
    ''' click, further clicks from either source are dropped, not queued. It is reset in Finally, so
    ''' an exception from a subscriber cannot leave it stuck at False.
    ''' </summary>
    Private _IsFree As Boolean = True

    Private WithEvents ToolTipControllerInstance As ToolTipController
#End Region

#Region "Methods"

    ''' <summary>
    ''' Process Action button Event
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ProcessButton_ItemClick(ByVal sender As Object, ByVal e As ToolboxItemClickEventArgs)
        ' A click that arrives while an earlier one is still being handled, for example through a
        ' dialog the subscriber shows, is ignored silently.
        If _IsFree Then
            _IsFree = False
            Try
                ' TryCast gives Nothing when the Tag is not a CLS_ButtonInfo, and the event is
                ' still raised with that Nothing; the panel loaders in this class set Tag to the
                ' button's CLS_ButtonInfo.
                Dim ProcessInfo As CLS_ButtonInfo = TryCast(e.Item.Tag, CLS_ButtonInfo)
                RaiseEvent OnProcessButtonClick(ProcessInfo)
            Catch ex As Exception
                ' Exceptions thrown by subscribers are shown to the user here and do not propagate
                ' into the toolbox's event dispatch.
                MessageBox.Show(String.Format("ProcessButton_ItemClick {0}", ex.Message), "Minetra", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Finally
                _IsFree = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' AddProcessPanels attaches this to every toolbox, so the column count and item view mode
    ''' follow the panel's width each time it is resized.
    ''' </summary>
    Private Sub ToolboxControl_SizeChanged(sender As Object, e As EventArgs)
        Try
            Dim toolbox As ToolboxControl = TryCast(sender, ToolboxControl)
            If toolbox IsNot Nothing Then
                ' SelectedGroup is the single group createToolbox adds, which holds all of the
                ' panel's items.
                Dim itemsCount As Integer = toolbox.SelectedGroup.Items.Count
                ' Columns are width/120, rounded, then capped by the item count and by 10, with at
                ' least 1. Example: width 400 with 5 items gives Round(3.33)=3, so 3 columns;
                ' width 50 gives Round(0.42)=0, raised to 1. Math.Round rounds halves to even, so
                ' width 300 gives 2.5, which becomes 2.
                toolbox.OptionsView.ColumnCount = Math.Min(10, Math.Max(1, Math.Min(itemsCount, CInt(Math.Round(toolbox.Size.Width / 120)))))
                ' At 100 px or less only icons are drawn; the 150 px width set in AddProcessPanels
                ' shows icons with captions.
                toolbox.OptionsView.ItemViewMode = If(toolbox.Size.Width > 100, ToolboxItemViewMode.IconAndName, ToolboxItemViewMode.IconOnly)
                toolbox.SelectedGroupIndex = 0
            End If
        Catch ex As Exception
            ' Failures are only written to the console, so a relayout error never interrupts
            ' resizing.
            Console.Write(String.Format("ToolboxControl_SizeChanged {0}", ex.Message))
        End Try

    End Sub


    ''' <summary>
    ''' Runs after the user drops panels; the tab strip of the receiving panel is moved to the side
    ''' the panel is docked on.
    ''' </summary>
    Private Sub ProcessEndDocking(sender As Object, e As EndDockingEventArgs)
        Try
            Dim mProcessDockPanel As DockPanel
            For Each dockpanel As DockPanel In e.DockedPanels
                mProcessDockPanel = dockpanel
                ' A panel dropped into a tab container uses the container's Dock, because the
                ' container owns the tabs; a standalone panel uses its own.
                Dim parent As DockPanel = If(mProcessDockPanel.ParentPanel IsNot Nothing, mProcessDockPanel.ParentPanel, mProcessDockPanel)
                Select Case parent.Dock
                    Case DockingStyle.Top
                        parent.TabsPosition = TabsPosition.Top
                    Case DockingStyle.Bottom
                        parent.TabsPosition = TabsPosition.Bottom
                    Case DockingStyle.Left
                        parent.TabsPosition = TabsPosition.Left
                    Case DockingStyle.Right
                        parent.TabsPosition = TabsPosition.Right
                    ' Any other docking style, such as floating or fill, falls back to tabs at the
                    ' bottom.
                    Case Else
                        parent.TabsPosition = TabsPosition.Bottom
                End Select
            Next
        Catch ex As Exception
            Console.Write(String.Format("ProcessEndDocking {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Quita el caption sino tiene Tag,
    ''' es decir no es un panel de botones
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ProcessRegisterDockPanel(sender As Object, e As DockPanelEventArgs)
        ' createDockPanel always sets Tag to the group key, so its panels keep their caption; any
        ' other panel registered with the DockManager without a Tag is shown without text.
        If e.Panel.Tag Is Nothing Then
            e.Panel.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Builds the hover tooltip for the toolbox item under the mouse: the item caption is the
    ''' title, and a non-blank Description of the item's CLS_ButtonInfo becomes the body with a
    ''' click hint in the footer.
    ''' </summary>
    Private Sub ToolTipControllerInstance_GetActiveObjectInfo(sender As Object, e As ToolTipControllerGetActiveObjectInfoEventArgs) Handles ToolTipControllerInstance.GetActiveObjectInfo
        ' Any exception is swallowed, so a failed hit test only means no tooltip for that hover.
        Try
            ' This is an exact type comparison, so controls of other types that share the
            ' controller, including subclasses of ToolboxControl, get no item tooltip from here.
            If e.SelectedControl.GetType() Is GetType(DevExpress.XtraToolbox.ToolboxControl) Then
                ' Hit-tests the mouse position through the toolbox's view info; the outer
                ' DirectCast adds nothing to the inner TryCast.
                Dim toolboxItemInfo As ToolboxHitInfo = DirectCast(TryCast(TryCast(e.SelectedControl, DevExpress.XtraEditors.BaseControl).GetViewInfo(), DevExpress.XtraToolbox.ToolboxViewInfo), DevExpress.XtraToolbox.ToolboxViewInfo).CalcHitInfo(e.ControlMousePosition)

                ' A tooltip is only assigned when the mouse is over an item.
                If toolboxItemInfo.HitTest = ToolboxHitTest.Item Then
                    Dim st As New SuperToolTip()
                    Dim setupArgs As SuperToolTipSetupArgs = New SuperToolTipSetupArgs()

                    setupArgs.Title.Text = toolboxItemInfo.ItemInfo.Element.Caption

                    Dim buttonInfo As CLS_ButtonInfo = TryCast(toolboxItemInfo.ItemInfo.Element.Tag, CLS_ButtonInfo)
                    ' Items without a CLS_ButtonInfo tag, or with a blank Description, get a
                    ' title-only tooltip.
                    If buttonInfo IsNot Nothing Then
                        If Not String.IsNullOrWhiteSpace(buttonInfo.Description) Then
                            setupArgs.Contents.Text = buttonInfo.Description.Trim()
                            setupArgs.Footer.Text = "Click para ejecutar"
                        End If
                    End If
                    st.Setup(setupArgs)
                    e.Info.SuperTip = st

                End If
            End If
        Catch

        End Try

    End Sub


    ''' <summary>
    ''' Not attached anywhere in this class; callers hook it to the ItemClick of bars holding items
    ''' from LoadProcessBarButtons. It shares _IsFree with the toolbox handler, so a toolbox click
    ''' in progress also blocks bar clicks.
    ''' </summary>
    Public Sub BarButtonInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        If _IsFree Then
            _IsFree = False
            Try
                ' Bar items that are not ProcessBarButtonItem are ignored, and no event is raised
                ' for them.
                Dim ProcessInfo As ProcessBarButtonItem = TryCast(e.Item, ProcessBarButtonItem)
                If ProcessInfo IsNot Nothing Then
                    RaiseEvent OnProcessButtonClick(ProcessInfo.ProcessInfo)
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("BarButtonInfo_ItemClick {0}", ex.Message), "Minetra", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Finally
                _IsFree = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Execute the Action process 
    ''' </summary>
    ''' <param name="ProcessInfo">Object containing the databases required to perform the process</param>
    ''' <param name="DataSource">Data to process the movement</param>
    ''' <remarks></remarks>
    Public Shared Sub PerformProcessButton(ByVal ProcessInfo As CLS_ButtonInfo, ByVal DataSource As DataRow)
        ' Up to two passes fill the table: space-separated ExeParameters tokens for Jar, Crystal
        ' or CrystalReports-option buttons, and semicolon-separated name=value pairs from
        ' MinetraParameters for ElementoDeMinetra buttons. ExecuteProcess then receives the table,
        ' which may be empty. Any error is rethrown as a new exception prefixed with the method
        ' name, keeping only the message.
        Try
            Dim columnValue As String
            Dim resultArray() As String
            ' Hashtable.Add throws on a repeated key, so naming the same column twice in the
            ' parameter strings fails the whole call through the outer Catch.
            Dim ExeParameters As New Hashtable
            ' Numbers the positional literal parameters from 1 in order of appearance, producing
            ' keys such as "P1-VALUE", "P2-OTHER".
            Dim itemCount As Integer = 1

            ' Either test suffices, so a button with the CrystalReports option type goes through
            ' this block whatever its ProcessType, and also through the name=value block below
            ' when it is an ElementoDeMinetra.
            If ProcessInfo.ProcessType = CLS_ButtonInfo.eType.Jar OrElse
                   ProcessInfo.ProcessType = CLS_ButtonInfo.eType.Crystal OrElse
                   ProcessInfo.MinetraOptionType = CLS_OptionTypeInfo.eMinetraElement.CrystalReports Then

                ' Llena los parametros del proceso
                ' se utilza cuando se mandan parametros desde los update de procnasa
                resultArray = ProcessInfo.ExeParameters.Trim().Split(" "c)
                ' Splitting on single spaces leaves empty tokens where spaces repeat; those are
                ' skipped by the blank check below.
                If resultArray IsNot Nothing AndAlso resultArray.Count() > 0 Then
                    For Each element As String In resultArray
                        columnValue = element
                        If Not String.IsNullOrWhiteSpace(columnValue) Then
                            ' An ampersand anywhere in the token marks a bind parameter, whose key
                            ' later gets a ':' prefix; GetStringValue then removes the ampersand.
                            Dim parameterBind As Boolean = (InStr(columnValue, "&")) > 0
                            ' Quoted tokens lose their quotes and are upper-cased; tokens starting
                            ' with '&' lose every ampersand but keep their case.
                            columnValue = GetStringValue(columnValue)
                            If DataSource IsNot Nothing Then
                                ' A caption match is tried first (after RemoveSpecialCharacters
                                ' and upper-casing on both sides), then an exact column name.
                                Dim column As DataColumn = findColumnByDescription(DataSource.Table.Columns, columnValue)
                                If column IsNot Nothing Then
                                    ' Example: token "&CLIENTE" on a row with a column named
                                    ' "ID_CLI" captioned "CLIENTE" adds key ":CLIENTE" with that
                                    ' row's ID_CLI value, as converted by getDataRowColumnValue.
                                    ExeParameters.Add(If(parameterBind, String.Format(":{0}", columnValue), columnValue), getDataRowColumnValue(column.ColumnName, DataSource))
                                ElseIf DataSource.Table.Columns.Contains(columnValue) Then
                                    ' The token matched a column name rather than a caption; the
                                    ' value is read under that name.
                                    ExeParameters.Add(If(parameterBind, String.Format(":{0}", columnValue), columnValue), getDataRowColumnValue(columnValue, DataSource))
                                ElseIf parameterBind Then
                                    ' A bind token that matches no column is passed with its own
                                    ' name as the value; parameterBind is True here, so the key
                                    ' always has the ':' prefix.
                                    ExeParameters.Add(If(parameterBind, String.Format(":{0}", columnValue), columnValue), columnValue)
                                Else
                                    ' A plain token that matches no column becomes a positional
                                    ' literal. Example: the first such token "\"abc\"" becomes
                                    ' "ABC" through GetStringValue and is stored under key
                                    ' "P1-ABC" with value "ABC".
                                    ExeParameters.Add(String.Format("P{0}-{1}", itemCount, columnValue), columnValue)
                                    itemCount += 1
                                End If
                            Else
                                ' Without a DataSource, bind tokens are dropped entirely and only
                                ' literals are kept, numbered the same way.
                                If Not parameterBind Then
                                    ExeParameters.Add(String.Format("P{0}-{1}", itemCount, columnValue), columnValue)
                                    itemCount += 1
                                End If
                            End If
                        End If
                    Next
                End If
            End If

            ' Loads all minetra process parameters
            ' loads all process parameters
            If ProcessInfo.ProcessType = CLS_ButtonInfo.eType.ElementoDeMinetra Then

                ' MinetraParameters is read as "name=value;name=value". Every option type is
                ' resolved the same way, by loadDataStoreProcedureParameters.
                Dim parametros() As String = ProcessInfo.MinetraParameters.Trim().Split(";"c)
                ' Each pair is split on '='; loadDataStoreProcedureParameters keeps only pairs
                ' that split into exactly two parts, so a value containing '=' is dropped.
                For Each parametro As String In parametros
                    If Not String.IsNullOrWhiteSpace(parametro) Then
                        resultArray = parametro.Trim().Split("="c)
                        If resultArray IsNot Nothing AndAlso resultArray.Count() > 0 Then
                            Select Case ProcessInfo.MinetraOptionType
                                Case CLS_OptionTypeInfo.eMinetraElement.Insert,
                                        CLS_OptionTypeInfo.eMinetraElement.Update,
                                        CLS_OptionTypeInfo.eMinetraElement.UpsertSingle
                                    loadDataStoreProcedureParameters(resultArray, ExeParameters, DataSource)
                                Case CLS_OptionTypeInfo.eMinetraElement.Procedimiento
                                    loadDataStoreProcedureParameters(resultArray, ExeParameters, DataSource)
                                Case CLS_OptionTypeInfo.eMinetraElement.NativeQuery
                                    loadDataStoreProcedureParameters(resultArray, ExeParameters, DataSource)
                                Case Else
                                    loadDataStoreProcedureParameters(resultArray, ExeParameters, DataSource)
                            End Select
                        End If
                    End If
                Next
            End If

            If ProcessInfo.ProcessType = CLS_ButtonInfo.eType.ElementoDeMinetra Then
                resultArray = ProcessInfo.ExeParameters.Trim().Split(" "c)
            End If

            Dim exe As New CLS_Process
            ' Receives the button's own info together with the assembled table.
            exe.ExecuteProcess(ProcessInfo, ExeParameters)
        Catch ex As System.Exception
            ' Only the message survives; the original exception and its stack trace are not
            ' attached.
            Throw New System.Exception(String.Format("PerformProcessButton -> {0}", ex.Message))
        End Try
    End Sub
    ''' <summary>
    ''' Adds one name=value pair under the bare name, without the ':' prefix that bind tokens get in
    ''' PerformProcessButton. Examples: "CLIENTE=&amp;CLI" on a row with a CLI column adds CLIENTE
    ''' with that value, and without such a column throws "No se encontro la columna CLI";
    ''' "TIPO=\"a\"" adds TIPO with "A" when no column is named A.
    ''' </summary>
    Private Shared Sub loadDataStoreProcedureParameters(ByVal resultArray() As String, ByRef ExeParameters As Hashtable, ByVal DataSource As System.Data.DataRow)
        ' Pairs with no '=', or with more than one, are skipped silently.
        If resultArray.Length = 2 Then
            Dim columnValue As String = GetStringValue(resultArray(1))
            If DataSource IsNot Nothing Then
                Dim column As DataColumn = findColumnByDescription(DataSource.Table.Columns, columnValue)
                If column IsNot Nothing Then
                    ExeParameters.Add(resultArray(0), getDataRowColumnValue(column.ColumnName, DataSource))
                ElseIf DataSource.Table.Columns.Contains(columnValue) Then
                    ExeParameters.Add(resultArray(0), getDataRowColumnValue(columnValue, DataSource))
                ElseIf InStr(resultArray(1).Trim(), "&") > 0 Then
                    ' A column referenced with '&' that the row lacks aborts the whole process;
                    ' PerformProcessButton rethrows this message with its own prefix.
                    Throw New Exception(String.Format("No se encontro la columna {0}", columnValue))
                Else
                    ExeParameters.Add(resultArray(0), columnValue)
                End If
            ElseIf InStr(resultArray(1).Trim(), "&") <= 0 Then
                ExeParameters.Add(resultArray(0), columnValue)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Background wrapper: runs the synchronous overload and reports through Callback, either
    ''' StepCustom "LoadProcessButtons" with the panel list in Obj, or "Error" with the message in
    ''' StrValue. Exceptions never escape to the caller.
    ''' </summary>
    Public Sub LoadProcessButtons(ByVal Callback As LORVAVEX.EVRERA.BackgroundTask.CLS_BackgroundCallBack,
                                  ByVal ProgramName As CLS_ButtonInfo.eProgramName,
                                  ByVal ProgramSectionName As CLS_ButtonInfo.eSectionProgramName,
                                  ByVal IdConfiguracion As Integer,
                                  ByVal OptionKey As String)
        Try
            Dim Process As List(Of DockPanel) = LoadProcessButtons(ProgramName, ProgramSectionName, IdConfiguracion, OptionKey)
            Callback.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "LoadProcessButtons", .Obj = Process})
        Catch ex As System.Exception
            Callback.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "Error", .StrValue = String.Format("{0}", ex.Message)})
        End Try
    End Sub

    ''' <summary>
    ''' One-step loader: applies the same filters and grouping as CreateProcessControls, but reads
    ''' and resizes each icon inline while the panels are being built.
    ''' </summary>
    Public Function LoadProcessButtons(ByVal ProgramName As CLS_ButtonInfo.eProgramName, ByVal ProgramSectionName As CLS_ButtonInfo.eSectionProgramName, ByVal IdConfiguracion As Integer, ByVal OptionKey As String) As List(Of DockPanel)
        Try
            Dim ItemPermissions As CLS_ITEM_PERMITS = Nothing
            ' Permissions apply only when an option key is given and that option uses menu
            ' permissions; otherwise ItemPermissions stays Nothing and every button passes the
            ' permission test below.
            If Not String.IsNullOrWhiteSpace(OptionKey) Then

                If CLS_PERMISOS.UseMenuOptionPermissions(OptionKey) Then
                    ItemPermissions = CLS_ITEM_PERMITS.GetMenuOptionPermissions("DB", OptionKey)
                End If
            End If

            Dim PanelControls As New List(Of DockPanel)
            Dim Process As CLS_ButtonInfo
            Dim groups As List(Of CLS_ButtonsGroup_Info)
            Dim dockpanel As DockPanel
            Dim objButtons As CLS_Button
            Dim component As Image
            Dim Processes As List(Of CLS_ButtonInfo)

            ' This query object only carries program, section and configuration, and is the filter
            ' handed to FindBy.
            Process = New CLS_ButtonInfo()
            Process.ProgramName = ProgramName.ToString()
            Process.ProgramSectionName = ProgramSectionName.ToString()
            Process.IdConfiguracion = IdConfiguracion
            objButtons = New CLS_Button()
            Processes = objButtons.FindBy(Process)
            groups = New CLS_ButtonsGroup_BAL().GetAllGroups
            Processes = objButtons.FindBy(Process)
            If Processes IsNot Nothing Then
                If Processes.Count > 0 Then
                    ' Template for panel GUIDs; the group Id's digits overwrite its leading
                    ' characters (see below).
                    Const postFichaId As String = "a85f8c68-3d6f-476e-9148-4d2498000000"
                    For item = 0 To Processes.Count - 1
                        Dim element As CLS_ButtonInfo = Processes(item)
                        If element IsNot Nothing Then
                            ' Buttons with an Id of zero or less, and disabled buttons, are
                            ' skipped.
                            If element.Id > 0 AndAlso element.Enabled Then
                                ' Keeps the button when no permissions were loaded or when
                                ' HasPermission(element.Code) is true.
                                If Not (ItemPermissions IsNot Nothing AndAlso Not ItemPermissions.HasPermission(element.Code)) Then
                                    ' Group keys are matched trimmed and case-insensitively; a
                                    ' blank key on either side never matches, so such buttons fall
                                    ' into the default group.
                                    Dim groupInfo As CLS_ButtonsGroup_Info = groups.Find(Function(p) (Not String.IsNullOrWhiteSpace(p.Clave) AndAlso Not String.IsNullOrWhiteSpace(element.GroupKey)) AndAlso p.Clave.Trim().Equals(element.GroupKey.Trim(), StringComparison.OrdinalIgnoreCase))

                                    ' A new default group object is made for every ungrouped
                                    ' button, but panels are looked up by Clave, so all of them
                                    ' end up in one "Sin-Grupo" panel.
                                    If groupInfo Is Nothing Then
                                        groupInfo = New CLS_ButtonsGroup_Info
                                        With groupInfo
                                            .Clave = "Sin-Grupo"
                                            .Nombre = "General"
                                            .Descripcion = "Procesos sin agrupar"
                                        End With
                                    End If
                                    ' createDockPanel sets Tag to the group key, so this finds the
                                    ' panel already made for this group earlier in the loop.
                                    dockpanel = PanelControls.Find(Function(p) p.Tag = groupInfo.Clave)
                                    If dockpanel Is Nothing Then
                                        Dim toolbox As ToolboxControl = createToolbox(groupInfo)
                                        dockpanel = createDockPanel(groupInfo.Clave, groupInfo.Nombre, toolbox)
                                        ' The group Id's decimal digits replace the same number of
                                        ' leading characters of the template; for Id 42 the first
                                        ' two characters become "42". The same group therefore
                                        ' gets the same panel ID on every load.
                                        dockpanel.ID = Guid.Parse(String.Concat(groupInfo.Id.ToString(), postFichaId.Substring(groupInfo.Id.ToString().Length)))
                                        PanelControls.Add(dockpanel)
                                    End If
                                    If dockpanel IsNot Nothing Then
                                        component = Nothing
                                        ' A local file is used when IconPath exists; otherwise the
                                        ' icon is downloaded by button Id. File.Exists returns
                                        ' False for a null or empty path, which also leads to the
                                        ' download.
                                        If Not System.IO.File.Exists(element.IconPath) Then
                                            Dim _image As Byte() = objButtons.DownloadIconImageFile(element.Id)
                                            If _image IsNot Nothing AndAlso _image.Length > 0 Then
                                                ' Image.FromStream needs its stream for as long as
                                                ' the image lives; the image is copied to a new
                                                ' Bitmap just below and then disposed.
                                                component = Image.FromStream(New IO.MemoryStream(_image))
                                            End If
                                        Else
                                            component = System.Drawing.Image.FromFile(element.IconPath)
                                        End If
                                        ' No file and no downloaded bytes: the embedded resource
                                        ' image is used instead.
                                        If component Is Nothing Then
                                            component = My.Resources.Resources.procnasa_logo_square_white_background_cropped
                                        End If
                                        ' The 32x32 copy is independent of the source, which can
                                        ' therefore be disposed, releasing the file lock held by
                                        ' Image.FromFile.
                                        Dim original As Image = component
                                        component = New Bitmap(original, New Size(32, 32))
                                        original.Dispose()
                                        Dim toolboxItem As New ToolboxItem
                                        toolboxItem.Caption = element.Prompt
                                        ' The name uses the index in the unfiltered Processes
                                        ' list, so numbers skip wherever buttons were filtered
                                        ' out.
                                        toolboxItem.Name = "toolboxItem" & item
                                        toolboxItem.ImageOptions.Image = component
                                        toolboxItem.Tag = element
                                        ' Depends on createDockPanel's layout: the panel's first
                                        ' control is the ControlContainer, whose first control is
                                        ' the toolbox with the one group from createToolbox.
                                        DirectCast(DirectCast(dockpanel.Controls(0), ControlContainer).Controls(0), ToolboxControl).Groups(0).Items.Add(toolboxItem)
                                    End If
                                End If
                            End If
                        End If
                    Next
                End If
            End If

            ' Panels are returned undocked; AddProcessPanels attaches them to a DockManager.
            Return PanelControls
        Catch ex As Exception
            Throw New Exception(String.Format("{0}", ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' Background wrapper for the data-only load. It reports with the same StepCustom
    ''' "LoadProcessButtons" as the panel loader, so receivers tell the two apart by the type of
    ''' Obj; errors come back as "Error" with the message.
    ''' </summary>
    Public Sub LoadProcessButtonsData(ByVal Callback As LORVAVEX.EVRERA.BackgroundTask.CLS_BackgroundCallBack,
                                      ByVal ProgramName As CLS_ButtonInfo.eProgramName,
                                      ByVal ProgramSectionName As CLS_ButtonInfo.eSectionProgramName,
                                      ByVal IdConfiguracion As Integer,
                                      ByVal OptionKey As String,
                                      ByVal NameParentForm As String,
                                      ByVal LayoutName As String,
                                      ByVal IntegratorKey As String)
        Try

            Dim Process As CLS_ProcessButtons.ProcessButtonsData = LoadProcessButtonsData(ProgramName, ProgramSectionName, IdConfiguracion, OptionKey, NameParentForm, LayoutName, IntegratorKey)
            Callback.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "LoadProcessButtons", .Obj = Process})
        Catch ex As System.Exception
            Callback.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "Error", .StrValue = String.Format("{0}", ex.Message)})
        End Try
    End Sub
    ''' <summary>
    ''' Carries the loaded data from LoadProcessButtonsData to CreateProcessControls; Imagenes maps
    ''' each button Id to its prepared 32x32 Image, and LayoutXml is the saved dock layout to pass
    ''' to AddProcessPanels.
    ''' </summary>
    Public Class ProcessButtonsData
        Public Property Imagenes As Hashtable
        Public Property Processes As List(Of CLS_ButtonInfo)
        Public Property ProcessGroups As List(Of CLS_ButtonsGroup_Info)
        Public Property ItemPermissions As CLS_ITEM_PERMITS
        Public Property LayoutXml As String
    End Class

    ''' <summary>
    ''' First half of the two-step load: gathers buttons, groups, permissions, icons and the saved
    ''' layout without creating any control; CreateProcessControls builds the panels from the
    ''' result.
    ''' </summary>
    Public Function LoadProcessButtonsData(ByVal ProgramName As CLS_ButtonInfo.eProgramName,
                                           ByVal ProgramSectionName As CLS_ButtonInfo.eSectionProgramName,
                                           ByVal IdConfiguracion As Integer,
                                           ByVal OptionKey As String,
                                           ByVal NameParentForm As String,
                                           ByVal LayoutName As String,
                                           ByVal IntegratorKey As String) As CLS_ProcessButtons.ProcessButtonsData

        Try
            Dim ItemPermissions As CLS_ITEM_PERMITS = Nothing
            If Not String.IsNullOrWhiteSpace(OptionKey) Then

                If CLS_PERMISOS.UseMenuOptionPermissions(OptionKey) Then
                    ItemPermissions = CLS_ITEM_PERMITS.GetMenuOptionPermissions("DB", OptionKey)
                End If
            End If
            Dim Process As CLS_ButtonInfo = New CLS_ButtonInfo()
            Process.ProgramName = ProgramName.ToString()
            Process.ProgramSectionName = ProgramSectionName.ToString()
            Process.IdConfiguracion = IdConfiguracion
            Dim objButtons As CLS_Button = New CLS_Button()
            Dim Processes As List(Of CLS_ButtonInfo) = objButtons.FindBy(Process)
            Dim groups As List(Of CLS_ButtonsGroup_Info) = New CLS_ButtonsGroup_BAL().GetAllGroups
            Processes = objButtons.FindBy(Process)
            ' When FindBy gives Nothing the method returns Nothing, not an empty result, and skips
            ' loading icons and layout.
            If Processes Is Nothing Then Return Nothing
            Dim ListaImagenes As New Hashtable
            Dim component As Image
            Dim item As CLS_ButtonInfo
            ' Icons are prepared for every returned button, including disabled, unpermitted or Id
            ' ≤ 0 ones, so CreateProcessControls finds an image for any Id it keeps.
            For Each item In Processes
                component = Nothing
                ' Any failure while reading or downloading the icon falls back to the resource
                ' image; the explicit Throw below sends the no-image case into the same Catch.
                Try
                    If Not System.IO.File.Exists(item.IconPath) Then
                        Dim _image As Byte() = objButtons.DownloadIconImageFile(item.Id)
                        If _image IsNot Nothing AndAlso _image.Length > 0 Then
                            component = Image.FromStream(New IO.MemoryStream(_image))
                        End If
                    Else
                        component = System.Drawing.Image.FromFile(item.IconPath)
                    End If
                    If component Is Nothing Then
                        Throw New Exception
                    End If
                Catch ex1 As Exception
                    component = My.Resources.Resources.procnasa_logo_square_white_background_cropped
                End Try

                Dim original As Image = component
                component = New Bitmap(original, New Size(32, 32))
                original.Dispose()
                ' Keyed by button Id; Add throws on a duplicate Id, failing the whole load.
                ListaImagenes.Add(item.Id, component)
            Next

            ' The saved layout is looked up by parent form name, layout name and integrator key.
            Dim layout As String = CLS_ControlsLayouts.GetLayoutXml(NameParentForm, LayoutName, IntegratorKey)
            Dim info As New CLS_ProcessButtons.ProcessButtonsData With
                    {
                        .Imagenes = ListaImagenes,
                        .Processes = Processes,
                        .ProcessGroups = groups,
                        .ItemPermissions = ItemPermissions,
                        .LayoutXml = layout
                    }

            Return info
        Catch ex As System.Exception
            Throw New System.Exception(String.Format("{0}", ex.Message))
        End Try

    End Function
    ''' <summary>
    ''' Second half of the two-step load: filters, groups and builds panels exactly like
    ''' LoadProcessButtons, but takes icons from Imagenes instead of loading them. ProcessGroups
    ''' must not be Nothing once any button passes the filters.
    ''' </summary>
    Public Function CreateProcessControls(ByVal Processes As List(Of CLS_ButtonInfo), ByVal ProcessGroups As List(Of CLS_ButtonsGroup_Info), ByVal ItemPermissions As CLS_ITEM_PERMITS, ByVal Imagenes As Hashtable) As List(Of DockPanel)
        Dim PanelControls As New List(Of DockPanel)
        Dim groupInfo As CLS_ButtonsGroup_Info
        Dim dockpanel As DockPanel
        Dim element As CLS_ButtonInfo
        Dim component As Image
        If Processes IsNot Nothing Then
            If Processes.Count > 0 Then
                Const postFichaId As String = "a85f8c68-3d6f-476e-9148-4d2498000000"
                For item = 0 To Processes.Count - 1
                    element = Processes(item)
                    If element IsNot Nothing Then
                        If element.Id > 0 AndAlso element.Enabled Then
                            If Not (ItemPermissions IsNot Nothing AndAlso Not ItemPermissions.HasPermission(element.Code)) Then
                                groupInfo = ProcessGroups.Find(Function(p) (Not String.IsNullOrWhiteSpace(p.Clave) AndAlso Not String.IsNullOrWhiteSpace(element.GroupKey)) AndAlso p.Clave.Trim().Equals(element.GroupKey.Trim(), StringComparison.OrdinalIgnoreCase))

                                If groupInfo Is Nothing Then
                                    groupInfo = New CLS_ButtonsGroup_Info
                                    With groupInfo
                                        .Clave = "Sin-Grupo"
                                        .Nombre = "General"
                                        .Descripcion = "Procesos sin agrupar"
                                    End With
                                End If
                                ' Panels are found by the group key stored in Tag, so each group
                                ' gets one panel however many buttons it holds.
                                dockpanel = PanelControls.Find(Function(p) p.Tag = groupInfo.Clave)
                                If dockpanel Is Nothing Then
                                    Dim toolbox As ToolboxControl = createToolbox(groupInfo)
                                    dockpanel = createDockPanel(groupInfo.Clave, groupInfo.Nombre, toolbox)
                                    ' Same GUID derivation as LoadProcessButtons, so panels built
                                    ' either way get matching IDs for the same group.
                                    dockpanel.ID = Guid.Parse(groupInfo.Id.ToString() & postFichaId.Substring(groupInfo.Id.ToString().Length))
                                    PanelControls.Add(dockpanel)
                                End If
                                If dockpanel IsNot Nothing Then
                                    ' A missing Id yields Nothing and the item has no image; the
                                    ' Image objects are shared with the ProcessButtonsData
                                    ' instance.
                                    component = DirectCast(Imagenes.Item(element.Id), Image)
                                    Dim toolboxItem As New ToolboxItem
                                    toolboxItem.Caption = element.Prompt
                                    toolboxItem.Name = "toolboxItem" & item
                                    toolboxItem.ImageOptions.Image = component
                                    toolboxItem.Tag = element
                                    DirectCast(DirectCast(dockpanel.Controls(0), ControlContainer).Controls(0), ToolboxControl).Groups(0).Items.Add(toolboxItem)
                                End If
                            End If
                        End If
                    End If
                Next
            End If
        End If
        Return PanelControls
    End Function
    ''' <summary>
    ''' Wraps content in a ControlContainer inside a new DockPanel. The group key in Tag is what the
    ''' loaders search panels by and what ProcessRegisterDockPanel checks before keeping the
    ''' caption.
    ''' </summary>
    Private Function createDockPanel(ByVal ClaveGrupo As String, ByVal Nombre As String, ByVal content As Control) As DockPanel
        Try
            Dim DockPanel As New DockPanel()
            Dim Container As New ControlContainer()
            ' Layout is suspended on both controls while the container and content are attached,
            ' then resumed.
            DockPanel.SuspendLayout()
            Container.SuspendLayout()
            DockPanel.Controls.Add(Container)
            ' Starts as Guid.Empty; the loaders replace it with the per-group GUID.
            DockPanel.ID = Guid.Empty
            DockPanel.Tag = ClaveGrupo
            DockPanel.Name = ClaveGrupo & " Panel"
            DockPanel.Text = Nombre
            If content IsNot Nothing Then
                Container.Controls.Add(content)
            End If
            Container.Name = DockPanel.Name & " Container"
            DockPanel.ResumeLayout()
            Container.ResumeLayout()
            Return DockPanel
        Catch ex As Exception
            Throw New Exception(String.Format("createDockPanel {0}", ex.Message))
        End Try
    End Function


    ''' <summary>
    ''' Creates a toolbox with one hidden group, a single column and no caption, search panel, menu
    ''' button or minimizing; ToolboxControl_SizeChanged later adjusts columns and view mode to the
    ''' panel width.
    ''' </summary>
    Private Function createToolbox(ByVal GroupInfo As CLS_ButtonsGroup_Info) As ToolboxControl
        Try
            Dim toolbox As New ToolboxControl()
            toolbox.BeginUpdate()
            toolbox.Tag = GroupInfo.Clave
            toolbox.Name = GroupInfo.Clave & " Toolbox"
            toolbox.Caption = GroupInfo.Nombre
            toolbox.Dock = DockStyle.Fill
            toolbox.OptionsMinimizing.AllowMinimizing = False
            toolbox.OptionsView.ShowMenuButton = False
            toolbox.OptionsView.ShowSearchPanel = False
            toolbox.OptionsView.ShowToolboxCaption = False
            toolbox.OptionsView.ColumnCount = 1
            toolbox.OptionsView.ItemViewMode = ToolboxItemViewMode.IconAndName
            ' The single group is where the loaders add every item, through Groups(0).
            toolbox.Groups.Add(New ToolboxGroup(GroupInfo.Nombre) With {.Visible = False})
            toolbox.SelectedGroupIndex = 0
            ' The toolbox itself gets a tooltip with the group name, plus the description and a
            ' click hint when a description is present.
            Dim st As New SuperToolTip()
            Dim setupArgs As SuperToolTipSetupArgs = New SuperToolTipSetupArgs()
            setupArgs.Title.Text = GroupInfo.Nombre
            If Not String.IsNullOrWhiteSpace(GroupInfo.Descripcion) Then
                setupArgs.Contents.Text = GroupInfo.Descripcion.Trim()
                setupArgs.Footer.Text = "Click para ejecutar"
            End If
            st.Setup(setupArgs)
            toolbox.SuperTip = st
            toolbox.EndUpdate()
            Return toolbox
        Catch ex As Exception
            Throw New Exception(String.Format("createToolbox {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Add toolbox DockPanels to the form's DockManager
    ''' </summary>
    ''' <param name="Target">Form's DockManager</param>
    ''' <param name="DockPanels">DockPanels that will be added to the DockManager</param>
    ''' <param name="LayoutXml"></param>
    ''' <remarks></remarks>
    Public Sub AddProcessPanels(ByRef Target As DockManager, ByVal DockPanels As List(Of DockPanel), ByVal LayoutXml As String)

        ' Nothing is attached and no handler is hooked when the target or the panel list is
        ' missing or empty.
        If ((Target Is Nothing) OrElse (DockPanels Is Nothing)) OrElse DockPanels.Count <= 0 Then Exit Sub
        ' Removing first keeps exactly one docking subscription each when this is called again on
        ' the same DockManager; RemoveHandler for a handler that is not attached does nothing.
        RemoveHandler Target.EndDocking, AddressOf ProcessEndDocking
        RemoveHandler Target.RegisterDockPanel, AddressOf ProcessRegisterDockPanel

        AddHandler Target.EndDocking, AddressOf ProcessEndDocking
        AddHandler Target.RegisterDockPanel, AddressOf ProcessRegisterDockPanel

        AddHandler ToolTipControllerInstance.GetActiveObjectInfo, AddressOf ToolTipControllerInstance_GetActiveObjectInfo

        ' Batches all changes; EndUpdate runs in Finally even when an exception escapes.
        Target.BeginUpdate()
        Try
            ' Close and maximize buttons are hidden and the fade animation is turned off, so
            ' panels appear and hide without delay.
            Target.DockingOptions.HidePanelsImmediately = DevExpress.XtraBars.Docking.Helpers.HidePanelsImmediatelyMode.System
            Target.DockingOptions.ShowCloseButton = False
            Target.DockingOptions.ShowMaximizeButton = False
            Target.DockModeVS2005FadeFramesCount = 0
            Target.DockModeVS2005FadeSpeed = 0

            Dim toolbox As ToolboxControl
            Dim container As ControlContainer

            Dim toolboxItemCollectionList As List(Of ToolboxItem)
            For Each dockpanel As DockPanel In DockPanels
                container = DirectCast(dockpanel.Controls(0), ControlContainer)
                toolbox = DirectCast(container.Controls(0), ToolboxControl)
                Dim toolboxItemCollection As ToolboxItemCollection = toolbox.Groups(0).Items
                ' Only visible items count; a panel with none loses its container, and the cleanup
                ' after a layout restore then removes it as empty.
                toolboxItemCollectionList = toolboxItemCollection.Where(Function(p) p.Visible).ToList()
                If toolboxItemCollectionList Is Nothing OrElse toolboxItemCollectionList.Count <= 0 Then
                    dockpanel.Controls.Remove(container)
                End If
                ' Every toolbox uses the shared controller, so its item tooltips come from
                ' ToolTipControllerInstance_GetActiveObjectInfo.
                toolbox.ToolTipController = ToolTipControllerInstance
                ' Each panel is docked on the left, auto-hidden and 150 px wide, which
                ' ToolboxControl_SizeChanged turns into one column with icons and captions.
                Target.AddPanel(DockingStyle.Left, dockpanel)
                dockpanel.Visibility = DockVisibility.AutoHide
                dockpanel.Size = New Size(150, dockpanel.Size.Height)
                AddHandler toolbox.SizeChanged, AddressOf ToolboxControl_SizeChanged
                AddHandler toolbox.ItemClick, AddressOf ProcessButton_ItemClick

            Next

            ' With no saved layout, the left auto-hide arrangement above is final.
            If Not String.IsNullOrWhiteSpace(LayoutXml) Then

                ' Restoring can move panels around; panels the layout does not contain are added
                ' back on the left, auto-hidden.
                CLS_ControlsLayouts.RestoreLayout(Target, LayoutXml)

                For Each element As DockPanel In DockPanels
                    ' Panels already disposed by this point are skipped.
                    If Not element.IsDisposed Then
                        If Not Target.Panels.Contains(element) Then
                            Target.AddPanel(DockingStyle.Left, element)
                            element.Visibility = DockVisibility.AutoHide
                        End If
                    End If
                Next

                Dim PanelsVacios As New List(Of DockPanel)
                Dim objDockPanel As DockPanel
                For Each objDockPanel In Target.Panels
                    ' A panel counts as empty when it has no controls or its container has none;
                    ' this covers every panel in the manager, not only those passed in.
                    If objDockPanel.Controls.Count <= 0 OrElse (objDockPanel.ControlContainer IsNot Nothing AndAlso objDockPanel.ControlContainer.Controls.Count <= 0) Then
                        PanelsVacios.Add(objDockPanel)
                    End If
                Next

                ' Empty panels are collected first and removed afterwards, because removing them
                ' inside the For Each over Target.Panels would change the collection being
                ' enumerated.
                For Each element As DockPanel In PanelsVacios
                    Target.RemovePanel(element)
                Next


            End If

        Catch ex As Exception
            ' Rethrown with the method name prefixed to the message.
            Throw New Exception(String.Format("AddProcessPanels {0}", ex.Message))
        Finally
            Target.EndUpdate()
        End Try
    End Sub

    ''' <summary>
    ''' Bar-button variant: applies no permission filtering and builds no panels; each item carries
    ''' its matched group, or Nothing when the button's key matches no group.
    ''' </summary>
    Public Function LoadProcessBarButtons(ByVal ProgramName As CLS_ButtonInfo.eProgramName, ByVal ProgramSectionName As CLS_ButtonInfo.eSectionProgramName, ByVal IdConfiguracion As Integer) As List(Of ProcessBarButtonItem)
        Try
            Dim PanelControls As New List(Of ProcessBarButtonItem)
            Dim Process As New CLS_ButtonInfo()
            Process.ProgramName = ProgramName.ToString()
            Process.ProgramSectionName = ProgramSectionName.ToString()
            Process.IdConfiguracion = IdConfiguracion
            Dim objButtons As New CLS_Button()
            Dim Processes As List(Of CLS_ButtonInfo) = objButtons.FindBy(Process)
            Dim groups As List(Of CLS_ButtonsGroup_Info) = New CLS_ButtonsGroup_BAL().GetAllGroups
            Processes = objButtons.FindBy(Process)
            If Processes IsNot Nothing Then
                If Processes.Count > 0 Then
                    For item = 0 To Processes.Count - 1
                        Dim element As CLS_ButtonInfo = Processes(item)
                        If element IsNot Nothing Then
                            If element.Id > 0 AndAlso element.Enabled Then
                                Dim group As CLS_ButtonsGroup_Info = groups.Find(Function(p) (Not String.IsNullOrWhiteSpace(p.Clave) AndAlso Not String.IsNullOrWhiteSpace(element.GroupKey)) AndAlso p.Clave.Trim().Equals(element.GroupKey.Trim(), StringComparison.OrdinalIgnoreCase))

                                Dim component As Image = Nothing
                                ' Same icon loading as LoadProcessButtons: local file, then
                                ' download by Id, then the resource fallback, resized to 32x32.
                                If Not System.IO.File.Exists(element.IconPath) Then
                                    Dim _image As Byte() = objButtons.DownloadIconImageFile(element.Id)
                                    If _image IsNot Nothing AndAlso _image.Length > 0 Then
                                        component = Image.FromStream(New IO.MemoryStream(_image))
                                    End If
                                Else
                                    component = System.Drawing.Image.FromFile(element.IconPath)
                                End If
                                If component Is Nothing Then
                                    component = My.Resources.Resources.procnasa_logo_square_white_background_cropped
                                End If
                                Dim original As Image = component
                                component = New Bitmap(original, New Size(32, 32))
                                original.Dispose()

                                Dim barItem As New ProcessBarButtonItem
                                With barItem
                                    .Caption = element.Prompt
                                    .Description = element.Description
                                    .Name = "toolboxItem" & item
                                    ' The same 32x32 image serves as both the small and the large
                                    ' glyph.
                                    .LargeImageIndex = 0
                                    .ImageOptions.Image = component
                                    .ImageOptions.LargeImage = component
                                    .ProcessInfo = element
                                    .GroupInfo = group
                                    ' The tooltip title is the caption; a non-blank description
                                    ' adds a body, a separator and the click hint.
                                    .SuperTip = New DevExpress.Utils.SuperToolTip()
                                    .SuperTip.Items.AddTitle(.Caption.Trim())
                                    If Not String.IsNullOrWhiteSpace(element.Description) Then
                                        .SuperTip.Items.Add(element.Description.Trim())
                                        .SuperTip.Items.AddSeparator()
                                        .SuperTip.Items.AddTitle("Click para ejecutar")
                                    End If
                                End With
                                PanelControls.Add(barItem)
                            End If
                        End If
                    Next

                End If
            End If
            ' Empty when FindBy gives Nothing or every button is filtered out.
            Return PanelControls
        Catch ex As Exception
            Throw New Exception(String.Format("{0}", ex.Message))
        End Try
    End Function
#End Region


#Region "Public Methods"

    ''' <summary>
    ''' Bar button carrying its CLS_ButtonInfo, which BarButtonInfo_ItemClick forwards in
    ''' OnProcessButtonClick, and its matched group.
    ''' </summary>
    Public Class ProcessBarButtonItem
        Inherits DevExpress.XtraBars.BarButtonItem

        Public Property GroupInfo As CLS_ButtonsGroup_Info
        Public Property ProcessInfo As CLS_ButtonInfo
    End Class

    ''' <summary>
    ''' Find the DataColumn within the DataColumnCollection based on the description equality  
    ''' </summary>
    ''' <param name="Columns"></param>
    ''' <param name="ColumnDescription"></param>
    ''' <returns>DataColumn that matches the column description with the ColumnDescription parameter </returns>
    ''' <remarks></remarks>
    Public Shared Function findColumnByDescription(ByVal [Columns] As DataColumnCollection, ByVal ColumnDescription As String) As DataColumn

        ' Only captions are compared, after RemoveSpecialCharacters and upper-casing on both
        ' sides, and the first match wins. A missing or empty collection, or a blank description,
        ' gives Nothing.
        If (([Columns] IsNot Nothing) AndAlso ([Columns].Count > 0)) AndAlso Not String.IsNullOrWhiteSpace(ColumnDescription) Then
            Dim col As DataColumn = Nothing
            For Each dtCol As DataColumn In [Columns]
                col = dtCol
                If LORVAVEX.EVRERA.Funciones.RemoveSpecialCharacters(col.Caption).ToUpper() = LORVAVEX.EVRERA.Funciones.RemoveSpecialCharacters(ColumnDescription).ToUpper() Then
                    Return col
                End If
            Next
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Get the column value of the DataRow equivalent to DataRow[column]
    ''' </summary>
    ''' <param name="column"></param>
    ''' <param name="DataRow"></param>
    ''' <returns>the cell equivalent to DataRow[column]</returns>
    ''' <remarks></remarks>
    Private Shared Function getDataRowColumnValue(ByVal column As String, ByVal DataRow As DataRow) As Object
        ' A missing row, a blank column name or an unknown column gives String.Empty rather than
        ' an exception.
        If DataRow IsNot Nothing AndAlso (Not String.IsNullOrWhiteSpace(column) AndAlso DataRow.Table.Columns.Contains(column)) Then
            Dim dataType As Type = DataRow.Table.Columns(column).DataType
            'Manejo de escenarios normales
            If (dataType Is GetType(Double)) OrElse (dataType Is GetType(Decimal)) OrElse (dataType Is GetType(Integer)) OrElse (dataType Is GetType(Long)) OrElse (dataType Is GetType(Short)) Then
                ' A blank numeric value, including DBNull, whose ToString is empty, becomes 0;
                ' otherwise the boxed value is returned unchanged.
                Return If(String.IsNullOrWhiteSpace(DataRow(column).ToString), 0, DataRow(column))
            ElseIf dataType Is GetType(String) Then
                ' Blank strings and DBNull become String.Empty.
                Return If(String.IsNullOrWhiteSpace(DataRow(column).ToString), String.Empty, DataRow(column))
            ElseIf dataType Is GetType(Boolean) Then
                ' A blank Boolean becomes False.
                Return If(String.IsNullOrWhiteSpace(DataRow(column).ToString), False, DataRow(column))
            ElseIf dataType Is GetType(DateTime) Then
                ' Dates become text in "yyyy-MM-dd HH:mm", dropping seconds; a blank date becomes
                ' the literal text "NULL" rather than DBNull.
                Return If(String.IsNullOrWhiteSpace(DataRow(column).ToString), "NULL", Convert.ToDateTime(DataRow(column)).ToString("yyyy-MM-dd HH:mm"))
            End If
            ' Any other type is returned as stored, DBNull included.
            Return DataRow(column)
        End If
        Return String.Empty
    End Function

    ''' <summary>
    ''' Normalises one parameter token: a blank token gives String.Empty, a quoted token loses its
    ''' outer quotes, a token starting with '&amp;' loses its ampersands, and anything else is
    ''' trimmed and upper-cased.
    ''' </summary>
    Public Shared Function GetStringValue(ByVal parameter As String) As String
        Try
            If String.IsNullOrWhiteSpace(parameter) Then
                Return String.Empty
            End If
            ' The trimmed, upper-cased form decides the case below; the '&' case works from the
            ' untouched input.
            Dim value As String = parameter.Trim().ToUpper()
            Dim result As String = String.Empty
            Select Case True
                Case value(0) = """"c
                    ' Outer quotes are stripped only when the text is longer than two characters
                    ' and ends with a quote: "\"ab\"" gives "AB", while "\"A" is returned as is.
                    If value.Length > 2 AndAlso value.EndsWith("""") Then
                        result = value.Substring(1, value.Length - 2)
                    ElseIf value = "null" Then
                        result = String.Empty
                    Else
                        result = value
                    End If
                Case value(0) = "&"c
                    ' Every '&' is removed from the original input, so case and any surrounding
                    ' spaces are kept: " &cli " gives " cli ".
                    result = parameter.Replace("&", String.Empty)
                Case Else
                    result = value
            End Select
            Return result
        Catch ex As Exception
            ' Wraps any failure with the method name as prefix.
            Throw New Exception(String.Format("GetStringValue {0}", ex.Message))
        End Try

    End Function
#End Region

End Class
End Namespace
