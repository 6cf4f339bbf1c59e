Namespace CRM.DataLayer
    ''' <summary>
    ''' Messages of the CRM data classes.
    ''' </summary>
    Public Module CRMMessages
        Public Const NODATAMAPPED As String = "No se recibió información que guardar."
    End Module
End Namespace
