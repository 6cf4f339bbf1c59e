' Maps one record of the book named by BookName to an object and back, and offers shared lookups
' over the same table. Every query first asks Functions.GetHeaderTableName for the physical table
' behind the book, then runs SQL through SQLDisconectedSchema or sqlHelper with
' CONFIG.SystemConnectionString. Loading by Id selects the row and hands it to the DataRow loader,
' which FindBy also uses for each row it returns. Insert and Update pass column/value lists to the
' book functions instead of writing SQL, while VerifyStateData seeds a fixed list of names while
' the book has no assigned document number. Column names come from the shared Field members, so
' reads, writes and searches change together.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Log
Imports LORVAVEX.EVRERA.Ministerio
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.DataAccess
Imports System.Text
Namespace eBOOK.DataLayer.DefaultBooks
''' <summary>
''' A new instance holds Id 0, empty name and abbreviation and CountryId05 0; FindBy treats exactly
''' these values as unset, so a fresh instance used as a filter matches every row.
''' </summary>
Public Class State
    ''' <summary>
    ''' Book key used for the table lookup, the insert and update helpers, the book id lookup and
    ''' the document-number check; it is also the alias of the derived table in GetSimpleHelpTable.
    ''' </summary>
    Public Const BookName As String = "eEstate"
    Protected m_Id As Integer
    Protected m_Name05 As String = String.Empty
    Protected m_Abbreviation05 As String = String.Empty
    ''' <summary>
    ''' These column names are mutable shared fields, so changing one affects every instance and
    ''' every query, read and write at once.
    ''' </summary>
    Public Shared NameField As String = "Name05"
    Public Shared AbbreviationField As String = "Abbreviation05"
    Public Shared CountryIdField As String = "CountryId05"

#Region "Constructors"
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Loads through the overridable GetData(Integer); if the table name is blank or no row
    ''' matches, the object keeps its default values without any error.
    ''' </summary>
    Public Sub New(ByVal Id As Integer)
        GetData(Id)
    End Sub
    ''' <summary>
    ''' Fills the object from an existing row with no database call; FindBy builds each result this
    ''' way.
    ''' </summary>
    Public Sub New(ByVal Row As DataRow)
        GetData(Row)
    End Sub
#End Region

#Region "Properties"
    Public Property Id() As Integer
        Get
            Return m_Id
        End Get
        Set(ByVal value As Integer)
            m_Id = value
        End Set
    End Property
    Public Property Name05() As String
        Get
            Return m_Name05
        End Get
        Set(ByVal value As String)
            m_Name05 = value
        End Set
    End Property
    Public Property Abbreviation05() As String
        Get
            Return m_Abbreviation05
        End Get
        Set(ByVal value As String)
            m_Abbreviation05 = value
        End Set
    End Property
    ''' <summary>
    ''' Auto-property with no explicit backing field; it stays 0 unless a row supplies a non-null
    ''' value or a caller sets it.
    ''' </summary>
    Public Property CountryId05 As Integer
#End Region

