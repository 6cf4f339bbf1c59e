
Namespace eBook.BusinessLayer.Sinf
    ''' <summary>
    ''' The electronic-accounting (SINF) settings that the policy capture (005 BookHeaderDetail_CapturaControl)
    ''' asks for: the Guardata project id, kept in the general configuration
    ''' (CLS_GeneralConfigInfo.idProyectoGuardata); 0 when none is set.
    ''' </summary>
    Public Class CLS_ContabilidadElectronicaSINFbal
        Public Function GetIdGuardataProject() As Integer
            Dim Config As CLS_GeneralConfigInfo = New CLS_GeneralConfigBAL().GetEntityObject()
            If Config Is Nothing Then Return 0
            Return CInt(Val(Config.idProyectoGuardata))
        End Function
    End Class
End Namespace
