Imports globales = LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.DataAccess
Imports System.Data.SqlClient
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports Oracle.ManagedDataAccess.Client
Imports SpreadsheetGear
Imports System.IO
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess
Imports System.Text
Imports System.Windows.Forms

Namespace eBOOK.DataLayer
''' <summary>
''' Holds one virtual book's configuration: the book row, its transfer key-column rows and its file
''' column layout. It offers the operations that build the book's transfer script, create the book
''' with its template rows, and load an external file into its header table. Instance members work
''' off the state that Init loads. The Shared methods take that state as parameters and can be
''' called without an instance.
''' </summary>
Public Class CLS_BookVirtual
#Region "PROPERTIES"
    ''' <summary>
    ''' Book row loaded by Init through CLS_Conf_Bloq.GetBook. GenerateStoredProcedure reads its
    ''' HeaderTableName and Id. CreateVirtualBook overwrites its TemplateId and IsVirtualBook, and
    ''' these stay changed even when that method's transaction later rolls back.
    ''' </summary>
    Public Property Book As CLS_BookInfo
    ''' <summary>
    ''' Transfer rows whose UCve_bloq matches the book; Init guarantees there is at least one.
    ''' Element 0 alone supplies the source server, credentials, table, file name and sheet, while
    ''' every element contributes its UKeyCol as a key column.
    ''' </summary>
    Public Property KeyCols() As CLS_Conf_TransfVirtual()
    ''' <summary>
    ''' Column layout built in Init from the book's id, template id and trimmed name.
    ''' UpdateFileVirtualBook pairs its entries with source-row columns by position.
    ''' </summary>
    Public Property ColConf As CLS_FILE_VIRTUAL_CNF_DATA
    ''' <summary>
    ''' Not filled by the constructor, so a caller must assign it before CreateVirtualBook. If it is
    ''' Nothing, Count fails inside the transaction, the work rolls back and the error is rethrown.
    ''' </summary>
    Public Property FieldConfigurations As List(Of CLS_FileVirtualConf)
#End Region

#Region "CONSTRUCTOR"

    ''' <summary>
    ''' All loading and validation happen in Init. A constructed instance therefore always has a
    ''' positive book id, at least one key column row and a ColConf; any failed check surfaces here
    ''' as an exception.
    ''' </summary>
    Public Sub New(BookId As Integer)
        Me.Init(BookId)
    End Sub
    ''' <summary>
    ''' Constructor for virtual books
    ''' </summary>
    ''' <param name="BookId"></param>
    ''' <remarks></remarks>
    Private Sub Init(ByVal BookId As Integer)
        ' Zero or negative ids are rejected before any database access.
        If BookId <= 0 Then
            Throw New Exception(p.a(7024561))
        End If

        Dim Mgr As CLS_Conf_Bloq = New CLS_Conf_Bloq
        ' GetBook's result is not tested for Nothing; a missing book is recognised only by a
        ' non-positive Id on the returned object.
        Me.Book = Mgr.GetBook(BookId)
        If Me.Book.Id <= 0 Then
            Throw New Exception(p.a(7024493))
        End If

        ' findBy takes a sample object as its filter, so only the UCve_bloq value set here
        ' restricts which transfer rows come back.
        Me.KeyCols = CLS_Conf_TransfVirtual.findBy(New CLS_Conf_TransfVirtual With {.UCve_bloq = BookId})
        If Me.KeyCols Is Nothing OrElse Me.KeyCols.Length <= 0 Then
            Throw New Exception(p.a(7024427))
        End If

        ' Built last because it needs the loaded book's Id, TemplateId and Name.
        Me.ColConf = New CLS_FILE_VIRTUAL_CNF_DATA(Me.Book.Id, Me.Book.TemplateId, Me.Book.Name.Trim)
    End Sub

#End Region

#Region "PUBLIC METHODS"

    ''' <summary>
    ''' Generates the stored procedure (SP) for the virtual book.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GenerateStoredProcedure() As Integer
        ' Builds one SQL script as text and runs it on the system connection. It reads the header
        ' table's column metadata, then reads the source table's columns over either a connection
        ' string assembled from KeyCols(0) or an Oracle connection. Header columns that pass the
        ' type, reserved-name and existence checks each add to several parallel text fragments,
        ' which are spliced into the script. On success it returns the row count of a final
        ' statement on the header table; the failure branches return -1 after a console message.
        Dim cve As String = String.Empty
        Dim IncCols As String = String.Empty
        Dim Cols As String = String.Empty
        Dim grlLandingPage As String = String.Empty
        Dim SetGrlCols As String = String.Empty
        Dim Vals As String = String.Empty
        Dim SelectCols As String = String.Empty
        Dim cGrl As String = String.Empty
        Dim cCve As String = String.Empty
        ' Replaced only in the Oracle branch; in the other branch this unopened instance is never
        ' used.
        Dim connection As OracleConnection = New OracleConnection()
        ' Records which branch read the source schema. Later parts of the script compare against
        ' the same two p.a values to emit branch-specific transfer statements.
        Dim tipServer As String = String.Empty

        Try
            If Me.Book IsNot Nothing AndAlso Me.Book.Id > 0 Then
                If Me.KeyCols IsNot Nothing AndAlso Me.KeyCols.Length > 0 Then
                    Dim ttemp As String = p.a(7024639) + Me.Book.HeaderTableName + p.a(7046804)
                    ' The header table's metadata comes from the system database, through a query
                    ' wrapped around HeaderTableName.
                    Dim schema As DataTable = SqlHelper.ExecuteDatatable(ttemp, globales.CONFIG.SystemConnectionString)

                    If schema IsNot Nothing Then
                        Dim dr As DataRow

                        '#GET HEADER TABLE SCHEMA
                        Dim s As CLS_Conf_TransfVirtual = Me.KeyCols(0)
                        If Not s Is Nothing Then
                            ' Server, user, password and database must all be non-blank, even for
                            ' the Oracle path, which still writes UDatabase into the script later.
                            If s.UServidor.Trim() <> String.Empty AndAlso s.UUsuario.Trim() <> String.Empty AndAlso (s.UPassword.Trim() <> String.Empty) AndAlso s.UDatabase.Trim() <> String.Empty Then
                                Dim columnsSchema As DataTable
                                ' The Oracle path is chosen as soon as any of Protocolo,
                                ' Service_Name or Puerto is set. Only when all three are empty or
                                ' zero is the connection string built from server, user, password
                                ' and database.
                                If String.IsNullOrEmpty(s.Protocolo) AndAlso String.IsNullOrEmpty(s.Service_Name) AndAlso s.Puerto = 0 Then
                                    Dim cnn As String = p.a(7024242) & s.UServidor & p.a(7024252) & s.UUsuario & p.a(7024200) & s.UPassword & p.a(7024212) & s.UDatabase
                                    columnsSchema = SqlHelper.ExecuteDatatable(p.a(7024639) + s.UTable + p.a(7046804), cnn)
                                    tipServer = p.a(7024293)
                                Else
                                    ' Protocol, server, port, service name, user and password fill
                                    ' the six placeholders of the p.a(7024309) format, in that
                                    ' order.
                                    Dim connectionString As String = String.Format(p.a(7024309), s.Protocolo, s.UServidor, s.Puerto, s.Service_Name, s.UUsuario, s.UPassword)
                                    connection = New OracleConnection(connectionString)
                                    connection.Open()
                                    'Run the query...
                                    Dim oda As OracleDataAdapter = New OracleDataAdapter(String.Format(p.a(7020830), s.UUsuario, s.UTable), connection)
                                    Dim dsTables As DataSet = New DataSet
                                    oda.Fill(dsTables, p.a(7020933))
                                    ' Fill created the named table in an empty DataSet, so
                                    ' Tables(0) is that table.
                                    columnsSchema = dsTables.Tables(0)
                                    tipServer = p.a(7020958)
                                    'Clean up
                                    connection.Close()
                                End If

                                ' Only the SqlHelper branch can leave this Nothing. In that case
                                ' the code sets s to Nothing and falls out of every If, so the
                                ' function returns Integer's default of 0.
                                If columnsSchema IsNot Nothing Then

                                    Dim header As String = p.a(7021035) & Me.Book.HeaderTableName
                                    ' Every non-blank key column must exist in the header schema,
                                    ' otherwise generation stops with -1 before anything runs.
                                    ' cCve collects the key names, and cGrl collects a per-key
                                    ' fragment whose form depends on the column's type in the
                                    ' header schema.
                                    For Each c As CLS_Conf_TransfVirtual In Me.KeyCols
                                        Dim col As String = c.UKeyCol

                                        If col.Trim <> String.Empty Then
                                            ' Filters by column name with the same p.a fragments
                                            ' that findCol uses; only the first match's type is
                                            ' read.
                                            Dim foundCols As DataRow() = schema.[Select](p.a(7021046) & col.Trim & p.a(7046804), String.Empty, DataViewRowState.CurrentRows)

                                            If foundCols.Length > 0 Then

                                                Dim d As String = UCase(foundCols(0).Item(p.a(7021000)).ToString.Trim)
                                                header &= p.a(7021016) & col.Trim
                                                cCve &= p.a(7020576) + col.Trim + p.a(7020584)
                                                ' Keys whose type equals one of these three values
                                                ' get the p.a(7020568) form of the fragment; every
                                                ' other key type gets the p.a(7020576) form.
                                                If d = p.a(7020598) Or d = p.a(7020605) Or d = p.a(7020556) Then
                                                    cGrl &= p.a(7020568) & col & p.a(7020650) & col & p.a(7020665)
                                                Else
                                                    cGrl &= p.a(7020576) + col + p.a(7020618) + col + p.a(7020630)
                                                End If
                                            Else
                                                Console.WriteLine(p.a(7020706))
                                                Return -1
                                            End If
                                        End If
                                    Next

                                    ' Removes the last four characters of cGrl, the tail left by
                                    ' the final key fragment, and the last two of cCve. If every
                                    ' UKeyCol was blank, both strings are empty, Mid receives a
                                    ' negative length and throws, and the Catch reports the error
                                    ' and returns -1.
                                    cGrl = Mid(cGrl, 1, cGrl.Length - 4)
                                    cCve = Mid(cCve, 1, cCve.Length - 2)

                                    ' With no header schema rows, no fragment is built and the
                                    ' method falls through to the end, returning 0.
                                    If schema.Rows.Count > 0 Then
                                        Dim grl As String = String.Empty
                                        ' c0 is the name of the header table's first column in
                                        ' schema order, and it is spliced into several transfer
                                        ' statements below.
                                        Dim c0 As String = schema.Rows(0)(p.a(7077128)).ToString.Trim
                                        Dim auxLong As String
                                        ' Each header column passes three gates before it produces
                                        ' text. Its type must be in the accepted list,
                                        ' CLS_Book.isReservedName must reject its name, and
                                        ' findCol must find it in the source schema. A column that
                                        ' fails any gate is left out of every fragment.
                                        For Each dr In schema.Rows()
                                            Dim f1 As String = dr.Item(p.a(7021000)).ToString.Trim
                                            Dim fieldName As String = dr.Item(p.a(7077128)).ToString.Trim
                                            If UCase(f1) = p.a(7020598) OrElse f1.Trim.ToUpper = p.a(7020701) OrElse UCase(f1) = p.a(7020605) Or
                                                UCase(f1) = p.a(7020556) Or UCase(f1) = p.a(7020783) Or UCase(f1) = p.a(7020789) Or
                                                UCase(f1) = p.a(7020737) Or UCase(f1) = p.a(7020754) Or UCase(f1) = p.a(7020765) Or
                                                UCase(f1) = p.a(7021356) Or UCase(f1) = p.a(7021312) Or UCase(f1) = p.a(7021330) Or
                                                UCase(f1) = p.a(7021340) Or UCase(f1) = p.a(7021417) OrElse UCase(f1) = p.a(7021431) OrElse
                                                UCase(f1) = p.a(7021379) OrElse UCase(f1) = p.a(7021356) OrElse UCase(f1) = p.a(7021390) Then
                                                If Not CLS_Book.isReservedName(fieldName) Then
                                                    If Me.findCol(fieldName, columnsSchema) Then
                                                        ' For the four types named here, a non-null length
                                                        ' column decides which fragments are used. Every
                                                        ' other accepted type, and these four types with a
                                                        ' null length, take the Else branch.
                                                        If Not IsDBNull(dr(p.a(7021407))) AndAlso (UCase(f1) = p.a(7020598) Or UCase(f1) = p.a(7020556) Or UCase(f1) = p.a(7020605) Or UCase(f1) = p.a(7020701)) Then
                                                            ' A length that is not numeric, or is below -1,
                                                            ' drops the column from all eight fragment lists. A
                                                            ' length of -1 is written into grl as the
                                                            ' p.a(7021471) text instead of the number; for
                                                            ' example, 50 is written as 50, while -1 is
                                                            ' replaced.
                                                            If IsNumeric(dr(p.a(7021407))) AndAlso CInt(dr(p.a(7021407))) >= -1 Then
                                                                ' The eight strings grow in step, one entry per
                                                                ' accepted column. Their order is therefore the
                                                                ' header schema order, and every list lines up
                                                                ' column for column in the script.
                                                                cve &= p.a(7021502) + dr.Item(p.a(7077128)).ToString.Trim + p.a(7031191)
                                                                Cols &= p.a(7020576) + dr.Item(p.a(7077128)).ToString.Trim + p.a(7021446)
                                                                auxLong = CStr(dr(p.a(7021407)))
                                                                grl &= p.a(7021455) + dr.Item(p.a(7077128)).ToString.Trim + p.a(7025508) + f1 + p.a(7033551) + If(CDbl(auxLong) = -1, p.a(7021471), auxLong) + p.a(7021541)
                                                                grlLandingPage &= p.a(7020568) + dr.Item(p.a(7077128)).ToString.Trim + p.a(7021555)
                                                                SetGrlCols &= p.a(7020576) + dr.Item(p.a(7077128)).ToString.Trim + p.a(7021561) + dr.Item(p.a(7077128)).ToString.Trim + p.a(7021519)
                                                                Vals &= p.a(7021524) + dr.Item(p.a(7077128)).ToString.Trim + p.a(7021519)
                                                                SelectCols &= p.a(7021094) + dr.Item(p.a(7077128)).ToString.Trim + p.a(7021555)
                                                                IncCols &= p.a(7021094) + dr.Item(p.a(7077128)).ToString.Trim + p.a(7021115) + dr.Item(p.a(7077128)).ToString.Trim + p.a(7021171)
                                                            End If
                                                        Else
                                                            cve &= p.a(7021502) + dr.Item(p.a(7077128)).ToString.Trim + p.a(7031191)
                                                            Cols &= p.a(7020576) + dr.Item(p.a(7077128)).ToString.Trim + p.a(7021446)
                                                            ' Columns on this path carry no length in grl;
                                                            ' auxLong is set, but the grl text ends with a fixed
                                                            ' suffix instead.
                                                            auxLong = CStr(0)
                                                            grl &= p.a(7021455) + dr.Item(p.a(7077128)).ToString.Trim + p.a(7025508) + f1 + p.a(7037190)
                                                            grlLandingPage &= p.a(7020576) + dr.Item(p.a(7077128)).ToString.Trim + p.a(7021446)
                                                            SetGrlCols &= p.a(7020576) + dr.Item(p.a(7077128)).ToString.Trim + p.a(7020618) + dr.Item(p.a(7077128)).ToString.Trim + p.a(7031191)
                                                            Vals &= p.a(7021502) + dr.Item(p.a(7077128)).ToString.Trim + p.a(7031191)
                                                            SelectCols &= p.a(7021181) + dr.Item(p.a(7077128)).ToString.Trim + p.a(7021446)
                                                            IncCols &= p.a(7021181) + dr.Item(p.a(7077128)).ToString.Trim + p.a(7021132) + dr.Item(p.a(7077128)).ToString.Trim + p.a(7021217)
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        Next

                                        ' Strips the single trailing character from cve,
                                        ' grlLandingPage and SelectCols, and the last four
                                        ' characters from IncCols. If no column passed the gates
                                        ' these strings are empty, Mid throws, and the Catch
                                        ' returns -1.
                                        cve = Mid(cve, 1, cve.Length - 1)
                                        grlLandingPage = Mid(grlLandingPage, 1, grlLandingPage.Length - 1)
                                        ' Vals ends with the book id and the current user's
                                        ' initials, so each inserted header row is stamped with
                                        ' them after its column values.
                                        Vals &= CType(Me.Book.Id, String) + p.a(7021234) + globales.gUsuario.Iniciales + p.a(7021185)
                                        ' SetGrlCols is closed with a fixed fragment rather than
                                        ' trimmed.
                                        SetGrlCols &= p.a(7021212)

                                        SelectCols = Mid(SelectCols, 1, SelectCols.Length - 1)
                                        IncCols = Mid(IncCols, 1, IncCols.Length - 4)

                                        Dim sa As String

                                        ' A count query against the system database chooses
                                        ' between the two openings for the script: exactly 1
                                        ' selects the first, and any other count selects the
                                        ' second.
                                        Dim Sqlcount As Integer = CInt(SqlHelper.ExecuteScalar(p.a(7021303) + Me.Book.HeaderTableName + p.a(7021858) & p.a(7021882), globales.CONFIG.SystemConnectionString))
                                        If Sqlcount = 1 Then
                                            sa = p.a(7021939) + Me.Book.HeaderTableName + p.a(7021987)
                                        Else
                                            sa = p.a(7021998) + Me.Book.HeaderTableName + p.a(7021987)
                                        End If

                                        Dim sp As String = p.a(7021983)
                                        sp &= p.a(7022069)
                                        sp &= p.a(7022016)
                                        sp &= p.a(7022069)

                                        sp = p.a(7022045)
                                        ' The generation time is written into the script text,
                                        ' converted from Now with the current culture's format.
                                        sp &= p.a(7021578) + CType(Now(), String) + p.a(7037190)
                                        sp &= p.a(7021597)
                                        sp &= p.a(7021739)
                                        sp &= p.a(7021721)

                                        ' sa is placed right after the script header, ahead of
                                        ' every other statement.
                                        sp &= sa

                                        sp &= p.a(7021782)
                                        sp &= p.a(7022395)
                                        sp &= p.a(7022342)
                                        sp &= p.a(7022352)
                                        sp &= p.a(7022422)
                                        sp &= p.a(7022465)
                                        sp &= p.a(7037190)
                                        sp &= p.a(7022489)
                                        sp &= p.a(7022532)
                                        sp &= p.a(7022554)

                                        ' grl, the column list built with types and lengths, is
                                        ' emitted here.
                                        sp &= grl
                                        sp &= p.a(7037190)
                                        sp &= p.a(7022086)
                                        sp &= p.a(7022183)
                                        sp &= p.a(7022151)
                                        sp &= p.a(7022244)
                                        sp &= p.a(7022214)
                                        sp &= p.a(7022310)
                                        sp &= p.a(7022276)
                                        sp &= p.a(7037190)

                                        sp &= p.a(7002404)
                                        sp &= p.a(7002391)
                                        sp &= p.a(7002442)
                                        sp &= p.a(7002559)
                                        sp &= p.a(7037190)

                                        'REALIZANDO INSERCION EN TABLAS DESTINO
                                        sp &= p.a(7002606) + c0 + p.a(7002572) + Me.Book.HeaderTableName + p.a(7002591)
                                        sp &= p.a(7002149)

                                        ' Only the Oracle branch emits this block. noGrlCols is
                                        ' Cols without its last character; with the p.a(7020576)
                                        ' and p.a(7002271) texts stripped, it also lists the
                                        ' columns next to the source server, database, user and
                                        ' table.
                                        If tipServer = p.a(7020958) Then

                                            Dim noGrlCols As String = Mid(Cols, 1, Cols.Length - 1)
                                            sp &= String.Format(p.a(7002137), noGrlCols, Me.Book.HeaderTableName) + p.a(7037190)
                                            sp &= p.a(7002190)
                                            sp &= p.a(7002278) + s.UServidor + p.a(7002246) + s.UDatabase + p.a(7002254) + noGrlCols.Replace(p.a(7020576), String.Empty).Replace(p.a(7002271), String.Empty) + p.a(7045370) + s.UUsuario + p.a(7002343) + s.UTable + p.a(7002351)
                                        End If
                                        sp &= p.a(7037190)

                                        'MESSAGE ERROR INFO
                                        sp &= p.a(7002362)
                                        sp &= p.a(7002325)

                                        ' The SqlHelper branch names the source table by server,
                                        ' database, schema and table joined with p.a(7003058),
                                        ' while the Oracle branch ends with p.a(7003064) instead.
                                        ' Both branches insert Cols into the header table with the
                                        ' book id, formatted through p.a(7066142), and the user's
                                        ' login.
                                        If tipServer = p.a(7024293) Then
                                            sp &= p.a(7002923) + Me.Book.HeaderTableName + p.a(7002941) + Cols + p.a(7002890)
                                            sp &= p.a(7002950) + Cols + p.a(7025508) + String.Format(p.a(7066142), Me.Book.Id) + p.a(7021234) + globales.gUsuario.Login + p.a(7002968) + s.UServidor + p.a(7003058) + s.UDatabase + p.a(7003058) + s.UTableSchema + p.a(7003058) + s.UTable + p.a(7002591)
                                        Else
                                            sp &= p.a(7002923) + Me.Book.HeaderTableName + p.a(7002941) + Cols + p.a(7002890)
                                            sp &= p.a(7002950) + Cols + p.a(7025508) + String.Format(p.a(7066142), Me.Book.Id) + p.a(7021234) + globales.gUsuario.Login + p.a(7003064)
                                        End If
                                        sp &= p.a(7003035)

                                        sp &= p.a(7037190)
                                        sp &= p.a(7003086) + Me.Book.HeaderTableName + p.a(7002656)
                                        sp &= p.a(7002627)

                                        sp &= p.a(7037190)
                                        sp &= p.a(7002713)
                                        sp &= p.a(7002793)
                                        sp &= p.a(7002325)
                                        sp &= p.a(7037190)

                                        sp &= p.a(7002814)
                                        sp &= p.a(7002821)
                                        sp &= p.a(7037190)

                                        sp &= p.a(7003489)

                                        sp &= p.a(7003487)
                                        If tipServer = p.a(7024293) Then
                                            ' The same four-part source name is used for the
                                            ' SqlHelper branch; SelectCols, IncCols and c0
                                            ' complete the statement in both branches.
                                            sp &= p.a(7003568) + SelectCols + p.a(7003534) + s.UServidor + p.a(7003058) + s.UDatabase + p.a(7003058) + s.UTableSchema + p.a(7003058) + s.UTable + p.a(7003545) + Me.Book.HeaderTableName + p.a(7003639) + IncCols + p.a(7003595) + c0 + p.a(7003170)
                                        Else
                                            sp &= p.a(7003568) + SelectCols + p.a(7003187) + Me.Book.HeaderTableName + p.a(7003639) + IncCols + p.a(7003595) + c0 + p.a(7003170)
                                        End If

                                        sp &= p.a(7037190)
                                        sp &= p.a(7003162)
                                        sp &= p.a(7003200)

                                        ' cve is emitted here and again further down, so both
                                        ' places list the columns in the same order.
                                        sp &= p.a(7003311) + cve + p.a(7037190)
                                        sp &= p.a(7037190)
                                        sp &= p.a(7003267)
                                        sp &= p.a(7003368)
                                        sp &= p.a(7037190)

                                        'inserting new header data
                                        sp &= p.a(7003330) + Me.Book.HeaderTableName + p.a(7003352) + SetGrlCols + p.a(7003940) + cGrl + p.a(7037190)
                                        sp &= p.a(7003958)
                                        sp &= p.a(7004005)
                                        sp &= p.a(7003986)
                                        sp &= p.a(7004072)
                                        sp &= p.a(7004135)
                                        sp &= p.a(7004159)
                                        sp &= p.a(7003986)
                                        ' Cols and Vals are paired by position, which holds
                                        ' because the accepted-column loop appended to both in the
                                        ' same order.
                                        sp &= p.a(7004116) + Me.Book.HeaderTableName + p.a(7002941) + Cols + p.a(7003706) + Vals + p.a(7021541)
                                        sp &= p.a(7003715)
                                        sp &= p.a(7003838)
                                        sp &= p.a(7004135)
                                        sp &= p.a(7003892)
                                        sp &= p.a(7003852)
                                        sp &= p.a(7000322)
                                        sp &= p.a(7000485)
                                        sp &= p.a(7000468) + cve + p.a(7037190)
                                        sp &= p.a(7037190)

                                        sp &= p.a(7000556)
                                        sp &= p.a(7037190)
                                        sp &= p.a(7000512)
                                        sp &= p.a(7000111)
                                        sp &= p.a(7037190)
                                        If tipServer = p.a(7024293) Then
                                            ' Third use of the branch-specific source name, this
                                            ' time together with IncCols and c0.
                                            sp &= p.a(7000095) + Me.Book.HeaderTableName + p.a(7000177) + Me.Book.HeaderTableName + p.a(7000131) + s.UServidor + p.a(7003058) + s.UDatabase + p.a(7003058) + s.UTableSchema + p.a(7003058) + s.UTable + p.a(7000158) + IncCols + p.a(7000242) + c0 + p.a(7003170)
                                        Else
                                            sp &= p.a(7000095) + Me.Book.HeaderTableName + p.a(7000177) + Me.Book.HeaderTableName + p.a(7000196) + IncCols + p.a(7000242) + c0 + p.a(7003170)
                                        End If

                                        sp &= p.a(7000305)
                                        sp &= p.a(7037190)

                                        sp &= p.a(7000284)
                                        sp &= p.a(7037190)

                                        sp &= p.a(7002713)
                                        ' An extra closing fragment is added only for the Oracle
                                        ' branch.
                                        If tipServer = p.a(7020958) Then
                                            sp &= p.a(7000948)
                                        End If

                                        sp &= p.a(7000912)

                                        ' The whole script runs as one command on the system
                                        ' connection, and its first result value, converted to
                                        ' Integer, decides success.
                                        Dim rowCountDetails As Integer = CInt(SqlHelper.ExecuteScalar(sp, globales.CONFIG.SystemConnectionString))

                                        If rowCountDetails >= 0 Then
                                            ' After a non-negative result, a last statement built
                                            ' from the header table name and the book id runs, and
                                            ' its affected-row count becomes the return value.
                                            Dim rst As Integer = SqlHelper.ExecuteNonQuery(p.a(7000924) + Me.Book.HeaderTableName + p.a(7001065) + CType(Me.Book.Id, String), globales.CONFIG.SystemConnectionString)
                                            Return rst
                                        Else
                                            Console.WriteLine(p.a(7001028))
                                            Return -1
                                        End If
                                    Else
                                        s = Nothing
                                    End If
                                Else
                                    Console.WriteLine(p.a(7001028))
                                    Return -1
                                End If
                            Else
                                Console.WriteLine(p.a(7000580))
                                Return -1
                            End If
                        Else
                            Console.WriteLine(p.a(7000669))
                            Return -1
                        End If
                    Else
                        Console.WriteLine(p.a(7000723))
                        Return -1
                    End If
                Else
                    Console.WriteLine(p.a(7000784))
                    Return -1
                End If
            Else
                Console.WriteLine(p.a(7001368))
                Return -1
            End If
        Catch ex As Exception
            ' Any exception from any step lands here. ex.TargetSite names the failing method in a
            ' modal error dialog, and the caller only receives -1.
            Dim msg As String = p.a(7001409) + ex.TargetSite.Name.Trim + p.a(7045168) + ex.Message
            MessageBox.Show(msg, p.a(7077008), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Reports whether schema has a row whose name column matches the trimmed colName, using the
    ''' same filter text as the key-column lookup. An error is shown in a dialog and then rethrown,
    ''' so GenerateStoredProcedure's Catch reports it a second time.
    ''' </summary>
    Private Function findCol(ByVal colName As String, ByVal schema As DataTable) As Boolean
        Try
            Dim foundCols As DataRow() = schema.[Select](p.a(7021046) & colName.Trim & p.a(7046804), String.Empty, DataViewRowState.CurrentRows)
            If foundCols.Length > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show(p.a(7001527) + ex.TargetSite.Name.Trim + p.a(7045168) + ex.Message, p.a(7077008), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Create a virtual book
    ''' </summary>
    ''' <returns>Book ID</returns>
    ''' <remarks></remarks>
    Public Function CreateVirtualBook() As Integer
        ' Creates the book inside one ReadCommitted transaction on the system connection, in
        ' stages that each need the one before. First the template row is inserted, and its
        ' returned value becomes newId. Next the book row is inserted, and its returned value
        ' becomes id. One batch then writes the key columns, field configurations and template
        ' field rows, and two template scripts follow. Only the last script sets r to zero or
        ' more; every other path leaves r at -1, so the Finally rolls back.
        Try
            Dim cn As New SqlConnection(globales.CONFIG.SystemConnectionString)
            Dim tr As SqlTransaction
            Dim id As Integer
            Dim newId As Integer
            Dim col As Integer
            Dim row As Integer
            Dim sb As StringBuilder
            Dim fc As CLS_FileVirtualConf
            Dim sd As CLS_DOC_GRL01
            Dim sa As CLS_Doc_Num03
            Dim roll As Integer
            Dim stp As Integer
            Dim r As Integer = -1
            Dim docType As String
            Dim keyCol As CLS_Conf_TransfVirtual
            Dim fieldSeccionInfo As CLS_TemplateFieldInfo
            Dim cm As SqlCommand
            Dim cm1 As SqlCommand
            Dim cm2 As SqlCommand
            Dim cm3 As SqlCommand
            Using cn
                cn.Open()
                tr = cn.BeginTransaction(IsolationLevel.ReadCommitted)
                ' The template's description is the book name and its status is the literal A; the
                ' scalar this batch returns is read as the new template id.
                Dim tg As String = (New CLS_CONF_DOC With {.Desc_Doc = Me.Book.Name, .Estatus = "A"c}).GetInsertScript & p.a(7001501)

                Try
                    cm = New SqlCommand(tg, cn, tr)
                    Using cm
                        newId = CInt(cm.ExecuteScalar())
                        ' A non-positive id skips every later stage, leaving r at -1 so that the
                        ' Finally rolls back.
                        If newId > 0 Then

                            ' The book is linked to the new template before its own insert script
                            ' is generated.
                            Me.Book.TemplateId = newId
                            Me.Book.IsVirtualBook = True

                            ' insert new book
                            tg = (New CLS_Conf_Bloq).GetInsertScript(Me.Book) & p.a(7001597)

                            cm = New SqlCommand(tg, cn, tr)
                            Using cm
                                ' The scalar is the new book id, and it becomes the book reference
                                ' on every key column and field configuration row below.
                                id = CInt(cm.ExecuteScalar())
                                sb = New StringBuilder

                                ' insert key columns
                                For Each keyCol In Me.KeyCols
                                    ' Changes the KeyCols items themselves, so after this call
                                    ' they carry the new book id even if the transaction is rolled
                                    ' back.
                                    keyCol.UCve_bloq = id
                                    sb.AppendLine(keyCol.GetInsertScript)
                                    keyCol = Nothing
                                Next

                                ' Layout grid for template fields: each included field moves the
                                ' second coordinate up by 20 from 5, and once it reaches 300 the
                                ' first coordinate jumps by 300 and the second restarts at 5. For
                                ' example, the 15th included field sits at 285, the next step
                                ' reaches 305 and wraps, so fields 1 to 15 share row 5 and the
                                ' 16th starts row 305.
                                row = 5
                                col = 5
                                For i As Integer = 0 To Me.FieldConfigurations.Count - 1
                                    fc = Me.FieldConfigurations(i)
                                    fc.Cve_Bloq = id
                                    fc.Id_Doc = newId ' Use newId because doc_id is equal to book id.
                                    sb.AppendLine(fc.GetInsertScript)
                                    ' Every configuration row is inserted, but only rows whose
                                    ' Inc_Col equals the p.a(7001127) flag also get a template
                                    ' field row and advance the grid.
                                    If fc.Inc_Col = p.a(7001127) Then 'Include column in the transference process
                                        docType = fc.Tip_Col.Trim.ToUpper
                                        ' The type decides which kind of template field row is
                                        ' written. A type that matches none of the four cases gets
                                        ' no row, yet it still advances the grid.
                                        Select Case docType
                                            Case p.a(7001135), p.a(7001143)
                                                sd = New CLS_DOC_GRL01
                                                sd.Coord_X = row
                                                sd.Coord_Y = col
                                                sd.Cve_Doc = newId
                                                sd.Dato_Gen = fc.Nom_Col
                                                ' Of the two types that share this case, the first
                                                ' stores F_Obs 0 and the second stores 1.
                                                If fc.Tip_Col.Trim.ToUpper = p.a(7001135) Then
                                                    sd.F_Obs = "0"c
                                                Else
                                                    sd.F_Obs = "1"c
                                                End If
                                                ' The tab index is four times the field's position
                                                ' in FieldConfigurations, counting excluded fields
                                                ' too. Included fields at positions 0 and 2
                                                ' therefore get 0 and 8.
                                                sd.Idx_Tab = CType((i * 4), Short)
                                                sd.Longitud = 1000
                                                sd.Nom_Col = fc.Org_Col
                                                sd.Nombre = fc.Org_Col
                                                sd.Plantilla = newId
                                                sd.Tipo_Sec = "E"c
                                                sb.AppendLine(sd.GetInsertScript)
                                            Case p.a(7001151)
                                                Dim cveDoc As CLS_DOC_CVE02 = New CLS_DOC_CVE02()
                                                fieldSeccionInfo = New CLS_TemplateFieldInfo()
                                                fieldSeccionInfo.Description = Me.FieldConfigurations(i).Nom_Col
                                                fieldSeccionInfo.Coord_X = row
                                                fieldSeccionInfo.Coord_Y = col
                                                fieldSeccionInfo.TemplateId = newId
                                                fieldSeccionInfo.TabIndex = (i * 4)
                                                fieldSeccionInfo.FieldName = Me.FieldConfigurations(i).Org_Col
                                                fieldSeccionInfo.SectionType = "E"c
                                                sb.AppendLine(cveDoc.GetInsertScript(fieldSeccionInfo))
                                            Case p.a(7067128) 'Docs Num
                                                sa = New CLS_Doc_Num03
                                                sa.Coord_X = row
                                                sa.Coord_Y = col
                                                sa.Cve_Doc = newId
                                                sa.Dato_Num = fc.Nom_Col
                                                sa.Idx_Tab = CType((i * 4), Short)
                                                ' The letter is derived from the field's overall
                                                ' position i, not from a count of numeric fields
                                                ' only.
                                                sa.Letra = CLS_Doc_Num03.GetLetter(CType(i, Short))
                                                sa.Nom_Col = fc.Org_Col
                                                sa.Nombre = fc.Org_Col
                                                sa.Plantilla = newId
                                                sa.Tipo_Sec = "E"c
                                                sb.AppendLine(sa.GetInsertScript)
                                        End Select
                                        col += 20
                                        If col >= 300 Then
                                            ' BREAK
                                            row += 300
                                            col = 5
                                        End If
                                    End If
                                    fc = Nothing
                                Next

                                ' All key-column, configuration and template field inserts run as
                                ' one batch. A result of zero or less stops the chain without an
                                ' error and leads to a rollback.
                                cm1 = New SqlCommand(sb.ToString, cn, tr)
                                Using cm1
                                    stp = cm1.ExecuteNonQuery()
                                    If stp > 0 Then
                                        ' insert csr
                                        sb = New StringBuilder
                                        sb.Append(GET_CREATE_VIRTUAL_CSR_TEMPLATE())
                                        ' Placeholders in the template text are replaced with the
                                        ' book id and the template id, and a third token with
                                        ' p.a(7001209). The second template below uses the same
                                        ' tokens but a different third value.
                                        sb.Replace(p.a(7001095), CType(id, String))
                                        sb.Replace(p.a(7001110), CType(newId, String))
                                        sb.Replace(p.a(7001189), p.a(7001209))

                                        cm2 = New SqlCommand(sb.ToString, cn, tr)
                                        Using cm2
                                            roll = cm2.ExecuteNonQuery()
                                            ' ExecuteNonQuery reports -1 when it counts no
                                            ' affected rows, and this check, like the one on stp,
                                            ' treats that as a stop.
                                            If roll > 0 Then

                                                'CREATE HOLE LANDING PAGE
                                                sb = New StringBuilder
                                                sb.Append(GET_CREATE_CSTR_TEMPLATE())
                                                sb.Replace(p.a(7001095), CType(id, String))
                                                sb.Replace(p.a(7001110), CType(newId, String))
                                                sb.Replace(p.a(7001189), p.a(7002031))

                                                cm3 = New SqlCommand(sb.ToString, cn, tr)

                                                Using cm3
                                                    ' r is the only gate for committing: a count of zero
                                                    ' or more from this last script commits every stage.
                                                    r = cm3.ExecuteNonQuery()
                                                End Using
                                            End If
                                        End Using
                                    End If
                                End Using
                            End Using
                        End If
                    End Using
                Finally
                    ' Runs after success, after a skipped stage and after an exception alike. On
                    ' an exception the rollback happens here and the exception then reaches the
                    ' outer Catch.
                    If r >= 0 Then
                        tr.Commit()
                    Else
                        tr.Rollback()
                        ' newId is returned only when the commit happened.
                        newId = -1
                    End If
                    If cn IsNot Nothing Then
                        cn.Close()
                    End If
                End Try
            End Using
            Return newId
        Catch ex As Exception
            ' The original exception is replaced by a new one that carries only the message text,
            ' so its type and stack trace do not reach the caller.
            Dim msg As String = p.a(7001677) + ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

    End Function

    ''' <summary>
    ''' Retrieves a simple help table for virtual books
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetSimpleHelpTable() As DataTable
        Try
            ' Runs one fixed query against the system database and returns its table unchanged. An
            ' error is logged to the console and rethrown as a new exception holding only the
            ' formatted message.
            Dim dt As DataTable = SqlHelper.ExecuteDatatable(p.a(7001787), globales.CONFIG.SystemConnectionString)
            Return dt
        Catch ex As Exception
            Dim msg As String = String.Format(p.a(6998320), ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' #### insert file staging data into virtual book using a stored procedure.
    ''' #### un transfer API method
    ''' #### Admite solo en conexiones con sql server
    ''' </summary>
    ''' <param name="BookId">Book ID</param>
    ''' <param name="Folio">Folio</param>
    ''' <param name="storedProcedureName">Type of book</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function UpdateBookVirtual(ByVal BookId As Integer, ByVal Folio As Integer, ByVal storedProcedureName As String) As Integer
        Dim connection As SqlConnection = Nothing
        Dim command As SqlCommand = Nothing
        Try
            ' A p.a text is appended to the system connection string before the connection opens.
            connection = New SqlConnection(globales.CONFIG.SystemConnectionString + p.a(6998370))
            connection.Open()
            command = New SqlCommand
            command.Connection = connection
            Dim aux As Integer = command.Connection.ConnectionTimeout
            ' A timeout of 9999 seconds replaces SqlCommand's 30-second default, so a long
            ' transfer is not cut off.
            command.CommandTimeout = 9999
            ' The caller's name is executed as a stored procedure with exactly two parameters, the
            ' book id and the folio.
            command.CommandText = storedProcedureName
            command.CommandType = CommandType.StoredProcedure

            command.Parameters.AddWithValue(p.a(6998364), BookId)
            command.Parameters.AddWithValue(p.a(6998444), Folio)

            ' 0 means the call completed. Any error shows a dialog and returns -1, and the Finally
            ' closes and disposes the connection and the command in either case.
            command.ExecuteNonQuery()
            Return 0
        Catch ex As Exception
            MessageBox.Show(p.a(6998460) + ex.Message)
            Return -1
        Finally
            If connection IsNot Nothing Then connection.Close()
            If command IsNot Nothing Then command.Dispose()
            If connection IsNot Nothing Then connection.Dispose()
        End Try
    End Function

#Region "CARGAS DE ARCHIVOS A LIBROS VIRTUALES"
    ''' <summary>
    ''' METODO PRINCIPAL PARA LA CARGA DE ARCHIVOS A EBOOK VIRTUALES.
    ''' </summary>
    ''' <param name="BookId"></param>
    ''' <param name="Folio"></param>
    ''' <param name="keyCols"></param>
    ''' <param name="ColConf"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function UpdateFileVirtualBook(ByVal BookId As Integer, ByVal Folio As Integer,
                                              ByVal keyCols As CLS_Conf_TransfVirtual(),
                                              ByVal ColConf As CLS_FILE_VIRTUAL_CNF_DATA) As Integer
        ' Loads one file into the book's header table by building one large SQL batch. Rows whose
        ' key values match an existing header row become updates and the rest become inserts.
        ' Existing header rows that no file row matched are deleted, and the book's row count is
        ' set to the number of inserts. Key values are read from the file columns named by
        ' ColConf.ColumnCode, while written values are read by position, so file column i must
        ' correspond to ColConf entry i.
        Dim sql As String = String.Empty
        Dim CamposGrl As String = String.Empty
        Dim RowCount As Integer = 0
        Dim hojaAEncontrar As Boolean = False
        ' Starts with one element holding 0. Matched header ids are appended after it, and
        ' existsInArray skips that first slot.
        Dim iarray() As Integer = New Integer(0) {}
        Dim fileLength As Long
        Try
            Dim source As String = keyCols(0).FileName
            Dim hoja As String = keyCols(0).WorkSheet
            ' A missing file stops the load with -1 before any database work.
            If Not CLS_EXCEL_SUPPORT_DATA.ValidaArchivoExista(source, fileLength) Then
                Return -1
            End If

            ' The file must pass either the spreadsheet-or-DBF check or the Access check.
            If Not CLS_EXCEL_SUPPORT_DATA.isValidExcelOrDbfFile(source) AndAlso Not MSAccess.IsValidMSAccessFile(source) Then
                Return -1
            End If

            ' Constructing the book reloads and validates it by id, and an invalid id throws into
            ' the Catch, which returns -1. The keyCols and ColConf arguments, not this instance's
            ' own properties, drive the rest of the load.
            Dim Book As New CLS_BookVirtual(BookId)
            'EXTRACCION DE DATOS A NUEVA TABLA
            Dim dt As DataTable
            ' The upper-cased extension picks the reader: the p.a(6998510) case uses
            ' SpreadsheetGear, the p.a(7046485) case uses Access, and anything else is read as a
            ' DBF file.
            Dim extension As String = UCase(Path.GetExtension(source))
            Dim Sheets As ISheets = Nothing
            Select Case extension
                Case p.a(6998510)
                    Dim workbook As IWorkbook = Factory.GetWorkbook(source)
                    Sheets = workbook.Sheets
                    ' The whole workbook is turned into a DataSet before the sheet search. The
                    ' search relies on table a-1 of that DataSet being sheet a-1.
                    Dim ds As DataSet = workbook.GetDataSet(CType(7, SpreadsheetGear.Data.GetDataFlags))

                    Dim a As Integer
                    ' Exit For keeps a at the matching sheet's 1-based position; a match on the
                    ' third sheet leaves a at 3 and selects table 2. Without a match the load
                    ' returns -1.
                    For a = 1 To Sheets.Count
                        If hoja = Sheets.Item(a - 1).Name.Trim() Then
                            hojaAEncontrar = True
                            Exit For
                        End If
                    Next
                    ' Closing the workbook before reading dt works because the DataSet already
                    ' holds the data.
                    workbook.Close()
                    If hojaAEncontrar Then
                        dt = ds.Tables(a - 1)
                    Else
                        Return -1
                    End If

                Case p.a(7046485)
                    ' In the Access branch the sheet name from keyCols(0) is used as the table
                    ' name, and the password is passed trimmed and upper-cased.
                    sql = p.a(7014209) & hoja
                    Dim access_cnn As String = MSAccess.AccessConnectionString(source, keyCols(0).UPassword.Trim.ToUpper)
                    Dim columnas As Integer = 0
                    Dim filas As Integer = 0
                    dt = MSAccess.ExecuteDataTable(access_cnn, sql, columnas, filas)
                Case Else
                    ' The DBF reader takes the file name without its extension as the table and
                    ' the file's folder as the location.
                    Dim tableName As String = Path.GetFileNameWithoutExtension(source)
                    Dim sheetPath As String = Path.GetDirectoryName(source)
                    dt = CLS_EXCEL_SUPPORT_DATA.QueryDBF(tableName, sheetPath)
            End Select
            ''SQL Y GRUPO DE DATOS GENERALES
            sql = p.a(7014209) + Book.Book.HeaderTableName + p.a(6998517)
            'INSERTA HEADER DEL BOOK
            Dim hdr As DataTable = SqlHelper.ExecuteDatatable(sql, globales.CONFIG.SystemConnectionString)

            Dim c As Integer
            'generando columnas clave de obra
            Dim keys() As String = New String(keyCols.Length - 1) {}
            Dim processKeys() As String = New String(keyCols.Length - 1) {}
            Dim iColLoc As Integer

            For c = 1 To keyCols.Length
                iColLoc = 0
                Dim validar As String = keyCols(c - 1).UKeyCol
                keys(c - 1) = validar
                For iColLoc = 1 To ColConf.ColumnName.Length
                    If validar = ColConf.ColumnName(iColLoc - 1) Then
                        processKeys(c - 1) = CStr(ColConf.ColumnCode(iColLoc - 1))
                    End If
                Next
            Next

            ''RECORRIENDO COLUMNAS DE ENCABEZADO
            For iColLoc = 1 To ColConf.ColumnName.Length
                ' Only included columns, marked by the p.a(7001127) flag, enter the insert column
                ' list, in ColConf order and each wrapped by p.a(6998482) and p.a(7002271).
                If ColConf.IncludeColumn(iColLoc - 1) = p.a(7001127) Then
                    Select Case ColConf.ColumnType(iColLoc - 1)
                        Case p.a(7001151)
                        Case p.a(7001135)
                        Case p.a(7001143)
                        Case p.a(7067128)
                    End Select
                    CamposGrl += p.a(6998482) + ColConf.ColumnName(iColLoc - 1) + p.a(7002271)
                End If
            Next

            ' The insert prefix holds the header table, the included column list, the book id and
            ' the user's initials; each row's values from getDataDocVal are appended after it.
            Dim sqlinsertGRL As String = p.a(7027799) + Book.Book.HeaderTableName + p.a(6998491) + CamposGrl + p.a(6998136) +
                                            CType(Book.Book.Id, String) + p.a(6998089) + globales.gUsuario.Iniciales + p.a(6998177)
            'cunsultando si existe el registro
            Dim sqlUpdateCVEdocs As String = p.a(7028344) + Book.Book.HeaderTableName + p.a(6998196) +
                globales.gUsuario.Iniciales + p.a(6998240)
            'inicia la tabla dinamica
            sql = p.a(6998249)

            Dim indexGRL As Integer
            'recorriendo las filas 
            For indexGRL = 1 To dt.Rows.Count
                Dim j As Integer = 0
                Dim sqlCheck() As String = New String(processKeys.Length - 1) {}
                For j = 1 To processKeys.Length
                    ' Each key value is read from the column whose index is the ColumnCode found
                    ' above, so ColumnCode entries must be zero-based column positions in dt.
                    sqlCheck(j - 1) = dt.Rows(indexGRL - 1).Item(CInt(processKeys(j - 1))).ToString.Trim
                Next

                Dim detailID As Integer
                ' A match returns the header row's id through detailID, and recording that id
                ' keeps the row out of the delete pass below.
                If findKeys(keys, sqlCheck, hdr, detailID) Then
                    Dim value As String = getDataGeneral(dt.Rows(indexGRL - 1), ColConf)
                    sql &= sqlUpdateCVEdocs + value + p.a(6998269) + CType(detailID, String) + p.a(6998231)
                    addToArray(detailID, iarray)
                Else
                    Dim value As String = getDataDocVal(dt.Rows(indexGRL - 1), ColConf)
                    ' Unmatched rows become inserts and are counted in RowCount, which the batch
                    ' later writes for the book.
                    sql = sql + sqlinsertGRL + value + p.a(6998237)
                    RowCount += 1
                End If
            Next

            'Eliminando los registros que se insertaron ya que no existen en la tabla
            For iColLoc = 1 To hdr.Rows.Count
                If Not existsInArray(CInt(hdr.Rows(iColLoc - 1).Item(p.a(7062497))), iarray) Then
                    sql &= p.a(6998824) + Book.Book.HeaderTableName + p.a(6998269) & hdr.Rows(iColLoc - 1).Item(p.a(7062497)) & p.a(7058143) & p.a(7037190)
                End If
            Next

            sql &= p.a(7028344) + Book.Book.HeaderTableName + p.a(6998842)

            ''ACTUALIZAR DATOS EN TABLA HEADER

            sql &= p.a(6998804) + CType(RowCount, String) + p.a(6998854) + CType(Book.Book.Id, String) + p.a(6998231)

            sql &= p.a(6998879)

            ' The entire batch runs in one call on the system connection, with no explicit
            ' transaction opened here.
            SqlHelper.ExecuteNonQuery(sql, globales.CONFIG.SystemConnectionString)
            Return 0
        Catch ex As Exception
            ' Any exception, including a failed batch, is swallowed and reported only as -1.
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Grows arr by one and stores dato in the new last slot. ReDim with an upper bound equal to
    ''' the old length adds exactly one element, so length 1 becomes length 2 with dato at index 1.
    ''' Slot 0 keeps its initial value.
    ''' </summary>
    Private Shared Sub addToArray(ByVal dato As Integer, ByRef arr() As Integer)
        Try
            ReDim Preserve arr(arr.Length)
            arr(arr.Length - 1) = dato
        Catch ex As Exception
            Console.WriteLine(p.a(6998962), p.a(6998922))
        End Try

    End Sub

    Private Shared Function existsInArray(ByVal dato As Integer, ByVal arr() As Integer) As Boolean
        Dim i As Integer
        Try
            ' Starts at index 1 because slot 0 holds the initial placeholder, so an array of
            ' length 1 never matches. If an exception occurs, it logs to the console and the
            ' function returns its default, False.
            For i = 1 To arr.Length - 1
                If dato = arr(i) Then Return True
            Next
            Return False
        Catch ex As Exception
            Console.WriteLine(p.a(6998934) + i.ToString + p.a(6999025) + arr.Length.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Builds a DataTable.Select filter with one condition per key, pairing strColKey(x) with
    ''' dbfKey(x), so both arrays must be the same length. Single quotes in the file value are
    ''' doubled so that they stay inside the filter's string literal, turning a'b into a''b.
    ''' detailID is the first matching row's id, or 0 when nothing matches.
    ''' </summary>
    Private Shared Function findKeys(ByVal strColKey() As String, ByVal dbfKey() As String, ByVal dtData As DataTable, ByRef detailID As Integer) As Boolean
        Dim x As Integer
        Dim sSelect As String = String.Empty
        Dim fKeys As DataRow()
        Try
            detailID = 0
            sSelect = p.a(6999037)
            'generando sSelect
            For x = 1 To strColKey.Length
                sSelect &= p.a(7065199) & strColKey(x - 1).Trim() & p.a(6998987) & dbfKey(x - 1).Trim().Replace("'", "''") & p.a(6998992)
            Next

            'ejecutando sSelect
            fKeys = dtData.Select(sSelect)
            If fKeys.Length = 0 Then Return False
            detailID = CInt(fKeys(0).Item(p.a(7062497)))
            Return True
        Catch
            ' Errors from Select, such as a key name that is not a column of dtData, propagate to
            ' UpdateFileVirtualBook, which then returns -1.
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Turns one file row into the values part of an insert. For each included ColConf entry it
    ''' reads the row column at the same position and appends a fragment chosen by the column type;
    ''' excluded entries add nothing. Each value brings its own leading fragment, so the list needs
    ''' no trimming.
    ''' </summary>
    Private Shared Function getDataDocVal(ByVal dr As DataRow, ByVal ColConf As CLS_FILE_VIRTUAL_CNF_DATA) As String
        Dim tValues As String = String.Empty
        Dim IsNotCurrentDateValue As Boolean
        Dim value As String
        Dim columnType As String
        Dim fe As Date

        Dim p2 As Integer   ' loop var
        Dim pc3 As Integer
        Dim infi As String
        Dim ai As Integer
        Dim mo As String
        Dim da As String
        Try
            ' Position p2-1 indexes both ColConf and the row, so the file's column order must
            ' match ColConf's order.
            For p2 = 1 To ColConf.ColumnName.Length
                If ColConf.IncludeColumn(p2 - 1) = p.a(7001127) Then
                    columnType = ColConf.ColumnType(p2 - 1)
                    ' The two string types are escaped through sqlEscape and wrapped in
                    ' p.a(6999001) and p.a(7046804); DBNull becomes the p.a(6998566) text.
                    If columnType = p.a(7001151) Then
                        If Not IsDBNull(dr(p2 - 1)) Then
                            tValues &= p.a(6999001) & CLS_EXCEL_SUPPORT_DATA.sqlEscape(CStr(dr(p2 - 1))) + p.a(7046804)
                        Else
                            tValues &= p.a(6998566)
                        End If
                    End If
                    If columnType = p.a(7001135) Then
                        If Not IsDBNull(dr(p2 - 1)) Then
                            tValues &= p.a(6999001) & CLS_EXCEL_SUPPORT_DATA.sqlEscape(CStr(dr(p2 - 1))) + p.a(7046804)
                        Else
                            tValues &= p.a(6998566)
                        End If
                    End If
                    ' Dates are normalised through text. A value already recognised as a date is
                    ' first formatted with p.a(7069042), and any other value is only escaped. The
                    ' text is then split at its first two p.a(6998572) separators into three
                    ' parts.
                    If columnType = p.a(7001143) Then
                        IsNotCurrentDateValue = False
                        If Not IsDBNull(dr(p2 - 1)) Then 'Validar existencia de valor NULL para fechas.
                            If IsDate(dr(p2 - 1)) Then
                                value = Format(dr(p2 - 1), p.a(7069042))
                            Else
                                value = CLS_EXCEL_SUPPORT_DATA.sqlEscape(CStr(dr(p2 - 1)))
                            End If
                        Else
                            value = String.Empty
                        End If
                        If value.Length > 0 Then 'Length in empty string is cero.
                            ' InStr is 1-based, so pc3 is the separator's position counting from
                            ' 1, and Substring(0, pc3 - 1) takes everything before it.
                            pc3 = InStr(value, p.a(6998572))
                            If pc3 <= 0 Then
                                IsNotCurrentDateValue = True
                            Else
                                infi = value.Substring(0, pc3 - 1)
                                ai = InStr(pc3 + 1, value, p.a(6998572))
                                If ai <= 0 Then
                                    IsNotCurrentDateValue = True
                                Else
                                    ' mo is the text between the two separators and da is
                                    ' everything after the second one. Parts 3, 15 and 2024 give
                                    ' infi 3, mo 15 and da 2024.
                                    mo = value.Substring(pc3, ai - pc3 - 1)
                                    da = value.Substring(ai)
                                    If Not IsNumeric(da) Then
                                        IsNotCurrentDateValue = True
                                    End If
                                    If Not IsNumeric(infi) Then
                                        IsNotCurrentDateValue = True
                                    End If
                                    If Not IsNumeric(mo) Then
                                        IsNotCurrentDateValue = True
                                    End If
                                    Try
                                        ' The first part is the month, the second the day and the
                                        ' last the year, so the example builds 15 March 2024. An
                                        ' impossible combination such as month 13 throws, which
                                        ' only marks the value as not a date.
                                        fe = New Date(CInt(da), CInt(infi), CInt(mo))
                                    Catch
                                        IsNotCurrentDateValue = True
                                    End Try
                                    If IsNothing(fe) Then
                                        IsNotCurrentDateValue = True
                                    End If
                                End If

                            End If
                            ' If any check failed, the p.a(6998580) text is written instead of a
                            ' date; a valid date is written reformatted with p.a(7069042).
                            If Not IsNotCurrentDateValue Then
                                tValues &= p.a(6999001) & Format(fe, p.a(7069042)) + p.a(7046804)
                            Else
                                tValues &= p.a(6998580)
                            End If
                        Else
                            tValues &= p.a(6998580)
                        End If
                    End If
                    If columnType = p.a(7067128) Then
                        ' EN CASO QUE SEA UN NUMERO
                        Dim tNum As String
                        If Not IsDBNull(dr(p2 - 1)) Then
                            tNum = CLS_EXCEL_SUPPORT_DATA.sqlEscape(CStr(dr(p2 - 1)))
                        Else
                            tNum = String.Empty
                        End If
                        ' Text that IsNumeric accepts is converted to Double and written back in
                        ' Double's string form, so its original formatting can change. Non-numeric
                        ' text and DBNull become p.a(6998528).
                        If IsNumeric(tNum) Then
                            Dim NumVal As Double = CType(tNum, Double)
                            tValues &= p.a(7031191) + CType(NumVal, String)
                        Else
                            tValues &= p.a(6998528)
                        End If
                    End If
                End If
            Next
            getDataDocVal = tValues
        Catch ex As Exception
            ' On an exception the row's values become empty, and the caller still appends its
            ' insert statement.
            Console.WriteLine(p.a(6998537) & ex.Message + ex.StackTrace)
            Return String.Empty
        End Try

    End Function

    ''' <summary>
    ''' Builds the assignments for an update. For each included ColConf entry it writes the column
    ''' name, the p.a(6998642) text and a value chosen by the column type, with p.a(7031191) between
    ''' pairs; bIsfirst keeps that separator off the first pair. Values are read by position, and
    ''' the date and number rules match getDataDocVal, but the texts written for missing values
    ''' differ.
    ''' </summary>
    Private Shared Function getDataGeneral(ByVal dr As DataRow, ByVal ColConf As CLS_FILE_VIRTUAL_CNF_DATA) As String
        Dim tValues As String = String.Empty
        Dim p1 As Integer   ' loop var
        Dim stVal As String
        Dim IsNotCurrentDateValue As Boolean

        Dim pc2 As Integer
        Dim inf As String
        Dim asc As Integer
        Dim mf As String
        Dim df As String
        Dim strTmp As String
        Dim fcf As Date
        Dim TypeColumnFormat As String
        Dim bIsfirst As Boolean = True

        'los PRILAZA seran tratados como VAR o TXT ya que deberan tener ya el valor a guardarse.
        Dim ci As Integer = ColConf.ColumnName.Length
        For p1 = 1 To ci
            If ColConf.IncludeColumn(p1 - 1) = p.a(7001127) Then
                If bIsfirst Then
                    bIsfirst = False
                Else
                    tValues &= p.a(7031191)
                End If
                tValues &= ColConf.ColumnName(p1 - 1) & p.a(6998642)
                TypeColumnFormat = ColConf.ColumnType(p1 - 1)
                ' String types are wrapped in p.a(7046804) on both sides; DBNull becomes the
                ' p.a(7062362) text.
                If TypeColumnFormat = p.a(7001151) Then
                    ' EN CASO QUE SEA UN CVE STRING
                    If Not IsDBNull(dr(p1 - 1)) Then
                        tValues &= p.a(7046804) & CLS_EXCEL_SUPPORT_DATA.sqlEscape(CStr(dr(p1 - 1))) + p.a(7046804)
                    Else
                        tValues &= p.a(7062362)
                    End If
                End If
                If TypeColumnFormat = p.a(7001135) Then
                    ' EN CASO QUE SEA UN MED String
                    If Not IsDBNull(dr(p1 - 1)) Then
                        tValues &= p.a(7046804) & CLS_EXCEL_SUPPORT_DATA.sqlEscape(CStr(dr(p1 - 1))) + p.a(7046804)
                    Else
                        tValues &= p.a(7062362)
                    End If
                End If
                If TypeColumnFormat = p.a(7001143) Then
                    IsNotCurrentDateValue = False
                    If Not IsDBNull(dr(p1 - 1)) Then
                        If IsDate(dr(p1 - 1)) Then
                            stVal = Format(dr(p1 - 1), p.a(7069042))
                        Else
                            stVal = CLS_EXCEL_SUPPORT_DATA.sqlEscape(CStr(dr(p1 - 1))) ' EL VALOR NO ES FECHA
                        End If
                    Else
                        stVal = String.Empty
                    End If

                    ' Uses the same three-part split as getDataDocVal: the first part is the
                    ' month, the second the day and the rest the year.
                    If stVal.Length > 0 Then
                        pc2 = InStr(stVal, p.a(6998572))
                        If pc2 <= 0 Then
                            IsNotCurrentDateValue = True
                        Else
                            inf = stVal.Substring(0, pc2 - 1)
                            asc = InStr(pc2 + 1, stVal, p.a(6998572))
                            If asc <= 0 Then
                                IsNotCurrentDateValue = True
                            Else
                                mf = stVal.Substring(pc2, asc - pc2 - 1)
                                df = stVal.Substring(asc)
                                If Not IsNumeric(df) Then
                                    IsNotCurrentDateValue = True
                                End If
                                If Not IsNumeric(inf) Then
                                    IsNotCurrentDateValue = True
                                End If
                                If Not IsNumeric(mf) Then
                                    IsNotCurrentDateValue = True
                                End If
                                Try
                                    ' An impossible date throws here and only marks the value as
                                    ' not a date, so the p.a(6998650) text is written for it.
                                    fcf = New Date(CInt(df), CInt(inf), CInt(mf))
                                Catch
                                    IsNotCurrentDateValue = True
                                End Try
                                If IsNothing(fcf) Then
                                    IsNotCurrentDateValue = True
                                End If
                            End If
                        End If
                        If Not IsNotCurrentDateValue Then
                            tValues &= p.a(7046804) & Format(fcf, p.a(7069042)) + p.a(7046804)
                        Else
                            tValues &= p.a(6998650)
                        End If
                    Else
                        tValues &= p.a(6998650)
                    End If
                End If
                If TypeColumnFormat = p.a(7067128) Then
                    ' EN CASO QUE SEA UN NUMERO
                    If Not IsDBNull(dr(p1 - 1)) Then
                        strTmp = CLS_EXCEL_SUPPORT_DATA.sqlEscape(CStr(dr(p1 - 1)))
                    Else
                        strTmp = String.Empty
                    End If
                    ' Non-numeric text and DBNull become p.a(6998593); numeric text is converted
                    ' through Double.
                    If IsNumeric(strTmp) Then
                        Dim NumVal As Double = CType(strTmp, Double)
                        tValues &= CType(NumVal, String)
                    Else
                        tValues &= p.a(6998593)
                    End If
                End If
            End If
        Next
        ' There is no Try here, so an error, such as a row with fewer columns than ColConf,
        ' propagates to UpdateFileVirtualBook and aborts the whole load with -1.
        Return tValues
    End Function

#End Region

#End Region

End Class
End Namespace
