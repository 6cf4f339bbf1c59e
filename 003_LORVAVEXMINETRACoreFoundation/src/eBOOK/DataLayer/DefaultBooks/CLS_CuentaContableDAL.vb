Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.ModEnums

Namespace eBook.DataLayer.DefaultBooks
    Partial Public Class CLS_CuentaContableDAL
        ''' <summary>
        ''' Used as the book identifier whenever BookId is not positive, and as a fixed table name
        ''' in GetCuentasContablesExt. GetCuentasByCtaPadre and GetCuentaByDescripcion resolve their
        ''' table from this name even when BookId is set.
        ''' </summary>
        Public Const BookName As String = "eCuentaContable"
        ''' <summary>
        ''' Read only by ObtenerSubCuentasDeUnaCtaMayor. Its inner subquery names this table
        ''' directly, while its outer query uses the table resolved from BookId or BookName.
        ''' </summary>
        Public Const HeaderTableName As String = "eCuentaContable"

        ''' <summary>
        ''' ConnectionString is filled only when CONFIG exists and holds a non-empty system
        ''' connection string; otherwise it stays Nothing until a caller assigns it. GetCuentaInfo
        ''' by Id, DeleteCuenta, DeleteCuentaCatalogo, GetCuentaPadre, obtieneSiguienteCtaDeMayor,
        ''' ObtenerSubCuentasDeUnaCtaMayor, GetOrCreateViewRelacCuentaDepto and
        ''' CreateActualizaNivelesCuenta read CONFIG.SystemConnectionString directly. Assigning this
        ''' property therefore redirects only the other methods.
        ''' </summary>
        Public Sub New()
            If CONFIG IsNot Nothing AndAlso (Not String.IsNullOrEmpty(CONFIG.SystemConnectionString)) Then
                ConnectionString = CONFIG.SystemConnectionString.ToString()
            End If

        End Sub

        ''' <summary>
        ''' In every IIf(BookId &gt; 0, BookId, BookName) call, a positive value selects the book by
        ''' its numeric id, and zero or a negative value falls back to BookName. GetCuentasNivel8
        ''' takes its own BookId parameter, which hides this property inside it.
        ''' </summary>
        Public Property BookId As Integer
        Public Property ConnectionString As String

        ''' <summary>
        ''' Entrega los valores de binding para los Combobox del catálogo de cuentas contables
        ''' </summary>
        ''' <param name="BookName"></param>
        Public Shared Function GetBindingCuentas(BookName As String, FieldName As String, FieldDescription As String) As Integer
            ' The BookName parameter hides the class constant here. All three arguments go
            ' unchanged to CLS_TAB_EST.GetBindingId, and its integer is returned as is.
            Dim bookTAB_EST As New CLS_TAB_EST
            Return bookTAB_EST.GetBindingId(BookName, FieldName, FieldDescription)
        End Function

        ''' <summary>
        ''' Inserta una cuenta y retorna el Identificador
        ''' </summary>
        ''' <param name="Cuenta"></param>
        ''' <returns></returns>
        Public Function Insert(Cuenta As EntityObjects.DefaultBooks.CLS_CuentaContableInfo) As Integer
            ' Each entity property becomes a CLS_FieldValues triple of column name, value and
            ' FieldType, and the whole list goes to InsertinBook in one call. The integer that
            ' InsertinBook returns is this method's result. Id is not among the fields sent.
            Try
                ' A Nothing entity throws here, and the Catch below turns it into a message
                ' prefixed with "Insert:" and a newline.
                If Cuenta IsNot Nothing Then
                    Dim Fields As New List(Of CoreFoundation.Common.DataLayer.CLS_FieldValues)
                    With Cuenta
                        ' Keys and codes are tagged Clave (CveCtaContable, CategoriaCuenta,
                        ' CveCtaEquivalencia, CodAgrupacionSAT, CodigoBancoSAT, CtaBeneficiario).
                        ' TipoCuenta, NivelSum and IdCuentaPadre use Numero, and labels use Texto.
                        ' The tag travels with each value to InsertinBook.
                        Fields.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.CveCtaContable, .CveCtaContable, FieldType.Clave))
                        Fields.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.Descripcion, .Descripcion, FieldType.Texto))
                        Fields.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.TipoCuenta, .TipoCuenta, FieldType.Numero))
                        Fields.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.NivelSum, .NivelSum, FieldType.Numero))
                        Fields.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.CategoriaCuenta, .CategoriaCuenta, FieldType.Clave))
                        Fields.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.CveCtaEquivalencia, .CveCtaEquivalencia, FieldType.Clave))
                        Fields.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.CodAgrupacionSAT, .CodAgrupacionSAT, FieldType.Clave))
                        Fields.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.CodigoBancoSAT, .CodigoBancoSAT, FieldType.Clave))
                        Fields.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.CtaBeneficiario, .CtaBeneficiario, FieldType.Clave))
                        Fields.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.IdCuentaPadre, .IdCuentaPadre, FieldType.Numero))
                        Fields.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.Nivel1, .Nivel1, FieldType.Texto))
                        Fields.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.Nivel2, .Nivel2, FieldType.Texto))
                        Fields.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.Nivel3, .Nivel3, FieldType.Texto))
                        Fields.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.Nivel4, .Nivel4, FieldType.Texto))
                        Fields.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.Nivel5, .Nivel5, FieldType.Texto))
                        Fields.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.Nivel6, .Nivel6, FieldType.Texto))
                        Fields.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.Nivel7, .Nivel7, FieldType.Texto))
                        Fields.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.Nivel8, .Nivel8, FieldType.Texto))
                        Fields.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.TextoNivel1, .TextoNivel1, FieldType.Texto))
                        Fields.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.TextoNivel2, .TextoNivel2, FieldType.Texto))
                        Fields.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.TextoNivel3, .TextoNivel3, FieldType.Texto))
                        Fields.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.TextoNivel4, .TextoNivel4, FieldType.Texto))
                        Fields.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.TextoNivel5, .TextoNivel5, FieldType.Texto))
                        Fields.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.TextoNivel6, .TextoNivel6, FieldType.Texto))
                        Fields.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.TextoNivel7, .TextoNivel7, FieldType.Texto))
                        Fields.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.TextoNivel8, .TextoNivel8, FieldType.Texto))
                        ' EsDolares is the only SiNo-tagged field; getInfo reads it back with
                        ' CBool.
                        Fields.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.EsDolares, .EsDolares, FieldType.SiNo))
                        Fields.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.CveCtaComplementaria, .CveCtaComplementaria, FieldType.Texto))

                    End With
                    ' IIf evaluates both branches and returns Object, so InsertinBook receives
                    ' either the Integer BookId or the String BookName. With BookId 0 it receives
                    ' "eCuentaContable".
                    Return eBOOK.DataLayer.Functions.InsertinBook(IIf(BookId > 0, BookId, BookName), Fields, Nothing, ConnectionString)
                Else
                    Throw New Exception("No se ha definido la información de la cuenta a insertar.")
                End If
            Catch ex As Exception
                ' Most catch blocks in this class follow this pattern: write the message to the
                ' console, then throw a new Exception whose text is the method label, a newline
                ' and the original message. Only that text is carried forward, not the original
                ' exception object.
                Console.WriteLine($"Insert:{vbNewLine}{ex.Message}")
                Throw New Exception($"Insert:{vbNewLine}{ex.Message}")
            End Try
        End Function

        ''' <summary>
        ''' Entrega la información de la cuenta que se solicita través de la Clave de la Cuenta
        ''' </summary>
        ''' <param name="CveCtaContable">Clave de la Cuenta</param>
        ''' <returns></returns>
        Public Function GetCuentaInfo(CveCtaContable As String) As EntityObjects.DefaultBooks.CLS_CuentaContableInfo
            ' Stays Nothing when the query returns no rows, so callers must test the result for
            ' Nothing.
            Dim CLinfo As EntityObjects.DefaultBooks.CLS_CuentaContableInfo = Nothing
            Try
                ' The table name is resolved on every call through Functions.GetHeaderTableName
                ' rather than cached, so a change to BookId takes effect on the next call.
                Dim strHeaderTableName As String = Functions.GetHeaderTableName(IIf(BookId > 0, BookId, BookName), ConnectionString)
                ' The key is escaped by SqlText and quoted: key 102'A becomes a filter equal to
                ' '102''A'. When several rows share the key, only the first returned row is
                ' mapped.
                Dim res As DataTable = SqlHelper.ExecuteDatatable( _
                    String.Format("Select * From {0} Where {1} = '{2}'", strHeaderTableName, eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.CveCtaContable, SqlText(CveCtaContable)), ConnectionString)
                If res IsNot Nothing AndAlso res.Rows.Count > 0 Then
                    CLinfo = getInfo(res.Rows(0))
                End If
            Catch ex As Exception
                Console.WriteLine($"GetCuentaInfo:{vbNewLine}{ex.Message}")
                Throw New Exception($"GetCuentaInfo:{vbNewLine}{ex.Message}")
            End Try
            Return CLinfo
        End Function

        ''' <summary>
        ''' Entrega la información de la cuenta que se solicita través del Id de la Cuenta
        ''' </summary>
        ''' <param name="Id">Identificador de la Cuenta</param>
        ''' <returns></returns>
        Public Function GetCuentaInfo(Id As Integer) As EntityObjects.DefaultBooks.CLS_CuentaContableInfo
            Dim CLinfo As EntityObjects.DefaultBooks.CLS_CuentaContableInfo = Nothing
            Try
                ' Unlike the key overload, both the table-name lookup and the query use
                ' CONFIG.SystemConnectionString and ignore the ConnectionString property.
                Dim strHeaderTableName As String = Functions.GetHeaderTableName(IIf(BookId > 0, BookId, BookName), CONFIG.SystemConnectionString)
                ' The Id is formatted as an unquoted integer literal, so Id 25 yields a filter of
                ' = 25 on the Id column.
                Dim res As DataTable = SqlHelper.ExecuteDatatable( _
                    String.Format("Select * From {0} Where {1} = {2}", strHeaderTableName, eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.Id, Id), CONFIG.SystemConnectionString)
                If res IsNot Nothing AndAlso res.Rows.Count > 0 Then
                    CLinfo = getInfo(res.Rows(0))
                End If
            Catch ex As Exception
                Console.WriteLine($"GetCuentaInfo:{vbNewLine}{ex.Message}")
                Throw New Exception($"GetCuentaInfo:{vbNewLine}{ex.Message}")
            End Try
            Return CLinfo
        End Function

        ''' <summary>
        ''' Entrega la información de la cuenta definida en el registro en la forma de CLS_CuentaContableInfo
        '''  Función implementada únicamente para simplificar el código.
        ''' </summary>
        ''' <param name="DataRow">Objeto DataRow que contiene la información de la cuenta</param>
        ''' <returns></returns>
        Private Function getInfo(DataRow As DataRow) As EntityObjects.DefaultBooks.CLS_CuentaContableInfo
            ' Maps one catalog row onto a new CLS_CuentaContableInfo. Every listed column must
            ' exist in the row's table, because DataRow.Item throws for an unknown column name,
            ' and that error is rewrapped below. Text columns are read through ToString, so DBNull
            ' becomes an empty string. Numeric and Boolean columns are assigned only when
            ' non-null, otherwise the entity keeps its own defaults.
            Dim CLinfo As EntityObjects.DefaultBooks.CLS_CuentaContableInfo = Nothing
            Try
                If DataRow IsNot Nothing Then
                    CLinfo = New EntityObjects.DefaultBooks.CLS_CuentaContableInfo
                    With CLinfo
                        ' Id is guarded against DBNull and converted with CInt; a non-numeric
                        ' value throws and is rewrapped.
                        If Not IsDBNull(DataRow.Item(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.Id)) Then
                            .Id = CInt(DataRow.Item(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.Id))
                        End If

                        .CveCtaContable = DataRow.Item(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.CveCtaContable).ToString

                        .Descripcion = DataRow.Item(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.Descripcion).ToString
                        If Not IsDBNull(DataRow.Item(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.TipoCuenta)) Then
                            ' CShort requires the stored value to fit the 16-bit signed range. A
                            ' larger number raises an overflow that reaches the caller as a
                            ' wrapped message.
                            .TipoCuenta = CShort(DataRow.Item(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.TipoCuenta))
                        End If
                        If Not IsDBNull(DataRow.Item(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.NivelSum)) Then
                            .NivelSum = CShort(DataRow.Item(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.NivelSum))
                        End If
                        .CategoriaCuenta = DataRow.Item(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.CategoriaCuenta).ToString
                        .CveCtaEquivalencia = DataRow.Item(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.CveCtaEquivalencia).ToString
                        .CodAgrupacionSAT = DataRow.Item(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.CodAgrupacionSAT).ToString
                        .CodigoBancoSAT = DataRow.Item(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.CodigoBancoSAT).ToString
                        ' Only CtaBeneficiario is trimmed. The other text columns keep any
                        ' trailing padding, so a fixed-width value 'ABC   ' stays 'ABC   '.
                        .CtaBeneficiario = DataRow.Item(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.CtaBeneficiario).ToString.Trim
                        .Nivel1 = DataRow.Item(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.Nivel1).ToString
                        .Nivel2 = DataRow.Item(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.Nivel2).ToString
                        .Nivel3 = DataRow.Item(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.Nivel3).ToString
                        .Nivel4 = DataRow.Item(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.Nivel4).ToString
                        .Nivel5 = DataRow.Item(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.Nivel5).ToString
                        .Nivel6 = DataRow.Item(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.Nivel6).ToString
                        .Nivel7 = DataRow.Item(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.Nivel7).ToString
                        .Nivel8 = DataRow.Item(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.Nivel8).ToString
                        .TextoNivel1 = DataRow.Item(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.TextoNivel1).ToString
                        .TextoNivel2 = DataRow.Item(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.TextoNivel2).ToString
                        .TextoNivel3 = DataRow.Item(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.TextoNivel3).ToString
                        .TextoNivel4 = DataRow.Item(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.TextoNivel4).ToString
                        .TextoNivel5 = DataRow.Item(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.TextoNivel5).ToString
                        .TextoNivel6 = DataRow.Item(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.TextoNivel6).ToString
                        .TextoNivel7 = DataRow.Item(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.TextoNivel7).ToString
                        .TextoNivel8 = DataRow.Item(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.TextoNivel8).ToString

                        If Not IsDBNull(DataRow.Item(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.IdCuentaPadre)) Then
                            ' IdCuentaPadre goes through ToString before CInt, so a stored 12
                            ' becomes the string "12" and then the integer 12.
                            .IdCuentaPadre = CInt(DataRow.Item(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.IdCuentaPadre).ToString)
                        End If
                        If Not IsDBNull(DataRow.Item(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.EsDolares)) Then
                            ' A bit column's ToString gives "True" or "False", which CBool parses
                            ' back to the Boolean.
                            .EsDolares = CBool(DataRow.Item(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.EsDolares).ToString)
                        End If
                        ' Unlike the other text columns, CveCtaComplementaria is assigned only
                        ' when non-null. A DBNull therefore leaves the entity's default rather
                        ' than an empty string.
                        If Not IsDBNull(DataRow.Item(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.CveCtaComplementaria)) Then
                            .CveCtaComplementaria = DataRow.Item(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.CveCtaComplementaria).ToString
                        End If
                    End With
                Else
                    ' Raised inside the Try, so it is caught just below and rethrown with the
                    ' "GetCuentaInfo:" label. A mapping error under GetCuentaInfo is wrapped
                    ' twice: "GetCuentaInfo:", newline, "GetCuentaInfo:", newline, then the
                    ' original text.
                    Throw New Exception("No se recibió un objeto DataRow válido.")
                End If
            Catch ex As Exception
                Console.WriteLine($"GetCuentaInfo:{vbNewLine}{ex.Message}")
                Throw New Exception($"GetCuentaInfo:{vbNewLine}{ex.Message}")
            End Try
            Return CLinfo
        End Function


        ''' <summary>
        ''' Entrega la tabla de información para ayuda simplificada de las cuentas contables
        ''' </summary>
        ''' <returns></returns>
        Public Function GetSimpleHelpTable() As DataTable
            ' Returns every row of the resolved table, projected to IdEstado, CveCtaContable and
            ' Descripcion. There is no ORDER BY, so row order is whatever the database returns.
            ' The resolved table must have those three column names.
            Dim res As DataTable
            Try
                Dim strHeaderTableName As String = Functions.GetHeaderTableName(IIf(BookId > 0, BookId, BookName), ConnectionString)
                res = SqlHelper.ExecuteDatatable( _
                     String.Format("SELECT IdEstado, CveCtaContable, Descripcion FROM {0}", strHeaderTableName), ConnectionString)
            Catch ex As Exception
                Console.WriteLine($"GetSimpleHelpTable:{vbNewLine}{ex.Message}")
                Throw New Exception($"GetSimpleHelpTable:{vbNewLine}{ex.Message}")
            End Try
            Return res
        End Function

        ''' <summary>
        ''' The level number is spliced into a column name, so Nivel 3 yields Where Nivel3 Is Not
        ''' Null. The entity exposes Nivel1 through Nivel8. Any other number names a column the
        ''' table must have, or the query fails and is rewrapped.
        ''' </summary>
        Public Function GetCuentasNivelX(ByVal Nivel As Integer) As DataTable
            Dim res As DataTable
            Try
                Dim strHeaderTableName As String = Functions.GetHeaderTableName(IIf(BookId > 0, BookId, BookName), ConnectionString)
                res = SqlHelper.ExecuteDatatable( _
                     String.Format("Select * From {0} Where Nivel{1} Is Not Null", strHeaderTableName, Nivel), ConnectionString)
            Catch ex As Exception
                Console.WriteLine($"GetCuentasNivelX:{vbNewLine}{ex.Message}")
                Throw New Exception($"GetCuentasNivelX:{vbNewLine}{ex.Message}")
            End Try
            Return res
        End Function

        ''' <summary>
        ''' Resolves the table from the BookId argument, not the property. Returns Nothing instead
        ''' of querying when no table name comes back; otherwise returns the rows with a non-null
        ''' NivelSum. There is no Try block, so errors reach the caller unwrapped.
        ''' </summary>
        Public Function GetCuentasNivel8(BookId As Integer) As DataTable
            Dim strHeaderTableName As String = Functions.GetHeaderTableName(BookId, ConnectionString)

            Return If(Not String.IsNullOrEmpty(strHeaderTableName), SqlHelper.ExecuteDatatable( _
                   String.Format("Select * From {0} Where {1} is Not Null ", strHeaderTableName, eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.NivelSum), ConnectionString), Nothing)

        End Function

        ''' <summary>
        ''' Runs two queries: first it finds the parent row whose key equals CtaPadre, then it
        ''' returns all rows whose IdCuentaPadre equals that parent's Id. Returns Nothing when the
        ''' table name is empty or no parent matches; otherwise returns a table that may be empty.
        ''' The table is always resolved from BookName.
        ''' </summary>
        Public Function GetCuentasByCtaPadre(ByVal CtaPadre As String) As DataTable
            Dim strHeaderTableName As String = Functions.GetHeaderTableName(BookName, ConnectionString)
            '2016/08/02-se verifica si la cuenta Contable Padre Existe
            If Not String.IsNullOrEmpty(strHeaderTableName) Then
                Dim res As DataTable = SqlHelper.ExecuteDatatable(
                    String.Format("Select * From {0} Where {1} = '{2}'", strHeaderTableName, eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.CveCtaContable, SqlText(CtaPadre)), ConnectionString)
                If res IsNot Nothing AndAlso res.Rows.Count > 0 Then
                    ' The parent Id is written as a quoted literal, so Id 15 produces
                    ' IdCuentaPadre = '15', which SQL Server converts when the column is numeric.
                    ' Only the first parent row's Id is used.
                    Return SqlHelper.ExecuteDatatable(
                   String.Format("Select * From {0} Where {1} = '{2}'", strHeaderTableName, eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.IdCuentaPadre, res.Rows(0).Item(ColumnName.Id)), ConnectionString)
                End If
            End If
            Return Nothing
        End Function

        ''' <summary>
        ''' Matches descriptions that contain the text anywhere, so "Banco" matches "Bancos
        ''' nacionales". SqlText escapes only quotes, so % and _ in the input still act as LIKE
        ''' wildcards, and an empty string yields '%%', matching every non-null description. Returns
        ''' Nothing when no table name resolves.
        ''' </summary>
        Public Function GetCuentaByDescripcion(ByVal Descripcion As String) As DataTable
            Dim strHeaderTableName As String = Functions.GetHeaderTableName(BookName, ConnectionString)
            Return If(Not String.IsNullOrEmpty(strHeaderTableName), SqlHelper.ExecuteDatatable(
                   String.Format("Select * From {0} Where {1} like '%{2}%'", strHeaderTableName, eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.Descripcion, SqlText(Descripcion)), ConnectionString), Nothing)

        End Function

        ''' <summary>
        ''' Deletes from eCuentaContable by key after two checks and returns the ExecuteNonQuery
        ''' result, or 0. The first check runs only when the number of rows carrying the key equals
        ''' TipoCuentaContable.Personalisada; the second always runs unless the first returns. Every
        ''' query here uses CONFIG.SystemConnectionString and names eCuentaContable literally.
        ''' </summary>
        Public Function DeleteCuenta(CveCtaContable As String) As Integer
            Dim res As Integer = 0
            Try
                Dim strHeaderTableName As String = Functions.GetHeaderTableName(IIf(BookId > 0, BookId, BookName), CONFIG.SystemConnectionString)
                'Verifica que no cuente con movimientos
                '1. si es un catálogo de Cuentas Contables del Usuario (de la Herramienta)
                If CInt(SqlHelper.ExecuteScalar(String.Format("Select Isnull(Count(*),0) From eCuentaContable Where CveCtaContable = '{0}'", SqlText(CveCtaContable)), CONFIG.SystemConnectionString)) = eBook.DataLayer.Enums.TipoCuentaContable.Personalisada Then
                    ' Rereads the rows with that key. If none come back, the delete runs at once
                    ' and its result is returned, skipping the balance check below. Otherwise each
                    ' row is listed in the error message.
                    Dim dtCuentas As DataTable = SqlHelper.ExecuteDatatable(String.Format("Select * From eCuentaContable Where CveCtaContable = '{0}'", SqlText(CveCtaContable)), CONFIG.SystemConnectionString)
                    If dtCuentas Is Nothing Or dtCuentas.Rows.Count <= 0 Then
                        Return SqlHelper.ExecuteNonQuery(String.Format("Delete From eCuentaContable Where CveCtaContable = '{0}'", SqlText(CveCtaContable)), CONFIG.SystemConnectionString)
                    Else
                        Dim sbError As New Text.StringBuilder
                        For Each Cta As DataRow In dtCuentas.Rows
                            ' The company name in the message is read from the column named by
                            ' eCatalogo.DataLayer.ColumnName.Descripcion in each row.
                            sbError.AppendLine(String.Format("La cuenta '{0}' pertenece a la empresa '{1}'", Cta("CveCtaContable"), Cta(eCatalogo.DataLayer.ColumnName.Descripcion)))
                        Next
                        Throw New Exception(String.Format("{0}{1}", "No es posible eliminar la cuenta debido a que pertenecen a una EMPRESA:" + vbNewLine, sbError.ToString))
                    End If
                End If


                'Es de Balanza 
                Dim IdSaldoInicialCuenta As Integer = SqlHelper.ExecuteScalar(String.Format("Select [IdRelacionCtas] From eRelacionCuentaEmp Where CveCtaEmpresa = '{0}'", SqlText(CveCtaContable)), CONFIG.SystemConnectionString)
                ' The relation id found for the key in eRelacionCuentaEmp fills both placeholders,
                ' naming a table and its filter: id 7 gives Select * From eSaldosIniciales7Cta
                ' Where IdCuenta = 7. When no relation row exists, the scalar converts to 0,
                ' giving eSaldosIniciales0Cta.
                Dim dtSaldosIniciales As DataTable = SqlHelper.ExecuteDatatable(String.Format("Select * From eSaldosIniciales{0}Cta Where IdCuenta = {0}", IdSaldoInicialCuenta), CONFIG.SystemConnectionString)
                If dtSaldosIniciales IsNot Nothing AndAlso dtSaldosIniciales.Rows.Count > 0 Then
                    ' Any row in that table blocks the delete.
                    Throw New Exception(String.Format("EXISTEN MOVIMIENTOS PARA EL SALDO INICIAL: NO PUEDE ELIMINARSE LA CUENTA"))
                End If
                ' Reached only when the first check was skipped and no initial-balance rows were
                ' found.
                res = SqlHelper.ExecuteNonQuery(String.Format("Delete From eCuentaContable Where CveCtaContable = '{0}'", SqlText(CveCtaContable)), CONFIG.SystemConnectionString)
            Catch ex As Exception
                Console.WriteLine($"DeleteCuenta:{vbNewLine}{ex.Message}")
                Throw New Exception($"DeleteCuenta:{vbNewLine}{ex.Message}")
            End Try
            Return res
        End Function

        ''' <summary>
        ''' Confirma si existe la CuentaContable del Catálogo del Sistema y en caso de existir actualiza la Cuenta del Catálogo del Usuario.
        ''' Nota:Se implementa así debido a que ESTE PROCEDIMIENTO DE ELIMINAR OPERA PARA TODOS LOS CATALOGOS DE CUENTAS CONTABLES (el del Sistema y el del usuario)
        ''' </summary>
        ''' <param name="CveCtaContable"></param>
        ''' <returns></returns>
        Public Function DeleteCuentaCatalogo(CveCtaContable As String, IsAccountingCatalog As Boolean) As Integer
            ' Deletes an account from the resolved catalog and picks its checks by the account's
            ' TipoCuenta. Personalisada accounts are checked against the eRelacCuentaDepto
            ' relations; any other type is checked against eSaldoTemp. strSelect is reused
            ' throughout: first as a SELECT, then as a message buffer or a DELETE statement,
            ' finally as the catalog DELETE, so its meaning depends on the branch taken. Returns
            ' the ExecuteNonQuery result or 0.
            Dim res As Integer = 0
            Dim strHeaderTableName As String
            Dim strRelacCtasDepto As String
            Dim dtCuentaUsuario As DataTable
            Dim dtRelCtasDepto As DataTable
            Dim dtCuentaRelacCtasDeptoBancaria As DataTable
            Dim dtMovimientosCtasDeptoMaster As DataTable
            Try
                Dim strHeaderTableNameAccountingCatalog As String = Functions.GetHeaderTableName(IIf(BookId > 0, BookId, BookName), CONFIG.SystemConnectionString)
                ' When there are no relation rows, this SELECT of the account is what later runs
                ' into dtCuentaUsuario.
                Dim strSelect As String = String.Format("Select * From {0} Where CveCtaContable = '{1}'", strHeaderTableNameAccountingCatalog, SqlText(CveCtaContable))

                ' The account's TipoCuenta is read as a scalar. A missing account yields Nothing,
                ' which CInt turns into 0 before the comparison with Personalisada.
                If CInt(SqlHelper.ExecuteScalar(String.Format("Select {0} From {1} Where CveCtaContable = '{2}'", eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.TipoCuenta, strHeaderTableNameAccountingCatalog, SqlText(CveCtaContable)), CONFIG.SystemConnectionString)) = eBook.DataLayer.Enums.TipoCuentaContable.Personalisada Then
                    ' This call passes only the book enum, without a connection string.
                    strHeaderTableName = Functions.GetHeaderTableName(ModEnums.BookName.eRelacCuentaDepto)

                    Dim strQueryRelaciones As String = String.Format("Select * From {0}", strHeaderTableName) 'relaciones 

                    dtRelCtasDepto = New DataTable
                    strRelacCtasDepto = String.Empty

                    'Validaciones que las cuentas no se encuentren en relaciones y otras tablas sino pertenecen SOLO al catálogo de usuario 
                    dtRelCtasDepto = SqlHelper.ExecuteDatatable(strQueryRelaciones, CONFIG.SystemConnectionString)
                    ' With no relation rows, strSelect keeps the initial account SELECT and
                    ' strRelacCtasDepto stays empty.
                    If dtRelCtasDepto IsNot Nothing AndAlso dtRelCtasDepto.Rows.Count > 0 Then 'se obtuvieron registros

                        strSelect = String.Empty
                        dtCuentaRelacCtasDeptoBancaria = New DataTable
                        dtMovimientosCtasDeptoMaster = New DataTable

                        ' On the accounting-catalog path, strSelect has been cleared and now
                        ' collects department messages instead of SQL.
                        If IsAccountingCatalog Then
                            'Para la validación de la búsqueda de la cuenta a eliminar
                            Dim numRows As Integer = dtRelCtasDepto.Rows.Count - 1 'Indicamos la cantidad de Renglones de Deptos
                            ' Each relation row names two tables through its IdTabEst and
                            ' IdTabEstMaster columns, and both are read in full. A non-empty first
                            ' table adds a message to strSelect, and a non-empty second table adds
                            ' one to strRelacCtasDepto. Both messages use Desc_Depto from that
                            ' table's first row.
                            For i As Integer = 0 To numRows
                                dtCuentaRelacCtasDeptoBancaria = SqlHelper.ExecuteDatatable("Select * From " & dtRelCtasDepto.Rows(i)(ColumnName.IdTabEst).ToString,
                                                                                          CONFIG.SystemConnectionString)
                                'Buscar en las Relaciones de Cuentas que no existan esas cuentas Contables a borrar
                                If dtCuentaRelacCtasDeptoBancaria.Rows.Count > 0 Then
                                    'NOTA:Este query es específico y en ocaciones no procede estrictamente en el sistema pues no se asegura que la DESCRIPCION sea el campo al centi de la tabla
                                    strSelect += String.Format("Desde el Departamento '{0}' en el que se encuentra relacionada la Cuenta: '{1}'", dtCuentaRelacCtasDeptoBancaria.Rows(0)(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.Desc_Depto).ToString, SqlText(CveCtaContable))
                                    ' A newline is added only when this is not the last relation
                                    ' row. With three relation rows and matches at rows 0 and 2,
                                    ' the text is message0, newline, message2.
                                    If i < (dtRelCtasDepto.Rows.Count - 1) Then
                                        strSelect += vbNewLine
                                    End If

                                End If

                                'Buscar en las Relaciones de Cuentas que no existan movimientos a las cuentas Contables a borrar
                                dtMovimientosCtasDeptoMaster = SqlHelper.ExecuteDatatable("Select * From " & dtRelCtasDepto.Rows(i)(ColumnName.IdTabEstMaster).ToString,
                                                                                          CONFIG.SystemConnectionString)
                                'CONTAR Movimientos (Desde el campo de Movimiento)
                                If dtMovimientosCtasDeptoMaster.Rows.Count > 0 Then
                                    'NOTA:Este query es específico y en ocaciones no procede estrictamente en el sistema pues no se asegura que la DESCRIPCION sea el campo al centi de la tabla
                                    strRelacCtasDepto += String.Format("Desde el Departamento '{0}' en el que se encuentra relacionada la Cuenta: '{1}'", dtMovimientosCtasDeptoMaster.Rows(0)(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.Desc_Depto).ToString, SqlText(CveCtaContable))

                                    If i < (dtRelCtasDepto.Rows.Count - 1) Then
                                        strRelacCtasDepto += vbNewLine
                                    End If

                                End If

                            Next
                        Else

                            ' Outside the accounting catalog, the trimmed key is compared with
                            ' strCuentaContablePadre, and deletion is refused on a match.
                            If CveCtaContable.Trim = strCuentaContablePadre Then
                                Throw New Exception(String.Format("No es posible borrar la cuenta Padre"))
                            End If

                            ' strSelect now holds a DELETE of the department relations for this
                            ' key. It is executed through ExecuteDatatable just below, so those
                            ' relation rows are removed before the catalog row is considered.
                            strSelect = String.Format("Delete From eRelacCuentaDepto Where CveCtaDeDepto = '{0}'", SqlText(CveCtaContable))

                        End If
                    End If

                    'Ejecutar CONSULTA (en el catálogo contable con relaciones, strSelect y strRelacCtasDepto traen ya los mensajes de los Departamentos en que está relacionada la Cuenta)
                    If IsAccountingCatalog AndAlso dtRelCtasDepto IsNot Nothing AndAlso dtRelCtasDepto.Rows.Count > 0 Then
                        ' Any collected department message blocks the delete; strRelacCtasDepto
                        ' messages are handled further down.
                        If Not String.IsNullOrEmpty(strSelect) Then
                            Throw New Exception(String.Format("{0}{1}", "No es posible eliminar la cuenta debido a que se encuentra relacionada en los Departamentos:" + vbNewLine, strSelect))
                        End If
                    Else
                        ' Runs whatever strSelect holds: the initial account SELECT when there are
                        ' no relation rows, or the relation DELETE on the non-accounting path. On
                        ' the accounting path with relations, this is skipped and dtCuentaUsuario
                        ' stays Nothing.
                        dtCuentaUsuario = SqlHelper.ExecuteDatatable(strSelect, CONFIG.SystemConnectionString)
                    End If

                    ' Any row returned blocks the delete. The accounting catalog lists each row's
                    ' key and description; the other path gives a short message.
                    If dtCuentaUsuario IsNot Nothing AndAlso dtCuentaUsuario.Rows.Count > 0 Then

                        If IsAccountingCatalog Then

                            Dim sbError As New Text.StringBuilder
                            For Each Cta As DataRow In dtCuentaUsuario.Rows

                                sbError.AppendLine(String.Format("La cuenta '{0}' pertenece a la empresa '{1}'", Cta("CveCtaContable"), Cta(eCatalogo.DataLayer.ColumnName.Descripcion)))

                            Next

                            Throw New Exception(String.Format("{0}{1}", "No es posible eliminar la cuenta debido a que pertenecen a una EMPRESA:" + vbNewLine, sbError.ToString))

                        Else

                            Throw New Exception("No es posible eliminar la cuenta debido a que pertenece a una EMPRESA.")

                        End If

                    ElseIf Not String.IsNullOrEmpty(strRelacCtasDepto) Then

                        ' Reached when dtCuentaUsuario is empty or Nothing but the master tables
                        ' showed movements.
                        Throw New Exception("No es posible eliminar la cuenta debido a que se encuentra relacionada una Relación de Cuentas Personalizada." + vbNewLine + strRelacCtasDepto)

                    Else

                        ' The account is removed from the resolved catalog table only when every
                        ' check above has passed.
                        strSelect = String.Format("Delete From {0} Where CveCtaContable = '{1}'", strHeaderTableNameAccountingCatalog, SqlText(CveCtaContable))
                        res = SqlHelper.ExecuteNonQuery(strSelect, CONFIG.SystemConnectionString)

                    End If

                Else

                    ' For a non-custom account, ExecuteScalar returns the first column of the
                    ' first row of this SELECT *, which is taken as IdCuenta. No row gives
                    ' Nothing, which converts to 0.
                    strSelect = String.Format("Select * From {0} Where CveCtaContable = '{1}'", strHeaderTableNameAccountingCatalog, SqlText(CveCtaContable))
                    Dim IdCuenta As Integer = SqlHelper.ExecuteScalar(strSelect, CONFIG.SystemConnectionString)
                    ' IdCuenta fills placeholder {1}, so 9 gives Select * From eSaldoTemp Where
                    ' IdCuenta = 9.
                    strSelect = String.Format("Select * From eSaldoTemp Where IdCuenta = {1}", strHeaderTableNameAccountingCatalog, IdCuenta)
                    Dim dtSaldoTemp As DataTable = SqlHelper.ExecuteDatatable(strSelect, CONFIG.SystemConnectionString)
                    If dtSaldoTemp IsNot Nothing AndAlso dtSaldoTemp.Rows.Count > 0 Then

                        ' Any eSaldoTemp row for the account blocks the delete.
                        Throw New Exception(String.Format("La cuenta se encuentra balanceada."))

                    End If

                    strSelect = String.Format("Delete From {0} Where CveCtaContable = '{1}'", strHeaderTableNameAccountingCatalog, SqlText(CveCtaContable))
                    res = SqlHelper.ExecuteNonQuery(strSelect, CONFIG.SystemConnectionString)

                End If


            Catch ex As Exception
                ' Messages here carry the "DeleteCuenta:" label, the same label DeleteCuenta uses.
                Console.WriteLine($"DeleteCuenta:{vbNewLine}{ex.Message}")
                Throw New Exception($"DeleteCuenta:{vbNewLine}{ex.Message}")
            End Try
            Return res
        End Function

        ''' <summary>
        ''' Entrega la clave de la Cuenta Padre asociada (de un determinado nivel) a la Clave de Cuenta recibida como parámetro
        ''' </summary>
        ''' <param name="CveCtaContable"></param>
        ''' <param name="Nivel"></param>
        ''' <returns></returns>
        Public Function GetCuentaPadre(CveCtaContable As String, Nivel As Integer) As String
            ' Looks for a row whose key equals CveCtaContable, whose NivelN column holds the same
            ' key and whose IdCuentaPadre is not null. Returns that row's key trimmed, or an empty
            ' string when none matches. Because the key is filtered on equality, a hit returns the
            ' input key itself.
            Dim strPadre As String = String.Empty
            Try
                Dim strQuery As String = String.Empty
                Dim dt As DataTable = Nothing
                Dim strHeaderTableName As String = Functions.GetHeaderTableName(IIf(BookId > 0, BookId, BookName), CONFIG.SystemConnectionString)

                '2016/08/30
                dt = SqlHelper.ExecuteDatatable("Select CveCtaContable, IdCuentaPadre From " + strHeaderTableName + String.Format(" Where CveCtaContable = '{0}' and Nivel{1} = '{0}'", SqlText(CveCtaContable), Nivel) + " and IdCuentaPadre is not null order by id", CONFIG.SystemConnectionString)
                If dt IsNot Nothing Then
                    If dt.Rows.Count > 0 Then
                        strPadre = dt.Rows(0)(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.CveCtaContable).ToString.Trim
                    End If
                End If


            Catch ex As Exception
                ' Errors surface under the "DeleteCuenta:" label.
                Console.WriteLine($"DeleteCuenta:{vbNewLine}{ex.Message}")
                Throw New Exception($"DeleteCuenta:{vbNewLine}{ex.Message}")
            End Try
            Return strPadre
        End Function

        ''' <summary>
        ''' Retorna las cuentas contables asociadas a las relaciones entre cuentas contables y departamentos
        ''' </summary>
        ''' <param name="BookRelacionCuentaDepto"></param>
        ''' <returns></returns>
        Public Function GetRelacionCuentaDepto(BookRelacionCuentaDepto As Integer) As DataTable
            ' Resolves the book's header and detail table names through CLS_MAESTRA. Returns each
            ' detail row's IdCuentaContable with the matching header CveCtaContable, joined on the
            ' header Id; the inner join leaves out detail rows with no matching header. A
            ' non-positive book id throws directly, with no wrapping.
            If BookRelacionCuentaDepto > 0 Then
                Dim Books As New CLS_MAESTRA
                Dim header As String = Books.GetHeaderTableName(BookRelacionCuentaDepto)
                Dim detail As String = Books.GetDetailTableName(BookRelacionCuentaDepto)
                Return SqlHelper.ExecuteDatatable(
                    String.Format("Select {0}.IdCuentaContable, {1}.CveCtaContable From {0} inner join {1} on {0}.IdCuentaContable = {1}.Id", detail, header),
                    ConnectionString)
            Else
                Throw New Exception("No se ha definido la clave del libro para leer la relación entre cuentas contables y departamentos.")
            End If
        End Function

        ''' <summary>
        ''' Salva en la tabla de relación entre cuentas contables y departamentos las nuevas relaciones
        ''' </summary>
        ''' <param name="Rows"></param>
        ''' <returns></returns>
        Public Function SaveRelacionCuentaDepto(Rows() As DataRow, BookRelacionCuentaDepto As Integer) As Boolean
            ' Rows are handled one at a time, each with its own database calls, so an exception
            ' midway leaves earlier rows already written. A Nothing or empty array does nothing.
            ' Returns True whenever no exception escapes.
            If Rows IsNot Nothing AndAlso Rows.Length > 0 Then
                Dim Books As New CLS_MAESTRA
                Dim header As String = Books.GetHeaderTableName(BookRelacionCuentaDepto)
                Dim detail As String = Books.GetDetailTableName(BookRelacionCuentaDepto)
                Dim strqry As String = detail
                Dim sb As New Text.StringBuilder
                For Each row As DataRow In Rows
                    sb.Clear()
                    ' IsEmptyRow returns True when at least one Boolean column is checked. This
                    ' branch therefore handles rows with no checked Boolean column, and the Else
                    ' branch handles rows with one or more.
                    If Not Me.IsEmptyRow(row) Then
                        ' The MERGE condition 1 = 0 never matches, so the insert fires whenever
                        ' the source yields a non-null Id, that is, whenever the key exists in the
                        ' header table. No existing detail row is ever updated, and each call adds
                        ' another row. Key 1101 with header Id 40 inserts IdCuentaContable 40 and
                        ' CveCtaDeDepto '1101'.
                        sb.AppendLine(String.Format("Merge into {0} as A using (Select Id From {1} Where CveCtaContable = '{2}') as B on 1 = 0", strqry, header, SqlText(row.Item(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.CveCtaContable).ToString.Trim)))
                        sb.AppendLine(String.Format("When not matched and B.Id is not null then insert (IdCuentaContable, CveCtaDeDepto) Values (B.Id, '{1}');", header, SqlText(row.Item(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.CveCtaContable).ToString.Trim)))
                        SqlHelper.ExecuteNonQuery(sb.ToString, ConnectionString)
                    Else
                        '2016/08/24
                        sb.AppendLine(String.Format("declare @Id0 int", header, SqlText(row.Item(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.CveCtaContable).ToString.Trim)))
                        ' Builds one batch. @Id0 gets the header Id for the row's key. A temporary
                        ' table shaped like eRelacCuentaDepto is dropped if present and recreated
                        ' empty. It is seeded with one row carrying the book id, which is then
                        ' replaced by @Id0.
                        sb.AppendLine(String.Format("select @Id0 = Id from {0} where CveCtaContable = '{1}'", header, SqlText(row.Item(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.CveCtaContable).ToString.Trim)))

                        sb.AppendLine("declare @Id int")

                        sb.AppendLine("if Object_Id('tempdb..#tmpTableTCta') is not null drop table #tmpTableTCta")
                        sb.AppendLine("Select top 0 * Into #tmpTableTCta From eRelacCuentaDepto")
                        sb.AppendLine(String.Format("Insert Into #tmpTableTCta (IdCuentaContable) Values ({0})", BookRelacionCuentaDepto))

                        sb.AppendLine(String.Format("select @Id= Id  from {0} where IdCuentaContable ={1} and CveCtaDeDepto='{2}'", header, BookRelacionCuentaDepto, SqlText(row.Item(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.CveCtaContable).ToString.Trim)))

                        '2016/08/24
                        sb.AppendLine(String.Format("update #tmpTableTCta set IdCuentaContable = @Id0 where IdCuentaContable = {0}", BookRelacionCuentaDepto))
                        sb.AppendLine("declare @numColumns int = (select count(*) from sys.columns where object_id = Object_Id('tempdb..#tmpTableTCta'))")

                        ' The assignments, inserts and updates above return no rows, so this final
                        ' SELECT supplies the scalar. It is the Id of one detail row linked to the
                        ' account, or Nothing when the key is not in the header or has no detail
                        ' row yet.
                        sb.AppendLine(String.Format("Select top 1 Id From {0} Where IdCuentaContable = @Id0", detail))
                        Dim Res = SqlHelper.ExecuteScalar(sb.ToString(), ConnectionString)

                        If Res IsNot Nothing Then

                            ' Only a positive numeric Id triggers the department updates;
                            ' otherwise the row is skipped and no detail row is created.
                            If IsNumeric(Res) AndAlso CInt(Res) > 0 Then
                                sb = New Text.StringBuilder
                                ' Every Boolean column of the source table is written to the
                                ' same-named column of the detail row: checked becomes 1, and
                                ' unchecked or DBNull becomes 0. For Id 42 with column A checked
                                ' and B unchecked, the batch is update detail set A = 1 where Id =
                                ' 42, then update detail set B = 0 where Id = 42.
                                For Each col As DataColumn In row.Table.Columns
                                    'Si es valor boleano (Es uno de los Deptos)...
                                    If GetType(Boolean).Equals(col.DataType) Then
                                        If Not IsDBNull(row.Item(col)) AndAlso row.Item(col) = True Then
                                            sb.AppendLine(String.Format("update {0} set {1} = 1 where Id = {2}", detail, col.ColumnName, CInt(Res)))
                                            ' The temporary-table update runs only if
                                            ' #tmpTableTCta exists in the session executing this
                                            ' batch. Its filter uses the book id, which the
                                            ' earlier batch replaced with @Id0 in that table.
                                            sb.AppendLine(String.Format("if Object_Id('tempdb..#tmpTableTCta') is not null update #tmpTableTCta set {3} = 1 where IdCuentaContable = {1}", detail, BookRelacionCuentaDepto, CInt(Res), col.ColumnName))
                                        Else
                                            sb.AppendLine(String.Format("update {0} set {2} = 0 where Id = {1}", detail, CInt(Res), col.ColumnName))
                                        End If
                                    End If
                                Next
                                '2016/08/24
                                SqlHelper.ExecuteNonQuery(sb.ToString(), ConnectionString)
                            End If

                        End If

                    End If
                Next
            End If
            Return True
        End Function

        ''' <summary>
        ''' Returns True at the first Boolean column whose value is True, and False when none is.
        ''' CBool throws on DBNull, so Boolean columns must hold values when this runs.
        ''' </summary>
        Private Function IsEmptyRow(row As DataRow) As Boolean
            For Each col As DataColumn In row.Table.Columns
                If GetType(Boolean).Equals(col.DataType) Then
                    If CBool(row(col)) Then
                        Return True
                    End If
                End If
            Next
            Return False
        End Function

        ''' <summary>
        ''' Crea en la base de datos la consulta para actualizar los niveles de cuenta
        ''' </summary>
        ''' <returns></returns>
        Public Function CreateActualizaNivelesCuenta() As Boolean
            ' Drops the stored procedure of that name, then runs the script stored in the project
            ' resources against the system connection. Dropping first means repeated calls start
            ' without an existing procedure of that name. Returns True whenever no exception
            ' escapes.
            SqlHelper.DropProcedure("xp_spActualizaNivelHijosPadres")
            SqlHelper.ExecuteNonQuery(My.Resources.Script_GeneraActualizaNivelHijosPadres, CONFIG.SystemConnectionString)
            Return True
        End Function

        ''' <summary>
        ''' Both parameters are untyped Object. Returns the first key, by id order, that equals
        ''' CveCtaMayor, has a non-null NivelN column for N = NivelCtaMayor and has a parent,
        ''' trimmed; returns an empty string when none matches. ("5101", 3) builds Where
        ''' CveCtaContable = '5101' and Nivel3 Is Not Null and IdCuentaPadre is not null order by
        ''' id.
        ''' </summary>
        Public Function obtieneSiguienteCtaDeMayor(ByVal CveCtaMayor, ByVal NivelCtaMayor) As String
            Dim strPadre As String = String.Empty
            Try
                Dim strQuery As String = String.Empty
                Dim dt As DataTable = Nothing
                Dim strHeaderTableName As String = Functions.GetHeaderTableName(IIf(BookId > 0, BookId, BookName), CONFIG.SystemConnectionString)
                strQuery = "Select Top 1 CveCtaContable From " + strHeaderTableName & " Where CveCtaContable = '" & SqlText(CveCtaMayor) & "' and Nivel" & NivelCtaMayor & " Is Not Null" & " and IdCuentaPadre is not null order by id"
                dt = SqlHelper.ExecuteDatatable(strQuery, CONFIG.SystemConnectionString)
                If dt IsNot Nothing Then
                    If dt.Rows.Count > 0 Then
                        strPadre = dt.Rows(0)(eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.CveCtaContable).ToString.Trim
                    End If
                End If
                Return strPadre
            Catch ex As Exception
                Console.WriteLine($"obtieneSiguienteCtaDeMayor:{vbNewLine}{ex.Message}")
                Throw New Exception($"obtieneSiguienteCtaDeMayor:{vbNewLine}{ex.Message}")
            End Try
            Return strPadre
        End Function

        ''' <summary>
        ''' Entrega los datos de las subcuentas de una CtaMayor a partir de una cuenta inicio
        ''' </summary>
        ''' <param name="CveCtaMayor"></param>
        ''' <returns></returns>
        Public Function ObtenerSubCuentasDeUnaCtaMayor(ByVal CveCtaMayor As Object, ByVal CuentaFinal As Object) As DataTable
            ' Returns every row sharing the IdCuentaPadre of rows whose key is CveCtaMayor and
            ' whose Nivel8 equals CuentaFinal, ordered by key, so the matched account appears
            ' among its siblings. The outer table comes from BookId or BookName, but the subquery
            ' reads the HeaderTableName constant. When nothing matches, the IN list is empty and
            ' no rows return.
            Try
                Dim strHeaderTableName As String = Functions.GetHeaderTableName(IIf(BookId > 0, BookId, BookName), CONFIG.SystemConnectionString)
                Return SqlHelper.ExecuteDatatable("Select * From " + strHeaderTableName &
                                                  " Where IdCuentaPadre in (Select IdCuentaPadre From " + HeaderTableName + " Where CveCtaContable = '" &
                                                  SqlText(CveCtaMayor) & "' and Nivel8 = '" & SqlText(CuentaFinal) & "')" & "  Order By CveCtaContable", CONFIG.SystemConnectionString)
            Catch ex As Exception
                Console.WriteLine($"ObtenerSubCuentasDeUnaCtaMayor:{vbNewLine}{ex.Message}")
                Throw New Exception($"ObtenerSubCuentasDeUnaCtaMayor:{vbNewLine}{ex.Message}")
            End Try
        End Function


        Public Function AltaCuentaBySCR(ByVal FoliosClientes As String, ByVal CuentaMayor As String) As Boolean
            Try
                ' Runs the resource script with two named parameters, with an empty string
                ' standing for a Nothing argument, on the instance ConnectionString. The fourth
                ' argument goes to SqlHelper.ExecuteDatatable as is, the returned table is
                ' discarded, and True is returned.
                SqlHelper.ExecuteDatatable(My.Resources.Script_AltaCuentaPlantillaCatCta, New Hashtable From {{"@CveCtaContablePadre", If(CuentaMayor, String.Empty)}, {"@FoliosClientes", If(FoliosClientes, String.Empty)}}, ConnectionString, 999)
                Return True
            Catch ex As Exception
                Console.WriteLine($"AltaCuentaBySCR:{vbNewLine}{ex.Message}")
                Throw New Exception($"AltaCuentaBySCR:{vbNewLine}{ex.Message}")
            End Try
        End Function

        ''' <summary>
        ''' Retorna el Id de la Empresa del usuario..(El est_id de la Empresa Disponible)
        ''' </summary>
        ''' <param name="ViewName"></param>
        ''' <returns></returns>
        Public Function GetOrCreateViewRelacCuentaDepto(ByVal ViewName As String) As Integer
            Dim ID As Integer = 0
            Try
                Dim dtVw As DataTable = Nothing
                ' Brackets the name with each ] doubled, so a]b becomes [a]]b] and Nothing becomes
                ' []. Keeps rows with eRelacCuentaDepto_1 above zero in Id order. Errors surface
                ' under the "DeleteCuenta:" label.
                dtVw = SqlHelper.ExecuteDatatable("Select * From " + String.Format("[" + If(ViewName, String.Empty).Replace("]", "]]") + "] Where eRelacCuentaDepto_1 > 0") + " Order By Id", CONFIG.SystemConnectionString)
                If dtVw IsNot Nothing Then
                    If dtVw.Rows.Count > 0 Then
                        ' The trimmed text of the first row's Id is converted implicitly to
                        ' Integer. With no rows, ID stays 0.
                        ID = dtVw.Rows(0)(ColumnName.Id).ToString.Trim
                    End If
                End If
            Catch ex As Exception
                Console.WriteLine($"DeleteCuenta:{vbNewLine}{ex.Message}")
                Throw New Exception($"DeleteCuenta:{vbNewLine}{ex.Message}")
            End Try
            Return ID
        End Function

        ''' <summary>
        ''' Entrega el catalogo de cuentas dependiendo sus campos especificados.
        ''' </summary>
        ''' <param name="Fields">Campos del Catálogo, separados por una coma</param>
        ''' <param name="Filters">Filtros opcionales</param>
        ''' <returns></returns>
        Public Function GetCuentasContablesExt(ByVal Fields As String, Optional ByVal Filters As String = "") As DataTable
            ' Fields and Filters are spliced verbatim into the SQL without SqlText, so callers
            ' must pass valid column lists and conditions. The table is always the BookName
            ' constant, whatever BookId holds. A Nothing argument makes ToString throw, which
            ' surfaces as the wrapped exception, and unlike the other catch blocks nothing is
            ' written to the console.
            Try
                If String.IsNullOrEmpty(Fields.ToString()) Then
                    Fields = "*"
                End If

                If Not String.IsNullOrEmpty(Filters.ToString()) Then
                    Filters = $" where {Filters}"
                End If

                ' Fields "CveCtaContable, Descripcion" with Filters "Nivel1 = '1'" give Select
                ' CveCtaContable, Descripcion from eCuentaContable where Nivel1 = '1'. Empty
                ' Fields and Filters give Select * from eCuentaContable.
                Dim dt = SqlHelper.ExecuteDatatable($"Select {Fields.ToString()} from {BookName}{Filters}", ConnectionString)

                Return dt
            Catch ex As Exception
                Throw New Exception($"GetCuentasContablesExt:{vbNewLine}{ex.Message}")
            End Try

        End Function

        ''' <summary>
        ''' Entrega el valor como texto listo para usarse entre comillas simples dentro de una consulta SQL
        ''' </summary>
        ''' <param name="Value"></param>
        ''' <returns></returns>
        Private Shared Function SqlText(Value As Object) As String
            ' Nothing and DBNull become an empty string, so a quoted placeholder receives ''.
            ' Other values go through CStr with every single quote doubled: CTA'1 becomes CTA''1,
            ' which SQL reads back as CTA'1 inside quotes.
            If Value Is Nothing OrElse IsDBNull(Value) Then
                Return String.Empty
            End If
            Return CStr(Value).Replace("'", "''")
        End Function

    End Class
End Namespace
