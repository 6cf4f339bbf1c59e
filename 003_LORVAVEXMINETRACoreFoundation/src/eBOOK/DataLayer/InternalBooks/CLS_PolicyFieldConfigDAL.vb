' Reads, adds, changes and deletes rows that describe the fields of a capture configuration. Each
' row carries a configuration number, a field name, a field type, a section type and four 0/1
' flags. GetFieldsConfiguration selects one configuration's rows from the header table and turns
' each row into an info object through FillObject. ClearFields deletes those rows by the same key,
' while Insert and Update hand a list of column values to the shared book helpers under the book
' name. Failures are written to the console and rethrown as a new exception whose message wraps
' the original one.
Imports System.Data.SqlClient
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.Functions
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer

Namespace eBook.DataLayer.InternalBooks
Public Class CLS_PolicyFieldConfigDAL
    ''' <summary>
    ''' Obtiene o establece el nombre de la base de datos.
    ''' </summary>
    Public Const BookName As String = "dbCONF_CAPTURAScampos"

    ' The book, the statements and the messages this class uses; worked out from their uses
    ' ({0} header table, {1} column, {2} configuration id; {0} of a message is the error).
    Private Const s000 As String = "No hay registro del que obtener la configuración del campo."
    Private Const s001 As String = BookName
    Private Const s002 As String = "SELECT * FROM {0} WHERE {1} = {2}"
    Private Const s003 As String = "DELETE FROM {0} WHERE {1} = {2}"
    Private Const s004 As String = "Error al borrar los campos de la configuración: {0}"
    Private Const s006 As String = "Error al obtener los campos de la configuración: {0}"
    Private Const s007 As String = "Error al leer el campo de la configuración: {0}"

    ''' <summary>
    ''' Obtiene o establece la conexión a la base de datos.
    ''' </summary>
    Public Property ConnectionString As String

    ''' <summary>
    '''  Constructor de la clase <see cref="CLS_PolicyFieldConfigDAL"/>
    ''' </summary>
    Sub New()
        ' The connection string stays unset when the global configuration is missing or its system
        ' connection string is empty, so callers must then assign ConnectionString before
        ' GetFieldsConfiguration or ClearFields.
        If LORVAVEX.EVRERA.[GLOBAL].CONFIG IsNot Nothing Then
            If Not String.IsNullOrEmpty(LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString) Then
                Me.ConnectionString = LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString
            End If
        End If
    End Sub

    Private Function FillObject(Row As DataRow) As CLS_PolicyFieldConfigInfo
        Try
            If Row IsNot Nothing Then
                Dim obj As New CLS_PolicyFieldConfigInfo
                With obj
                    ' ConfigurationId and Id keep their defaults when the column is DBNull. The
                    ' text columns are trimmed, and a DBNull text column becomes an empty string.
                    If Not IsDBNull(Row.Item("Num_Configuration")) Then .ConfigurationId = CInt(Row.Item("Num_Configuration"))
                    .FieldName = Row.Item("Txt_fieldName_db").ToString.Trim
                    .FieldType = Row.Item("Txt_fieldType").ToString.Trim
                    .SectionType = Row.Item("Txt_sectionType").ToString.Trim
                    ' A flag is set only when the trimmed column text is exactly "1". Any other
                    ' value, such as "0" or DBNull, leaves the property as the new object set it.
                    If Row.Item("IsCharge").ToString.Trim = CStr(1) Then .IsCharge = True
                    If Row.Item("IsCredit").ToString.Trim = CStr(1) Then .IsCredit = True
                    If Row.Item("IsGroup").ToString.Trim = CStr(1) Then .IsGroup = True
                    If Row.Item("IsCaptura").ToString.Trim = CStr(1) Then .IsIdCaptura = True
                    If Not IsDBNull(Row.Item("Num_field")) Then .Id = CInt(Row.Item("Num_field"))

                    Return obj
                End With
            Else
                ' This is thrown inside the Try and caught just below, so the caller sees the s000
                ' text wrapped in the s007 message.
                Throw New Exception(s000)
            End If
        Catch ex As Exception
            ' Only the message of the caught exception is carried into the new one; it is not
            ' attached as an inner exception.
            Dim msg As String = String.Format(s007, ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    Public Function GetFieldsConfiguration(ConfigurationId As String) As Generic.List(Of CLS_PolicyFieldConfigInfo)
        Try
            ' CDbl throws for non-numeric text, which lands in the Catch. An id of zero or below
            ' skips the query and falls through to Return Nothing. For example, "0" gives Nothing,
            ' while "12" gives a list, which is empty when no rows match.
            If CDbl(ConfigurationId) > 0 Then
                Dim BookName = GetHeaderTableName(s001)
                ' The id text is placed directly into the WHERE clause, so "12" yields SELECT *
                ' FROM <table> WHERE Num_Configuration = 12.
                Dim dt As DataTable = SqlHelper.ExecuteDatatable(String.Format(s002, BookName, "Num_Configuration", ConfigurationId), ConnectionString)

                Dim lista As New List(Of CLS_PolicyFieldConfigInfo)
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    For Each item As DataRow In dt.Rows
                        ' A single row that FillObject rejects aborts the whole list, and the
                        ' error is wrapped again with s006, so the final message nests both texts.
                        lista.Add(FillObject(item))
                    Next
                End If
                Return lista
            End If
        Catch ex As Exception
            Dim msg As String = String.Format(s006, ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return Nothing
    End Function

    Public Function Insert(PolicyFieldConfigInfo As CLS_PolicyFieldConfigInfo) As Integer
        ' The flags are stored as the text "1" or "0", matching what FillObject compares against.
        ' Num_field is not among these values, unlike in Update.
        Dim Valores As New Generic.List(Of CLS_FieldValues)
        With PolicyFieldConfigInfo
            Valores.Add(New CLS_FieldValues("Num_Configuration", CStr(.ConfigurationId), ModEnums.FieldType.Numero))
            Valores.Add(New CLS_FieldValues("Txt_fieldName_db", .FieldName, ModEnums.FieldType.Texto))
            Valores.Add(New CLS_FieldValues("Txt_fieldType", .FieldType, ModEnums.FieldType.Texto))
            Valores.Add(New CLS_FieldValues("IsCharge", CStr(IIf(.IsCharge, 1, 0)), ModEnums.FieldType.Texto))
            Valores.Add(New CLS_FieldValues("IsCredit", CStr(IIf(.IsCredit, 1, 0)), ModEnums.FieldType.Texto))
            Valores.Add(New CLS_FieldValues("IsGroup", CStr(IIf(.IsGroup, 1, 0)), ModEnums.FieldType.Texto))
            Valores.Add(New CLS_FieldValues("IsCaptura", CStr(IIf(.IsIdCaptura, 1, 0)), ModEnums.FieldType.Texto))
            Valores.Add(New CLS_FieldValues("Txt_sectionType", .SectionType, ModEnums.FieldType.Texto))
            Return InsertinBook(s001, Valores, Nothing)
        End With
    End Function

    Public Function Update(PolicyFieldConfigInfo As CLS_PolicyFieldConfigInfo) As Long
        Dim Valores As New Generic.List(Of CLS_FieldValues)
        With PolicyFieldConfigInfo
            Valores.Add(New CLS_FieldValues("Num_Configuration", CStr(.ConfigurationId), ModEnums.FieldType.Numero))
            Valores.Add(New CLS_FieldValues("Txt_fieldName_db", .FieldName, ModEnums.FieldType.Texto))
            Valores.Add(New CLS_FieldValues("Txt_fieldType", .FieldType, ModEnums.FieldType.Texto))
            Valores.Add(New CLS_FieldValues("IsCharge", CStr(IIf(.IsCharge, 1, 0)), ModEnums.FieldType.Texto))
            Valores.Add(New CLS_FieldValues("IsCredit", CStr(IIf(.IsCredit, 1, 0)), ModEnums.FieldType.Texto))
            Valores.Add(New CLS_FieldValues("IsGroup", CStr(IIf(.IsGroup, 1, 0)), ModEnums.FieldType.Texto))
            Valores.Add(New CLS_FieldValues("IsCaptura", CStr(IIf(.IsIdCaptura, 1, 0)), ModEnums.FieldType.Texto))
            Valores.Add(New CLS_FieldValues("Txt_sectionType", .SectionType, ModEnums.FieldType.Texto))
            ' Update also sends Num_field and passes Math.Abs(.Id) as the row key, so an Id of -7
            ' and an Id of 7 both address key 7.
            Valores.Add(New CLS_FieldValues("Num_field", CStr(.Id), ModEnums.FieldType.Numero))
            Return UpdateinBook(s001, Valores, Nothing, Math.Abs(.Id))
        End With
    End Function

    ''' <summary>
    ''' Returns True whenever the delete runs without an exception, even when no row matched;
    ''' failure surfaces only as the rethrown exception.
    ''' </summary>
    Public Function ClearFields(ConfigurationId As Integer) As Boolean
        Try
            Dim BookName = GetHeaderTableName(s001)
            SqlHelper.ExecuteNonQuery(String.Format(s003, BookName, "Num_Configuration", ConfigurationId), ConnectionString)

            Return True
        Catch ex As Exception
            Dim msg As String = String.Format(s004, ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

End Class
End Namespace
