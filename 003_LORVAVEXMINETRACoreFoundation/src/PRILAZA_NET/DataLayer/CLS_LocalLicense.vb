' Reads and writes a license record kept in the LOCALLICENSE table on the system connection,
' encrypting each stored value through CLS_Encryption on the way in and decrypting it on the way
' out. Reads go through the public GetEntityObject, which hands the first row to the private row
' mapper. Dates travel as yyyyMMdd text through the two GetLicDate overloads. Writes build SQL
' text by hand and send it through SqlHelper.ExecuteScalar; Insert, GetInsertString and Update
' first call GetColumns so that the optional Enabled column is written only when the table has it.
' SaveDbMinetraLocal instead writes plain, quote-escaped values into GLOBALLICENSE and LICENSE on
' the DbMinetra connection.
Imports System.Text
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.PRILAZA_NET.EntityObjects


Namespace PRILAZA_NET.DataLayer
''' <summary>
''' Holds no state of its own. Each call passes SqlHelper a connection string read from the global
''' configuration at call time, so instances share nothing and can be created freely.
''' </summary>
Public Class CLS_LocalLicense

    ''' <summary>
    ''' Returns the license built from the first row LOCALLICENSE yields. Returns Nothing when the
    ''' helper gives no table or a table with zero rows. Any further rows are ignored, and with no
    ''' ORDER BY the database decides which row comes first.
    ''' </summary>
    Public Function GetEntityObject() As CLS_LocalLicenseInfo
        Try
            Dim _DataTable As DataTable = Nothing
            Dim _Result As CLS_LocalLicenseInfo = Nothing
            _DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("SELECT * FROM LOCALLICENSE", LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
            If _DataTable IsNot Nothing Then
                If _DataTable.Rows.Count > 0 Then
                    _Result = GetEntityObject(_DataTable.Rows(0))
                End If
            End If
            Return _Result
        Catch ex As Exception
            ' The original exception is reduced to its message. Callers get a plain Exception
            ' prefixed with the method name, and the same text is echoed to the console.
            Dim _Msg As String = String.Format("GetEntityObject --> {0}", ex.Message)
            Console.WriteLine(_Msg)
            Throw New Exception(_Msg)
        End Try
    End Function

    ''' <summary>
    ''' Maps one row into a new entity by decrypting each column's text and letting VB convert it to
    ''' the property's type. A Nothing row gives Nothing. A failure in any field other than
    ''' IsLibrary aborts the whole mapping through the catch below.
    ''' </summary>
    Private Function GetEntityObject(ByVal _DataRow As DataRow) As CLS_LocalLicenseInfo
        Try
            Dim _Result As CLS_LocalLicenseInfo = Nothing
            If _DataRow IsNot Nothing Then
                _Result = New CLS_LocalLicenseInfo
                With _Result
                    .ClientId = LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Decrypt(_DataRow(FLDCLIENTID).ToString)
                    .ClientType = LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Decrypt(_DataRow(FLDCLIENTTYPE).ToString)
                    ' Decrypted date text must be exactly eight digits in yyyyMMdd order. The
                    ' String overload of GetLicDate parses it, and anything else throws
                    ' FormatException, which this method's catch then wraps.
                    .ExpirationDate = GetLicDate(LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Decrypt(_DataRow(FLDEXPIRATIONDATE).ToString))
                    .LastVerification = GetLicDate(LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Decrypt(_DataRow(FLDLASTVERIFICATION).ToString))
                    ' Only IsLibrary is read inside a try with an empty catch. A missing column, a
                    ' failed decrypt or an unconvertible value leaves the property at the new
                    ' entity's starting value instead of failing the row.
                    Try
                        .IsLibrary = LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Decrypt(_DataRow(FLDISLIBRARY).ToString)
                    Catch ex As Exception

                    End Try
                    .LicenseCode = LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Decrypt(_DataRow(FLDLICENSECODE).ToString)
                    .LicenseId = LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Decrypt(_DataRow(FLDLICENSEID).ToString)
                    .LicenseStatus = LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Decrypt(_DataRow(FLDLICENSESTATUS).ToString)
                    .LicenseType = LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Decrypt(_DataRow(FLDLICENSETYPE).ToString)
                    .MaxProjects = LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Decrypt(_DataRow(FLDMAXPROJECTS).ToString)
                    .MaxUsers = LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Decrypt(_DataRow(FLDMAXUSERS).ToString)
                    .ProductVersion = LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Decrypt(_DataRow(FLDPRODUCTVERSION).ToString)
                    .ProjectId = LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Decrypt(_DataRow(FLDPROJECTID).ToString)
                    .ProjectName = LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Decrypt(_DataRow(FLDPROJECTSNAME).ToString)
                    'añadiendo campo Enabled
                    If _DataRow.Table.Columns.Contains(FLDENABLED) Then
                        ' Enabled is optional: when the column is absent or its cell is blank, the
                        ' license counts as enabled. Otherwise the decrypted text is converted by
                        ' VB string-to-Boolean rules, which accept "True"/"False" and numeric text
                        ' alike. Numeric text such as 1 or 0 gives True or False, matching the 1/0
                        ' the write methods encrypt.
                        If Not String.IsNullOrWhiteSpace(_DataRow(FLDENABLED).ToString) Then
                            .Enabled = CType(LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Decrypt(_DataRow(FLDENABLED).ToString), Boolean)
                        Else
                            .Enabled = True
                        End If
                    Else
                        .Enabled = True
                    End If


                End With
            End If
            Return _Result
        Catch ex As Exception
            Dim _Msg As String = String.Format("GetEntityObject --> {0}", ex.Message)
            Console.WriteLine(_Msg)
            Throw New Exception(_Msg)
        End Try
    End Function

    ''' <summary>
    ''' Formats a date as eight-digit year-month-day text for storage. Any time of day is dropped,
    ''' so reading the value back gives midnight of the same day. VB overload resolution picks this
    ''' version whenever a Date is passed, as the write methods do.
    ''' </summary>
    Private Function GetLicDate(ByVal _Date As Date) As String
        Dim _LastVerification As Date = _Date
        Return Format(_LastVerification, "yyyyMMdd")
    End Function

    ''' <summary>
    ''' Inverse of the Date overload. It accepts only the yyyyMMdd pattern and throws
    ''' FormatException on any other length or on non-digits. The year is read with the current
    ''' culture's calendar.
    ''' </summary>
    Private Function GetLicDate(ByVal _DateString As String) As DateTime
        Dim _DateCad As String = _DateString
        Return DateTime.ParseExact(_DateCad, "yyyyMMdd", System.Globalization.CultureInfo.CurrentCulture)
    End Function

    ''' <summary>
    ''' Builds the INSERT text that Save sends after its DELETE, without running it. Returns an
    ''' empty string when given Nothing. Every value is encrypted and wrapped in single quotes;
    ''' IsLibrary and Enabled are stored as an encrypted 1 or 0, and both dates as encrypted
    ''' yyyyMMdd text.
    ''' </summary>
    Private Function GetInsertString(ByVal _LocalLicenseInfo As CLS_LocalLicenseInfo) As String
        Dim _Result As String = String.Empty
        Try
            If _LocalLicenseInfo IsNot Nothing Then
                ' The column list is fetched first so that the Enabled column name and its value
                ' are added together, and only when the table reports that column. Adding one
                ' without the other would make the column and value counts differ.
                Dim _Columns = GetColumns()
                Dim _Sb As New StringBuilder
                With _LocalLicenseInfo
                    _Sb.AppendLine(String.Format("INSERT INTO LOCALLICENSE ({0},{1},{2}) ", FLDCLIENTID, FLDCLIENTTYPE, FLDEXPIRATIONDATE))
                    _Sb.AppendLine(String.Format("VALUES ({0},{1},{1}) ", FLDISLIBRARY, FLDLASTVERIFICATION, FLDLICENSECODE))
                    _Sb.AppendLine(String.Format("VALUES ({0},{1},{1}) ", FLDLICENSEID, FLDLICENSESTATUS, FLDLICENSETYPE))
                    _Sb.AppendLine(String.Format("VALUES ({0},{1},{1}) ", FLDMAXPROJECTS, FLDMAXUSERS, FLDPRODUCTVERSION))
                    'añadiendo campo Enabled
                    _Sb.AppendLine(String.Format("VALUES ({0},{1}{2}) ", FLDPROJECTID, FLDPROJECTSNAME, String.Format(If(_Columns.Contains(FLDENABLED), String.Format(",{0}", FLDENABLED), String.Empty))))
                    _Sb.AppendLine(String.Format("VALUES ('{0}','{1}','{2}') ", LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.ClientId), LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.ClientType), LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(GetLicDate(.ExpirationDate))))
                    _Sb.AppendLine(String.Format("VALUES ('{0}','{1}','{2}') ", LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(IIf(.IsLibrary, 1, 0)), LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(GetLicDate(.LastVerification)), LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.LicenseCode)))
                    _Sb.AppendLine(String.Format("VALUES ('{0}','{1}','{2}') ", LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.LicenseId), LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.LicenseStatus), LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.LicenseType)))
                    _Sb.AppendLine(String.Format("VALUES ('{0}','{1}','{2}') ", LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.MaxProjects), LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.MaxUsers), LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.ProductVersion)))
                    'añadiendo campo Enabled
                    _Sb.AppendLine(String.Format("VALUES ('{0}','{1}'{2}) ", LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.ProjectId), LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.ProjectName), String.Format(If(_Columns.Contains(FLDENABLED), String.Format(",'{0}'", LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(If(.Enabled, 1, 0))), String.Empty))))
                    _Sb.AppendLine()
                End With
                _Result = _Sb.ToString
            End If
        Catch ex As Exception
            Dim _Msg As String = String.Format("GetInsertString --> {0}", ex.Message)
            Console.WriteLine(_Msg)
            Throw New Exception(_Msg)
        End Try
        Return _Result
    End Function

    ''' <summary>
    ''' Runs the same INSERT text that GetInsertString produces, but builds it inline here, so a
    ''' change to the column set must be made in both places. Returns 1 once the command has run.
    ''' With a Nothing argument nothing is sent and the function reaches its end without a Return,
    ''' so VB yields the Integer default 0.
    ''' </summary>
    Public Function Insert(ByVal LocalLicenseInfo As CLS_LocalLicenseInfo) As Integer
        Try
            If LocalLicenseInfo IsNot Nothing Then
                Dim _Sb As New StringBuilder
                Dim _Columns = GetColumns()
                With LocalLicenseInfo
                    _Sb.AppendLine(String.Format("INSERT INTO LOCALLICENSE ({0},{1},{2}) ", FLDCLIENTID, FLDCLIENTTYPE, FLDEXPIRATIONDATE))
                    _Sb.AppendLine(String.Format("VALUES ({0},{1},{1}) ", FLDISLIBRARY, FLDLASTVERIFICATION, FLDLICENSECODE))
                    _Sb.AppendLine(String.Format("VALUES ({0},{1},{1}) ", FLDLICENSEID, FLDLICENSESTATUS, FLDLICENSETYPE))
                    _Sb.AppendLine(String.Format("VALUES ({0},{1},{1}) ", FLDMAXPROJECTS, FLDMAXUSERS, FLDPRODUCTVERSION))
                    'añadiendo campo Enabled
                    _Sb.AppendLine(String.Format("VALUES ({0},{1}{2}) ", FLDPROJECTID, FLDPROJECTSNAME, String.Format(If(_Columns.Contains(FLDENABLED), String.Format(",{0}", FLDENABLED), String.Empty))))
                    _Sb.AppendLine(String.Format("VALUES ('{0}','{1}','{2}') ", LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.ClientId), LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.ClientType), LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(GetLicDate(.ExpirationDate))))
                    _Sb.AppendLine(String.Format("VALUES ('{0}','{1}','{2}') ", LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(IIf(.IsLibrary, 1, 0)), LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(GetLicDate(.LastVerification)), LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.LicenseCode)))
                    _Sb.AppendLine(String.Format("VALUES ('{0}','{1}','{2}') ", LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.LicenseId), LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.LicenseStatus), LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.LicenseType)))
                    _Sb.AppendLine(String.Format("VALUES ('{0}','{1}','{2}') ", LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.MaxProjects), LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.MaxUsers), LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.ProductVersion)))
                    'añadiendo campo Enabled
                    _Sb.AppendLine(String.Format("VALUES ('{0}','{1}'{2}) ", LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.ProjectId), LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.ProjectName), String.Format(If(_Columns.Contains(FLDENABLED), String.Format(",'{0}'", LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(If(.Enabled, 1, 0))), String.Empty))))
                    _Sb.AppendLine()
                End With

                ' The scalar result is discarded. Success is signalled only by reaching the
                ' Return, since any database error lands in the catch.
                LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(_Sb.ToString, LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
                Return 1
            End If
        Catch ex As Exception
            Dim _Msg As String = String.Format("Insert --> {0}", ex.Message)
            Console.WriteLine(_Msg)
            Throw New Exception(_Msg)
        End Try
    End Function

    ''' <summary>
    ''' Rewrites every column of the rows whose encrypted ProjectName matches. That match works only
    ''' if Encrypt gives the same output for the same input every time. Returns 0 when given
    ''' Nothing, as Insert does.
    ''' </summary>
    Public Function Update(ByVal LocalLicenseInfo As CLS_LocalLicenseInfo) As Integer
        Try
            If LocalLicenseInfo IsNot Nothing Then
                Dim _Columns = GetColumns()
                Dim _Sb As New StringBuilder
                With LocalLicenseInfo
                    _Sb.AppendLine(String.Format("UPDATE LOCALLICENSE SET {0}='{1}' ", FLDCLIENTID, LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.ClientId)))
                    _Sb.AppendLine(String.Format(",{0}='{1}' ", FLDCLIENTTYPE, LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.ClientType)))
                    _Sb.AppendLine(String.Format(",{0}='{1}' ", FLDEXPIRATIONDATE, LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(GetLicDate(.ExpirationDate))))
                    _Sb.AppendLine(String.Format(",{0}='{1}' ", FLDISLIBRARY, LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(IIf(.IsLibrary, 1, 0))))
                    _Sb.AppendLine(String.Format(",{0}='{1}' ", FLDLASTVERIFICATION, LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(GetLicDate(.LastVerification))))
                    _Sb.AppendLine(String.Format(",{0}='{1}' ", FLDLICENSECODE, LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.LicenseCode)))
                    _Sb.AppendLine(String.Format(",{0}='{1}' ", FLDLICENSEID, LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.LicenseId)))
                    _Sb.AppendLine(String.Format(",{0}='{1}' ", FLDLICENSESTATUS, LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.LicenseStatus)))
                    _Sb.AppendLine(String.Format(",{0}='{1}' ", FLDLICENSETYPE, LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.LicenseType)))
                    _Sb.AppendLine(String.Format(",{0}='{1}' ", FLDMAXPROJECTS, LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.MaxProjects)))
                    _Sb.AppendLine(String.Format(",{0}='{1}' ", FLDMAXUSERS, LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.MaxUsers)))
                    _Sb.AppendLine(String.Format(",{0}='{1}' ", FLDPRODUCTVERSION, LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.ProductVersion)))
                    _Sb.AppendLine(String.Format(",{0}='{1}' ", FLDPROJECTID, LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.ProjectId)))
                    _Sb.AppendLine(String.Format("WHERE {0}='{1}' ", FLDPROJECTSNAME, LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.ProjectName)))
                    ' Enabled is written only when GetColumns lists it, so this method also runs
                    ' against tables that lack that column.
                    If _Columns.Contains(FLDENABLED) Then
                        'añadiendo campo Enabled
                        _Sb.AppendLine(String.Format(",{0}='{1}' ", FLDENABLED, LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(If(.Enabled, 1, 0))))
                    End If
                    _Sb.AppendLine()
                End With

                ' The scalar is converted with CType. A Nothing result becomes 0, and a
                ' non-numeric one throws inside the catch.
                Return CType(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(_Sb.ToString, LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString), Integer)
            End If
        Catch ex As Exception
            Dim _Msg As String = String.Format("Update --> {0}", ex.Message)
            Console.WriteLine(_Msg)
            Throw New Exception(_Msg)
        End Try
    End Function


    ''' <summary>
    ''' Replaces the table's contents: the DELETE and the INSERT from GetInsertString go out as one
    ''' command text in a single ExecuteScalar call. The return value is the entity's ProjectId
    ''' converted to Integer, not a row count. With a Nothing argument the insert text is empty, the
    ''' DELETE still runs, and reading ProjectId then throws into the catch.
    ''' </summary>
    Public Function Save(ByVal LocalLicenseInfo As CLS_LocalLicenseInfo) As Integer
        Try
            Dim _Sb As New StringBuilder("DELETE FROM LOCALLICENSE")
            _Sb.AppendLine()
            _Sb.AppendLine(GetInsertString(LocalLicenseInfo))
            LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(_Sb.ToString, LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
            Return LocalLicenseInfo.ProjectId
        Catch ex As Exception
            Dim _Msg As String = String.Format("Save --> {0}", ex.Message)
            Console.WriteLine(_Msg)
            Throw New Exception(_Msg)
        End Try
    End Function

    ''' <summary>
    ''' Only the GLOBALLICENSE row with id 1 is deleted first. Rows already in LICENSE are left in
    ''' place. This uses the DbMinetra connection, not the system one.
    ''' </summary>
    Public Function SaveDbMinetraLocal(ByVal LicenseInfo As EntityObjects.CLS_LicenseInfo) As Integer
        ' Unlike the LOCALLICENSE methods, this one writes values as plain text, not encrypted.
        ' Each string value passes through EscapeLiteral, so an embedded single quote is doubled
        ' instead of closing the literal.
        Try
            Dim _Sb As New StringBuilder
            ' Table and column names come from the DataLayer class CLS_LicenseInfo, while the
            ' values come from the EntityObjects class of the same name passed in. The names are
            ' concatenated into the format string itself, leaving {0} as its only placeholder,
            ' which takes the escaped serial key.
            _Sb.AppendFormat("DELETE FROM " & LORVAVEX.MINETRA.CoreFoundation.PRILAZA_NET.DataLayer.CLS_LicenseInfo.GLOBALLICENSE & _
                             " WHERE " & LORVAVEX.MINETRA.CoreFoundation.PRILAZA_NET.DataLayer.CLS_LicenseInfo.FLDID & "=1;" & _
                             " INSERT INTO " & LORVAVEX.MINETRA.CoreFoundation.PRILAZA_NET.DataLayer.CLS_LicenseInfo.GLOBALLICENSE & " (" & _
                             LORVAVEX.MINETRA.CoreFoundation.PRILAZA_NET.DataLayer.CLS_LicenseInfo.FLDSERIALKEY & ")" & _
                             " VALUES ('{0}')", EscapeLiteral(LicenseInfo.SerialKey))
            _Sb.Append(" INSERT INTO ")
            _Sb.Append(LORVAVEX.MINETRA.CoreFoundation.PRILAZA_NET.DataLayer.CLS_LicenseInfo.LICENSE & " (" & _
                       LORVAVEX.MINETRA.CoreFoundation.PRILAZA_NET.DataLayer.CLS_LicenseInfo.FLDEXPIRATIONDATE & "," & _
                       LORVAVEX.MINETRA.CoreFoundation.PRILAZA_NET.DataLayer.CLS_LicenseInfo.FLDLICENSEID & "," & _
                       LORVAVEX.MINETRA.CoreFoundation.PRILAZA_NET.DataLayer.CLS_LicenseInfo.FLDLICENSESTATUS & "," & _
                       LORVAVEX.MINETRA.CoreFoundation.PRILAZA_NET.DataLayer.CLS_LicenseInfo.FLDLICENSETYPE & "," & _
                       LORVAVEX.MINETRA.CoreFoundation.PRILAZA_NET.DataLayer.CLS_LicenseInfo.FLDMAXIMUMPROJECTS & "," & _
                       LORVAVEX.MINETRA.CoreFoundation.PRILAZA_NET.DataLayer.CLS_LicenseInfo.FLDMAXIMUMUSERS & ")")
            _Sb.Append(" VALUES (")
            _Sb.AppendFormat("'{0}',", EscapeLiteral(LicenseInfo.SerialKey))
            _Sb.AppendFormat("'{0}',", EscapeLiteral(LicenseInfo.MaximumProjects))
            _Sb.AppendFormat("'{0}',", EscapeLiteral(LicenseInfo.MaximumUsers))
            ' The expiration date is formatted with the shared fmtExpirationDate pattern. It is
            ' the only value here that does not pass through EscapeLiteral.
            _Sb.AppendFormat("'{0}'", LicenseInfo.ExpirationDate.ToString(CLS_SystemLibrary.fmtExpirationDate))
            _Sb.Append(")")
            'se inserta en ambas tablas GLOBALLICENSE y LICENSE por el uso del ExeName en el proceso de validación
            Return CType(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(_Sb.ToString, LORVAVEX.EVRERA.[GLOBAL].CONFIG_CORP.DbMinetraConnectionString), Int32)
        Catch ex As Exception
            ' This catch does not echo to the console. Its fixed message stands in place of the
            ' method-name prefix the other methods use.
            Throw New Exception(String.Format("Error al tratar de guardar el valor da la licencia local en DBMinetra: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a '...' SQL literal; for example ab'c
    ''' becomes ab''c. Convert.ToString turns Nothing into an empty string, which yields an empty
    ''' literal.
    ''' </summary>
    Private Function EscapeLiteral(ByVal _Value As Object) As String
        Return Convert.ToString(_Value).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Lists the column names of LOCALLICENSE, upper-cased, for the Enabled checks in the write
    ''' methods. Those checks use List.Contains, which compares ordinally and case-sensitively, so
    ''' they match only when FLDENABLED is itself upper-case.
    ''' </summary>
    Public Function GetColumns() As List(Of String)
        Try
            Dim _DataTable As DataTable = Nothing
            Dim _Result As List(Of String) = Nothing
            ' WHERE 1=2 is never true, so no data rows come back and the query asks only for the
            ' table's shape. The loop reads a ColumnName value from each row the helper returns.
            Dim _Sb As New StringBuilder("SELECT * FROM LOCALLICENSE WHERE 1=2")
            _DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(_Sb.ToString, LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
            _Result = New List(Of String)
            ' If the helper returns Nothing, this loop throws, and the catch rewraps the error
            ' with the method name.
            For Each _Row As DataRow In _DataTable.Rows
                _Result.Add(_Row("ColumnName").ToString.ToUpper)
            Next
            Return _Result
        Catch ex As Exception
            Throw New Exception(String.Format("GetColumns --> {0}", ex.Message))
        End Try
    End Function

End Class
End Namespace
