' Reads, searches, inserts, updates and deletes the button records stored in the "iProcess" book,
' mapping each table row to and from a CLS_ButtonInfo. Every call resolves the book's header table
' from BookName at run time, builds SQL text from format templates, and runs it through SqlHelper
' on the system connection string. All lookups that return buttons build them through
' GetEntityObject(Row), so a change in how a column is read applies everywhere. Insert and Update
' flatten a button into a list of field/value/type entries that InsertinBook and UpdateinBook
' persist. Single-row lookups and GetId return Nothing or 0 when the book is not installed or
' nothing matches, whereas FindBy throws when the book is missing.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks

Namespace eBOOK.DataLayer.InternalBooks
Partial Public Class CLS_Button

#Region "CAMPOS OBLIGATORIOS"

    ''' <summary>
    ''' Every method passes this book name to GetHeaderTableName, so changing it points all reads
    ''' and writes of this class at another book's table.
    ''' </summary>
    Public Const BookName As String = "iProcess"

#End Region

#Region "MÉTODOS ESTÁTICOS"

    ''' <summary>
    ''' Loads one button by its primary key; returns Nothing when the header table name is Nothing
    ''' or blank, or when no row has that Id.
    ''' </summary>
    Public Shared Function GetEntityObject(Id As Long) As LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_ButtonInfo
        Try
            Dim Result As LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_ButtonInfo = Nothing
            Dim HeaderTable As String = GetHeaderTableName(BookName)
            If HeaderTable IsNot Nothing Then
                ' A blank name is treated like a missing book and returns before any SQL is built,
                ' so an empty table name never reaches the query template.
                If HeaderTable.Trim = String.Empty Then Return Nothing
                ' Id is a Long, so it is formatted into the clause as a number and is not passed
                ' through sqlEscape the way the text arguments of the other lookups are.
                Dim HeaderDT As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Format(FIND_ENTITYOBJECT_BY_CLAUSE, HeaderTable, enumeradores.CamposGenerales.Id, Id), LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                If HeaderDT IsNot Nothing Then
                    If HeaderDT.Rows.Count > 0 Then
                        ' Only the first row is mapped; if the query returns more than one row,
                        ' the rest are ignored.
                        Result = GetEntityObject(HeaderDT.Rows.Item(0))
                    End If
                End If
            End If
            Return Result
        Catch ex As Exception
            ' The message is written to the console and then the same exception object is thrown
            ' again, so callers still receive the original exception type and message.
            Console.WriteLine(String.Format("ERROR: ""{0}"".", ex.Message))
            Throw ex
        End Try
    End Function

    ''' <summary>
    '''     Devuelve un objeto de tipo CLS_ButtonInfo. Solicita como parámetros el programa,
    '''     la sección del programa y la etiqueta del botón.
    ''' </summary>
    Public Shared Function GetEntityObject(ProgramName As String, SectionName As String, Prompt As String) As LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_ButtonInfo
        ' Looks up a button by program, section and prompt. Each argument is turned into an
        ' equality condition appended after FIND_ALL_ENTITYOBJECTS_BY, so all three must match for
        ' a row to be returned.
        Try
            Dim Result As LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_ButtonInfo = Nothing
            Dim HeaderTable As String = GetHeaderTableName(BookName)
            If HeaderTable IsNot Nothing Then
                If HeaderTable.Trim = String.Empty Then Return Nothing
                Dim sSql As New System.Text.StringBuilder
                sSql.AppendLine(String.Format(FIND_ALL_ENTITYOBJECTS_BY, HeaderTable))
                ' A Nothing argument becomes an empty string before escaping, so passing Nothing
                ' searches for rows whose value is empty rather than skipping that condition.
                sSql.AppendLine(String.Format(Constants.AndWhereClause, enumeradores.Minetra_FieldNames.Clase_Programa, LORVAVEX.EVRERA.Funciones.sqlEscape(If(ProgramName, String.Empty))))
                sSql.AppendLine(String.Format(Constants.AndWhereClause, enumeradores.Minetra_FieldNames.Clase_SeccionPrograma, LORVAVEX.EVRERA.Funciones.sqlEscape(If(SectionName, String.Empty))))
                sSql.AppendLine(String.Format(Constants.AndWhereClause, enumeradores.Minetra_FieldNames.Etiqueta, LORVAVEX.EVRERA.Funciones.sqlEscape(If(Prompt, String.Empty))))
                ' Ordering by Id makes the choice of row 0 repeatable when several buttons share
                ' the same program, section and prompt.
                sSql.AppendLine(String.Format(Constants.Clausula_OrderBy, enumeradores.CamposGenerales.Id))
                Dim HeaderDT As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(sSql.ToString, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                If HeaderDT IsNot Nothing Then
                    If HeaderDT.Rows.Count > 0 Then
                        Result = GetEntityObject(HeaderDT.Rows.Item(0))
                    End If
                End If
            End If
            Return Result
        Catch ex As Exception
            Console.WriteLine(String.Format("ERROR: ""{0}"".", ex.Message))
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Maps a single header row to a new CLS_ButtonInfo and is the only place where columns are
    ''' read back into properties. A Nothing row throws inside the Try, so that case is logged and
    ''' rethrown like any other failure.
    ''' </summary>
    Public Shared Function GetEntityObject(Row As DataRow) As LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_ButtonInfo
        Try
            Dim tmpProcessFileInfo As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_ButtonInfo
            If Row IsNot Nothing Then
                With tmpProcessFileInfo
                    ' Numeric and flag columns are copied only when not DBNull, so a null in the
                    ' database leaves the property at its CLS_ButtonInfo default instead of
                    ' failing the conversion.
                    If Not IsDBNull(Row.Item(LORVAVEX.MINETRA.CoreFoundation.eBOOK.enumeradores.CamposGenerales.Id)) Then
                        .Id = Row.Item(LORVAVEX.MINETRA.CoreFoundation.eBOOK.enumeradores.CamposGenerales.Id)
                    End If
                    ' Text columns use ToString.Trim without a null check because DBNull.ToString
                    ' yields an empty string, so a null text column reads back as "" and
                    ' surrounding spaces are dropped.
                    .Description = Row.Item(LORVAVEX.MINETRA.CoreFoundation.eBOOK.enumeradores.Minetra_FieldNames.Descripcion).ToString.Trim
                    .ExeFullPath = Row.Item(LORVAVEX.MINETRA.CoreFoundation.eBOOK.enumeradores.Minetra_FieldNames.RutaCompleta).ToString.Trim
                    If Not IsDBNull(Row.Item(LORVAVEX.MINETRA.CoreFoundation.eBOOK.enumeradores.CamposGenerales.Orden)) Then
                        .Order = Row.Item(LORVAVEX.MINETRA.CoreFoundation.eBOOK.enumeradores.CamposGenerales.Orden)
                    End If
                    If Not IsDBNull(Row.Item(LORVAVEX.MINETRA.CoreFoundation.eBOOK.enumeradores.Minetra_FieldNames.TipoProceso)) Then
                        .ProcessType = Row.Item(LORVAVEX.MINETRA.CoreFoundation.eBOOK.enumeradores.Minetra_FieldNames.TipoProceso)
                    End If
                    .ProgramName = Row.Item(LORVAVEX.MINETRA.CoreFoundation.eBOOK.enumeradores.Minetra_FieldNames.Clase_Programa).ToString.Trim
                    .ProgramSectionName = Row.Item(LORVAVEX.MINETRA.CoreFoundation.eBOOK.enumeradores.Minetra_FieldNames.Clase_SeccionPrograma).ToString.Trim
                    .Prompt = Row.Item(LORVAVEX.MINETRA.CoreFoundation.eBOOK.enumeradores.Minetra_FieldNames.Etiqueta).ToString.Trim
                    .StoredProcedure = Row.Item(LORVAVEX.MINETRA.CoreFoundation.eBOOK.enumeradores.Minetra_FieldNames.Procedimiento_Almacenado).ToString.Trim
                    .IconPath = Row.Item(LORVAVEX.MINETRA.CoreFoundation.eBOOK.enumeradores.Minetra_FieldNames.RutaIcono).ToString.Trim
                    .ExeParameters = Row.Item(LORVAVEX.MINETRA.CoreFoundation.eBOOK.enumeradores.Minetra_FieldNames.Parametros).ToString.Trim
                    If Not IsDBNull(Row.Item(LORVAVEX.MINETRA.CoreFoundation.eBOOK.enumeradores.Minetra_FieldNames.TipoOpcion)) Then
                        .MinetraOptionType = Row.Item(LORVAVEX.MINETRA.CoreFoundation.eBOOK.enumeradores.Minetra_FieldNames.TipoOpcion)
                    End If
                    ' OptionTypeId is read as trimmed text here, while Insert and Update send it
                    ' with FieldType.Numero, so it is expected to hold a numeric string.
                    .OptionTypeId = Row.Item(LORVAVEX.MINETRA.CoreFoundation.eBOOK.enumeradores.Minetra_FieldNames.IdTipoOpcion).ToString.Trim
                    If Not IsDBNull(Row.Item(LORVAVEX.MINETRA.CoreFoundation.eBOOK.enumeradores.Minetra_FieldNames.Id_Configuraciones)) Then
                        .IdConfiguracion = Row.Item(LORVAVEX.MINETRA.CoreFoundation.eBOOK.enumeradores.Minetra_FieldNames.Id_Configuraciones)
                    End If
                    .MinetraParameters = Row.Item(LORVAVEX.MINETRA.CoreFoundation.eBOOK.enumeradores.Minetra_FieldNames.Parametros_Procesos).ToString.Trim
                    ' UpdateAfterExecution ends up True when the column is 1 or DBNull; any other
                    ' value leaves the property at its default. Insert and Update write 1 for True
                    ' and 0 for False, so saved values read back unchanged.
                    If Not IsDBNull(Row.Item(LORVAVEX.MINETRA.CoreFoundation.eBOOK.enumeradores.Minetra_FieldNames.ActualizarDespuesEjecucion)) Then
                        If Row.Item(LORVAVEX.MINETRA.CoreFoundation.eBOOK.enumeradores.Minetra_FieldNames.ActualizarDespuesEjecucion) = 1 Then
                            .UpdateAfterExecution = True
                        End If
                    End If
                    If IsDBNull(Row.Item(LORVAVEX.MINETRA.CoreFoundation.eBOOK.enumeradores.Minetra_FieldNames.ActualizarDespuesEjecucion)) Then
                        .UpdateAfterExecution = True

                    End If
                    ' Enabled follows the same rule on the Bloqueado column: 1 or DBNull gives
                    ' True. Insert and Update write Bloqueado as 1 when Enabled is True, so a
                    ' button saved as enabled reads back as enabled.
                    If Not IsDBNull(Row.Item(LORVAVEX.MINETRA.CoreFoundation.eBOOK.enumeradores.CamposGenerales.Bloqueado)) Then
                        If Row.Item(LORVAVEX.MINETRA.CoreFoundation.eBOOK.enumeradores.CamposGenerales.Bloqueado) = 1 Then
                            .Enabled = True
                        End If
                    End If
                    If IsDBNull(Row.Item(LORVAVEX.MINETRA.CoreFoundation.eBOOK.enumeradores.CamposGenerales.Bloqueado)) Then
                        .Enabled = True
                    End If
                    ' Clase_Estructura and Codigo are the only columns checked with
                    ' Columns.Contains, so rows from tables without them still map, leaving
                    ' GroupKey and Code at their defaults. Every other column read above must
                    ' exist in the row's table.
                    If Row.Table.Columns.Contains(LORVAVEX.MINETRA.CoreFoundation.eBOOK.enumeradores.Minetra_FieldNames.Clase_Estructura) AndAlso Not IsDBNull(Row.Item(LORVAVEX.MINETRA.CoreFoundation.eBOOK.enumeradores.Minetra_FieldNames.Clase_Estructura)) Then
                        ' GroupKey is not trimmed, unlike Code and the other text fields, so
                        ' surrounding spaces are kept.
                        .GroupKey = Row.Item(LORVAVEX.MINETRA.CoreFoundation.eBOOK.enumeradores.Minetra_FieldNames.Clase_Estructura).ToString
                    End If
                    If Row.Table.Columns.Contains(LORVAVEX.MINETRA.CoreFoundation.eBOOK.enumeradores.Minetra_FieldNames.Codigo) AndAlso Not IsDBNull(Row.Item(LORVAVEX.MINETRA.CoreFoundation.eBOOK.enumeradores.Minetra_FieldNames.Codigo)) Then
                        .Code = Row.Item(LORVAVEX.MINETRA.CoreFoundation.eBOOK.enumeradores.Minetra_FieldNames.Codigo).ToString.Trim
                    End If
                End With
            Else
                ' Thrown inside the Try, so the Catch below logs this message to the console
                ' before rethrowing it.
                Throw New Exception("No existe objeto asociado al registro.")
            End If
            Return tmpProcessFileInfo
        Catch ex As Exception
            Console.WriteLine(String.Format("ERROR: ""{0}"".", ex.Message))
            Throw ex
        End Try

    End Function
    ''' <summary>
    '''  Borra un botón dado su Id.
    ''' </summary>
    Public Function Delete(Id As Integer) As Boolean
        ' Unlike the shared methods, Delete is an instance method and resolves the table name
        ' through a new CLS_MAESTRA instance rather than the GetHeaderTableName used elsewhere in
        ' this class.
        Dim tmpDal As New CLS_MAESTRA
        Dim MasterTableName As String = tmpDal.GetHeaderTableName(BookName)
        ' The delete statement runs through ExecuteDatatable and its returned table is discarded;
        ' how many rows were removed is not checked.
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Format(Constants.DELETE_ROW_BY_CLAUSE, MasterTableName, Id), LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
        ' True is returned whenever the call does not throw, including when no row had the given
        ' Id.
        Return True
    End Function
    ''' <summary>
    ''' Inserta un nuevo botón en el libro de iProcess
    ''' </summary>
    ''' <param name="ProcessInfo">Un objeto de tipo Función para Estudio de Libros, página y su definición.</param>
    ''' <returns>Devuelve un 1 en caso de éxito.</returns>
    Public Shared Function Insert(ProcessInfo As CLS_ButtonInfo) As Integer
        ' Collects one CLS_FieldValues per column, tagging each with the field type that
        ' InsertinBook uses to format its value. The list has no Id entry, leaving the key to the
        ' insert logic.
        Dim objValues As New System.Collections.Generic.List(Of LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues)
        With ProcessInfo
            objValues.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(enumeradores.Minetra_FieldNames.Descripcion, .Description, ModEnums.FieldType.Texto))
            objValues.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(enumeradores.Minetra_FieldNames.RutaCompleta, .ExeFullPath, ModEnums.FieldType.Texto))
            objValues.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(enumeradores.CamposGenerales.Orden, .Order, ModEnums.FieldType.Numero))
            objValues.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(enumeradores.Minetra_FieldNames.TipoProceso, .ProcessType, ModEnums.FieldType.Numero))
            objValues.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(enumeradores.Minetra_FieldNames.Clase_Programa, .ProgramName, ModEnums.FieldType.Texto))
            objValues.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(enumeradores.Minetra_FieldNames.Clase_SeccionPrograma, .ProgramSectionName, ModEnums.FieldType.Texto))
            objValues.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(enumeradores.Minetra_FieldNames.Etiqueta, .Prompt, ModEnums.FieldType.Texto))
            objValues.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(enumeradores.Minetra_FieldNames.Procedimiento_Almacenado, .StoredProcedure, ModEnums.FieldType.Texto))
            objValues.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(enumeradores.Minetra_FieldNames.RutaIcono, .IconPath, ModEnums.FieldType.Texto))
            objValues.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(enumeradores.Minetra_FieldNames.Parametros, .ExeParameters, ModEnums.FieldType.Texto))
            objValues.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(enumeradores.Minetra_FieldNames.TipoOpcion, .MinetraOptionType, ModEnums.FieldType.Numero))
            objValues.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(enumeradores.Minetra_FieldNames.IdTipoOpcion, .OptionTypeId, ModEnums.FieldType.Numero))
            objValues.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(enumeradores.Minetra_FieldNames.Id_Configuraciones, .IdConfiguracion, ModEnums.FieldType.Numero))
            objValues.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(enumeradores.Minetra_FieldNames.Parametros_Procesos, .MinetraParameters, ModEnums.FieldType.Texto))
            ' Booleans are stored as 1 or 0. GetEntityObject(Row) reads 1 back as True, which
            ' keeps the two directions consistent.
            objValues.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(enumeradores.Minetra_FieldNames.ActualizarDespuesEjecucion, If(.UpdateAfterExecution = True, 1, 0), ModEnums.FieldType.Numero))
            objValues.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(enumeradores.Minetra_FieldNames.Bloqueado, If(.Enabled = True, 1, 0), ModEnums.FieldType.Numero))

            'Estos son campos nuevos que quedarían para el libro de iProcess
            objValues.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(enumeradores.Minetra_FieldNames.Clase_Estructura, .GroupKey, ModEnums.FieldType.Texto))
            ' Code is the only field sent with FieldType.Clave rather than Texto or Numero.
            objValues.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(enumeradores.Minetra_FieldNames.Codigo, .Code, ModEnums.FieldType.Clave))
        End With
        ' The result of InsertinBook is returned as is; the third argument is passed as Nothing.
        Return InsertinBook(BookName, objValues, Nothing)
    End Function

    ''' <summary>
    ''' Actualiza un elemento del libro de iProcess
    ''' </summary>
    ''' <param name="ProcessInfo">Un objeto de tipo Función para Estudio de Libros, página y su definición.</param>
    ''' <returns>Devuelve un 1 en caso de éxito.</returns>
    Public Shared Function Update(ProcessInfo As CLS_ButtonInfo) As Long
        ' Builds the same field list as Insert, in the same order, with the Id entry first.
        Dim objValues As New System.Collections.Generic.List(Of LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues)
        With ProcessInfo
            ' Unlike Insert, the Id travels both inside the field list and as the separate row key
            ' passed to UpdateinBook.
            objValues.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(enumeradores.CamposGenerales.Id, .Id, ModEnums.FieldType.Numero))
            objValues.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(enumeradores.Minetra_FieldNames.Descripcion, .Description, ModEnums.FieldType.Texto))
            objValues.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(enumeradores.Minetra_FieldNames.RutaCompleta, .ExeFullPath, ModEnums.FieldType.Texto))
            objValues.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(enumeradores.CamposGenerales.Orden, .Order, ModEnums.FieldType.Numero))
            objValues.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(enumeradores.Minetra_FieldNames.TipoProceso, .ProcessType, ModEnums.FieldType.Numero))
            objValues.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(enumeradores.Minetra_FieldNames.Clase_Programa, .ProgramName, ModEnums.FieldType.Texto))
            objValues.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(enumeradores.Minetra_FieldNames.Clase_SeccionPrograma, .ProgramSectionName, ModEnums.FieldType.Texto))
            objValues.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(enumeradores.Minetra_FieldNames.Etiqueta, .Prompt, ModEnums.FieldType.Texto))
            objValues.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(enumeradores.Minetra_FieldNames.Procedimiento_Almacenado, .StoredProcedure, ModEnums.FieldType.Texto))
            objValues.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(enumeradores.Minetra_FieldNames.RutaIcono, .IconPath, ModEnums.FieldType.Texto))
            objValues.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(enumeradores.Minetra_FieldNames.Parametros, .ExeParameters, ModEnums.FieldType.Texto))
            objValues.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(enumeradores.Minetra_FieldNames.TipoOpcion, .MinetraOptionType, ModEnums.FieldType.Numero))
            objValues.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(enumeradores.Minetra_FieldNames.IdTipoOpcion, .OptionTypeId, ModEnums.FieldType.Numero))
            objValues.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(enumeradores.Minetra_FieldNames.Id_Configuraciones, .IdConfiguracion, ModEnums.FieldType.Numero))
            objValues.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(enumeradores.Minetra_FieldNames.Parametros_Procesos, .MinetraParameters, ModEnums.FieldType.Texto))
            objValues.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(enumeradores.Minetra_FieldNames.ActualizarDespuesEjecucion, If(.UpdateAfterExecution = True, 1, 0), ModEnums.FieldType.Numero))
            objValues.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(enumeradores.Minetra_FieldNames.Bloqueado, If(.Enabled = True, 1, 0), ModEnums.FieldType.Numero))

            'Estos son campos nuevos que quedarían para el libro de iProcess
            objValues.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(enumeradores.Minetra_FieldNames.Clase_Estructura, .GroupKey, ModEnums.FieldType.Texto))
            objValues.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(enumeradores.Minetra_FieldNames.Codigo, .Code, ModEnums.FieldType.Clave))

        End With
        ' ProcessInfo.Id selects the row to update; the method returns whatever UpdateinBook
        ' returns, as a Long.
        Return UpdateinBook(BookName, objValues, Nothing, ProcessInfo.Id)
    End Function

    ''' <summary>
    ''' Devuelve la lista de botones que cumplen los criterios indicados
    ''' </summary>
    ''' <param name="ProcessInfo"></param>
    Public Shared Function FindBy(ProcessInfo As CLS_ButtonInfo) As System.Collections.Generic.List(Of CLS_ButtonInfo)
        ' Builds a query by example: each property that differs from a freshly constructed
        ' CLS_ButtonInfo adds one condition, and all conditions are joined with AND. Returns
        ' Nothing when nothing matches, throws when the argument is Nothing or the book is not
        ' installed, and wraps any failure in a new exception whose message starts with "ERROR:".
        Try
            Dim Result As System.Collections.Generic.List(Of CLS_ButtonInfo) = Nothing
            If ProcessInfo IsNot Nothing Then
                Dim HeaderTable As String = GetHeaderTableName(BookName)
                If Not String.IsNullOrEmpty(HeaderTable) Then
                    ' This fresh instance supplies the default values that mean "no filter", so a
                    ' property left at its default is never searched on, even when the default is
                    ' a meaningful value.
                    Dim criteriosPrevios As New CLS_ButtonInfo()
                    Dim sSql As New System.Text.StringBuilder
                    With ProcessInfo
                        ' Text fields are compared case-insensitively with the default, so a value
                        ' differing only in letter case from the default is also treated as unset.
                        ' A differing value is escaped and goes into a LIKE-style clause.
                        If String.Compare(.Description, criteriosPrevios.Description, True) = 0 Then
                        Else
                            ' An " AND " separator is appended only once the builder already holds
                            ' a condition, so the first condition has no leading AND.
                            If sSql.ToString.Trim <> String.Empty Then sSql.Append(" AND ")
                            sSql.Append(String.Format(FIND_ALL_ENTITYOBJECTS_BY_FIELDLIKE, enumeradores.Minetra_FieldNames.Descripcion, LORVAVEX.EVRERA.Funciones.sqlEscape(.Description)))
                        End If
                        If String.Compare(.ExeFullPath, criteriosPrevios.ExeFullPath, True) = 0 Then
                        Else
                            If sSql.ToString.Trim <> String.Empty Then sSql.Append(" AND ")
                            sSql.Append(String.Format(FIND_ALL_ENTITYOBJECTS_BY_FIELDLIKE, enumeradores.Minetra_FieldNames.RutaCompleta, LORVAVEX.EVRERA.Funciones.sqlEscape(.ExeFullPath)))
                        End If
                        ' Numeric fields use plain equality with the default and, when different,
                        ' an equality clause built from the FIELDEQUAL template.
                        If .Id = criteriosPrevios.Id Then
                        Else
                            If sSql.ToString.Trim <> String.Empty Then sSql.Append(" AND ")
                            sSql.Append(String.Format(FIND_ALL_ENTITYOBJECTS_BY_FIELDEQUAL, enumeradores.CamposGenerales.Id, .Id))
                        End If
                        If .Order = criteriosPrevios.Order Then
                        Else
                            If sSql.ToString.Trim <> String.Empty Then sSql.Append(" AND ")
                            sSql.Append(String.Format(FIND_ALL_ENTITYOBJECTS_BY_FIELDEQUAL, enumeradores.CamposGenerales.Orden, .Order))
                        End If
                        If String.Compare(.ProgramName, criteriosPrevios.ProgramName, True) = 0 Then
                        Else
                            If sSql.ToString.Trim <> String.Empty Then sSql.Append(" AND ")
                            sSql.Append(String.Format(FIND_ALL_ENTITYOBJECTS_BY_FIELDLIKE, enumeradores.Minetra_FieldNames.Clase_Programa, LORVAVEX.EVRERA.Funciones.sqlEscape(.ProgramName)))
                        End If
                        If String.Compare(.ProgramSectionName, criteriosPrevios.ProgramSectionName, True) = 0 Then
                        Else
                            If sSql.ToString.Trim <> String.Empty Then sSql.Append(" AND ")
                            sSql.Append(String.Format(FIND_ALL_ENTITYOBJECTS_BY_FIELDLIKE, enumeradores.Minetra_FieldNames.Clase_SeccionPrograma, LORVAVEX.EVRERA.Funciones.sqlEscape(.ProgramSectionName)))
                        End If
                        If String.Compare(.Prompt, criteriosPrevios.Prompt, True) = 0 Then
                        Else
                            If sSql.ToString.Trim <> String.Empty Then sSql.Append(" AND ")
                            sSql.Append(String.Format(FIND_ALL_ENTITYOBJECTS_BY_FIELDLIKE, enumeradores.Minetra_FieldNames.Etiqueta, LORVAVEX.EVRERA.Funciones.sqlEscape(.Prompt)))
                        End If
                        If String.Compare(.StoredProcedure, criteriosPrevios.StoredProcedure, True) = 0 Then
                        Else
                            If sSql.ToString.Trim <> String.Empty Then sSql.Append(" AND ")
                            sSql.Append(String.Format(FIND_ALL_ENTITYOBJECTS_BY_FIELDLIKE, enumeradores.Minetra_FieldNames.Procedimiento_Almacenado, LORVAVEX.EVRERA.Funciones.sqlEscape(.StoredProcedure)))
                        End If
                        If String.Compare(.IconPath, criteriosPrevios.IconPath, True) = 0 Then
                        Else
                            If sSql.ToString.Trim <> String.Empty Then sSql.Append(" AND ")
                            sSql.Append(String.Format(FIND_ALL_ENTITYOBJECTS_BY_FIELDLIKE, enumeradores.Minetra_FieldNames.RutaIcono, LORVAVEX.EVRERA.Funciones.sqlEscape(.IconPath)))
                        End If
                        If String.Compare(.ExeParameters, criteriosPrevios.ExeParameters, True) = 0 Then
                        Else
                            If sSql.ToString.Trim <> String.Empty Then sSql.Append(" AND ")
                            sSql.Append(String.Format(FIND_ALL_ENTITYOBJECTS_BY_FIELDLIKE, enumeradores.Minetra_FieldNames.Parametros, LORVAVEX.EVRERA.Funciones.sqlEscape(.ExeParameters)))
                        End If
                        If String.Compare(.OptionTypeId, criteriosPrevios.OptionTypeId, True) = 0 Then
                        Else
                            If sSql.ToString.Trim <> String.Empty Then sSql.Append(" AND ")
                            sSql.Append(String.Format(FIND_ALL_ENTITYOBJECTS_BY_FIELDLIKE, enumeradores.Minetra_FieldNames.IdTipoOpcion, LORVAVEX.EVRERA.Funciones.sqlEscape(.OptionTypeId)))
                        End If
                        ' MinetraOptionType is turned into text with CStr and escaped, then goes
                        ' through the FIELDLIKE template like the text fields.
                        If .MinetraOptionType = criteriosPrevios.MinetraOptionType Then
                        Else
                            If sSql.ToString.Trim <> String.Empty Then sSql.Append(" AND ")
                            sSql.Append(String.Format(FIND_ALL_ENTITYOBJECTS_BY_FIELDLIKE, enumeradores.Minetra_FieldNames.TipoOpcion, LORVAVEX.EVRERA.Funciones.sqlEscape(CStr(.MinetraOptionType))))
                        End If
                        If .IdConfiguracion = criteriosPrevios.IdConfiguracion Then
                        Else
                            If sSql.ToString.Trim <> String.Empty Then sSql.Append(" AND ")
                            sSql.Append(String.Format(FIND_ALL_ENTITYOBJECTS_BY_FIELDLIKE, enumeradores.Minetra_FieldNames.Id_Configuraciones, LORVAVEX.EVRERA.Funciones.sqlEscape(CStr(.IdConfiguracion))))
                        End If
                        If String.Compare(.GroupKey, criteriosPrevios.GroupKey, True) = 0 Then
                        Else
                            If sSql.ToString.Trim <> String.Empty Then sSql.Append(" AND ")
                            sSql.Append(String.Format(FIND_ALL_ENTITYOBJECTS_BY_FIELDLIKE, enumeradores.Minetra_FieldNames.Clase_Estructura, LORVAVEX.EVRERA.Funciones.sqlEscape(.GroupKey)))
                        End If
                        If String.Compare(.Code, criteriosPrevios.Code, True) = 0 Then
                        Else
                            If sSql.ToString.Trim <> String.Empty Then sSql.Append(" AND ")
                            sSql.Append(String.Format(FIND_ALL_ENTITYOBJECTS_BY_FIELDLIKE, enumeradores.Minetra_FieldNames.Codigo, LORVAVEX.EVRERA.Funciones.sqlEscape(.Code)))
                        End If
                    End With
                    If sSql.ToString.Trim <> String.Empty Then
                        ' Example: if only Description and Order differ from the defaults, the
                        ' builder holds "<desc LIKE> AND <order =>", and this prepends " AND " so
                        ' the text can follow the WHERE in FIND_ALL_ENTITYOBJECTS_BY. With no
                        ' conditions, nothing is prepended and only the ORDER BY is added.
                        sSql.Insert(0, " AND ")
                    End If
                    sSql.Append(" " & String.Format(Constants.Clausula_OrderBy, enumeradores.CamposGenerales.Id))
                    ' The filter text follows FIND_ALL_ENTITYOBJECTS_BY's WHERE, then the order by Id.
                    Dim HeaderDT As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Format(FIND_ALL_ENTITYOBJECTS_BY, HeaderTable) & sSql.ToString, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                    If HeaderDT IsNot Nothing Then
                        If HeaderDT.Rows.Count > 0 Then
                            ' Rows are mapped in query order through GetEntityObject(Row); a query
                            ' with no rows leaves Result as Nothing rather than an empty list.
                            Dim lstLibros As New System.Collections.Generic.List(Of CLS_ButtonInfo)
                            For Each sRow As DataRow In HeaderDT.Rows
                                lstLibros.Add(GetEntityObject(sRow))
                            Next
                            Result = lstLibros
                        End If
                    End If
                Else
                    ' FindBy treats a missing or empty header table as an error, whereas the
                    ' GetEntityObject overloads return Nothing in that case.
                    Throw New Exception(String.Format("El libro ""{0}"" no está instalado.", BookName))
                End If
            Else
                Throw New Exception(ERROR_OBJETOS_NULOS)
            End If
            Return Result
        Catch ex As Exception
            Dim ErrorMensaje As String = String.Format("ERROR: ""{0}""", ex.Message)
            Console.WriteLine(ErrorMensaje)
            ' The new exception carries only the formatted message, so the original exception type
            ' is replaced by a plain Exception.
            Throw New Exception(ErrorMensaje)
        End Try
    End Function

    ''' <summary>
    ''' Returns the Id for a given code through a scalar query, or 0 when the book has no header
    ''' table or no row matches.
    ''' </summary>
    Public Shared Function GetId(Code As String) As Integer
        Try
            ' Assigning Nothing to an Integer gives 0, so 0 is the value returned whenever no Id
            ' is found.
            Dim Result As Integer = Nothing
            Dim HeaderTable As String = GetHeaderTableName(BookName)
            If Not String.IsNullOrWhiteSpace(HeaderTable) Then
                ' A Nothing code is sent as an empty string, so it searches for an empty code
                ' rather than failing.
                Dim HeaderDT As Object = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(String.Format(FIND_ID_BY_CLAUSE, HeaderTable, LORVAVEX.EVRERA.Funciones.sqlEscape(If(Code, String.Empty))), LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                If HeaderDT IsNot Nothing Then
                    If Not IsDBNull(HeaderDT) Then
                        ' The scalar object is converted implicitly to Integer here; a value that
                        ' does not fit in an Integer makes the conversion throw.
                        Result = HeaderDT
                    End If
                End If
            End If
            Return Result
        Catch ex As Exception
            ' Every failure, including a conversion failure above, is reported as this one message
            ' with the inner message appended.
            Throw New Exception(String.Format("No es posible obtener el id dado el nombre pasado como parámetro: ""{0}"".", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Devuelve el Id de un objeto dado un CLS_ButtonInfo
    ''' </summary>
    ''' <param name="ProcessInfo"></param>
    Public Shared Function FindId(ProcessInfo As CLS_ButtonInfo) As Integer
        ' Asks the database for an Id through the grouped program-and-section template. Unlike the
        ' other lookups, it does not check the header table name, and a Nothing ProcessInfo fails
        ' inside the Try and is rethrown as a wrapped message.
        Try
            Dim Result As Integer = Nothing
            Dim sSql As New System.Text.StringBuilder
            Dim HeaderTable As String = GetHeaderTableName(BookName)
            ' The placeholders are filled in this order: table, IdConfiguracion, escaped section
            ' name, Id, escaped prompt. Reordering the arguments would misplace the values unless
            ' the template changes too.
            sSql.AppendFormat(FIND_ID_IN_PROGRAM_AND_SECTION_GROUPED, HeaderTable, ProcessInfo.IdConfiguracion, LORVAVEX.EVRERA.Funciones.sqlEscape(If(ProcessInfo.ProgramSectionName, String.Empty)), ProcessInfo.Id, LORVAVEX.EVRERA.Funciones.sqlEscape(If(ProcessInfo.Prompt, String.Empty)))
            ' The scalar is passed through CDec and then Convert.ToInt32, so a decimal result such
            ' as 12.0 becomes 12; a non-numeric result throws and is wrapped below.
            Result = System.Convert.ToInt32(CDec(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(sSql.ToString, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)))
            Return Result
        Catch ex As Exception
            Dim ErrorMensaje As String = String.Format("ERROR: ""{0}"".", ex.Message)
            Console.WriteLine(ErrorMensaje)
            Throw New Exception(ErrorMensaje)
        End Try
    End Function

#End Region

End Class
End Namespace
