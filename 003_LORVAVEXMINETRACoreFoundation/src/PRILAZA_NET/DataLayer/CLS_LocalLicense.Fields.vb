Namespace PRILAZA_NET.DataLayer

    Partial Public Class CLS_LocalLicense
        ' Columns of LOCALLICENSE (FIELD01..FIELD16, all encrypted text). The first eleven and
        ' FIELD13 are the ones 010's CLS_LIC_Local reads under the same meaning (its PK_LOCAL_* names).
        Private Const FLDLICENSEID As String = "FIELD01"
        Private Const FLDCLIENTID As String = "FIELD02"
        Private Const FLDCLIENTTYPE As String = "FIELD03"
        Private Const FLDPROJECTID As String = "FIELD04"
        Private Const FLDPROJECTSNAME As String = "FIELD05"
        Private Const FLDEXPIRATIONDATE As String = "FIELD06"
        Private Const FLDMAXPROJECTS As String = "FIELD07"
        Private Const FLDMAXUSERS As String = "FIELD08"
        Private Const FLDLICENSESTATUS As String = "FIELD09"
        Private Const FLDLASTVERIFICATION As String = "FIELD10"
        Private Const FLDLICENSETYPE As String = "FIELD11"
        Private Const FLDLICENSECODE As String = "FIELD12"
        Private Const FLDISLIBRARY As String = "FIELD13"
        Private Const FLDPRODUCTVERSION As String = "FIELD14"
        ' Upper case: GetColumns upper-cases the names it compares this with.
        Private Const FLDENABLED As String = "FIELD15"
    End Class

    ''' <summary>Tables and columns of the licence in the DbMinetra database (CLS_LocalLicense.SaveDbMinetraLocal).</summary>
    Public NotInheritable Class CLS_LicenseInfo
        Public Const GLOBALLICENSE As String = "GLOBALLICENSE"
        Public Const LICENSE As String = "LICENSE"
        Public Const FLDID As String = "Id"
        Public Const FLDSERIALKEY As String = "SerialKey"
        Public Const FLDEXPIRATIONDATE As String = "ExpirationDate"
        Public Const FLDLICENSEID As String = "LicenseId"
        Public Const FLDLICENSESTATUS As String = "Status"
        Public Const FLDLICENSETYPE As String = "LicenseType"
        Public Const FLDMAXIMUMPROJECTS As String = "MaximumProjects"
        Public Const FLDMAXIMUMUSERS As String = "MaximumUsers"
    End Class

    ''' <summary>Formats of the licence values stored as text.</summary>
    Public NotInheritable Class CLS_SystemLibrary
        Public Const fmtExpirationDate As String = "yyyy-MM-dd"
    End Class
End Namespace
