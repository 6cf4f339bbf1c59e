
Namespace eBook.DataLayer.Sinf
    ''' <summary>
    ''' Reads the general configuration record of the book "eConfigGral" (called by
    ''' BusinessLayer.Sinf.CLS_GeneralConfigBAL). Each property of CLS_GeneralConfigInfo is read from the
    ''' column its FieldNames constant of the same name gives.
    ''' </summary>
    Public Class CLS_GeneralConfigDAL
        Public Const BookName As String = "eConfigGral"
        ''' <summary>Column of the account read by GetCtaBajaCoparmex (inferred from the method's name).</summary>
        Public Const CtaBajaCoparmexField As String = "CtaBajaCoparmex"

        Public Property ConnectionString As String

        Public Sub New()
            If LORVAVEX.EVRERA.[GLOBAL].CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty(LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString) Then
                ConnectionString = LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString
            End If
        End Sub

        ''' <summary>The first (configuration) row of the book, or Nothing when it has none.</summary>
        Private Function ConfigRow() As DataRow
            Dim TableName As String = New CLS_MAESTRA() With {.ConnectionString = ConnectionString}.GetHeaderTableName(BookName)
            If String.IsNullOrWhiteSpace(TableName) Then Throw New Exception(String.Format("El libro {0} no existe.", BookName))
            Dim Tabla As DataTable = SqlHelper.ExecuteDatatable(String.Format("SELECT TOP 1 * FROM [{0}] ORDER BY [{1}]", TableName.Trim(), CLS_GeneralConfigInfo.FieldNames.Id), ConnectionString)
            If Tabla IsNot Nothing AndAlso Tabla.Rows.Count > 0 Then Return Tabla.Rows(0)
            Return Nothing
        End Function

        Public Function GetEntityObject() As CLS_GeneralConfigInfo
            Dim Row As DataRow = ConfigRow()
            If Row Is Nothing Then Return Nothing
            Dim Info As New CLS_GeneralConfigInfo()
            For Each Field As Reflection.FieldInfo In GetType(CLS_GeneralConfigInfo.FieldNames).GetFields()
                Dim Column As String = CStr(Field.GetValue(Nothing))
                Dim Prop As Reflection.PropertyInfo = GetType(CLS_GeneralConfigInfo).GetProperty(Field.Name)
                If Prop Is Nothing OrElse Not Row.Table.Columns.Contains(Column) OrElse IsDBNull(Row(Column)) Then Continue For
                Dim Value As Object = Row(Column)
                If Prop.PropertyType Is GetType(String) Then Value = Value.ToString().Trim()
                Prop.SetValue(Info, Convert.ChangeType(Value, Prop.PropertyType), Nothing)
            Next
            Return Info
        End Function

        Public Function GetCtaBajaCoparmex() As String
            Dim Row As DataRow = ConfigRow()
            If Row Is Nothing OrElse Not Row.Table.Columns.Contains(CtaBajaCoparmexField) OrElse IsDBNull(Row(CtaBajaCoparmexField)) Then Return String.Empty
            Return Row(CtaBajaCoparmexField).ToString().Trim()
        End Function
    End Class
End Namespace
