Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.ModFunciones
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects


Namespace eBOOK.DataLayer
    ''' <summary>
    ''' Reads and writes rows of table CVE02, which hold the field definitions of form templates.
    ''' SQL is built as text, and each method opens its connection through SqlHelper with
    ''' ConnectionString.
    ''' </summary>
    Public Class CLS_DOC_CVE02

#Region "Atributos"

        'Cadena de conexión
        Public Property ConnectionString As String

#End Region

        ''' <summary>
        ''' The connection string is copied from the global configuration only when that
        ''' configuration exists and its string is not empty. Otherwise it stays Nothing until a
        ''' caller sets the property.
        ''' </summary>
        Public Sub New()
            ' AndAlso stops at the first false test, so SystemConnectionString is read only after
            ' CONFIG has been found to be set. With a plain And, both tests would be evaluated,
            ' and the second would read a member of a missing configuration.
            If Not LORVAVEX.EVRERA.GLOBAL.CONFIG Is Nothing AndAlso Not String.IsNullOrEmpty(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString) Then
                ' The string is copied once, here. Later changes to the global configuration do
                ' not reach an instance that already exists. A caller that needs another database
                ' assigns ConnectionString after construction and before calling Insert, Update,
                ' Delete or any search.
                Me.ConnectionString = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
            End If
        End Sub


        ''' <summary>
        ''' Builds the INSERT text by concatenation. Text properties pass through sqlEscape and are
        ''' wrapped in single quotes. Numeric properties go in unquoted. Boolean flags are stored as
        ''' 'S' or 'N'. Being Protected Friend Overridable, a derived class can replace the
        ''' statement that Insert runs.
        ''' </summary>
        Protected Friend Overridable Function GetInsertScript(ByVal FieldInfo As CLS_TemplateFieldInfo) As String
            ' The test comes before the With block because every value in the statement is read
            ' from FieldInfo's members. Reading them from a Nothing reference would fail with a
            ' less helpful error than the one thrown below.
            If Not FieldInfo Is Nothing Then
                ' Inside With, each leading dot refers to FieldInfo, so all values in the
                ' statement come from this one object as it stands when the method is called.
                With FieldInfo
                    ' IIf returns an Object and evaluates both of its branches. Here both are
                    ' string literals, so the concatenation receives S or N as text. For example,
                    ' TemplateId 5 and IsMandatory True make the values list start with Values(5,'
                    ' followed by the escaped Description, then ', the HelpId number and ,'S',.
                    ' Numeric properties get no quotes, so each appears as its conversion to
                    ' String.
                    Return "Insert Into CVE02 (TemplateId, Description, HelpId, IsMandatory, Coord_X, Coord_Y, SectionType, TabIndex, Width, FieldName, ParentField, FilterField, " + _
                    "BaseField, BindingField, IsKeyField, BindingTable, IsPassword, Hide, PasswordTable, WebService, [Unique], ReadOnly, Definitive, Documentation, SpecialValidation, " & _
                    "SpecialFunction, AutomaticSpecialFunction, DefaultValue, PageIndex, EnvironmentVariable, DisplayFormat, ActualizaChecka, FunctionInParameters, FunctionOutParameters ) " & _
                    "Values(" & .TemplateId & ",'" & sqlEscape(.Description) & "'," & .HelpId & ",'" & IIf(.IsMandatory, "S", "N") & "'," & _
                    .Coord_X & "," & .Coord_Y & "," & _
                    "'" & sqlEscape(.SectionType) & "'," & .TabIndex & "," & .Width & "," & _
                    "'" & sqlEscape(.FieldName) & "'," & "'" & sqlEscape(.ParentField) & "'," & "'" & sqlEscape(.FilterField) & "'," & _
                    .TemplateId & "," & "'" & sqlEscape(.BindingField) & "'," & "'" & IIf(.IsKeyField, "S", "N") & "'," & .BindingTable & "," & "'" & _
                    IIf(.IsPassword, "S", "N") & "'," & "'" & IIf(.Hide, "S", "N") & "'," & .PasswordTable & "," & "'" & sqlEscape(.WebService) & "'," & "'" & IIf(.Unique, "S", "N") & "'," & "'" & IIf(.ReadOnly, "S", "N") & "'," & _
                    "'" & .BaseField & "'," & "'" & IIf(.Definitive, "S", "N") & "'," & "'" & sqlEscape(.FieldName) & "'," & "'" & sqlEscape(.Documentation) & "'," & "'" & sqlEscape(.SpecialValidation) & "'," & _
                    "'" & sqlEscape(.SpecialFunction) & "'," & "'" & IIf(.AutomaticSpecialFunction, "S", "N") & "'," & "'" & sqlEscape(.DefaultValue) & "'," & .PageIndex & "," & .EnvironmentVariable & "," & _
                    "'" & sqlEscape(.DisplayFormat) & "'," & "'" & IIf(.ActualizaChecka, "S", "N") & "'," & "'" & sqlEscape(.FunctionInParameters) & "'," & "'" & sqlEscape(.FunctionOutParameters) & "'" & ")"
                End With
            Else
                ' A Nothing argument is rejected here, so Insert never sends an empty statement.
                Throw New Exception("Se requiere información de la clave de formato en el objeto que representa la tabla CVE02-Secciones del formato")
            End If
        End Function

        ''' <summary>
        ''' Returns the IDCVE02 identity given to the new row. Any failure, including a Nothing
        ''' argument, is logged and rethrown with the table name in the message.
        ''' </summary>
        Public Function Insert(ByVal FieldInfo As CLS_TemplateFieldInfo) As Integer

            ' The script is built inside this Try as well as run in it. A Nothing argument and a
            ' database error therefore both reach the caller through the Catch below, with the
            ' same insert prefix.
            Try
                ' The identity is selected in the same batch as the insert so that it belongs to
                ' this row. @@identity is the last identity value produced in the session, so a
                ' trigger that inserts into another identity table would change the value
                ' returned.
                Dim Resultado As Integer = SqlHelper.ExecuteScalar(String.Format("{0};SELECT CAST(@@identity AS integer)", GetInsertScript(FieldInfo)), Me.ConnectionString)
                ' The CAST makes the scalar an integer, which is stored in Resultado. The caller
                ' can use it as the Id of the new row, for example when passing it to
                ' GetEntityObject or Delete.
                Return Resultado
            Catch ex As Exception
                ' The message is written to the console before the new exception is built, so the
                ' text is visible even when a caller swallows the exception.
                Console.WriteLine(String.Format("Error al intertar datos en la tabla CVE02:{0}", ex.Message))
                ' The rethrown exception is a plain Exception that carries only the message text.
                ' A caller therefore cannot catch a more specific database exception type from
                ' Insert.
                Throw New Exception(String.Format("Error al intertar datos en la tabla CVE02:{0}", ex.Message))
            End Try

        End Function

        ''' <summary>
        ''' Builds the UPDATE text for one field row. A Nothing argument throws before any SQL is
        ''' built. The row is picked by TemplateId, SectionType and FieldName, not by IDCVE02, so
        ''' changing any of these three on the object changes which row the statement looks for.
        ''' </summary>
        Public Function GetUpdateScript(ByVal FieldInfo As CLS_TemplateFieldInfo) As String
            ' The Nothing check sits inside this Try, so its exception passes through the Catch
            ' below before it reaches the caller.
            Try
                If FieldInfo Is Nothing Then
                    Throw New Exception("Se requiere información de la clave de formato en el objeto que representa la tabla CVE02-Secciones del formato")
                End If

                ' Every member read below comes from FieldInfo as it stands now. The method only
                ' builds text and runs no SQL itself, so calling it has no effect on the database.
                With FieldInfo
                    ' The Set list writes IsMandatory as the number 1 or 0, while IsKeyField,
                    ' IsPassword, Hide, Unique, ReadOnly and AutomaticSpecialFunction are written
                    ' as S or N. TemplateId, SectionType and FieldName appear both in the Set list
                    ' and in the Where, with the same values, so these key columns keep the values
                    ' the Where matched.
                    Return "Update CVE02 Set TemplateId = " & .TemplateId & ",Description = '" & sqlEscape(.Description) & "',HelpId = " & .HelpId & "," & _
                           "IsMandatory = " & IIf(.IsMandatory, 1, 0) & ",Coord_X = " & .Coord_X & "," & _
                           "Coord_Y = " & .Coord_Y & "," & _
                           "SectionType = '" & sqlEscape(.SectionType) & "',TabIndex = " & .TabIndex & "," & _
                           "Width = " & .Width & "," & _
                           "FieldName = '" & sqlEscape(.FieldName) & "',ParentField = '" & sqlEscape(.ParentField) & "'," & _
                           "FilterField = '" & sqlEscape(.FilterField) & "'," & _
                           "BaseField = " & .TemplateId & "," & _
                           "BindingField = '" & sqlEscape(.BindingField) & "',IsKeyField = '" & IIf(.IsKeyField, "S", "N") & "',BindingTable = " & .BindingTable & "," & _
                           "IsPassword = '" & IIf(.IsPassword, "S", "N") & "',Hide = '" & IIf(.Hide, "S", "N") & "',PasswordTable = " & .PasswordTable & "," & _
                           "WebService = '" & sqlEscape(.WebService) & "',[Unique] = '" & IIf(.Unique, "S", "N") & "',ReadOnly = '" & IIf(.ReadOnly, "S", "N") & "'," & _
                           "BaseField = " & .BaseField & ", Definitive = '" & IIf(.Definitive, "S", "N") & "" & sqlEscape(.FieldName) & "', Documentation = '" & sqlEscape(.Documentation) & "'," & " SpecialValidation = '" & sqlEscape(.SpecialValidation) & "'," & _
                           "SpecialFunction = '" & sqlEscape(.SpecialFunction) & "',AutomaticSpecialFunction = '" & IIf(.AutomaticSpecialFunction, "S", "N") & "'," & _
                           "DefaultValue" & "= '" & sqlEscape(.DefaultValue) & "',PageIndex = " & .PageIndex & ",EnvironmentVariable = " & .EnvironmentVariable & "," & _
                           "DisplayFormat = '" & sqlEscape(.DisplayFormat) & "'," & _
                           "FunctionInParameters = '" & sqlEscape(.FunctionInParameters) & "'," & _
                           "FunctionOutParameters = '" & sqlEscape(.FunctionOutParameters) & _
                           "' Where TemplateId = " & .TemplateId & _
                           " And SectionType = '" & sqlEscape(.SectionType) & _
                           "' And FieldName = '" & sqlEscape(.FieldName) & "'" & "" & _
                           "" & sqlEscape(.Description) & "" & IIf(.IsMandatory, 1, 0) & "" & .HelpId & "" & sqlEscape(.ParentField) & _
                           "" & sqlEscape(.FilterField) & "" & sqlEscape(.BindingField) & "" & IIf(.IsKeyField, "S", "N") & "" & .BindingTable & _
                           "" & IIf(.IsPassword, "S", "N") & "" & .PasswordTable & "" & sqlEscape(.WebService) & "" & IIf(.Unique, 1, 0) & _
                           "" & IIf(.Definitive, 1, 0) & "" & sqlEscape(.Documentation) & "" & sqlEscape(.SpecialValidation) & _
                           "" & sqlEscape(.SpecialFunction) & "" & IIf(.AutomaticSpecialFunction, "S", "N") & _
                           "'," & "FunctionInParameters = '" & sqlEscape(.FunctionInParameters) & "'," & "FunctionOutParameters = '" & sqlEscape(.FunctionOutParameters) & _
                           "" & sqlEscape(.FieldName) & "" & sqlEscape(.SectionType) & "" & .TemplateId & _
                           " And SectionType = '" & sqlEscape(.SectionType) & "' And FieldName = '" & sqlEscape(.FieldName) & "" & ""
                End With
            Catch ex As Exception
                ' When Update calls GetUpdateScript, an exception thrown from here is caught again
                ' by Update's Catch, which logs it and rethrows it with its own prefix.
                Console.WriteLine(String.Format("", ex.Message))
                Throw New Exception(String.Format("", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Same statement as the one-argument overload, except that the filter also requires
        ''' ActualizaChecka in (0, 1). Only the one-argument overload is called by Update.
        ''' </summary>
        Public Function GetUpdateScript(ByVal FieldInfo As CLS_TemplateFieldInfo, ByVal byCheckaModule As Boolean) As String
            ' As in the one-argument overload, the Nothing check runs inside the Try, so its
            ' exception goes through the Catch below.
            Try
                If FieldInfo Is Nothing Then
                    Throw New Exception("Se requiere información de la clave de formato en el objeto que representa la tabla CVE02-Secciones del formato")
                End If

                With FieldInfo
                    ' The Set list matches the one-argument overload, so a change to one list
                    ' should be made in the other as well. The extra ActualizaChecka condition
                    ' only narrows the matched rows: a row with the right template, section and
                    ' field name but another ActualizaChecka value is left as it was.
                    Return "Update CVE02 Set TemplateId = " & .TemplateId & ",Description = '" & sqlEscape(.Description) & "',HelpId = " & .HelpId & "," & _
                           "IsMandatory = " & IIf(.IsMandatory, 1, 0) & ",Coord_X = " & .Coord_X & "," & _
                           "Coord_Y = " & .Coord_Y & "," & _
                           "SectionType = '" & sqlEscape(.SectionType) & "',TabIndex = " & .TabIndex & "," & _
                           "Width = " & .Width & "," & _
                           "FieldName = '" & sqlEscape(.FieldName) & "',ParentField = '" & sqlEscape(.ParentField) & "'," & _
                           "FilterField = '" & sqlEscape(.FilterField) & "'," & _
                           "BaseField = " & .TemplateId & "," & _
                           "BindingField = '" & sqlEscape(.BindingField) & "',IsKeyField = '" & IIf(.IsKeyField, "S", "N") & "',BindingTable = " & .BindingTable & "," & _
                           "IsPassword = '" & IIf(.IsPassword, "S", "N") & "',Hide = '" & IIf(.Hide, "S", "N") & "',PasswordTable = " & .PasswordTable & "," & _
                           "WebService = '" & sqlEscape(.WebService) & "',[Unique] = '" & IIf(.Unique, "S", "N") & "',ReadOnly = '" & IIf(.ReadOnly, "S", "N") & "'," & _
                           "BaseField = " & .BaseField & ", Definitive = '" & IIf(.Definitive, "S", "N") & "" & sqlEscape(.FieldName) & "', Documentation = '" & sqlEscape(.Documentation) & "'," & " SpecialValidation = '" & sqlEscape(.SpecialValidation) & "'," & _
                           "SpecialFunction = '" & sqlEscape(.SpecialFunction) & "',AutomaticSpecialFunction = '" & IIf(.AutomaticSpecialFunction, "S", "N") & "'," & _
                           "DefaultValue" & "= '" & sqlEscape(.DefaultValue) & "',PageIndex = " & .PageIndex & ",EnvironmentVariable = " & .EnvironmentVariable & "," & _
                           "DisplayFormat = '" & sqlEscape(.DisplayFormat) & "'," & _
                           "FunctionInParameters = '" & sqlEscape(.FunctionInParameters) & "'," & _
                           "FunctionOutParameters = '" & sqlEscape(.FunctionOutParameters) & _
                           "' Where TemplateId = " & .TemplateId & _
                           " And SectionType = '" & sqlEscape(.SectionType) & _
                           "' And FieldName = '" & sqlEscape(.FieldName) & _
                           "'" & " And ActualizaChecka in (0, 1)" & "" & "" & _
                           "" & sqlEscape(.Description) & "" & IIf(.IsMandatory, 1, 0) & "" & .HelpId & "" & sqlEscape(.ParentField) & _
                           "" & sqlEscape(.FilterField) & "" & sqlEscape(.BindingField) & "" & IIf(.IsKeyField, "S", "N") & "" & .BindingTable & _
                           "" & IIf(.IsPassword, "S", "N") & "" & .PasswordTable & "" & sqlEscape(.WebService) & "" & IIf(.Unique, 1, 0) & _
                           "" & IIf(.Definitive, 1, 0) & "" & sqlEscape(.Documentation) & "" & sqlEscape(.SpecialValidation) & _
                           "" & sqlEscape(.SpecialFunction) & "" & IIf(.AutomaticSpecialFunction, "S", "N") & _
                           "'," & "FunctionInParameters = '" & sqlEscape(.FunctionInParameters) & "'," & "FunctionOutParameters = '" & sqlEscape(.FunctionOutParameters) & _
                           "" & sqlEscape(.FieldName) & "" & sqlEscape(.SectionType) & "" & .TemplateId & _
                           " And SectionType = '" & sqlEscape(.SectionType) & "' And FieldName = '" & sqlEscape(.FieldName) & _
                           "'" & " And ActualizaChecka in (0, 1)" & "" & ""
                End With
            Catch ex As Exception
                ' Code that calls this overload directly receives the exception from here with no
                ' further prefix, since only the one-argument overload runs inside Update's Try.
                Console.WriteLine(String.Format("", ex.Message))
                Throw New Exception(String.Format("", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Runs the script from GetUpdateScript and returns how many rows it changed. Any failure
        ''' is logged to the console and rethrown with the table name in the message.
        ''' </summary>
        Public Function Update(ByVal FieldInfo As CLS_TemplateFieldInfo) As Integer
            ' GetUpdateScript runs inside this Try, so an exception it raises for a Nothing
            ' argument is logged and rethrown here with the update prefix.
            Try
                ' @@ROWCOUNT is read in the same batch right after the update, so the result is
                ' the number of rows the update touched. Zero means no row matched the filter.
                Dim Resultado As Integer = SqlHelper.ExecuteScalar(GetUpdateScript(FieldInfo) + ";SELECT CAST(@@ROWCOUNT AS integer)", Me.ConnectionString)
                ' A result above 1 means that several rows share the same TemplateId, SectionType
                ' and FieldName, and all of them received the same values.
                Return Resultado
            Catch ex As Exception
                Console.WriteLine(String.Format("Error al actualizar datos en la tabla CVE02:{0}", ex.Message))
                ' As in Insert, only the message text is passed on. The original exception type
                ' and stack trace do not reach the caller.
                Throw New Exception(String.Format("Error al actualizar datos en la tabla CVE02:{0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Elimina el regitro por el ID
        ''' </summary>
        ''' <param name="Id">Identificador único del registro</param>
        ''' <returns>Entero en devuelve el resultado</returns>
        ''' <remarks>Devuelve un entero</remarks>
        Public Function Delete(ByVal Id As Integer) As Integer
            ' Both the SQL call and the conversion of its result to Integer happen inside this
            ' Try, so either kind of failure is reported with the delete prefix.
            Try
                ' Resultado receives whatever ExecuteScalar returns. Here the batch holds only the
                ' DELETE, with no SELECT after it as in Insert and Update.
                Dim Resultado As Integer
                ' Id is an Integer, so the quoted literal holds only digits and an optional sign.
                ' The row is chosen by IDCVE02, unlike Update, which matches by template, section
                ' and field name.
                Resultado = SqlHelper.ExecuteScalar(String.Format("DELETE FROM CVE02 WHERE IDCVE02 = '{0}'", Id), Me.ConnectionString)
                ' No @@ROWCOUNT is selected in this batch, so unlike in Update, the value returned
                ' is not built from the number of rows the statement removed.
                Return Resultado
            Catch ex As Exception
                ' Logged and rethrown with the delete prefix, following the same pattern as Insert
                ' and Update.
                Console.WriteLine(String.Format("Error al borrar la tabla CVE02:{0}", ex.Message))
                Throw New Exception(String.Format("Error al borrar la tabla CVE02:{0}", ex.Message))
            End Try
        End Function




#Region "Métodos de Consulta"
        ''' <summary>
        ''' Loads one field definition by its IDCVE02 key and maps it with FillEntity. A failure in
        ''' the query or in the mapping is logged and rethrown with the object prefix. A caller
        ''' therefore gets a filled object, Nothing, or an exception.
        ''' </summary>
        Public Function GetEntityObject(ByVal Id_Cve02 As Integer) As CLS_TemplateFieldInfo
            Dim Datos As DataTable
            ' Result starts as Nothing and is replaced only once a row has been mapped, so every
            ' path that finds no data returns Nothing.
            Dim Result As CLS_TemplateFieldInfo = Nothing
            Try
                ' Id_Cve02 is an Integer, so the concatenated text holds only digits and an
                ' optional sign.
                Datos = SqlHelper.ExecuteDatatable("Select * from CVE02 where IdCVE02=" & Id_Cve02, Me.ConnectionString)
                ' A Nothing table from SqlHelper is handled the same way as an empty one: Result
                ' stays Nothing and no exception is raised.
                If Not Datos Is Nothing Then
                    ' Only the first row is used. When no row has this id, the method returns
                    ' Nothing instead of throwing.
                    If Datos.Rows.Count > 0 Then
                        ' FillEntity reads every column of the row by name, which is why the query
                        ' above uses Select * rather than a list of columns.
                        Dim FieldInfo As CLS_TemplateFieldInfo = Me.FillEntity(Datos.Rows(0))
                        If Not FieldInfo Is Nothing Then
                            Result = FieldInfo
                        End If
                    End If
                End If
            Catch ex As Exception
                ' Errors from FillEntity already carry their own prefix, so the message ends up
                ' with two. For example, it reads "Error al obtener el objeto CVE02:Error al
                ' rellenar el objeto CVE02:" followed by the original text.
                Console.WriteLine(String.Format("Error al obtener el objeto CVE02:{0}", ex.Message))
                Throw New Exception(String.Format("Error al obtener el objeto CVE02:{0}", ex.Message))
            End Try
            ' Reached only when the Try finished without an exception, because the Catch always
            ' throws.
            Return Result
        End Function

        ''' <summary>
        ''' Maps one CVE02 row to a new CLS_TemplateFieldInfo, reading each column by name. The row
        ''' must contain every column named below, or the DataRow indexer throws. GetEntityObject
        ''' and FindBy select all columns before calling it, while SimpleHelp_FindBy selects only
        ''' five columns and fills its objects itself.
        ''' </summary>
        Private Function FillEntity(ByVal Fila As DataRow) As CLS_TemplateFieldInfo
            ' Result is assigned only on the success path. Every other path throws, so the Return
            ' at the end never sends back an unset value.
            Dim Result As CLS_TemplateFieldInfo
            Try
                If Not Fila Is Nothing Then
                    ' Boolean flags are only ever set to True below, never to False. A column that
                    ' does not hold S therefore leaves the flag at the value a new object holds.
                    Dim Temp As New CLS_TemplateFieldInfo()
                    With Temp
                        ' A NULL numeric column leaves the property at the value a new
                        ' CLS_TemplateFieldInfo holds.
                        If Not IsDBNull(Fila("IDCVE02")) Then
                            ' The column value arrives as an Object and is converted to the
                            ' property's type at run time. A column of an incompatible type fails
                            ' here and is reported through the Catch below.
                            .Id = Fila("IDCVE02")
                        End If

                        ' Every object built from a CVE02 row is marked as a field, whatever the
                        ' row contains.
                        .FieldType = "Field"

                        If Not IsDBNull(Fila("TemplateId")) Then
                            ' TemplateId, SectionType and FieldName, read in this method, are the
                            ' three values that Update later uses to find this row again.
                            .TemplateId = Fila("TemplateId")
                        End If
                        ' DBNull.ToString() gives an empty string, so a NULL text column becomes
                        ' "" rather than Nothing.
                        .Description = Fila("Description").ToString().Trim()

                        If Not IsDBNull(Fila("HelpId")) Then
                            ' HelpId follows the same pattern: NULL leaves the new object's value,
                            ' and anything else is converted at run time.
                            .HelpId = Fila("HelpId")
                        End If

                        ' Compared case-sensitively after trimming: only an upper-case S sets the
                        ' flag. Unique and Definitive are read the same way, while IsKeyField,
                        ' IsPassword, Hide, ActualizaChecka, ReadOnly and AutomaticSpecialFunction
                        ' are upper-cased first and also accept a lower-case s.
                        If Fila("IsMandatory").ToString().Trim() = "S" Then
                            ' For example, a stored " S " trims to S and sets the flag, while a
                            ' lower-case s leaves it unset.
                            .IsMandatory = True
                        End If

                        If Not IsDBNull(Fila("Coord_X")) Then
                            ' Coord_X and Coord_Y keep the new object's values when they are NULL,
                            ' so a field with no stored position looks the same as one stored at
                            ' those default coordinates.
                            .Coord_X = Fila("Coord_X")
                        End If

                        If Not IsDBNull(Fila("Coord_Y")) Then
                            .Coord_Y = Fila("Coord_Y")
                        End If

                        ' Trim removes surrounding spaces, so SectionType comes back without any
                        ' padding stored with it, and the same holds for FieldName further down.
                        .SectionType = Fila("SectionType").ToString().Trim()

                        If Not IsDBNull(Fila("TabIndex")) Then
                            ' TabIndex, Width, BindingTable, PasswordTable and PageIndex all use
                            ' the same DBNull guard as the other numeric columns.
                            .TabIndex = Fila("TabIndex")
                        End If

                        If Not IsDBNull(Fila("Width")) Then
                            .Width = Fila("Width")
                        End If
                        ' ParentField, FilterField and BindingField need no DBNull test, because
                        ' ToString already turns a NULL into an empty string.
                        .ParentField = Fila("ParentField").ToString().Trim()


                        .FilterField = Fila("FilterField").ToString().Trim()

                        .BindingField = Fila("BindingField").ToString().Trim()

                        ' Here " s " trims to s, ToUpper gives S, and the flag is set. The same
                        ' stored value in IsMandatory would leave that flag unset.
                        If Fila("IsKeyField").ToString().Trim().ToUpper = "S" Then
                            .IsKeyField = True
                        End If

                        If Not IsDBNull(Fila("BindingTable")) Then
                            .BindingTable = Fila("BindingTable")
                        End If

                        ' IsPassword and Hide, below, use the case-insensitive reading, matching
                        ' the S or N text that Insert and Update write for them.
                        If Fila("IsPassword").ToString().Trim().ToUpper = "S" Then
                            .IsPassword = True
                        End If

                        If Fila("Hide").ToString().Trim().ToUpper = "S" Then
                            .Hide = True
                        End If

                        ' ActualizaChecka is read as S or N text, the same form Insert writes for
                        ' it.
                        If Fila("ActualizaChecka").ToString().Trim().ToUpper = "S" Then
                            .ActualizaChecka = True
                        End If

                        If Not IsDBNull(Fila("PasswordTable")) Then
                            .PasswordTable = Fila("PasswordTable")
                        End If

                        ' WebService is plain text: it is trimmed, and a NULL becomes an empty
                        ' string.
                        .WebService = Fila("WebService").ToString().Trim()

                        If Fila("Unique").ToString().Trim() = "S" Then
                            .Unique = True
                        End If

                        ' ReadOnly accepts S in either letter case, unlike Unique just above.
                        If Fila("ReadOnly").ToString().Trim().ToUpper = "S" Then
                            .ReadOnly = True
                        End If

                        ' Val reads the leading number of the text and ignores the rest. For
                        ' example, "12abc" gives 12, while "" and "abc" give 0, so a NULL or
                        ' non-numeric BaseField turns into 0 without an error.
                        .BaseField = Val(Fila("BaseField").ToString().Trim())

                        If Fila("Definitive").ToString().Trim() = "S" Then
                            .Definitive = True
                        End If

                        ' FieldName, Documentation, SpecialValidation and SpecialFunction are all
                        ' trimmed. Text that Insert or Update stored with leading or trailing
                        ' spaces is returned without them.
                        .FieldName = Fila("FieldName").ToString().Trim()
                        .Documentation = Fila("Documentation").ToString().Trim()
                        .SpecialValidation = Fila("SpecialValidation").ToString().Trim()
                        .SpecialFunction = Fila("SpecialFunction").ToString().Trim()

                        If Fila("AutomaticSpecialFunction").ToString().Trim().ToUpper = "S" Then
                            .AutomaticSpecialFunction = True
                        End If

                        ' DefaultValue becomes an empty string rather than Nothing when the column
                        ' is NULL. FindBy skips only a Nothing DefaultValue, so an object read
                        ' here and passed back as a search key does take part in that comparison.
                        .DefaultValue = Fila("DefaultValue").ToString().Trim()

                        If Not IsDBNull(Fila("PageIndex")) Then
                            ' PageIndex keeps the new object's value when the column is NULL.
                            .PageIndex = Fila("PageIndex")
                        End If

                        If Not IsDBNull(Fila("EnvironmentVariable")) Then
                            ' The stored number is cast straight to the enum. No check is made
                            ' that it is a defined member.
                            .EnvironmentVariable = CType(Fila("EnvironmentVariable"), LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects.CLS_EnvironmentVariables.eVariable)
                        End If

                        ' DisplayFormat, FunctionInParameters and FunctionOutParameters are the
                        ' last columns mapped. Any column named in this method must exist in every
                        ' query whose rows reach FillEntity.
                        .DisplayFormat = Fila("DisplayFormat").ToString().Trim()

                        .FunctionInParameters = Fila("FunctionInParameters").ToString().Trim()

                        ' FunctionOutParameters, like FunctionInParameters, is trimmed text, and a
                        ' NULL becomes an empty string.
                        .FunctionOutParameters = Fila("FunctionOutParameters").ToString().Trim()

                    End With
                    ' Temp becomes the result only after every column has been read. A failure
                    ' part way through throws, so no partly filled object reaches a caller.
                    Result = Temp
                Else
                    ' A Nothing row is reported as an error instead of producing an empty object.
                    Throw New Exception("Datos insuficientes en la fila obtenida de la tabla CVE02")
                End If
            Catch Ex As Exception
                ' Both the console and the rethrown exception carry only the message text. The
                ' original exception is not attached as an inner exception, so its type and stack
                ' trace do not reach the caller.
                Console.WriteLine(String.Format("Error al rellenar el objeto CVE02:{0}", Ex.Message))
                Throw New Exception(String.Format("Error al rellenar el objeto CVE02:{0}", Ex.Message))
            End Try
            ' Returned only from the success path, where Result holds the filled object.
            Return Result
        End Function

