' EnumHelper and TaskListEnum: xEBC760010 reads the field name of a grid column from the Description
' of an enum value. The grid shows
' CLS_TaskListInfo objects, so TaskListId names their Id property.
Namespace eBook
Public Enum TaskListEnum
    <System.ComponentModel.Description("Id")> TaskListId
End Enum

Public NotInheritable Class EnumHelper
    Private Sub New()
    End Sub

    ''' <summary>The DescriptionAttribute of an enum value, or its name when it has none.</summary>
    Public Shared Function GetDescription(ByVal Value As [Enum]) As String
        Dim field = Value.GetType().GetField(Value.ToString())
        Dim attr = TryCast(Attribute.GetCustomAttribute(field, GetType(System.ComponentModel.DescriptionAttribute)), System.ComponentModel.DescriptionAttribute)
        Return If(attr Is Nothing, Value.ToString(), attr.Description)
    End Function
End Class
End Namespace
