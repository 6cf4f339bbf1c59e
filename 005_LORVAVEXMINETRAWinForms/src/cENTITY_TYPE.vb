''' <summary>
''' cENTITY_TYPE: the ProgramSec keys under which files are attached to an entity (EF_FileAttach.ProgramSec),
''' in no part; written from EC340020's call (the dashboard's Crystal report file).
''' </summary>
Public NotInheritable Class cENTITY_TYPE
    Public Const DASHBOARD_CRYSTAL_REPORT_RPT As String = "DASHBOARD_CRYSTAL_REPORT_RPT"
End Class
