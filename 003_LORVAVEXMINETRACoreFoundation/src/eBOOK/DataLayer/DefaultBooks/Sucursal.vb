Namespace eBOOK.DataLayer.DefaultBooks
Public Class Sucursal
    Public Const BookName As String = "eSucurOrders"
    ''' <summary>
    ''' Column names are Shared fields rather than constants, so they are resolved once when the
    ''' type first initializes. Because they are writable, reassigning one changes the column used
    ''' by every instance and by FindBy, Insert and Update at once.
    ''' </summary>
    Public Shared StreetField As String = p.a(6959505)
    Public Shared DistrictField As String = p.a(6959600)
    Public Shared PostalCodeField As String = p.a(6959517)
    Public Shared EmailField As String = p.a(7073461)
    Public Shared FaxField As String = p.a(6959263)
    Public Shared LocalityField As String = p.a(6959567)
    Public Shared CityField As String = p.a(6959153)
    Public Shared OutsideNumField As String = p.a(6959105)
    Public Shared InsideNumField As String = p.a(6959126)
    Public Shared NameField As String = p.a(7070955)
    Public Shared StateIdField As String = p.a(7070141)
    Public Shared Phone1Field As String = p.a(6959244)
    Public Shared Phone2Field As String = p.a(6959350)

#Region " Constructores "

    ''' <summary>
    ''' Leaves every property at its default: zero for Id, CP and IdEstado, and empty strings for
    ''' the text properties. FindBy builds one of these to tell which criteria a caller has set.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Loads the record at once. If it cannot be found, the exception from GetData escapes the
    ''' constructor and no object is returned.
    ''' </summary>
    Public Sub New(Id As Integer)
        GetData(Id)
    End Sub

    ''' <summary>
    ''' Because GetData is Overridable, a derived class's override runs here, before that class's
    ''' own constructor body has run.
    ''' </summary>
    Public Sub New(Row As DataRow)
        GetData(Row)
    End Sub

#End Region

#Region " Propiedades "


    ''' <summary>
    ''' Id is set only by GetData from a non-null key column. Insert does not send it, and Update
    ''' uses it to pick the row.
    ''' </summary>
    Public Property Id As Integer
    ''' <summary>
    ''' GetData never fills RFC, Referencia or Pais, and Insert and Update never send them, so they
    ''' keep whatever the caller assigns.
    ''' </summary>
    Public Property RFC As String = String.Empty
    Public Property Nombre As String = String.Empty
    Public Property Calle As String = String.Empty
    ''' <summary>
    ''' Held as an Integer, so a postal code read from the row loses any leading zeros and must be
    ''' numeric text.
    ''' </summary>
    Public Property CP As Integer
    Public Property NoExterior As String = String.Empty
    Public Property NoInterior As String = String.Empty
    Public Property Referencia As String = String.Empty
    Public Property Colonia As String = String.Empty
    Public Property Localidad As String = String.Empty
    Public Property Municipio As String = String.Empty
    Public Property IdEstado As Integer
    Public Property Estado As String = String.Empty
    Public Property Pais As String = String.Empty
    Public Property Telefono As String = String.Empty
    Public Property Telefono2 As String = String.Empty
    Public Property Fax As String = String.Empty
    Public Property Email As String = String.Empty

