' Forwards every menu-permission save and query to a DataLayer.CLS_MenuPermitions instance created
' along with this object, and adds no logic of its own. Permissions are written per user initials,
' per position code or per group code. They are read back by the same three keys, or combined for
' one user from all three. The data-layer class must be qualified as DataLayer.CLS_MenuPermitions
' because this class has the same name, and inside it the bare name would resolve to itself.
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.DataLayer
Imports LORVAVEX.EVRERA.Classes

Namespace Welravia.BusinessLayer
Public Class CLS_MenuPermitions
    ''' <summary>
    ''' No constructor takes a connection string, so assigning the ConnectionString property is the
    ''' only way to give this instance one.
    ''' </summary>
    Dim _MPermitionDAL As New DataLayer.CLS_MenuPermitions
    Public Property ConnectionString() As String
        Get
            ' The property keeps no copy of its own. Reads and writes go straight to the
            ' data-layer object, so it always reports that object's current value.
            Return _MPermitionDAL.ConnectionString
        End Get
        Set
            _MPermitionDAL.ConnectionString = Value
        End Set
    End Property
    Public Function SaveMenuPermition(ByVal Initials As String, ByVal ItemId As Integer, ByVal Permition As Boolean) As Boolean
        Return _MPermitionDAL.SaveMenuPermition(Initials, ItemId, Permition)
    End Function
    ''' <summary>
    ''' Calls the SaveMenuPermition overload that takes a DataTable and a tipo instead of a single
    ''' item id and flag.
    ''' </summary>
    Public Function SaveMenuPermitionTipo(ByVal Initials As String, ByVal Data As DataTable, ByVal tipo As Integer) As Boolean
        Return _MPermitionDAL.SaveMenuPermition(Initials, Data, tipo)
    End Function
    Public Function SavePositionMenuPermition(ByVal PositionCode As String, ByVal ItemId As Integer, ByVal Permition As Boolean) As Boolean
        Return _MPermitionDAL.SavePositionMenuPermition(PositionCode, ItemId, Permition)
    End Function
    Public Function SaveGroupMenuPermition(ByVal GroupCode As String, ByVal ItemId As Integer, ByVal Permition As Boolean) As Boolean
        Return _MPermitionDAL.SaveGroupMenuPermition(GroupCode, ItemId, Permition)
    End Function
    Public Function GetMenuPermitionsByUser(ByVal Initials As String) As DataTable
        Return _MPermitionDAL.GetMenuPermitionsByUser(Initials)
    End Function
    Public Function GetMenuPermitionByPositionCode(ByVal PositionCode As String) As DataTable
        Return _MPermitionDAL.GetMenuPermitionByPositionCode(PositionCode)
    End Function
    Public Function GetMenuPermitionByGroupCode(ByVal GroupCode As String) As DataTable
        Return _MPermitionDAL.GetMenuPermitionByGroupCode(GroupCode)
    End Function
    Public Function GetAllUserPermitions(ByVal Initials As String, ByVal PositionCode As String, ByVal GroupCode As String) As DataTable
        ' The three keys are passed together so that one call can return user, position and group
        ' permissions. The V2 and Menu variants below pass the same three values to different
        ' data-layer methods.
        Return _MPermitionDAL.GetAllUserPermitions(Initials, PositionCode, GroupCode)
    End Function

    Public Function GetAllUserPermitionsV2(ByVal Initials As String, ByVal PositionCode As String, ByVal GroupCode As String) As DataTable
        Return _MPermitionDAL.GetAllUserPermitionsv2(Initials, PositionCode, GroupCode)
    End Function

    Public Function GetAllUserPermitionsMenu(ByVal Initials As String, ByVal PositionCode As String, ByVal GroupCode As String) As DataTable
        Return _MPermitionDAL.GetAllUserPermitionsMenu(Initials, PositionCode, GroupCode)
    End Function
    Public Function ActivateMenuForUser(ByVal Initials As String) As Boolean
        ' The Boolean result comes from the data layer unchanged.
        Return _MPermitionDAL.ActivateMenuForUser(Initials)
    End Function
    Public Function GetMenuAll() As DataTable
        Return _MPermitionDAL.GetMenuAll
    End Function
End Class
End Namespace
