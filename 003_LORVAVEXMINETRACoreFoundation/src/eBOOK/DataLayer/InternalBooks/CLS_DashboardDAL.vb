
Namespace eBook.DataLayer.InternalBooks
    ''' <summary>
    ''' Data access of the internal book Dashboard (the dashboards' XML definitions), called by
    ''' CLS_DashboardBAL; columns are CLS_DashboardInfo.FieldName, the key the header table's
    ''' CVE_ENC (as UpdateinBook finds a row).
    ''' </summary>
    Public Class CLS_DashboardDAL
        Public Const BookName As String = "Dashboard"
        Private ReadOnly _Book As New CLS_BookTableAccess(BookName, HeaderTable.ID.Name)

        Public Sub New()
        End Sub

        Public Sub New(ByVal ConnectionString As String)
            Me.ConnectionString = ConnectionString
        End Sub

        Public Property ConnectionString As String
            Get
                Return _Book.ConnectionString
            End Get
            Set(ByVal value As String)
                _Book.ConnectionString = value
            End Set
        End Property

        Public Function GetEntityObject(ByVal Row As DataRow) As CLS_DashboardInfo
            If Row Is Nothing Then Return Nothing
            Return New CLS_DashboardInfo With {
                .Id = CInt(CLS_BookTableAccess.Number(Row, HeaderTable.ID.Name)),
                .Name = CLS_BookTableAccess.Text(Row, CLS_DashboardInfo.FieldName.Name),
                .Description = CLS_BookTableAccess.Text(Row, CLS_DashboardInfo.FieldName.Description),
                .XMLContent = CLS_BookTableAccess.Text(Row, CLS_DashboardInfo.FieldName.XMLContent),
                .XMLName = CLS_BookTableAccess.Text(Row, CLS_DashboardInfo.FieldName.XMLName),
                .UpdateByPrilaza = CLS_BookTableAccess.Number(Row, CLS_DashboardInfo.FieldName.UpdateByPrilaza) <> 0,
                .DashboardType = CType(CInt(CLS_BookTableAccess.Number(Row, CLS_DashboardInfo.FieldName.DashboardType)), CLS_DashboardInfo.eDashboardType),
                .ReloadInterval = CInt(CLS_BookTableAccess.Number(Row, CLS_DashboardInfo.FieldName.ReloadInterval))}
        End Function

        Public Function GetEntityObject(ByVal Id As Integer) As CLS_DashboardInfo
            Return GetEntityObject(_Book.FirstRow(HeaderTable.ID.Name, Id))
        End Function

        ''' <summary>The id of the dashboard with this name; 0 when there is none.</summary>
        Public Function GetId(ByVal DashboardName As String) As Integer
            Dim Info As CLS_DashboardInfo = GetEntityObject(_Book.FirstRow(CLS_DashboardInfo.FieldName.Name, If(DashboardName, String.Empty)))
            Return If(Info Is Nothing, 0, Info.Id)
        End Function

        ''' <summary>Dashboards matching the Id and texts set on the pattern (all when none is set).</summary>
        Public Function FindBy(ByVal Pattern As CLS_DashboardInfo) As List(Of CLS_DashboardInfo)
            Dim Filter As New List(Of Object)
            If Pattern IsNot Nothing Then
                If Pattern.Id > 0 Then Filter.AddRange({HeaderTable.ID.Name, Pattern.Id})
                If Not String.IsNullOrEmpty(Pattern.Name) Then Filter.AddRange({CLS_DashboardInfo.FieldName.Name, Pattern.Name})
                If Not String.IsNullOrEmpty(Pattern.XMLName) Then Filter.AddRange({CLS_DashboardInfo.FieldName.XMLName, Pattern.XMLName})
            End If
            Dim Result As New List(Of CLS_DashboardInfo)
            For Each Row As DataRow In _Book.Rows(Filter.ToArray()).Rows
                Result.Add(GetEntityObject(Row))
            Next
            Return Result
        End Function

        ''' <summary>Id, name and description of every dashboard, for a help list.</summary>
        Public Function GetSimpleHelpTable() As DataTable
            Return New DataView(_Book.Rows()).ToTable(False, HeaderTable.ID.Name, CLS_DashboardInfo.FieldName.Name, CLS_DashboardInfo.FieldName.Description)
        End Function

        Private Shared Function Fields(ByVal Info As CLS_DashboardInfo) As List(Of CLS_FieldValues)
            With Info
                Return New List(Of CLS_FieldValues) From {
                    New CLS_FieldValues(CLS_DashboardInfo.FieldName.Name, .Name, FieldType.Clave),
                    New CLS_FieldValues(CLS_DashboardInfo.FieldName.Description, .Description, FieldType.Texto),
                    New CLS_FieldValues(CLS_DashboardInfo.FieldName.XMLContent, .XMLContent, FieldType.Texto),
                    New CLS_FieldValues(CLS_DashboardInfo.FieldName.XMLName, .XMLName, FieldType.Texto),
                    New CLS_FieldValues(CLS_DashboardInfo.FieldName.UpdateByPrilaza, .UpdateByPrilaza, FieldType.SiNo),
                    New CLS_FieldValues(CLS_DashboardInfo.FieldName.DashboardType, CInt(.DashboardType), FieldType.Numero),
                    New CLS_FieldValues(CLS_DashboardInfo.FieldName.ReloadInterval, .ReloadInterval, FieldType.Numero)}
            End With
        End Function

        Public Function Insert(ByVal Info As CLS_DashboardInfo) As Integer
            If Info Is Nothing Then Return 0
            Return _Book.Insert(Fields(Info))
        End Function

        Public Function Update(ByVal Info As CLS_DashboardInfo) As Integer
            If Info Is Nothing Then Return 0
            Return _Book.Update(Fields(Info), Info.Id)
        End Function

        Public Function Delete(ByVal Id As Integer) As Boolean
            Return _Book.Delete(Id) > 0
        End Function
    End Class
End Namespace
