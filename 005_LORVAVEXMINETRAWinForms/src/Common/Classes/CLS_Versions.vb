' Welravia versions that the forms compare with the installed one (007 LicenseMainForm: the
' version from which the training videos are offered and below which the project's databases are
' brought up to date).
Namespace Common.Classes

    Public NotInheritable Class CLS_Versions

        Public Const V_5_1_9_62 As String = "5.1.9.62"

    End Class

End Namespace
