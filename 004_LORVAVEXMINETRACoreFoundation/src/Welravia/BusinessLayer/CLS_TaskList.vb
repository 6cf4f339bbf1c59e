' Manages a task list made of a header record and ordered detail items: it loads them from the
' data layer into parallel per-item arrays, edits and saves them, and drives step-by-step
' execution. LoadTask fills the arrays from ListDetail so that index i in every array describes
' ListDetail(i). Editors set the arrays and MenuItems and then call InsertTaskList or
' UpdateTaskList to rebuild detail rows from them, while SaveTaskList writes ListDetail directly.
' A run starts with InitTaskListExecution, which opens a session variable store shared by later
' calls; each step then uses Pre_ProcessTask_Item to copy the item's input assignments into that
' store and Post_ProcessTask_Item to record the outcome, with UpdateNextStep persisting progress
' and CloseSession releasing the store. Most failures are written to the console and rethrown as a
' new Exception with a prefixed message, while log writes and the shared help-table queries report
' errors by return value instead.
Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.DataLayer
Imports LORVAVEX.EVRERA.[GLOBAL]

Namespace Welravia.BusinessLayer


Public Class CLS_TaskList
    Inherits Object
#Region "      Constantes publicas"
    ''' <summary>
    ''' Per-item execution codes kept in ItemRunStatus and in each detail row's ExecutionStatus;
    ''' StringItemRunStatus maps 0, 1 and 2 to the three texts below, and updateItemStatus only ever
    ''' writes OK or Error.
    ''' </summary>
    Public Const ItemRunStatusPending As Integer = 0
    Public Const ItemRunStatusOK As Integer = 1
    Public Const ItemRunStatusError As Integer = 2
    Public Const StringItemRunStatusPending As String = "Pendiente"
    Public Const StringItemRunStatusOK As String = "Ejecutada OK"
    Public Const StringItemRunStatusError As String = "Ejecutada Error"
    ' se utiliza para definir el formato de la fecha usada en las pruebas.
    Public Const DateFormat As String = ""
    ''' <summary>
    '''  valores para el log. 
    ''' </summary>
    Public Const LogBeginExecuteListSeq As Integer = 1
    Public Const LogEndExecuteListSeq As Integer = 2
    Public Const LogExecuteStepSeq As Integer = 3
    Public Const LogExecuteStep As Integer = 4
    Public Const LogResetList As Integer = 5
    Public Const LogCancelExecuteList As Integer = 6
#End Region

#Region "   Declaraciones Privadas"
    ''' <summary>
    ''' Data-layer accessors: ht reads and writes the header record, det the detail rows, which are
    ''' addressed by list id and item order.
    ''' </summary>
    Private ht As CLS_TASKLIST_HDR
    Private det As CLS_TASKLIST_DET
    ''' <summary>
    ''' Parallel per-item arrays; after LoadTask each has one slot per ListDetail entry at the same
    ''' index. mnextId and mnextCode back NextItemSucc and NextItemFail, mItemPrologue and
    ''' mItemEpilogue back ItemPreProc and ItemPostProc.
    ''' </summary>
    Private mMenuItems() As EntityObjects.CLS_MenuOptionInfo
    Private mCount As Integer
    Private mCurrentStep As Integer
    Private mfirstId() As Integer

    Private mnextId() As Integer
    Private mnextCode() As Integer
    Private mItemDesc() As String
    Private mItemRunStatus() As Integer
    Private mItemLastRun() As Date
    Private mItemPrologue() As String
    Private mItemEpilogue() As String
    ''' <summary>
    ''' Counts of items per status; inside the class only LoadTask changes them, adding one per item
    ''' it reads.
    ''' </summary>
    Private mnbrPending As Integer
    Private mnbrRunOK As Integer
    Private mnbrRunError As Integer
    ''' <summary>
    ''' Header record as last loaded or saved. UpdateNextStep and ResetList write through it, so
    ''' they need a prior LoadTask, InsertTaskList or SaveTaskList, otherwise the Nothing reference
    ''' raises and is rewrapped.
    ''' </summary>
    Private mTaskListInfo As CLS_TaskListInfo
    ''' <summary>
    ''' Session variable store created by InitTaskListExecution and cleared by CloseSession;
    ''' Pre_ProcessTask_Item treats Nothing as a run that has not started yet and starts one.
    ''' </summary>
    Private sess_mgr As eBook.CLS_SESS_VARS
