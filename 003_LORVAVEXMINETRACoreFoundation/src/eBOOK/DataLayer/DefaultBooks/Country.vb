'------------------------------------------------------------------------------
'     Class:  Country
'
'   purpose:  Represents a Country entity.
'
'   created:  09-05-2024
'------------------------------------------------------------------------------
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Enums.ModEnums
Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Enums
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.DefaultBook.Functions
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBOOK.DataLayer.DefaultBooks
''' <summary>
''' Maps one row of the country header table (its name and abbreviation columns) onto an object. It
''' also offers shared lookups and a seeding routine, and each of these resolves the physical table
''' through Functions.GetHeaderTableName("eCountry").
''' </summary>
Public Class Country

#Region "Properties ---------------------------------------------------------------------"                         'add properties here

    ''' <summary>
    ''' Book key for this class; the methods below pass the same literal "eCountry" instead of
    ''' reading this constant, so changing the constant alone changes none of their calls.
    ''' </summary>
    Public Const BookName As String = "eCountry"

    ''' <summary>
    ''' Stays 0 until loaded or set; FindBy treats 0 as "no ID filter" because it compares against a
    ''' freshly built Country.
    ''' </summary>
    Protected m_Id As Integer
    ''' <summary>
    ''' Defaults to empty rather than Nothing because FindBy calls Trim and ToUpper on both text
    ''' properties, so they must not be set to Nothing before a search.
    ''' </summary>
    Protected m_Name04 As String = String.Empty
    Protected m_Abbreviation04 As String = String.Empty

    Public Property Id As Integer
        Get
            Return Me.m_Id
        End Get
        Set(ByVal Value As Integer)
            Me.m_Id = Value
        End Set
    End Property

    Public Property Name04 As String
        Get
            Return Me.m_Name04
        End Get
        Set(ByVal Value As String)
            Me.m_Name04 = Value
        End Set
    End Property
    Public Property Abbreviation04 As String
        Get
            Return Me.m_Abbreviation04
        End Get
        Set(ByVal Value As String)
            Me.m_Abbreviation04 = Value
        End Set
    End Property

#End Region 'End Properties


#Region "Constructors -------------------------------------------------------------------"

    Public Sub New()

    End Sub


    ''' <summary>
    ''' Loads by ID; if the table name cannot be resolved or no row matches, the instance keeps its
    ''' defaults (Id 0, empty strings) instead of failing.
    ''' </summary>
    Public Sub New(ByVal Id As Integer)
        GetData(Id)
    End Sub

    ''' <summary>
    ''' The row must contain ID plus the columns named by NameField and AbbreviationField; a missing
    ''' column surfaces as the wrapped exception from GetData(Row).
    ''' </summary>
    Public Sub New(ByVal Row As DataRow)
        GetData(Row)
    End Sub

#End Region 'End Constructors


#Region "Fields -------------------------------------------------------------------------"

    ''' <summary>
    ''' Shared and writable, so reassigning either one redirects the read, insert, update, filter
    ''' and sort columns for every instance at once.
    ''' </summary>
    Public Shared NameField As String = "L_COUNTRY_EN"
    Public Shared AbbreviationField As String = "N_ABBREVIATION_EN"

#End Region 'End Fields


#Region "Book Header Functions ----------------------------------------------------------"                          'dont add functions here

    Protected Overridable Sub GetData(ByVal Id As Integer)
        Try
            Dim TableName$ = Functions.GetHeaderTableName("eCountry")
            ' A blank table name means the book is not configured; the method returns quietly and
            ' leaves the object unloaded.
            If TableName Is Nothing OrElse TableName.Trim = String.Empty Then : Exit Sub : End If

            Dim DT As DataTable = SQLDisconectedSchema.ExecuteDatatable( _
                String.Format("select * from {0} where ID = {1}", TableName, Id), _
                [GLOBAL].CONFIG.SystemConnectionString)

            If DT IsNot Nothing AndAlso DT.Rows.Count > 0 Then
                ' Only the first row is read, so ID is expected to identify one record.
                Me.GetData(DT.Rows(0))
            End If

        Catch ex As Exception
            Console.WriteLine("Error al obtener la Datos del libro: " & ex.Message)
            Throw ex
        End Try

    End Sub

    Protected Overridable Sub GetData(ByVal Row As DataRow)
        Try
            ' Thrown inside the Try, so the Catch below rewraps it and callers see only a generic
            ' Exception whose message carries the "Error al obtener datos" prefix.
            If Row Is Nothing Then : Throw New Exception("Donde chingados esta el registro?") : End If

            ' A null ID leaves Id unchanged (0 on a new instance); DBNull in the text columns
            ' becomes an empty string through ToString before trimming.
            If Not IsDBNull(Row.Item("ID")) Then
                Me.Id = Row.Item("ID")
            End If
            Me.Name04 = Row(Country.NameField).ToString.Trim
            Me.Abbreviation04 = Row(Country.AbbreviationField).ToString.Trim

        Catch ex As Exception
            Dim Msg$ = "Error al obtener datos: " & ex.Message
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try

    End Sub

    ''' <summary>
    ''' Id is not sent, and the row ID returned by InsertinBook is passed back without being stored
    ''' in Me.Id, so set Id from the return value before calling Update on this instance.
    ''' </summary>
    Public Overridable Function Insert() As Integer
        Try
            Dim insertfields As New List(Of CLS_FieldValues)
            ' Insert Field Values
            insertfields.Add(New CLS_FieldValues(NameField, Me.Name04, FieldType.Texto))
            insertfields.Add(New CLS_FieldValues(AbbreviationField, Me.Abbreviation04, FieldType.Clave))
            ' Insert the Country book
            Dim RowID As Integer = Functions.InsertinBook("eCountry", insertfields, Nothing)
            Return RowID
        Catch ex As Exception
            Console.WriteLine("Error al insertar datos en el libro " & ex.TargetSite.Name & ": " & ex.Message)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Unlike Insert, a failure is logged and -1 is returned instead of rethrown, so callers must
    ''' test for -1. m_Id serves as the row key and is also sent as the "ID" field value.
    ''' </summary>
    Public Overridable Function Update() As Integer
        Try
            Dim updatefields As New List(Of CLS_FieldValues)

            updatefields.Add(New CLS_FieldValues("ID", CStr(Id), FieldType.Numero))
            updatefields.Add(New CLS_FieldValues(NameField, Name04, FieldType.Texto))
            updatefields.Add(New CLS_FieldValues(AbbreviationField, Abbreviation04, FieldType.Clave))

            Dim RowID As Integer = Functions.UpdateinBook("eCountry", updatefields, Nothing, m_Id)

            Return RowID

        Catch ex As Exception
            Console.WriteLine("Error al actualizar datos en el libro " & ex.TargetSite.Name & ": " & ex.Message)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Query by example: each property that differs from a new Country's default becomes an AND'ed
    ''' equality. A probe with only Abbreviation04 = "AB" yields "N_ABBREVIATION_EN = 'AB' and 1 =
    ''' 1". A Nothing probe or no matching row returns Nothing, not an empty list.
    ''' </summary>
    Public Shared Function FindBy(ByVal Country As Country) As List(Of Country)
        FindBy = Nothing
        Try

            If Country Is Nothing Then : Exit Function : End If

            Dim TableName$ = Functions.GetHeaderTableName("eCountry")
            If String.IsNullOrEmpty(TableName) Then : Throw New Exception("Error al procesar filtro para buscar registros en sede"):End If

            'Creamos el objeto Country ya que esto llenara las propiedades necesarias para obtener el where necesario.
            Dim NullCountry As New Country, SQL As New StringBuilder, Where$ = String.Empty
            With Country
                'Verificamos el campo conductor
                If .Id <> NullCountry.Id Then
                    If SQL.ToString.Trim <> String.Empty Then : SQL.Append(" and ") : End If
                    ' The ID is written as a quoted literal, and because the test is against the
                    ' default of 0, a record with ID 0 cannot be selected by ID.
                    SQL.AppendFormat("{0} = '{1}'", "ID", .Id)
                End If
                ''Verificamos el resto de campos
                If .Abbreviation04.Trim.ToUpper() <> NullCountry.Abbreviation04.Trim.ToUpper Then
                    If SQL.ToString.Trim <> String.Empty Then : SQL.Append(" and ") : End If
                    SQL.AppendFormat("{0} = '{1}'", AbbreviationField, .Abbreviation04.Replace("'", "''"))
                End If
                If .Name04.Trim.ToUpper() <> NullCountry.Name04.Trim.ToUpper Then
                    If SQL.ToString.Trim <> String.Empty Then : SQL.Append(" and ") : End If
                    SQL.AppendFormat("{0} = '{1}'", NameField, .Name04.Replace("'", "''"))
                End If
            End With

            'Comprobamos si la cadena tiene contenido
            If SQL.ToString.Trim = String.Empty Then : SQL.Append(" 1 = 1")
            Else : SQL.Append(" and 1 = 1")
            End If

            'Consultamos el libro Country
            Dim DT As DataTable = SQLDisconectedSchema.ExecuteDatatable(String.Format("select * from {0} where {1} order by {2} ASC", TableName, SQL.ToString, NameField), [GLOBAL].CONFIG.SystemConnectionString)
            ' When no property was set, the lone "1 = 1" keeps the WHERE clause valid, and every
            ' row comes back sorted by name.
            If DT IsNot Nothing AndAlso DT.Rows.Count > 0 Then
                Dim countryList As New List(Of Country)
                For Each Row As DataRow In DT.Rows
                    ' Rows with a null ID are skipped, so the list can be shorter than DT.Rows.
                    If Not IsDBNull(Row.Item("ID")) Then
                        countryList.Add(New Country(Row))
                    End If
                Next
                Return countryList
            End If

        Catch ex As Exception
            Console.WriteLine("Error al obtener lista de paises: " & ex.Message)
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Returns only the abbreviation and name columns, sorted by name, for simple pick lists; an
    ''' empty table is returned as is.
    ''' </summary>
    Public Shared Function GetSimpleHelpTable() As DataTable

        Try
            Dim TableName$ = Functions.GetHeaderTableName("eCountry")
            If String.IsNullOrEmpty(TableName) Then : Throw New Exception("Se requiere Nombre de la tabla"):End If
            ' Get the whole list of paises
            Dim DT As DataTable = SQLDisconectedSchema.ExecuteDatatable(String.Format("select {0}, {1} from {2} order by {1} ASC", Country.AbbreviationField, Country.NameField, TableName), [GLOBAL].CONFIG.SystemConnectionString)
            Return DT
        Catch ex As Exception
            Dim Msg$ = "Error al obtener DataTable de paises simplificada: " & ex.Message
            Console.WriteLine(Msg)
            Throw New Exception(Msg)

        End Try

    End Function

    ''' <summary>
    ''' Seeds the book only when CLS_Book reports a last assigned document number of 0. In one block
    ''' it writes a ms_log entry, inserts a placeholder country with ID 0, and resets L_LAST_CONTROL
    ''' for this book in control_table over the LINK_CHMMS link. Returns the ExecuteNonQuery result,
    ''' or 0 when numbering already exists or the table name is blank.
    ''' </summary>
    Public Shared Function VerifyCountryData() As Integer
        VerifyCountryData = 0
        Try

            Dim lastdocnum As Long, utCountryTable As String
            lastdocnum = CLS_Book.GetLastAssignedDocumentNumber("eCountry")

            If lastdocnum = 0 Then
                Dim SB As New StringBuilder
                utCountryTable = Functions.GetHeaderTableName("eCountry")
                If Not utCountryTable Is Nothing AndAlso utCountryTable.Trim <> String.Empty Then
                    ' Builds the first three ms_log values: the book ID from CLS_Conf_Bloq passed
                    ' through CLS_Book.MinetraWrite, the table name, and
                    ' CLS_Book.MinetraVariables() followed by the name column.
                    Dim pW As String = String.Format("'" & CLS_Book.MinetraWrite(CStr(New CLS_Conf_Bloq().GetBookId("eCountry"))) & "', '{0}', '{1} {2}'", utCountryTable, CLS_Book.MinetraVariables(), NameField)
                    'DIRECTO A LA BD
                    SB.AppendLine(String.Format("insert into ms_log(s_table,s_where,s_values,l_user, D_DATE_CMMS) values ({0}, '{1}', SYSDATE)", pW.ToString, Funciones.sqlEscape("Usuario UT")))
                    ' Column names are literal here rather than NameField and AbbreviationField,
                    ' so reassigning the shared fields does not change this seed insert.
                    SB.AppendLine(String.Format("insert into {0} (ID, N_ABBREVIATION_EN, L_COUNTRY_EN, B_COUNTRY_DYN) VALUES (0, 'UT CO04', 'UT CO04', 0)", utCountryTable))
                    ' The format string uses only placeholder {1}, so the control row is selected
                    ' by the numeric book ID from CLS_Conf_Bloq.
                    SB.AppendLine(String.Format("update control_table@LINK_CHMMS set L_LAST_CONTROL = 0 where L_BOOK_ID = {1}", utCountryTable, New CLS_Conf_Bloq().GetBookId("eCountry")))
                    ' Wraps the three statements in a begin ... end; block so they go to the
                    ' database as one command, followed by the "/", "exit;" and "ENDREM" lines
                    ' appended as written.
                    Dim SBFinal As New StringBuilder("begin ")
                    SBFinal.AppendLine()
                    SBFinal.Append(SB.ToString)
                    SBFinal.AppendLine("end;")
                    SBFinal.AppendLine("/")
                    SBFinal.AppendLine("exit;")
                    SBFinal.AppendLine("ENDREM")
                    VerifyCountryData = SqlHelper.ExecuteNonQuery(SBFinal.ToString, [GLOBAL].CONFIG.SystemConnectionString)
                End If

            Else : VerifyCountryData = 0 'exista
            End If


        Catch ex As Exception
            Dim Msg$ = String.Format("Error al verificar la existencia del paises con asignacion:{0} ", ex.Message)
            Console.WriteLine(Msg)
            ' The original exception is replaced by a plain Exception carrying only its message.
            Throw New Exception(Msg)

        End Try

    End Function
#End Region 'End Book Header

End Class
End Namespace
