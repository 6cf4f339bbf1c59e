Imports LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.EntityObjects
Namespace DORVOVIK.BusinessLayer
Public Class CLS_ProjectPermit
    ''' <summary>
    ''' Each public member delegates to this data-layer instance, so its queries run with whatever
    ''' connection string was set through ConnectionString.
    ''' </summary>
    Private m_DataLayer As DataLayer.CLS_ProjectPermit
    Public Sub New()
        m_DataLayer = New DataLayer.CLS_ProjectPermit()
    End Sub
    ''' <summary>
    ''' No copy is kept in this class; both reading and writing go straight to the connection string
    ''' held by m_DataLayer.
    ''' </summary>
    Public Property ConnectionString() As String
        Get
            Return m_DataLayer.ConnectionString
        End Get
        Set(ByVal value As String)
            m_DataLayer.ConnectionString = value
        End Set
    End Property
    Public Function GetProjectPermitions(ByVal Iniciales As String) As Hashtable
        Return m_DataLayer.GetProjectPermitions(Iniciales)
    End Function
    Public Function SaveProjectPermitions(ByVal Iniciales As String, ByVal ProjectPermitions As Hashtable) As Boolean
        Return m_DataLayer.SaveProjectPermitions(Iniciales, ProjectPermitions)
    End Function

    Public Function GetProjectPermitionsDbMinetra(ByVal Iniciales As String) As List(Of (Project As String, Enabled As Boolean, ProjectId As Integer))
        Return m_DataLayer.GetProjectPermitionsDbMinetra(Iniciales)
    End Function

    ''' <summary>
    ''' Blank initials or a ProjectId of zero or less return True without any lookup, and so does a
    ''' table that is Nothing or has no keys. Otherwise the table's entry for ProjectId decides: if
    ''' the entry for project 7 is False, the call yields False.
    ''' </summary>
    Public Function UserHasPermitionToProject(ByVal Iniciales As String, ByVal ProjectId As Integer) As Boolean
        If String.IsNullOrEmpty(Iniciales) OrElse ProjectId <= 0 Then
            Return True
        End If
        Dim ht As Hashtable
        ht = GetProjectPermitions(Iniciales)
        If ht IsNot Nothing AndAlso ht.Keys.Count > 0 AndAlso Not ht(ProjectId) Then
            Return False
        End If
        Return True
    End Function
End Class
End Namespace
