' Maps rows of the NIVMEN00 menu table to and from CLS_MenuInfo objects and runs SQL text built by
' string formatting to insert, update, delete, search and list menu entries. The methods that
' reach the database read the ConnectionString property, so a constructor or the caller must set
' it first. GetInsertScript supplies the INSERT used both by Insert and inside CreateMenuItem's
' transactional batch, and GetEntityObject(DataRow) turns result rows back into objects for the
' lookups and FindBy. Deletions remove dependent NIVSEG00 and NIVSEGUYVARIA00 rows before the menu
' rows that those rows or subqueries refer to. CreateMenuItem and GetOrderMenu share one rule for
' numbering a new item's code from its siblings or its parent.
Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.EVRERA.DataAccess

Namespace Welravia.DataLayer

  Public Class CLS_NIVMEN00

#Region "Contructors"

    ''' <summary>
    ''' Leaves ConnectionString as Nothing when the global CONFIG is not loaded, so the caller must
    ''' assign the property before using any database method.
    ''' </summary>
    Public Sub New()
      If LORVAVEX.EVRERA.GLOBAL.CONFIG IsNot Nothing Then
        ConnectionString = LORVAVEX.EVRERA.GLOBAL.CONFIG.WelraviaConnectionString
      End If
    End Sub

    Public Sub New(ConnectionString As String)
      Me.ConnectionString = ConnectionString
    End Sub

#End Region

#Region "Properties"

    Public Property ConnectionString As String

#End Region

