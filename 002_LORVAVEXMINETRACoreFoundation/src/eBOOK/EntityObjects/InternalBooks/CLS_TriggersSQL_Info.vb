Namespace eBook.EntityObjects.InternalBooks
    ''' <summary>
    ''' SQL trigger held by the system, with its name, code, script and the book it applies to. The
    ''' three IsTrigger properties are Integer flags, one each for insert, update and delete. This
    ''' class places no limit on their values, and all start at 0.
    ''' </summary>
    Public Class CLS_TriggersSQL_Info
#Region "Properties"
        ''' <summary>
        ''' Indicates the control's id assigned in database.
        ''' </summary>
        Public Property Id() As Integer

        ''' <summary>
        ''' Indicates trigger's sql name
        ''' </summary>
        Public Property Name() As String

        ''' <summary>
        ''' Indicates trigger's sql description
        ''' </summary>
        Public Property Description() As String

        ''' <summary>
        ''' Indicates the code of the trigger
        ''' </summary>
        Public Property Code() As String

        ''' <summary>
        ''' Sql script that contain the trigger
        ''' </summary>
        Public Property TriggerScript() As String

        ''' <summary>
        ''' Book name of the trigger applied
        ''' </summary>
        Public Property BookNameTrigger() As String

        ''' <summary>
        ''' Trigger Insert Type - (Active or In active)
        ''' </summary>
        Public Property IsTriggerInserted() As Integer

        ''' <summary>
        ''' Trigger Update Type
        ''' </summary>
        Public Property IsTriggerUpdated() As Integer

        ''' <summary>
        ''' Trigger Delete Type
        ''' </summary>
        Public Property IsTriggerDeleted() As Integer

#End Region

        ''' <summary>
        ''' Each constant is the column name for the property of the same name, except Id, which
        ''' maps to num_Doc. A renamed property keeps its column only if the constant's string is
        ''' left unchanged, so rename the property and the string separately.
        ''' </summary>
        Public Class FieldNames
            ''' <summary>
            ''' Identifier of the property that represents the Id
            ''' </summary>
            Public Const Id As String = "num_Doc"

            ''' <summary>
            ''' Identifier of the property that represents the Name
            ''' </summary>
            Public Const Name As String = "Name"

            ''' <summary>
            ''' Identifier of the property that represents the Description
            ''' </summary>
            Public Const Description As String = "Description"

            ''' <summary>
            ''' Identifier of the property that represents the Code
            ''' </summary>
            Public Const Code As String = "Code"

            ''' <summary>
            ''' Identifier of the property that represents the TriggerScript
            ''' </summary>
            Public Const TriggerScript As String = "TriggerScript"

            ''' <summary>
            ''' Identifier of the property that represents the BookNameTrigger
            ''' </summary>
            Public Const BookNameTrigger As String = "BookNameTrigger"

            ''' <summary>
            ''' Identifier of the property that represents the IsTriggerInserted
            ''' </summary>
            Public Const IsTriggerInserted As String = "IsTriggerInserted"

            ''' <summary>
            ''' Identifier of the property that represents the IsTriggerUpdated
            ''' </summary>
            Public Const IsTriggerUpdated As String = "IsTriggerUpdated"

            ''' <summary>
            ''' Identifier of the property that represents the IsTriggerDeleted
            ''' </summary>
            Public Const IsTriggerDeleted As String = "IsTriggerDeleted"
        End Class
    End Class
End Namespace
