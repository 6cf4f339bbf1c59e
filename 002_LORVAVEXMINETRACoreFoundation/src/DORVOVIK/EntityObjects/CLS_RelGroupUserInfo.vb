' Links one user to one group with a status and creation details; FieldName holds the matching
' field name strings.
Namespace DORVOVIK.EntityObjects
    Public Class CLS_RelGroupUserInfo
#Region "Enums"
        ''' <summary>
        ''' Active is 0, so a new instance without Status set is Active.
        ''' </summary>
        Public Enum eStatus
            Active
            Inactive
        End Enum
#End Region
        Public Class FieldName
            Public Const Id As String = "Id"
            Public Const GroupId As String = "Group_Id"
            Public Const UserId As String = "User_Id"
            Public Const Status As String = "Status"
            Public Const CreateDate As String = "Create_Date"
            Public Const CreateUser As String = "Create_User"
        End Class
        Public Property Id As Long
        Public Property GroupId As Integer
        Public Property UserId As Integer
        Public Property Status As eStatus
        Public Property CreateDate As DateTime
        Public Property CreateUser As Integer
        ''' <summary>
        ''' ClaveGroup and Iniciales have no FieldName constant and start as Nothing.
        ''' </summary>
        Public Property ClaveGroup As String
        Public Property Iniciales As String
    End Class
End Namespace
