Namespace eBook.BusinessLayer
    ''' <summary>
    ''' Globals of the signature-cycle module (CLS_CicloDeFirmasBAL): the books whose tables its
    ''' queries join, looked up by name. The book names are inferred from the member names.
    ''' </summary>
    Public NotInheritable Class CSglobales
        Public NotInheritable Class enumBooks
            Public Const InscripDocente As String = "InscripDocente"
            Public Const PlanDocente As String = "PlanDocente"
            Public Const CicloDocente As String = "CicloDocente"
            Public Const CicloDocente_Inscripciones As String = "CicloDocente_Inscripciones"
            Public Const AutMod As String = "AutMod"
            Public Const OfeSecc As String = "OfeSecc"
            Public Const DocenIndiv As String = "DocenIndiv"
        End Class
    End Class
End Namespace
