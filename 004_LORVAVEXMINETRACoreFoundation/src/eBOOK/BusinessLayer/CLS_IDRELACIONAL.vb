' Static wrappers that hand saving and updating of a cve_bloq/num_doc pair (plus cve_enc on
' update) to the data layer. Failures are written to the console with the failing method's name
' and then swallowed, so callers get no signal that a call failed.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer

Namespace eBook.BusinessLayer
Public Class CLS_IDRELACIONAL

#Region "Eliminar"

    Public Shared Sub Save(ByVal cve_bloq As Integer, ByVal num_doc As Integer)
        Try
            DataLayer.CLS_IDRELACIONAL.GUARDAR_(cve_bloq, num_doc)
        Catch ex As Exception
            Console.WriteLine("CLS_IDRELACIONAL.Save " & ex.TargetSite.Name & vbCrLf & ex.Message)
        End Try
    End Sub

    Public Shared Sub Update(ByVal cve_bloq As Integer, ByVal num_doc As Integer, ByVal cve_enc As Integer)
        Try
            DataLayer.CLS_IDRELACIONAL.ACTUALIZAR_(cve_bloq, num_doc, cve_enc)
        Catch ex As Exception
            Console.WriteLine("CLS_IDRELACIONAL.Update " & ex.TargetSite.Name & vbCrLf & ex.Message)
        End Try
    End Sub
#End Region


End Class
End Namespace
