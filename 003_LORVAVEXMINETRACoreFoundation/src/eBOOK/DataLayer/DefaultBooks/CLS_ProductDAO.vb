' Reads and writes product records kept in a "book" whose physical table name is looked up at run
' time from BookName, and maps them to and from CLS_ProductInfo. Each method that reads from the
' database first resolves that table name, through CLS_MAESTRA or Functions.GetHeaderTableName,
' and throws when the name comes back empty. It then builds SQL text with String.Format and runs
' it through SqlHelper or a caller-supplied transaction. Single-record getters and both FindBy
' overloads send each result row through the protected DataRow overload of GetEntityObject, so
' column-to-property mapping lives in one place. Insert and Update instead hand a list of
' CLS_FieldValues to Functions, which does the writing.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.DefaultBooks
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBOOK.DataLayer.DefaultBooks
    ''' <summary>
    ''' The single-record getters, the row mapper, Insert and Update are Overridable, so a subclass
    ''' can replace them. The FindBy overloads, GetReport, GetSimpleHelpTable, FindByCodes and the
    ''' index method cannot be overridden.
    ''' </summary>
    Public Class CLS_ProductDAO
        ''' <summary>
        ''' This is the logical book name, not a table name. Every table-name lookup here resolves
        ''' it to the physical table, and most error messages quote it.
        ''' </summary>
        Public Const BookName As String = "eProduct"
        ''' <summary>
        ''' The SqlHelper reads, Insert, Update and the CLS_MAESTRA lookups use this connection. The
        ''' transactional FindBy does not touch it, and CreateIndexProductosNUM_DOCAndClave runs its
        ''' script on its own parameter instead.
        ''' </summary>
        Public Property ConnectionString As String
        Public Sub New()
            ' Both checks matter. The global config object may be absent, and an empty configured
            ' string is not copied. In either case ConnectionString stays Nothing until a caller
            ' assigns it.
            If LORVAVEX.EVRERA.GLOBAL.CONFIG IsNot Nothing Then
                If Not String.IsNullOrEmpty(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString) Then
                    ConnectionString = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
                End If
            End If
        End Sub

        ''' <summary>
        ''' Loads one product by its numeric key. It resolves the table, runs a SELECT * filtered on
        ''' id_prod, and maps the first row. It returns Nothing when no row matches.
        ''' </summary>
        Public Overridable Function GetEntityObject(ByVal Id As Long) As EntityObjects.DefaultBooks.CLS_ProductInfo
            Dim ClsData As CLS_MAESTRA
            Dim Table As String
            Dim ExceptionHeaderNotExist As String = "No existe la tabla {0}, es necesario crearla."
            Dim Sql As String = "SELECT * FROM {0} WHERE id_prod = {1}"
            Dim Product As EntityObjects.DefaultBooks.CLS_ProductInfo = Nothing
            ' A fresh CLS_MAESTRA gets this instance's connection, so the table-name lookup hits
            ' the same database as the query that follows.
            ClsData = New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
            Table = ClsData.GetHeaderTableName(BookName)
            ' An empty table name means the book has no table yet. The method throws with a
            ' message naming BookName rather than running a query against an empty name.
            If Not String.IsNullOrEmpty(Table) Then
                ' Id is a Long, so it goes into the statement unquoted. For table T and Id 42 the
                ' text becomes SELECT * FROM T WHERE id_prod = 42.
                Dim ExistingData As DataTable = SqlHelper.ExecuteDatatable(String.Format(Sql, Table, Id), Me.ConnectionString)
                ' Only the first row is mapped. When nothing matches, Product stays Nothing and
                ' that is returned without any exception.
                If ExistingData IsNot Nothing AndAlso ExistingData.Rows.Count > 0 Then
                    Product = GetEntityObject(ExistingData.Rows(0))
                End If
            Else
                Throw New Exception(String.Format(ExceptionHeaderNotExist, BookName))
            End If
            Return Product
        End Function

        ''' <summary>
        ''' Loads one product by its text code in the clave column. It follows the same resolve,
        ''' query and map-first-row steps as the Id overload and returns Nothing when no row
        ''' matches.
        ''' </summary>
        Public Overridable Function GetEntityObject(ByVal Clave As String) As EntityObjects.DefaultBooks.CLS_ProductInfo
            Dim ClsData As CLS_MAESTRA
            Dim Table As String
            Dim ExceptionHeaderNotExist As String = "No existe la tabla {0}, es necesario crearla."
            Dim Sql As String = "SELECT * FROM {0} WHERE {1} = '{2}' "
            Dim Producto As EntityObjects.DefaultBooks.CLS_ProductInfo = Nothing
            ClsData = New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
            Table = ClsData.GetHeaderTableName(BookName)
            If Not String.IsNullOrEmpty(Table) Then
                ' The code goes through sqlEscape and into single quotes because clave is compared
                ' as text. For table T and Clave A1 the text becomes SELECT * FROM T WHERE clave =
                ' 'A1' with a trailing space.
                Dim ExistingData As DataTable = SqlHelper.ExecuteDatatable(String.Format(Sql, Table, eProducto.Fields.clave.ToString(), LORVAVEX.EVRERA.Funciones.sqlEscape(Clave)), Me.ConnectionString)
                If ExistingData IsNot Nothing AndAlso ExistingData.Rows.Count > 0 Then
                    ' If several rows share the code, only the first one the database returns is
                    ' mapped. The query has no ORDER BY, so which row that is depends on the
                    ' database.
                    Producto = GetEntityObject(ExistingData.Rows(0))
                End If
            Else
                Throw New Exception(String.Format(ExceptionHeaderNotExist, BookName))
            End If
            Return Producto
        End Function

        ''' <summary>
        ''' Turns one result row into a CLS_ProductInfo. Both getters and both FindBy overloads rely
        ''' on it, so a column added to the entity only appears in their results once it is read
        ''' here. Each column is fetched by name, and DataRow.Item throws when a named column is
        ''' missing from the result. Every query feeding this method therefore selects all columns.
        ''' </summary>
        Protected Overridable Function GetEntityObject(ByVal Row As DataRow) As EntityObjects.DefaultBooks.CLS_ProductInfo
            Dim Product As EntityObjects.DefaultBooks.CLS_ProductInfo = Nothing
            If Row IsNot Nothing Then
                Dim NewProduct As New EntityObjects.DefaultBooks.CLS_ProductInfo
                With NewProduct
                    ' Numeric, boolean and some text columns are guarded with IsDBNull. A NULL
                    ' leaves the property at whatever value a new CLS_ProductInfo starts with
                    ' instead of failing the conversion.
                    If Not IsDBNull(Row.Item(eProducto.Fields.id_prod.ToString())) Then .Id = CLng(Row.Item(eProducto.Fields.id_prod.ToString()))
                    If Not IsDBNull(Row.Item(eProducto.Fields.cve_tipo.ToString())) Then .CategoryId = CInt(Row.Item(eProducto.Fields.cve_tipo.ToString()))
                    ' Unguarded text columns rely on DBNull.ToString() returning an empty string,
                    ' so NULL becomes "" here. Trim then strips padding, so "ABC   " becomes
                    ' "ABC".
                    .Code = Row.Item(eProducto.Fields.clave.ToString()).ToString().Trim()
                    .Description = Row.Item(eProducto.Fields.descrip.ToString()).ToString().Trim()
                    If Not IsDBNull(Row.Item(eProducto.Fields.impuesto.ToString())) Then .Tax = CDec(Row.Item(eProducto.Fields.impuesto.ToString()))
                    .Name = Row.Item(eProducto.Fields.nombre.ToString()).ToString().Trim()
                    If Not IsDBNull(Row.Item(eProducto.Fields.precio.ToString())) Then .Price = CDec(Row.Item(eProducto.Fields.precio.ToString()))
                    If Not IsDBNull(Row.Item(eProducto.Fields.id_moneda.ToString())) Then .CurrencyId = CInt(Row.Item(eProducto.Fields.id_moneda.ToString()))
                    .BarCode = Row.Item(eProducto.Fields.upc.ToString()).ToString().Trim()
                    .MeasureUnit = Row.Item(eProducto.Fields.Unidad.ToString()).ToString().Trim()
                    .AccountNumber = Row.Item(eProducto.Fields.Cta.ToString()).ToString().Trim()
                    ' FactorConversion is read as trimmed text, not converted to a number. Insert
                    ' and Update write it back tagged as Texto.
                    .FactorConversion = Row.Item(eProducto.Fields.FConv.ToString()).ToString().Trim()
                    .ClaveIngrediente = Row.Item(eProducto.Fields.ClvIng.ToString()).ToString().Trim()
                    If Not IsDBNull(Row.Item(eProducto.Fields.PrecioMinimo.ToString())) Then .PrecioMinimo = CDbl(Row.Item(eProducto.Fields.PrecioMinimo.ToString()))
                    If Not IsDBNull(Row.Item(eProducto.Fields.PrecioMaximo.ToString())) Then .PrecioMaximo = CDbl(Row.Item(eProducto.Fields.PrecioMaximo.ToString()))
                    If Not IsDBNull(Row.Item(eProducto.Fields.Ieps.ToString())) Then .IEPS = CDbl(Row.Item(eProducto.Fields.Ieps.ToString()))
                    ' AfectaExistencia and ObjetoImpuesto are converted with CStr but, unlike the
                    ' columns above, are not trimmed.
                    If Not IsDBNull(Row.Item(eProducto.Fields.AfectaExistencia.ToString())) Then .AfectaExistencia = CStr(Row.Item(eProducto.Fields.AfectaExistencia.ToString()))
                    .ClaveProdServ = Row.Item(eProducto.Fields.ClaveProdServ.ToString()).ToString().Trim()
                    .ClaveUnidad = Row.Item(eProducto.Fields.ClaveUnidad.ToString()).ToString().Trim()
                    If Not IsDBNull(Row.Item(eProducto.Fields.CostoFijo.ToString())) Then .CostoFijo = CInt(Row.Item(eProducto.Fields.CostoFijo.ToString()))
                    If Not IsDBNull(Row.Item(eProducto.Fields.CuentaCOMPAQ.ToString())) Then .CuentaCompaq = CInt(Row.Item(eProducto.Fields.CuentaCOMPAQ.ToString()))
                    ' CBool accepts a bit column as well as numeric values, where any non-zero
                    ' number becomes True.
                    If Not IsDBNull(Row.Item(eProducto.Fields.Esrecurrente.ToString())) Then .Esrecurrente = CBool(Row.Item(eProducto.Fields.Esrecurrente.ToString()))
                    If Not IsDBNull(Row.Item(eProducto.Fields.impuesto_multid.ToString())) Then .impuesto_multid = CInt(Row.Item(eProducto.Fields.impuesto_multid.ToString()))
                    If Not IsDBNull(Row.Item(eProducto.Fields.ObjetoImpuesto.ToString())) Then .ObjetoImpuesto = CStr(Row.Item(eProducto.Fields.ObjetoImpuesto.ToString()))
                End With
                Product = NewProduct
            Else
                ' A Nothing row throws instead of returning Nothing. Only the getters turn "no
                ' data" into a Nothing result, by checking the row count before they call this.
                Throw New Exception("No hay datos para crera el objeto")
            End If
            Return Product
        End Function

        ''' <summary>
        ''' Builds the list of column/value pairs for a new product and lets Functions.InsertinBook
        ''' write it. The method returns whatever InsertinBook returns.
        ''' </summary>
        Public Overridable Function Insert(ByVal Product As EntityObjects.DefaultBooks.CLS_ProductInfo) As Integer
            Dim InsertS As Integer
            If Product IsNot Nothing Then
                Dim Fields As List(Of CLS_FieldValues) = New List(Of CLS_FieldValues)
                With Product
                    ' id_prod is not in this list, so this method never supplies the new row's
                    ' key. Update, by contrast, sends it.
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.nombre.ToString(), .Name, FieldType.Texto))
                    ' Each entry pairs a column name with a value already turned into a string and
                    ' a FieldType tag. Numbers pass through CStr. Booleans become the text True or
                    ' False before being tagged SiNo, so Esrecurrente = True is sent as "True".
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.clave.ToString(), .Code, FieldType.Clave))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.cve_tipo.ToString(), CStr(.CategoryId), FieldType.Numero))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.descrip.ToString(), .Description, FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.precio.ToString(), CStr(.Price), FieldType.Numero))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.impuesto.ToString(), CStr(.Tax), FieldType.Numero))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.id_moneda.ToString(), CStr(.CurrencyId), FieldType.Numero))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.Cta.ToString(), .AccountNumber, FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.upc.ToString(), .BarCode, FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.Unidad.ToString(), .MeasureUnit, FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.FConv.ToString(), .FactorConversion, FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.ClvIng.ToString(), .ClaveIngrediente, FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.PrecioMinimo.ToString(), CStr(.PrecioMinimo), FieldType.Numero))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.PrecioMaximo.ToString(), CStr(.PrecioMaximo), FieldType.Numero))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.Ieps.ToString(), CStr(.IEPS), FieldType.Numero))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.AfectaExistencia.ToString(), CStr(.AfectaExistencia), FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.ClaveProdServ.ToString(), .ClaveProdServ, FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.ClaveUnidad.ToString(), .ClaveUnidad, FieldType.Texto))
                    ' Descuento and ValidaCtaContable are written from the entity here and in
                    ' Update.
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.Descuento.ToString(), .Descuento, FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.ValidaCtaContable.ToString(), CStr(.ValidaCtaContable), FieldType.SiNo))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.CostoFijo.ToString(), CStr(.CostoFijo), FieldType.Numero))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.CuentaCompaq.ToString(), CStr(.CuentaCompaq), FieldType.Numero))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.Esrecurrente.ToString(), CStr(.Esrecurrente), FieldType.SiNo))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.impuesto_multid.ToString(), CStr(.impuesto_multid), FieldType.Numero))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.ObjetoImpuesto.ToString(), .ObjetoImpuesto, FieldType.Texto))

                End With
                ' Nothing is passed unchanged as the third argument. The result of InsertinBook is
                ' the method's return value.
                InsertS = Functions.InsertinBook(BookName, Fields, Nothing, Me.ConnectionString)
            Else
                ' A Nothing product is rejected before any database work starts.
                Throw New Exception("No hay datos para insertar.")
            End If
            Return InsertS
        End Function

        ''' <summary>
        ''' Rewrites every listed column of an existing product, located by its Id. Any failure is
        ''' reported as a single rethrown exception.
        ''' </summary>
        Public Overridable Function Update(ByVal Product As EntityObjects.DefaultBooks.CLS_ProductInfo) As Integer
            Dim UpdateTrue As Integer
            Try
                Dim Fields As List(Of CLS_FieldValues) = New List(Of CLS_FieldValues)
                With Product
                    ' Unlike Insert, the list starts with id_prod. The key is also passed
                    ' separately to UpdateinBook below.
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.id_prod.ToString(), CStr(.Id), FieldType.Numero))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.nombre.ToString(), .Name, FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.clave.ToString(), .Code, FieldType.Clave))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.cve_tipo.ToString(), CStr(.CategoryId), FieldType.Numero))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.descrip.ToString(), .Description, FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.precio.ToString(), CStr(.Price), FieldType.Numero))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.impuesto.ToString(), CStr(.Tax), FieldType.Numero))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.id_moneda.ToString(), CStr(.CurrencyId), FieldType.Numero))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.Cta.ToString(), .AccountNumber, FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.upc.ToString(), .BarCode, FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.Unidad.ToString(), .MeasureUnit, FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.FConv.ToString(), .FactorConversion, FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.ClvIng.ToString(), .ClaveIngrediente, FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.PrecioMinimo.ToString(), CStr(.PrecioMinimo), FieldType.Numero))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.PrecioMaximo.ToString(), CStr(.PrecioMaximo), FieldType.Numero))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.Ieps.ToString(), CStr(.IEPS), FieldType.Numero))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.AfectaExistencia.ToString(), CStr(.AfectaExistencia), FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.ClaveProdServ.ToString(), .ClaveProdServ, FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.ClaveUnidad.ToString(), .ClaveUnidad, FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.Descuento.ToString(), .Descuento, FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.ValidaCtaContable.ToString(), CStr(.ValidaCtaContable), FieldType.SiNo))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.CostoFijo.ToString(), CStr(.CostoFijo), FieldType.Numero))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.CuentaCompaq.ToString(), CStr(.CuentaCompaq), FieldType.Numero))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.Esrecurrente.ToString(), CStr(.Esrecurrente), FieldType.SiNo))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.impuesto_multid.ToString(), CStr(.impuesto_multid), FieldType.Numero))
                    Fields.Add(New CLS_FieldValues(eProducto.Fields.ObjetoImpuesto.ToString(), .ObjetoImpuesto, FieldType.Texto))
                End With
                ' Math.Abs makes the record key non-negative before it reaches UpdateinBook, so an
                ' Id of -15 updates record 15.
                UpdateTrue = Functions.UpdateinBook(BookName, Fields, Nothing, System.Math.Abs(Product.Id), Me.ConnectionString)
            Catch ex As Exception
                Dim msg As String = String.Format("No se puede actualizar el producto. {0}", ex.Message)
                ' The message is also written to the console before being rethrown, so it shows up
                ' even if a caller swallows the exception.
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return UpdateTrue
        End Function

        ''' <summary>
        ''' Query by example. Each property of Product that differs from a freshly constructed
        ''' CLS_ProductInfo becomes an equality test, and the tests are joined with AND. A Nothing
        ''' Product returns Nothing without touching the database.
        ''' </summary>
        Public Function FindBy(ByVal Product As EntityObjects.DefaultBooks.CLS_ProductInfo) As List(Of EntityObjects.DefaultBooks.CLS_ProductInfo)

            Dim list As List(Of EntityObjects.DefaultBooks.CLS_ProductInfo) = Nothing
            If Product IsNot Nothing Then
                Dim Sql As String = "SELECT * FROM {0} WHERE {1} ORDER BY {2}"
                Dim TableHeader As String
                TableHeader = Functions.GetHeaderTableName(BookName, Me.ConnectionString)
                If Not String.IsNullOrEmpty(TableHeader) Then
                    ' The baseline comes from the entity's own defaults, so a property set back to
                    ' its default value cannot be searched for. For example, if CategoryId starts
                    ' at 0, asking for category 0 adds no filter at all.
                    Dim [Default] As New EntityObjects.DefaultBooks.CLS_ProductInfo
                    Dim Where As New Text.StringBuilder
                    With Product
                        If .Id <> [Default].Id Then
                            ' This same check precedes every condition. " AND " is added only once
                            ' Where already holds text, so the first condition never starts with a
                            ' separator.
                            If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                            Where.AppendFormat("{0} = {1}", eProducto.Fields.id_prod.ToString(), .Id)
                        End If
                        If .CategoryId <> [Default].CategoryId Then
                            If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                            Where.AppendFormat("{0} = {1}", eProducto.Fields.cve_tipo.ToString(), .CategoryId)
                        End If
                        ' String.Compare with ignoreCase True treats two Nothing values as equal.
                        ' A differently cased code such as "abc" against a default of "ABC"
                        ' therefore adds no filter.
                        If String.Compare(.Code, [Default].Code, True) <> 0 Then
                            If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                            Where.AppendFormat("{0} = '{1}'", eProducto.Fields.clave.ToString(), LORVAVEX.EVRERA.Funciones.sqlEscape(.Code))
                        End If
                        If .CurrencyId <> [Default].CurrencyId Then
                            If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                            ' id_moneda is written inside quotes, while id_prod and cve_tipo are
                            ' written bare.
                            Where.AppendFormat("{0} = '{1}'", eProducto.Fields.id_moneda.ToString(), .CurrencyId)
                        End If
                        If String.Compare(.Description, [Default].Description, True) <> 0 Then
                            If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                            Where.AppendFormat("{0} = '{1}'", eProducto.Fields.descrip.ToString(), LORVAVEX.EVRERA.Funciones.sqlEscape(.Description))
                        End If
                        If String.Compare(.Name, [Default].Name, True) <> 0 Then
                            If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                            Where.AppendFormat("{0} = '{1}'", eProducto.Fields.nombre.ToString(), LORVAVEX.EVRERA.Funciones.sqlEscape(.Name))
                        End If
                        If .Price <> [Default].Price Then
                            If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                            Where.AppendFormat("{0} = {1}", eProducto.Fields.precio.ToString(), .Price)
                        End If
                        If .Tax <> [Default].Tax Then
                            If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                            Where.AppendFormat("{0} = {1}", eProducto.Fields.impuesto.ToString(), .Tax)
                        End If
                        If String.Compare(.AccountNumber, [Default].AccountNumber, True) <> 0 Then
                            If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                            Where.AppendFormat("{0} = '{1}'", eProducto.Fields.Cta.ToString(), LORVAVEX.EVRERA.Funciones.sqlEscape(.AccountNumber))
                        End If
                        If String.Compare(.BarCode, [Default].BarCode, True) <> 0 Then
                            If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                            Where.AppendFormat("{0} = '{1}'", eProducto.Fields.upc.ToString(), LORVAVEX.EVRERA.Funciones.sqlEscape(.BarCode))
                        End If
                        If String.Compare(.MeasureUnit, [Default].MeasureUnit, True) <> 0 Then
                            If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                            Where.AppendFormat("{0} = '{1}'", eProducto.Fields.Unidad.ToString(), LORVAVEX.EVRERA.Funciones.sqlEscape(.MeasureUnit))
                        End If
                        If String.Compare(.FactorConversion, [Default].FactorConversion, True) <> 0 Then
                            If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                            Where.AppendFormat("{0} = '{1}'", eProducto.Fields.FConv.ToString(), LORVAVEX.EVRERA.Funciones.sqlEscape(.FactorConversion))
                        End If


                        If String.Compare(.ClaveIngrediente, [Default].ClaveIngrediente, True) <> 0 Then
                            If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                            Where.AppendFormat("{0} = '{1}'", eProducto.Fields.ClvIng.ToString(), LORVAVEX.EVRERA.Funciones.sqlEscape(.ClaveIngrediente))
                        End If
                        ' RFCProveedor and RazonSocialProveedor can be searched here, though the
                        ' row mapper does not read them back.
                        If String.Compare(.RFCProveedor, [Default].RFCProveedor, True) <> 0 Then
                            If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                            Where.AppendFormat("{0} = '{1}'", eProducto.Fields.RFCProveedor.ToString(), LORVAVEX.EVRERA.Funciones.sqlEscape(.RFCProveedor))
                        End If
                        If String.Compare(.RazonSocialProveedor, [Default].RazonSocialProveedor, True) <> 0 Then
                            If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                            Where.AppendFormat("{0} = '{1}'", eProducto.Fields.RazonSocialProveedor.ToString(), LORVAVEX.EVRERA.Funciones.sqlEscape(.RazonSocialProveedor))
                        End If


                        If .PrecioMinimo <> [Default].PrecioMinimo Then
                            If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                            Where.AppendFormat("{0} = {1}", eProducto.Fields.PrecioMinimo.ToString(), .PrecioMinimo)
                        End If
                        If .PrecioMaximo <> [Default].PrecioMaximo Then
                            If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                            Where.AppendFormat("{0} = {1}", eProducto.Fields.PrecioMaximo.ToString(), .PrecioMaximo)
                        End If
                        If .IEPS <> [Default].IEPS Then
                            If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                            Where.AppendFormat("{0} = {1}", eProducto.Fields.Ieps.ToString(), .IEPS)
                        End If
                        ' AfectaExistencia and ObjetoImpuesto are compared with VB's = and <>
                        ' operators, not String.Compare. Their case handling therefore follows the
                        ' project's Option Compare setting rather than ignoring case.
                        If .AfectaExistencia <> [Default].AfectaExistencia Then
                            If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                            Where.AppendFormat("{0} = '{1}'", eProducto.Fields.AfectaExistencia.ToString(), LORVAVEX.EVRERA.Funciones.sqlEscape(.AfectaExistencia))
                        End If
                        If Not (.ObjetoImpuesto = [Default].ObjetoImpuesto) Then
                            If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                            Where.AppendFormat("{0} = '{1}'", eProducto.Fields.ObjetoImpuesto.ToString(), LORVAVEX.EVRERA.Funciones.sqlEscape(.ObjetoImpuesto))
                        End If
                    End With
                    ' The trailing 1=1 keeps the WHERE clause valid when no property differed.
                    ' Setting only Code = X and Price = 10 gives clave = 'X' AND precio = 10 AND
                    ' 1=1. Setting nothing gives WHERE 1=1, which returns every product.
                    If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                    Where.Append("1=1")
                    ' Results are ordered by nombre, so callers get products sorted by name.
                    Dim Table As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Format(Sql, TableHeader, Where, eProducto.Fields.nombre.ToString()), Me.ConnectionString)
                    ' An empty result leaves list as Nothing rather than an empty list. Callers
                    ' must check for Nothing in the no-match case as well as when Product is
                    ' Nothing.
                    If Table IsNot Nothing AndAlso Table.Rows.Count > 0 Then
                        list = New List(Of EntityObjects.DefaultBooks.CLS_ProductInfo)
                        For Each Row As DataRow In Table.Rows
                            list.Add(GetEntityObject(Row))
                        Next
                    End If
                Else
                    ' This lookup uses Functions.GetHeaderTableName with the connection string,
                    ' not CLS_MAESTRA as the single-record getters do. An empty name throws.
                    Throw New Exception("No existe el libro 'Productos'.")
                End If
            End If
            Return list
        End Function

        ''' <summary>
        ''' Same query-by-example filters and ordering as the other overload, but the table name and
        ''' the query both go through the caller's transaction. ConnectionString is not used, and
        ''' the caller keeps ownership of the transaction.
        ''' </summary>
        Public Function FindBy(ByVal Product As EntityObjects.DefaultBooks.CLS_ProductInfo, Transaction As CLS_SqlCommandWithTransaction) As List(Of EntityObjects.DefaultBooks.CLS_ProductInfo)

            Dim list As List(Of EntityObjects.DefaultBooks.CLS_ProductInfo) = Nothing
            If Product IsNot Nothing Then
                Dim Sql As String = "SELECT * FROM {0} WHERE {1} ORDER BY {2}"
                Dim TableHeader As String
                Dim clsHeader As CLS_MAESTRA = New CLS_MAESTRA()
                ' Resolving the table through the transaction keeps the lookup on the same
                ' connection and transaction as the query that follows.
                TableHeader = clsHeader.GetHeaderTableName(BookName, Transaction)
                If Not String.IsNullOrEmpty(TableHeader) Then
                    Dim [Default] As New EntityObjects.DefaultBooks.CLS_ProductInfo
                    Dim Where As New Text.StringBuilder
                    With Product
                        If .Id <> [Default].Id Then
                            If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                            Where.AppendFormat("{0} = {1}", eProducto.Fields.id_prod.ToString(), .Id)
                        End If
                        If .CategoryId <> [Default].CategoryId Then
                            If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                            Where.AppendFormat("{0} = {1}", eProducto.Fields.cve_tipo.ToString(), .CategoryId)
                        End If
                        If String.Compare(.Code, [Default].Code, True) <> 0 Then
                            If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                            Where.AppendFormat("{0} = '{1}'", eProducto.Fields.clave.ToString(), LORVAVEX.EVRERA.Funciones.sqlEscape(.Code))
                        End If
                        If .CurrencyId <> [Default].CurrencyId Then
                            If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                            Where.AppendFormat("{0} = '{1}'", eProducto.Fields.id_moneda.ToString(), .CurrencyId)
                        End If
                        If String.Compare(.Description, [Default].Description, True) <> 0 Then
                            If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                            Where.AppendFormat("{0} = '{1}'", eProducto.Fields.descrip.ToString(), LORVAVEX.EVRERA.Funciones.sqlEscape(.Description))
                        End If
                        If String.Compare(.Name, [Default].Name, True) <> 0 Then
                            If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                            Where.AppendFormat("{0} = '{1}'", eProducto.Fields.nombre.ToString(), LORVAVEX.EVRERA.Funciones.sqlEscape(.Name))
                        End If
                        If .Price <> [Default].Price Then
                            If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                            Where.AppendFormat("{0} = {1}", eProducto.Fields.precio.ToString(), .Price)
                        End If
                        If .Tax <> [Default].Tax Then
                            If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                            Where.AppendFormat("{0} = {1}", eProducto.Fields.impuesto.ToString(), .Tax)
                        End If
                        If String.Compare(.AccountNumber, [Default].AccountNumber, True) <> 0 Then
                            If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                            Where.AppendFormat("{0} = '{1}'", eProducto.Fields.Cta.ToString(), LORVAVEX.EVRERA.Funciones.sqlEscape(.AccountNumber))
                        End If
                        If String.Compare(.BarCode, [Default].BarCode, True) <> 0 Then
                            If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                            Where.AppendFormat("{0} = '{1}'", eProducto.Fields.upc.ToString(), LORVAVEX.EVRERA.Funciones.sqlEscape(.BarCode))
                        End If
                        If String.Compare(.MeasureUnit, [Default].MeasureUnit, True) <> 0 Then
                            If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                            Where.AppendFormat("{0} = '{1}'", eProducto.Fields.Unidad.ToString(), LORVAVEX.EVRERA.Funciones.sqlEscape(.MeasureUnit))
                        End If
                        If String.Compare(.FactorConversion, [Default].FactorConversion, True) <> 0 Then
                            If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                            Where.AppendFormat("{0} = '{1}'", eProducto.Fields.FConv.ToString(), LORVAVEX.EVRERA.Funciones.sqlEscape(.FactorConversion))
                        End If


                        If String.Compare(.ClaveIngrediente, [Default].ClaveIngrediente, True) <> 0 Then
                            If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                            Where.AppendFormat("{0} = '{1}'", eProducto.Fields.ClvIng.ToString(), LORVAVEX.EVRERA.Funciones.sqlEscape(.ClaveIngrediente))
                        End If
                        If String.Compare(.RFCProveedor, [Default].RFCProveedor, True) <> 0 Then
                            If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                            Where.AppendFormat("{0} = '{1}'", eProducto.Fields.RFCProveedor.ToString(), LORVAVEX.EVRERA.Funciones.sqlEscape(.RFCProveedor))
                        End If
                        If String.Compare(.RazonSocialProveedor, [Default].RazonSocialProveedor, True) <> 0 Then
                            If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                            Where.AppendFormat("{0} = '{1}'", eProducto.Fields.RazonSocialProveedor.ToString(), LORVAVEX.EVRERA.Funciones.sqlEscape(.RazonSocialProveedor))
                        End If


                        If .PrecioMinimo <> [Default].PrecioMinimo Then
                            If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                            Where.AppendFormat("{0} = {1}", eProducto.Fields.PrecioMinimo.ToString(), .PrecioMinimo)
                        End If
                        If .PrecioMaximo <> [Default].PrecioMaximo Then
                            If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                            Where.AppendFormat("{0} = {1}", eProducto.Fields.PrecioMaximo.ToString(), .PrecioMaximo)
                        End If
                        If .IEPS <> [Default].IEPS Then
                            If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                            Where.AppendFormat("{0} = {1}", eProducto.Fields.Ieps.ToString(), .IEPS)
                        End If
                        If .AfectaExistencia <> [Default].AfectaExistencia Then
                            If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                            Where.AppendFormat("{0} = '{1}'", eProducto.Fields.AfectaExistencia.ToString(), LORVAVEX.EVRERA.Funciones.sqlEscape(.AfectaExistencia))
                        End If
                        If Not (.ObjetoImpuesto = [Default].ObjetoImpuesto) Then
                            If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                            Where.AppendFormat("{0} = '{1}'", eProducto.Fields.ObjetoImpuesto.ToString(), LORVAVEX.EVRERA.Funciones.sqlEscape(.ObjetoImpuesto))
                        End If
                    End With
                    If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                    Where.Append("1=1")
                    Dim query = String.Format(Sql, TableHeader, Where, eProducto.Fields.nombre.ToString())
                    ' The statement runs on the transaction's command, so it sees that
                    ' transaction's uncommitted changes.
                    Dim Table As DataTable = Transaction.ExecuteDatable(query)
                    If Table IsNot Nothing AndAlso Table.Rows.Count > 0 Then
                        list = New List(Of EntityObjects.DefaultBooks.CLS_ProductInfo)
                        For Each Row As DataRow In Table.Rows
                            list.Add(GetEntityObject(Row))
                        Next
                    End If
                Else
                    Throw New Exception("No existe el libro 'Productos'.")
                End If
            End If
            Return list
        End Function


        ''' <summary>
        ''' Returns a flat product listing of currency abbreviation, product name and code, sorted
        ''' by name and then code. It returns Nothing when no rows come back.
        ''' </summary>
        Public Function GetReport() As DataTable
            Dim TableResults As DataTable = Nothing
            ' All three table names come from the single-argument Functions.GetHeaderTableName,
            ' which is given neither ConnectionString nor a transaction.
            Dim TablePRODUCTO As String = Functions.GetHeaderTableName(BookName)
            Dim TableMONEDA As String = Functions.GetHeaderTableName(eMoneda.BookName)
            Dim TableIMPUESTO_PRODUCTO As String = Functions.GetHeaderTableName(eImpuesto.BookName)
            ' Only the product table name is checked. The currency and tax names are concatenated
            ' into the SQL exactly as returned.
            If Not String.IsNullOrEmpty(TablePRODUCTO) Then
                ' The first String.Format fills in column names only. For the shown fields it
                ' yields SELECT mn.abrev AS moneda, prod.nombre AS nombre_producto, prod.clave AS
                ' codigo_producto followed by a space.
                Dim Sql As String = String.Format("SELECT mn.{0} AS moneda, prod.{1} AS nombre_producto, prod.{2} AS codigo_producto ", "abrev", eProducto.Fields.nombre.ToString(), eProducto.Fields.clave.ToString())
                ' Both joins are LEFT JOINs, so a product whose currency or tax row is missing
                ' still appears, with moneda NULL. The table names are concatenated before
                ' formatting, so {0}, {1} and {2} here refer to the product table, nombre and
                ' clave. The tax table is joined but none of its columns are selected.
                Dim Results As DataTable = SqlHelper.ExecuteDatatable(Sql + String.Format("FROM {0} prod LEFT JOIN " + TableMONEDA + " mn ON mn.id_moneda=prod.id_moneda " +
                                                                                    "LEFT JOIN " + TableIMPUESTO_PRODUCTO + " imp ON imp.id_impuesto=prod.cve_impues " +
                                                                                    "ORDER BY prod.{1}, prod.{2}", TablePRODUCTO, eProducto.Fields.nombre.ToString(), eProducto.Fields.clave.ToString()), Me.ConnectionString)

                ' An empty result is turned into Nothing.
                If Results IsNot Nothing AndAlso Results.Rows.Count > 0 Then
                    TableResults = Results
                End If
            Else
                Throw New Exception("No existe el libro 'Productos'.")
            End If
            Return TableResults
        End Function
        ''' <summary>
        ''' Returns clave, nombre and cve_tipo for every product, with no filter and no ORDER BY.
        ''' The DataTable from SqlHelper is returned as is, with no Nothing substitution for zero
        ''' rows.
        ''' </summary>
        Public Function GetSimpleHelpTable() As System.Data.DataTable
            Dim SqlQuery As String = "SELECT {0}, {1}, {2} FROM {3}"
            Dim TableName As String = Functions.GetHeaderTableName(BookName)
            Dim DataTable As System.Data.DataTable = Nothing
            If Not String.IsNullOrEmpty(TableName) Then
                DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Format(SqlQuery,
                                                                                         eProducto.Fields.clave.ToString(),
                                                                                         eProducto.Fields.nombre.ToString(),
                                                                                         eProducto.Fields.cve_tipo.ToString(),
                                                                                         TableName), ConnectionString)
            Else
                ' An empty table name throws with a message naming BookName.
                Throw New System.Exception(String.Format("No existe el documento maestro {0}.", BookName))
            End If
            Return DataTable
        End Function


        ''' <summary>
        ''' Looks up which of the given codes exist. It returns one entity per matching row with
        ''' only Code filled in, ordered by clave.
        ''' </summary>
        Public Function FindByCodes(ByVal CodeList As Generic.List(Of String)) As Generic.List(Of EntityObjects.DefaultBooks.CLS_ProductInfo)
            Dim List As New Generic.List(Of EntityObjects.DefaultBooks.CLS_ProductInfo)
            ' A Nothing list skips the query and returns the empty list created above, unlike
            ' FindBy, which returns Nothing.
            If CodeList IsNot Nothing Then
                Dim Sql As String = "SELECT * FROM {0} WHERE {1} ORDER BY {2}"
                Dim TableHeader As String = Functions.GetHeaderTableName(BookName, Me.ConnectionString)
                If Not String.IsNullOrEmpty(TableHeader) Then
                    Dim Product As New EntityObjects.DefaultBooks.CLS_ProductInfo
                    Dim Where As New Text.StringBuilder
                    Dim Elements As String = String.Empty
                    For Each Element As String In CodeList
                        ' Each code is escaped and quoted, and the pieces are joined with commas.
                        ' For A and B the clause becomes clave IN('A','B') AND 1=1. An empty code
                        ' still contributes '' because the quoted text is never empty.
                        Element = String.Format("'{0}'", LORVAVEX.EVRERA.Funciones.sqlEscape(Element))
                        Elements &= If(String.IsNullOrEmpty(Elements), Element, "," & Element)
                    Next
                    ' An empty CodeList leaves no IN clause, so the query becomes WHERE 1=1 and
                    ' returns the code of every product.
                    If Not String.IsNullOrEmpty(Elements) Then Where.AppendFormat("{0} IN({1})", eProducto.Fields.clave.ToString(), Elements)

                    If Not Where.ToString().Trim() = String.Empty Then Where.Append(" AND ")
                    Where.Append("1=1")
                    Dim Table As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Format(Sql, TableHeader, Where, eProducto.Fields.clave.ToString()), Me.ConnectionString)
                    If Table IsNot Nothing AndAlso Table.Rows.Count > 0 Then
                        For Each Row As DataRow In Table.Rows
                            ' CStr on the raw value means a NULL clave would raise an exception
                            ' here instead of producing an empty code.
                            List.Add(New EntityObjects.DefaultBooks.CLS_ProductInfo With {.Code = CStr(Row(eProducto.Fields.clave.ToString()))})
                        Next
                    End If
                Else
                    Throw New Exception("No existe el libro 'Productos'.")
                End If
            End If
            Return List
        End Function

        ''' <summary>
        ''' Drops and recreates a composite index on id_prod and clave for the product table, using
        ''' the connection passed in. It returns True after the script runs.
        ''' </summary>
        Public Function CreateIndexProductosNUM_DOCAndClave(ConnectionString As String) As Boolean
            Try
                Dim clsHeader As CLS_MAESTRA = New CLS_MAESTRA
                clsHeader.ConnectionString = ConnectionString
                Dim TableHeaderName As String = Functions.GetHeaderTableName(BookName)
                Dim Producto As New EntityObjects.DefaultBooks.CLS_ProductInfo()
                ' When the table name is empty, the If is skipped and the function ends without a
                ' Return statement, so it yields False.
                If Not String.IsNullOrEmpty(TableHeaderName) Then

                    Dim sbScript As System.Text.StringBuilder = New System.Text.StringBuilder()
                    ' This uses SQL Server's table.index form of DROP INDEX. The drop runs only
                    ' when the index already exists on the table.
                    sbScript.AppendLine(String.Format("if exists (select 1 from sys.indexes where name = 'producto_num_doc_clave_idx' and object_id = object_id('{0}')) drop index {0}.producto_num_doc_clave_idx", TableHeaderName))
                    ' Column order matters for a composite index. id_prod comes first, then clave.
                    sbScript.AppendLine(String.Format("create index producto_num_doc_clave_idx on {0} ({1},{2})", TableHeaderName, "id_prod".ToString, "clave".ToString))
                    ' The drop and create statements go to the database as one batch on the
                    ' connection string parameter. The value 900 is passed through unchanged as
                    ' SqlHelper's third argument.
                    LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(sbScript.ToString, ConnectionString, 900)
                    Return True
                End If
            Catch ex As Exception
                ' Any failure, whether in the lookup or the script, is replaced by a new exception
                ' naming BookName. The original error's message and stack trace are not kept.
                Throw New Exception(String.Format("No se puede crear la tabla de '{0}'.", BookName))
            End Try
        End Function


    End Class
End Namespace
