' Holds one item of a task list, keyed by TaskListId and ItemId, with its type, parameter text,
' order, the follow-on values for success and failure, status numbers, last run date and
' input/output variable text. The nested FieldName class gives the column name for each property,
' for code that maps rows to this object.
Namespace Welravia.EntityObjects
    Public Class CLS_TaskItemInfo
        Property TaskListId As Integer
        Property ItemId As Integer
        Property ItemDescription As String = String.Empty
        Property ItemTypeId As Integer
        Property ItemParam As String = String.Empty
        Property ItemOrder As Integer
        Property NextItemSucc As Integer
        Property NextItemFail As Integer
        Property EnabledStatus As Integer
        Property ExecutionStatus As Integer
        ''' <summary>
        ''' Defaults to the construction date with the time cut off (Now.Date), so a new instance
        ''' never holds Date.MinValue.
        ''' </summary>
        Property LastExecution As Date = Now.Date
        Property InputVariables As String = String.Empty
        Property OutputVariables As String = String.Empty

        Class FieldName
            Public Const TaskListId As String = "TaskList_Id"
            Public Const ItemId As String = "Item_Id"
            Public Const ItemDescription As String = "Item_Desc"
            Public Const ItemTypeId As String = "ItemTypeId"
            Public Const ItemParam As String = "ItemParam"
            Public Const ItemOrder As String = "Item_Order"
            Public Const NextItemSucc As String = "Next_Item_Succ"
            Public Const NextItemFail As String = "Next_Item_Fail"
            Public Const EnabledStatus As String = "EnabledStatus"
            ''' <summary>
            ''' This is the column for the ExecutionStatus property, although the constant is named
            ''' RunStatus, so mapping code must pair them by hand.
            ''' </summary>
            Public Const RunStatus As String = "Run_Status"
            ''' <summary>
            ''' InputVariables and OutputVariables map to the columns Pre_Proc and Post_Proc, whose
            ''' names do not match the properties.
            ''' </summary>
            Public Const InputVariables As String = "Pre_Proc"
            Public Const OutputVariables As String = "Post_Proc"
            Public Const LastExecution As String = "Last_Run"
        End Class
    End Class
End Namespace