#End Region


    ''' <summary>
    ''' Builds an empty list that is filled through the properties before InsertTaskList or
    ''' SaveTaskList.
    ''' </summary>
    Sub New()
        ht = New CLS_TASKLIST_HDR
        det = New CLS_TASKLIST_DET
    End Sub
    ''' <summary>
    ''' Loads header and items for TaskId at once; if either is missing, the constructor throws with
    ''' the wrapped message from LoadTask.
    ''' </summary>
    Sub New(ByVal TaskId As Integer)
        ht = New CLS_TASKLIST_HDR
        det = New CLS_TASKLIST_DET
        LoadTask(TaskId)
    End Sub

    Public Property Id As Integer
    Public Property Code As String = String.Empty
    Public Property Name As String = String.Empty
    Public Property Description As String = String.Empty

    ''' <summary>
    ''' Step stored on the header; LoadTask copies it in, but setting it here is not persisted,
    ''' which only UpdateNextStep does.
    ''' </summary>
    Public Property currentStep As Integer
        Get
            Return mCurrentStep
        End Get
        Set(ByVal value As Integer)
            mCurrentStep = value
        End Set
    End Property

    Public Property IsSilenceMode As Boolean = False

    ''' <summary>
    ''' Set by LoadTask to ListDetail.Count.
    ''' </summary>
    Public Property NbrItems As Integer
        Get
            Return mCount
        End Get
        Set(ByVal value As Integer)
            mCount = value
        End Set
    End Property

    ''' <summary>
    ''' Menu option per item. InsertTaskList and UpdateTaskList take each row's ItemId from the
    ''' option's Id and loop over this array's length, so ItemDesc, ItemTypes, ItemParams and
    ''' ItemPreProc must be at least as long.
    ''' </summary>
    Public Property MenuItems As CLS_MenuOptionInfo()
        Get
            Return mMenuItems
        End Get
        Set(ByVal value As CLS_MenuOptionInfo())
            mMenuItems = value
        End Set
    End Property

    ''' <summary>
    ''' Detail rows of the list. LoadTask fills it from the data layer, SaveTaskList writes it back
    ''' as it stands, and InsertTaskList appends to it, so it must already be a list before that
    ''' call.
    ''' </summary>
    Public Property ListDetail As List(Of CLS_TaskItemInfo)

    ''' <summary>
    ''' Type id and parameter per item, copied into ItemTypeId and ItemParam of the rows that
    ''' InsertTaskList and UpdateTaskList create.
    ''' </summary>
    Public Property ItemTypes As Integer()
    Public Property ItemParams As String()

    ''' <summary>
    ''' Per-item follow-up item on success, read from each row's NextItemSucc; the class only stores
    ''' it and leaves the choice of the next step to the caller.
    ''' </summary>
    Public Property NextItemSucc As Integer()
        Get
            Return mnextId
        End Get
        Set(ByVal value As Integer())
            mnextId = value
        End Set
    End Property

    ''' <summary>
    ''' Per-item follow-up item on failure, read from each row's NextItemFail.
    ''' </summary>
    Public Property NextItemFail As Integer()
        Get
            Return mnextCode
        End Get
        Set(ByVal value As Integer())
            mnextCode = value
        End Set
    End Property

    Public Property ItemDesc As String()
        Get
            Return mItemDesc
        End Get
        Set(ByVal value As String())
            mItemDesc = value
        End Set
    End Property

    ''' <summary>
    ''' Input assignment text per item, from each row's InputVariables; Pre_ProcessTask_Item parses
    ''' it as name=value pairs, each ended by a semicolon.
    ''' </summary>
    Public Property ItemPreProc As String()
        Get
            Return mItemPrologue
        End Get
        Set(ByVal value As String())
            mItemPrologue = value
        End Set
    End Property

    ''' <summary>
    ''' Output variables per item, loaded by LoadTask from each row's OutputVariables.
    ''' </summary>
    Public Property ItemPostProc As String()
        Get
            Return mItemEpilogue
        End Get
        Set(ByVal value As String())
            mItemEpilogue = value
        End Set
    End Property

    ''' <summary>
    ''' Status code per item as loaded; Post_ProcessTask_Item and ResetList update the detail rows
    ''' but not this array, so it reflects the last load.
    ''' </summary>
    Public Property ItemRunStatus As Integer()
        Get
            Return mItemRunStatus
        End Get
        Set(ByVal value As Integer())
            mItemRunStatus = value
        End Set
    End Property

    Public Property ItemLastRun As Date()
        Get
            Return mItemLastRun
        End Get
        Set(ByVal value As Date())
            mItemLastRun = value
        End Set
    End Property

    Public Property nbrPending As Integer
        Get
            Return mnbrPending
        End Get
        Set(ByVal value As Integer)
            mnbrPending = value
        End Set
    End Property

    Public Property nbrRunOK As Integer
        Get
            Return mnbrRunOK
        End Get
        Set(ByVal value As Integer)
            mnbrRunOK = value
        End Set
    End Property

    Public Property nbrRunError As Integer
        Get
            Return mnbrRunError
        End Get
        Set(ByVal value As Integer)
            mnbrRunError = value
        End Set
    End Property

    ''' <summary>
    ''' Reads the header and the detail rows for TaskId and spreads each row's fields into the
    ''' parallel arrays. A filter object with only TaskListId set asks det.FindBy for that list's
    ''' rows. With three rows the loop grows every array to 1, 2 and 3 slots in turn and fills slot
    ''' I-1 from ListDetail(I-1), so index 2 of each array describes the third row.
    ''' </summary>
    Private Sub LoadTask(ByVal TaskId As Integer)
        Dim wItem As CLS_TaskItemInfo

        Try
            mTaskListInfo = ht.GetTaskList(TaskId)
            wItem = New CLS_TaskItemInfo()
            wItem.TaskListId = TaskId
            Me.ListDetail = det.FindBy(wItem)

            ' Both header and detail must exist; a detail lookup that returns an empty collection
            ' passes this check but leaves every field and array unset.
            If Not mTaskListInfo Is Nothing AndAlso Not ListDetail Is Nothing Then
                Me.mCount = ListDetail.Count
                If Me.mCount > 0 Then
                    With Me
                        .Name = mTaskListInfo.Name
                        .Id = TaskId
                        .Code = mTaskListInfo.Code
                        .Description = mTaskListInfo.Description
                        .currentStep = mTaskListInfo.CurrentStep
                        .IsSilenceMode = mTaskListInfo.IsSilenceMode
                    End With
                    For I As Integer = 1 To mCount
                        ' redimensionar los arreglos
                        ReDim Preserve mMenuItems(I - 1)
                        ReDim Preserve mnextId(I - 1)
                        ReDim Preserve mnextCode(I - 1)
                        ReDim Preserve mItemDesc(I - 1)
                        ReDim Preserve ItemTypes(I - 1)
                        ReDim Preserve ItemParams(I - 1)
                        ReDim Preserve mItemRunStatus(I - 1)
                        ReDim Preserve mItemLastRun(I - 1)
                        ReDim Preserve mItemPrologue(I - 1)
                        ReDim Preserve mItemEpilogue(I - 1)
                        'asignar valores a los arreglos. 
                        mItemDesc(I - 1) = ListDetail(I - 1).ItemDescription
                        ItemTypes(I - 1) = ListDetail(I - 1).ItemTypeId
                        ItemParams(I - 1) = ListDetail(I - 1).ItemParam
                        mItemPrologue(I - 1) = ListDetail(I - 1).InputVariables
                        mItemEpilogue(I - 1) = ListDetail(I - 1).OutputVariables
                        mnextId(I - 1) = ListDetail(I - 1).NextItemSucc
                        mnextCode(I - 1) = ListDetail(I - 1).NextItemFail
                        Dim istatus As Integer
                        istatus = ListDetail(I - 1).ExecutionStatus
                        mItemRunStatus(I - 1) = istatus
                        mItemLastRun(I - 1) = ListDetail(I - 1).LastExecution
                        ' contadores
                        If istatus = ItemRunStatusPending Then mnbrPending += 1
                        If istatus = ItemRunStatusOK Then mnbrRunOK += 1
                        If istatus = ItemRunStatusError Then mnbrRunError += 1
                    Next

                End If
            Else
                ' Raised inside the Try, so the caller sees it wrapped again in the general
                ' load-error message below.
                Throw New Exception("No hay elementos para la lista especificada.")

            End If
        Catch ex As Exception
            Dim wMessage As String

            wMessage = String.Format("Error al obtener los datos para la lista de tareas. Error {0} .", ex.Message)
            Console.WriteLine(wMessage)
            Throw New Exception(wMessage)
        End Try

    End Sub

    ''' <summary>
    ''' Maps the stored status code at index to its display text; an unknown code gives an empty
    ''' string, and an index outside the loaded arrays raises.
    ''' </summary>
    Public Function StringItemRunStatus(ByVal index As Integer) As String
        If mItemRunStatus(index) = ItemRunStatusPending Then
            Return StringItemRunStatusPending
        ElseIf mItemRunStatus(index) = ItemRunStatusOK Then
            Return StringItemRunStatusOK
        ElseIf mItemRunStatus(index) = ItemRunStatusError Then
            Return StringItemRunStatusError
        Else
            Return ""
        End If
    End Function
    'Actualiza el registro del task list indicado y regresa el ultimo estatus que se guardo a la funcion llamadora.
    Private Function updateItemStatus(ByVal ItemId As Integer, ByVal status As Integer, ByVal ItemIndex As Integer, ByRef newStatus As String, ByRef newDate As DateTime, ByVal interactiveMode As Integer) As Integer
        Dim wStatus As Integer
        Dim wStatusDesc As String = String.Empty
        ' Cleared first, so newDate holds no earlier value if the update raises before the new
        ' time is set.
        newDate = Nothing
        Try
            If status = 0 Then
                wStatus = ItemRunStatusOK
                newStatus = StringItemRunStatusOK
            Else
                wStatus = ItemRunStatusError
                newStatus = StringItemRunStatusError
            End If
            Dim wItem As CLS_TaskItemInfo = Me.ListDetail(ItemIndex)
            wItem.ExecutionStatus = wStatus
            wItem.LastExecution = Now
            Me.det.Update(wItem)
            newDate = wItem.LastExecution
            'Inserta entrada en bitacora
            wStatusDesc = wItem.ItemDescription
            insertLogEntry(CInt(IIf(interactiveMode = 1, LogExecuteStep, LogExecuteStepSeq)), "Ejecutar tarea:" & wStatusDesc, ItemId, wStatusDesc, ItemIndex, status)
            Return wStatus
        Catch ex As Exception
            Dim wMessage As String = String.Format("Error al actualizar estado de ejecución para el elemento. Error {0}", ex.Message)
            Console.WriteLine(wMessage)
            Throw New Exception(wMessage)
        End Try

    End Function

    ''' <summary>
    ''' Writes the given step into the loaded header and persists it, returning whatever ht.Update
    ''' returns.
    ''' </summary>
    Public Function UpdateNextStep(ByVal currentStep As Integer) As Integer
        Try
            mTaskListInfo.CurrentStep = currentStep
            Return ht.Update(mTaskListInfo)
        Catch ex As Exception
            Dim wMessage As String = String.Format("Error al actualizar el paso actual de la lista de tareas. Error {0}", ex.Message)
            Console.WriteLine(wMessage)
            Throw New Exception(wMessage)

        End Try

    End Function
    ''' <summary>
    ''' Marks every non-null detail row Pending and writes it, then sets the header step to 0 and
    ''' logs a reset event with the item fields zeroed. LastExecution is stamped with the reset
    ''' time. The in-memory status arrays and counters are left as they were.
    ''' </summary>
    Public Sub ResetList()
        Try
            Dim wItem As CLS_TaskItemInfo
            For Each wItem In Me.ListDetail
                If Not wItem Is Nothing Then
                    wItem.ExecutionStatus = ItemRunStatusPending
                    wItem.LastExecution = Now
                    Me.det.Update(wItem)
                End If
            Next
            Me.mTaskListInfo.CurrentStep = 0
            Me.ht.Update(mTaskListInfo)
            insertLogEntry(LogResetList, "Resetear ejecucion de lista " & Me.Name, 0, String.Empty, 0, 0)
        Catch ex As Exception
            Dim wMessage As String
            wMessage = String.Format("Error al restaurar los datos para la lista de tareas. Error {0} .", ex.Message)
            Console.WriteLine(wMessage)
            Throw New Exception(wMessage)

        End Try
    End Sub

    ''' <summary>
    ''' Creates a new header from Code, Name, Description and IsSilenceMode, then one detail row per
    ''' non-null menu option, numbered by ItemOrder from 1. A zero or negative id from ht.Insert
    ''' skips the detail rows and is returned as it came. Each inserted row is also appended to
    ''' ListDetail.
    ''' </summary>
    Public Function InsertTaskList() As Integer
        Try
            mTaskListInfo = New CLS_TaskListInfo With {.Code = Me.Code, .Name = Me.Name, .Description = Me.Description, .IsSilenceMode = Me.IsSilenceMode}
            'inserta nuevo registro en  el maestro y despues en el detalle. 
            Dim NewId As Integer = ht.Insert(mTaskListInfo)
            If NewId > 0 Then
                Me.Id = NewId
                For ii As Integer = 0 To mMenuItems.Length - 1
                    Dim itm As CLS_TaskItemInfo
                    ' A Nothing option skips the whole item, so with options {A, Nothing, B} only
                    ' two rows are written, with ItemOrder 1 and 3.
                    If Not mMenuItems(ii) Is Nothing Then
                        itm = New CLS_TaskItemInfo
                        itm.TaskListId = NewId
                        If Not Me.MenuItems(ii) Is Nothing Then
                            itm.ItemId = MenuItems(ii).Id
                        End If
                        itm.ItemDescription = Me.ItemDesc(ii)
                        itm.ItemTypeId = ItemTypes(ii)
                        itm.ItemParam = ItemParams(ii)
                        itm.ItemOrder = ii + 1

                        ' Input variables are copied only when present; other row fields not set
                        ' above keep their defaults.
                        If Not Me.mItemPrologue(ii) Is Nothing Then
                            itm.InputVariables = mItemPrologue(ii)
                        End If
                        Me.det.Insert(itm)

                        Me.ListDetail.Add(itm)
                    End If
                Next
            End If
            Return NewId
        Catch ex As Exception
            Dim wMessage As String
            wMessage = String.Format("Error al guardar los datos para la lista de tareas. Error {0} .", ex.Message)
            Console.WriteLine(wMessage)
            Throw New Exception(wMessage)

        End Try
    End Function

    ''' <summary>
    ''' Rewrites the header from the properties with its step reset to 0, deletes every current
    ''' detail row by list id and item order, then inserts fresh rows built from the arrays under
    ''' Me.Id. Result stays 0 when no header is loaded, yet the detail rows are still rebuilt.
    ''' Unlike InsertTaskList, a Nothing option still produces a row, with ItemId left at its
    ''' default.
    ''' </summary>
    Public Function UpdateTaskList() As Integer
        Try
            Dim Result As Integer
            If Not mTaskListInfo Is Nothing Then
                mTaskListInfo.Code = Me.Code
                mTaskListInfo.Name = Me.Name
                mTaskListInfo.Description = Me.Description
                mTaskListInfo.CurrentStep = 0
                mTaskListInfo.IsSilenceMode = IsSilenceMode
                Result = ht.Update(mTaskListInfo)
            End If
            ' borrar en la tabla de detalles los elementos correspondientes. 
            If Not ListDetail Is Nothing Then
                For Each itm As CLS_TaskItemInfo In Me.ListDetail
                    If Not itm Is Nothing Then
                        det.Delete(itm.TaskListId, itm.ItemOrder)
                    End If
                Next
                ' Clearing happens after the loop because removing entries while For Each walks
                ' the list would raise.
                Me.ListDetail.Clear()
            End If
            'Insertar los elementos actuales. 
            For iItem As Integer = 0 To Me.mMenuItems.Length - 1
                Dim itm As CLS_TaskItemInfo
                itm = New CLS_TaskItemInfo
                itm.TaskListId = Me.Id
                If Not Me.mMenuItems(iItem) Is Nothing Then
                    itm.ItemId = Me.mMenuItems(iItem).Id
                End If
                itm.ItemDescription = Me.ItemDesc(iItem)
                itm.ItemTypeId = Me.ItemTypes(iItem)
                itm.ItemParam = Me.ItemParams(iItem)
                itm.ItemOrder = iItem + 1
                itm.InputVariables = Me.mItemPrologue(iItem)
                det.Insert(itm)
                ' New items are appended to the same ListDetail that was iterated above. The
                ' entries deleted from the database were removed from this list first.
                Me.ListDetail.Add(itm)
            Next
            ' Only the header update result is returned; the detail inserts do not affect it.
            Return Result

        Catch ex As Exception
            Dim wMessage As String
            wMessage = String.Format("Error al guardar los datos para la lista de tareas. Error {0} .", ex.Message)
            Console.WriteLine(wMessage)
            Throw New Exception(wMessage)

        End Try

    End Function
    ''' <summary>
    ''' Guardar los datos del encabezado y detalle de la lista. Los elementos que formaban la lista
    ''' en el detalle se borran físicamente. 
    ''' </summary>
    ''' <remarks>
    ''' Si es la primera creación del objeto TaskList, se hace un insert físico del registro maestro y luego se insertan 
    ''' linealmente los elementos que forman parte de la lista 
    ''' Si es modificación, se borran físicamente todas las líneas de detalle, luego se actualiza el maestro y luego se insertan. 
    ''' </remarks>
    Public Function SaveTaskList() As Integer
        Try
            ' validacion de datos. 
            If ConfigurationIsValid() Then
                If Me.mTaskListInfo Is Nothing Then
                    mTaskListInfo = New CLS_TaskListInfo
                End If
                'descripcion general 
                mTaskListInfo.Code = Me.Code
                mTaskListInfo.Name = Me.Name
                mTaskListInfo.Description = Me.Description
                mTaskListInfo.CurrentStep = 0
                mTaskListInfo.IsSilenceMode = Me.IsSilenceMode
                mTaskListInfo.CreationUser = gUsuario.Iniciales
                ' Header Id 0 marks a list never saved: Insert returns the new id, which goes to
                ' both the header and Me.Id so the rows below and later log entries use it.
                If mTaskListInfo.Id = 0 Then
                    mTaskListInfo.Id = ht.Insert(mTaskListInfo)
                    Me.Id = mTaskListInfo.Id
                Else
                    ht.Update(mTaskListInfo)
                End If
                ' All stored detail rows for the id are removed before ListDetail is inserted
                ' again, so the rows in the database end up matching the list exactly.
                det.ClearItems(mTaskListInfo.Id)
                'insertar los elementos de la lista ListDetail 
                For I As Integer = 0 To ListDetail.Count - 1
                    Dim itm As CLS_TaskItemInfo = ListDetail(I)
                    ' Here ItemOrder runs from 0, while InsertTaskList and UpdateTaskList number
                    ' from 1; e.g. the third row gets 2 here and 3 there, which matters to
                    ' SavePrevProc and DeleteTask, as both find rows by order.
                    itm.ItemOrder = I
                    itm.TaskListId = mTaskListInfo.Id
                    det.Insert(itm)
                Next
                'La función retorna el identificador de la tarea. 
                Return mTaskListInfo.Id

            End If
        Catch ex As Exception
            Dim wMessage As String
            wMessage = String.Format("Error al guardar los datos para la lista de tareas. Error {0} .", ex.Message)
            Console.WriteLine(wMessage)
            Throw New Exception(wMessage)

        End Try
    End Function
    ''' <summary>
    ''' Checks the header fields and every row in ListDetail, throwing at the first problem and
    ''' returning True otherwise. Rows with ItemId 0 have no menu option behind them, so they must
    ''' carry their own parameter and a positive type id; e.g. a row with ItemId 0, a parameter and
    ''' ItemTypeId 0 fails the type check.
    ''' </summary>
    Public Function ConfigurationIsValid() As Boolean
        If String.IsNullOrEmpty(Me.Code) Then
            Throw New Exception("El codigo de tarea está vacio.")
        End If
        If String.IsNullOrEmpty(Me.Name) Then
            Throw New Exception("El nombre de la tarea está vacio.")
        End If
        If ListDetail Is Nothing OrElse ListDetail.Count <= 0 Then
            Throw New Exception("No hay elementos definidos para el tasklist.")
        End If
        For Each Item As CLS_TaskItemInfo In Me.ListDetail
            If String.IsNullOrEmpty(Item.ItemDescription) Then
                Throw New Exception("La descripción del item no está definida.")
            End If
            If Item.ItemId = 0 Then
                ' validaciones adicionales para items dinámicos 
                If String.IsNullOrEmpty(Item.ItemParam) Then
                    Throw New Exception(String.Format("El parametro del item no tiene un valor asignado. Item: {0}", Item.ItemDescription))
                End If
                If Item.ItemId = 0 AndAlso Item.ItemTypeId <= 0 Then
                    Throw New Exception(String.Format("El item tiene un tipo dinámico no valido. Item {0}", Item.ItemDescription))

                End If
            End If
        Next
        Return True

    End Function

    ''' <summary>
    ''' Writes one log row stamped with the current time, the current user's initials and this
    ''' list's Id and Name, returning what the log insert returns. A failure shows a message box and
    ''' returns -1 instead of throwing, so callers such as InitTaskListExecution see it only through
    ''' the return value.
    ''' </summary>
    Public Function insertLogEntry(ByVal eventType As Integer, ByVal eventDesc As String, ByVal ItemId As Integer, ByVal ItemDesc As String, ByVal ItemOrder As Integer, ByVal eventResult As Integer) As Integer
        Try
            Dim wEntry As New DataLayer.CLS_TASKLIST_LOG With {.TaskList_id = Me.Id, .TaskList_Name = Me.Name, .Item_Id = ItemId, _
                                                               .Item_Desc = ItemDesc, .Item_Order = ItemOrder, .Event_Type = eventType, _
                                                               .Event_Date = Now, .Event_User = gUsuario.Iniciales, .Event_Desc = eventDesc, _
                                                               .Event_Result = eventResult}
            Return wEntry.Insert()

        Catch ex As Exception
            MessageBox.Show("Insert Log register error. Mensaje: " & ex.Message, "Error al insertar mensaje de bitácora", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -1

        End Try
    End Function

    ''' <summary>
    ''' Replaces the stored input variables of the item at itemOrder in this list and returns
    ''' det.Update's result; the order must match how the row was saved, from 0 after SaveTaskList
    ''' or from 1 after InsertTaskList and UpdateTaskList.
    ''' </summary>
    Public Function SavePrevProc(ByVal s As String, ByVal itemId As Integer, ByVal itemOrder As Integer) As Integer
        Try
            Dim wItemInfo As CLS_TaskItemInfo = det.GetTaskListItem(Me.Id, itemOrder)
            If Not wItemInfo Is Nothing Then
                wItemInfo.InputVariables = s
                ' actualizar datos.
                Return det.Update(wItemInfo)
            Else
                Throw New Exception(String.Format("No hay un item para la lista de tareas: Tarea: {0} - Lista: {1}", itemOrder, Me.Id))
            End If
        Catch ex As Exception
            Dim wMessage As String
            wMessage = String.Format("Error al guardar los valores previos a la ejecucion . Error {0} .", ex.Message)
            Console.WriteLine(wMessage)
            Throw New Exception(wMessage)

        End Try

    End Function

    ''' <summary>
    ''' inicializa las variables globales y de sesión. 
    ''' </summary>
    ''' <remarks>
    ''' Inicializa las variables globales usuario y fecha de inicio de la sesión. Recorre la lista de variables globales para 
    ''' registrar las recibidas como parámetro. 
    ''' Crea una nueva sesion para el control de la tarea. 
    ''' </remarks>
    Public Function InitTaskListExecution(ByVal GlobalVars() As String) As Integer
        Try
            ' A new store is created on every call, replacing the reference to any previous one.
            Me.sess_mgr = New eBook.CLS_SESS_VARS
            sess_mgr.putVar(Process_SessIdVar, sess_mgr.getSessionId)
            sess_mgr.putVar(Process_SessDateVar, Format(Now(), Color_Formato_Fecha))

            If Not GlobalVars Is Nothing Then
                If GlobalVars.Length > 0 Then
                    ' Each non-null value is stored under Process_idvar followed by its array
                    ' index, so the third value goes to Process_idvar followed by 2; a Nothing
                    ' entry leaves a gap in the numbering rather than shifting later values.
                    For I As Integer = 0 To GlobalVars.Length - 1
                        If GlobalVars(I) IsNot Nothing Then
                            sess_mgr.putVar(String.Format("{0}{1}", Process_idvar, I), GlobalVars(I))
                        End If
                    Next
                End If
            End If
            ' se definen los datos del usuario. 
            sess_mgr.putVar(Process_UserVar, gUsuario.Iniciales)
            ' The user's level is read through a cast to CLS_ELEMENTO, so gUsuario must be of that
            ' type or the cast raises and the start is rewrapped as an initialization error.
            sess_mgr.putVar(Process_NewTankLevelPass, CStr(DirectCast(gUsuario, LORVAVEX.EVRERA.Classes.CLS_ELEMENTO).Nivel))
            sess_mgr.putVar(Process_NewTankLevelPosition, gUsuario.PositionCode)
            sess_mgr.putVar(Process_NewTankLevelGroup, gUsuario.GroupCode)
            sess_mgr.putVar(Process_CurrentUserCode, CStr(IIf(IsNothing(gUsuario.Codigo), String.Empty, gUsuario.Codigo)))
            sess_mgr.putVar(Process_CurrentUserSupervisor, CStr(gUsuario.IdJefe))

            ' The result is the log insert's, so -1 means the session was set up but the start
            ' event was not logged; Pre_ProcessTask_Item then stops with -1.
            Return Me.insertLogEntry(CLS_TaskList.LogBeginExecuteListSeq, "Inicio de Ejecucion Lista " & Me.Name, 0, String.Empty, 0, 0)
        Catch ex As Exception
            Dim wMessage As String
            wMessage = String.Format("Error al inicializar la configuracion de ejecucion . Error {0} .", ex.Message)
            Console.WriteLine(wMessage)
            Throw New Exception(wMessage)

        End Try

    End Function

    ''' <summary>
    ''' Copies the input assignments of item step_ into the session store before the item runs,
    ''' starting a session first when none exists. It returns -1 when step_ is past the menu options
    ''' or the session start returned a negative value, 0 when there is no valid session or no input
    ''' text, and otherwise the number of segments the text splits into.
    ''' </summary>
    Public Function Pre_ProcessTask_Item(ByVal step_ As Integer) As Integer
        Dim wVarFound As Boolean
        Try
            Dim InitStatus As Integer

            If Not mMenuItems Is Nothing AndAlso step_ < Me.MenuItems.Length Then

                If Me.sess_mgr Is Nothing Then
                    InitStatus = Me.InitTaskListExecution(Nothing)
                End If
                'se supone que despues de la inicializacion de La tarea, todo debe ser exitoso. 
                If InitStatus >= 0 Then
                    If Me.sess_mgr Is Nothing Then
                        Return 0
                    ElseIf CInt(Me.sess_mgr.getSessionId) <= 0 Then
                        Return 0
                    End If
                    ' ahora si procesar el item. 
                    If Me.mItemPrologue(step_) Is Nothing Then
                        Return 0
                    End If
                    If Me.mItemPrologue(step_).Length = 0 Then
                        Return 0
                    End If
                    ' Guardar el numero del item que se está procesando. 
                    sess_mgr.putVar(Process_Item_Num, CStr(step_ + 1))
                    ' Var_Format=ValorAsignado;
                    Dim wString As String()
                    ' Each pair ends in a semicolon, so the loop stops before the last split
                    ' segment; e.g. A=B;C=D; yields three segments, pairs 1 and 2 are processed,
                    ' and 3 is returned because ii ends one past the loop bound. Text without a
                    ' final semicolon has its last pair skipped.
                    wString = Me.mItemPrologue(step_).Split(";"c)
                    Dim ii As Integer
                    For ii = 1 To wString.Length - 1
                        Dim wVarName As String = String.Empty
                        Dim wItemString As String() = wString(ii - 1).Split("="c)
                        Dim WVarValue As String

                        ' Only the second and third pieces are rejoined; e.g. X=a=b gives a, then
                        ' Operador_mayor_igual, then b as the value text, and a fourth piece is
                        ' dropped.
                        If wItemString.Length > 2 Then
                            ' si que viene mas igual  ( wItemString(2)) lo une con >= (wItemString(1)) para el formato de var. 
                            wItemString(1) &= Operador_mayor_igual & wItemString(2)
                        End If
                        If wItemString.Length >= 2 Then
                            Dim wTargetName As String = wItemString(0)
                            ' A value starting with Prefijo_val_var is a literal with its first
                            ' and last characters cut off, so a five-character text keeps its
                            ' middle three; otherwise the text names another session variable
                            ' whose current value is copied. An empty value text makes
                            ' Substring(0, 1) raise and ends the whole call in the outer handler.
                            If wItemString(1).Substring(0, 1) = Prefijo_val_var Then
                                Try
                                    ' A one-character literal gives a negative length; that raise
                                    ' is caught here and the target gets an empty value.
                                    WVarValue = wItemString(1).Substring(1, wItemString(1).Length - 2)
                                Catch ex As Exception
                                    WVarValue = String.Empty
                                End Try
                            Else
                                wVarName = wItemString(1)
                                WVarValue = sess_mgr.getVar(wVarName, wVarFound)
                            End If
                            sess_mgr.putVar(wTargetName, WVarValue)
                        End If
                    Next
                    Return ii

                Else
                    Return -1
                End If
            Else
                Console.WriteLine("el paso actual es mayor que el numero de items en la tarea.")
                Return -1
            End If

        Catch ex As Exception
            Dim wMessage As String
            wMessage = String.Format("Error al ejecutar actividades pre-proceso. Error {0} .", ex.Message)
            Console.WriteLine(wMessage)
            Throw New Exception(wMessage)

        End Try

    End Function
    ''' <summary>
    ''' Records the outcome of item step_ through updateItemStatus, where Run_Status 0 is success,
    ''' then adds an entry to the application's activity record. It returns the stored status code
    ''' and passes back the status text and time through newStatus and newDate.
    ''' </summary>
    Public Function Post_ProcessTask_Item(ByVal step_ As Integer, ByVal Run_Status As Integer, ByRef newStatus As String, ByRef newDate As DateTime, ByVal InteractiveMode As Integer) As Integer
        Try
            Dim rStatus As Integer
            rStatus = Me.updateItemStatus(Me.ListDetail(step_).ItemId, Run_Status, step_, newStatus, newDate, InteractiveMode)
            Dim wbitacora As New CLS_Bitacora
            wbitacora.PushBitacora(gUsuario, CLS_BitacoraInfo.eType.Proceso_Ejecutado, String.Format("Ejecutar tarea:{0} - {1}", Me.Name, Me.ListDetail(step_).ItemDescription))
            Return rStatus
        Catch ex As Exception
            Dim wMessage As String = String.Format("Error al ejecutar actividades post-proceso. Error {0} .", ex.Message)
            Console.WriteLine(wMessage)
            Throw New Exception(wMessage)

        End Try

    End Function
    ''' <summary>
    ''' Closes and drops the session store; errors are only written to the console, not rethrown,
    ''' and a later Pre_ProcessTask_Item opens a new session.
    ''' </summary>
    Public Sub CloseSession()
        Try
            If Not Me.sess_mgr Is Nothing Then
                sess_mgr.closeSession()
                sess_mgr = Nothing
            End If
        Catch ex As Exception
            Console.WriteLine("Error en el método " & ex.TargetSite.Name & " - Error " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns 0 when no session is open, since the function then falls through to Integer's
    ''' default value.
    ''' </summary>
    Public Function SessionId() As Integer
        Try
            If Not Me.sess_mgr Is Nothing Then
                Return CInt(sess_mgr.getSessionId)
            End If
        Catch ex As Exception
            Dim wMessage As String = String.Format("Error al obtener el numero de sesion para la tarea. Error {0} .", ex.Message)
            Console.WriteLine(wMessage)
            Throw New Exception(wMessage)
        End Try
    End Function
    ''' <summary>
    ''' Removes one item from the database when it has a positive TaskListId, matching the row by
    ''' list id and ItemOrder, and from ListDetail if it is there. Returns True for any non-null
    ''' item and False for Nothing.
    ''' </summary>
    Public Function DeleteTask(ByVal TaskItem As CLS_TaskItemInfo) As Boolean
        Try
            If Not TaskItem Is Nothing Then
                ' buscar el elemento correspondiente al task item. 
                If TaskItem.TaskListId > 0 Then
                    det.Delete(TaskItem.TaskListId, TaskItem.ItemOrder) 'eliminacion fisica. 
                End If
                If Me.ListDetail.Contains(TaskItem) Then
                    ListDetail.Remove(TaskItem)
                End If
                Return True
            End If
        Catch ex As Exception
            Dim wMessage As String = String.Format("Error al eliminar un elemento de la tareas. Error {0} .", ex.Message)
            Console.WriteLine(wMessage)
            Throw New Exception(wMessage)

        End Try

    End Function
    ''' <summary>
    ''' Elimina fisicamente los datos del encabezado y detalle de la tarea. Si se requiere consultar la traza de la 
    ''' tarea se debe utilizar la información de log de la aplicación. 
    ''' </summary>
    Public Function DeleteTaskList(ByVal TaskListId As Integer) As Boolean
        ' Detail rows are cleared before the header is deleted.
        Try
            Me.det.ClearItems(TaskListId)
            Me.ht.Delete(TaskListId)
            Return True
        Catch ex As Exception
            Dim wMessage As String
            wMessage = String.Format("Error al Borrar la tarea programada. Error {0} .", ex.Message)
            Console.WriteLine(wMessage)
            Throw New Exception(wMessage)

        End Try
    End Function

    ''' <summary>
    ''' Looks up a list's id from its name through the header accessor, without using this object's
    ''' loaded state.
    ''' </summary>
    Public Function GetTaskListId(ByVal TrasList_Name As String) As Integer
        Return Me.ht.GetTaskListId(TrasList_Name)
    End Function

    ''' <summary>
    ''' Builds a three-column table of the list's log entries: id holds the event date, st2 the user
    ''' and st1 the description. A missing or empty lookup gives a table with the columns and no
    ''' rows.
    ''' </summary>
    Public Shared Function GetLogMain(ByVal TaskListId As Integer) As DataTable
        Try
            Dim LogEntry As CLS_TASKLIST_LOG
            Dim LogColec As CLS_TASKLIST_LOG()
            LogColec = CLS_TASKLIST_LOG.findBy(New CLS_TASKLIST_LOG With {.TaskList_id = TaskListId})
            Dim ResultTable As New DataTable("LogEntries")
            ResultTable.Columns.Add("id", GetType(DateTime))
            ResultTable.Columns.Add("st2", GetType(String))
            ResultTable.Columns.Add("st1", GetType(String))
            If LogColec IsNot Nothing Then
                If LogColec.Length > 0 Then
                    For Each LogEntry In LogColec
                        Dim row As DataRow = ResultTable.NewRow()
                        row("st1") = LogEntry.Event_Desc
                        row("id") = LogEntry.Event_Date
                        row("st2") = LogEntry.Event_User
                        ResultTable.Rows.Add(row)
                    Next
                End If
            End If
            Return ResultTable
        Catch ex As Exception
            Dim wMessage As String
            wMessage = String.Format("Error al obtener los datos para la consulta. Error {0} .", ex.Message)
            Console.WriteLine(wMessage)
            Throw New Exception(wMessage)
        End Try
    End Function

    ''' <summary>
    ''' Pass-throughs to the header accessor; they do not read or change the loaded list.
    ''' </summary>
    Public Function GetSimpleHelpTable() As DataTable
        Return Me.ht.GetSimpleHelpTable()
    End Function
    Public Function FindBy(ByVal TaskList As CLS_TaskListInfo) As List(Of CLS_TaskListInfo)
        Return Me.ht.FindBy(TaskList)
    End Function

#Region "  Consultas de ayuda. "
    ''' <summary>
    '''  Retorna una tabla de ayuda la cual combina las variables de una tarea y las variables asociadas a un modulo en particular ( si se define en el sp)  
    ''' </summary>
    ''' <param name="moduleName">Nombre del del modulo para el cual se requiere obtener las variables.</param>
    ''' <returns>Tabla resultante de la ayuda. </returns>
    ''' <remarks>
    ''' La tabla resultante tiene los siguientes campos:
    ''' Estructura
    '''   CatVarId                        int                                
    '''   Module_Name                     varchar(30)
    '''   Var_Name                        varchar(30)
    '''   Var_Desc                        varchar(80)                      
    '''   Var_Type                        tinyint   
    '''   Create_Date                     datetime          
    '''   Var_Mode                        varchar(15)
    ''' 
    ''' </remarks>
    Public Shared Function GetModuleVars(ByVal moduleName As String, ByVal varMode As String) As DataTable
        Try
            Dim wTable As New DataTable
            ' CatVarId is declared but not filled by the loop below, so it stays DBNull in each
            ' row; Var_Type is held as text.
            wTable.Columns.Add("CatVarId", GetType(Integer))
            wTable.Columns.Add("Module_Name", GetType(String))
            wTable.Columns.Add("Var_Name", GetType(String))
            wTable.Columns.Add("Var_Desc", GetType(String))
            wTable.Columns.Add("Var_Type", GetType(String))
            wTable.Columns.Add("Create_Date", GetType(Date))
            wTable.Columns.Add("Var_Mode", GetType(String))
            'consulta los datos que esten definidos en el modulo.
            Dim CollecVars As DataLayer.CLS_SESS_VARS_CAT()
            CollecVars = DataLayer.CLS_SESS_VARS_CAT.findBy(New DataLayer.CLS_SESS_VARS_CAT With {.Module_Name = moduleName, .Var_Mode = varMode})
            If CollecVars IsNot Nothing Then
                If CollecVars.Length > 0 Then
                    For Each item In CollecVars
                        If item IsNot Nothing Then
                            Dim wRow As DataRow
                            wRow = wTable.NewRow()
                            wRow("Module_Name") = item.Module_Name
                            wRow("Var_Name") = item.Var_Name
                            wRow("Var_Desc") = item.Var_Desc
                            wRow("Var_Type") = item.Var_Type
                            wRow("Create_Date") = item.Create_Date
                            wRow("Var_Mode") = item.Var_Mode
                            wTable.Rows.Add(wRow)
                        End If
                    Next
                End If
            End If
            wTable.TableName = "varsintask"
            Return wTable
        Catch ex As Exception
            ' On any failure the method returns Nothing after a console message, so callers must
            ' check for it.
            Console.WriteLine("Error al Obtener las variables del modulo")
            Return Nothing
        End Try
    End Function


    ''' <summary>
    ''' Collects the catalog variables of several modules into one table with the same columns as
    ''' GetModuleVars. CatVarId holds the 1-based position of the module in moduleNames, e.g. with
    ''' {A, B} every row found for B gets 2. Rows whose Module_Name is blank are skipped, and an
    ''' empty array returns Nothing, as does any failure.
    ''' </summary>
    Public Shared Function GetPriorModuleVars(ByVal moduleNames() As String, ByVal varMode As String) As DataTable
        Dim resultTable As DataTable = Nothing
        Try
            Dim wTable As New DataTable
            wTable.Columns.Add("CatVarId", GetType(Integer))
            wTable.Columns.Add("Module_Name", GetType(String))
            wTable.Columns.Add("Var_Name", GetType(String))
            wTable.Columns.Add("Var_Desc", GetType(String))
            wTable.Columns.Add("Var_Type", GetType(String))
            wTable.Columns.Add("Create_Date", GetType(Date))
            wTable.Columns.Add("Var_Mode", GetType(String))
            If moduleNames.Length > 0 Then
                'consulta los datos que esten definidos en el modulo.
                resultTable = wTable.Clone()
                For index = 1 To moduleNames.Length
                    Dim CollecVars As DataLayer.CLS_SESS_VARS_CAT()
                    CollecVars = DataLayer.CLS_SESS_VARS_CAT.findBy(New DataLayer.CLS_SESS_VARS_CAT With {.Module_Name = moduleNames(index - 1), .Var_Mode = varMode})
                    If CollecVars IsNot Nothing AndAlso CollecVars.Length > 0 Then
                        For Each item In CollecVars
                            If item IsNot Nothing AndAlso Not item.Module_Name.Trim = String.Empty Then
                                Dim wRow As DataRow
                                wRow = resultTable.NewRow()
                                wRow("CatVarId") = index
                                wRow("Module_Name") = item.Module_Name
                                wRow("Var_Name") = item.Var_Name
                                wRow("Var_Desc") = item.Var_Desc
                                wRow("Var_Type") = item.Var_Type
                                wRow("Create_Date") = item.Create_Date
                                wRow("Var_Mode") = item.Var_Mode
                                resultTable.Rows.Add(wRow)
                            End If
                        Next
                    End If
                Next
            End If
            Return resultTable
        Catch ex As Exception
            Console.WriteLine("Error al Obtener las variables del modulo Mensaje " & ex.Message)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    '''  Retorna todas las combinaciones de variables definidas para los diferentes modulos acceso a datos/validaciones/llamadas a tareas 
    ''' </summary>
    ''' <returns>Tabla resultante de la ayuda. </returns>
    ''' <remarks>
    ''' La tabla resultante tiene los siguientes campos:
    ''' Estructura
    '''   CatVarId                        int                                
    '''   Module_Name                     varchar(30)
    '''   Var_Name                        varchar(30)
    '''   Var_Desc                        varchar(80)                      
    '''   Var_Type                        tinyint   
    '''   Create_Date                     datetime          
    '''   Var_Mode                        varchar(15)
    ''' 
    ''' </remarks>
    Public Shared Function GetAllModuleVars() As DataTable
        Dim resultTable As DataTable = Nothing
        Try

            'consulta los datos que esten definidos en el modulo.
            Dim CollecVars As DataLayer.CLS_SESS_VARS_CAT()
            ' A filter object with no fields set is passed to fetch the whole catalog.
            CollecVars = DataLayer.CLS_SESS_VARS_CAT.findBy(New DataLayer.CLS_SESS_VARS_CAT)
            If CollecVars IsNot Nothing Then
                If CollecVars.Length > 0 Then
                    resultTable = New DataTable
                    resultTable.Columns.Add("CatVarId", GetType(Integer))
                    resultTable.Columns.Add("Module_Name", GetType(String))
                    resultTable.Columns.Add("Var_Name", GetType(String))
                    resultTable.Columns.Add("Var_Desc", GetType(String))
                    resultTable.Columns.Add("Var_Type", GetType(String))
                    resultTable.Columns.Add("Create_Date", GetType(Date))
                    resultTable.Columns.Add("Var_Mode", GetType(String))
                    For Each item In CollecVars
                        If item IsNot Nothing Then
                            Dim wRow As DataRow
                            wRow = resultTable.NewRow()
                            wRow("Module_Name") = item.Module_Name
                            wRow("Var_Name") = item.Var_Name
                            wRow("Var_Desc") = item.Var_Desc
                            wRow("Var_Type") = item.Var_Type
                            wRow("Create_Date") = item.Create_Date
                            wRow("Var_Mode") = item.Var_Mode
                            resultTable.Rows.Add(wRow)
                        End If
                    Next
                End If
            End If
            ' When the lookup gives no rows, resultTable is still Nothing, this assignment raises,
            ' and the catch returns Nothing; callers get either a filled table or Nothing.
            resultTable.TableName = "varsintask"
            Return resultTable
        Catch ex As Exception
            Console.WriteLine("Error al Obtener las variables del modulo Mensaje ")
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Returns an empty string when the option exists and may go in a list, and a message
    ''' otherwise. An option whose ItemType equals the id of the task-list option type is refused,
    ''' so a list cannot schedule another list; a missing option or a failed lookup also returns a
    ''' message instead of throwing.
    ''' </summary>
    Public Shared Function ValidateMenuElementForList(ByVal OptionId As Integer) As String
        Try
            Dim wOptionInfo As CLS_MenuOptionInfo
            Dim wMenuManager As New CLS_MENU_FILE
            wOptionInfo = wMenuManager.GetEntityObject(OptionId, False)
            If Not wOptionInfo Is Nothing AndAlso wOptionInfo.Id > 0 Then
                Dim wOptionTypeManager As New CLS_OptionType
                Dim wOptionTypeInfo As EntityObjects.CLS_OptionTypeInfo
                wOptionTypeInfo = wOptionTypeManager.GetEntityObject(Option_TaskList)
                If wOptionInfo.ItemType = wOptionTypeInfo.Id Then
                    Console.WriteLine("No se puede programar una tarea otra tarea.")
                    Return "No se puede programar una tarea otra tarea."
                Else
                    Return String.Empty
                End If
            Else
                Console.WriteLine("No se encontro el elemento del menu con  el criterio")
                Return "No se encontro el elemento indicado"
            End If
        Catch ex As Exception
            Console.WriteLine("Error en el método " & ex.TargetSite.Name & " - Error " & ex.Message)
            Return "No se encontro el elemento del menu , Razon: " & ex.Message
        End Try
    End Function

#End Region


    ''' <summary>
    ''' Looks up a list's name by id through the header accessor, without using this object's loaded
    ''' state.
    ''' </summary>
    Public Function GetTaskListName(ByVal TaskList_Id As Integer) As String
        Return Me.ht.GetTaskListName(TaskList_Id)
    End Function

End Class

End Namespace
