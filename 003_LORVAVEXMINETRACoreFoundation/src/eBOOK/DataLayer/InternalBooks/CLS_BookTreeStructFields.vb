' Reads, adds, changes, searches and clears the rows of the book named by BookName, and maps each
' row to a CLS_BookTreeStructFieldInfo. Reads and the clear step first resolve the physical table
' with GetHeaderTableName and fill Ctes SQL templates with it. Insert and Update hand a list of
' CLS_FieldValues to Functions.InsertinBook and UpdateinBook. The lookup by Id and FindBy both map
' rows through the DataRow overload of GetEntityObject, so column handling lives in one method.
' Errors are written to the console and thrown again, except in Update, which returns -1.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.GLOBAL.CONFIG
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.Functions

Namespace eBOOK.DataLayer.InternalBooks
Public Class CLS_BookTreeStructFields
    ''' <summary>
    ''' Book key passed to GetHeaderTableName, InsertinBook and UpdateinBook; the table name is
    ''' looked up from it on every call.
    ''' </summary>
    Public Const BookName As String = "TreeStructFields_Sist"

#Region "FIND"

    ''' <summary>
    ''' Returns Nothing when the table name cannot be resolved or no row matches; if several rows
    ''' match, only the first is mapped.
    ''' </summary>
    Public Shared Function GetEntityObject(Id As Long) As CLS_BookTreeStructFieldInfo
        Dim TableName As String
        Dim DtResults As DataTable
        Dim FieldCfgInfo As CLS_BookTreeStructFieldInfo = Nothing

        Try
            TableName = GetHeaderTableName(BookName)
            If Not String.IsNullOrEmpty(TableName) Then
                ' The template is filled with table, ID column and Id in that order, and Id goes
                ' into the SQL text as a plain number. Unlike the other queries here, this one
                ' goes through SQLDisconectedSchema rather than SqlHelper.
                DtResults = LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(String.Format(Ctes.SQLSELECTFROMTABLECONDITION, TableName, Ctes.ID, Id), LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
                If Not DtResults Is Nothing Then
                    If DtResults.Rows.Count > 0 Then FieldCfgInfo = GetEntityObject(DtResults.Rows(0))
                End If
            End If

        Catch ex As Exception
            Console.WriteLine(String.Format(Ctes.MSGGETENTRY, ex.Message))
            Throw ex
        End Try

        Return FieldCfgInfo
    End Function

    ''' <summary>
    ''' When Id, TreeCfgId or Order is DBNull, that property keeps the value a new
    ''' CLS_BookTreeStructFieldInfo starts with. A DBNull name or description becomes an empty
    ''' string, because ToString on DBNull gives String.Empty.
    ''' </summary>
    Public Shared Function GetEntityObject(Row As DataRow) As CLS_BookTreeStructFieldInfo
        Try
            Dim FieldCfgInfo As New CLS_BookTreeStructFieldInfo

            If Row Is Nothing Then Throw New Exception(Ctes.MSGFINDNULLROW)

            With FieldCfgInfo
                ' CInt narrows the value, so a stored number outside the Integer range raises
                ' OverflowException, which the catch block rethrows.
                If IsDBNull(Row.Item(Ctes.ID)) = False Then .Id = CInt(Row.Item(Ctes.ID))
                If IsDBNull(Row.Item(Ctes.TREECFGID)) = False Then .TreeCfgId = CInt(Row.Item(Ctes.TREECFGID))
                .FieldName = Row.Item(Ctes.FIELDNAME).ToString.Trim
                .FieldDescription = Row.Item(Ctes.FIELDDESC).ToString.Trim
                If IsDBNull(Row.Item(Ctes.FIELDORDER)) = False Then .Order = CInt(Row.Item(Ctes.FIELDORDER))

            End With

            Return FieldCfgInfo
        Catch ex As Exception
            Console.WriteLine(String.Format(Ctes.MSGGETENTRY, ex.Message))
            Throw ex
        End Try
    End Function

#End Region

#Region "INSERT"

    ''' <summary>
    ''' Id is not sent; the identifier returned by InsertinBook is passed back to the caller. Each
    ''' value travels as a string together with a FieldType tag.
    ''' </summary>
    Public Shared Function Insert(FieldCfg As CLS_BookTreeStructFieldInfo) As Integer
        Try
            Dim FieldValues As New List(Of CLS_FieldValues)
            With FieldCfg
                FieldValues.Add(New CLS_FieldValues(Ctes.TREECFGID, CStr(.TreeCfgId), FieldType.Numero))
                FieldValues.Add(New CLS_FieldValues(Ctes.FIELDNAME, .FieldName, FieldType.Texto))
                FieldValues.Add(New CLS_FieldValues(Ctes.FIELDDESC, .FieldDescription, FieldType.Texto))
                FieldValues.Add(New CLS_FieldValues(Ctes.FIELDORDER, CStr(.Order), FieldType.Numero))
            End With

            Dim ID = Functions.InsertinBook(BookName, FieldValues, Nothing)

            Return ID
        Catch ex As Exception
            Console.WriteLine(String.Format(Ctes.MSGSAVEENTRY, ex.Message))
            Throw ex
        End Try

    End Function
#End Region

#Region "UPDATE"
    ''' <summary>
    ''' Id is sent both in the field list and as the key argument. The result is whatever
    ''' UpdateinBook returns, or -1 when anything throws, because the exception is not rethrown.
    ''' </summary>
    Public Shared Function Update(FieldCfgInfo As CLS_BookTreeStructFieldInfo) As Long
        Dim res As Long
        Try
            Dim FieldValues As New List(Of CLS_FieldValues)
            With FieldCfgInfo
                FieldValues.Add(New CLS_FieldValues(Ctes.ID, CStr(.Id), FieldType.Numero))
                FieldValues.Add(New CLS_FieldValues(Ctes.TREECFGID, CStr(.TreeCfgId), FieldType.Numero))
                FieldValues.Add(New CLS_FieldValues(Ctes.FIELDNAME, .FieldName, FieldType.Texto))
                FieldValues.Add(New CLS_FieldValues(Ctes.FIELDDESC, .FieldDescription, FieldType.Texto))
                FieldValues.Add(New CLS_FieldValues(Ctes.FIELDORDER, CStr(.Order), FieldType.Numero))

                res = Functions.UpdateinBook(BookName, FieldValues, Nothing, CLng(.Id))
            End With

        Catch ex As Exception
            Console.WriteLine(String.Format(Ctes.MSGUPDATEENTRY, ex.Message))
            res = -1
        End Try

        Return res
    End Function
#End Region

#Region "FIND BY"
    ''' <summary>
    ''' Searches by example: a condition is added only for properties that differ from a freshly
    ''' built CLS_BookTreeStructFieldInfo, so a default value cannot be searched for. For example,
    ''' TreeCfgId 7 with everything else at its default yields only the TREECFGID condition plus the
    ''' SQLISDELETEOPT one. Returns Nothing rather than an empty list when no rows match.
    ''' </summary>
    Public Shared Function FindBy(FieldCfgInfo As CLS_BookTreeStructFieldInfo) As List(Of CLS_BookTreeStructFieldInfo)
        Dim DtResults As DataTable
        Dim TableName As String
        Dim Miquery As New StringBuilder
        Dim Response As List(Of CLS_BookTreeStructFieldInfo) = Nothing

        Try
            If FieldCfgInfo Is Nothing = False Then
                TableName = GetHeaderTableName(BookName)
                If String.IsNullOrEmpty(TableName) Then Throw New Exception(String.Format(Ctes.MSGNOTABLEFOUND, BookName))

                Dim FieldInfoCurrent As New CLS_BookTreeStructFieldInfo
                Dim FieldInfoSelected As CLS_BookTreeStructFieldInfo

                FieldInfoSelected = FieldCfgInfo
                With FieldInfoSelected

                    'Condiciones de busqueda
                    If FieldInfoSelected.TreeCfgId <> FieldInfoCurrent.TreeCfgId Then
                        ' STRAND goes in only when the builder already holds text, so the first
                        ' condition has no leading separator.
                        If Miquery.ToString.Trim <> String.Empty Then Miquery.Append(Ctes.STRAND)
                        Miquery.Append(String.Format(Ctes.SQLFIELDINT, Ctes.TREECFGID, FieldInfoSelected.TreeCfgId))
                    End If

                    ' The comparison trims and ignores case, but the value written into the SQL is
                    ' the untrimmed original with each single quote doubled.
                    If (FieldInfoSelected.FieldName.Trim.ToUpper) <> (FieldInfoCurrent.FieldName.Trim.ToUpper) Then
                        If Miquery.ToString.Trim <> String.Empty Then Miquery.Append(Ctes.STRAND)
                        Miquery.Append(String.Format(Ctes.SQLFIELDSTR, Ctes.FIELDNAME, FieldInfoSelected.FieldName.Replace("'", "''")))
                    End If

                    If (FieldInfoSelected.FieldDescription.Trim.ToUpper) <> (FieldInfoCurrent.FieldDescription.Trim.ToUpper) Then
                        If Miquery.ToString.Trim <> String.Empty Then Miquery.Append(Ctes.STRAND)
                        Miquery.Append(String.Format(Ctes.SQLFIELDSTR, Ctes.FIELDDESC, FieldInfoSelected.FieldDescription.Replace("'", "''")))
                    End If

                    If (FieldInfoSelected.Id <> FieldInfoCurrent.Id) Then
                        If Miquery.ToString.Trim <> String.Empty Then Miquery.Append(Ctes.STRAND)
                        Miquery.Append(String.Format(Ctes.SQLFIELDINT, Ctes.ID, FieldInfoSelected.Id))
                    End If

                    If (FieldInfoSelected.Order <> FieldInfoCurrent.Order) Then
                        If Miquery.ToString.Trim <> String.Empty Then Miquery.Append(Ctes.STRAND)
                        Miquery.Append(String.Format(Ctes.SQLFIELDINT, Ctes.FIELDORDER, FieldInfoSelected.Order))
                    End If

                End With

                ' The SQLISDELETEOPT condition is always appended, so the WHERE part is never
                ' empty even when no criteria differ from the defaults.
                If Miquery.ToString.Trim <> String.Empty Then Miquery.Append(Ctes.STRAND)
                Miquery.Append(String.Format(Ctes.SQLISDELETEOPT, Ctes.ID))

                ' FIELDORDER is the third argument to the template, after the table name and the
                ' built conditions.
                DtResults = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Format(Ctes.SQLSELECTFROMTABLEWHERECONDITION, TableName, Miquery.ToString, Ctes.FIELDORDER), LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)

                If DtResults Is Nothing = False AndAlso DtResults.Rows.Count > 0 Then
                    Response = New List(Of CLS_BookTreeStructFieldInfo)
                    For Each dr As DataRow In DtResults.Rows
                        Response.Add(GetEntityObject(dr))
                    Next

                End If

            Else
                Throw New Exception(Ctes.MSGCRITERIANULL)
            End If
        Catch ex As Exception
            Dim msg As String = String.Format(Ctes.MSGFINDBY, ex.Message)
            Console.WriteLine(msg)
            ' The new exception carries only the formatted message, not the inner exception or its
            ' stack trace.
            Throw New Exception(msg)
        End Try

        Return Response
    End Function
#End Region

#Region "DELETE"

    ''' <summary>
    ''' Runs one SQLUPDATETABLESIMPLECOND statement over the rows whose TREECFGID equals the
    ''' argument. Returns True once the command completes, however many rows it touched; on failure
    ''' it throws rather than returning False.
    ''' </summary>
    Public Shared Function ClearPreviousFields(TreeCfgId As Integer) As Boolean
        Dim res As Boolean
        Dim TableName As String

        Try
            TableName = Functions.GetHeaderTableName(BookName)
            If String.IsNullOrEmpty(TableName) Then Throw New Exception(String.Format(Ctes.MSGNOTABLEFOUND, TableName))

            ' The scalar result is discarded; only success or an exception matters here.
            LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(String.Format(Ctes.SQLUPDATETABLESIMPLECOND, TableName, Ctes.TREECFGID, TreeCfgId), LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
            res = True

        Catch ex As Exception
            Dim msg As String = String.Format(Ctes.MSGDELETEENTRY, ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

        Return res
    End Function
#End Region

End Class
End Namespace
