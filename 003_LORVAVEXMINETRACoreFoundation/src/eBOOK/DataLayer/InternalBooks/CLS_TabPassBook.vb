
Namespace eBook.DataLayer.InternalBooks
    ''' <summary>
    ''' Data access of the passwords book (LBPasswords), called by CLS_PasswordsTable:
    ''' find a user by the filled fields of a probe, add a user, and the user look-up list.
    ''' </summary>
    Public Class CLS_TabPassBook
        Public Const BookName As String = "LBPasswords"
        Private ReadOnly _Book As New CLS_BookTableAccess(BookName, "CVE_ENC")

        Public Property ConnectionString As String
            Get
                Return _Book.ConnectionString
            End Get
            Set(ByVal value As String)
                _Book.ConnectionString = value
            End Set
        End Property

        Private Shared Function Columns(ByVal Info As CLS_TabPassInfo) As List(Of KeyValuePair(Of String, String))
            Return New List(Of KeyValuePair(Of String, String)) From {
                New KeyValuePair(Of String, String)(CLS_TabPassInfo.FieldName.TabPass_Id, Info.TabPass_Id),
                New KeyValuePair(Of String, String)(CLS_TabPassInfo.FieldName.InicPw, Info.InicPw),
                New KeyValuePair(Of String, String)(CLS_TabPassInfo.FieldName.NombreUsuario, Info.NombrePw),
                New KeyValuePair(Of String, String)(CLS_TabPassInfo.FieldName.Nivel, Info.Nivel),
                New KeyValuePair(Of String, String)(CLS_TabPassInfo.FieldName.IdJefe, Info.IdJefe),
                New KeyValuePair(Of String, String)(CLS_TabPassInfo.FieldName.Login, Info.Login),
                New KeyValuePair(Of String, String)(CLS_TabPassInfo.FieldName.NombrePw, Info.NombrePw),
                New KeyValuePair(Of String, String)(CLS_TabPassInfo.FieldName.Email, Info.Email),
                New KeyValuePair(Of String, String)(CLS_TabPassInfo.FieldName.Usar_Email, Info.Usar_Email)}
        End Function

        ''' <summary>The users whose columns equal every field that the probe fills.</summary>
        Public Function FindBy(ByVal Probe As CLS_TabPassInfo) As List(Of CLS_TabPassInfo)
            Dim Filter As New List(Of Object)
            For Each c As KeyValuePair(Of String, String) In Columns(Probe)
                If Not String.IsNullOrEmpty(c.Value) Then Filter.Add(c.Key) : Filter.Add(c.Value)
            Next
            Dim Found As New List(Of CLS_TabPassInfo)
            For Each Row As DataRow In _Book.Rows(Filter.ToArray()).Rows
                Found.Add(New CLS_TabPassInfo With {
                    .TabPass_Id = CLS_BookTableAccess.Text(Row, CLS_TabPassInfo.FieldName.TabPass_Id),
                    .InicPw = CLS_BookTableAccess.Text(Row, CLS_TabPassInfo.FieldName.InicPw),
                    .NombrePw = CLS_BookTableAccess.Text(Row, CLS_TabPassInfo.FieldName.NombrePw),
                    .Nivel = CLS_BookTableAccess.Text(Row, CLS_TabPassInfo.FieldName.Nivel),
                    .IdJefe = CLS_BookTableAccess.Text(Row, CLS_TabPassInfo.FieldName.IdJefe),
                    .Login = CLS_BookTableAccess.Text(Row, CLS_TabPassInfo.FieldName.Login),
                    .Email = CLS_BookTableAccess.Text(Row, CLS_TabPassInfo.FieldName.Email),
                    .Usar_Email = CLS_BookTableAccess.Text(Row, CLS_TabPassInfo.FieldName.Usar_Email)})
            Next
            Return Found
        End Function

        Public Function Insert(ByVal Info As CLS_TabPassInfo) As Integer
            Dim Values As New List(Of CLS_FieldValues)
            For Each c As KeyValuePair(Of String, String) In Columns(Info)
                Values.Add(New CLS_FieldValues(c.Key, c.Value, FieldType.Texto))
            Next
            Return _Book.Insert(Values)
        End Function

        ''' <summary>User id and name of every user in the book.</summary>
        Public Function GetSimpleHelpTable() As DataTable
            Return SqlHelper.ExecuteDatatable(String.Format("SELECT {0}, {1} FROM {2} ORDER BY {1}", CLS_TabPassInfo.FieldName.TabPass_Id, CLS_TabPassInfo.FieldName.NombreUsuario, _Book.HeaderTableName), ConnectionString)
        End Function
    End Class
End Namespace
