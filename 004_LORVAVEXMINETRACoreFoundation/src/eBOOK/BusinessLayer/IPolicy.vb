Namespace eBook.BusinessLayer
    ''' <summary>
    ''' Implemented by the policy editor (005 eBook.xEBC790010): the policy's
    ''' configuration, group, accounting system and project, and the switch of its "new policy" permission.
    ''' </summary>
    Public Interface IPolicy
        Property ConfigurationId() As Int32
        Property GrupoValue() As Integer
        Property AccountingSystemId() As Int32
        Property ProjectName As String
        Sub ChangePermissionPolice(ByVal Enabled As Boolean)
    End Interface
End Namespace