#End Region

#Region "Búsquedas de datos"

        ''' <summary>
        ''' Query by example: each property of Clave that differs from a fresh CLS_TemplateFieldInfo
        ''' adds one equality test. The tests are joined with AND into a Where, and every matching
        ''' row is mapped through FillEntity. Text values go through sqlEscape and are quoted, while
        ''' numbers are written bare.
        ''' </summary>
        Public Function FindBy(ByVal Clave As CLS_TemplateFieldInfo) As List(Of CLS_TemplateFieldInfo)
            ' Stays Nothing only when Clave is Nothing; otherwise a list is always assigned.
            Dim Resultado As List(Of CLS_TemplateFieldInfo) = Nothing
            Try
                If Not Clave Is Nothing Then
                    ' Every filter piece starts with a space, so the pieces can be appended one
                    ' after another without a separator of their own.
                    Dim Condicion As String = String.Empty
                    ' The defaults that count as not set come from this fresh object. Changing
                    ' CLS_TemplateFieldInfo's initial values therefore changes which properties
                    ' become filters here.
                    Dim ClaveComp As New CLS_TemplateFieldInfo

                    ' Each property is used as a filter only when it differs from the value a new
                    ' CLS_TemplateFieldInfo holds. A search for exactly that default value is
                    ' therefore impossible, because the property is treated as not set.
                    If Not Clave.HelpId = ClaveComp.HelpId Then
                        ' An empty Condicion means this is the first filter, so no leading "and"
                        ' is written. All filters are joined with AND.
                        If Condicion.Trim() = String.Empty Then
                            ' HelpId is numeric, so its value is written without quotes.
                            Condicion = Condicion & " HelpId = " & Clave.HelpId
                        Else
                            Condicion = Condicion & " and HelpId = " & Clave.HelpId
                        End If
                    End If

                    ' Text properties are compared to the default ignoring case. A value that
                    ' differs from the default only in letter case adds no filter.
                    If String.Compare(Clave.Description, ClaveComp.Description, True) <> 0 Then
                        If Condicion.Trim() = String.Empty Then
                            ' The text goes through sqlEscape before it is placed between the
                            ' single quotes.
                            Condicion = Condicion & String.Format(" Description = '{0}'", sqlEscape(Clave.Description))
                        Else
                            Condicion = Condicion & String.Format(" and Description = '{0}'", sqlEscape(Clave.Description))
                        End If
                    End If

                    ' String.Compare with True ignores letter case and treats two Nothing values
                    ' as equal. A Nothing BindingField therefore adds no filter when the default
                    ' is also Nothing.
                    If String.Compare(Clave.BindingField, ClaveComp.BindingField, True) <> 0 Then
                        If Condicion.Trim() = String.Empty Then
                            Condicion = Condicion & String.Format(" BindingField = '{0}'", sqlEscape(Clave.BindingField))
                        Else
                            Condicion = Condicion & String.Format(" and BindingField = '{0}'", sqlEscape(Clave.BindingField))
                        End If
                    End If

                    ' Text filters are matched with =, so no wildcard search is done. A value
                    ' containing % is looked for literally.
                    If String.Compare(Clave.FilterField, ClaveComp.FilterField, True) <> 0 Then
                        If Condicion.Trim() = String.Empty Then
                            Condicion = Condicion & String.Format(" FilterField = '{0}'", sqlEscape(Clave.FilterField))
                        Else
                            ' The connector is spelled and in the first filters and And from here
                            ' on. SQL keywords ignore letter case, so both read the same.
                            Condicion = Condicion & String.Format(" And FilterField = '{0}'", sqlEscape(Clave.FilterField))
                        End If
                    End If

                    If String.Compare(Clave.ParentField, ClaveComp.ParentField, True) <> 0 Then
                        If Condicion.Trim() = String.Empty Then
                            Condicion = Condicion & String.Format(" ParentField = '{0}'", sqlEscape(Clave.ParentField))
                        Else
                            Condicion = Condicion & String.Format(" And ParentField = '{0}'", sqlEscape(Clave.ParentField))
                        End If
                    End If

                    ' BaseField is numeric and goes in without quotes, like the other numeric
                    ' filters.
                    If Not Clave.BaseField = ClaveComp.BaseField Then
                        If Condicion.Trim() = String.Empty Then
                            Condicion = Condicion & String.Format(" BaseField = {0}", Clave.BaseField)
                        Else
                            Condicion = Condicion & String.Format(" And BaseField = {0}", Clave.BaseField)
                        End If
                    End If

                    ' Coord_X and Coord_Y are separate filters, so a search can fix one coordinate
                    ' and leave the other open.
                    If Not Clave.Coord_X = ClaveComp.Coord_X Then
                        If Condicion.Trim() = String.Empty Then
                            Condicion = Condicion & " Coord_X = " & Clave.Coord_X
                        Else
                            Condicion = Condicion & " And Coord_X = " & Clave.Coord_X
                        End If
                    End If

                    If Not Clave.Coord_Y = ClaveComp.Coord_Y Then
                        If Condicion.Trim() = String.Empty Then
                            Condicion = Condicion & " Coord_Y = " & Clave.Coord_Y
                        Else
                            Condicion = Condicion & " And Coord_Y = " & Clave.Coord_Y
                        End If
                    End If

                    ' Giving only TemplateId, for example 7, yields Where TemplateId = 7 and
                    ' returns every field of that template.
                    If Not Clave.TemplateId = ClaveComp.TemplateId Then
                        If Condicion.Trim() = String.Empty Then
                            Condicion = Condicion & " TemplateId = " & Clave.TemplateId
                        Else
                            Condicion = Condicion & " And TemplateId = " & Clave.TemplateId
                        End If
                    End If

                    ' A Nothing DefaultValue is skipped explicitly before the comparison, so it
                    ' never becomes a filter.
                    If Not Clave.DefaultValue Is Nothing Then
                        If String.Compare(Clave.DefaultValue, ClaveComp.DefaultValue, True) <> 0 Then
                            If Condicion.Trim() = String.Empty Then
                                ' Only a DefaultValue that is not Nothing and differs from the
                                ' default, ignoring letter case, reaches this point.
                                Condicion = Condicion & String.Format(" DefaultValue = '{0}'", sqlEscape(Clave.DefaultValue))
                            Else
                                Condicion = Condicion & String.Format(" And DefaultValue = '{0}'", sqlEscape(Clave.DefaultValue))
                            End If
                        End If
                    End If

                    If String.Compare(Clave.Documentation, ClaveComp.Documentation, True) <> 0 Then
                        If Condicion.Trim() = String.Empty Then
                            Condicion = Condicion & String.Format(" Documentation = '{0}'", sqlEscape(Clave.Documentation))
                        Else
                            Condicion = Condicion & String.Format(" And Documentation = '{0}'", sqlEscape(Clave.Documentation))
                        End If
                    End If

                    If String.Compare(Clave.SpecialFunction, ClaveComp.SpecialFunction, True) <> 0 Then
                        If Condicion.Trim() = String.Empty Then
                            Condicion = Condicion & String.Format(" SpecialFunction = '{0}'", sqlEscape(Clave.SpecialFunction))
                        Else
                            Condicion = Condicion & String.Format(" And SpecialFunction = '{0}'", sqlEscape(Clave.SpecialFunction))
                        End If
                    End If

                    ' SpecialValidation closes the run of text filters that all share the same
                    ' case-insensitive test.
                    If String.Compare(Clave.SpecialValidation, ClaveComp.SpecialValidation, True) <> 0 Then
                        If Condicion.Trim() = String.Empty Then
                            Condicion = Condicion & String.Format(" SpecialValidation = '{0}'", sqlEscape(Clave.SpecialValidation))
                        Else
                            Condicion = Condicion & String.Format(" And SpecialValidation = '{0}'", sqlEscape(Clave.SpecialValidation))
                        End If
                    End If

                    ' The Id property is matched against the IDCVE02 column, the same key that
                    ' Delete and GetEntityObject use.
                    If Not Clave.Id = ClaveComp.Id Then
                        If Condicion.Trim() = String.Empty Then
                            Condicion = Condicion & " IDCVE02 = " & Clave.Id
                        Else
                            Condicion = Condicion & " And IDCVE02 = " & Clave.Id
                        End If
                    End If


                    If Not Clave.TabIndex = ClaveComp.TabIndex Then
                        If Condicion.Trim() = String.Empty Then
                            Condicion = Condicion & " TabIndex = " & Clave.TabIndex
                        Else
                            Condicion = Condicion & " And TabIndex = " & Clave.TabIndex
                        End If
                    End If

                    ' FieldName uses the same case-insensitive test as the other text properties,
                    ' written as Not ... = 0 instead of <> 0.
                    If Not String.Compare(Clave.FieldName, ClaveComp.FieldName, True) = 0 Then
                        If Condicion.Trim() = String.Empty Then
                            Condicion = Condicion & String.Format(" FieldName = '{0}'", sqlEscape(Clave.FieldName))
                        Else
                            Condicion = Condicion & String.Format(" And FieldName = '{0}'", sqlEscape(Clave.FieldName))
                        End If
                    End If

                    If Not Clave.PageIndex = ClaveComp.PageIndex Then
                        If Condicion.Trim() = String.Empty Then
                            Condicion = Condicion & " PageIndex = " & Clave.PageIndex
                        Else
                            Condicion = Condicion & " And PageIndex = " & Clave.PageIndex
                        End If
                    End If

                    ' BindingTable and PasswordTable are numeric and written without quotes, just
                    ' as Insert and Update write them.
                    If Not Clave.BindingTable = ClaveComp.BindingTable Then
                        If Condicion.Trim() = String.Empty Then
                            Condicion = Condicion & " BindingTable = " & Clave.BindingTable
                        Else
                            Condicion = Condicion & " And BindingTable = " & Clave.BindingTable
                        End If
                    End If


                    If Not Clave.PasswordTable = ClaveComp.PasswordTable Then
                        If Condicion.Trim() = String.Empty Then
                            Condicion = Condicion & " PasswordTable = " & Clave.PasswordTable
                        Else
                            Condicion = Condicion & " And PasswordTable = " & Clave.PasswordTable
                        End If
                    End If

                    ' SectionType is compared with =, not with String.Compare(..., True). A value
                    ' that differs from the default only in letter case does become a filter here.
                    If Not Clave.SectionType = ClaveComp.SectionType Then
                        If Condicion.Trim() = String.Empty Then
                            Condicion = Condicion & String.Format(" SectionType = '{0}'", sqlEscape(Clave.SectionType))
                        Else
                            Condicion = Condicion & String.Format(" And SectionType = '{0}'", sqlEscape(Clave.SectionType))
                        End If
                    End If

                    If Not Clave.Width = ClaveComp.Width Then
                        If Condicion.Trim() = String.Empty Then
                            ' When Width is the first filter it is written as Width= without
                            ' brackets. Otherwise it is written as [Width] in brackets. Both name
                            ' the same column, so only the look of the Where text differs.
                            Condicion = Condicion & " Width=" & Clave.Width
                        Else
                            Condicion = Condicion & String.Format(" And [Width] = {0}", Clave.Width)
                        End If
                    End If

                    ' When no property differs from the defaults, no Where is added and every row
                    ' of CVE02 is returned.
                    If Not Condicion.Trim() = String.Empty Then
                        ' For example, HelpId 3 and TemplateId 7, with everything else at the
                        ' defaults, give Condicion " HelpId = 3 And TemplateId = 7". This line
                        ' turns it into " Where  HelpId = 3 And TemplateId = 7".
                        Condicion = " Where " & Condicion
                    End If

                    ' All columns are selected because FillEntity reads every column by name.
                    Dim Datos As DataTable = SqlHelper.ExecuteDatatable("SELECT *  from CVE02 " & Condicion, Me.ConnectionString)
                    ' When a key is given, the result is a list that is empty rather than Nothing
                    ' when no rows match.
                    Dim Lista As New List(Of CLS_TemplateFieldInfo)
                    ' A Nothing table and an empty table both leave Lista empty.
                    If (Not Datos Is Nothing) AndAlso (Datos.Rows.Count > 0) Then
                        ' No ORDER BY is sent, so the list follows whatever order the server
                        ' returns the rows in.
                        For Each Fila As DataRow In Datos.Rows
                            ' Each row goes through FillEntity. One row that fails to map raises
                            ' an exception that ends the whole search; it is not skipped.
                            Lista.Add(Me.FillEntity(Fila))
                        Next
                    End If
                    ' Resultado is set only after every row has been mapped.
                    Resultado = Lista
                Else
                    ' A Nothing search key only writes to the console and returns Nothing.
                    ' SimpleHelp_FindBy throws in the same case, so callers of this method must
                    ' check for Nothing.
                    Console.WriteLine("No se proporcionó el objeto que contiene la clave de búsqueda")
                End If
            Catch Ex As Exception
                ' Errors from FillEntity arrive already prefixed, so the message then carries both
                ' the search prefix and the fill prefix.
                Console.WriteLine(String.Format("Error al obtener la información de la tabla CVE02:{0}", Ex.Message))
                Throw New Exception(String.Format("Error al obtener la información de la tabla CVE02:{0}", Ex.Message))
            End Try
            ' Nothing only when Clave was Nothing; otherwise this is the filled or empty list.
            Return Resultado
        End Function


        ''' <summary>
        ''' Realiza una búsqueda simple de datos basados en los controles de pantalla
        ''' </summary>
        Public Function SimpleHelp_FindBy(ByVal Clave As CLS_TemplateFieldInfo) As List(Of CLS_TemplateFieldInfo)
            ' Resultado stays Nothing only until the list is assigned. With a Nothing key this
            ' method throws rather than returning.
            Dim Resultado As List(Of CLS_TemplateFieldInfo) = Nothing
            Try
                If Not Clave Is Nothing Then
                    Dim Condicion As String = String.Empty
                    Dim ClaveComp As New CLS_TemplateFieldInfo

                    ' The filter chain from here to the Where is the same as in FindBy, property
                    ' for property. A change to one search should be made in the other, so that
                    ' both keep matching the same rows.
                    If Not Clave.HelpId = ClaveComp.HelpId Then
                        If Condicion.Trim() = String.Empty Then
                            Condicion = Condicion & " HelpId = " & Clave.HelpId
                        Else
                            Condicion = Condicion & " and HelpId = " & Clave.HelpId
                        End If
                    End If

                    If String.Compare(Clave.Description, ClaveComp.Description, True) <> 0 Then
                        If Condicion.Trim() = String.Empty Then
                            Condicion = Condicion & String.Format(" Description = '{0}'", sqlEscape(Clave.Description))
                        Else
                            Condicion = Condicion & String.Format(" and Description = '{0}'", sqlEscape(Clave.Description))
                        End If
                    End If

                    If String.Compare(Clave.BindingField, ClaveComp.BindingField, True) <> 0 Then
                        If Condicion.Trim() = String.Empty Then
                            Condicion = Condicion & String.Format(" BindingField = '{0}'", sqlEscape(Clave.BindingField))
                        Else
                            Condicion = Condicion & String.Format(" and BindingField = '{0}'", sqlEscape(Clave.BindingField))
                        End If
                    End If

                    If String.Compare(Clave.FilterField, ClaveComp.FilterField, True) <> 0 Then
                        If Condicion.Trim() = String.Empty Then
                            Condicion = Condicion & String.Format(" FilterField = '{0}'", sqlEscape(Clave.FilterField))
                        Else
                            Condicion = Condicion & String.Format(" And FilterField = '{0}'", sqlEscape(Clave.FilterField))
                        End If
                    End If

                    If String.Compare(Clave.ParentField, ClaveComp.ParentField, True) <> 0 Then
                        If Condicion.Trim() = String.Empty Then
                            Condicion = Condicion & String.Format(" ParentField = '{0}'", sqlEscape(Clave.ParentField))
                        Else
                            Condicion = Condicion & String.Format(" And ParentField = '{0}'", sqlEscape(Clave.ParentField))
                        End If
                    End If

                    ' As in FindBy, BaseField is numeric and written without quotes.
                    If Not Clave.BaseField = ClaveComp.BaseField Then
                        If Condicion.Trim() = String.Empty Then
                            Condicion = Condicion & String.Format(" BaseField = {0}", Clave.BaseField)
                        Else
                            Condicion = Condicion & String.Format(" And BaseField = {0}", Clave.BaseField)
                        End If
                    End If

                    If Not Clave.Coord_X = ClaveComp.Coord_X Then
                        If Condicion.Trim() = String.Empty Then
                            Condicion = Condicion & " Coord_X = " & Clave.Coord_X
                        Else
                            Condicion = Condicion & " And Coord_X = " & Clave.Coord_X
                        End If
                    End If

                    If Not Clave.Coord_Y = ClaveComp.Coord_Y Then
                        If Condicion.Trim() = String.Empty Then
                            Condicion = Condicion & " Coord_Y = " & Clave.Coord_Y
                        Else
                            Condicion = Condicion & " And Coord_Y = " & Clave.Coord_Y
                        End If
                    End If

                    ' TemplateId alone, for example 7, again produces Where TemplateId = 7.
                    If Not Clave.TemplateId = ClaveComp.TemplateId Then
                        If Condicion.Trim() = String.Empty Then
                            Condicion = Condicion & " TemplateId = " & Clave.TemplateId
                        Else
                            Condicion = Condicion & " And TemplateId = " & Clave.TemplateId
                        End If
                    End If

                    If Not Clave.DefaultValue Is Nothing Then
                        If String.Compare(Clave.DefaultValue, ClaveComp.DefaultValue, True) <> 0 Then
                            If Condicion.Trim() = String.Empty Then
                                Condicion = Condicion & String.Format(" DefaultValue = '{0}'", sqlEscape(Clave.DefaultValue))
                            Else
                                Condicion = Condicion & String.Format(" And DefaultValue = '{0}'", sqlEscape(Clave.DefaultValue))
                            End If
                        End If
                    End If

                    If String.Compare(Clave.Documentation, ClaveComp.Documentation, True) <> 0 Then
                        If Condicion.Trim() = String.Empty Then
                            Condicion = Condicion & String.Format(" Documentation = '{0}'", sqlEscape(Clave.Documentation))
                        Else
                            Condicion = Condicion & String.Format(" And Documentation = '{0}'", sqlEscape(Clave.Documentation))
                        End If
                    End If

                    If String.Compare(Clave.SpecialFunction, ClaveComp.SpecialFunction, True) <> 0 Then
                        If Condicion.Trim() = String.Empty Then
                            Condicion = Condicion & String.Format(" SpecialFunction = '{0}'", sqlEscape(Clave.SpecialFunction))
                        Else
                            Condicion = Condicion & String.Format(" And SpecialFunction = '{0}'", sqlEscape(Clave.SpecialFunction))
                        End If
                    End If

                    If String.Compare(Clave.SpecialValidation, ClaveComp.SpecialValidation, True) <> 0 Then
                        If Condicion.Trim() = String.Empty Then
                            Condicion = Condicion & String.Format(" SpecialValidation = '{0}'", sqlEscape(Clave.SpecialValidation))
                        Else
                            Condicion = Condicion & String.Format(" And SpecialValidation = '{0}'", sqlEscape(Clave.SpecialValidation))
                        End If
                    End If

                    ' The Id property becomes an IDCVE02 filter here too, so a known Id narrows
                    ' this short listing to that key.
                    If Not Clave.Id = ClaveComp.Id Then
                        If Condicion.Trim() = String.Empty Then
                            Condicion = Condicion & " IDCVE02 = " & Clave.Id
                        Else
                            Condicion = Condicion & " And IDCVE02 = " & Clave.Id
                        End If
                    End If


                    If Not Clave.TabIndex = ClaveComp.TabIndex Then
                        If Condicion.Trim() = String.Empty Then
                            Condicion = Condicion & " TabIndex = " & Clave.TabIndex
                        Else
                            Condicion = Condicion & " And TabIndex = " & Clave.TabIndex
                        End If
                    End If

                    If Not String.Compare(Clave.FieldName, ClaveComp.FieldName, True) = 0 Then
                        If Condicion.Trim() = String.Empty Then
                            Condicion = Condicion & String.Format(" FieldName = '{0}'", sqlEscape(Clave.FieldName))
                        Else
                            Condicion = Condicion & String.Format(" And FieldName = '{0}'", sqlEscape(Clave.FieldName))
                        End If
                    End If

                    If Not Clave.PageIndex = ClaveComp.PageIndex Then
                        If Condicion.Trim() = String.Empty Then
                            Condicion = Condicion & " PageIndex = " & Clave.PageIndex
                        Else
                            Condicion = Condicion & " And PageIndex = " & Clave.PageIndex
                        End If
                    End If

                    If Not Clave.BindingTable = ClaveComp.BindingTable Then
                        If Condicion.Trim() = String.Empty Then
                            Condicion = Condicion & " BindingTable = " & Clave.BindingTable
                        Else
                            Condicion = Condicion & " And BindingTable = " & Clave.BindingTable
                        End If
                    End If


                    If Not Clave.PasswordTable = ClaveComp.PasswordTable Then
                        If Condicion.Trim() = String.Empty Then
                            Condicion = Condicion & " PasswordTable = " & Clave.PasswordTable
                        Else
                            Condicion = Condicion & " And PasswordTable = " & Clave.PasswordTable
                        End If
                    End If

                    ' SectionType is compared with = here too, so a difference only in letter case
                    ' still adds a filter.
                    If Not Clave.SectionType = ClaveComp.SectionType Then
                        If Condicion.Trim() = String.Empty Then
                            Condicion = Condicion & String.Format(" SectionType = '{0}'", sqlEscape(Clave.SectionType))
                        Else
                            Condicion = Condicion & String.Format(" And SectionType = '{0}'", sqlEscape(Clave.SectionType))
                        End If
                    End If

                    If Not Clave.Width = ClaveComp.Width Then
                        If Condicion.Trim() = String.Empty Then
                            Condicion = Condicion & " Width=" & Clave.Width
                        Else
                            Condicion = Condicion & String.Format(" And [Width] = {0}", Clave.Width)
                        End If
                    End If

                    ' As in FindBy, a key that equals the defaults produces no Where, and every
                    ' row of CVE02 comes back, each with only five columns.
                    If Not Condicion.Trim() = String.Empty Then
                        Condicion = " Where " & Condicion
                    End If

                    ' Only these five columns are read, so FillEntity cannot be used on these rows
                    ' because it expects every column.
                    Dim Datos As DataTable = SqlHelper.ExecuteDatatable(
                                                                        "SELECT " +
                                                                        "    IDCVE02" + ", " +
                                                                        "    Description" + ", " +
                                                                        "    SectionType" + ", " +
                                                                        "    TabIndex" + ", " & _
                                                                        "    FieldName " + _
                                                                        "  from CVE02 " & Condicion, Me.ConnectionString)
                    ' Lista is created even when no row matches, so the caller receives an empty
                    ' list rather than Nothing.
                    Dim Lista As New List(Of CLS_TemplateFieldInfo)
                    If (Not Datos Is Nothing) AndAlso (Datos.Rows.Count > 0) Then
                        ' One variable holds each row's object in turn.
                        Dim objTemp As CLS_TemplateFieldInfo
                        For Each Fila As DataRow In Datos.Rows

                            ' A new object is created for each row, so every list entry is a
                            ' separate instance even though objTemp is reused.
                            objTemp = New CLS_TemplateFieldInfo

                            With objTemp

                                ' IDCVE02 is assigned without a DBNull check, whereas TabIndex
                                ' below is guarded.
                                .Id = Fila("IDCVE02")
                                ' Description, FieldName and SectionType are trimmed, and a NULL
                                ' becomes an empty string, as in FillEntity. Properties not read
                                ' here keep the values a new object holds.
                                .Description = Fila("Description").ToString().Trim()
                                .FieldName = Fila("FieldName").ToString().Trim()
                                .SectionType = Fila("SectionType").ToString().Trim()

                                ' TabIndex keeps the new object's value when the column is NULL.
                                If Not IsDBNull(Fila("TabIndex")) Then
                                    .TabIndex = Fila("TabIndex")
                                End If

                            End With
                            Lista.Add(objTemp)

                        Next

                    End If
                    ' Set after the loop. An exception inside the loop leaves Resultado unset and
                    ' goes to the Catch.
                    Resultado = Lista
                Else
                    ' Unlike FindBy, a Nothing search key is an error here. It is rethrown with
                    ' the table prefix by the Catch below.
                    Throw New Exception("No se proporcionó el objeto que contiene la clave de búsqueda")
                End If
            Catch Ex As Exception
                ' Query and mapping failures are logged and rethrown with the same prefix that
                ' FindBy uses. The message alone does not show which of the two searches failed.
                Console.WriteLine(String.Format("Error al obtener la información de la tabla CVE02:{0}", Ex.Message))
                Throw New Exception(String.Format("Error al obtener la información de la tabla CVE02:{0}", Ex.Message))
            End Try
            ' Reached only after a successful search, with the list built above.
            Return Resultado
        End Function

#End Region

    End Class


End Namespace
