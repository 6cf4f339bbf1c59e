Namespace eBook.BusinessLayer.InternalBooks
    ''' <summary>
    ''' Names shared by the signature-cycle reports (CLS_CicloDeFirmasBAL).
    ''' </summary>
    Public Module CSglobales
        ''' <summary>The books of the teaching staff that the signature cycles' reports read.</summary>
        Public NotInheritable Class enumBooks
            Public Const InscripDocente As String = "InscripDocente"
            Public Const PlanDocente As String = "PlanDocente"
            Public Const CicloDocente As String = "CicloDocente"
            Public Const CicloDocente_Inscripciones As String = "CicloDocente_Inscripciones"
            Public Const AutMod As String = "AutMod"
            Public Const OfeSecc As String = "OfeSecc"
            Public Const DocenIndiv As String = "DocenIndiv"
        End Class
    End Module
End Namespace
