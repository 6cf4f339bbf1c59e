' Reads and writes license records in the Satellite table, one per ProgramCode. SerialKey,
' ExpirationDate, VerificationDate and LicenseEnabled are stored as text passed through
' CLS_Encryption. Writes encrypt values such as dates formatted "yyyy-MM-dd HH:mm", and the row
' mapper decrypts them and checks that they parse. SQL text is built with String.Format, values go
' through Funciones.sqlEscape, and every call goes through SqlHelper. The register methods replace
' any existing row by deleting before inserting, and UpdateSatellite asks GetColumns which
' optional columns the table has before including them.
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.PRILAZA_NET.EntityObjects
Imports System.Text
Imports LORVAVEX.EVRERA.BusinessLayer

Namespace PRILAZA_NET.DataLayer
    Public Class CLS_SatelliteDAL

        Public Property ConnectionString As String

        ''' <summary>
        ''' GetSatellites() and GetColumns ignore this property and read the global connection
        ''' string directly.
        ''' </summary>
        Public Sub New()
            If [GLOBAL].CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                Me.ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
            End If
        End Sub

#Region "Satellite"
        ''' <summary>
        ''' Maps one Satellite row to a CLS_SatelliteInfo, or returns Nothing for a Nothing row.
        ''' CreationDate and Active are left at their defaults when they are DBNull.
        ''' </summary>
        Public Function GetSatellite(Row As DataRow) As CLS_SatelliteInfo
            If Row IsNot Nothing Then
                Dim oSatellite As New CLS_SatelliteInfo
                With oSatellite
                    .ProgramCode = Row("ProgramCode").ToString.Trim
                    .SerialKey = CLS_Encryption.Decrypt(Row("SerialKey").ToString.Trim)
                    If Not IsDBNull(Row("CreationDate")) Then
                        .CreationDate = Row("CreationDate")
                    End If
                    If Not IsDBNull(Row("Active")) Then
                        .IsActive = Row("Active")
                    End If
                    ' When the decrypted expiration is empty or not a date, expiration falls back
                    ' to CreationDate plus one month. AddMonths clamps to the month's last day, so
                    ' the 31st followed by a 30-day month gives the 30th.
                    Dim expirationDadeS As String = CLS_Encryption.Decrypt(Row("ExpirationDate").ToString.Trim)
                    Dim verificationDateS As String

                    Dim endDate As Date
                    If Not String.IsNullOrEmpty(expirationDadeS) AndAlso IsDate(expirationDadeS) Then
                        .ExpirationDate = expirationDadeS
                    Else
                        endDate = .CreationDate
                        .ExpirationDate = endDate.AddMonths(1)
                    End If

                    ' Version, VerificationDate and LicenseEnabled are checked with
                    ' Columns.Contains, so tables lacking these columns still map.
                    If Row.Table.Columns.Contains("Version") AndAlso Not IsDBNull(Row("Version")) Then
                        .Version = Row("Version").ToString
                    End If

                    ' VerificationDate is assigned only when the decrypted text parses as a date;
                    ' otherwise it keeps its default.
                    If Row.Table.Columns.Contains("VerificationDate") AndAlso Not String.IsNullOrWhiteSpace(Row("VerificationDate").ToString.Trim) Then
                        verificationDateS = CLS_Encryption.Decrypt(Row("VerificationDate").ToString.Trim)
                        If Not String.IsNullOrWhiteSpace(verificationDateS) Then
                            If IsDate(verificationDateS) Then
                                .VerificationDate = verificationDateS
                            End If
                        End If
                    End If

                    ' A missing or blank LicenseEnabled column counts as enabled. A non-blank
                    ' value enables the license only when it decrypts to "1", the same encoding
                    ' UpdateSatellite writes, and otherwise leaves the property unchanged.
                    If Row.Table.Columns.Contains("LicenseEnabled") Then
                        If Not String.IsNullOrWhiteSpace(Row("LicenseEnabled").ToString.Trim) Then
                            If CLS_Encryption.Decrypt(Row("LicenseEnabled").ToString.Trim) = "1" Then
                                .LicenseEnabled = True
                            End If
                        Else
                            .LicenseEnabled = True
                        End If
                    Else
                        .LicenseEnabled = True
                    End If
                End With
                Return oSatellite
            End If
            Return Nothing
        End Function

        ''' <summary>
        ''' Only the first matching row is mapped; Nothing is returned when no row matches.
        ''' </summary>
        Public Function GetSatellite(ProgramCode As String) As CLS_SatelliteInfo
            Dim oSatellite As CLS_SatelliteInfo = Nothing
            Dim dt As DataTable = SqlHelper.ExecuteDatatable(String.Format("Select * from Satellite where ProgramCode = '{0}'", Funciones.sqlEscape(ProgramCode)), Me.ConnectionString)
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    oSatellite = Me.GetSatellite(dt.Rows(0))
                End If
            End If
            Return oSatellite
        End Function

        ''' <summary>
        ''' Every row is mapped in table order, and an empty table gives an empty list rather than
        ''' Nothing.
        ''' </summary>
        Public Function GetSatellites() As List(Of CLS_SatelliteInfo)
            Dim dt As DataTable = SqlHelper.ExecuteDatatable("Select * from Satellite", [GLOBAL].CONFIG.SystemConnectionString)
            Dim res As New List(Of CLS_SatelliteInfo)
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    For Each Row As DataRow In dt.Rows
                        res.Add(Me.GetSatellite(Row))
                    Next
                End If
            End If
            Return res
        End Function

        ''' <summary>
        ''' Same as the parameterless overload, but reads from the supplied connection string
        ''' instead of the global one.
        ''' </summary>
        Public Function GetSatellites(ConnectionString As String) As List(Of CLS_SatelliteInfo)
            Dim dt As DataTable = SqlHelper.ExecuteDatatable("Select * from Satellite", ConnectionString)
            Dim res As New List(Of CLS_SatelliteInfo)
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    For Each Row As DataRow In dt.Rows
                        res.Add(Me.GetSatellite(Row))
                    Next
                End If
            End If
            Return res
        End Function
#End Region

#Region "Registro/obtención de llaves"
        ''' <summary>
        ''' Builds one script that deletes any row for the code and inserts a fresh one. The new row
        ''' has SerialKey set to the text 'null', the server's GETDATE as CreationDate, Active = 1,
        ''' an encrypted expiration and the given Version. The script then rewrites placeholder
        ''' Mision rows with the program code. The method always returns True once SqlHelper
        ''' returns, so the result says nothing about rows affected.
        ''' </summary>
        Public Function RegisterSatellite(ProgramCode As String, Version As String) As Boolean
            If String.IsNullOrEmpty(ProgramCode) Then
                Throw New Exception("ProgramCode is required")
            End If

            ' The one-month expiration is computed from the local clock, while CreationDate comes
            ' from the database server's GETDATE.
            Dim currentDate As Date = Now

            Dim strSql As New StringBuilder
            strSql.AppendLine(String.Format("delete from satellite where ProgramCode='{0}'", Funciones.sqlEscape(ProgramCode)))
            strSql.AppendLine("GO")
            strSql.AppendLine("INSERT INTO [dbo].[Satellite] ([ProgramCode] ,[SerialKey] ,[CreationDate] ,[Active] ,[ExpirationDate] ,[Version])")
            strSql.AppendLine(String.Format("VALUES ('{0}', 'null', GETDATE(), 1, '{1}', '{2}')", Funciones.sqlEscape(ProgramCode), CLS_Encryption.Encrypt(Format(currentDate.AddMonths(1), "yyyy-MM-dd HH:mm")), Funciones.sqlEscape(Version)))
            strSql.AppendLine("GO")
            strSql.AppendLine("UPDATE [dbo].[Mision] ")
            ' Matches Mision rows equal to either placeholder and substitutes the program code for
            ' the text 'C_PROGRAMCODE_NO_DEFINIDO' within them.
            strSql.AppendLine(String.Format("SET Mision= REPLACE(Mision, 'C_PROGRAMCODE_NO_DEFINIDO','{0}') WHERE Mision.Mision='C_PROGRAMCODE_NO_DEFINIDO' OR Mision.Mision='C_ABREVIATURA_NO_DEFINIDA'  ", Funciones.sqlEscape(ProgramCode), Funciones.sqlEscape(Version)))

            SqlHelper.ExecuteNonQuery(strSql.ToString, Me.ConnectionString)

            Return True
        End Function

        ''' <summary>
        ''' Replaces the row for the code with one holding the encrypted serial key, a fixed
        ''' far-future expiration, Active = 1 and a NULL Version.
        ''' </summary>
        Public Function RegisterSatelliteSerialKey(ProgramCode As String, SerialKey As String) As Boolean
            If String.IsNullOrEmpty(ProgramCode) Then
                Throw New Exception("ProgramCode is required")
            End If

            If String.IsNullOrEmpty(SerialKey) Then
                Throw New Exception("Serial key is required")
            End If

            ' This far-future date is written as the encrypted expiration, so the license does not
            ' lapse in practice.
            Dim currentDate As Date = New Date(2999, 12, 12)

            Dim strSql As New StringBuilder
            strSql.AppendLine(String.Format("delete from satellite where ProgramCode='{0}'", Funciones.sqlEscape(ProgramCode)))
            strSql.AppendLine("GO")
            strSql.AppendLine("INSERT INTO [dbo].[Satellite] ([ProgramCode] ,[SerialKey] ,[CreationDate] ,[Active] ,[ExpirationDate] ,[Version])")
            strSql.AppendLine(String.Format("VALUES ('{0}', '{1}', GETDATE(), 1, '{2}', null)", Funciones.sqlEscape(ProgramCode), Funciones.sqlEscape(CLS_Encryption.Encrypt(SerialKey)), CLS_Encryption.Encrypt(Format(currentDate, "yyyy-MM-dd HH:mm"))))
            strSql.AppendLine("GO")
            strSql.AppendLine("UPDATE [dbo].[Mision] ")
            strSql.AppendLine(String.Format("update satellite set serialkey='{0}', expirationdate = '{1}' where programcode = '{2}'", Funciones.sqlEscape(CLS_Encryption.Encrypt(SerialKey)), CLS_Encryption.Encrypt(Format(currentDate, "yyyy-MM-dd HH:mm")), Funciones.sqlEscape(ProgramCode)))

            SqlHelper.ExecuteNonQuery(strSql.ToString, Me.ConnectionString)

            Return True
        End Function

        ''' <summary>
        ''' Same replacement as the two-argument overload, except that the caller supplies the
        ''' expiration, encrypted in the same "yyyy-MM-dd HH:mm" form that GetSatellite parses back.
        ''' </summary>
        Public Function RegisterSatelliteSerialKey(ProgramCode As String, SerialKey As String, ExpirationDate As Date) As Boolean
            If String.IsNullOrEmpty(ProgramCode) Then
                Throw New Exception("ProgramCode is required")
            End If

            If String.IsNullOrEmpty(SerialKey) Then
                Throw New Exception("Serial key is required")
            End If

            Dim strSql As New StringBuilder
            strSql.AppendLine(String.Format("delete from satellite where ProgramCode='{0}'", Funciones.sqlEscape(ProgramCode)))
            strSql.AppendLine("GO")
            strSql.AppendLine("INSERT INTO [dbo].[Satellite] ([ProgramCode] ,[SerialKey] ,[CreationDate] ,[Active] ,[ExpirationDate] ,[Version])")
            strSql.AppendLine(String.Format("VALUES ('{0}', '{1}', GETDATE(), 1, '{2}', null)", Funciones.sqlEscape(ProgramCode), Funciones.sqlEscape(CLS_Encryption.Encrypt(SerialKey)), CLS_Encryption.Encrypt(Format(ExpirationDate, "yyyy-MM-dd HH:mm"))))
            strSql.AppendLine("GO")
            strSql.AppendLine("UPDATE [dbo].[Mision] ")
            strSql.AppendLine(String.Format("update satellite set serialkey='{0}', expirationdate = '{1}' where programcode = '{2}'", Funciones.sqlEscape(CLS_Encryption.Encrypt(SerialKey)), CLS_Encryption.Encrypt(Format(ExpirationDate, "yyyy-MM-dd HH:mm")), Funciones.sqlEscape(ProgramCode)))

            SqlHelper.ExecuteNonQuery(strSql.ToString, Me.ConnectionString)

            Return True
        End Function

        ''' <summary>
        ''' Returns True whether or not a row existed for the code.
        ''' </summary>
        Public Function UnRegisterSatellite(ProgramCode As String) As Boolean
            Dim strSql As String = String.Format("Delete FROM Satellite Where [{0}]='{1}'", "ProgramCode", Funciones.sqlEscape(ProgramCode))
            Dim resultado As Integer = SqlHelper.ExecuteNonQuery(strSql, Me.ConnectionString)
            Return True
        End Function

        ''' <summary>
        ''' ExpirationDate is always written, while VerificationDate and LicenseEnabled are added
        ''' only when GetColumns lists them. For a table without LicenseEnabled, the SQL becomes
        ''' "UPDATE Satellite SET ExpirationDate = '…', VerificationDate = '…' WHERE
        ''' ProgramCode='X'". Returns the affected-row count from SqlHelper.
        ''' </summary>
        Public Function UpdateSatellite(ProgramCode As String, ExpirationDate As Date, VerificationDate As Date, LicenseEnabled As Boolean) As Integer
            Dim colms = Me.GetColumns()
            Dim sql As New Text.StringBuilder("UPDATE Satellite SET ")

            sql.AppendFormat("{0} = '{1}'", "ExpirationDate", CLS_Encryption.Encrypt(ExpirationDate.ToString("yyyy-MM-dd HH:mm")))
            ' GetColumns upper-cases the names, so the lookup key is upper-cased too to match.
            If colms.Contains("VerificationDate".ToUpper) Then
                sql.AppendFormat(", {0} = '{1}'", "VerificationDate", CLS_Encryption.Encrypt(VerificationDate.ToString("yyyy-MM-dd HH:mm")))
            End If
            If colms.Contains("LicenseEnabled".ToUpper) Then
                sql.AppendFormat(", {0} = '{1}'", "LicenseEnabled", CLS_Encryption.Encrypt(If(LicenseEnabled, "1", "0")))
            End If
            sql.AppendFormat(" WHERE {0}='{1}'", "ProgramCode", Funciones.sqlEscape(ProgramCode))
            Return SqlHelper.ExecuteNonQuery(sql.ToString, Me.ConnectionString)
        End Function


        ''' <summary>
        ''' Lists the Satellite table's column names from information_schema, upper-cased, using the
        ''' global connection string. Any failure is rethrown as a new Exception that carries only
        ''' the original message text, not the original exception.
        ''' </summary>
        Public Function GetColumns() As List(Of String)
            Try
                Dim strSql As String = New Text.StringBuilder("Select column_name from information_schema.columns where table_name = 'Satellite'").ToString
                Dim dt As DataTable = SqlHelper.ExecuteDatatable(strSql, [GLOBAL].CONFIG.SystemConnectionString)
                Dim cols As New List(Of String)
                For Each Row As DataRow In dt.Rows
                    cols.Add(Row("column_name").ToString.ToUpper)
                Next
                Return cols
            Catch ex As Exception
                Throw New Exception(String.Format("No ha sido posible obtener las columnas definidas ({0})", ex.Message))
            End Try
        End Function


#End Region

    End Class
End Namespace
