' Fetches a license's owner from the license service proxy and copies its fields one by one into
' the local CLS_ClientInfo entity.
Imports LORVAVEX.MINETRA.CoreFoundation.PRILAZA_NET.EntityObjects

Namespace Prilaza_Net.BusinessLayer
    Public Class CLS_MinetraClient

        Public Function GetEntityObjectForLicense(ByVal LicenseId As Integer) As CLS_ClientInfo
            Dim InfoFromLic As CoreFoundation.MinetraLicenseService.CLS_ClientInfo
            Dim NewInfo As New CLS_ClientInfo
            Try
                InfoFromLic = New CLS_LicenseServiceProxy().GetLicenseOwner(LicenseId)
                ' A missing owner ends the function early, so callers receive Nothing rather than
                ' an empty entity.
                If InfoFromLic Is Nothing Then Exit Function
                NewInfo.Address = InfoFromLic.Address
                NewInfo.ClientType = InfoFromLic.ClientType
                NewInfo.Code = InfoFromLic.Code
                NewInfo.Comments = InfoFromLic.Comments
                NewInfo.CreationDate = InfoFromLic.CreationDate
                NewInfo.Email = InfoFromLic.Email
                NewInfo.Id = InfoFromLic.Id
                NewInfo.Name = InfoFromLic.Name
                NewInfo.ParentId = InfoFromLic.ParentId
                NewInfo.Password = InfoFromLic.Password
                NewInfo.PhoneNumber = InfoFromLic.PhoneNumber
                Return NewInfo
            Catch ex As Exception
                Dim message As String = String.Format("No se ha podido obtener la información del cliente con licencia {0}", ex.Message)
                Console.WriteLine(message)
                Throw New Exception(message)
            End Try
        End Function

    End Class
End Namespace
