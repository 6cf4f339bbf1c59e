' GeneralBookFields: the header-table columns its one caller, 005 xEBC850010, uses (BindControls binds the cycle and
' campus editors to them). Each constant is the column its
' name gives.
Public Class GeneralBookFields
    Public Const FIELDS_CicloId As String = "CicloId"
    Public Const FIELDS_CicloNombre As String = "CicloNombre"
    Public Const FIELDS_CicloFechaDesde As String = "CicloFechaDesde"
    Public Const FIELDS_CicloFechaHasta As String = "CicloFechaHasta"
    Public Const FIELDS_CampusId As String = "CampusId"
End Class
