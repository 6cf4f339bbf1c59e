Imports LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.EntityObjects
Namespace DORVOVIK.BusinessLayer
''' <summary>
''' Both lookups go straight to m_DataLayer, one keyed by group code and one by project key, and the
''' Hashtable it returns is passed back unchanged.
''' </summary>
Public Class CLS_ProjectPermitGroup
    Private m_DataLayer As DataLayer.CLS_ProjectPermitGroup
    Public Sub New()
        m_DataLayer = New DataLayer.CLS_ProjectPermitGroup()
    End Sub
    ''' <summary>
    ''' Nothing is stored here; the value lives on m_DataLayer, which the two lookups use.
    ''' </summary>
    Public Property ConnectionString() As String
        Get
            Return m_DataLayer.ConnectionString
        End Get
        Set(ByVal value As String)
            m_DataLayer.ConnectionString = value
        End Set
    End Property
    Public Function GetProjectPermissions(ByVal GroupCode As String) As Hashtable
        Return m_DataLayer.GetProjectPermissions(GroupCode)
    End Function

    Public Function GetPermissionsByProject(ByVal ProjectKey As String) As Hashtable
        Return m_DataLayer.GetPermissionsByProject(ProjectKey)
    End Function


End Class
End Namespace
