' Forwards insert, update, delete, search and help-table queries for module variables to a
' CLS_ModuleVariablesDAL created along with this object. The class keeps its own copy of the
' connection string and pushes each new value to that instance, so the property must be set before
' any data call can use the connection.
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.DataLayer

Namespace Welravia.BusinessLayer
Public Class CLS_ModuleVariablesBAL
    Dim _ConnectionString As String
    ''' <summary>
    ''' Created when the field is initialized and never reassigned in this class, so the Nothing
    ''' check in the setter always passes.
    ''' </summary>
    Dim _ModuleVariablesDAL As New CLS_ModuleVariablesDAL

    Public Property ConnectionString() As String
        Get
            Return _ConnectionString
        End Get
        Set
            _ConnectionString = Value
            If _ModuleVariablesDAL IsNot Nothing Then
                _ModuleVariablesDAL.ConnectionString = _ConnectionString
            End If
        End Set
    End Property
#Region "CRUD Basic Operations"
    Public Function Insert(ByVal ModuleVariablesInfo As CLS_ModuleVariablesInfo) As Integer
        Return _ModuleVariablesDAL.Insert(ModuleVariablesInfo)
    End Function
    Public Function Update(ByVal ModuleVariablesInfo As CLS_ModuleVariablesInfo) As Integer
        Return _ModuleVariablesDAL.Update(ModuleVariablesInfo)
    End Function
    Public Function Delete(ByVal ModuleVarianlesInfo As CLS_ModuleVariablesInfo) As Integer
        Return _ModuleVariablesDAL.Delete(ModuleVarianlesInfo)
    End Function
    Public Function findBy(ByVal Var As CLS_ModuleVariablesInfo) As CLS_ModuleVariablesInfo()
        ' Var is handed to the data layer unchanged as the search template. The result is an
        ' array, unlike the List results returned by the other business classes.
        Return _ModuleVariablesDAL.findBy(Var)
    End Function
    Public Function GetSimpleHelpTable() As DataTable
        Return _ModuleVariablesDAL.GetSimpleHelpTable
    End Function
    Public Function GetSimpleHelpTable(ByVal OptionType As String) As DataTable
        ' This overload passes the OptionType text through to the data layer for a filtered help
        ' table.
        Return _ModuleVariablesDAL.GetSimpleHelpTable(OptionType)
    End Function
#End Region

End Class
End Namespace