#Region "Data"
    Protected Overridable Sub GetData(ByVal Id As Integer)
        Try
            Dim TableName As String = Functions.GetHeaderTableName(BookName)
            ' A blank table name skips the query silently here, whereas FindBy and both help-table
            ' functions throw in that case.
            If TableName IsNot Nothing AndAlso TableName.Trim() <> String.Empty Then
                ' The Id is formatted into the SQL text and only the first row is used; for
                ' example, Id 7 runs SELECT * FROM <table> WHERE Id =7.
                Dim Dt As DataTable = SQLDisconectedSchema.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE Id ={1}", TableName, Id), CONFIG.SystemConnectionString)
                If Dt IsNot Nothing Then
                    If Dt.Rows.Count > 0 Then
                        GetData(Dt.Rows(0))
                    End If
                End If
            End If
        Catch ex As Exception
            Console.WriteLine("::State::::New()::Error::: " & ex.Message)
            Throw ex
        End Try

    End Sub
    Protected Overridable Sub GetData(ByVal Row As DataRow)
        Try
            If Row IsNot Nothing Then
                ' When the Id column is null the current Id is kept, so loading onto an existing
                ' instance leaves its previous Id in place.
                If Not IsDBNull(Row(BookTableFieldNames.Id)) Then
                    Id = Row(BookTableFieldNames.Id)
                End If
                ' ToString turns DBNull into an empty string, so null names and abbreviations load
                ' as empty instead of failing.
                Name05 = Row(NameField).ToString().Trim()
                Abbreviation05 = Row(AbbreviationField).ToString().Trim()
                ' A null country leaves CountryId05 at its current value, 0 on a new instance.
                If Not IsDBNull(Row(CountryIdField)) Then
                    Me.CountryId05 = Row(CountryIdField)
                End If
            End If

        Catch Ex As Exception
            Dim Err As String = "::State::::New()::Error::: " & Ex.Message
            Console.WriteLine(Err)
            ' Any failure, such as a column missing from the row, is rethrown as a plain Exception
            ' carrying only the message, so the original exception type is not passed on.
            Throw New Exception(Err)
        End Try
    End Sub
    Public Overridable Function Insert() As Integer
        Try
            ' Id is not sent; the book helper handles it, and its return value is passed back
            ' unchanged. The field types (Texto, Clave, Numero) match those used by Update.
            Dim Properties As New List(Of CLS_FieldValues)

            Properties.Add(New CLS_FieldValues(State.NameField, Me.Name05, ModEnums.FieldType.Texto))
            Properties.Add(New CLS_FieldValues(State.AbbreviationField, Me.Abbreviation05, ModEnums.FieldType.Clave))
            Properties.Add(New CLS_FieldValues(State.CountryIdField, Me.CountryId05, ModEnums.FieldType.Numero))

            Return Functions.InsertinBook(BookName, Properties, Nothing)
        Catch Ex As Exception
            ' Logs a message naming the method that threw, then rethrows the original exception.
            Dim Err As String = "::State::::Insert()::Error::: " & Ex.TargetSite.Name & ": " & Ex.Message
            Console.WriteLine(Err)
            Throw Ex
        End Try
    End Function
    Public Overridable Function Update() As Integer
        Try
            Dim Properties As New List(Of CLS_FieldValues)

            ' Unlike Insert, the Id goes both into the value list and as the row key, so m_Id must
            ' already identify an existing row, normally one loaded earlier.
            Properties.Add(New CLS_FieldValues(BookTableFieldNames.Id, m_Id, ModEnums.FieldType.Numero))
            Properties.Add(New CLS_FieldValues(State.NameField, Me.Name05, ModEnums.FieldType.Texto))
            Properties.Add(New CLS_FieldValues(State.AbbreviationField, Me.Abbreviation05, ModEnums.FieldType.Clave))
            Properties.Add(New CLS_FieldValues(State.CountryIdField, Me.CountryId05, ModEnums.FieldType.Numero))

            Return Functions.UpdateinBook(BookName, Properties, Nothing, m_Id)
        Catch Ex As Exception
            Dim Err As String = "::State::Update()::Error::: " & Ex.TargetSite.Name & ": " & Ex.Message
            Console.WriteLine(Err)
            ' Failures are logged and reported as -1 instead of being thrown, so callers must
            ' check the return value; Insert throws instead.
            Return -1
        End Try
    End Function
