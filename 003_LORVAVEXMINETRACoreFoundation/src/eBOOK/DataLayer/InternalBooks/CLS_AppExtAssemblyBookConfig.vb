
Namespace eBOOK.DataLayer
    ''' <summary>
    ''' Data layer of the extended applications' book configuration (called by its business
    ''' layer, eBook.BusinessLayer.InternalBooks.CLS_AppExtAssemblyBookConfig): an internal book whose
    ''' header row is one book an application's assembly installs and whose detail rows pair the
    ''' assembly's fields with the book's fields. Rows are read and written through Functions.
    ''' </summary>
    Public Class CLS_AppExtAssemblyBookConfig
        Public Const BookName As String = "Configuracione_Libros_Invitado"

        Public Property Id As Integer
        Public Property AssemblyName As String = String.Empty
        Public Property AssemblyBookId As Integer
        Public Property AssemblyBookName As String = String.Empty
        Public Property AssemblyBookDescription As String = String.Empty
        Public Property AssemblyBookFields As List(Of CLS_AppExtAssemblyBookField)

        Public Sub New()
        End Sub

        Public Sub New(ByVal Id As Integer)
            Dim found As List(Of CLS_AppExtAssemblyBookConfig) = FindBy(New CLS_AppExtAssemblyBookConfig With {.Id = Id})
            If found IsNot Nothing Then CopyFrom(found(0))
        End Sub

        Private Sub CopyFrom(ByVal other As CLS_AppExtAssemblyBookConfig)
            Id = other.Id
            AssemblyName = other.AssemblyName
            AssemblyBookId = other.AssemblyBookId
            AssemblyBookName = other.AssemblyBookName
            AssemblyBookDescription = other.AssemblyBookDescription
            AssemblyBookFields = other.AssemblyBookFields
        End Sub

        Private Function HeaderValues() As List(Of CLS_FieldValues)
            Return New List(Of CLS_FieldValues) From {
                New CLS_FieldValues("AssemblyName", AssemblyName, ModEnums.FieldType.Texto),
                New CLS_FieldValues("AssemblyBookId", AssemblyBookId, ModEnums.FieldType.Numero),
                New CLS_FieldValues("AssemblyBookName", AssemblyBookName, ModEnums.FieldType.Texto),
                New CLS_FieldValues("AssemblyBookDescription", AssemblyBookDescription, ModEnums.FieldType.Texto)}
        End Function

        Private Function DetailValues() As List(Of List(Of CLS_FieldValues))
            Dim details As New List(Of List(Of CLS_FieldValues))
            For Each f As CLS_AppExtAssemblyBookField In If(AssemblyBookFields, New List(Of CLS_AppExtAssemblyBookField))
                details.Add(New List(Of CLS_FieldValues) From {
                    New CLS_FieldValues("AssemblyField", f.AssemblyField, ModEnums.FieldType.Texto),
                    New CLS_FieldValues("BookField", f.BookField, ModEnums.FieldType.Texto),
                    New CLS_FieldValues("SectionType", CInt(f.SectionType), ModEnums.FieldType.Numero),
                    New CLS_FieldValues("FieldDocumentation", f.FieldDocumentation, ModEnums.FieldType.Texto)})
            Next
            Return details
        End Function

        ''' <summary>Writes the header and its field rows; returns the new id.</summary>
        Public Function Insert() As Integer
            Id = Functions.InsertinBook(BookName, HeaderValues(), DetailValues())
            Return Id
        End Function

        ''' <summary>Rewrites the header and replaces its field rows; returns the id.</summary>
        Public Function Update() As Integer
            Functions.UpdateinBook(BookName, HeaderValues(), DetailValues(), Id)
            Return Id
        End Function

        ''' <summary>Removes every book configuration of that assembly, with its field rows.</summary>
        Public Function DeleteAssemblyInformation(ByVal ProgramCode As String) As Boolean
            Dim header As String = Functions.GetHeaderTableName(BookName)
            Dim detail As String = Functions.GetDetailTableName(BookName)
            Dim sql As New StringBuilder
            If Not String.IsNullOrWhiteSpace(detail) Then
                sql.AppendFormat("DELETE FROM {0} WHERE CVE_ENC IN (SELECT CVE_ENC FROM {1} WHERE AssemblyName = @name);", detail.Trim, header.Trim)
            End If
            sql.AppendFormat("DELETE FROM {0} WHERE AssemblyName = @name;", header.Trim)
            Using cn As New SqlClient.SqlConnection(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                cn.Open()
                Using cmd As New SqlClient.SqlCommand(sql.ToString, cn)
                    cmd.Parameters.AddWithValue("@name", ProgramCode)
                    cmd.ExecuteNonQuery()
                End Using
            End Using
            Return True
        End Function

        ''' <summary>
        ''' The configurations whose values differ from a new instance's match those of Filter; with
        ''' their field rows. Nothing when none matches.
        ''' </summary>
        Public Shared Function FindBy(ByVal Filter As CLS_AppExtAssemblyBookConfig) As List(Of CLS_AppExtAssemblyBookConfig)
            Dim header As String = Functions.GetHeaderTableName(BookName)
            If String.IsNullOrWhiteSpace(header) Then Return Nothing
            Dim blank As New CLS_AppExtAssemblyBookConfig
            Dim where As New List(Of String)
            Using cn As New SqlClient.SqlConnection(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                cn.Open()
                Dim cmd As New SqlClient.SqlCommand With {.Connection = cn}
                If Filter.Id <> blank.Id Then where.Add("CVE_ENC = @id") : cmd.Parameters.AddWithValue("@id", Filter.Id)
                If Filter.AssemblyBookId <> blank.AssemblyBookId Then where.Add("AssemblyBookId = @book") : cmd.Parameters.AddWithValue("@book", Filter.AssemblyBookId)
                If Filter.AssemblyName <> blank.AssemblyName Then where.Add("AssemblyName = @name") : cmd.Parameters.AddWithValue("@name", Filter.AssemblyName)
                If Filter.AssemblyBookName <> blank.AssemblyBookName Then where.Add("AssemblyBookName = @bookname") : cmd.Parameters.AddWithValue("@bookname", Filter.AssemblyBookName)
                If Filter.AssemblyBookDescription <> blank.AssemblyBookDescription Then where.Add("AssemblyBookDescription = @descr") : cmd.Parameters.AddWithValue("@descr", Filter.AssemblyBookDescription)
                cmd.CommandText = "SELECT * FROM " & header.Trim & If(where.Count > 0, " WHERE " & String.Join(" AND ", where), String.Empty)
                Dim rows As New DataTable
                rows.Load(cmd.ExecuteReader())
                If rows.Rows.Count = 0 Then Return Nothing
                Dim detail As String = Functions.GetDetailTableName(BookName)
                Dim result As New List(Of CLS_AppExtAssemblyBookConfig)
                For Each row As DataRow In rows.Rows
                    Dim item As New CLS_AppExtAssemblyBookConfig With {
                        .Id = CInt(row("CVE_ENC")), .AssemblyName = row("AssemblyName").ToString.Trim,
                        .AssemblyBookId = If(IsDBNull(row("AssemblyBookId")), 0, CInt(row("AssemblyBookId"))),
                        .AssemblyBookName = row("AssemblyBookName").ToString.Trim,
                        .AssemblyBookDescription = row("AssemblyBookDescription").ToString.Trim,
                        .AssemblyBookFields = New List(Of CLS_AppExtAssemblyBookField)}
                    If Not String.IsNullOrWhiteSpace(detail) Then
                        Using dcmd As New SqlClient.SqlCommand("SELECT * FROM " & detail.Trim & " WHERE CVE_ENC = @id", cn)
                            dcmd.Parameters.AddWithValue("@id", item.Id)
                            Dim fields As New DataTable
                            fields.Load(dcmd.ExecuteReader())
                            For Each f As DataRow In fields.Rows
                                item.AssemblyBookFields.Add(New CLS_AppExtAssemblyBookField With {
                                    .AssemblyField = f("AssemblyField").ToString.Trim, .BookField = f("BookField").ToString.Trim,
                                    .SectionType = CType(If(IsDBNull(f("SectionType")), 0, CInt(f("SectionType"))), ModEnums.eSectionType),
                                    .FieldDocumentation = f("FieldDocumentation").ToString.Trim})
                            Next
                        End Using
                    End If
                    result.Add(item)
                Next
                Return result
            End Using
        End Function

        ''' <summary>The names of the assemblies that have a book configured, each once.</summary>
        Public Shared Function GetInstalledAssemblies() As List(Of String)
            Dim result As New List(Of String)
            Dim header As String = Functions.GetHeaderTableName(BookName)
            If String.IsNullOrWhiteSpace(header) Then Return result
            Dim rows As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("SELECT DISTINCT AssemblyName FROM " & header.Trim, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
            If rows IsNot Nothing Then
                For Each row As DataRow In rows.Rows
                    result.Add(row("AssemblyName").ToString.Trim)
                Next
            End If
            Return result
        End Function
    End Class
End Namespace
