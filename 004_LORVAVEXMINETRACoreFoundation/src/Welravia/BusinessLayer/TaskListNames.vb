Namespace Welravia.BusinessLayer

    ''' <summary>
    ''' Names of the session variables that a task list's run writes (CLS_TaskList.InitTaskListExecution,
    ''' Pre_ProcessTask_Item) and the markers its item prologues are written with.
    ''' </summary>
    Public Module TaskListNames
        ' Session variable names: inferred from the constant names.
        Public Const Process_SessIdVar As String = "SessId"
        Public Const Process_SessDateVar As String = "SessDate"
        Public Const Process_idvar As String = "idvar"
        Public Const Process_UserVar As String = "UserVar"
        Public Const Process_NewTankLevelPass As String = "NewTankLevelPass"
        Public Const Process_NewTankLevelPosition As String = "NewTankLevelPosition"
        Public Const Process_NewTankLevelGroup As String = "NewTankLevelGroup"
        Public Const Process_CurrentUserCode As String = "CurrentUserCode"
        Public Const Process_CurrentUserSupervisor As String = "CurrentUserSupervisor"
        Public Const Process_Item_Num As String = "Item_Num"
        ' Date format of the session's start date: inferred from the name (the data layer's date format).
        Public Const Color_Formato_Fecha As String = "yyyy-MM-dd HH:mm:ss"
        ' Prologue markers: inferred from the names (a literal is quoted; "T=a=b" rejoins as "a>=b").
        Public Const Operador_mayor_igual As String = ">="
        Public Const Prefijo_val_var As String = "'"
        ' The option type of a task list: CLS_OptionTypeInfo.eMinetraElement.ListaDeTareas.
        Public Const Option_TaskList As Integer = EntityObjects.CLS_OptionTypeInfo.eMinetraElement.ListaDeTareas
    End Module

End Namespace
