
Namespace eBOOK.DataLayer.DefaultBooks
    ''' <summary>
    ''' Data layer of the end-user (contact) book "eEndUser", called by
    ''' BusinessLayer.DefaultBooks.EndUser. The columns are the names in CLS_ContactUserInfo.FieldName;
    ''' the table is the book's header table (tab_mc_blqs through CLS_MAESTRA), as in CLS_EndUserEmployeeDAL.
    ''' </summary>
    Public Class CLS_EndUserDAL
        Public Const BookName As String = "eEndUser"

        Public Property ConnectionString As String

        Public Sub New()
            If LORVAVEX.EVRERA.[GLOBAL].CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty(LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString) Then
                ConnectionString = LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString
            End If
        End Sub

        Private Function TableName(Optional ByVal BookId As Integer = 0) As String
            Dim m As New CLS_MAESTRA() With {.ConnectionString = ConnectionString}
            Dim Name As String = If(BookId > 0, m.GetHeaderTableName(BookId), m.GetHeaderTableName(BookName))
            If String.IsNullOrEmpty(Name) Then Throw New Exception("No existe la tabla del libro " & BookName)
            Return Name
        End Function

        Private Function Query(ByVal Sql As String, ByVal Parameters As Hashtable) As DataTable
            Return SqlHelper.ExecuteDatatable(Sql, Parameters, ConnectionString, 30)
        End Function

        Private Function FirstContact(ByVal Tabla As DataTable) As CLS_ContactUserInfo
            If Tabla IsNot Nothing AndAlso Tabla.Rows.Count > 0 Then Return GetContactInfo(Tabla.Rows(0))
            Return Nothing
        End Function

        Private Function SelectWhere(ByVal Table As String, ByVal Column As String, ByVal Value As Object) As CLS_ContactUserInfo
            Return FirstContact(Query(String.Format("SELECT * FROM [{0}] WHERE [{1}] = @Value", Table, Column), New Hashtable From {{"@Value", Value}}))
        End Function

        Public Function GetContactInfo(ByVal Row As DataRow) As CLS_ContactUserInfo
            Dim F = Function(Name As String) As String
                        If Row.Table.Columns.Contains(Name) AndAlso Not IsDBNull(Row(Name)) Then Return Row(Name).ToString().Trim()
                        Return String.Empty
                    End Function
            Dim N = Function(Name As String) As Integer
                        Dim s As String = F(Name)
                        If IsNumeric(s) Then Return CInt(s)
                        Return 0
                    End Function
            Dim Result As New CLS_ContactUserInfo()
            With Result
                .Id = N(CLS_ContactUserInfo.FieldName.Id)
                .ClientId = N(CLS_ContactUserInfo.FieldName.ClientId)
                .IsActive = N(CLS_ContactUserInfo.FieldName.IsActive) = 1
                .IsWhoDecides = N(CLS_ContactUserInfo.FieldName.IsWhoDecides) = 1
                .City = F(CLS_ContactUserInfo.FieldName.City)
                .District = F(CLS_ContactUserInfo.FieldName.District)
                .Email = F(CLS_ContactUserInfo.FieldName.Email)
                .Extension = N(CLS_ContactUserInfo.FieldName.Extension)
                .Fax = F(CLS_ContactUserInfo.FieldName.Fax)
                .FaxExtension = F(CLS_ContactUserInfo.FieldName.FaxExtension)
                .Name = F(CLS_ContactUserInfo.FieldName.Name)
                .Password = F(CLS_ContactUserInfo.FieldName.Password)
                .Position = F(CLS_ContactUserInfo.FieldName.Position)
                .PostCode = F(CLS_ContactUserInfo.FieldName.PostCode)
                .StateId = N(CLS_ContactUserInfo.FieldName.StateId)
                .Street = F(CLS_ContactUserInfo.FieldName.Street)
                .Telephone = F(CLS_ContactUserInfo.FieldName.Telephone)
                .Telephone2 = F(CLS_ContactUserInfo.FieldName.Telephone2)
                .UserName = F(CLS_ContactUserInfo.FieldName.UserName)
                .DirectoryCode = F(CLS_ContactUserInfo.FieldName.DirectoryCode)
                .Empresa = F(CLS_ContactUserInfo.FieldName.Empresa)
                .Notas = F(CLS_ContactUserInfo.FieldName.Notas)
                .AdminUser = N(CLS_ContactUserInfo.FieldName.AdminUser)
                .ClaveCliente = F(CLS_ContactUserInfo.FieldName.ClaveCliente)
                .EnvioAutomatico = N(CLS_ContactUserInfo.FieldName.EnvioAutomatico) = 1
            End With
            Return Result
        End Function

        Public Function GetContactInfo(ByVal Id As Integer) As CLS_ContactUserInfo
            Return SelectWhere(TableName(), CLS_ContactUserInfo.FieldName.Id, Id)
        End Function

        Public Function GetContactInfo(ByVal ContactId As Integer, ByVal BookId As Integer) As CLS_ContactUserInfo
            Return SelectWhere(TableName(BookId), CLS_ContactUserInfo.FieldName.Id, ContactId)
        End Function

        Public Function GetContactInfo(ByVal UserName As String) As CLS_ContactUserInfo
            Return SelectWhere(TableName(), CLS_ContactUserInfo.FieldName.UserName, If(UserName, String.Empty))
        End Function

        Public Function GetContactInfo(ByVal UserName As String, ByVal Password As String) As CLS_ContactUserInfo
            Return FirstContact(Query(String.Format("SELECT * FROM [{0}] WHERE [{1}] = @UserName AND [{2}] = @Password", TableName(), CLS_ContactUserInfo.FieldName.UserName, CLS_ContactUserInfo.FieldName.Password),
                                      New Hashtable From {{"@UserName", If(UserName, String.Empty)}, {"@Password", If(Password, String.Empty)}}))
        End Function

        Public Function GetContactInfoByClaveCliente(ByVal ClaveCliente As Integer) As CLS_ContactUserInfo
            Return SelectWhere(TableName(), CLS_ContactUserInfo.FieldName.ClaveCliente, ClaveCliente.ToString())
        End Function

        Public Function GetContactsList() As List(Of CLS_ContactUserInfo)
            Return FindBy(New CLS_ContactUserInfo())
        End Function

        ''' <summary>Contacts whose non-default properties (text, ids) match the given ones.</summary>
        Public Function FindBy(ByVal User As CLS_ContactUserInfo) As List(Of CLS_ContactUserInfo)
            If User Is Nothing Then Throw New Exception("No se puede realizar la búsqueda del libro " & BookName & ". El valor del usuario es Nothing.")
            Dim Where As New StringBuilder()
            Dim Parameters As New Hashtable
            Dim Blank As New CLS_ContactUserInfo()
            For Each f In Fields(User)
                Dim DefaultValue As Object = Fields(Blank).Find(Function(b) b.FieldName = f.FieldName).Value
                If f.FieldName = CLS_ContactUserInfo.FieldName.Id OrElse Object.Equals(If(f.Value, String.Empty), If(DefaultValue, String.Empty)) Then Continue For
                Where.AppendFormat("{0}[{1}] = @p{2}", If(Where.Length > 0, " AND ", " WHERE "), f.FieldName, Parameters.Count)
                Parameters.Add("@p" & Parameters.Count, f.ParameterValue())
            Next
            Dim Result As New List(Of CLS_ContactUserInfo)
            Dim Tabla As DataTable = Query(String.Format("SELECT * FROM [{0}]{1}", TableName(), Where), Parameters)
            If Tabla IsNot Nothing Then
                For Each Row As DataRow In Tabla.Rows
                    Result.Add(GetContactInfo(Row))
                Next
            End If
            Return Result
        End Function

        Public Function GetSimpleHelpTable() As DataTable
            Return Query(String.Format("SELECT [{0}], [{1}] FROM [{2}] ORDER BY [{1}]", CLS_ContactUserInfo.FieldName.UserName, CLS_ContactUserInfo.FieldName.Name, TableName()), Nothing)
        End Function

        Public Function GetSimpleHelpTable(ByVal DirectoryCode As String, ByVal BookId As Integer) As DataTable
            Return Query(String.Format("SELECT [{0}], [{1}], [{2}] FROM [{3}] WHERE [{4}] = @DirectoryCode ORDER BY [{2}]", CLS_ContactUserInfo.FieldName.Id, CLS_ContactUserInfo.FieldName.UserName, CLS_ContactUserInfo.FieldName.Name, TableName(BookId), CLS_ContactUserInfo.FieldName.DirectoryCode),
                         New Hashtable From {{"@DirectoryCode", If(DirectoryCode, String.Empty)}})
        End Function

        ''' <summary>Active contacts (user name, name, company), filtered by the non-empty arguments.</summary>
        Public Function GetReport(ByVal User As String, ByVal Name As String, ByVal Company As String) As DataTable
            Dim Where As New StringBuilder(String.Format(" WHERE [{0}] = 1", CLS_ContactUserInfo.FieldName.IsActive))
            Dim Parameters As New Hashtable
            For Each c In {Tuple.Create(CLS_ContactUserInfo.FieldName.UserName, User), Tuple.Create(CLS_ContactUserInfo.FieldName.Name, Name), Tuple.Create(CLS_ContactUserInfo.FieldName.Empresa, Company)}
                If String.IsNullOrEmpty(c.Item2) Then Continue For
                Where.AppendFormat(" AND [{0}] = @{0}", c.Item1)
                Parameters.Add("@" & c.Item1, c.Item2)
            Next
            Return Query(String.Format("SELECT [{0}], [{1}], [{2}] FROM [{3}]{4} ORDER BY [{1}]", CLS_ContactUserInfo.FieldName.UserName, CLS_ContactUserInfo.FieldName.Name, CLS_ContactUserInfo.FieldName.Empresa, TableName(), Where), Parameters)
        End Function

        Private Function Fields(ByVal Contact As CLS_ContactUserInfo) As List(Of CLS_FieldValues)
            Dim T = ModEnums.FieldType.Texto, Num = ModEnums.FieldType.Numero
            With Contact
                Return New List(Of CLS_FieldValues) From {
                    New CLS_FieldValues(CLS_ContactUserInfo.FieldName.Id, .Id, Num),
                    New CLS_FieldValues(CLS_ContactUserInfo.FieldName.ClientId, .ClientId, Num),
                    New CLS_FieldValues(CLS_ContactUserInfo.FieldName.IsActive, If(.IsActive, 1, 0), Num),
                    New CLS_FieldValues(CLS_ContactUserInfo.FieldName.IsWhoDecides, If(.IsWhoDecides, 1, 0), Num),
                    New CLS_FieldValues(CLS_ContactUserInfo.FieldName.City, .City, T),
                    New CLS_FieldValues(CLS_ContactUserInfo.FieldName.District, .District, T),
                    New CLS_FieldValues(CLS_ContactUserInfo.FieldName.Email, .Email, T),
                    New CLS_FieldValues(CLS_ContactUserInfo.FieldName.Extension, .Extension, Num),
                    New CLS_FieldValues(CLS_ContactUserInfo.FieldName.Fax, .Fax, T),
                    New CLS_FieldValues(CLS_ContactUserInfo.FieldName.FaxExtension, .FaxExtension, T),
                    New CLS_FieldValues(CLS_ContactUserInfo.FieldName.Name, .Name, T),
                    New CLS_FieldValues(CLS_ContactUserInfo.FieldName.Password, .Password, T),
                    New CLS_FieldValues(CLS_ContactUserInfo.FieldName.Position, .Position, T),
                    New CLS_FieldValues(CLS_ContactUserInfo.FieldName.PostCode, .PostCode, T),
                    New CLS_FieldValues(CLS_ContactUserInfo.FieldName.StateId, .StateId, Num),
                    New CLS_FieldValues(CLS_ContactUserInfo.FieldName.Street, .Street, T),
                    New CLS_FieldValues(CLS_ContactUserInfo.FieldName.Telephone, .Telephone, T),
                    New CLS_FieldValues(CLS_ContactUserInfo.FieldName.Telephone2, .Telephone2, T),
                    New CLS_FieldValues(CLS_ContactUserInfo.FieldName.UserName, .UserName, T),
                    New CLS_FieldValues(CLS_ContactUserInfo.FieldName.DirectoryCode, .DirectoryCode, T),
                    New CLS_FieldValues(CLS_ContactUserInfo.FieldName.Empresa, .Empresa, T),
                    New CLS_FieldValues(CLS_ContactUserInfo.FieldName.Notas, .Notas, T),
                    New CLS_FieldValues(CLS_ContactUserInfo.FieldName.AdminUser, .AdminUser, Num),
                    New CLS_FieldValues(CLS_ContactUserInfo.FieldName.ClaveCliente, .ClaveCliente, T),
                    New CLS_FieldValues(CLS_ContactUserInfo.FieldName.EnvioAutomatico, If(.EnvioAutomatico, 1, 0), Num)}
            End With
        End Function

        Public Function Insert(ByVal Contact As CLS_ContactUserInfo) As Integer
            If Contact Is Nothing Then Throw New Exception("Se necesita un objeto de tipo contacto para guardarlo.")
            Dim f = Fields(Contact)
            f.RemoveAt(0)
            Return Functions.InsertinBook(BookName, f, Nothing, ConnectionString)
        End Function

        Public Function Update(ByVal Contact As CLS_ContactUserInfo) As Integer
            If Contact Is Nothing Then Throw New Exception("Se necesita un objeto de tipo contacto para guardarlo.")
            Return Functions.UpdateinBook(BookName, Fields(Contact), Nothing, Contact.Id, ConnectionString)
        End Function
    End Class
End Namespace
