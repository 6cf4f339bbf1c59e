' Welravia versions that the business layer's callers compare with the installed one (007
' LicenseMainForm: the oldest version whose databases can be brought up to date).
Namespace Welravia.Common.Classes

    Public NotInheritable Class CLS_Versions

        Public Const V_4_0_0_11 As String = "4.0.0.11"

    End Class

End Namespace