#End Region

    ''' <summary>
    ''' Resolves the physical table for the book key, queries it by Id and hands the first row to
    ''' GetData(Row). Every failure path ends in the Catch below.
    ''' </summary>
    Protected Overridable Sub GetData(Id As Integer)
        Try
            Dim TableName As String = Functions.GetHeaderTableName(p.a(6946705))
            If Not String.IsNullOrEmpty(TableName) Then
                ' Id is an Integer, so formatting it straight into the query text cannot bring in
                ' quotes. Only the first returned row is used, even if several match.
                Dim dt As DataTable = LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(String.Format(p.a(7070230), TableName, Id), LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                ' A Nothing result and an empty table raise the same message, so the caller cannot
                ' tell them apart.
                If dt IsNot Nothing Then
                    If dt.Rows.Count > 0 Then
                        Call GetData(dt.Rows(0))
                    Else
                        Throw New Exception(p.a(6946788))
                    End If
                Else
                    Throw New Exception(p.a(6946788))
                End If
            Else
                ' Raised when the book key maps to no table name, either null or empty.
                Throw New Exception(String.Format(p.a(7070274), p.a(6946705)))
            End If
        Catch ex As Exception
            ' Every exception, including the ones thrown just above and those rewrapped by
            ' GetData(Row), gets this prefix, is echoed to the console and is rethrown as a plain
            ' Exception. The original exception type and stack trace are lost, and a row-mapping
            ' failure carries two prefixes.
            Dim msg As String = p.a(6946775) & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Sub

    ''' <summary>
    ''' Copies columns into properties. Text columns go through ToString.Trim, so DBNull becomes an
    ''' empty string. A column name missing from the row's table throws and is rewrapped by the
    ''' Catch.
    ''' </summary>
    Protected Overridable Sub GetData(Row As DataRow)
        Try
            If Row IsNot Nothing Then
                Calle = Row.Item(StreetField).ToString.Trim
                Colonia = Row.Item(DistrictField).ToString.Trim
                ' Assigned only when the trimmed text is non-empty, so a blank column leaves CP at
                ' its current value. Text such as "06600" converts implicitly to 6600, and
                ' non-numeric text throws.
                If Row.Item(PostalCodeField).ToString.Trim <> String.Empty Then CP = Row.Item(PostalCodeField).ToString.Trim
                Email = Row.Item(EmailField).ToString.Trim
                Fax = Row.Item(FaxField).ToString.Trim
                ' Numeric columns are guarded with IsDBNull instead of being trimmed, so a null
                ' key leaves Id unchanged instead of failing the conversion.
                If Not IsDBNull(Row.Item(p.a(7072027))) Then Id = Row.Item(p.a(7072027))
                If Not IsDBNull(Row.Item(StateIdField)) Then IdEstado = Row.Item(StateIdField)
                If Not IsDBNull(Row.Item(StateIdField)) Then Estado = Row.Item(StateIdField)
                Localidad = Row.Item(LocalityField).ToString.Trim
                Municipio = Row.Item(CityField).ToString.Trim
                NoExterior = Row.Item(OutsideNumField).ToString.Trim
                NoInterior = Row.Item(InsideNumField).ToString.Trim
                Nombre = Row.Item(NameField).ToString.Trim
                Telefono = Row.Item(Phone1Field).ToString.Trim
                Telefono2 = Row.Item(Phone2Field).ToString.Trim
            Else
                ' A Nothing row is rejected here and then rewrapped by the Catch below, like any
                ' other failure.
                Throw New Exception(p.a(7007550))
            End If
        Catch ex As Exception
            Dim msg As String = p.a(6946348) & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Sub

    ''' <summary>
    ''' Collects 13 column/value/type triples and hands them to Functions.InsertinBook under the
    ''' same book key GetData uses. Id is not among them, and the method returns whatever integer
    ''' that call gives back.
    ''' </summary>
    Public Function Insert() As Integer
        Try
            Dim val As New List(Of LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues)
            val.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(StreetField, Calle, ModEnums.FieldType.Texto))
            val.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(DistrictField, Colonia, ModEnums.FieldType.Texto))
            ' CP and IdEstado are tagged Numero and the rest Texto. A zero still reaches the book
            ' as a value, not as an omission.
            val.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(PostalCodeField, CP, ModEnums.FieldType.Numero))
            val.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(EmailField, Email, ModEnums.FieldType.Texto))
            val.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(StateIdField, IdEstado, ModEnums.FieldType.Numero))
            val.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(FaxField, Fax, ModEnums.FieldType.Texto))
            val.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(LocalityField, Localidad, ModEnums.FieldType.Texto))
            val.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(CityField, Municipio, ModEnums.FieldType.Texto))
            val.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(OutsideNumField, NoExterior, ModEnums.FieldType.Texto))
            val.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(InsideNumField, NoInterior, ModEnums.FieldType.Texto))
            val.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(NameField, Nombre, ModEnums.FieldType.Texto))
            val.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(Phone1Field, Telefono, ModEnums.FieldType.Texto))
            val.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(Phone2Field, Telefono2, ModEnums.FieldType.Texto))
            Dim resp As Integer = Functions.InsertinBook(p.a(6946705), val, Nothing)
            Return resp
        Catch ex As Exception
            Dim msg As String = p.a(6946409) & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Sends the same 13 columns as Insert plus Id, and also passes Id separately to UpdateinBook,
    ''' presumably to identify the target row. Load or set Id first, because the default 0 is sent
    ''' otherwise.
    ''' </summary>
    Public Function Update() As Integer
        Try
            Dim val As New List(Of LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues)
            val.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(p.a(6946369), Id, ModEnums.FieldType.Numero))
            val.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(StreetField, Calle, ModEnums.FieldType.Texto))
            val.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(DistrictField, Colonia, ModEnums.FieldType.Texto))
            val.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(PostalCodeField, CP, ModEnums.FieldType.Numero))
            val.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(EmailField, Email, ModEnums.FieldType.Texto))
            val.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(StateIdField, IdEstado, ModEnums.FieldType.Numero))
            val.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(FaxField, Fax, ModEnums.FieldType.Texto))
            val.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(LocalityField, Localidad, ModEnums.FieldType.Texto))
            val.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(CityField, Municipio, ModEnums.FieldType.Texto))
            val.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(OutsideNumField, NoExterior, ModEnums.FieldType.Texto))
            val.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(InsideNumField, NoInterior, ModEnums.FieldType.Texto))
            val.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(NameField, Nombre, ModEnums.FieldType.Texto))
            val.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(Phone1Field, Telefono, ModEnums.FieldType.Texto))
            val.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(Phone2Field, Telefono2, ModEnums.FieldType.Texto))
            Dim resp As Integer = Functions.UpdateinBook(p.a(6946705), val, Nothing, Id)
            Return resp
        Catch ex As Exception
            Dim msg As String = p.a(6946387) & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Builds a filter from only the properties that differ from a freshly constructed Sucursal,
    ''' runs it against the book's table and maps each returned row. It returns Nothing, not an
    ''' empty list, when the query yields no rows or a null table.
    ''' </summary>
    Public Shared Function FindBy(Sucursal As Sucursal) As List(Of Sucursal)
        Dim lsSucursal As List(Of Sucursal) = Nothing
        Try
            If Sucursal IsNot Nothing Then
                Dim table_name As String = Functions.GetHeaderTableName(p.a(6946705))
                If Not String.IsNullOrEmpty(table_name) Then
                    Dim stb As New System.Text.StringBuilder
                    ' Serves as the baseline of defaults. Text properties are compared trimmed and
                    ' case-insensitively, so a value of "  " or one equal to the default is
                    ' treated as unset.
                    Dim obj_item As Sucursal = New Sucursal
                    With Sucursal
                        If obj_item.Calle.Trim.ToUpper() <> .Calle.Trim.ToUpper() Then
                            ' The separator is added only once a clause already exists, so the
                            ' first clause has no leading separator. For example, setting Calle
                            ' and Email gives clause, separator, clause.
                            If stb.ToString.Trim <> String.Empty Then stb.Append(p.a(7065199))
                            ' Single quotes are doubled before the value is formatted into the
                            ' clause, so a street such as O'Neil does not end the literal early.
                            stb.AppendFormat(p.a(7062172), StreetField, .Calle.Replace("'", "''"))
                        End If
                        If obj_item.Colonia.Trim.ToUpper() <> .Colonia.Trim.ToUpper() Then
                            If stb.ToString.Trim <> String.Empty Then stb.Append(p.a(7065199))
                            stb.AppendFormat(p.a(7062172), DistrictField, .Colonia.Replace("'", "''"))
                        End If
                        ' Numeric criteria count as set only when non-zero, so it is not possible
                        ' to search for CP = 0 or IdEstado = 0.
                        If obj_item.CP <> .CP Then
                            If stb.ToString.Trim <> String.Empty Then stb.Append(p.a(7065199))
                            stb.AppendFormat(p.a(7062172), PostalCodeField, .CP)
                        End If
                        If obj_item.Email.Trim.ToUpper() <> .Email.Trim.ToUpper() Then
                            If stb.ToString.Trim <> String.Empty Then stb.Append(p.a(7065199))
                            stb.AppendFormat(p.a(7062172), EmailField, .Email.Replace("'", "''"))
                        End If
                        If obj_item.Fax.Trim.ToUpper() <> .Fax.Trim.ToUpper() Then
                            If stb.ToString.Trim <> String.Empty Then stb.Append(p.a(7065199))
                            stb.AppendFormat(p.a(7062172), FaxField, .Fax.Replace("'", "''"))
                        End If
                        If obj_item.IdEstado <> .IdEstado Then
                            If stb.ToString.Trim <> String.Empty Then stb.Append(p.a(7065199))
                            stb.AppendFormat(p.a(7062172), StateIdField, .IdEstado)
                        End If

                        ' The Id criterion uses its own template and passes no column name, unlike
                        ' the other fields.
                        If obj_item.Id <> .Id Then
                            If stb.ToString.Trim <> String.Empty Then stb.Append(p.a(7065199))
                            stb.AppendFormat(p.a(7049746), .Id)
                        End If

                        If obj_item.Localidad.Trim.ToUpper() <> .Localidad.Trim.ToUpper() Then
                            If stb.ToString.Trim <> String.Empty Then stb.Append(p.a(7065199))
                            stb.AppendFormat(p.a(7062172), LocalityField, .Localidad.Replace("'", "''"))
                        End If
                        If obj_item.Municipio.Trim.ToUpper() <> .Municipio.Trim.ToUpper() Then
                            If stb.ToString.Trim <> String.Empty Then stb.Append(p.a(7065199))
                            stb.AppendFormat(p.a(7062172), CityField, .Municipio.Replace("'", "''"))
                        End If
                        If obj_item.NoExterior.Trim.ToUpper() <> .NoExterior.Trim.ToUpper() Then
                            If stb.ToString.Trim <> String.Empty Then stb.Append(p.a(7065199))
                            stb.AppendFormat(p.a(7062172), OutsideNumField, .NoExterior.Replace("'", "''"))
                        End If

                        If obj_item.NoInterior.Trim.ToUpper() <> .NoInterior.Trim.ToUpper() Then
                            If stb.ToString.Trim <> String.Empty Then stb.Append(p.a(7065199))
                            stb.AppendFormat(p.a(7062172), InsideNumField, .NoInterior.Replace("'", "''"))
                        End If
                        If obj_item.Nombre.Trim.ToUpper() <> .Nombre.Trim.ToUpper() Then
                            If stb.ToString.Trim <> String.Empty Then stb.Append(p.a(7065199))
                            stb.AppendFormat(p.a(7062172), NameField, .Nombre.Replace("'", "''"))
                        End If
                        If obj_item.Pais.Trim.ToUpper() <> .Pais.Trim.ToUpper() Then
                            If stb.ToString.Trim <> String.Empty Then stb.Append(p.a(7065199))
                            stb.AppendFormat(p.a(7062172), CityField, .Municipio.Replace("'", "''"))
                        End If
                        If obj_item.Telefono.Trim.ToUpper() <> .Telefono.Trim.ToUpper() Then
                            If stb.ToString.Trim <> String.Empty Then stb.Append(p.a(7065199))
                            stb.AppendFormat(p.a(7062172), Phone1Field, .Telefono.Replace("'", "''"))
                        End If
                        If obj_item.Telefono2.Trim.ToUpper() <> .Telefono2.Trim.ToUpper() Then
                            If stb.ToString.Trim <> String.Empty Then stb.Append(p.a(7065199))
                            stb.AppendFormat(p.a(7062172), Phone2Field, .Telefono2.Replace("'", "''"))
                        End If

                    End With

                    ' Any clauses built so far get one more separator, so the fixed condition
                    ' appended next is joined to them. With no criteria, that fixed condition
                    ' stands alone.
                    If stb.ToString.Trim <> String.Empty Then
                        stb.Append(p.a(7065199))
                    End If

                    stb.Append(p.a(7071059))

                    ' The table name and the assembled filter are formatted into a query template
                    ' and run with the system connection string.
                    Dim dt As DataTable = LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(String.Format(p.a(6938217), table_name, stb.ToString), LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                    If dt IsNot Nothing Then
                        If dt.Rows.Count > 0 Then
                            lsSucursal = New List(Of Sucursal)
                            With dt
                                For Each row As DataRow In dt.Rows
                                    ' Rows whose key column is null are skipped. Each remaining
                                    ' row goes through the DataRow constructor, so a row that
                                    ' fails to map aborts the whole search.
                                    If Not IsDBNull(row.Item(p.a(7072027))) Then
                                        lsSucursal.Add(New Sucursal(row))
                                    End If
                                Next
                            End With

                        End If
                    End If
                Else
                    Throw New Exception(String.Format(p.a(7070274), p.a(6946705)))
                End If
            Else
                Throw New Exception(p.a(6946475))
            End If
        Catch ex As Exception
            ' A Nothing criteria object and a missing table name both end up here. They are
            ' prefixed, logged and rethrown, so the function returns normally only when the query
            ' itself succeeds.
            Dim msg As String = p.a(6946460) & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return lsSucursal
    End Function

End Class
End Namespace
