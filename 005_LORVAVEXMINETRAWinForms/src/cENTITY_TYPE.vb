''' <summary>
''' cENTITY_TYPE: the ProgramSec keys under which files are attached to an entity (EF_FileAttach.ProgramSec),
''' used in EC340020 for the dashboard's Crystal report file.
''' </summary>
Public NotInheritable Class cENTITY_TYPE
    Public Const DASHBOARD_CRYSTAL_REPORT_RPT As String = "DASHBOARD_CRYSTAL_REPORT_RPT"
End Class
