
Namespace eBOOK.DataLayer.DefaultBooks
    ''' <summary>
    ''' Data access of the suppliers book (eSupplier), called by CLS_SupplierBAL; columns
    ''' are CLS_SupplierInfo.FieldName. With Transaction set, FindBy reads inside that transaction.
    ''' </summary>
    Public Class CLS_SupplierDAO
        Public Const BookName As String = "eSupplier"
        Private ReadOnly _Book As New InternalBooks.CLS_BookTableAccess(BookName, CLS_SupplierInfo.FieldName.Id)

        Public Property ConnectionString As String
            Get
                Return _Book.ConnectionString
            End Get
            Set(ByVal value As String)
                _Book.ConnectionString = value
            End Set
        End Property

        Public Property Transaction As LORVAVEX.EVRERA.DataAccess.CLS_SqlCommandWithTransaction

        Private Shared Function GetEntityObject(ByVal Row As DataRow) As CLS_SupplierInfo
            If Row Is Nothing Then Return Nothing
            Dim T = Function(c As String) InternalBooks.CLS_BookTableAccess.Text(Row, c)
            Dim N = Function(c As String) CInt(InternalBooks.CLS_BookTableAccess.Number(Row, c))
            Return New CLS_SupplierInfo With {
                .Id = N(CLS_SupplierInfo.FieldName.Id), .Clave = T(CLS_SupplierInfo.FieldName.Clave), .RFC = T(CLS_SupplierInfo.FieldName.RFC),
                .NombreComercial = T(CLS_SupplierInfo.FieldName.NombreComercial), .RazonSocial = T(CLS_SupplierInfo.FieldName.RazonSocial),
                .Calle = T(CLS_SupplierInfo.FieldName.Calle), .NoExterior = T(CLS_SupplierInfo.FieldName.NoExterior), .NoInterior = T(CLS_SupplierInfo.FieldName.NoInterior),
                .Referencia = T(CLS_SupplierInfo.FieldName.Referencia), .Colonia = T(CLS_SupplierInfo.FieldName.Colonia), .Localidad = T(CLS_SupplierInfo.FieldName.Localidad),
                .Municipio = T(CLS_SupplierInfo.FieldName.Municipio), .Estado = T(CLS_SupplierInfo.FieldName.Estado), .Pais = T(CLS_SupplierInfo.FieldName.Pais),
                .Telefono = T(CLS_SupplierInfo.FieldName.Telefono), .Telefono2 = T(CLS_SupplierInfo.FieldName.Telefono2), .Fax = T(CLS_SupplierInfo.FieldName.Fax),
                .Web = T(CLS_SupplierInfo.FieldName.Web), .IdEstado = N(CLS_SupplierInfo.FieldName.IdEstado), .CodigoPostal = T(CLS_SupplierInfo.FieldName.CodigoPostal),
                .ParentId = N(CLS_SupplierInfo.FieldName.ParentId), .IsActive = N(CLS_SupplierInfo.FieldName.IsActive) <> 0,
                .RFCType = CType(N(CLS_SupplierInfo.FieldName.RFCType), CLS_SupplierInfo.eRFCType), .CoreBusinessId = N(CLS_SupplierInfo.FieldName.CoreBusinessId),
                .ExecutiveId = N(CLS_SupplierInfo.FieldName.ExecutiveId), .MarketSegmentId = N(CLS_SupplierInfo.FieldName.MarketSegmentId),
                .Email = T(CLS_SupplierInfo.FieldName.Email), .CveCtaContable = T(CLS_SupplierInfo.FieldName.CveCtaContable),
                .CveCtaContableExtra = T(CLS_SupplierInfo.FieldName.CveCtaContableExtra), .CveDeptoContableExtra = T(CLS_SupplierInfo.FieldName.CveDeptoContableExtra),
                .Observaciones = T(CLS_SupplierInfo.FieldName.Observaciones), .ValInterna = T(CLS_SupplierInfo.FieldName.ValInterna)}
        End Function

        Public Function GetEntityObject(ByVal Id As Integer) As CLS_SupplierInfo
            Return GetEntityObject(_Book.FirstRow(CLS_SupplierInfo.FieldName.Id, Id))
        End Function

        Public Function GetEntityObjectByRfc(ByVal Rfc As String) As CLS_SupplierInfo
            Return GetEntityObject(_Book.FirstRow(CLS_SupplierInfo.FieldName.RFC, If(Rfc, String.Empty)))
        End Function

        Public Function GetEntityObjects() As List(Of CLS_SupplierInfo)
            Return _Book.Rows().Rows.Cast(Of DataRow)().Select(Function(r) GetEntityObject(r)).ToList()
        End Function

        Public Function UpdateObservacion(ByVal Id As Integer, ByVal Observaciones As String) As Integer
            Return _Book.SetColumn(CLS_SupplierInfo.FieldName.Observaciones, Observaciones, Id)
        End Function

        Private Shared Function Fields(ByVal Info As CLS_SupplierInfo) As List(Of CLS_FieldValues)
            Dim Texts As New Dictionary(Of String, String) From {
                {CLS_SupplierInfo.FieldName.Clave, Info.Clave}, {CLS_SupplierInfo.FieldName.RFC, Info.RFC}, {CLS_SupplierInfo.FieldName.NombreComercial, Info.NombreComercial},
                {CLS_SupplierInfo.FieldName.RazonSocial, Info.RazonSocial}, {CLS_SupplierInfo.FieldName.Calle, Info.Calle}, {CLS_SupplierInfo.FieldName.NoExterior, Info.NoExterior},
                {CLS_SupplierInfo.FieldName.NoInterior, Info.NoInterior}, {CLS_SupplierInfo.FieldName.Referencia, Info.Referencia}, {CLS_SupplierInfo.FieldName.Colonia, Info.Colonia},
                {CLS_SupplierInfo.FieldName.Localidad, Info.Localidad}, {CLS_SupplierInfo.FieldName.Municipio, Info.Municipio}, {CLS_SupplierInfo.FieldName.Estado, Info.Estado},
                {CLS_SupplierInfo.FieldName.Pais, Info.Pais}, {CLS_SupplierInfo.FieldName.Telefono, Info.Telefono}, {CLS_SupplierInfo.FieldName.Telefono2, Info.Telefono2},
                {CLS_SupplierInfo.FieldName.Fax, Info.Fax}, {CLS_SupplierInfo.FieldName.Web, Info.Web}, {CLS_SupplierInfo.FieldName.CodigoPostal, Info.CodigoPostal},
                {CLS_SupplierInfo.FieldName.Email, Info.Email}, {CLS_SupplierInfo.FieldName.CveCtaContable, Info.CveCtaContable},
                {CLS_SupplierInfo.FieldName.CveCtaContableExtra, Info.CveCtaContableExtra}, {CLS_SupplierInfo.FieldName.CveDeptoContableExtra, Info.CveDeptoContableExtra},
                {CLS_SupplierInfo.FieldName.Observaciones, Info.Observaciones}, {CLS_SupplierInfo.FieldName.ValInterna, Info.ValInterna}}
            Dim Numbers As New Dictionary(Of String, Integer) From {
                {CLS_SupplierInfo.FieldName.IdEstado, Info.IdEstado}, {CLS_SupplierInfo.FieldName.ParentId, Info.ParentId}, {CLS_SupplierInfo.FieldName.IsActive, If(Info.IsActive, 1, 0)},
                {CLS_SupplierInfo.FieldName.RFCType, CInt(Info.RFCType)}, {CLS_SupplierInfo.FieldName.CoreBusinessId, Info.CoreBusinessId},
                {CLS_SupplierInfo.FieldName.ExecutiveId, Info.ExecutiveId}, {CLS_SupplierInfo.FieldName.MarketSegmentId, Info.MarketSegmentId}}
            Dim Values = Texts.Select(Function(p) New CLS_FieldValues(p.Key, p.Value, FieldType.Texto)).ToList()
            Values.AddRange(Numbers.Select(Function(p) New CLS_FieldValues(p.Key, p.Value, FieldType.Numero)))
            Return Values
        End Function

        Public Function Insert(ByVal Info As CLS_SupplierInfo) As Integer
            Return _Book.Insert(Fields(Info))
        End Function

        Public Function Update(ByVal Info As CLS_SupplierInfo) As Integer
            Return _Book.Update(Fields(Info), Info.Id)
        End Function

        ''' <summary>
        ''' The suppliers whose id, key, RFC, names and e-mail equal the probe's where they are set.
        ''' </summary>
        Public Function FindBy(ByVal Probe As CLS_SupplierInfo) As List(Of CLS_SupplierInfo)
            Dim Filter As New List(Of Object)
            If Probe IsNot Nothing Then
                If Probe.Id > 0 Then Filter.AddRange({CLS_SupplierInfo.FieldName.Id, Probe.Id})
                For Each p In {({CLS_SupplierInfo.FieldName.Clave, Probe.Clave}), ({CLS_SupplierInfo.FieldName.RFC, Probe.RFC}),
                               ({CLS_SupplierInfo.FieldName.NombreComercial, Probe.NombreComercial}), ({CLS_SupplierInfo.FieldName.RazonSocial, Probe.RazonSocial}),
                               ({CLS_SupplierInfo.FieldName.Email, Probe.Email})}
                    If Not String.IsNullOrEmpty(p(1)) Then Filter.AddRange({p(0), p(1)})
                Next
            End If
            Dim Table As DataTable
            If Transaction Is Nothing Then
                Table = _Book.Rows(Filter.ToArray())
            Else
                Dim Header As String = New CLS_MAESTRA().GetHeaderTableName(BookName, Transaction)
                Using cmd As New SqlClient.SqlCommand(String.Empty, Transaction.Connection, Transaction.Transaction)
                    Dim Where As New List(Of String)
                    For i As Integer = 0 To Filter.Count - 2 Step 2
                        Where.Add(String.Format("[{0}] = @p{1}", Filter(i), i))
                        cmd.Parameters.AddWithValue("@p" & i, Filter(i + 1))
                    Next
                    cmd.CommandText = String.Format("SELECT * FROM {0}{1}", Header, If(Where.Count > 0, " WHERE " & String.Join(" AND ", Where), String.Empty))
                    Table = New DataTable
                    Using da As New SqlClient.SqlDataAdapter(cmd)
                        da.Fill(Table)
                    End Using
                End Using
            End If
            Return Table.Rows.Cast(Of DataRow)().Select(Function(r) GetEntityObject(r)).ToList()
        End Function
    End Class
End Namespace
