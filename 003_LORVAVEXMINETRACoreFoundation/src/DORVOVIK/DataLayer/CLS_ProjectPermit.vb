' Reads and writes per-user project permissions stored in the PermisoProyecto table, keyed by the
' Id column that the Iniciales argument is matched against. Reads come back either as a Hashtable
' of item to value or as a list of (Item, Valor, ButtonIndex) tuples. Saving rewrites each
' ButtonIndex given in a Hashtable as an update or insert in a single batch. All calls use
' ConnectionString, which stays Nothing unless CONFIG supplies a non-empty PassConnectionString or
' the caller sets it.
Imports System.Data
Imports System.Text

Imports LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.EntityObjects
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess

Namespace DORVOVIK.DataLayer
Public Class CLS_ProjectPermit

#Region "  Constructors  "
    Sub New()
        If [GLOBAL].CONFIG IsNot Nothing Then
            If Not String.IsNullOrEmpty([GLOBAL].CONFIG.PassConnectionString) Then
                Me.ConnectionString = [GLOBAL].CONFIG.PassConnectionString
            End If
        End If
    End Sub
#End Region

#Region "  Properties  "
    'Cadena de conexión
    Public Property ConnectionString As String
#End Region

#Region "  Public Methods  "
    'Public Methods
    Public Function GetProjectPermitions(Iniciales As String) As Hashtable
        Return Me.LoadProjectPermitions(Iniciales)
    End Function

    Private Function LoadProjectPermitions(Iniciales As String) As Hashtable
        Dim projectPermitions As New Hashtable
        ' A Nothing Iniciales is matched as an empty string, and quotes are doubled to fit the SQL
        ' literal.
        Dim dataTable As DataTable = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM PermisoProyecto AS p WHERE Id = '{0}'", If(Iniciales, String.Empty).Replace("'", "''")), Me.ConnectionString)
        If dataTable IsNot Nothing Then
            If dataTable.Rows.Count > 0 Then
                For Each row As DataRow In dataTable.Rows
                    ' Keys are the raw item values and a DBNull Valor becomes False. Hashtable.Add
                    ' throws ArgumentException if two rows share an item, and nothing here catches
                    ' it.
                    projectPermitions.Add(row("item"), IIf(Not IsDBNull(row("Valor")), row("Valor"), False))
                Next
            End If
        End If
        Return projectPermitions
    End Function

    Public Function GetProjectPermitionsDbMinetra(Iniciales As String) As List(Of (String, Boolean, Integer))
        Dim projectPermitions As New List(Of (String, Boolean, Integer))
        Dim dataTable As DataTable = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM PermisoProyecto AS p WHERE Id = '{0}'", If(Iniciales, String.Empty).Replace("'", "''")), Me.ConnectionString)
        If dataTable IsNot Nothing Then
            If dataTable.Rows.Count > 0 Then
                For Each row As DataRow In dataTable.Rows
                    ' Item is cast with CStr, Valor falls back to False and ButtonIndex falls back
                    ' to 99 when null. A row with Valor 1 and no ButtonIndex gives ("item", True,
                    ' 99).
                    projectPermitions.Add((CStr(row("Item")),
                                           CBool(If(Not IsDBNull(row("Valor")), row("Valor"), False)),
                                           CInt(If(Not IsDBNull(row("ButtonIndex")), row("ButtonIndex"), 99))))
                Next
            End If
        End If
        Return projectPermitions
    End Function

    Public Function SaveProjectPermitions(Iniciales As String, ProjectPermitions As Hashtable) As Boolean
        Dim script As New StringBuilder
        Dim safeIniciales As String = If(Iniciales, String.Empty).Replace("'", "''")
        ' Keys must convert to Integer, because they are written as ButtonIndex values; a key that
        ' cannot convert throws InvalidCastException during the loop.
        For Each key As Integer In ProjectPermitions.Keys
            ' Each key becomes an UPDATE, followed by an INSERT guarded by @@ROWCOUNT = 0. For
            ' Iniciales "AB" and {7: True}, missing rows get INSERT ... VALUES ('1',7,'AB'), which
            ' fills the table's columns by position.
            script.AppendLine(String.Format("UPDATE PermisoProyecto SET Valor = {0} WHERE Id = '{1}' AND ButtonIndex = {2}", IIf(CBool(ProjectPermitions(key)), 1, 0), safeIniciales, key))
            script.AppendLine(String.Format("IF @@ROWCOUNT = 0"))
            script.AppendLine(String.Format("INSERT INTO PermisoProyecto VALUES ('{2}',{1},'{0}')", safeIniciales, key, IIf(CBool(ProjectPermitions(key)), 1, 0)))
        Next
        ' The whole batch runs in one call with no Try, so database errors reach the caller
        ' directly, and True is returned only after the batch completes.
        SqlHelper.ExecuteNonQuery(script.ToString, Me.ConnectionString)
        Return True
    End Function


#End Region
End Class
End Namespace
