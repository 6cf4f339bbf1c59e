
' Client of the statistics web service that CLS_BitacoraEstadisticas_BAL sends its log batches to.
' The server itself is not to be had: the client connects to whatever
' binding and address the caller's configuration names, and fails as an unreachable service does.
Namespace StatisticalService

    <ServiceContract()>
    Public Interface IService
        ''' <summary>Stores the log rows serialised in data; returns the ids of the stored rows.</summary>
        <OperationContract()>
        Function SaveStatistics(ByVal data As String) As Integer()
    End Interface

    Public Class ServiceClient
        Inherits ClientBase(Of IService)
        Implements IService

        Public Sub New(ByVal binding As Channels.Binding, ByVal remoteAddress As EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub

        Public Function SaveStatistics(ByVal data As String) As Integer() Implements IService.SaveStatistics
            Return Channel.SaveStatistics(data)
        End Function
    End Class
End Namespace
