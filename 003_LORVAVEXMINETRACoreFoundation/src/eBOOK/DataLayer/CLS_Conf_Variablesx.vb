Imports LORVAVEX.MINETRA.CoreFoundation.Common
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL
Imports LORVAVEX.EVRERA.Funciones

Namespace eBOOK.DataLayer
    ''' <summary>
    ''' Maps one row of the Conf_Variables table, keyed by Id_Variable, to an object, and reads,
    ''' adds, changes and removes such rows through SQL text built by concatenation. The Id
    ''' constructor calls Fill to load a row. Insert, Update and Delete each write or act on the
    ''' current property values in one script run against the system connection string. FindBy
    ''' treats each property that differs from a freshly built instance as an equality filter, then
    ''' reloads every matching row through the Id constructor. Each catch block writes the error to
    ''' the console and throws again, so callers see every failure.
    ''' </summary>
    Public Class CLS_Conf_Variablesx
#Region "Atributos"
        ''' <summary>
        ''' Holds the Id_Variable key. Update, GetDeleteScript and Delete select their row by it.
        ''' Insert does not set it, so after Insert the caller must assign the returned key before
        ''' updating or deleting through this instance.
        ''' </summary>
        Public Property Id As Integer
        ''' <summary>
        ''' Strings start empty and integers start at 0. FindBy compares against these defaults to
        ''' decide which properties become filters, so changing a default changes what counts as not
        ''' set.
        ''' </summary>
        Public Property Variable As String = String.Empty
        Public Property Descripcion As String = String.Empty
        Public Property Tipo_Dato As String = String.Empty
        Public Property TablaDato As String = String.Empty
        Public Property Campo As String = String.Empty
        Public Property Comparativo As String = String.Empty
        Public Property DefValue As String = String.Empty
        Public Property Id_Conf As Integer
        Public Property HelpId As Integer
        Public Property EnvironmentVariable As Integer
#End Region
#Region "Metodos de Instancia"
        ''' <summary>
        ''' Leaves every property at its default. FindBy builds one as the baseline for its
        ''' comparisons, and callers can fill one in before Insert or use it as search criteria.
        ''' </summary>
        Public Sub New()
        End Sub
        ''' <summary>
        ''' Loads the row at once, so a non-positive Id makes the constructor throw.
        ''' </summary>
        Public Sub New(ByVal Id As Integer)
            Me.Fill(Id)
        End Sub
        Private Sub Fill(ByVal IdVariable As Integer)
            Try
                ' Ids of 0 or less are refused before any query runs. A positive Id with no
                ' matching row is not an error: the instance keeps its defaults, with Id still 0.
                If IdVariable > 0 Then
                    Dim dt As DataTable
                    ' The key is an Integer already checked as positive, so the concatenated text
                    ' holds only digits.
                    dt = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("SELECT * FROM Conf_Variables where Id_Variable = " & IdVariable, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                    If dt IsNot Nothing Then
                        If dt.Rows.Count > 0 Then
                            Dim dr As DataRow
                            ' Id_Variable is the key, so at most one row is expected and only the
                            ' first is read.
                            dr = dt.Rows(0)
                            With dr
                                ' A null text column comes back as an empty string, because
                                ' DBNull.ToString gives "" and the value is then trimmed.
                                Campo = dr("Campo").ToString.Trim
                                Comparativo = dr("Comparativo").ToString.Trim
                                DefValue = dr("DefValue").ToString.Trim
                                Descripcion = dr("Descripcion").ToString.Trim
                                ' A null integer column is skipped, so the property keeps 0.
                                If Not IsDBNull(dr("Id_Variable")) Then Id = dr("Id_Variable")
                                If Not IsDBNull(dr("Id_Conf")) Then Id_Conf = dr("Id_Conf")
                                If Not IsDBNull(dr("HelpId")) Then HelpId = dr("HelpId")
                                TablaDato = dr("TablaDato").ToString.Trim
                                Tipo_Dato = dr("Tipo_Dato").ToString.Trim
                                Variable = dr("Variable").ToString.Trim
                                If Not IsDBNull(dr("EnvironmentVariable")) Then EnvironmentVariable = dr("EnvironmentVariable")
                            End With
                        End If
                    End If
                Else
                    ' Reached for 0 and negative Ids. The catch below logs it and passes it on to
                    ' the caller.
                    Throw New Exception("Llave Primaria NULL")
                End If
            Catch ex As Exception
                ' Every failure here, including the refused key, is logged with the method name
                ' and rethrown, so the Id constructor never hands a partly filled instance back to
                ' its caller.
                Console.WriteLine("Error CLS_Conf_Variables.Fill " + ex.Message)
                Throw ex
            End Try
        End Sub
        Public Function Insert() As Integer
            Try
                Dim script As String
                ' The key column is not in the column list, so the database assigns it, and
                ' SCOPE_IDENTITY in the same batch returns the value created by this insert. Text
                ' columns go through sqlEscape and integer columns are written as CStr digits. The
                ' column list and the VALUES list must stay in the same order.
                script = "insert into [Conf_Variables] " + _
                        "([Variable], " + _
                        "[Descripcion], " + _
                        "[Tipo_Dato], " + _
                        "[TablaDato], " + _
                        "[Campo], " + _
                        "[Comparativo], " + _
                        "[DefValue], " + _
                        "[Id_Conf], " + _
                        "[HelpId], " + _
                        "[EnvironmentVariable]) " + _
                        "VALUES ( " + _
                        "" + sqlEscape(Variable) + ", " + _
                        "" + sqlEscape(Descripcion) + ", " + _
                        "" + sqlEscape(Tipo_Dato) + ", " + _
                        "" + sqlEscape(TablaDato) + ", " + _
                        "" + sqlEscape(Campo) + ", " + _
                        "" + sqlEscape(Comparativo) + ", " + _
                        "" + sqlEscape(DefValue) + ", " + _
                        "" + CStr(Id_Conf) + ", " + _
                        "" + CStr(HelpId) + ", " + _
                        "" + CStr(EnvironmentVariable) + ") " + _
                        "  SELECT SCOPE_IDENTITY()"
                ' The scalar is converted to Integer on return, and that value is the new key.
                Return SQLDisconectedSchema.ExecuteScalar(script, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
            Catch ex As Exception
                Dim msg As String
                msg = "Error Insertando Variable " + ex.Message
                Console.WriteLine(msg)
                Throw ex
            End Try
        End Function
        Public Function Update() As Integer
            Try
                Dim script As String
                ' Writes every column from the current properties, so a property left at its
                ' default overwrites the stored value with an empty string or 0. The row is chosen
                ' by Id, which must already hold the stored key.
                script = "update [Conf_Variables] set " + _
                "[Variable]=" + sqlEscape(Variable) + ", " + _
                "[Descripcion]=" + sqlEscape(Descripcion) + ", " + _
                "[Tipo_Dato]=" + sqlEscape(Tipo_Dato) + ", " + _
                "[TablaDato]=" + sqlEscape(TablaDato) + ", " + _
                "[Campo]=" + sqlEscape(Campo) + ", " + _
                "[Comparativo]=" + sqlEscape(Comparativo) + ", " + _
                "[DefValue]=" + sqlEscape(DefValue) + ", " + _
                "[Id_Conf]=" + CStr(Id_Conf) + ", " + _
                "[HelpId]=" + CStr(HelpId) + ", " + _
                "[EnvironmentVariable]=" + CStr(EnvironmentVariable) + _
                " where Id_Variable = " + CStr(Id)
                Return SQLDisconectedSchema.ExecuteScalar(script, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
            Catch ex As Exception
                Dim msg As String
                msg = "Error Actualizando Variable " + ex.Message
                Console.WriteLine(msg)
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Only builds the statement and does not run it, so it can be combined with other text.
        ''' Delete appends a row count query to it.
        ''' </summary>
        Public Function GetDeleteScript() As String
            Try
                Dim script As String
                script = _
                    "DELETE FROM [Conf_Variables] " + _
                    "WHERE Id_Variable = " + CStr(Id) + " "
                Return script
            Catch ex As Exception
                Dim msg As String
                msg = "Error Generando Script para Borrar VAriables " + ex.Message
                Console.WriteLine(msg)
                ' Unlike Fill, Insert and Update, this catch throws a new exception that carries
                ' only the message, not the original exception. Delete does the same.
                Throw New Exception(msg)
            End Try
        End Function
        ''' <summary>
        ''' Runs the statement from GetDeleteScript for the current Id and returns the count of
        ''' removed rows.
        ''' </summary>
        Public Function Delete() As Integer
            Try
                ' @@ROWCOUNT reports the rows removed by the DELETE, so the result is 0 when no
                ' row has this Id.
                Return SQLDisconectedSchema.ExecuteScalar(GetDeleteScript() + " SELECT @@ROWCOUNT", LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
            Catch ex As Exception
                Dim msg As String
                msg = "Error Borrando Variable " + ex.Message
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function
#End Region
#Region "Metodos Compartidos"
        ''' <summary>
        ''' Builds a Where clause from the properties of the argument that differ from a fresh
        ''' instance, ignoring case and surrounding spaces in the comparison, and returns the
        ''' matching rows as loaded instances. For example, Campo "A" and Id_Conf 3, with all else
        ''' default, give " Where [Campo]='A' and [Id_Conf]=3". A property set to its default, such
        ''' as HelpId 0 or an all-space text, adds no condition, so those values cannot be searched
        ''' for.
        ''' </summary>
        Shared Function FindBy(ByVal Variable As CLS_Conf_Variablesx) As List(Of CLS_Conf_Variablesx)
            Dim script As String
            script = String.Empty
            Dim dt As DataTable
            Dim lst As List(Of CLS_Conf_Variablesx) = Nothing
            Try
                If Variable IsNot Nothing Then
                    ' Reference object whose defaults decide which properties of the argument
                    ' count as set.
                    Dim DefaultVariable As New CLS_Conf_Variablesx
                    With Variable
                        'campo
                        If .Campo.Trim.ToUpper <> DefaultVariable.Campo.Trim.ToUpper Then
                            ' The first condition found opens the clause and each later one is
                            ' joined with " and ", so conditions come out in the order of these
                            ' blocks.
                            If script.Trim = String.Empty Then
                                ' Single quotes are doubled so that the value stays inside its
                                ' string literal.
                                script += "[Campo]='" + .Campo.Trim.Replace("'", "''") + "'"
                            Else
                                script += " and [Campo]='" + .Campo.Trim.Replace("'", "''") + "'"
                            End If
                        End If
                        'comparativo
                        If .Comparativo.Trim.ToUpper <> DefaultVariable.Comparativo.Trim.ToUpper Then
                            If script.Trim = String.Empty Then
                                script += "[Comparativo]='" + .Comparativo.Trim.Replace("'", "''") + "'"
                            Else
                                script += " and [Comparativo]='" + .Comparativo.Trim.Replace("'", "''") + "'"
                            End If
                        End If
                        'DefValue
                        If .DefValue.Trim.ToUpper <> DefaultVariable.DefValue.Trim.ToUpper Then
                            If script.Trim = String.Empty Then
                                script += "[DefValue]='" + .DefValue.Trim.Replace("'", "''") + "'"
                            Else
                                script += " and [DefValue]='" + .DefValue.Trim.Replace("'", "''") + "'"
                            End If
                        End If
                        'Descripcion
                        If .Descripcion.Trim.ToUpper <> DefaultVariable.Descripcion.Trim.ToUpper Then
                            If script.Trim = String.Empty Then
                                script += "[Descripcion]='" + .Descripcion.Trim.Replace("'", "''") + "'"
                            Else
                                script += " and [Descripcion]='" + .Descripcion.Trim.Replace("'", "''") + "'"
                            End If
                        End If
                        'HelpId
                        If .HelpId <> DefaultVariable.HelpId Then
                            If script.Trim = String.Empty Then
                                script += "[HelpId]=" + CStr(.HelpId)
                            Else
                                script += " and [HelpId]=" + CStr(.HelpId)
                            End If
                        End If
                        'Id_Variable
                        If .Id <> DefaultVariable.Id Then
                            If script.Trim = String.Empty Then
                                script += "[Id_Variable]=" + CStr(.Id)
                            Else
                                script += " and [Id_Variable]=" + CStr(.Id)
                            End If
                        End If
                        'Id_Conf
                        If .Id_Conf <> DefaultVariable.Id_Conf Then
                            If script.Trim = String.Empty Then
                                script += "[Id_Conf]=" + CStr(.Id_Conf)
                            Else
                                script += " and [Id_Conf]=" + CStr(.Id_Conf)
                            End If
                        End If
                        'TablaDato
                        If .TablaDato.Trim.ToUpper <> DefaultVariable.TablaDato.Trim.ToUpper Then
                            If script.Trim = String.Empty Then
                                ' Unlike the four text filters above, TablaDato, Tipo_Dato and
                                ' Variable are not trimmed before use. A value with surrounding
                                ' spaces is therefore matched with those spaces kept.
                                script += "[TablaDato]='" + .TablaDato.Replace("'", "''") + "'"
                            Else
                                script += " and [TablaDato]='" + .TablaDato.Replace("'", "''") + "'"
                            End If
                        End If
                        'Tipo_Dato
                        If .Tipo_Dato.Trim.ToUpper <> DefaultVariable.Tipo_Dato.Trim.ToUpper Then
                            If script.Trim = String.Empty Then
                                script += "[Tipo_Dato]='" + .Tipo_Dato.Replace("'", "''") + "'"
                            Else
                                script += " and [Tipo_Dato]='" + .Tipo_Dato.Replace("'", "''") + "'"
                            End If
                        End If
                        'Variable
                        If .Variable.Trim.ToUpper <> DefaultVariable.Variable.Trim.ToUpper Then
                            If script.Trim = String.Empty Then
                                script += "[Variable]='" + .Variable.Replace("'", "''") + "'"
                            Else
                                script += " and [Variable]='" + .Variable.Replace("'", "''") + "'"
                            End If
                        End If
                    End With
                    If script.Trim <> String.Empty Then
                        ' The clause starts with a space so that it can follow the table name
                        ' directly in the query below.
                        script = " Where " + script
                    End If
                    ' With every field at its default there is no Where clause, so the query
                    ' returns the whole table. When no row matches, the method returns Nothing
                    ' rather than an empty list.
                    dt = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("select * from [Conf_Variables] " + script, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                    If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                        ' The list is created only after rows were found. If every found row had a
                        ' null key, the result is an empty list rather than Nothing.
                        lst = New List(Of CLS_Conf_Variablesx)
                        For Each dr As DataRow In dt.Rows
                            If Not IsDBNull(dr("Id_Variable")) Then
                                ' Each match is reloaded through the Id constructor, so a search
                                ' that finds N rows runs N more queries. Rows with a null
                                ' Id_Variable are left out.
                                lst.Add(New CLS_Conf_Variablesx(dr("Id_Variable")))
                            End If
                        Next
                    End If
                Else
                    ' A Nothing argument is rejected. Pass a fresh instance to list every row.
                    Throw New Exception("NULL")
                End If
            Catch ex As Exception
                ' A failed query, the rejected Nothing argument or a failed reload of one row all
                ' end here. They are logged and rethrown, so no partial list is returned.
                Console.WriteLine("Error Buscando Variables " + ex.Message)
                Throw ex
            End Try
            ' One instance per row with a key, in the order the query returned the rows.
            Return lst
        End Function
#End Region
    End Class
End Namespace