#Region "Methods"

    ''' <summary>
    ''' Builds one INSERT statement. String fields are passed through sqlEscape and quoted, numeric
    ''' fields are concatenated as they are, and booleans become 1 or 0 through IIf. For example,
    ''' IsActive True and IsShortcut False write 1 into NIVMENB0 and 0 into NIVMENB1. A null Menu
    ''' throws instead of returning text.
    ''' </summary>
    Public Function GetInsertScript(ByVal Menu As CLS_MenuInfo) As String
      If Menu IsNot Nothing Then
        With Menu
          Return "INSERT INTO NIVMEN00 (NIVMENP0, NIVMENC0, NIVMENN0, NIVMEND0, NIVMENB0, NIVMENS0, NIVMENI0, NIVMENB1, NIVMENC1, NIVMENN1)" & _
                 " VALUES (" & .ParentId & ",'" & LORVAVEX.EVRERA.Funciones.sqlEscape(.Code) & "','" & LORVAVEX.EVRERA.Funciones.sqlEscape(.OptionName) & "','" & LORVAVEX.EVRERA.Funciones.sqlEscape(.Description) & "'," & _
                 IIf(.IsActive, 1, 0) & "," & .SystemId & "," & .Permit & "," & IIf(.IsShortcut, 1, 0) & ",'" & LORVAVEX.EVRERA.Funciones.sqlEscape(.ProgramCode) & "','" & LORVAVEX.EVRERA.Funciones.sqlEscape(.UniqueName) & "')"
        End With
      Else
        Throw New Exception("El objeto CLS_MenuInfo no puede ser nulo.")
      End If
    End Function

    ''' <summary>
    ''' Runs the generated INSERT through ExecuteScalar and converts its result to Integer. Any
    ''' failure is logged to the console and rethrown as a new Exception that carries only the
    ''' prefixed message, so the original exception type is not kept.
    ''' </summary>
    Public Function Insert(ByVal Menu As CLS_MenuInfo) As Integer
      Try
        Return SQL.SQLDisconectedSchema.ExecuteScalar(GetInsertScript(Menu), _ConnectionString)
      Catch ex As Exception
        Console.WriteLine(String.Format("NIVMEN00.Insert: {0}", ex.Message))
        Throw New Exception(String.Format("NIVMEN00.Insert: {0}", ex.Message))
      End Try
    End Function

    ''' <summary>
    ''' Rewrites the same ten columns as GetInsertScript for the row whose NIVMENI0 equals Menu.Id.
    ''' The placeholders {0} to {10} follow the column order, with the Id last in the WHERE clause.
    ''' </summary>
    Public Function Update(ByVal Menu As CLS_MenuInfo) As Integer
      Try
        If Menu IsNot Nothing Then
          With Menu
            Return SQL.SQLDisconectedSchema.ExecuteScalar(String.Format("UPDATE NIVMEN00 SET NIVMENP0 = {0}, NIVMENC0 = '{1}', NIVMENN0 = '{2}', NIVMEND0 = '{3}', " &
                                                                        "NIVMENB0 = {4}, NIVMENS0 = {5}, NIVMENI0 = {6}, NIVMENB1 = {7}, NIVMENC1 = '{8}', NIVMENN1 = '{9}' " &
                                                                        "WHERE NIVMENI0 = {10}",
                                                                        .ParentId, LORVAVEX.EVRERA.Funciones.sqlEscape(.Code), LORVAVEX.EVRERA.Funciones.sqlEscape(.OptionName), LORVAVEX.EVRERA.Funciones.sqlEscape(.Description),
                                                                        IIf(.IsActive, 1, 0), .SystemId, .Permit, IIf(.IsShortcut, 1, 0), LORVAVEX.EVRERA.Funciones.sqlEscape(.ProgramCode), LORVAVEX.EVRERA.Funciones.sqlEscape(.UniqueName), .Id), _ConnectionString)
          End With
        Else
          Throw New Exception("El objeto CLS_MenuInfo no puede ser nulo.")
        End If
      Catch ex As Exception
        Console.WriteLine(String.Format("NIVMEN00.Insert: {0}", ex.Message))
        Throw New Exception(String.Format("NIVMEN00.Insert: {0}", ex.Message))
      End Try
    End Function

    ''' <summary>
    ''' Only delegates when Menu is non-null and has a positive Id, so an Id of 0 also raises the
    ''' null-object message. An error from the inner Delete gets wrapped a second time, so the
    ''' message reads "NIVMEN00.Delete: NIVMEN00.Delete: ...".
    ''' </summary>
    Public Function Delete(ByVal Menu As CLS_MenuInfo) As Integer
      Try
        If Menu IsNot Nothing AndAlso Menu.Id > 0 Then
          Return Delete(Menu.Id)
        Else
          Throw New Exception("El objeto CLS_MenuInfo no puede ser nulo.")
        End If
      Catch ex As Exception
        Console.WriteLine(String.Format("NIVMEN00.Delete: {0}", ex.Message))
        Throw New Exception(String.Format("NIVMEN00.Delete: {0}", ex.Message))
      End Try
    End Function

    ''' <summary>
    ''' Removes a menu's security rows and then the menu row itself. The function has no Return
    ''' statement, so it yields the Integer default of 0 whether or not anything was deleted.
    ''' </summary>
    Public Function Delete(ByVal MenuId As Integer) As Integer
      Try
        Dim dt As DataTable = SqlHelper.ExecuteDatatable(String.Format("SELECT NIVSEG00.NIVSEGI0 FROM NIVSEG00 WHERE NIVSEG00.NIVSEGS0 = {0}", MenuId.ToString), ConnectionString)
        If dt IsNot Nothing Then
          If dt.Rows.Count > 0 Then
            ' When security rows exist, each one is handed to DeleteParametrosSeguridad by its
            ' NIVSEGI0 key instead of being deleted here directly.
            For Each Row As DataRow In dt.Rows
              ' CObj(Me) makes this a late-bound call, so DeleteParametrosSeguridad is looked up
              ' on the object's runtime type when the line executes, not checked at compile time.
              CObj(Me).DeleteParametrosSeguridad(Row("NIVSEGI0"))
            Next
          Else
            ' With no NIVSEG00 rows found, this path still clears NIVSEGUYVARIA00 and NIVSEG00 by
            ' menu id before the menu row is removed.
            SqlHelper.ExecuteNonQuery(String.Format("DELETE FROM NIVSEGUYVARIA00 WHERE NIVSEGUD0 = {0}", MenuId.ToString), ConnectionString)
            SqlHelper.ExecuteNonQuery(String.Format("DELETE FROM NIVSEG00 WHERE NIVSEGS0 = {0}", MenuId.ToString), ConnectionString)
          End If
          ' Runs after the dependents are cleared and only when the lookup returned a table, so a
          ' Nothing table deletes nothing.
          SqlHelper.ExecuteNonQuery(String.Format("DELETE FROM NIVMEN00 WHERE NIVMENI0 = {0}", MenuId), ConnectionString)
        End If
      Catch ex As Exception
        Console.WriteLine(String.Format("NIVMEN00.Delete: {0}", ex.Message))
        Throw New Exception(String.Format("NIVMEN00.Delete: {0}", ex.Message))
      End Try
    End Function

    ''' <summary>
    ''' Returns the first matching row as an object. When no row matches, it returns a freshly
    ''' constructed CLS_MenuInfo rather than Nothing, so callers detect "not found" by comparing
    ''' against default values.
    ''' </summary>
    Public Function GetEntityObject(Id As Integer) As CLS_MenuInfo
      Dim Menu As CLS_MenuInfo = Nothing
      Try
        Dim dt As DataTable = SQL.SQLDisconectedSchema.ExecuteDatatable("SELECT * FROM NIVMEN00 WHERE NIVMEN00.NIVMENI0 = " & Id, _ConnectionString)
        If dt IsNot Nothing Then
          If dt.Rows.Count > 0 Then
            Return GetEntityObject(dt.Rows(0))
          End If
        End If
        Menu = New CLS_MenuInfo
      Catch ex As Exception
        Console.WriteLine(String.Format("NIVMEN00.GetEntityObject: {0}", ex.Message))
        Throw New Exception(String.Format("NIVMEN00.GetEntityObject: {0}", ex.Message))
      End Try
      Return Menu
    End Function

    ''' <summary>
    ''' Looks up a menu Id by name, program code, active flag and parent. The text built here is
    ''' passed to ExecuteDatatable exactly as written. Returns the first row's Id, and returns 0
    ''' both when the table is Nothing and when it has no rows, because Integer defaults to 0.
    ''' </summary>
    Public Function GetEntityObject(MenuInfo As CLS_MenuInfo) As Integer
      Try
        Dim SqlText As New StringBuilder

        SqlText.AppendLine(String.Format("SELECT NIVMENI0 FROM NIVMEN00 WHERE"))
        ' Each line has the form ">sqlWhere< column > RESULTCOLUM: value". For example, OptionName
        ' "Clientes" produces ">sqlWhere< NIVMENN0 > RESULTCOLUM: Clientes". The value is not
        ' escaped, and a Boolean is formatted as True or False.
        SqlText.AppendLine(String.Format(">sqlWhere< {0} > RESULTCOLUM: {1}", "NIVMENN0", MenuInfo.OptionName))
        SqlText.AppendLine(String.Format(">sqlWhere< {0} > RESULTCOLUM: {1}", "NIVMENC1", MenuInfo.ProgramCode))
        SqlText.AppendLine(String.Format(">sqlWhere< {0} > RESULTCOLUM: {1}", "NIVMENB0", MenuInfo.IsActive))
        SqlText.AppendLine(String.Format(">sqlWhere< {0} > RESULTCOLUM: {1}", "NIVMENP0", MenuInfo.ParentId))

        Dim dt As DataTable = SQL.SQLDisconectedSchema.ExecuteDatatable(SqlText.ToString, _ConnectionString)
        If dt IsNot Nothing Then
          If dt.Rows.Count > 0 Then
            Return GetEntityObject(dt.Rows(0)).Id
          End If
        Else
          Return 0
        End If
      Catch ex As Exception
        Throw New Exception(String.Format("NIVMEN00.GetEntityObject: {0}", ex.Message))
      End Try
    End Function

    ''' <summary>
    ''' Every column read here must exist in the row, otherwise the indexer throws and the error is
    ''' wrapped. Numeric and boolean columns are copied only when they are not DBNull, so null
    ''' columns leave the object's defaults in place. Both Id and Permit are read from NIVMENI0.
    ''' </summary>
    Public Function GetEntityObject(ByVal Row As DataRow) As CLS_MenuInfo
      Try
        If Row IsNot Nothing Then
          Dim info As New CLS_MenuInfo
          With info
            If Not IsDBNull(Row.Item("NIVMENI0")) Then
              .Id = Row.Item("NIVMENI0")
            End If
            If Not IsDBNull(Row.Item("NIVMENP0")) Then
              .ParentId = Row.Item("NIVMENP0")
            End If
            ' DBNull.ToString returns an empty string, so a null text column becomes "" after Trim
            ' instead of Nothing.
            .Code = Row.Item("NIVMENC0").ToString.Trim
            .OptionName = Row.Item("NIVMENN0").ToString.Trim
            .Description = Row.Item("NIVMEND0").ToString.Trim
            If Not IsDBNull(Row.Item("NIVMENB0")) Then
              .IsActive = Row.Item("NIVMENB0")
            End If
            If Not IsDBNull(Row.Item("NIVMENS0")) Then
              .SystemId = Row.Item("NIVMENS0")
            End If
            If Not IsDBNull(Row.Item("NIVMENI0")) Then
              .Permit = Row.Item("NIVMENI0")
            End If
            If Not IsDBNull(Row.Item("NIVMENB1")) Then
              .IsShortcut = Row.Item("NIVMENB1")
            End If
            .ProgramCode = Row.Item("NIVMENC1").ToString.Trim
            ' UniqueName is assigned without ToString or Trim, unlike the other text columns, so
            ' any padding stored in the column is kept.
            If Not IsDBNull(Row.Item("NIVMENN1")) Then
              .UniqueName = Row.Item("NIVMENN1")
            End If
          End With
          Return info
        Else
          Throw New Exception("El objeto CLS_MenuInfo no puede ser nulo.")
        End If
      Catch ex As Exception
        Console.WriteLine(String.Format("NIVMEN00.GetEntityObject: {0}", ex.Message))
        Throw New Exception(String.Format("NIVMEN00.GetEntityObject: {0}", ex.Message))
      End Try
    End Function

    ''' <summary>
    ''' Builds a filter from the fields whose values differ from a freshly constructed CLS_MenuInfo,
    ''' so only the properties the caller changed become conditions. Text fields compare trimmed and
    ''' upper-cased and match with LIKE '%value%'. Returns Nothing, not an empty list, when no rows
    ''' match or Menu is null; a null Menu only writes a console message.
    ''' </summary>
    Public Function FindBy(Menu As CLS_MenuInfo) As List(Of CLS_MenuInfo)
      Try
        If Menu IsNot Nothing Then
          Dim Query As New CLS_MenuInfo
          Dim sqlWhere As New StringBuilder
          ' The string properties of both objects must be non-null here, because Trim is called on
          ' them directly.
          With Menu
            If .Code.Trim.ToUpper <> Query.Code.Trim.ToUpper Then
              ' " AND " is added only once the builder already holds a condition, so the first
              ' condition never starts with a connector.
              If Not String.IsNullOrEmpty(sqlWhere.ToString.Trim) Then sqlWhere.Append(" AND ")
              sqlWhere.Append(String.Format("NIVMENC0 LIKE '%{0}%'", LORVAVEX.EVRERA.Funciones.sqlEscape(.Code)))
            End If
            If .Description.Trim.ToUpper <> Query.Description.Trim.ToUpper Then
              If Not String.IsNullOrEmpty(sqlWhere.ToString.Trim) Then sqlWhere.Append(" AND ")
              sqlWhere.Append(String.Format("NIVMEND0 LIKE '%{0}%'", LORVAVEX.EVRERA.Funciones.sqlEscape(.Description)))
            End If
            If .Id <> Query.Id Then
              If Not String.IsNullOrEmpty(sqlWhere.ToString.Trim) Then sqlWhere.Append(" AND ")
              sqlWhere.Append(String.Format("NIVMENI0 = '{0}'", .Id))
            End If
            If .ParentId <> Query.ParentId Then
              If Not String.IsNullOrEmpty(sqlWhere.ToString.Trim) Then sqlWhere.Append(" AND ")
              sqlWhere.Append(String.Format("NIVMENP0 = {0}", .ParentId))
            End If
            If .OptionName.Trim.ToUpper <> Query.OptionName.Trim.ToUpper Then
              If Not String.IsNullOrEmpty(sqlWhere.ToString.Trim) Then sqlWhere.Append(" AND ")
              sqlWhere.Append(String.Format("NIVMENN0 LIKE '%{0}%'", LORVAVEX.EVRERA.Funciones.sqlEscape(.OptionName)))
            End If
            If .Permit <> Query.Permit Then
              If Not String.IsNullOrEmpty(sqlWhere.ToString.Trim) Then sqlWhere.Append(" AND ")
              sqlWhere.Append(String.Format("NIVMENI0 = {0}", .Permit))
            End If
            If .ProgramCode <> Query.ProgramCode Then
              If Not String.IsNullOrEmpty(sqlWhere.ToString.Trim) Then sqlWhere.Append(" AND ")
              sqlWhere.Append(String.Format("NIVMENC1 = '{0}'", LORVAVEX.EVRERA.Funciones.sqlEscape(If(.ProgramCode, String.Empty))))
            End If
            If .ProgramCode <> Query.ProgramCode Then
              If Not String.IsNullOrEmpty(sqlWhere.ToString.Trim) Then sqlWhere.Append(" AND ")
              sqlWhere.Append(String.Format("NIVMENC1 = '{0}'", LORVAVEX.EVRERA.Funciones.sqlEscape(If(.ProgramCode, String.Empty))))
            End If
            If .SystemId <> Query.SystemId Then
              If Not String.IsNullOrEmpty(sqlWhere.ToString.Trim) Then sqlWhere.Append(" AND ")
              sqlWhere.Append(String.Format("NIVMENI0 = {0}", .Permit))
            End If
            If .UniqueName.Trim.ToUpper <> Query.UniqueName.Trim.ToUpper Then
              If Not String.IsNullOrEmpty(sqlWhere.ToString.Trim) Then sqlWhere.Append(" AND ")
              sqlWhere.Append(String.Format("NIVMENN1 LIKE '%{0}%'", LORVAVEX.EVRERA.Funciones.sqlEscape(.UniqueName)))
            End If
          End With
          ' Example: a Menu with ParentId 5 and OptionName "Ven" (both unlike the defaults) yields
          ' " WHERE (NIVMENP0 = 5 AND NIVMENN0 LIKE '%Ven%')", with ParentId coming first because
          ' it is tested first. With no conditions, there is no WHERE clause and every row is
          ' returned.
          If sqlWhere.ToString.Trim <> String.Empty Then
            sqlWhere = New StringBuilder(String.Format(" WHERE ({0})", sqlWhere.ToString))
          End If

          Dim dt As DataTable = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM NIVMEN00 {0}", sqlWhere.ToString), _ConnectionString)
          If dt IsNot Nothing Then
            If dt.Rows.Count > 0 Then
              Dim MenuList As New List(Of CLS_MenuInfo)
              For Each Row As DataRow In dt.Rows
                MenuList.Add(GetEntityObject(Row))
              Next
              Return MenuList
            End If
          End If
        Else
          Console.WriteLine("El objeto CLS_MenuInfo no puede ser nulo.")
        End If
      Catch ex As Exception
        Console.WriteLine(String.Format("NIVMEN00.FindBy: {0}", ex.Message))
        Throw New Exception(String.Format("NIVMEN00.FindBy: {0}", ex.Message))
      End Try
    End Function

    ''' <summary>
    ''' Creates a menu row, grants it to users and optionally stores an attached file, all on one
    ''' connection and transaction. If SqlHelper.PRILAZAConnections is Nothing, the method opens and
    ''' owns its own ReadCommitted transaction. Otherwise it joins the pair returned by
    ''' GetPRILAZAConnections and leaves commit and close to that owner. Returns the new identity,
    ''' or 0 when MenuConfig is Nothing or no identity was produced.
    ''' </summary>
    Public Function CreateMenuItem(MenuConfig As CLS_MenuInfo, OptionConfig As CLS_MenuOptionInfo) As Integer
      Try

        If MenuConfig IsNot Nothing Then
          Dim MenuCode As Object = Nothing
          Dim Cnx As SqlClient.SqlConnection
          Dim Trx As SqlClient.SqlTransaction
          If LORVAVEX.EVRERA.DataAccess.SqlHelper.PRILAZAConnections Is Nothing Then
            Cnx = New SqlClient.SqlConnection(ConnectionString)
            Cnx.Open()
            Trx = Cnx.BeginTransaction(IsolationLevel.ReadCommitted)
          Else
            With SqlHelper.GetPRILAZAConnections(ConnectionString)
              Cnx = .Item1
              Trx = .Item2
            End With
          End If
          Dim Code As Object
          Dim HasError As Boolean
          Try
            ' The next code comes from the highest sibling code under the same parent, with its
            ' last character's code point raised by one. For example, "A01" becomes "A02" and "B"
            ' becomes "C".
            Code = SqlHelper.ExecuteScalar(String.Format("SELECT MAX (NIVMENC0) FROM NIVMEN00 WHERE (NIVMENP0 = {0})", MenuConfig.ParentId), Cnx, Trx)
            If Code IsNot Nothing AndAlso Not IsDBNull(Code) AndAlso CType(Code, String).Length() > 0 Then
              Dim Result As Char() = CType(Code, String).ToCharArray()
              Result.SetValue(Chr(Asc(CType(Code, String)(CType(Code, String).Length - 1)) + 1), Result.Length - 1)
              Code = New String(Result)
            Else
              ' With no siblings, a root item (ParentId 0) starts at "A", and a child takes its
              ' parent's code plus "01". For example, a parent coded "B" gives "B01".
              If MenuConfig.ParentId = 0 Then
                Code = "A"
              Else
                Dim ParentCode As Object = SqlHelper.ExecuteScalar(String.Format("SELECT NIVMENC0 FROM NIVMEN00 WHERE (NIVMENI0 = {0})", MenuConfig.ParentId), Cnx, Trx)
                If ParentCode IsNot Nothing AndAlso Not IsDBNull(ParentCode) AndAlso CType(ParentCode, String).Length() > 0 Then
                  Code = String.Format("{0}01", ParentCode)
                End If
              End If
            End If
            ' The computed code is written back into the caller's MenuConfig, so the caller sees
            ' the change after the call.
            MenuConfig.Code = Code
            ' The INSERT and a SELECT of SCOPE_IDENTITY() are sent as one batch, so ExecuteScalar
            ' returns the identity generated by this insert. When nothing was inserted,
            ' SCOPE_IDENTITY() gives NULL, and the grant and file steps are skipped.
            Dim TextSQL As New StringBuilder
            TextSQL.AppendLine(String.Format("-- Creando la opción {0}.{1}", MenuConfig.ParentId, MenuConfig.OptionName))
            TextSQL.AppendLine("BEGIN")
            TextSQL.AppendLine(GetInsertScript(MenuConfig))
            TextSQL.AppendLine("END")
            TextSQL.AppendLine("SELECT CONVERT(NUMERIC, SCOPE_IDENTITY())")
            TextSQL.AppendLine(String.Format("-- {0}.{1}", MenuConfig.ParentId, MenuConfig.OptionName))
            MenuCode = SqlHelper.ExecuteScalar(TextSQL.ToString, Cnx, Trx)
            If MenuCode IsNot Nothing AndAlso Not IsDBNull(MenuCode) AndAlso IsNumeric(MenuCode) Then
              Dim User As New DORVOVIK.DataLayer.CLS_User
              ' Every user found with Level 1 gets a NIVSEG00 row pairing their initials with the
              ' new menu id. These rows are written inside the same transaction, so they commit or
              ' roll back together with the menu row.
              Dim Users As List(Of DORVOVIK.EntityObjects.CLS_UserInfo) = User.FindBy(New DORVOVIK.EntityObjects.CLS_UserInfo() With {.Level = 1})
              If Users IsNot Nothing AndAlso Users.Count > 0 Then
                For Each _User As DORVOVIK.EntityObjects.CLS_UserInfo In Users
                  TextSQL = New StringBuilder
                  TextSQL.AppendLine(String.Format("-- Grantizando acceso al usuario set_  {0}", _User.Initials, MenuCode.ToString))
                  TextSQL.AppendLine("BEGIN")
                  TextSQL.AppendLine(String.Format("Insert into NIVSEG00(NIVSEGC0, NIVSEGS0) values('{0}',{1});", _User.Initials, MenuCode.ToString))
                  TextSQL.AppendLine("END")
                  SqlHelper.ExecuteNonQuery(TextSQL.ToString, Cnx, Trx, 0)
                Next
              End If
              ' A file row is written only for an active menu when OptionConfig is supplied.
              ' MenuId is set to the new identity before GetInsertString builds the SQL. Icon and
              ' FileData are sent as @FILEICON00 and @FILEDATA00 parameters, and each is added
              ' only when it is not Nothing.
              If MenuConfig.IsActive AndAlso OptionConfig IsNot Nothing Then
                Dim XFileModule As New CLS_FILE01
                OptionConfig.MenuId = MenuCode
                TextSQL = New StringBuilder
                TextSQL.AppendLine(String.Format("-- Creando el archivo {0}", MenuCode.ToString))
                TextSQL.AppendLine("BEGIN")
                TextSQL.AppendLine(XFileModule.GetInsertString(OptionConfig))
                TextSQL.AppendLine("END")
                Using Command As New SqlClient.SqlCommand(TextSQL.ToString, Cnx, Trx)
                  If OptionConfig.Icon IsNot Nothing Then
                    Command.Parameters.AddWithValue("@FILEICON00", OptionConfig.Icon)
                  End If
                  If OptionConfig.FileData IsNot Nothing Then
                    Command.Parameters.AddWithValue("@FILEDATA00", OptionConfig.FileData)
                  End If
                  Command.ExecuteScalar()
                End Using
              End If
            End If
          Catch ex As Exception
            ' Errors inside the transactional steps are written to the event log and recorded in
            ' HasError but not rethrown. The caller therefore learns of a failure only through the
            ' returned value, and on a shared connection MenuCode may already hold the new id.
            HasError = True
            LORVAVEX.EVRERA.BusinessLayer.CLS_EventLog.WriteToEventLog(ex.Message, "CLS_NIVMEN00", EventLogEntryType.Error, "CntMenuInfo.CreateMenuItem")
          Finally
            ' Commit or rollback happens only when this method opened the connection. A numeric,
            ' non-negative MenuCode with no recorded error commits; anything else rolls back. A
            ' shared connection is left open and uncommitted.
            If LORVAVEX.EVRERA.DataAccess.SqlHelper.PRILAZAConnections Is Nothing Then
              If MenuCode IsNot Nothing AndAlso Not IsDBNull(MenuCode) AndAlso IsNumeric(MenuCode) AndAlso MenuCode >= 0 AndAlso Not HasError Then
                Trx.Commit()
              Else
                Trx.Rollback()
              End If
              If Cnx IsNot Nothing Then Cnx.Close()
            End If
          End Try
          ' MenuCode is an Object converted to the Integer return type, so Nothing becomes 0.
          Return MenuCode
        End If
      Catch ex As Exception
        Console.WriteLine(String.Format("CreateMenuItem(). {0}", ex.Message))
        Throw New Exception(String.Format("CreateMenuItem(). {0}", ex.Message))
      End Try
    End Function

    ''' <summary>
    ''' Returns the menu rows with constant '0' Expanded and IsModule columns added. Parent ids of
    ''' -1 or below sort as 0, so they fall alongside root items, and rows are then ordered by id.
    ''' For example, ParentId -1 and ParentId 0 share sort key 0.
    ''' </summary>
    Public Function GetSimpleMenuTable() As DataTable
      Try
        Dim Sql As New StringBuilder
        Sql.Append(String.Format("SELECT {0}, {1}, {2}, '0' AS Expanded, '0' AS IsModule", "NIVMENC1", "NIVMENP0", "NIVMENI0"))
        Sql.Append(String.Format(" , {0}, {1}, {2}", "NIVMENN0", "NIVMENN1", "NIVMENB0"))
        Sql.Append(String.Format(" , {0}", "NIVMENN1"))
        Sql.Append(String.Format(" , {0}", "NIVMENC1"))
        Sql.Append(" FROM NIVMEN00")
        Sql.Append(String.Format(" ORDER BY CASE WHEN NIVMENP0 <= -1 THEN 0 ELSE NIVMENP0 END, {0}", "NIVMENI0"))
        Dim dt As DataTable = SqlHelper.ExecuteDatatable(Sql.ToString, _ConnectionString, 99)
        Return dt
      Catch ex As Exception
        Console.WriteLine(String.Format("GetSimpleMenuTable(). {0}", ex.Message))
        Throw New Exception(String.Format("GetSimpleMenuTable(). {0}", ex.Message))
      End Try
    End Function

    ''' <summary>
    ''' Returns only active rows (NIVMENB0 = 1) under the aliases Id, Parent, Text and ProgramCode,
    ''' with a null parent reported as 0. It uses the same parent ordering as GetSimpleMenuTable.
    ''' There is no Try block, so errors surface unwrapped.
    ''' </summary>
    Public Function GetTreeMenuTable() As DataTable
      Dim SQL As New StringBuilder("SELECT NIVMENI0 Id, ISNULL (NIVMENP0, 0) Parent, NIVMENN0 Text, NIVMENC1 ProgramCode FROM NIVMEN00")
      SQL.AppendLine()
      SQL.AppendLine(" WHERE NIVMENB0 = 1")
      SQL.AppendLine("")
      SQL.AppendLine(String.Format(" ORDER BY CASE WHEN NIVMENP0 <= -1 THEN 0 ELSE NIVMENP0 END, {0}, NIVMENI0", "NIVMENI0"))
      Return SqlHelper.ExecuteDatatable(SQL.ToString, _ConnectionString)
    End Function

    ''' <summary>
    ''' Removes every menu row with the given program code, together with its NIVSEG00 and
    ''' NIVSEGUYVARIA00 rows, in one batch. The dependent deletes run first because their subqueries
    ''' find menu ids in NIVMEN00, which must still hold those rows. A null code is treated as the
    ''' empty string. Returns True whenever no exception is raised.
    ''' </summary>
    Public Function DeleteSatelliteMenu(ProgramCode As String) As Boolean
      Dim SafeCode As String = LORVAVEX.EVRERA.Funciones.sqlEscape(If(ProgramCode, String.Empty))
      Dim SQL As New StringBuilder
      SQL.AppendLine(String.Format("DELETE FROM NIVSEG00 WHERE NIVSEG00.NIVSEGS0 IN (SELECT NIVMEN00.NIVMENI0 FROM NIVMEN00 WHERE NIVMEN00.NIVMENC1 = '{0}')", SafeCode))
      SQL.AppendLine(String.Format("DELETE FROM NIVSEGUYVARIA00 WHERE NIVSEGUYVARIA00.{0} IN (SELECT NIVMEN00.NIVMENI0 FROM NIVMEN00 WHERE NIVMEN00.NIVMENC1 = '{1}')", "NIVSEGUD0", SafeCode))
      SQL.AppendLine(String.Format("DELETE FROM NIVMEN00 WHERE {0} = '{1}'", "NIVMENC1", SafeCode))
      SQL.AppendLine(String.Format("-- {0} = '{1}'", "NIVMENC1", SafeCode))
      SqlHelper.ExecuteNonQuery(SQL.ToString, _ConnectionString)
      Return True
    End Function

    ''' <summary>
    ''' Matches NIVMENN1, the column mapped to UniqueName, against the integer as quoted text. For
    ''' example, 12 becomes nivmenN1='12'. The first column of the result is converted to Integer.
    ''' </summary>
    Public Function GetIdNIVMEN00(OptionTypeId As Integer) As Integer
      Return SqlHelper.ExecuteScalar(String.Format("SELECT nivmeni0 FROM nivmen00 WHERE nivmenN1='{0}'", OptionTypeId).ToString, _ConnectionString)
    End Function

    ''' <summary>
    ''' Applies the same code numbering as CreateMenuItem on its own short-lived connection, with no
    ''' transaction and no insert, so it only previews the next code. For example, ParentId 0 with
    ''' no existing rows gives "A". Another insert between this call and CreateMenuItem can change
    ''' the result.
    ''' </summary>
    Public Function GetOrderMenu(ParentId As Integer) As String
      Try
        Using Cnx As New SqlClient.SqlConnection(_ConnectionString)
          Cnx.Open()
          Dim SQL As String = String.Format("SELECT MAX (NIVMENC0) FROM NIVMEN00 WHERE (NIVMENP0 = {0})", ParentId)
          Dim Code As Object
          Using Cmd As New SqlClient.SqlCommand(SQL, Cnx)
            Code = Cmd.ExecuteScalar
          End Using
          If Code IsNot Nothing AndAlso Not IsDBNull(Code) AndAlso CType(Code, String).Length() > 0 Then
            Dim Result As Char() = CType(Code, String).ToCharArray()
            Result.SetValue(Chr(Asc(CType(Code, String)(CType(Code, String).Length - 1)) + 1), Result.Length - 1)
            Code = New String(Result)
          Else
            If ParentId = 0 Then
              Code = "A"
            Else
              SQL = String.Format("SELECT NIVMENC0 FROM NIVMEN00 WHERE (NIVMENI0 = {0})", ParentId)
              Dim ParentCode As Object
              Using Cmd As New SqlClient.SqlCommand(SQL, Cnx)
                ParentCode = Cmd.ExecuteScalar
              End Using
              If ParentCode IsNot Nothing AndAlso Not IsDBNull(ParentCode) AndAlso CType(ParentCode, String).Length() > 0 Then
                Code = String.Format("{0}01", ParentCode)
              End If
            End If
          End If
          Cnx.Close()
          Return Code
        End Using
      Catch ex As Exception
        Throw New Exception(String.Format("GetOrderMenu(). {0}", ex.Message))
      End Try
    End Function

    ''' <summary>
    ''' Returns the program code stored for a menu id, or Nothing without querying when ItemId is 0
    ''' or negative.
    ''' </summary>
    Public Function FindProgramCodeItem(ItemId As Integer) As String
      Try
        If ItemId > 0 Then
          Dim Code As String = SqlHelper.ExecuteScalar(String.Format("SELECT NIVMEN00.NIVMENC1 FROM NIVMEN00 WHERE (NIVMEN00.NIVMENI0 = {0})", ItemId), ConnectionString)
          Return Code
        Else
          Return Nothing
        End If
      Catch ex As Exception
        Throw New Exception(String.Format("ExistProgramCodeItem: {0}", ex.Message))
      End Try
    End Function

    ''' <summary>
    ''' Returns the number of menu rows using the program code rather than a Boolean, so 0 means the
    ''' code is unused. A null or empty code skips the query and returns the Integer default of 0.
    ''' </summary>
    Public Function ExistProgramCode(ProgramCode As String) As Integer
      Try
        If Not String.IsNullOrEmpty(ProgramCode) Then
          Dim RowsAffected As Integer = SqlHelper.ExecuteScalar(String.Format("SELECT COUNT (*) FROM NIVMEN00 WHERE (NIVMEN00.NIVMENC1 = '{0}')", LORVAVEX.EVRERA.Funciones.sqlEscape(ProgramCode)), ConnectionString)
          Return RowsAffected
        End If
      Catch ex As Exception
        Throw New Exception(String.Format("ExistProgramCodeItem: {0}", ex.Message))
      End Try
    End Function

    ''' <summary>
    ''' Deletes every menu row in the whole table whose id is not in the list. Dependent security
    ''' rows are not touched here. The generated statement is also written to a text file before it
    ''' runs. For example, a list of 3 and 7 gives "DELETE FROM NIVMEN00 WHERE NIVMENI0 NOT IN
    ''' (3,7)". A Nothing or empty list deletes nothing.
    ''' </summary>
    Public Sub RemoveMissingItem(ListMenu As List(Of Integer))
      Try
        If ListMenu IsNot Nothing AndAlso ListMenu.Count > 0 Then
          Dim ArrayIdMenu As String = String.Join(",", ListMenu.ToArray)
          Dim SQL As String = String.Format("DELETE FROM NIVMEN00 WHERE NIVMENI0 NOT IN ({0})", ArrayIdMenu)
          LORVAVEX.EVRERA.BusinessLayer.CLS_FileAccess.WriteTextFile("C:\Temp\StoredDelete.txt", SQL)
          SqlHelper.ExecuteNonQuery(SQL, ConnectionString)
        End If
      Catch ex As Exception
        Throw New Exception(String.Format("RemoveMissingItem. {0}", ex.Message))
      End Try
    End Sub

    ''' <summary>
    ''' Limits the same removal to children of one parent. NIVSEG00 rows are cleared first, because
    ''' their subquery still needs the menu rows present. Parent must convert with CInt, otherwise
    ''' the cast fails and the error is wrapped. In the second statement {1} is the id list and {0}
    ''' is the parent.
    ''' </summary>
    Public Sub RemoveMissingItem(Parent As String, ListMenu As List(Of Integer))
      Try
        If ListMenu IsNot Nothing AndAlso ListMenu.Count > 0 Then
          Dim ArrayIdMenu As String = String.Join(",", ListMenu.ToArray)
          SqlHelper.ExecuteNonQuery(String.Format("DELETE FROM NIVSEG00 WHERE NIVSEGS0 IN (SELECT NIVMENI0 FROM NIVMEN00 WHERE (NIVMENP0 = {0} AND NIVMENI0 NOT IN ({1})))", CInt(Parent), ArrayIdMenu), ConnectionString)
          SqlHelper.ExecuteNonQuery(String.Format("DELETE FROM NIVMEN00 WHERE NIVMENI0 NOT IN ({1}) AND NIVMENP0 = {0}", CInt(Parent), ArrayIdMenu), ConnectionString)
        End If
      Catch ex As Exception
        Throw New Exception(String.Format("RemoveMissingItem. {0}", ex.Message))
      End Try
    End Sub

    ''' <summary>
    ''' Does the same mapping as GetEntityObject(DataRow) but checks that each column exists, so it
    ''' accepts partial result sets. For example, a GetSimpleMenuTable row has no NIVMENC0,
    ''' NIVMEND0, NIVMENS0 or NIVMENB1 column, so Code, Description, SystemId and IsShortcut keep
    ''' their defaults.
    ''' </summary>
    Public Function GetMenuInfo(ByVal Row As DataRow) As CLS_MenuInfo
      Try
        If Row IsNot Nothing Then
          Dim info As New CLS_MenuInfo
          With info
            If Row.Table.Columns.Contains("NIVMENI0") AndAlso Not IsDBNull(Row.Item("NIVMENI0")) Then
              .Id = Row.Item("NIVMENI0")
            End If
            If Row.Table.Columns.Contains("NIVMENP0") AndAlso Not IsDBNull(Row.Item("NIVMENP0")) Then
              .ParentId = Row.Item("NIVMENP0")
            End If
            If Row.Table.Columns.Contains("NIVMENC0") Then
              .Code = Row.Item("NIVMENC0").ToString.Trim
            End If
            If Row.Table.Columns.Contains("NIVMENN0") Then
              .OptionName = Row.Item("NIVMENN0").ToString.Trim
            End If
            If Row.Table.Columns.Contains("NIVMEND0") Then
              .Description = Row.Item("NIVMEND0").ToString.Trim
            End If
            If Row.Table.Columns.Contains("NIVMENB0") AndAlso Not IsDBNull(Row.Item("NIVMENB0")) Then
              .IsActive = Row.Item("NIVMENB0")
            End If
            If Row.Table.Columns.Contains("NIVMENS0") AndAlso Not IsDBNull(Row.Item("NIVMENS0")) Then
              .SystemId = Row.Item("NIVMENS0")
            End If
            If Row.Table.Columns.Contains("NIVMENI0") AndAlso Not IsDBNull(Row.Item("NIVMENI0")) Then
              .Permit = Row.Item("NIVMENI0")
            End If
            If Row.Table.Columns.Contains("NIVMENB1") AndAlso Not IsDBNull(Row.Item("NIVMENB1")) Then
              .IsShortcut = Row.Item("NIVMENB1")
            End If
            If Row.Table.Columns.Contains("NIVMENC1") Then
              .ProgramCode = Row.Item("NIVMENC1").ToString.Trim
            End If
            If Row.Table.Columns.Contains("NIVMENN1") AndAlso Not IsDBNull(Row.Item("NIVMENN1")) Then
              .UniqueName = Row.Item("NIVMENN1")
            End If
          End With
          Return info
        Else
          Throw New Exception("El objeto CLS_MenuInfo no puede ser nulo.")
        End If
      Catch ex As Exception
        Console.WriteLine(String.Format("NIVMEN00.GetMenuInfo: {0}", ex.Message))
        Throw New Exception(String.Format("NIVMEN00.GetMenuInfo: {0}", ex.Message))
      End Try
    End Function

#End Region

  End Class

End Namespace
