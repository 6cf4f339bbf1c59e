Namespace Prilaza_Net.BusinessLayer
Public Class CLS_LocalLicense
    ''' <summary>
    ''' Every call is passed on to this data-layer instance, which is created once per business
    ''' object.
    ''' </summary>
    Dim Dal As New DataLayer.CLS_LocalLicense

    Public Function GetEntityObject() As PRILAZA_NET.EntityObjects.CLS_LocalLicenseInfo
        Return Dal.GetEntityObject
    End Function


    Public Function Save(LocalLicenseInfo As PRILAZA_NET.EntityObjects.CLS_LocalLicenseInfo) As Integer
        ' A null record is not passed on; the function then ends and returns Integer's default of
        ' 0.
        If LocalLicenseInfo IsNot Nothing Then
            Return Dal.Save(LocalLicenseInfo)
        End If
    End Function

    Public Function SaveDbMinetraLocal(LicenseInfo As PRILAZA_NET.EntityObjects.CLS_LicenseInfo) As Integer
        Return Dal.SaveDbMinetraLocal(LicenseInfo)
    End Function

    Public Function Update(LocalLicenseInfo As PRILAZA_NET.EntityObjects.CLS_LocalLicenseInfo) As Integer
        ' Same null guard as Save: nothing is written and 0 is returned.
        If LocalLicenseInfo IsNot Nothing Then
            Return Dal.Update(LocalLicenseInfo)
        End If
    End Function
End Class
End Namespace
