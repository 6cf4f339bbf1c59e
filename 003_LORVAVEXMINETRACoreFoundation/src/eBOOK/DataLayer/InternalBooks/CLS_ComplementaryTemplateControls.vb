' Reads and writes the records of the book named by BookName, which live in two SQL Server tables
' whose physical names are looked up at run time: a header table of control rows and a detail
' table of relation rows that carry the header's ID. The read methods get the table names through
' CLS_MAESTRA and turn each row into an info object with GetEntityObject(DataRow);
' GetEntityObject(Id) then adds the rows from GetControlRelations. Insert and Update read the
' names from TSYS_Tablas themselves and send a single batched command that writes header and
' detail rows together. FindBy builds a filter from whichever properties of a sample object differ
' from a newly constructed one. Every method uses the shared ConnectionString property.
#Region "Imports"

Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
#End Region

Namespace eBook.DataLayer.InternalBooks
Public Class CLS_ComplementaryTemplateControls
    ''' <summary>
    ''' Logical book key, used both for the CLS_MAESTRA table-name lookups and as the Nombre_Tabla
    ''' filter on TSYS_Tablas in Insert and Update.
    ''' </summary>
    Public Const BookName As String = "CompControls_Sist"
    Public Property ConnectionString As String

    Public Sub New()
        ' The system connection string is copied only when the global config exists and holds a
        ' non-empty value; otherwise ConnectionString stays Nothing until a caller sets it, and
        ' Insert and Update then throw "Cadena de conexión inválida".
        If LORVAVEX.EVRERA.GLOBAL.CONFIG Is Nothing = False AndAlso String.IsNullOrEmpty(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString) = False Then ConnectionString = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
    End Sub

    ''' <summary>
    ''' Returns Nothing when the header table name cannot be resolved or no row has this Id;
    ''' otherwise returns the mapped row with its relations attached.
    ''' </summary>
    Public Function GetEntityObject(ByVal Id As Integer) As EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo
        Dim Result As EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo = Nothing

        Try
            ' The header table name is resolved again on every call, through a new CLS_MAESTRA
            ' that shares this instance's connection string.
            Dim strTableName As String = New CLS_MAESTRA() With {.ConnectionString = ConnectionString}.GetHeaderTableName(BookName)
            If String.IsNullOrEmpty(strTableName) = False Then
                Dim Data As DataTable = SqlHelper.ExecuteDatatable("SELECT * FROM " & strTableName.Trim & " WHERE ID = " & Id, ConnectionString)
                If Data Is Nothing = False AndAlso Data.Rows.Count > 0 Then
                    Dim Control As New EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo()
                    ' Only the first returned row is mapped, by the DataRow overload below.
                    Result = GetEntityObject(Data.Rows(0))
                    ' Relations are read with the same Id because detail rows store the header's
                    ' ID. Relations can end up Nothing when the detail table has no usable rows.
                    Result.Relations = GetControlRelations(Id)
                End If
            End If
        Catch ex As Exception
            Console.WriteLine("Error obteniendo el Control: " & ex.Message)
            ' The error is logged and then rethrown, so callers still receive the exception.
            Throw ex
        End Try

        Return Result
    End Function

    ''' <summary>
    ''' Copies the header columns into a new info object. A column that holds DBNull is skipped, so
    ''' that property keeps the value the constructor gave it. Name and Caption are always assigned,
    ''' and a DBNull there becomes an empty string through ToString. If a listed column is missing
    ''' from the row, the indexer throws. A Nothing row raises "ComplementaryControlInfo Inválido".
    ''' </summary>
    Public Function GetEntityObject(ByVal Row As DataRow) As EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo
        If Row Is Nothing = False Then
            Dim Result As New EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo()
            With Result
                If IsDBNull(Row("Id")) = False Then .Id = Row("Id")
                If IsDBNull(Row("ControlType")) = False Then .ControlType = Row("ControlType")
                .Name = Row("Name").ToString.Trim
                .Caption = Row("Caption").ToString.Trim
                If IsDBNull(Row("CoordX")) = False Then .CoordX = Row("CoordX")
                If IsDBNull(Row("CoordY")) = False Then .CoordY = Row("CoordY")
                If IsDBNull(Row("ControlTemplateId")) = False Then .TemplateId = Row("ControlTemplateId")
                If IsDBNull(Row("pageIndex")) = False Then .PageIndex = Row("pageIndex")
                If IsDBNull(Row("height")) = False Then .Height = Row("height")
                If IsDBNull(Row("width")) = False Then .Width = Row("width")
                If IsDBNull(Row("SourceType")) = False Then .SourceType = Row("SourceType")
                If IsDBNull(Row("SourceId")) = False Then .SourceId = Row("SourceId")
                If IsDBNull(Row("TabIndex")) = False Then .TabIndex = Row("TabIndex")
            End With
            Return Result
        Else
            Throw New Exception("ComplementaryControlInfo Inválido")
        End If
    End Function

    ''' <summary>
    ''' Builds the list of relations for one control from the detail table. It returns Nothing, not
    ''' an empty list, when the table name is unresolved or no rows match. Example: rows
    ''' ("Amount","Total due") and ("","x") give a one-item list, because any row whose
    ''' BookSourceField or Description is blank after trimming is skipped. This method has no Try
    ''' block, so errors reach the caller directly.
    ''' </summary>
    Public Function GetControlRelations(ByVal Id As Integer) As List(Of CLS_ComplementaryTemplateControlRelationInfo)
        Dim Result As List(Of CLS_ComplementaryTemplateControlRelationInfo) = Nothing
        Dim strRelTableName As String = New CLS_MAESTRA() With {.ConnectionString = ConnectionString}.GetDetailTableName(BookName)
        If String.IsNullOrEmpty(strRelTableName) = False Then
            Dim Data As DataTable = SqlHelper.ExecuteDatatable("SELECT * FROM " & strRelTableName & " WHERE ID = " & Id, ConnectionString)
            If Data Is Nothing = False AndAlso Data.Rows.Count > 0 Then
                Result = New List(Of CLS_ComplementaryTemplateControlRelationInfo)
                For Each dRow As DataRow In Data.Rows
                    If dRow.Item("BookSourceField").ToString.Trim <> String.Empty AndAlso dRow.Item("Description").ToString.Trim <> String.Empty Then Result.Add(New CLS_ComplementaryTemplateControlRelationInfo(dRow.Item("BookSourceField").ToString.Trim, dRow.Item("Description").ToString.Trim))
                Next
            End If
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Inserts one header row and its relation rows in a single batch. The physical names come from
    ''' TSYS_Tablas: nombre_unicad holds the header table and Nombre_fisico the detail table, and
    ''' both must be non-blank. USR gets the current user's Iniciales only when a user is set whose
    ''' Login is not blank; otherwise it stays empty.
    ''' </summary>
    Public Function Insert(ByVal ComplementaryControlInfo As CLS_ComplementaryTemplateControlInfo) As Integer
        Try
            If String.IsNullOrEmpty(ConnectionString) = False Then
                Dim strCmd As String = "SELECT * FROM TSYS_Tablas WHERE Nombre_Tabla = '" & BookName & "'"
                Dim TableInfo As DataTable = SqlHelper.ExecuteDatatable(strCmd, ConnectionString)
                If TableInfo Is Nothing = False AndAlso TableInfo.Rows.Count > 0 Then
                    Dim TableName As String = TableInfo.Rows(0).Item("nombre_unicad").ToString.Trim
                    Dim DetailTableName As String = TableInfo.Rows(0).Item("Nombre_fisico").ToString.Trim
                    Dim USR As String = String.Empty
                    If LORVAVEX.EVRERA.GLOBAL.gUsuario Is Nothing = False Then
                        If LORVAVEX.EVRERA.GLOBAL.gUsuario.Login.Trim <> String.Empty Then USR = LORVAVEX.EVRERA.GLOBAL.gUsuario.Iniciales
                    End If
                    If TableName.Trim = String.Empty OrElse DetailTableName.Trim = String.Empty Then
                        Console.WriteLine("No se puede obtener el nombre físico del libro (" & BookName & ")")
                        Throw New Exception("No se puede obtener el nombre físico del libro (" & BookName & ")")
                    Else
                        With ComplementaryControlInfo
                            ' SET NOCOUNT ON keeps the INSERT statements from sending row-count
                            ' messages ahead of the final SELECT that ExecuteScalar reads.
                            strCmd = "SET NOCOUNT ON"
                            ' Text fields are passed through Funciones.sqlEscape and wrapped in
                            ' quotes, while numeric fields are concatenated without quotes. The ID
                            ' column is not listed, so the database assigns it.
                            strCmd &= ";INSERT INTO " & TableName & " (USR, NAME, CAPTION, CONTROLTYPE, COORDX, COORDY, CONTROLTEMPLATEID, PAGEINDEX, HEIGHT, WIDTH, SOURCETYPE, SOURCEID, TABINDEX) VALUES " & _
                                   "('" & USR & "','" & Funciones.sqlEscape(.Name) & "','" & Funciones.sqlEscape(.Caption) & "'," & .ControlType & "," & .CoordX & "," & .CoordY & "," & .TemplateId & "," & .PageIndex & "," & .Height & "," & .Width & "," & .SourceType & "," & .SourceId & "," & .TabIndex & ")"
                            ' SCOPE_IDENTITY is captured immediately after the header insert, so
                            ' every detail insert that follows writes the new header ID into its
                            ' ID column.
                            strCmd &= ";DECLARE @CTRLID INT;SET @CTRLID = SCOPE_IDENTITY()"

                            ' A Nothing or empty Relations list inserts only the header row, and
                            ' Nothing entries inside the list are skipped.
                            If .Relations Is Nothing = False AndAlso .Relations.Count > 0 Then
                                For Each Rel As CLS_ComplementaryTemplateControlRelationInfo In .Relations
                                    If Rel Is Nothing = False Then strCmd &= ";INSERT INTO " & DetailTableName & " (ID, USR, BOOKSOURCEFIELD, DESCRIPTION) VALUES (@CTRLID,'" & USR & "','" & Funciones.sqlEscape(Rel.BookSourceField) & "','" & Funciones.sqlEscape(Rel.TargetPrompt) & "')"
                                Next
                            End If
                        End With

                        strCmd &= ";"
                        ' @@IDENTITY returns the last identity value generated on the connection
                        ' by any statement in the batch, and this SELECT is the batch's final
                        ' statement.
                        strCmd &= "SELECT @@IDENTITY AS ID"
                        ' The batch is wrapped in its own transaction only when PRILAZAConnections is
                        ' Nothing; otherwise it runs without one added here.
                        If SqlHelper.PRILAZAConnections Is Nothing Then strCmd = "BEGIN TRANSACTION; " & strCmd & ";COMMIT TRANSACTION;"

                        ' The scalar from the batch is converted to Integer by the function's
                        ' return type.
                        Return SqlHelper.ExecuteScalar(strCmd, ConnectionString)
                    End If
                Else
                    ' This branch runs when TSYS_Tablas has no row for BookName.
                    Console.WriteLine("No se puede obtener el nombre físico del libro (" & BookName & ")")
                    Throw New Exception("No se puede obtener el nombre físico del libro (" & BookName & ")")
                End If
            Else
                Console.WriteLine("Cadena de conexión inválida.")
                Throw New Exception("Cadena de conexión inválida.")
            End If
        Catch ex As Exception
            Console.WriteLine("Error al insertar el Control: " & ex.Message)
            ' Every failure, including the exceptions thrown above, is logged once more with this
            ' prefix and then rethrown.
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Rewrites one header row and replaces all of its relation rows in a single batch, using the
    ''' same TSYS_Tablas lookup and USR rule as Insert. The row is located by the absolute value of
    ''' Id, so an Id of -7 targets the row with ID 7.
    ''' </summary>
    Public Function Update(ByVal ComplementaryControlInfo As CLS_ComplementaryTemplateControlInfo) As Integer
        Try
            If String.IsNullOrEmpty(ConnectionString) = False Then
                Dim strCmd As String = "SELECT * FROM TSYS_Tablas WHERE Nombre_Tabla = '" & BookName & "'"
                Dim TableInfo As DataTable = SqlHelper.ExecuteDatatable(strCmd, ConnectionString)
                If TableInfo Is Nothing = False AndAlso TableInfo.Rows.Count > 0 Then
                    Dim TableName As String = TableInfo.Rows(0).Item("nombre_unicad").ToString.Trim
                    Dim DetailTableName As String = TableInfo.Rows(0).Item("Nombre_fisico").ToString.Trim
                    Dim USR As String = String.Empty
                    If LORVAVEX.EVRERA.GLOBAL.gUsuario Is Nothing = False Then
                        If LORVAVEX.EVRERA.GLOBAL.gUsuario.Login.Trim <> String.Empty Then USR = LORVAVEX.EVRERA.GLOBAL.gUsuario.Iniciales
                    End If
                    If TableName.Trim = String.Empty OrElse DetailTableName.Trim = String.Empty Then
                        Console.WriteLine("No se puede obtener el nombre físico del libro (" & BookName & ")")
                        Throw New Exception("No se puede obtener el nombre físico del libro (" & BookName & ")")
                    Else
                        With ComplementaryControlInfo
                            ' This SELECT produces the batch's first result set, before the UPDATE
                            ' and the final SELECT @@IDENTITY.
                            strCmd = "SELECT ID FROM " & TableName & " WHERE ID = " & Math.Abs(.Id) & ""
                            ' Unlike in Insert, the coordinates, size, page, source and tab values
                            ' are written as quoted literals here. ControlType and
                            ' ControlTemplateId remain unquoted.
                            strCmd &= ";UPDATE " & TableName & " SET USR = '" & USR & "', ID = " & .Id & ", NAME = '" & Funciones.sqlEscape(.Name) & "', CAPTION = '" & Funciones.sqlEscape(.Caption) & "', CONTROLTYPE = " & .ControlType & ", COORDX = '" & .CoordX & "', COORDY = '" & .CoordY & "', CONTROLTEMPLATEID = " & .TemplateId & ", PAGEINDEX = '" & .PageIndex & "', HEIGHT = '" & .Height & "', WIDTH = '" & .Width & "', SOURCETYPE = '" & .SourceType & "', TABINDEX = '" & .TabIndex & "', SOURCEID = '" & .SourceId & "' WHERE ID = " & Math.Abs(.Id)
                            ' Delete-then-insert replaces the whole relation set, so passing a
                            ' Nothing or empty Relations list removes every detail row for this
                            ' control.
                            strCmd &= ";DELETE FROM " & DetailTableName & " WHERE ID = " & Math.Abs(.Id) & ""
                            If .Relations Is Nothing = False AndAlso .Relations.Count > 0 Then
                                For Each Rel As CLS_ComplementaryTemplateControlRelationInfo In .Relations
                                    ' The detail rows take ComplementaryControlInfo.Id exactly as
                                    ' given, without Math.Abs.
                                    If Rel Is Nothing = False Then strCmd &= ";INSERT INTO " & DetailTableName & " (ID, USR, BOOKSOURCEFIELD, DESCRIPTION) VALUES (" & ComplementaryControlInfo.Id & ",'" & USR & "','" & Funciones.sqlEscape(Rel.BookSourceField) & "','" & Funciones.sqlEscape(Rel.TargetPrompt) & "')"
                                Next
                            End If
                        End With
                        strCmd &= ";SELECT @@IDENTITY AS ID"
                        If SqlHelper.PRILAZAConnections Is Nothing Then strCmd = "BEGIN TRANSACTION; " & strCmd & ";COMMIT TRANSACTION;"

                        Return SqlHelper.ExecuteScalar(strCmd, ConnectionString)
                    End If
                Else
                    Console.WriteLine("No se puede obtener el nombre físico del libro (" & BookName & ")")
                    Throw New Exception("No se puede obtener el nombre físico del libro (" & BookName & ")")
                End If
            Else
                Console.WriteLine("Cadena de conexión inválida.")
                Throw New Exception("Cadena de conexión inválida.")
            End If
        Catch ex As Exception
            ' The log line includes the name of the method that raised the exception, taken from
            ' TargetSite.
            Console.WriteLine("UpdateComplementaryControl." & ex.TargetSite.Name & " - " & ex.Message)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Searches by example. Each property of Control is compared with a newly constructed info
    ''' object, and only the properties that differ become conditions, joined with AND. Example:
    ''' ControlType 3 and PageIndex 1, with everything else at its default, gives "WHERE CONTROLTYPE
    ''' = 3 AND PAGEINDEX = 1 ORDER BY Id". A value equal to the default can therefore never be used
    ''' as a filter. The method returns Nothing when no rows match or the table name is unresolved.
    ''' </summary>
    Public Function FindBy(ByVal Control As EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo) As List(Of EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo)
        Dim Result As List(Of EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo) = Nothing
        Dim Cmd As String = String.Empty
        Try
            Dim strTableName As String = New CLS_MAESTRA() With {.ConnectionString = ConnectionString}.GetHeaderTableName(BookName)
            If String.IsNullOrEmpty(strTableName) = False Then
                If Control Is Nothing = False Then
                    ' Holds the constructor defaults; a property that equals its default is
                    ' treated as "not filtered".
                    Dim BaseControl As New CLS_ComplementaryTemplateControlInfo
                    With Control
                        If .ControlType <> BaseControl.ControlType Then
                            ' Cmd.Trim is empty only before the first condition, so this check
                            ' decides whether the condition needs a leading AND. The same pattern
                            ' repeats for every property below.
                            If Cmd.Trim = String.Empty Then
                                Cmd &= " CONTROLTYPE = " & .ControlType
                            Else
                                Cmd &= " AND CONTROLTYPE = " & .ControlType
                            End If
                        End If
                        If .CoordX <> BaseControl.CoordX Then
                            If Cmd.Trim = String.Empty Then
                                Cmd &= " COORDX = " & .CoordX
                            Else
                                Cmd &= " AND COORDX = " & .CoordX
                            End If
                        End If
                        If .CoordY <> BaseControl.CoordY Then
                            If Cmd.Trim = String.Empty Then
                                Cmd &= " COORDY = " & .CoordY
                            Else
                                Cmd &= " AND COORDY = " & .CoordY
                            End If
                        End If
                        If .Id <> BaseControl.Id Then
                            If Cmd.Trim = String.Empty Then
                                Cmd &= " ID = " & .Id
                            Else
                                Cmd &= " AND ID = " & .Id
                            End If
                        End If
                        ' Name and Caption are compared case-insensitively and matched with LIKE
                        ' '%...%' as substrings. Name is trimmed before escaping; Caption is not.
                        If String.Compare(.Name, BaseControl.Name, True) <> 0 Then
                            If Cmd.Trim = String.Empty Then
                                Cmd &= " NAME LIKE '%" & Funciones.sqlEscape(.Name.Trim) & "%'"
                            Else
                                Cmd &= " AND NAME LIKE '%" & Funciones.sqlEscape(.Name.Trim) & "%'"
                            End If
                        End If
                        If String.Compare(.Caption, BaseControl.Caption, True) <> 0 Then
                            If Cmd.Trim = String.Empty Then
                                Cmd &= " CAPTION LIKE '%" & Funciones.sqlEscape(.Caption) & "%'"
                            Else
                                Cmd &= " AND CAPTION LIKE '%" & Funciones.sqlEscape(.Caption) & "%'"
                            End If
                        End If
                        If .PageIndex <> BaseControl.PageIndex Then
                            If Cmd.Trim = String.Empty Then
                                Cmd &= " PAGEINDEX = " & .PageIndex
                            Else
                                Cmd &= " AND PAGEINDEX = " & .PageIndex
                            End If
                        End If
                        If .TemplateId <> BaseControl.TemplateId Then
                            If Cmd.Trim = String.Empty Then
                                Cmd &= " CONTROLTEMPLATEID = " & .TemplateId
                            Else
                                Cmd &= " AND CONTROLTEMPLATEID = " & .TemplateId
                            End If
                        End If
                        If .Height <> BaseControl.Height Then
                            If Cmd.Trim = String.Empty Then
                                Cmd &= " HEIGHT = " & .Height
                            Else
                                Cmd &= " AND HEIGHT = " & .Height
                            End If
                        End If
                        If .Width <> BaseControl.Width Then
                            If Cmd.Trim = String.Empty Then
                                Cmd &= " WIDTH = " & .Width
                            Else
                                Cmd &= " AND WIDTH = " & .Width
                            End If
                        End If
                        If .SourceType <> BaseControl.SourceType Then
                            If Cmd.Trim = String.Empty Then
                                Cmd &= " SOURCETYPE = " & .SourceType
                            Else
                                Cmd &= " AND SOURCETYPE = " & .SourceType
                            End If
                        End If
                        If .SourceId <> BaseControl.SourceId Then
                            If Cmd.Trim = String.Empty Then
                                Cmd &= " SOURCEID = " & .SourceId
                            Else
                                Cmd &= " AND SOURCEID = " & .SourceId
                            End If
                        End If
                        If .TabIndex <> BaseControl.TabIndex Then
                            If Cmd.Trim = String.Empty Then
                                Cmd &= " TABINDEX = " & .TabIndex
                            Else
                                Cmd &= " AND TABINDEX = " & .TabIndex
                            End If
                        End If
                    End With
                    If Cmd.Trim <> String.Empty Then
                        ' With no differing properties, Cmd is empty and the query returns every
                        ' header row ordered by Id.
                        Cmd = "WHERE " & Cmd & " ORDER BY Id"
                    Else
                        Cmd = "ORDER BY Id"
                    End If
                    ' strTableName is used exactly as returned here, with no Trim as in
                    ' GetEntityObject(Id).
                    Dim Data As DataTable = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0} {1}", strTableName, Cmd), ConnectionString)
                    If Data Is Nothing = False AndAlso Data.Rows.Count > 0 Then
                        Result = New List(Of EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo)
                        For Each dRow As DataRow In Data.Rows
                            ' Rows with a DBNull Id are skipped; every other row is mapped through
                            ' GetEntityObject(DataRow).
                            If IsDBNull(dRow.Item("Id")) = False Then Result.Add(Me.GetEntityObject(dRow))
                        Next
                    End If
                Else
                    ' Raised only after the table name has resolved; an unresolved name returns
                    ' Nothing even when Control is Nothing.
                    Throw New Exception("Base inválida")
                End If
            End If
        Catch ex As Exception
            ' Logs with the failing method's name and rethrows.
            Console.WriteLine("1935.FindBy." & ex.TargetSite.Name & " - " & ex.Message)
            Throw ex
        End Try
        Return Result
    End Function
End Class
End Namespace
