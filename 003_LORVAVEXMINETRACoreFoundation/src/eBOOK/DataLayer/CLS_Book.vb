' Provides shared helpers for books. They check a field name against the reserved list, count the
' rows of a book's header table, test whether rows exist there, and return fixed SQL text for
' variables and written entries. A book id is turned into its header table name through
' Functions.GetHeaderTableName. The name-based overload first resolves the name to an id with
' CLS_Conf_Bloq.GetBookId. Query errors are written to the console and rethrown as a new
' Exception, while isReservedName shows a message box instead.
Imports System.Windows.Forms
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.GLOBAL.CONFIG


Namespace eBOOK.DataLayer

    Public Class CLS_Book

        ''' <summary>
        ''' Both sides are trimmed and uppercased before comparing, so " nombre" matches "NOMBRE".
        ''' After an error such as a Nothing FieldName, the message box is shown and the function
        ''' ends without Return, which yields False.
        ''' </summary>
        Public Shared Function isReservedName(ByVal FieldName As String) As Boolean
            Try
                Dim Ids() As String = ModConfig.ReservedNames

                For i As Integer = 0 To Ids.Length - 1
                    If Ids(i).Trim.ToUpper = FieldName.Trim.ToUpper Then
                        Return True
                    End If

                Next

                Return False
            Catch ex As Exception
                MessageBox.Show("Error al ejecutar Function [" + ex.TargetSite.Name + "]. Message: " + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function

        ''' <summary>
        ''' The result is the row count of the header table, so a table with 12 rows gives 12. An
        ''' empty table name skips the query, and the function reaches its end without Return,
        ''' giving 0.
        ''' </summary>
        Public Shared Function GetLastAssignedDocumentNumber(ByVal BookId As Integer) As Integer
            Try

                Dim HeaderTableName As String = Functions.GetHeaderTableName(BookId)

                If String.IsNullOrEmpty(HeaderTableName) = False Then

                    Dim DT As DataTable = SqlHelper.ExecuteDatatable(String.Format("Select count(*) as Cantidad From [{0}]", HeaderTableName), LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)

                    If Not DT Is Nothing Then

                        If DT.Rows.Count > 0 Then
                            If Not IsDBNull(DT.Rows(0)("Cantidad")) Then
                                Dim Output As Integer = DT.Rows(0)("Cantidad")
                                Return Output
                            End If
                        End If
                    End If

                    Return 0
                End If


            Catch ex As Exception
                Dim txt_error As String = String.Format("Error al obtener el ultimo numero de documento a nivel de Libro. [{0}]", ex.Message)
                Console.WriteLine(txt_error)
                Throw New Exception(txt_error)
            End Try

        End Function

        Public Shared Function GetLastAssignedDocumentNumber(ByVal BookName As String) As Integer

            Try
                ' A new CLS_Conf_Bloq is created on each call only to resolve the id. An error in
                ' the inner overload is wrapped twice: once there and once here.
                Dim objetoout As Integer = GetLastAssignedDocumentNumber(New CLS_Conf_Bloq().GetBookId(BookName))

                Return objetoout
            Catch ex As Exception
                Dim txt_error As String = String.Format("Error al obtener el ultimo numero de documento a nivel de Libro. [{0}]", ex.Message)
                Console.WriteLine(txt_error)
                Throw New Exception(txt_error)
            End Try
        End Function

        Public Shared Function MinetraVariables() As String
            Return "select idr,dato,descripcion from variables"
        End Function

        Public Shared Function MinetraWrite(ByVal AssemblyBookId As String) As String
            ' The id arrives as text, is trimmed, and is parsed with the invariant culture, so "
            ' 42 " becomes 42. Non-numeric text throws a FormatException straight out of this
            ' method.
            Return String.Format("select Dato,Fecha from Escritos where Idbl_ = {0}", Integer.Parse(AssemblyBookId.Trim(), Globalization.CultureInfo.InvariantCulture))
        End Function

        ''' <summary>
        ''' The query wraps EXISTS in a CASE that returns '1' or '0' for rows whose idBl equals the
        ''' book id. CInt of that scalar compared with 1 gives the Boolean result.
        ''' </summary>
        Public Shared Function DocumentExistsInBook(ByVal BookId As Integer, ByVal DocumentId As Integer) As Boolean
            Try
                Dim HeaderTableName As String = Functions.GetHeaderTableName(BookId)

                If String.IsNullOrEmpty(HeaderTableName) = False Then

                    Dim sSQL As New System.Text.StringBuilder

                    sSQL.AppendLine(String.Format("Select Case Exists (SELECT 1 FROM [{0}] WHERE idBl = {1})", HeaderTableName, BookId))
                    sSQL.AppendLine("when true then '1'")
                    sSQL.AppendLine("Else '0'")
                    sSQL.AppendLine("End as Cantidad")

                    Dim Exists As Boolean = CInt(Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteScalar(sSQL.ToString(), LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)) = 1
                    Return Exists

                Else
                    ' An unknown book is thrown here and caught below, so its message ends up
                    ' nested inside the generic prefix.
                    Throw New Exception(String.Format("Error al validar la existencia del documento. BookId [{0}] No Existe.", BookId))
                End If

            Catch ex As Exception
                Dim txt_error As String = String.Format("Error al validar la existencia del documento. [{0}]", ex.Message)
                Console.WriteLine(txt_error)
                Throw New Exception(txt_error)
            End Try
        End Function

    End Class



End Namespace
