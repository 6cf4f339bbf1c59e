' The look-up of xEBC930010's texts, which that form calls and does not hold: as the capture screen (xEBC110014)
' reads its texts, from the eBook resources (My.Resources.ResourceEBook) by name. The form asks for numbered
' texts (80012, 90080, ...) that no resource holds, so they come back empty.
Namespace eBook.Forms

    Partial Class xEBC930010

        Private Function GetResourceString(ByVal Name As String) As String
            Return If(My.Resources.ResourceEBook.ResourceManager.GetString(Name), String.Empty)
        End Function

    End Class

End Namespace
