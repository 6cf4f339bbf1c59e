' GeneralBookFields: written for the build from its one caller, 005 xEBC850010 (BindControls binds the cycle and
' campus editors to these header-table columns); in no part of the first commit. Each constant is the column its
' name gives.
Public Class GeneralBookFields
    Public Const FIELDS_CicloId As String = "CicloId"
    Public Const FIELDS_CicloNombre As String = "CicloNombre"
    Public Const FIELDS_CicloFechaDesde As String = "CicloFechaDesde"
    Public Const FIELDS_CicloFechaHasta As String = "CicloFechaHasta"
    Public Const FIELDS_CampusId As String = "CampusId"
End Class