#End Region
    ''' <summary>
    ''' Query by example: each field of Estate that differs from a new State adds an equality test,
    ''' with tests joined by ModEnums.ANDOperator.
    ''' </summary>
    Public Shared Function FindBy(ByVal Estate As State) As List(Of State)
        FindBy = Nothing
        Try
            If Not Estate Is Nothing Then
                Dim TableName As String = Functions.GetHeaderTableName(BookName)
                If Not String.IsNullOrEmpty(TableName) Then
                    ' diff supplies the default values (0 and empty strings) that mean no filter
                    ' for that field.
                    Dim diff As New State
                    Dim whereInstruction As New StringBuilder
                    With Estate
                        If .Id <> diff.Id Then
                            ' The separator is added only when the clause already has text, so the
                            ' first test has no leading operator.
                            If whereInstruction.ToString().Trim <> String.Empty Then whereInstruction.Append(ModEnums.ANDOperator)
                            whereInstruction.AppendFormat("{0} = {1}", BookTableFieldNames.Id, .Id)
                        End If
                        ' The check is trimmed and case-insensitive against empty, so a blank
                        ' abbreviation adds no test; the value is written untrimmed with single
                        ' quotes doubled, so O'Higgins becomes 'O''Higgins'. A Nothing value makes
                        ' Trim throw, which the catch logs and rethrows.
                        If .Abbreviation05.Trim.ToUpper() <> diff.Abbreviation05.Trim.ToUpper() Then
                            If whereInstruction.ToString().Trim <> String.Empty Then whereInstruction.Append(ModEnums.ANDOperator)
                            whereInstruction.AppendFormat("{0} = '{1}'", AbbreviationField, .Abbreviation05.Replace("'", "''"))
                        End If
                        If .Name05.Trim.ToUpper() <> diff.Name05.Trim.ToUpper() Then
                            If whereInstruction.ToString().Trim <> String.Empty Then whereInstruction.Append(ModEnums.ANDOperator)
                            whereInstruction.AppendFormat("{0} = '{1}'", NameField, .Name05.Replace("'", "''"))
                        End If
                        ' A CountryId05 of 0 counts as unset and adds no test.
                        If .CountryId05 <> diff.CountryId05 Then
                            If whereInstruction.ToString().Trim <> String.Empty Then whereInstruction.Append(ModEnums.ANDOperator)
                            whereInstruction.AppendFormat("{0} = {1}", CountryIdField, .CountryId05)
                        End If
                    End With
                    ' A non-empty clause gets ModEnums.GroupandOrderByInstruction appended; an
                    ' empty one becomes 1 = 1, so every row is returned. Example: Name05 Chile and
                    ' CountryId05 1 give Name05 = 'Chile', the AND operator, then CountryId05 = 1.
                    If whereInstruction.ToString().Trim <> String.Empty Then
                        whereInstruction.Append(ModEnums.GroupandOrderByInstruction)
                    Else
                        whereInstruction.Append("1 = 1")
                    End If
                    ' Results are ordered by the name column.
                    Dim Dt As DataTable = SQLDisconectedSchema.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE {1} ORDER BY {2}", TableName, whereInstruction, NameField), CONFIG.SystemConnectionString)
                    If Not Dt Is Nothing Then
                        ' No rows, like a Nothing argument, yields Nothing rather than an empty
                        ' list, so callers must check for Nothing.
                        If Dt.Rows.Count > 0 Then
                            Dim List As New List(Of State)
                            For Each row As DataRow In Dt.Rows
                                ' Rows whose Id is null are skipped.
                                If Not IsDBNull(row(BookTableFieldNames.Id)) Then
                                    List.Add(New State(row))
                                End If
                            Next
                            Return List
                        End If
                    End If
                Else
                    Throw New Exception("State::: No se encuentra el componente DLL")
                End If
            End If
        Catch ex As Exception
            Console.WriteLine("::State::GetData(id)::Error::: " & ex.Message)
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Returns a pick list with Id as DBVALUE, abbreviation as REALVALUE and name as DESCRIPTION,
    ''' ordered by Id. The outer SELECT names Abbreviation05 and Name05 literally, so it must be
    ''' kept in step with the shared field names.
    ''' </summary>
    Public Shared Function GetSimpleHelpTable() As DataTable
        GetSimpleHelpTable = Nothing
        Try
            Dim TableName As String = Functions.GetHeaderTableName(BookName)
            If Not String.IsNullOrEmpty(TableName) Then
                Dim sqlHelp As New StringBuilder("SELECT Id DBVALUE, Abbreviation05 AS REALVALUE, Name05 DESCRIPTION FROM(SELECT")
                sqlHelp.AppendLine()
                sqlHelp.AppendLine(String.Format("	{0},", BookTableFieldNames.Id))
                sqlHelp.AppendLine(String.Format("	{0},", AbbreviationField))
                sqlHelp.AppendLine(String.Format("	{0},", NameField))
                sqlHelp.AppendLine(String.Format("	{0}", CountryIdField))
                sqlHelp.AppendLine(String.Format("	FROM {0}", TableName))
                ' The derived table is aliased with BookName.
                sqlHelp.AppendLine(String.Format("	) AS " & BookName & " ORDER BY {0}", BookTableFieldNames.Id))
                Dim Dt As DataTable = SQLDisconectedSchema.ExecuteDatatable(sqlHelp.ToString(), CONFIG.SystemConnectionString)
                ' If the query returns Nothing, the function returns Nothing.
                If Not Dt Is Nothing Then Return Dt
            Else
                Throw New Exception("State::: No se encuentra el componente DLL")
            End If
        Catch Ex As Exception
            Dim Err As String = "::State::GetSimpleHelpTable()::Error::: " & Ex.Message
            Console.WriteLine(Err)
            Throw New Exception(Err)
        End Try
    End Function
    ''' <summary>
    ''' Same aliases, limited to one country and with no ORDER BY, so row order is left to the
    ''' database; CountryId 1 gives WHERE CountryId05=1.
    ''' </summary>
    Public Shared Function GetSimpleHelpTable(ByVal CountryId As Integer) As DataTable
        GetSimpleHelpTable = Nothing
        Try
            Dim TableName As String = Functions.GetHeaderTableName(BookName)
            If Not String.IsNullOrEmpty(TableName) Then
                Dim Dt As DataTable = SQLDisconectedSchema.ExecuteDatatable(String.Format("SELECT Id DBVALUE, {0} REALVALUE, {1} DESCRIPTION FROM {2} WHERE " & CountryIdField & "=" & CountryId, AbbreviationField, NameField, TableName), CONFIG.SystemConnectionString)
                If Not Dt Is Nothing Then Return Dt
            Else
                Throw New Exception("State::: No se encuentra el componente DLL")
            End If
        Catch Ex As Exception
            Dim Err As String = "::State::GetSimpleHelpTable()::Error::: " & Ex.Message
            Console.WriteLine(Err)
            Throw New Exception(Err)
        End Try
    End Function
    ''' <summary>
    ''' Seeds the table only while the book's last assigned document number is 0; otherwise it
    ''' returns 0, and after seeding it returns the ExecuteNonQuery result for the whole batch.
    ''' </summary>
    Public Shared Function VerifyStateData() As Integer
        VerifyStateData = 0
        Try
            If CLS_Book.GetLastAssignedDocumentNumber(BookName) = 0 Then
                Dim sqlIns As New StringBuilder
                Dim TableName As String = Functions.GetHeaderTableName(BookName)
                If Not TableName Is Nothing AndAlso TableName.Trim <> String.Empty Then
                    Dim sqlText As String
                    ' The prefix joins the book's variable text, the write text for this book's id
                    ' and the start of an INSERT on the name and country columns. It is formatted
                    ' once here, and each row below appends its own VALUES, e.g. INSERT INTO
                    ' <table>(Name05,CountryId05) VALUES('Chile',1).
                    sqlText = String.Format(vbCrLf & CLS_Book.MinetraVariables & _
                                            vbCrLf & CLS_Book.MinetraWrite(New CLS_Conf_Bloq().GetBookId(BookName)) & _
                                            vbCrLf & "INSERT INTO {0}({1},{2}) VALUES(", TableName, NameField, CountryIdField)

                    ' Thirty-two rows follow, each with its own copy of the prefix, each passing
                    ' its name through Funciones.sqlEscape, all with country id 1 and no
                    ' abbreviation.
                    sqlIns.AppendLine(String.Format(sqlText.ToString() & "'{0}',{1})", Funciones.sqlEscape("Argentina"), 1))
                    sqlIns.AppendLine(String.Format(sqlText.ToString() & "'{0}',{1})", Funciones.sqlEscape("Bolivia"), 1))
                    sqlIns.AppendLine(String.Format(sqlText.ToString() & "'{0}',{1})", Funciones.sqlEscape("Chile"), 1))
                    sqlIns.AppendLine(String.Format(sqlText.ToString() & "'{0}',{1})", Funciones.sqlEscape("Ecuador"), 1))
                    sqlIns.AppendLine(String.Format(sqlText.ToString() & "'{0}',{1})", Funciones.sqlEscape("Paraguay"), 1))
                    sqlIns.AppendLine(String.Format(sqlText.ToString() & "'{0}',{1})", Funciones.sqlEscape("Perú"), 1))
                    sqlIns.AppendLine(String.Format(sqlText.ToString() & "'{0}',{1})", Funciones.sqlEscape("Uruguay"), 1))
                    sqlIns.AppendLine(String.Format(sqlText.ToString() & "'{0}',{1})", Funciones.sqlEscape("Venezuela"), 1))
                    sqlIns.AppendLine(String.Format(sqlText.ToString() & "'{0}',{1})", Funciones.sqlEscape("Estados Unidos Mexicanos"), 1))
                    sqlIns.AppendLine(String.Format(sqlText.ToString() & "'{0}',{1})", Funciones.sqlEscape("República del Perú"), 1))
                    sqlIns.AppendLine(String.Format(sqlText.ToString() & "'{0}',{1})", Funciones.sqlEscape("República Bolivaria de Venezuela"), 1))
                    sqlIns.AppendLine(String.Format(sqlText.ToString() & "'{0}',{1})", Funciones.sqlEscape("República del Ecuador"), 1))
                    sqlIns.AppendLine(String.Format(sqlText.ToString() & "'{0}',{1})", Funciones.sqlEscape("El Salvador"), 1))
                    sqlIns.AppendLine(String.Format(sqlText.ToString() & "'{0}',{1})", Funciones.sqlEscape("Costa Rica"), 1))
                    sqlIns.AppendLine(String.Format(sqlText.ToString() & "'{0}',{1})", Funciones.sqlEscape("República Dominicana"), 1))
                    sqlIns.AppendLine(String.Format(sqlText.ToString() & "'{0}',{1})", Funciones.sqlEscape("Nicaragua"), 1))
                    sqlIns.AppendLine(String.Format(sqlText.ToString() & "'{0}',{1})", Funciones.sqlEscape("Guatemala"), 1))
                    sqlIns.AppendLine(String.Format(sqlText.ToString() & "'{0}',{1})", Funciones.sqlEscape("Colombia"), 1))
                    sqlIns.AppendLine(String.Format(sqlText.ToString() & "'{0}',{1})", Funciones.sqlEscape("Honduras"), 1))
                    sqlIns.AppendLine(String.Format(sqlText.ToString() & "'{0}',{1})", Funciones.sqlEscape("Panamá"), 1))
                    sqlIns.AppendLine(String.Format(sqlText.ToString() & "'{0}',{1})", Funciones.sqlEscape("Cuba"), 1))
                    sqlIns.AppendLine(String.Format(sqlText.ToString() & "'{0}',{1})", Funciones.sqlEscape("Estado Plurinacional de Bolivia"), 1))
                    sqlIns.AppendLine(String.Format(sqlText.ToString() & "'{0}',{1})", Funciones.sqlEscape("Belice"), 1))
                    sqlIns.AppendLine(String.Format(sqlText.ToString() & "'{0}',{1})", Funciones.sqlEscape("Islas Marshall"), 1))
                    sqlIns.AppendLine(String.Format(sqlText.ToString() & "'{0}',{1})", Funciones.sqlEscape("Mozambique"), 1))
                    sqlIns.AppendLine(String.Format(sqlText.ToString() & "'{0}',{1})", Funciones.sqlEscape("Canadá"), 1))
                    sqlIns.AppendLine(String.Format(sqlText.ToString() & "'{0}',{1})", Funciones.sqlEscape("EEUU"), 1))
                    sqlIns.AppendLine(String.Format(sqlText.ToString() & "'{0}',{1})", Funciones.sqlEscape("Tanzania"), 1))
                    sqlIns.AppendLine(String.Format(sqlText.ToString() & "'{0}',{1})", Funciones.sqlEscape("Rwanda"), 1))
                    sqlIns.AppendLine(String.Format(sqlText.ToString() & "'{0}',{1})", Funciones.sqlEscape("México"), 1))
                    sqlIns.AppendLine(String.Format(sqlText.ToString() & "'{0}',{1})", Funciones.sqlEscape("Estado 31"), 1))
                    sqlIns.AppendLine(String.Format(sqlText.ToString() & "'{0}',{1})", Funciones.sqlEscape("Estado 32"), 1))

                    ' After the inserts, the batch disables the CodigoStateVerif trigger named
                    ' after the table, first on the table and then on the table name with Table
                    ' appended.
                    sqlIns.AppendLine(String.Format("DISABLE TRIGGER [{0}CodigoStateVerif] ON [{0}]", TableName))

                    sqlIns.AppendLine(String.Format("DISABLE TRIGGER [{0}CodigoStateVerif] ON [{0}Table]", TableName, New CLS_Conf_Bloq().GetBookId(BookName)))

                    ' The batch is wrapped in SET DATEFORMAT dmy and mdy, so the session ends with
                    ' mdy.
                    Dim insertInstruction As New StringBuilder("SET DATEFORMAT dmy")
                    insertInstruction.AppendLine()
                    insertInstruction.Append(sqlIns.ToString())
                    insertInstruction.AppendLine("SET DATEFORMAT mdy")
                    insertInstruction.AppendLine("")
                    insertInstruction.AppendLine("")
                    insertInstruction.AppendLine("")

                    ' All statements are sent as one batch in a single call.
                    Return sqlHelper.ExecuteNonQuery(insertInstruction.ToString(), CONFIG.SystemConnectionString)
                Else
                    GoTo NoState
                End If
            Else
                GoTo NoState
            End If
            Exit Function
' Both paths that skip seeding jump here and return 0.
NoState:
            Return 0
        Catch Ex As Exception
            Dim Err As String = "::State::VerifyStateData()::Error::: " & Ex.Message
            Console.WriteLine(Err)
            Throw New Exception(Err)
        End Try
    End Function
End Class
End Namespace
