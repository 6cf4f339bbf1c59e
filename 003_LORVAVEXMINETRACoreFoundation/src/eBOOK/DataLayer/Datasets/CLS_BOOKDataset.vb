Imports System.Data.SqlClient
Imports System.Text
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Namespace eBOOK.DataLayer.Datasets
''' <summary>
''' Wraps one book's header table, and optionally its details table, in DataTables that can be
''' edited and saved back. Each constructor first settles the connection string and then calls
''' FillHeader, or EmbebeTables when details are requested. FillHeader must run first, because it
''' sets TableName and daHeader, which FillTable, FillDetails and both Update overloads rely on.
''' Update stamps audit columns on new and changed rows, then writes the header and then the details
''' through one connection and transaction.
''' </summary>
Public Class CLS_BookDataset
    ''' <summary>
    ''' Holds the adapters used to manage the two tables in this TypedDataSet
    ''' </summary>
    Private daHeader As SqlDataAdapter
    ''' <summary>
    ''' Built only by FillDetails, so it stays Nothing for header-only instances; UpdateDetails
    ''' returns early in that case and never touches it.
    ''' </summary>
    Private daDetails As SqlDataAdapter

    ''' <summary>
    ''' Holds the Tables used in the TypedDataSet
    ''' </summary>
    Private _headerTable As DataTable
    ''' <summary>
    ''' Set by FillHeader from the book id; FillTable and FillDetails build their SQL from it.
    ''' </summary>
    Private _tableName As String
    Private _connectionString As String
    ''' <summary>
    ''' Filled only when details are loaded; otherwise it stays Nothing.
    ''' </summary>
    Private _detailsTable As DataTable
    Private _tableNameDet As String

    ''' <summary>
    ''' Set only by EmbebeTables; header-only constructors leave it Nothing.
    ''' </summary>
    Private _bookDataSet As DataSet
    ''' <summary>
    ''' Uses the default connection and loads the header only, with no filter and no extra sort
    ''' keys.
    ''' </summary>
    Public Sub New(ByVal BookId As Integer)
        'we set the connection by default (Global)
        ConnectionSetter()

        Me.FillHeader(BookId, String.Empty, String.Empty)

    End Sub
    ''' <summary>
    ''' Creates a customized DataSet for the Book details/Header
    ''' </summary>
    ''' <param name="BookId">Identifier for Book template</param>
    Public Sub New(ByVal BookId As Integer, ByVal DesiredFilter As String)
        'we set the connection by default (Global)
        ConnectionSetter()

        Me.FillHeader(BookId, DesiredFilter, String.Empty)
    End Sub
    ''' <summary>
    ''' Creates a customized DataSet for the Book details/Header
    ''' </summary>
    ''' <param name="BookId">Identifier for Book template</param>
    ''' <remarks>
    ''' LoadDetails
    ''' </remarks>
    Public Sub New(ByVal BookId As Integer, ByVal DesiredFilter As String, ByVal OderString As String, ByVal LoadDetails As Boolean)
        'we set the connection by default (Global)
        ConnectionSetter()
        ' True loads header and details and links them in BookDataSet; False loads the header
        ' alone and leaves DetailsTable and BookDataSet as Nothing.
        If LoadDetails Then
            ' EmbebeTables also hands DesiredFilter to FillDetails, which uses it as the where
            ' clause of its subquery on the header table, so detail rows follow the same header
            ' selection.
            Me.EmbebeTables(BookId, DesiredFilter, OderString)
        Else
            FillHeader(BookId, DesiredFilter, OderString)
        End If
    End Sub

    ''' <summary>
    ''' Creates a customized DataSet for the Book details/Header
    ''' </summary>
    ''' <param name="BookId">Identifier for Book template</param>
    ''' <param name="pConnectionString">Explicit connection string</param>
    Public Sub New(ByVal pConnectionString As String, ByVal BookId As Integer, ByVal DesiredFilter As String)
        ' ConnectionSetter is not called here, so the given string is used exactly as passed, even
        ' when it is empty.
        ConnectionString = pConnectionString 'we set the connection to the user specified
        Me.FillHeader(BookId, DesiredFilter, String.Empty)
    End Sub

    ''' <summary>
    ''' Creates a customized DataSet for the Book details/Header
    ''' </summary>
    ''' <param name="BookName">Friendly text to identify Book template</param>
    Public Sub New(ByVal BookName As String)
        'we set the connection by default (Global)
        ConnectionSetter()

        ' The integer that GetBookId returns becomes the book id for FillHeader; only the
        ' name-based overloads make this extra lookup.
        Dim mm As New CLS_Conf_Bloq
        Dim BookId As Integer = mm.GetBookId(BookName)
        'initializing
        FillHeader(BookId, String.Empty, String.Empty)
    End Sub

    ''' <summary>
    ''' Creates a customized DataSet for the Book details/Header
    ''' </summary>
    ''' <param name="BookName">Friendly text to identify Book template</param>
    Public Sub New(ByVal BookName As String, ByVal DesiredFilter As String)
        'we set the connection by default (Global)
        ConnectionSetter()

        Dim mm As New CLS_Conf_Bloq
        Dim BookId As Integer = mm.GetBookId(BookName)
        'initializing
        FillHeader(BookId, DesiredFilter, String.Empty)
    End Sub

    ''' <summary>
    ''' Creates a customized DataSet for the Book details/Header
    ''' </summary>
    ''' <param name="BookId">Identifier for Book template</param>
    ''' <param name="OrderString">Explicit sorting clause for filtering</param>
    Public Sub New(ByVal BookId As Integer, ByVal DesiredFilter As String, ByVal OrderString As String)
        'we set the connection by default (Global)
        ConnectionSetter()

        'we initialize
        FillHeader(BookId, DesiredFilter, OrderString)
    End Sub
    ''' <summary>
    ''' Creates a customized DataSet for the Book details/Header
    ''' </summary>
    ''' <param name="BookName">Friendly text to identify Book template</param>
    ''' <param name="OrderString">Explicit sorting clause for filtering</param>
    Public Sub New(ByVal BookName As String, ByVal DesiredFilter As String, ByVal OrderString As String)
        'we set the connection by default (Global)
        ConnectionSetter()
        Dim mm As New CLS_Conf_Bloq
        Dim BookId As Integer = mm.GetBookId(BookName)
        'initializing
        FillHeader(BookId, DesiredFilter, OrderString)
    End Sub

    ''' <summary>
    ''' Creates a customized DataSet for the Book details/Header
    ''' </summary>
    ''' <param name="BookId">Identifier for Book template</param>
    ''' <param name="OrderString">Explicit sorting clause for filtering</param>
    Public Sub New(ByVal BookId As Integer, ByVal DesiredFilter As String, ByVal OrderString As String, ByVal pConnectionString As String)
        ' Setting the string before ConnectionSetter means the global fallback applies only when
        ' pConnectionString is Nothing or blank.
        ConnectionString = pConnectionString 'we set the connection to the user specified
        ConnectionSetter()

        'we initialize
        FillHeader(BookId, DesiredFilter, OrderString)
    End Sub
    ''' <summary>
    ''' Creates a customized DataSet for the Book details/Header
    ''' </summary>
    ''' <param name="BookName">Identificador del tipo de Libro</param>
    ''' <param name="OrderString">Explicit sorting clause for filtering</param>
    Public Sub New(ByVal BookName As String, ByVal DesiredFilter As String, ByVal OrderString As String, ByVal pConnectionString As String)
        ConnectionString = pConnectionString 'we set the connection to the user specified
        ConnectionSetter()

        'we initialize
        Dim mm As New CLS_Conf_Bloq(pConnectionString)
        ' The explicit connection string goes to the lookup object and to its GetBookId call as
        ' well as to this instance.
        Dim BookId As Integer = mm.GetBookId(BookName, pConnectionString)
        FillHeader(BookId, DesiredFilter, OrderString)
    End Sub


    ''' <summary>
    ''' Creates a customized DataSet for the Book details/Header
    ''' </summary>
    ''' <param name="BookName">Friendly text to identify Book template</param>
    ''' <param name="Transaction">Transaction used to read the data</param>
    Public Sub New(ByVal BookName As String, ByVal DesiredFilter As String, Transaction As CLS_SqlCommandWithTransaction)
        'we set the connection by default (Global)
        ConnectionSetter()
        Dim mm As New CLS_Conf_Bloq
        ' The transaction is assigned before GetBookId is called, so the lookup object already
        ' holds it at call time.
        mm.Transaction = Transaction

        ' This is the only constructor that uses the transaction-aware FillHeader overload, so all
        ' generated commands are bound to the caller's transaction.
        Dim BookId As Integer = mm.GetBookId(BookName)
        'initializing
        FillHeader(BookId, DesiredFilter, String.Empty, Transaction)
    End Sub

    ''' <summary>
    ''' The table that Update writes through daHeader; that adapter's write commands were generated
    ''' when FillHeader ran.
    ''' </summary>
    Public Property HeaderTable() As DataTable
        Get
            Return _headerTable
        End Get
        Set(ByVal Value As DataTable)
            _headerTable = Value
        End Set
    End Property

    ''' <summary>
    ''' Changing this after construction affects the SQL text that FillTable builds, but not the
    ''' insert, update and delete commands already held by daHeader.
    ''' </summary>
    Public Property TableName() As String
        Get
            Return _tableName
        End Get
        Set(ByVal Value As String)
            _tableName = value
        End Set
    End Property

    ''' <summary>
    ''' Read by FillHeader, FillDetails and FillTable; Update opens a new connection from it when no
    ''' shared connections are available.
    ''' </summary>
    Public Property ConnectionString() As String
        Get
            Return _connectionString
        End Get
        Set(ByVal Value As String)
            _connectionString = Value
        End Set
    End Property

    ''' <summary>
    ''' Nothing unless details were loaded; UpdateDetails skips all detail work when it is Nothing.
    ''' </summary>
    Public Property DetailsTable() As DataTable
        Get
            Return _detailsTable
        End Get
        Set(ByVal Value As DataTable)
            _detailsTable = Value
        End Set
    End Property

    Public Property TableNameDet() As String
        Get
            Return _tableNameDet
        End Get
        Set(ByVal Value As String)
            _tableNameDet = Value
        End Set
    End Property
    ''' <summary>
    ''' Holds both tables and the Tab_BOOK_DETALLE relation that UpdateDetails uses to find each
    ''' detail row's header.
    ''' </summary>
    Public Property BookDataSet() As DataSet
        Get
            Return _bookDataSet
        End Get
        Set(ByVal Value As DataSet)
            _bookDataSet = Value
        End Set
    End Property

    ''' <summary>
    ''' Replaces only a Nothing, empty or whitespace-only string; for example, "  " trims to empty
    ''' and becomes the global system connection string, while any non-blank value is kept.
    ''' </summary>
    Private Sub ConnectionSetter()
        If ConnectionString Is Nothing OrElse ConnectionString.Trim = String.Empty Then
            ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
        End If
    End Sub

    ''' <summary>
    ''' Initializes the header table
    ''' </summary>
    ''' <param name="BookId">Identifier for Book template</param>
    Private Sub FillHeader(ByVal BookId As Integer, ByVal DesiredFilter As String, ByVal OrderString As String)
        ' Any failure in this block, including a missing column, is re-thrown as a plain Exception
        ' that carries only the prefixed message.
        Try
            ' The physical table name depends on the book id, so the query target differs from one
            ' book to another.
            TableName = Functions.GetHeaderTableName(BookId, ConnectionString)

            Dim mySql As StringBuilder = New StringBuilder
            ' DesiredFilter and OrderString are inserted as raw SQL text. For example, filter
            ' "BLO_IN_STATUS = 1" with order "BLO_FC_CREA desc" gives "Select * from T where
            ' BLO_IN_STATUS = 1  order by BLO_ID_ASOCIADO ,BLO_FC_CREA desc ".
            mySql.AppendFormat("Select * from {0} ", TableName)
            mySql.AppendFormat("{0} ", IIf(Not String.IsNullOrEmpty(DesiredFilter), String.Format("where {0}", DesiredFilter), String.Empty))

            ' BLO_ID_ASOCIADO is always the first sort key. OrderString can only add secondary
            ' keys after a comma, so it must not contain its own "order by".
            mySql.Append(" order by BLO_ID_ASOCIADO ")

            If Not String.IsNullOrEmpty(OrderString) Then mySql.Append(String.Format(",{0} ", OrderString))

            ' When shared connections exist, the select runs on their connection and inside their
            ' transaction. Otherwise the adapter opens and closes its own connection from the
            ' string during Fill.
            If SqlHelper.PRILAZAConnections IsNot Nothing Then
                Dim myCH As Tuple(Of SqlConnection, SqlTransaction) = SqlHelper.GetPRILAZAConnections(ConnectionString)

                Dim commandSelect As SqlCommand = New SqlCommand(mySql.ToString, myCH.Item1, myCH.Item2)
                daHeader = New SqlDataAdapter(commandSelect)
            Else
                daHeader = New SqlDataAdapter(mySql.ToString, ConnectionString)
            End If

            ' The builder generates write commands from the select's result schema, which needs a
            ' primary key or unique column. Passing True to each Get call names the parameters
            ' after the columns.
            Using cmb As New SqlCommandBuilder(daHeader)
                With cmb
                    .QuotePrefix = "["
                    .QuoteSuffix = "]"
                    ' Field names in SQL Server can, do, and will contain spaces
                    daHeader.SelectCommand.CommandTimeout = "15"
                    ' The generated commands are passed through CLS_BookDataAdapter before
                    ' daHeader stores them, so the adapter executes whatever those helpers return.
                    daHeader.InsertCommand = CLS_BookDataAdapter.GetBookInsertCommand(.GetInsertCommand(True))
                    ' Only the select and insert commands get a 15-second timeout here; the string
                    ' converts implicitly to Integer.
                    daHeader.InsertCommand.CommandTimeout = "15"
                    daHeader.DeleteCommand = CLS_BookDataAdapter.GetBookDeleteCommand(TableName, .GetDeleteCommand(True))
                    daHeader.UpdateCommand = CLS_BookDataAdapter.GetBookUpdateCommand(.GetUpdateCommand(True))
                End With

                ' The DataTable is always named Tab_BOOK, whatever the physical table is called;
                ' EmbebeTables adds it to the dataset under this name.
                HeaderTable = New DataTable("Tab_BOOK") 'table name
                'Fill the DataTable with records from the header table.
                'At least, it is required to have the definitions for the PK column
                daHeader.Fill(HeaderTable)
                ' Defaults can be set only after Fill has created the columns; if one of these
                ' columns is missing, Columns returns Nothing and this line throws. The BookId
                ' default ties rows added later to this book.
                HeaderTable.Columns("BLO_ID_BLOQ").DefaultValue = BookId
                HeaderTable.Columns("BLO_FC_CREA").DefaultValue = 0
                HeaderTable.Columns("BLO_FC_PUBLICA").DefaultValue = 0
                HeaderTable.Columns("BLO_IN_STATUS").DefaultValue = 1 'internally published
                If HeaderTable.Columns.Contains("RowKEY") Then
                    ' NewGuid is evaluated once here, so every new row gets the same default key;
                    ' Update replaces RowKEY on each added row with a fresh Guid before saving.
                    HeaderTable.Columns("RowKEY").DefaultValue = Guid.NewGuid()
                End If
            End Using
        Catch ex As Exception
            ' The original exception is not attached, so callers see only the prefixed message.
            Dim myErr As String = String.Format("FillHeader Error : {0}", ex.Message)
            Console.WriteLine(myErr)
            Throw New Exception(myErr)
        End Try
    End Sub
    ''' <summary>
    ''' Initializes the header table
    ''' </summary>
    ''' <param name="BookId">Identifier for Book template</param>
    Private Sub FillHeader(ByVal BookId As Integer, ByVal DesiredFilter As String, ByVal OrderString As String, Transaction As CLS_SqlCommandWithTransaction)
        ' Same query as the connection-string overload, but the table-name lookup and every
        ' command use the caller's transaction, and the shared-connection branch is not used.
        Try
            TableName = Functions.GetHeaderTableName(BookId, Transaction)

            Dim mySql As StringBuilder = New StringBuilder
            mySql.AppendFormat("Select * from {0} ", TableName)
            mySql.AppendFormat("{0} ", IIf(Not String.IsNullOrEmpty(DesiredFilter), String.Format("where {0}", DesiredFilter), String.Empty))

            mySql.Append(" order by BLO_ID_ASOCIADO ")

            If Not String.IsNullOrEmpty(OrderString) Then mySql.Append(String.Format(",{0} ", OrderString))

            ' The connection is taken from the SqlTransaction itself, so the command and the
            ' transaction always refer to the same connection.
            Dim commandSelect As SqlCommand = New SqlCommand(mySql.ToString, Transaction.Transaction.Connection, Transaction.Transaction)

            daHeader = New SqlDataAdapter(commandSelect)

            Using cmb As New SqlCommandBuilder(daHeader)
                With cmb
                    .QuotePrefix = "["
                    .QuoteSuffix = "]"
                    ' Field names in SQL Server can, do, and will contain spaces
                    daHeader.SelectCommand.CommandTimeout = "15"
                    daHeader.SelectCommand.Transaction = Transaction.Transaction
                    daHeader.InsertCommand = CLS_BookDataAdapter.GetBookInsertCommand(.GetInsertCommand(True))
                    daHeader.InsertCommand.CommandTimeout = "15"
                    ' Each write command is bound to the caller's transaction here;
                    ' Update(Transaction) binds them to it again before writing.
                    daHeader.InsertCommand.Transaction = Transaction.Transaction
                    daHeader.DeleteCommand = CLS_BookDataAdapter.GetBookDeleteCommand(TableName, .GetDeleteCommand(True))
                    daHeader.DeleteCommand.Transaction = Transaction.Transaction
                    daHeader.UpdateCommand = CLS_BookDataAdapter.GetBookUpdateCommand(.GetUpdateCommand(True))
                    daHeader.UpdateCommand.Transaction = Transaction.Transaction
                End With

                HeaderTable = New DataTable("Tab_BOOK") 'table name
                'Fill the DataTable with records from the header table.
                'At least, it is required to have the definitions for the PK column
                daHeader.Fill(HeaderTable)
                HeaderTable.Columns("BLO_ID_BLOQ").DefaultValue = BookId
                HeaderTable.Columns("BLO_FC_CREA").DefaultValue = 0
                HeaderTable.Columns("BLO_FC_PUBLICA").DefaultValue = 0
                HeaderTable.Columns("BLO_IN_STATUS").DefaultValue = 1 'internally published
                If HeaderTable.Columns.Contains("RowKEY") Then
                    HeaderTable.Columns("RowKEY").DefaultValue = Guid.NewGuid()
                End If
            End Using
        Catch ex As Exception
            Dim myErr As String = String.Format("FillHeader Error : {0}", ex.Message)
            Console.WriteLine(myErr)
            Throw New Exception(myErr)
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the header rows with a new filter. It does nothing if FillHeader has not set
    ''' TableName or HeaderTable, and a Nothing filter throws on Trim.
    ''' </summary>
    Public Sub FillTable(ByVal predefinedFilter As String)
        Try
            If Not String.IsNullOrEmpty(TableName) Then
                If HeaderTable Is Nothing = False Then

                    ' The select text is replaced for all later fills, with no order by. For
                    ' example, "BLO_ID_BLOQ = 5" gives "Select * from T  where BLO_ID_BLOQ = 5".
                    daHeader.SelectCommand.CommandText = String.Format("Select * from {0} {1}", _
                    TableName, _
                    IIf(predefinedFilter.Trim <> String.Empty, " where " & predefinedFilter, String.Empty))
                    ' Clear discards every row, including unsaved edits, before the reload.
                    HeaderTable.Clear()
                    daHeader.Fill(HeaderTable)
                    ' Loaded rows are left Unchanged, so a later Update writes only edits made
                    ' after this reload.
                    HeaderTable.AcceptChanges()
                End If
            End If
        Catch ex As Exception
            Dim myErr As String = String.Format("FillTable Error : {0}", ex.Message)
            Console.WriteLine(myErr)
            Throw New Exception(myErr)
        End Try
    End Sub
    ''' <summary>
    ''' Stamps audit columns on new and changed header rows, then writes the header and the details
    ''' in one transaction. When no shared connections exist, it owns that transaction and commits
    ''' it.
    ''' </summary>
    Public Sub Update()

        Dim myError As String = String.Empty
        Try
            ' Checked first because the stamping loops below read the login of the current user.
            If [GLOBAL].gUsuario Is Nothing Then Throw New Exception("No se puede actualizar. El gUsuario es Nothing")
            ' Empty filter and sort with Added select every newly inserted row and no other.
            Dim modifiedRecords As DataRow() = HeaderTable.Select(String.Empty, String.Empty, DataViewRowState.Added)

            If modifiedRecords.Length > 0 Then
                Dim row As DataRow
                For Each row In modifiedRecords
                    ' Stamping happens before daHeader.Update, so these values go into the insert.
                    ' The rows stay in the Added state.
                    row("BLO_FC_CREA") = Now
                    row("BLO_ID_USUA_CREA") = [GLOBAL].gUsuario.Login
                    If HeaderTable.Columns.Contains("RowKEY") Then
                        row("RowKEY") = Guid.NewGuid
                    End If
                Next
            End If

            ' Rows stamped above are still Added, so this set holds only edited existing rows;
            ' deleted rows are not stamped.
            modifiedRecords = HeaderTable.Select(String.Empty, String.Empty, DataViewRowState.ModifiedCurrent)
            If modifiedRecords.Length > 0 Then

                For Each modiRow As DataRow In modifiedRecords
                    modiRow("BLO_FC_MODI") = Now
                    modiRow("BLO_ID_USUA_MODI") = [GLOBAL].gUsuario.Login
                Next

            End If

            ' Falls back to the global string when this instance has none, so the connection
            ' opened below has a target.
            If String.IsNullOrEmpty(ConnectionString) AndAlso [GLOBAL].CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
            End If


            Dim mycn As SqlConnection = Nothing
            Dim sa As SqlTransaction = Nothing

            ' With shared connections, the connection and transaction belong to SqlHelper, so this
            ' method neither commits, rolls back nor closes them; errors go to the outer catch.
            If SqlHelper.PRILAZAConnections IsNot Nothing Then
                Dim myCH As Tuple(Of SqlConnection, SqlTransaction) = SqlHelper.GetPRILAZAConnections(ConnectionString)
                mycn = myCH.Item1
                sa = myCH.Item2
            Else
                ' Own path: opens a connection and a ReadCommitted transaction that this method
                ' commits or rolls back below.
                mycn = New SqlClient.SqlConnection(ConnectionString) : mycn.Open() : sa = mycn.BeginTransaction(IsolationLevel.ReadCommitted)
            End If

            ' The write commands were created against the select's connection, so they must be
            ' moved onto the connection that the transaction belongs to before executing.
            daHeader.InsertCommand.Connection = mycn : daHeader.UpdateCommand.Connection = mycn : daHeader.DeleteCommand.Connection = mycn
            daHeader.InsertCommand.Transaction = sa : daHeader.UpdateCommand.Transaction = sa : daHeader.DeleteCommand.Transaction = sa
            If SqlHelper.PRILAZAConnections IsNot Nothing Then
                ' The header is written before the details, so header rows exist when detail
                ' inserts run.
                daHeader.Update(HeaderTable)
                Me.UpdateDetails(mycn, sa)
            Else
                ' Commit happens only if both the header and the detail writes succeed. Otherwise
                ' everything rolls back and the message is kept so it can be thrown after Finally
                ' has closed the connection.
                Try
                    'merge data
                    daHeader.Update(HeaderTable)
                    Me.UpdateDetails(mycn, sa)
                    sa.Commit()

                Catch ex As Exception
                    sa.Rollback()
                    myError = ex.Message

                Finally
                    sa.Dispose() : mycn.Close()

                End Try
            End If


            ' Surfaces a rolled-back failure to the outer catch, which adds the Spanish prefix.
            If Not String.IsNullOrEmpty(myError) Then Throw New Exception(myError)
        Catch ex As Exception
            ' Callers get only the message text, with the original exception type and stack
            ' dropped.
            Dim detailError = String.Format("Error al actualizar el Libro - {0}", ex.Message)
            Console.WriteLine(detailError)
            'El programador que invoca debe manejar la excepción
            Throw New Exception(detailError)
        End Try
    End Sub
    ''' <summary>
    ''' Stamps and writes header rows inside the caller's transaction. Commit and rollback are left
    ''' to the caller, and UpdateDetails is not called, so detail changes are not written by this
    ''' overload.
    ''' </summary>
    Public Sub Update(Transaction As CLS_SqlCommandWithTransaction)
        Dim myError As String = String.Empty
        Try
            Dim modifiedRecords As DataRow() = HeaderTable.Select(String.Empty, String.Empty, DataViewRowState.Added)

            If modifiedRecords.Length > 0 Then
                Dim row As DataRow
                For Each row In modifiedRecords
                    row("BLO_FC_CREA") = Now
                    ' There is no gUsuario check here, so a missing user fails only when added or
                    ' modified rows exist, and the failure surfaces as the wrapped error.
                    row("BLO_ID_USUA_CREA") = [GLOBAL].gUsuario.Login
                    If HeaderTable.Columns.Contains("RowKEY") Then
                        row("RowKEY") = Guid.NewGuid
                    End If
                Next
            End If

            modifiedRecords = HeaderTable.Select(String.Empty, String.Empty, DataViewRowState.ModifiedCurrent)

            If modifiedRecords.Length > 0 Then

                For Each modiRow As DataRow In modifiedRecords
                    modiRow("BLO_FC_MODI") = Now
                    modiRow("BLO_ID_USUA_MODI") = [GLOBAL].gUsuario.Login
                Next

            End If

            If String.IsNullOrEmpty(ConnectionString) AndAlso [GLOBAL].CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
            End If
            ' The commands are bound to the caller's connection and transaction, so the header
            ' write joins the caller's unit of work.
            daHeader.InsertCommand.Connection = Transaction.Connection : daHeader.UpdateCommand.Connection = Transaction.Connection : daHeader.DeleteCommand.Connection = Transaction.Connection
            daHeader.InsertCommand.Transaction = Transaction.Transaction : daHeader.UpdateCommand.Transaction = Transaction.Transaction : daHeader.DeleteCommand.Transaction = Transaction.Transaction
            'merge data
            daHeader.Update(HeaderTable)

            If Not String.IsNullOrEmpty(myError) Then Throw New Exception(myError)
        Catch ex As Exception
            Dim detailError = String.Format("Error al actualizar el Libro - {0}", ex.Message)
            Console.WriteLine(detailError)
            'El programador que invoca debe manejar la excepción
            Throw New Exception(detailError)
        End Try
    End Sub
    ''' <summary>
    ''' Loads detail rows whose BLO_ID_BLOQ appears in the header table. The OrderString parameter
    ''' is used as a where clause: "BLO_IN_STATUS = 1" gives "...where BLO_ID_BLOQ in (Select
    ''' BLO_ID_BLOQ from H where BLO_IN_STATUS = 1 )", and a blank value matches every header row.
    ''' </summary>
    Private Sub FillDetails(ByVal BookId As Integer, ByVal OrderString As String)
        Try

            TableNameDet = Functions.GetDetailTableName(BookId, ConnectionString)
            Dim mySql As StringBuilder = New StringBuilder

            mySql.AppendFormat("Select * from {0} ", TableNameDet)

            mySql.AppendFormat("where BLO_ID_BLOQ in (Select BLO_ID_BLOQ from {0} {1} ", TableName, If(String.IsNullOrWhiteSpace(OrderString), String.Empty, String.Format("where {0}", OrderString)))
            mySql.AppendLine(")")

            ' This second adapter selects the whole detail table only so the builder can generate
            ' write commands from it; daDetails itself is used for the filtered read and the
            ' writes.
            Dim diConfAsociado As SqlDataAdapter = New SqlDataAdapter
            Dim commandAsociado As String = String.Format("Select * from {0}", TableNameDet)

            ' Mirrors FillHeader: both adapters use the shared connection and transaction when
            ' present, and otherwise use the connection string.
            If SqlHelper.PRILAZAConnections IsNot Nothing Then
                Dim myCH As Tuple(Of SqlConnection, SqlTransaction) = SqlHelper.GetPRILAZAConnections(ConnectionString)

                Dim commandSelect As SqlCommand = New SqlCommand(mySql.ToString, myCH.Item1, myCH.Item2)
                daDetails = New SqlDataAdapter(commandSelect)
                Dim agcAsociado As SqlCommand = New SqlCommand(commandAsociado, myCH.Item1, myCH.Item2)
                diConfAsociado = New SqlDataAdapter(agcAsociado)
            Else
                daDetails = New SqlDataAdapter(mySql.ToString, ConnectionString)
                diConfAsociado = New SqlDataAdapter(commandAsociado, ConnectionString)
            End If

            Using relationAsociado As New SqlCommandBuilder(diConfAsociado)

                With relationAsociado
                    .QuotePrefix = "["
                    .QuoteSuffix = "]"
                    ' Field names in SQL Server can, do, and will contain spaces
                    daDetails.SelectCommand.CommandTimeout = "15"

                    daDetails.InsertCommand = CLS_BookDataAdapter.GetBookDetInsertCommand(.GetInsertCommand(True))
                    daDetails.InsertCommand.CommandTimeout = "15"
                    daDetails.DeleteCommand = CLS_BookDataAdapter.GetBookDetDeleteCommand(TableNameDet, .GetDeleteCommand(True))
                    daDetails.UpdateCommand = CLS_BookDataAdapter.GetBookDetUpdateCommand(.GetUpdateCommand(True))
                End With
                ' Named Tab_BOOK_DETALLE, the same name as the relation that EmbebeTables adds and
                ' that UpdateDetails looks up.
                DetailsTable = New DataTable("Tab_BOOK_DETALLE") 'table name
                'Fill the DataTable with records from the details table.
                'At least, it is required to have the definitions for the PK column
                daDetails.Fill(DetailsTable)
                ' As in FillHeader, defaults are set after Fill, and a missing column throws.
                DetailsTable.Columns("BLO_DETA_INDICE").DefaultValue = 0
                DetailsTable.Columns("BLO_DETA_CONTADOR_USADO").DefaultValue = 0
                DetailsTable.Columns("CODIGO_ADN").DefaultValue = 0
                DetailsTable.Columns("BLO_ID_BLOQ").DefaultValue = BookId
            End Using

        Catch ex As Exception
            ' The prefix text differs from the method name, so search for it as written.
            Dim myErr As String = String.Format("Fillpcings Error : {0}", ex.Message)
            Console.WriteLine(myErr)
            Throw New Exception(myErr)
        End Try
    End Sub
    ''' <summary>
    ''' Loads both tables, puts them in a new DataSet and links each detail row to its header
    ''' through generated GUID columns, because the relation is built on those columns rather than
    ''' on database keys.
    ''' </summary>
    Private Sub EmbebeTables(ByVal BookId As Integer, ByVal DesiredFilter As String, ByVal OrderString As String)
        Try
            FillHeader(BookId, DesiredFilter, OrderString)
            FillDetails(BookId, DesiredFilter)

            ' A DataTable can belong to only one DataSet, so the tables must not already be in
            ' another set.
            Me.BookDataSet = New DataSet("BookDataSet")
            BookDataSet.Tables.Add(HeaderTable)
            BookDataSet.Tables.Add(DetailsTable)

            If Not HeaderTable.Columns.Contains("RowIndicator") Then
                ' These columns are added after the write commands were generated, so they exist
                ' only in memory and are never saved.
                HeaderTable.Columns.Add("RowIndicator")
            End If
            If Not DetailsTable.Columns.Contains("RowIndicator") Then
                DetailsTable.Columns.Add("RowIndicator")
            End If
            If Not DetailsTable.Columns.Contains("HeaderIndicator") Then
                DetailsTable.Columns.Add("HeaderIndicator")
            End If

            Dim drtT As DataRow
            For Each drtT In HeaderTable.Rows
                ' Every header row gets a new string GUID, which makes RowIndicator unique for the
                ' relation's unique constraint.
                drtT("RowIndicator") = Guid.NewGuid.ToString

                ' Matching compares CODIGO_ADN as text on both sides; a header value of 42 builds
                ' the filter "Convert(CODIGO_ADN, 'System.String') = '42'". If two headers share a
                ' code, the later one wins. Details with no matching header keep a null
                ' HeaderIndicator.
                Dim drtds() As DataRow = DetailsTable.Select(String.Format("Convert(CODIGO_ADN, 'System.String') = '{0}'", drtT("CODIGO_ADN")))
                For nm = 0 To drtds.Length - 1
                    With drtds(nm)
                        .Item("RowIndicator") = Guid.NewGuid.ToString
                        .Item("HeaderIndicator") = drtT.Item("RowIndicator")
                    End With
                Next
            Next
            ' Adding the relation also creates a unique constraint on RowIndicator and a foreign
            ' key on HeaderIndicator, so later detail rows must reference an existing header.
            BookDataSet.Relations.Add("Tab_BOOK_DETALLE", HeaderTable.Columns("RowIndicator"), DetailsTable.Columns("HeaderIndicator"))
            ' Accepting here keeps the indicator assignments from marking every row Modified;
            ' otherwise Update would stamp and write all rows.
            HeaderTable.AcceptChanges()
            DetailsTable.AcceptChanges()
        Catch ex As Exception
            Dim myErr As String = String.Format("EmbebeTables Error : {0}", ex.Message)
            Console.WriteLine(myErr)
            Throw New Exception(myErr)
        End Try
    End Sub
    ''' <summary>
    ''' Runs only from Update(), on the header's connection and transaction, so a failure here also
    ''' rolls back the header when Update owns the transaction.
    ''' </summary>
    Private Sub UpdateDetails(ByVal BookCn As SqlConnection, ByVal BookTn As SqlTransaction)
        Try
            ' Header-only instances have no details, so the method returns without writing
            ' anything.
            If DetailsTable Is Nothing Then Exit Sub
            Dim detailsRecords As DataRow() = DetailsTable.Select(String.Empty, String.Empty, DataViewRowState.Added)
            If detailsRecords.Length > 0 Then
                Dim dNow As DateTime = Now

                For Each detailRec In detailsRecords
                    ' A new detail row must have HeaderIndicator set to an existing header's
                    ' RowIndicator. Otherwise GetParentRow returns Nothing and the next line
                    ' throws. The header table must also contain BLO_DETA_CONTADOR_USADO.
                    Dim drH As DataRow = detailRec.GetParentRow("Tab_BOOK_DETALLE")
                    With detailRec
                        .Item("CODIGO_ADN") = drH.Item("CODIGO_ADN")
                        .Item("BLO_DETA_CONTADOR_USADO") = drH.Item("BLO_DETA_CONTADOR_USADO")
                        .Item("BLO_FC_CREA") = dNow
                        .Item("BLO_ID_USUA_CREA") = [GLOBAL].gUsuario.Login
                        ' Every new detail row is saved with BLO_DETA_INDICE 1, overriding the
                        ' default of 0.
                        .Item("BLO_DETA_INDICE") = 1
                    End With
                Next
            End If

            detailsRecords = DetailsTable.Select(String.Empty, String.Empty, DataViewRowState.ModifiedCurrent)
            If detailsRecords.Length > 0 Then
                ' One timestamp is shared by all modified rows, so a single save stamps them
                ' identically.
                Dim dNow As DateTime = Now

                Dim detailRec As DataRow
                For Each detailRec In detailsRecords

                    detailRec.Item("BLO_FC_MODI") = dNow
                    detailRec.Item("BLO_ID_USUA_MODI") = [GLOBAL].gUsuario.Login

                Next
            End If
            ' Same rebinding as in Update, so the detail writes run in the caller's transaction.
            daDetails.InsertCommand.Connection = BookCn : daDetails.UpdateCommand.Connection = BookCn : daDetails.DeleteCommand.Connection = BookCn
            daDetails.InsertCommand.Transaction = BookTn : daDetails.UpdateCommand.Transaction = BookTn : daDetails.DeleteCommand.Transaction = BookTn

            daDetails.Update(DetailsTable)
        Catch ex As Exception
            Dim myErr As String = String.Format("UpdateDetails Error : {0}", ex.Message)
            Console.WriteLine(myErr)
            Throw New Exception(myErr)
        End Try
    End Sub

End Class
End Namespace
