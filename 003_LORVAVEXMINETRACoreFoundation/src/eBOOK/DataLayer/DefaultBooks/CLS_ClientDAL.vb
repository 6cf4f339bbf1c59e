' Reads and writes client records kept in the book named by BookName. Each query method first
' resolves the book's physical table through CLS_MAESTRA.GetHeaderTableName, then builds SQL text
' from that name and the fragments held in ModFunciones, and runs it with SqlHelper or a sibling
' helper. Every method that returns client objects sends each DataRow through GetClient(DataRow),
' the one mapper they all share. Insert and Update go the other way, turning a CLS_ClientInfo into
' a column/value/type list for Functions.InsertinBook and Functions.UpdateinBook, so the mapper,
' those two lists and the FindBy filters must agree on column names. The only instance state is
' ConnectionString, which must hold a usable value before any instance call. Most methods log a
' failure to the console and rethrow a new Exception whose message is prefixed with the method
' name, which drops the original exception type and stack trace.
Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.DefaultBooks
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBOOK.DataLayer.DefaultBooks

    ''' <summary>
    ''' An instance holds nothing but ConnectionString, and each call builds its own CLS_MAESTRA and
    ''' SQL, so one instance can serve many sequential calls. Changing ConnectionString between
    ''' calls redirects later calls to another database.
    ''' </summary>
    Public Class CLS_ClientDAL

        ''' <summary>
        ''' This key is passed to CLS_MAESTRA.GetHeaderTableName, Functions.GetHeaderTableName,
        ''' InsertinBook and UpdateinBook, and to the error texts. Changing it points every method
        ''' at a different book, which would need the same M43_ column layout for the mapper to
        ''' work.
        ''' </summary>
        Public Const BookName As String = "eClient"

        ''' <summary>
        ''' Every instance method reads this value except FindBy with a transaction, which resolves
        ''' and queries through the transaction object. Some report methods also resolve table names
        ''' through Functions.GetHeaderTableName, which is not handed this value.
        ''' </summary>
        Public Property ConnectionString As String

        Public Sub New()
            ' The value is copied only when the global configuration exists and its
            ' SystemConnectionString is non-empty. Otherwise ConnectionString stays Nothing, and
            ' the caller must assign it before the first query, or every helper call receives
            ' Nothing as its connection.
            If LORVAVEX.EVRERA.GLOBAL.CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString) Then
                Me.ConnectionString = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
            End If
        End Sub

#Region "CRUD"

        ''' <summary>
        ''' The Id is a Long and is formatted straight into the statement, so Id = 42 yields "SELECT
        ''' * FROM &lt;table&gt; WHERE M43_ID = 42". Only the first returned row is mapped. A
        ''' missing row throws, while an unresolvable table name shows a dialog and returns Nothing
        ''' instead of throwing.
        ''' </summary>
        Public Function GetClient(ByVal Id As Long) As CLS_ClientInfo

            Dim tableName As String
            Dim tableResult As DataTable
            Dim Client As CLS_ClientInfo = Nothing

            Try

                ' MAESTRA is given this instance's ConnectionString so that the table-name lookup
                ' reads the same database the query will run against.
                Dim MAESTRA As New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
                tableName = MAESTRA.GetHeaderTableName(BookName)

                ' An empty table name means the book is not registered for this connection.
                ' Querying with it would produce invalid SQL, so the query is skipped.
                If Not String.IsNullOrEmpty(tableName) Then

                    tableResult = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE M43_ID = {1}",
                                                                           tableName, Id), Me.ConnectionString)

                    ' Duplicate M43_ID values, if they existed, would be ignored past the first
                    ' row. Zero rows raise the not-found exception, so callers get an exception
                    ' rather than Nothing for an unknown Id.
                    If tableResult IsNot Nothing AndAlso tableResult.Rows.Count > 0 Then
                        Client = Me.GetClient(tableResult.Rows(0))
                    Else
                        ' This throw is caught by the Catch below and rewrapped. The caller
                        ' therefore sees the message with the "CLS_ClientDAL.GetClient> " prefix
                        ' in front of the not-found text.
                        Throw New Exception("No encontrie el cliente especificado.")
                    End If

                Else
                    ' This branch neither throws nor assigns Client, so the method falls through
                    ' to return Nothing. The dialog requires an interactive session to be seen.
                    MessageBox.Show(String.Format("No se pudo obtener la informacion en la tabla {0}", BookName))
                End If

            Catch ex As Exception
                ' When the failure came from GetClient(DataRow), its message already carries the
                ' same prefix, so it appears twice, as in "CLS_ClientDAL.GetClient>
                ' CLS_ClientDAL.GetClient> ...".
                Dim msg As String = String.Format("CLS_ClientDAL.GetClient> {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

            Return Client

        End Function

        ''' <summary>
        ''' Returns every row of the client table, with no filter on M43_ENABLED or on availability,
        ''' so disabled clients are included. The result is never Nothing: it is empty when the
        ''' table name is unresolved, when there are no rows, or when the query fails.
        ''' </summary>
        Public Function GetClients() As List(Of CLS_ClientInfo)

            Dim tableName As String
            Dim tableResult As DataTable
            Dim Clients As List(Of CLS_ClientInfo) = New List(Of CLS_ClientInfo)

            Try

                Dim MAESTRA As New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
                tableName = MAESTRA.GetHeaderTableName(BookName)

                If Not String.IsNullOrEmpty(tableName) Then

                    tableResult = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0}",
                                                                           tableName), Me.ConnectionString)

                    ' Rows are mapped in the order the unordered SELECT returns them, so callers
                    ' that need a sort must apply it themselves.
                    If tableResult IsNot Nothing AndAlso tableResult.Rows.Count > 0 Then

                        For Each row As DataRow In tableResult.Rows
                            Clients.Add(Me.GetClient(row))
                        Next

                    End If

                Else
                    MessageBox.Show(String.Format("No se pudo obtener la informacion en la tabla {0}", BookName))
                End If

            Catch ex As Exception
                ' The exception is only logged and not rethrown. If mapping fails halfway, the
                ' caller receives the clients mapped before the failing row and has no sign that
                ' the list is incomplete.
                Console.WriteLine(String.Format("CLS_ClientDAL.GetClients> {0}", ex.Message))
            End Try

            Return Clients

        End Function

        ''' <summary>
        ''' Looks up by M43_RFC using a quoted, escaped literal. A Nothing RFC is turned into an
        ''' empty string first, so RFC = "ABC" gives "WHERE M43_RFC = 'ABC'". When several clients
        ''' share an RFC, only the first row returned is mapped. No row raises a wrapped not-found
        ''' exception.
        ''' </summary>
        Public Function GetClient(ByVal RFC As String) As CLS_ClientInfo

            Dim tableName As String
            Dim tableResult As DataTable
            Dim Client As CLS_ClientInfo = Nothing

            Try

                Dim MAESTRA As New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
                tableName = MAESTRA.GetHeaderTableName(BookName)

                If Not String.IsNullOrEmpty(tableName) Then

                    ' The column name is passed as a format argument instead of written into the
                    ' template. The value goes through ModFunciones.sqlEscape before it is placed
                    ' between single quotes.
                    tableResult = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE {1} = '{2}'",
                                                                           tableName, "M43_RFC", ModFunciones.sqlEscape(If(RFC, String.Empty))), Me.ConnectionString)

                    If tableResult IsNot Nothing AndAlso tableResult.Rows.Count > 0 Then
                        Client = Me.GetClient(tableResult.Rows(0))
                    Else
                        Throw New Exception("No encontrie el cliente especificado.")
                    End If

                Else
                    ' As in the Id overload, an unresolved table shows a dialog and returns
                    ' Nothing instead of throwing.
                    MessageBox.Show(String.Format("No se pudo obtener la informacion en la tabla {0}", BookName))
                End If

            Catch ex As Exception
                Dim msg As String = String.Format("CLS_ClientDAL.GetClient> {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

            Return Client

        End Function

        ''' <summary>
        ''' Maps one row into a new CLS_ClientInfo. The row must contain every column named below,
        ''' because Row.Item throws ArgumentException for a missing column. Only a full-width row,
        ''' such as one from "SELECT *", can be passed here. Any failure, including a null Row,
        ''' comes back as an Exception with the "CLS_ClientDAL.GetClient&gt; " prefix.
        ''' </summary>
        Public Function GetClient(ByVal Row As DataRow) As CLS_ClientInfo

            Dim Client As CLS_ClientInfo = Nothing

            Try
                If Row IsNot Nothing Then

                    Client = New CLS_ClientInfo()

                    ' Text columns read through ToString().Trim() need no DBNull check, because
                    ' DBNull.Value.ToString() is an empty string, so a NULL street becomes "".
                    ' Other columns are guarded with IsDBNull and otherwise keep the defaults of a
                    ' freshly constructed CLS_ClientInfo. Each assignment converts the boxed
                    ' column value to the property's type, and a value that cannot convert throws.
                    With Client

                        .Calle = Row.Item("M43_calle").ToString().Trim()
                        .Clave = Row.Item("M43_clave").ToString().Trim()
                        ' A NULL postal code leaves CodigoPostal at its default instead of
                        ' overwriting it, unlike the text columns above that become "".
                        If Not IsDBNull(Row.Item("M43_CP")) Then .CodigoPostal = Row.Item("M43_CP")
                        .Colonia = Row.Item("M43_colonia").ToString().Trim()
                        If Not IsDBNull(Row.Item("COM_ID")) Then .CoreBusinessId = Row.Item("COM_ID")
                        .Email = Row.Item("M43_emailr").ToString().Trim()
                        .Estado = Row.Item("M43_estd").ToString().Trim()
                        If Not IsDBNull(Row.Item("PST_ID")) Then .ExecutiveId = Row.Item("PST_ID")
                        If Not IsDBNull(Row.Item("TAS_ID")) Then .EmpresaPadre = Row.Item("TAS_ID")
                        If Not IsDBNull(Row.Item("M43_ID")) Then .Id = Row.Item("M43_ID")
                        If Not IsDBNull(Row.Item("MEG_ID")) Then .IdEstado = Row.Item("MEG_ID")
                        ' IsActive is set only for a non-NULL M43_ENABLED equal to 1. Values 0, 2
                        ' or NULL leave it at the CLS_ClientInfo default, so nothing here forces
                        ' it to False.
                        If Not IsDBNull(Row.Item("M43_ENABLED")) AndAlso Row.Item("M43_ENABLED") = 1 Then .IsActive = True
                        .Localidad = Row.Item("M43_localidad").ToString().Trim()
                        If Not IsDBNull(Row.Item("TSE_ID")) Then .MarketSegmentId = Row.Item("TSE_ID")
                        .Municipio = Row.Item("M43_mnpio").ToString().Trim()
                        .NoExterior = Row.Item("M43_nroex").ToString().Trim()
                        .NoInterior = Row.Item("M43_nroint").ToString().Trim()
                        .NombreComercial = Row.Item("M43_nombre_comercial").ToString().Trim()
                        .Pais = Row.Item("M43_pais").ToString().Trim()
                        .RazonSocial = Row.Item("M43_razs").ToString().Trim()
                        .Referencia = Row.Item("M43_refer").ToString().Trim()
                        .RFC = Row.Item("M43_RFC").ToString().Trim()
                        If Not IsDBNull(Row.Item("M43_RFC_Type")) Then .RFCType = Row.Item("M43_RFC_Type")
                        If Not IsDBNull(Row.Item("MET_ID")) Then .StatusId = Row.Item("MET_ID")
                        .Web = Row.Item("M43_www").ToString().Trim()
                        ' M43_obs is checked for NULL before ToString, so a NULL observation keeps
                        ' the CLS_ClientInfo default rather than becoming "".
                        If Not IsDBNull(Row.Item("M43_obs")) Then .Observaciones = Row.Item("M43_obs").ToString().Trim()
                        ' Credit days are copied only when the column is non-NULL and its text is
                        ' not blank. A value of "  " is skipped, while "30" converts to 30. A
                        ' blank string assigned directly to a numeric property would fail
                        ' conversion.
                        If Not IsDBNull(Row.Item("M43_CreditDays")) AndAlso Not String.IsNullOrEmpty(Row.Item("M43_CreditDays").ToString().Trim()) Then .DiasCredito = Row.Item("M43_CreditDays")
                        If Not IsDBNull(Row.Item("M43_PhoneNumber")) Then .Telefono = Row.Item("M43_PhoneNumber")
                        If Not IsDBNull(Row.Item("M43_FaxNumber")) Then .Fax = Row.Item("M43_FaxNumber")
                        If Not IsDBNull(Row.Item("PAI_ID")) Then .IdPais = Row.Item("PAI_ID")
                        If Not IsDBNull(Row.Item("M43_PhoneNumber2")) Then .Telefono2 = Row.Item("M43_PhoneNumber2")
                        If Not IsDBNull(Row.Item("M43_InternalUserControl")) Then .ControlInterno = Row.Item("M43_InternalUserControl")
                        If Not IsDBNull(Row.Item("M43_DeptoDesc")) Then .DescDepartamento = Row.Item("M43_DeptoDesc")
                        If Not IsDBNull(Row.Item("M43_depto")) Then .Departamento = Row.Item("M43_depto")
                        If Not IsDBNull(Row.Item("M43_CTA_CNTBL_DESC")) Then .DescCtaContable = Row.Item("M43_CTA_CNTBL_DESC")
                        If Not IsDBNull(Row.Item("M43_CLAVECLIENTE")) Then .ClaveCliente = Row.Item("M43_CLAVECLIENTE")
                        If Not IsDBNull(Row.Item("M43_CLAVEPROVEEDOR")) Then .ClaveProveedor = Row.Item("M43_CLAVEPROVEEDOR")
                        If Not IsDBNull(Row.Item("CUE_GruptoCtaContbl")) Then .CveCtaContable = Row.Item("CUE_GruptoCtaContbl")
                        If Not IsDBNull(Row.Item("M43_cxp_fpago")) Then .cxpFormaPago = Row.Item("M43_cxp_fpago")
                        If Not IsDBNull(Row.Item("M43_cta_dest_sat")) Then .CtaDestSAT = Row.Item("M43_cta_dest_sat")
                        If Not IsDBNull(Row.Item("M43_banc_dest_nal_sat")) Then .BancoDestNalSAT = Row.Item("M43_banc_dest_nal_sat")
                        If Not IsDBNull(Row.Item("M43_banco_dest_ext_sat")) Then .BancoDestExtranjeroSAT = Row.Item("M43_banco_dest_ext_sat")
                        ' Unlike most columns after it, M43_num_cta_pago is read without a DBNull
                        ' guard, so a NULL account number becomes "".
                        .NumCtaPago = Row.Item("M43_num_cta_pago").ToString().Trim()
                        If Not IsDBNull(Row.Item("M43_SNCTA_CNTBL_VAL")) Then .ValidaCtaContable = Row.Item("M43_SNCTA_CNTBL_VAL")
                        If Not IsDBNull(Row.Item("M43_grupo")) Then .Grupo = Row.Item("M43_grupo")
                        If Not IsDBNull(Row.Item("SN_FLUJO_PAGOS_CLIENTE")) Then .CveFlujoPagosClientes = Row.Item("SN_FLUJO_PAGOS_CLIENTE")
                        If Not IsDBNull(Row.Item("SN_FLUJO_PAGOS_PROV")) Then .CveFlujoPagosProv = Row.Item("SN_FLUJO_PAGOS_PROV")
                        If Not IsDBNull(Row.Item("VAL_INTERNA")) Then .ValInterna = Row.Item("VAL_INTERNA")
                        If Not IsDBNull(Row.Item("CVE_EJECUTIVO")) Then .CveEjecutivo = Row.Item("CVE_EJECUTIVO")
                        If Not IsDBNull(Row.Item("M43_RegimenFiscalReceptor")) Then .RegimenFiscalReceptor = Row.Item("M43_RegimenFiscalReceptor")
                    End With

                    ' Both branches leave the method from inside the Try, either by returning here
                    ' or by throwing.
                    Return Client

                Else
                    ' A null Row lands in the Catch below, so the message gains a second prefix:
                    ' "CLS_ClientDAL.GetClient> CLS_ClientDAL.GetClient, el parametro Row ...".
                    Throw New Exception("CLS_ClientDAL.GetClient, el parametro Row no puede ser nulo")
                End If

            Catch ex As Exception
                Dim msg As String = String.Format("CLS_ClientDAL.GetClient> {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

            Return Client

        End Function

        ''' <summary>
        ''' Inserts one client by turning each property into a CLS_FieldValues entry (column name,
        ''' value as text, field type) and handing the list to Functions.InsertinBook. The result is
        ''' whatever InsertinBook returns, stored in Id. The list has no M43_ID entry, so the key is
        ''' left to that layer. A null Client throws and is rewrapped with the
        ''' "CLS_ClientDAL.Insert&gt; " prefix.
        ''' </summary>
        Public Function Insert(ByVal Client As CLS_ClientInfo) As Integer

            Dim Values As List(Of CoreFoundation.Common.DataLayer.CLS_FieldValues)
            Dim Id As Integer

            Try
                If Client IsNot Nothing Then

                    Values = New List(Of CoreFoundation.Common.DataLayer.CLS_FieldValues)

                    With Client
                        ' The column names here must match those read by GetClient(DataRow) and
                        ' written by Update. A new column has to be added in all three places, or
                        ' a saved value will not read back, or an update will leave it untouched.
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_calle", .Calle, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_clave", .Clave, ModEnums.FieldType.Texto))
                        ' CodigoPostal is passed without CStr but typed Numero, so what it holds
                        ' must be acceptable to the book layer as a number.
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_CP", .CodigoPostal, ModEnums.FieldType.Numero))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_colonia", .Colonia, ModEnums.FieldType.Texto))
                        ' Numeric properties are converted with CStr because CLS_FieldValues
                        ' receives the value as text. For example, a CoreBusinessId of 7 is sent
                        ' as "7" with type Numero.
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("COM_ID", CStr(.CoreBusinessId), ModEnums.FieldType.Numero))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_emailr", .Email, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_estd", .Estado, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("PST_ID", CStr(.ExecutiveId), ModEnums.FieldType.Numero))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("TAS_ID", CStr(.EmpresaPadre), ModEnums.FieldType.Numero))
                        ' IIf evaluates both branches and returns Object, and CStr turns it into
                        ' "1" or "0". This is the inverse of the mapper, which sets IsActive only
                        ' when M43_ENABLED = 1.
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_ENABLED", CStr(IIf(.IsActive = True, 1, 0)), ModEnums.FieldType.Numero))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_localidad", .Localidad, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("TSE_ID", CStr(.MarketSegmentId), ModEnums.FieldType.Numero))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_mnpio", .Municipio, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_nroex", .NoExterior, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_nroint", .NoInterior, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_nombre_comercial", .NombreComercial, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_pais", .Pais, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_razs", .RazonSocial, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_refer", .Referencia, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_RFC", .RFC, ModEnums.FieldType.Texto))
                        ' RFCType goes through CInt before CStr, so a member whose underlying
                        ' value is 2 is stored as "2". The mapper assigns M43_RFC_Type back to
                        ' RFCType, so the stored integer must stay convertible.
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_RFC_Type", CStr(CInt(.RFCType)), ModEnums.FieldType.Numero))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("MET_ID", CStr(.StatusId), ModEnums.FieldType.Numero))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_www", .Web, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_obs", .Observaciones, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("MEG_ID", CStr(.IdEstado), ModEnums.FieldType.Numero))

                        ' DiasCredito is always written, so a client whose credit days were never
                        ' set is stored with the property's default. The mapper skips only NULL or
                        ' blank values, so that default reads back unchanged.
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_CreditDays", CStr(.DiasCredito), ModEnums.FieldType.Numero))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_PhoneNumber", .Telefono, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_FaxNumber", .Fax, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("PAI_ID", CStr(.IdPais), ModEnums.FieldType.Numero))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_PhoneNumber2", .Telefono2, ModEnums.FieldType.Texto))
                        ' Columns typed Clave, SiNo, Texto and Numero each go to the book layer
                        ' with that FieldType. How each type is rendered into SQL is decided in
                        ' Functions.InsertinBook, not here.
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_InternalUserControl", .ControlInterno, ModEnums.FieldType.Clave))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_DeptoDesc", .DescDepartamento, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_depto", .Departamento, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_CTA_CNTBL_DESC", .DescCtaContable, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_CLAVECLIENTE", .ClaveCliente, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_CLAVEPROVEEDOR", .ClaveProveedor, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("CUE_GruptoCtaContbl", .CveCtaContable, ModEnums.FieldType.Clave))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_cxp_fpago", .cxpFormaPago, ModEnums.FieldType.Clave))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_cta_dest_sat", .CtaDestSAT, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_banc_dest_nal_sat", .BancoDestNalSAT, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_banco_dest_ext_sat", .BancoDestExtranjeroSAT, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_num_cta_pago", .NumCtaPago, ModEnums.FieldType.Clave))
                        ' ValidaCtaContable is converted with CStr under type SiNo, while the two
                        ' SN_FLUJO columns below pass their properties directly with the same
                        ' type.
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_SNCTA_CNTBL_VAL", CStr(.ValidaCtaContable), ModEnums.FieldType.SiNo))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_grupo", .Grupo, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("SN_FLUJO_PAGOS_CLIENTE", .CveFlujoPagosClientes, ModEnums.FieldType.SiNo))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("SN_FLUJO_PAGOS_PROV", .CveFlujoPagosProv, ModEnums.FieldType.SiNo))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("VAL_INTERNA", .ValInterna, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("CVE_EJECUTIVO", .CveEjecutivo, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_RegimenFiscalReceptor", .RegimenFiscalReceptor, ModEnums.FieldType.Texto))
                    End With

                    ' Nothing is passed as the third argument of InsertinBook. The same argument
                    ' position receives Nothing in Update and UpdateObservacion.
                    Id = Functions.InsertinBook(BookName, Values, Nothing, Me.ConnectionString)

                Else
                    ' Caught by this method's Catch, so the caller sees the message prefixed with
                    ' "CLS_ClientDAL.Insert> ".
                    Throw New Exception("CLS_ClientDAL.Insert, el parametro Client no puede ser nulo")
                End If

            Catch ex As Exception
                Dim msg As String = String.Format("CLS_ClientDAL.Insert> {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

            Return Id

        End Function

        ''' <summary>
        ''' Rewrites a client row. It sends the same column list as Insert plus M43_ID, and passes
        ''' Client.Id separately to UpdateinBook to identify the row. Every listed column is
        ''' written, so any property left at its default overwrites the stored value. The safe
        ''' pattern is to load with GetClient, change the properties, then call Update.
        ''' </summary>
        Public Function Update(ByVal Client As CLS_ClientInfo) As Integer

            Dim Values As List(Of CoreFoundation.Common.DataLayer.CLS_FieldValues)
            Dim Id As Integer

            Try
                If Client IsNot Nothing Then

                    With Client
                        Values = New List(Of CoreFoundation.Common.DataLayer.CLS_FieldValues)

                        ' M43_ID sits in the value list as well as in the UpdateinBook identifier
                        ' argument. Both come from the same Client.Id, so they always agree.
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_ID", CStr(.Id), ModEnums.FieldType.Numero))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_calle", .Calle, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_clave", .Clave, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_CP", .CodigoPostal, ModEnums.FieldType.Numero))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_colonia", .Colonia, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("COM_ID", CStr(.CoreBusinessId), ModEnums.FieldType.Numero))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_emailr", .Email, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_estd", .Estado, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("PST_ID", CStr(.ExecutiveId), ModEnums.FieldType.Numero))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("TAS_ID", CStr(.EmpresaPadre), ModEnums.FieldType.Numero))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_ENABLED", CStr(IIf(.IsActive = True, 1, 0)), ModEnums.FieldType.Numero))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_localidad", .Localidad, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("TSE_ID", CStr(.MarketSegmentId), ModEnums.FieldType.Numero))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_mnpio", .Municipio, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_nroex", .NoExterior, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_nroint", .NoInterior, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_nombre_comercial", .NombreComercial, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_pais", .Pais, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_razs", .RazonSocial, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_refer", .Referencia, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_RFC", .RFC, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_RFC_Type", CStr(CInt(.RFCType)), ModEnums.FieldType.Numero))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("MET_ID", CStr(.StatusId), ModEnums.FieldType.Numero))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_www", .Web, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_obs", .Observaciones, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("MEG_ID", CStr(.IdEstado), ModEnums.FieldType.Numero))

                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_CreditDays", CStr(.DiasCredito), ModEnums.FieldType.Numero))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_PhoneNumber", .Telefono, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_FaxNumber", .Fax, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("PAI_ID", CStr(.IdPais), ModEnums.FieldType.Numero))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_PhoneNumber2", .Telefono2, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_InternalUserControl", .ControlInterno, ModEnums.FieldType.Clave))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_DeptoDesc", .DescDepartamento, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_depto", .Departamento, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_CTA_CNTBL_DESC", .DescCtaContable, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_CLAVECLIENTE", .ClaveCliente, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_CLAVEPROVEEDOR", .ClaveProveedor, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("CUE_GruptoCtaContbl", .CveCtaContable, ModEnums.FieldType.Clave))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_cxp_fpago", .cxpFormaPago, ModEnums.FieldType.Clave))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_cta_dest_sat", .CtaDestSAT, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_banc_dest_nal_sat", .BancoDestNalSAT, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_banco_dest_ext_sat", .BancoDestExtranjeroSAT, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_num_cta_pago", .NumCtaPago, ModEnums.FieldType.Clave))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_SNCTA_CNTBL_VAL", CStr(.ValidaCtaContable), ModEnums.FieldType.SiNo))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_grupo", .Grupo, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("SN_FLUJO_PAGOS_CLIENTE", .CveFlujoPagosClientes, ModEnums.FieldType.SiNo))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("SN_FLUJO_PAGOS_PROV", .CveFlujoPagosProv, ModEnums.FieldType.SiNo))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("VAL_INTERNA", .ValInterna, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("CVE_EJECUTIVO", .CveEjecutivo, ModEnums.FieldType.Texto))
                        Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_RegimenFiscalReceptor", .RegimenFiscalReceptor, ModEnums.FieldType.Texto))
                    End With

                    ' The returned integer comes from Functions.UpdateinBook and is passed through
                    ' unchanged.
                    Id = Functions.UpdateinBook(BookName, Values, Nothing, Client.Id, Me.ConnectionString)

                Else
                    Throw New Exception("CLS_ClientDAL.Insert, el parametro Client no puede ser nulo")
                End If

            Catch ex As Exception
                Dim msg As String = String.Format("CLS_ClientDAL.Update> {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

            Return Id

        End Function

#End Region

        ''' <summary>
        ''' Writes only M43_obs for the row with the given id and leaves every other column alone,
        ''' unlike Update. A failure is logged but not rethrown, so the caller receives 0, the
        ''' Integer default of result.
        ''' </summary>
        Public Function UpdateObservacion(ByVal id As Integer, observ As String) As Integer

            Dim Values As List(Of CoreFoundation.Common.DataLayer.CLS_FieldValues)
            Dim result As Integer

            Try
                Values = New List(Of CoreFoundation.Common.DataLayer.CLS_FieldValues)
                Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("M43_obs", observ, ModEnums.FieldType.Texto))

                result = Functions.UpdateinBook(BookName, Values, Nothing, id, Me.ConnectionString)
            Catch ex As Exception
                ' The log line uses the "CLS_ClientDAL.Update> " prefix, so console output from
                ' this method reads like output from Update.
                Console.WriteLine(String.Format("CLS_ClientDAL.Update> {0}", ex.Message))
            End Try

            Return result

        End Function

        ''' <summary>
        ''' Query by example. Each property of Client that differs from a freshly constructed
        ''' CLS_ClientInfo becomes one equality condition, and the conditions are joined with
        ''' comAND. As a result, a value equal to the default cannot be searched for. Returns
        ''' Nothing, not an empty list, when no row matches. An unresolved table or a null Client
        ''' throws.
        ''' </summary>
        Public Function FindBy(ByVal Client As CLS_ClientInfo) As List(Of CLS_ClientInfo)

            Dim filter As StringBuilder

            Dim tableName As String
            Dim tableResult As DataTable
            Dim Clients As List(Of CLS_ClientInfo) = Nothing

            Try
                If Client IsNot Nothing Then

                    Dim MAESTRA As New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
                    tableName = MAESTRA.GetHeaderTableName(BookName)

                    If Not String.IsNullOrEmpty(tableName) Then

                        filter = New StringBuilder

                        ' oCliente serves only as the reference of default values. Every text
                        ' property compared with Trim() must be non-Nothing on both objects, or
                        ' Trim throws a NullReferenceException that ends up wrapped with the
                        ' "FindBy" prefix.
                        Dim oCliente As New CLS_ClientInfo

                        With Client

                            ' Text comparison uses trimmed, upper-cased values, so " main st " and
                            ' "MAIN ST" count as the same. A value that equals the default apart
                            ' from case or spaces adds no condition. The condition itself uses the
                            ' original, untrimmed value after escaping.
                            If .Calle.Trim().ToUpper() <> oCliente.Calle.Trim().ToUpper() Then
                                ' comAND is added only when something is already in the builder,
                                ' so the first condition has no leading connector. With Calle and
                                ' Clave set, the text is the Calle condition, then comAND, then
                                ' the Clave condition.
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "M43_calle", ModFunciones.sqlEscape(.Calle))
                            End If

                            If .Clave.Trim().ToUpper() <> oCliente.Clave.Trim().ToUpper() Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "M43_clave", ModFunciones.sqlEscape(.Clave))
                            End If

                            ' CodigoPostal is compared without Trim or case folding. Nothing is
                            ' replaced by an empty string before escaping, since If() with two
                            ' operands returns the second when the first is Nothing.
                            If .CodigoPostal <> oCliente.CodigoPostal Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "M43_CP", ModFunciones.sqlEscape(If(.CodigoPostal, String.Empty)))
                            End If

                            If .Colonia.Trim().ToUpper() <> oCliente.Colonia.Trim().ToUpper() Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "M43_colonia", ModFunciones.sqlEscape(.Colonia))
                            End If

                            If .EmpresaPadre <> oCliente.EmpresaPadre Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                ' EmpresaPadre uses the numeric equality template, so the value is
                                ' formatted without quotes or escaping.
                                filter.AppendFormat(ModFunciones.comFieldEqualNumber, "TAS_ID", .EmpresaPadre)
                            End If

                            If .Estado.Trim().ToUpper() <> oCliente.Estado.Trim().ToUpper() Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "M43_estd", ModFunciones.sqlEscape(.Estado))
                            End If

                            If .Id <> oCliente.Id Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                ' comIdEqualNumber receives only the value, so the id column name
                                ' is part of that template rather than an argument.
                                filter.AppendFormat(ModFunciones.comIdEqualNumber, .Id)
                            End If

                            If .IdEstado <> oCliente.IdEstado Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                ' IdEstado goes through the string-equality template without
                                ' sqlEscape, as do COM_ID, PST_ID and TSE_ID below. TAS_ID,
                                ' M43_RFC_Type and MET_ID use comFieldEqualNumber instead.
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "MEG_ID", .IdEstado)
                            End If

                            If .Localidad.Trim().ToUpper() <> oCliente.Localidad.Trim().ToUpper() Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "M43_localidad", ModFunciones.sqlEscape(.Localidad))
                            End If

                            If .Municipio.Trim().ToUpper() <> oCliente.Municipio.Trim().ToUpper() Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "M43_mnpio", ModFunciones.sqlEscape(.Municipio))
                            End If

                            If .NoExterior.Trim().ToUpper() <> oCliente.NoExterior.Trim().ToUpper() Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "M43_nroex", ModFunciones.sqlEscape(.NoExterior))
                            End If

                            If .NoInterior.Trim().ToUpper() <> oCliente.NoInterior.Trim().ToUpper() Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "M43_nroint", ModFunciones.sqlEscape(.NoInterior))
                            End If

                            If .NombreComercial.Trim().ToUpper() <> oCliente.NombreComercial.Trim().ToUpper() Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "M43_nombre_comercial", ModFunciones.sqlEscape(.NombreComercial))
                            End If

                            If .Pais.Trim().ToUpper() <> oCliente.Pais.Trim().ToUpper() Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "M43_pais", ModFunciones.sqlEscape(.Pais))
                            End If

                            If .RazonSocial.Trim().ToUpper() <> oCliente.RazonSocial.Trim().ToUpper() Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "M43_razs", ModFunciones.sqlEscape(.RazonSocial))
                            End If

                            If .Referencia.Trim().ToUpper() <> oCliente.Referencia.Trim().ToUpper() Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "M43_refer", ModFunciones.sqlEscape(.Referencia))
                            End If

                            ' Setting only RFC on a new CLS_ClientInfo gives a filter of the
                            ' M43_RFC condition, then comAND, then comBookAvailableTrue.
                            If .RFC.Trim().ToUpper() <> oCliente.RFC.Trim().ToUpper() Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "M43_RFC", ModFunciones.sqlEscape(.RFC))
                            End If

                            If .RFCType <> oCliente.RFCType Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualNumber, "M43_RFC_Type", .RFCType)
                            End If

                            If .StatusId <> oCliente.StatusId Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualNumber, "MET_ID", .StatusId)
                            End If

                            If .Web.Trim().ToUpper() <> oCliente.Web.Trim().ToUpper() Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "M43_www", ModFunciones.sqlEscape(.Web))
                            End If

                            If .CoreBusinessId <> oCliente.CoreBusinessId Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "COM_ID", .CoreBusinessId)
                            End If

                            If .ExecutiveId <> oCliente.ExecutiveId Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "PST_ID", .ExecutiveId)
                            End If

                            If .MarketSegmentId <> oCliente.MarketSegmentId Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "TSE_ID", .MarketSegmentId)
                            End If

                            If .Email.Trim().ToUpper() <> oCliente.Email.Trim().ToUpper() Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "M43_emailr", ModFunciones.sqlEscape(.Email))
                            End If

                            If .CveCtaContable.Trim().ToUpper() <> oCliente.CveCtaContable.Trim().ToUpper() Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "CUE_GruptoCtaContbl", ModFunciones.sqlEscape(.CveCtaContable))
                            End If

                            ' A Nothing CveEjecutivo on Client is treated as "no condition" and
                            ' skips the Trim. The default object's value still has to be
                            ' non-Nothing when the Client side is set.
                            If .CveEjecutivo IsNot Nothing Then
                                If .CveEjecutivo.Trim().ToUpper() <> oCliente.CveEjecutivo.Trim().ToUpper() Then
                                    If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                    filter.AppendFormat(ModFunciones.comFieldEqualString, "CVE_EJECUTIVO", ModFunciones.sqlEscape(.CveEjecutivo))
                                End If
                            End If

                            ' Same rule as CveEjecutivo: a Nothing RegimenFiscalReceptor adds no
                            ' condition.
                            If .RegimenFiscalReceptor IsNot Nothing Then
                                If .RegimenFiscalReceptor.Trim().ToUpper() <> oCliente.RegimenFiscalReceptor.Trim().ToUpper() Then
                                    If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                    filter.AppendFormat(ModFunciones.comFieldEqualString, "M43_RegimenFiscalReceptor", ModFunciones.sqlEscape(.RegimenFiscalReceptor))
                                End If
                            End If

                        End With

                        ' comBookAvailableTrue is always appended, so the WHERE text is never
                        ' empty. A Client left entirely at defaults returns every row that this
                        ' availability condition accepts.
                        If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                        filter.Append(ModFunciones.comBookAvailableTrue)

                        ' comSelectFrom receives the table name and the finished filter. The
                        ' result has the full column set that the mapper requires only if the
                        ' template selects it.
                        tableResult = SqlHelper.ExecuteDatatable(String.Format(ModFunciones.comSelectFrom,
                                                                               tableName, filter.ToString()), Me.ConnectionString)

                        ' The list is created only when rows exist, which is why a search with no
                        ' match returns Nothing.
                        If tableResult IsNot Nothing AndAlso tableResult.Rows.Count > 0 Then
                            Clients = New List(Of CLS_ClientInfo)

                            For Each row As DataRow In tableResult.Rows
                                ' Rows with a NULL M43_ID are skipped instead of being mapped into
                                ' clients without a key.
                                If Not IsDBNull(row.Item("M43_ID")) Then Clients.Add(Me.GetClient(row))
                            Next
                        End If
                    Else
                        ' Unlike GetClient, an unresolved table here throws instead of showing a
                        ' dialog.
                        Throw New Exception(String.Format("No se pudo obtener la informacion en la tabla {0}", BookName))
                    End If

                Else
                    Throw New Exception("CLS_ClientDAL.FindBy, el parametro Client no puede ser nulo")
                End If

            Catch ex As Exception
                Dim msg As String = String.Format("CLS_ClientDAL.FindBy> {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

            Return Clients

        End Function

        ''' <summary>
        ''' Same query-by-example rules as the other FindBy, but it runs inside the caller's open
        ''' transaction. The table name is resolved through Transaction, and the query executes on
        ''' it, so it sees rows that transaction has written but not yet committed. Here
        ''' CveEjecutivo and RegimenFiscalReceptor have no Nothing guard, so both must be
        ''' non-Nothing on Client.
        ''' </summary>
        Public Function FindBy(ByVal Client As CLS_ClientInfo, ByVal Transaction As CLS_SqlCommandWithTransaction) As List(Of CLS_ClientInfo)

            Dim filter As StringBuilder

            Dim tableName As String
            Dim tableResult As DataTable
            Dim Clients As List(Of CLS_ClientInfo) = Nothing
            Dim tsSQL As String

            Dim campoComodin As String

            Try
                If Client IsNot Nothing Then

                    ' MAESTRA gets no ConnectionString here, because the lookup goes through the
                    ' transaction passed to GetHeaderTableName.
                    Dim MAESTRA As New CLS_MAESTRA
                    tableName = MAESTRA.GetHeaderTableName(BookName, Transaction)

                    If Not String.IsNullOrEmpty(tableName) Then

                        filter = New StringBuilder

                        Dim oCliente As New CLS_ClientInfo

                        With Client

                            ' The empty Then branch with the work in Else has the same effect as
                            ' the "<>" test used for every other field.
                            If .Calle.Trim().ToUpper() = oCliente.Calle.Trim().ToUpper() Then
                            Else
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "M43_calle", ModFunciones.sqlEscape(.Calle))
                            End If

                            If .Clave.Trim().ToUpper() <> oCliente.Clave.Trim().ToUpper() Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "M43_clave", ModFunciones.sqlEscape(.Clave))
                            End If

                            If .CodigoPostal <> oCliente.CodigoPostal Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "M43_CP", ModFunciones.sqlEscape(If(.CodigoPostal, String.Empty)))
                            End If

                            If .Colonia.Trim().ToUpper() <> oCliente.Colonia.Trim().ToUpper() Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "M43_colonia", ModFunciones.sqlEscape(.Colonia))
                            End If

                            If .EmpresaPadre <> oCliente.EmpresaPadre Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualNumber, "TAS_ID", .EmpresaPadre)
                            End If

                            If .Estado.Trim().ToUpper() <> oCliente.Estado.Trim().ToUpper() Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "M43_estd", ModFunciones.sqlEscape(.Estado))
                            End If

                            If .Id <> oCliente.Id Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comIdEqualNumber, .Id)
                            End If

                            If .IdEstado <> oCliente.IdEstado Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "MEG_ID", .IdEstado)
                            End If

                            If .Localidad.Trim().ToUpper() <> oCliente.Localidad.Trim().ToUpper() Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "M43_localidad", ModFunciones.sqlEscape(.Localidad))
                            End If

                            If .Municipio.Trim().ToUpper() <> oCliente.Municipio.Trim().ToUpper() Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "M43_mnpio", ModFunciones.sqlEscape(.Municipio))
                            End If

                            If .NoExterior.Trim().ToUpper() <> oCliente.NoExterior.Trim().ToUpper() Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "M43_nroex", ModFunciones.sqlEscape(.NoExterior))
                            End If

                            If .NoInterior.Trim().ToUpper() <> oCliente.NoInterior.Trim().ToUpper() Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "M43_nroint", ModFunciones.sqlEscape(.NoInterior))
                            End If

                            If .NombreComercial.Trim().ToUpper() <> oCliente.NombreComercial.Trim().ToUpper() Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "M43_nombre_comercial", ModFunciones.sqlEscape(.NombreComercial))
                            End If

                            If .Pais.Trim().ToUpper() <> oCliente.Pais.Trim().ToUpper() Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "M43_pais", ModFunciones.sqlEscape(.Pais))
                            End If

                            If .RazonSocial.Trim().ToUpper() <> oCliente.RazonSocial.Trim().ToUpper() Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "M43_razs", ModFunciones.sqlEscape(.RazonSocial))
                            End If

                            If .Referencia.Trim().ToUpper() <> oCliente.Referencia.Trim().ToUpper() Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "M43_refer", ModFunciones.sqlEscape(.Referencia))
                            End If

                            If .RFC.Trim().ToUpper() <> oCliente.RFC.Trim().ToUpper() Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "M43_RFC", ModFunciones.sqlEscape(.RFC))
                            End If

                            If .RFCType <> oCliente.RFCType Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualNumber, "M43_RFC_Type", .RFCType)
                            End If

                            If .StatusId <> oCliente.StatusId Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualNumber, "MET_ID", .StatusId)
                            End If

                            If .Web.Trim().ToUpper() <> oCliente.Web.Trim().ToUpper() Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "M43_www", ModFunciones.sqlEscape(.Web))
                            End If

                            If .CoreBusinessId <> oCliente.CoreBusinessId Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "COM_ID", .CoreBusinessId)
                            End If

                            If .ExecutiveId <> oCliente.ExecutiveId Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "PST_ID", .ExecutiveId)
                            End If

                            If .MarketSegmentId <> oCliente.MarketSegmentId Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "TSE_ID", .MarketSegmentId)
                            End If

                            If .Email.Trim().ToUpper() <> oCliente.Email.Trim().ToUpper() Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "M43_emailr", ModFunciones.sqlEscape(.Email))
                            End If

                            If .CveCtaContable.Trim().ToUpper() <> oCliente.CveCtaContable.Trim().ToUpper() Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "CUE_GruptoCtaContbl", ModFunciones.sqlEscape(.CveCtaContable))
                            End If

                            ' Without a Nothing check, a Client whose CveEjecutivo is Nothing
                            ' throws here. The throw is caught below and rethrown with the
                            ' "CLS_ClientDAL.FindBy> " prefix.
                            If .CveEjecutivo.Trim().ToUpper() <> oCliente.CveEjecutivo.Trim().ToUpper() Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "CVE_EJECUTIVO", ModFunciones.sqlEscape(.CveEjecutivo))
                            End If

                            If .RegimenFiscalReceptor.Trim().ToUpper() <> oCliente.RegimenFiscalReceptor.Trim().ToUpper() Then
                                If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                                filter.AppendFormat(ModFunciones.comFieldEqualString, "M43_RegimenFiscalReceptor", ModFunciones.sqlEscape(.RegimenFiscalReceptor))
                            End If
                        End With

                        If filter.ToString().Trim() <> String.Empty Then filter.Append(ModFunciones.comAND)
                        filter.Append(ModFunciones.comBookAvailableTrue)
                        ' M43_nombre_comercial is passed as the third argument of
                        ' comSelectFromWhere. How it is used depends on that template's text,
                        ' which the other FindBy overload does not use.
                        campoComodin = "M43_nombre_comercial"

                        tsSQL = String.Format(ModFunciones.comSelectFromWhere, tableName, filter.ToString(), campoComodin)

                        ' The statement runs through the transaction's own command, so
                        ' ConnectionString is not used at all in this overload.
                        tableResult = Transaction.ExecuteDatable(tsSQL)

                        If tableResult IsNot Nothing AndAlso tableResult.Rows.Count > 0 Then
                            Clients = New List(Of CLS_ClientInfo)

                            For Each row As DataRow In tableResult.Rows
                                If Not IsDBNull(row.Item("M43_ID")) Then Clients.Add(Me.GetClient(row))
                            Next
                        End If

                    Else
                        Throw New Exception(String.Format("No se pudo obtener la informacion en la tabla {0}", BookName))
                    End If

                Else
                    Throw New Exception("CLS_ClientDAL.FindBy, el parametro Client no puede ser nulo")
                End If

            Catch ex As Exception
                Dim msg As String = String.Format("CLS_ClientDAL.FindBy> {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

            Return Clients

        End Function

        ''' <summary>
        ''' Builds a lookup query from three templates: comSelect with M43_ID and M43_RFC,
        ''' comFromTwoParams with M43_nombre_comercial and the table, and comWhereTrue with M43_ID
        ''' and M43_ENABLED. It runs through SQLDisconectedSchema.ExecuteDatatable rather than
        ''' SqlHelper. The DataTable is returned as is and is not mapped into CLS_ClientInfo
        ''' objects.
        ''' </summary>
        Public Function GetSimpleHelpTable() As DataTable

            Dim tableName As String
            Dim tableResult As DataTable = Nothing

            Try

                Dim MAESTRA As New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
                tableName = MAESTRA.GetHeaderTableName(BookName)

                If Not String.IsNullOrEmpty(tableName) Then

                    Dim sql As New StringBuilder

                    ' The fragments must be appended in this order (select, from, where) because
                    ' each template supplies only its own clause.
                    sql.Append(String.Format(ModFunciones.comSelect, "M43_ID", "M43_RFC"))
                    sql.Append(String.Format(ModFunciones.comFromTwoParams, "M43_nombre_comercial", tableName))
                    sql.Append(String.Format(ModFunciones.comWhereTrue, "M43_ID", "M43_ENABLED"))

                    'OBTIENE LA INFORMACION
                    tableResult = LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(sql.ToString(), Me.ConnectionString)

                Else
                    ' An unresolved table throws here and is rewrapped, so callers never receive
                    ' Nothing for that reason. A query that returns no rows yields whatever the
                    ' helper returns.
                    Throw New Exception(String.Format("No se pudo obtener la informacion en la tabla {0}", BookName))
                End If

            Catch ex As Exception
                Dim msg As String = String.Format("CLS_ClientDAL.GetSimpleHelpTable> {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

            Return tableResult

        End Function

        ''' <summary>
        ''' Skips the table-name lookup. The select and the book table come from
        ''' comSelectAllFromBOOKCLIENTES, followed by comWhereClave, the escaped clave, and
        ''' comClaveBookAvailableTrue. The concatenation order decides where the value lands in the
        ''' statement. A Nothing clave becomes an empty string.
        ''' </summary>
        Public Function GetClientsByClave(ByVal clave As String) As DataTable

            Dim tableResult As DataTable = Nothing

            Try
                tableResult = LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(
                    ModFunciones.comSelectAllFromBOOKCLIENTES &
                    ModFunciones.comWhereClave &
                    ModFunciones.sqlEscape(If(clave, String.Empty)) &
                    ModFunciones.comClaveBookAvailableTrue,
                    Me.ConnectionString)

            Catch ex As Exception
                Dim msg As String = String.Format("CLS_ClientDAL.GetClientsByClave> {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

            Return tableResult

        End Function

        Public Function ClientExists(ByVal RFC As String) As Boolean

            Dim cmd As New SqlCommand(ModFunciones.comSelectExistFromBOOKCLients)
            cmd.Parameters.AddWithValue("@RFC", If(RFC, String.Empty))
            Dim value = SqlHelper.ExecuteScalar(cmd, Me.ConnectionString)
            If Not value Is Nothing Then
                ' AndAlso short-circuits, so CInt runs only after IsNumeric has passed and cannot
                ' fail on text.
                If Not IsDBNull(value) AndAlso IsNumeric(value) AndAlso CInt(value) = 1 Then
                    Return True
                End If
            End If
            Return False
        End Function

        ''' <summary>
        ''' Rewrites the client hierarchy column TAS_ID. For each row it appends a two-part
        ''' statement, the first part built from the header table name, the column and the row's
        ''' tree-id field, the second from the row's parent field. The whole batch runs in one
        ''' ExecuteNonQuery. An empty array makes no database call and still returns True. A null
        ''' array throws.
        ''' </summary>
        Public Function UpdateClientTree(ByVal Rows() As DataRow) As Boolean

            Dim sql As StringBuilder

            Try
                If Rows IsNot Nothing Then

                    If Rows.Length > 0 Then

                        sql = New StringBuilder

                        Dim ColumnId As String = "TAS_ID"

                        For Each Row As DataRow In Rows
                            ' Functions.GetHeaderTableName is called once per row and yields the
                            ' same table each time. The row values are formatted in unescaped, so
                            ' they must be plain numeric ids.
                            sql.Append(String.Format(
                                           ModFunciones.comUpdateSET1Param,
                                           Functions.GetHeaderTableName(BookName),
                                           ColumnId,
                                           Row(ModFunciones.comBOOKClientesTreeIdField)
                                       ))
                            ' The second template finishes the statement opened by the first, so
                            ' the two appends have to stay paired and in this order for every row.
                            sql.Append(String.Format(
                                           ModFunciones.comUpdateSET1Param2,
                                           Row(ModFunciones.comBOOKConPadrefield)
                                       ))
                        Next

                        ' All rows' statements are sent as a single batch on one connection
                        ' string, so a failure partway through leaves earlier statements applied
                        ' unless the database rolls the batch back.
                        SqlHelper.ExecuteNonQuery(sql.ToString(),
                                                  Me.ConnectionString)
                    End If

                    ' Reached for both an empty and a non-empty array, so True only means nothing
                    ' threw.
                    Return True
                Else
                    Throw New Exception("CLS_ClientDAL.UpdateClientTree> el parametro Rows no puede ser nulo")
                End If

            Catch ex As Exception
                Dim msg As String = String.Format("CLS_ClientDAL.UpdateClientTree> {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

        End Function

#Region "Otros Metodos"

        ''' <summary>
        ''' Builds a search over clients joined to eight related books. Text criteria apply only
        ''' when non-empty and id criteria only when greater than 0, so an empty string or 0 means
        ''' "any". Several criteria are joined with comAND, and the availability condition is always
        ''' added last. Only five table names are checked before the query is built.
        ''' </summary>
        Public Function GetSimpleSearchTable(ByVal ComercialName As String,
                                             ByVal RFC As String,
                                             ByVal Code As String,
                                             ByVal CoreBusinessId As Integer,
                                             ByVal ExecutiveId As Integer,
                                             ByVal MarketSegmentId As Integer,
                                             ByVal StatusId As Integer,
                                             ByVal ContactName As String,
                                             ByVal CountryId As Integer,
                                             ByVal StateId As Integer,
                                             ByVal Phone As String,
                                             ByVal CampainId As Integer) As DataTable

            Dim filtro As StringBuilder

            Dim tableNameClients As String
            Dim tableNameContacts As String
            Dim tableNameCoreBusiness As String
            Dim tableNameProcEject As String
            Dim tableNameMarketSegments As String
            Dim tableNameTypeStatus As String
            Dim tableNameCountries As String
            Dim tableNameStates As String
            Dim tableNameCenDist As String

            Dim tableResult As DataTable

            Try
                Dim MAESTRA As New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}

                ' Nine header tables are resolved with the same connection. The market-segment,
                ' status, country and distribution-center names are not checked below, so an empty
                ' one reaches the SQL text unnoticed.
                tableNameClients = MAESTRA.GetHeaderTableName(BookName)
                tableNameContacts = MAESTRA.GetHeaderTableName(ModFunciones.comBOOKCONTACTOS)
                tableNameCoreBusiness = MAESTRA.GetHeaderTableName(ModFunciones.comBOOKCOREBUSINESS)
                tableNameProcEject = MAESTRA.GetHeaderTableName(ModFunciones.comBOOKEJECUTIVOS)
                tableNameMarketSegments = MAESTRA.GetHeaderTableName(ModFunciones.comBOOKSEGMENTOMERCADO)
                tableNameTypeStatus = MAESTRA.GetHeaderTableName(ModFunciones.comBOOKTIPOSTAT)
                tableNameCountries = MAESTRA.GetHeaderTableName(ModFunciones.comBOOKPAISES)
                tableNameStates = MAESTRA.GetHeaderTableName(ModFunciones.comBOOKESTADOS)
                tableNameCenDist = MAESTRA.GetHeaderTableName(ModFunciones.comBOOKCENDIST)

                ' Failing this check throws the message "El catalogo principal esta vacio", which
                ' is then wrapped with the method prefix.
                If Not String.IsNullOrEmpty(tableNameClients) AndAlso
                   Not String.IsNullOrEmpty(tableNameContacts) AndAlso
                   Not String.IsNullOrEmpty(tableNameCoreBusiness) AndAlso
                   Not String.IsNullOrEmpty(tableNameProcEject) AndAlso
                   Not String.IsNullOrEmpty(tableNameStates) Then

                    filtro = New StringBuilder

                    'Filtramos de acuerdo a los parametros que vienen
                    If Not String.IsNullOrEmpty(ComercialName) Then
                        If Not String.IsNullOrEmpty(filtro.ToString().Trim()) Then filtro.Append(ModFunciones.comAND)
                        ' Commercial name, RFC and phone go through comFieldLikeString, so they
                        ' are partial-match criteria, unlike FindBy's equality conditions.
                        filtro.AppendFormat(ModFunciones.comFieldLikeString, "M43_nombre_comercial", ModFunciones.sqlEscape(ComercialName))
                    End If

                    If Not String.IsNullOrEmpty(RFC) Then
                        If Not String.IsNullOrEmpty(filtro.ToString().Trim()) Then filtro.Append(ModFunciones.comAND)
                        filtro.AppendFormat(ModFunciones.comFieldLikeString, "M43_RFC", ModFunciones.sqlEscape(RFC))
                    End If

                    If Not String.IsNullOrEmpty(Code) Then
                        If Not String.IsNullOrEmpty(filtro.ToString().Trim()) Then filtro.Append(ModFunciones.comAND)
                        ' Code is escaped as text but formatted with comFieldEqualInteger, so only
                        ' values the database can compare as numbers will match.
                        filtro.AppendFormat(ModFunciones.comFieldEqualInteger, "M43_clave", ModFunciones.sqlEscape(Code))
                    End If

                    If CoreBusinessId > 0 Then
                        If Not String.IsNullOrEmpty(filtro.ToString().Trim()) Then filtro.Append(ModFunciones.comAND)
                        filtro.AppendFormat(ModFunciones.comFieldEqualInteger, "COM_ID", CoreBusinessId)
                    End If

                    If ExecutiveId > 0 Then
                        If Not String.IsNullOrEmpty(filtro.ToString().Trim()) Then filtro.Append(ModFunciones.comAND)
                        filtro.AppendFormat(ModFunciones.comFieldEqualInteger, "PST_ID", ExecutiveId)
                    End If

                    If MarketSegmentId > 0 Then
                        If Not String.IsNullOrEmpty(filtro.ToString().Trim()) Then filtro.Append(ModFunciones.comAND)
                        filtro.AppendFormat(ModFunciones.comFieldEqualInteger, "TSE_ID", MarketSegmentId)
                    End If

                    If StatusId > 0 Then
                        If Not String.IsNullOrEmpty(filtro.ToString().Trim()) Then filtro.Append(ModFunciones.comAND)
                        filtro.AppendFormat(ModFunciones.comFieldEqualInteger, "MET_ID", StatusId)
                    End If

                    If Not String.IsNullOrEmpty(ContactName) Then

                        If Not String.IsNullOrEmpty(filtro.ToString().Trim()) Then filtro.Append(ModFunciones.comAND)

                        ' The contact-name criterion is built from three pieces (comExist,
                        ' comFromExistWhere and comAndNameTabFieldLikeTabField) against the
                        ' contacts table and keyed on M43_ID. The pieces must stay together and in
                        ' this order to form one condition.
                        filtro.Append(String.Format(ModFunciones.comExist, "M43_ID"))
                        filtro.Append(String.Format(ModFunciones.comFromExistWhere, ModFunciones.comBOOKCONTACTOS_ForeignKey, tableNameContacts))
                        filtro.Append(String.Format(ModFunciones.comAndNameTabFieldLikeTabField, ModFunciones.comBOOKCONTACTOSField & "NOMBRE_CNTO", ModFunciones.sqlEscape(ContactName), "M43_ID"))

                    End If

                    If CountryId > 0 Then
                        If Not String.IsNullOrEmpty(filtro.ToString().Trim()) Then filtro.Append(ModFunciones.comAND)
                        filtro.AppendFormat(ModFunciones.comFieldEqualInteger, "PAI_ID", CountryId)
                    End If

                    If StateId > 0 Then
                        If Not String.IsNullOrEmpty(filtro.ToString().Trim()) Then filtro.Append(ModFunciones.comAND)
                        filtro.AppendFormat(ModFunciones.comFieldEqualInteger, "MEG_ID", StateId)
                    End If

                    If Not String.IsNullOrEmpty(Phone) Then
                        If Not String.IsNullOrEmpty(filtro.ToString().Trim()) Then filtro.Append(ModFunciones.comAND)
                        ' The phone value is escaped with Funciones.sqlEscape from the imported
                        ' namespace rather than ModFunciones.sqlEscape, which the other criteria
                        ' use.
                        filtro.AppendFormat(ModFunciones.comFieldLikeString, "M43_PhoneNumber", LORVAVEX.EVRERA.Funciones.sqlEscape(Phone))
                    End If

                    If CampainId > 0 Then
                        If Not String.IsNullOrEmpty(filtro.ToString().Trim()) Then filtro.Append(ModFunciones.comAND)

                        ' The campaign criterion uses the distribution-center table and joins its
                        ' client-id and campaign-id fields. CampainId is formatted in unescaped,
                        ' which is acceptable for an Integer.
                        filtro.Append(String.Format(ModFunciones.comExistFrom, "M43_ID", ModFunciones.comBOOKCENDISTField & ModFunciones.comBOOKClientesID, tableNameCenDist))
                        filtro.Append(String.Format(ModFunciones.comFromExistWhereAND, ModFunciones.comBOOKCENDISTField & ModFunciones.comBoocKCampañasID, CampainId, "M43_ID"))

                    End If

                    ' With RFC = "AB", StatusId = 3 and everything else empty or 0, the filter
                    ' reads LIKE(M43_RFC,'AB'), comAND, equal(MET_ID,3), comAND, then the
                    ' availability fragment built with M43_ID and M43_nombre_comercial.
                    If Not String.IsNullOrEmpty(filtro.ToString().Trim()) Then filtro.Append(ModFunciones.comAND)
                    filtro.Append(String.Format(ModFunciones.comBookAvailableTrueParams, "M43_ID", "M43_nombre_comercial"))

                    'cargamos el dataset
                    Dim sql As New StringBuilder

                    ' The select list is assembled piece by piece. Templates that take a column
                    ' name get the client columns, while State.NameField and Country.NameField
                    ' supply the state and country name columns.
                    sql.Append(String.Format(ModFunciones.comSelect2Params, "M43_ID", "M43_clave"))
                    sql.Append(String.Format(ModFunciones.comSelectNombreComercial, "M43_nombre_comercial"))
                    sql.Append(String.Format(ModFunciones.comSelectRFCCalle, "M43_RFC", ModFunciones.conf_ImpCalle))
                    sql.Append(String.Format(ModFunciones.comFieldEstadoName, State.NameField))
                    sql.Append(String.Format(ModFunciones.comFieldPaisName, Country.NameField))
                    sql.Append(String.Format(ModFunciones.comFieldContactName, ModFunciones.comBOOKCONTACTOSField & "NOMBRE_CNTO"))
                    sql.Append(String.Format(ModFunciones.comFieldContactPhone, ModFunciones.comBOOKCONTACTOSField & "NOMBRE_CNTO"))
                    ' The FROM and join templates follow the column list. Each join template
                    ' receives its table name and the client column it links on, and the filter is
                    ' placed last through comWhere1Param.
                    sql.Append(String.Format(ModFunciones.comFromTable, tableNameClients))
                    sql.Append(String.Format(ModFunciones.comJoinCoreBusiness, tableNameCoreBusiness, "COM_ID"))
                    sql.Append(String.Format(ModFunciones.comJoinEjecutivos, tableNameProcEject, "PST_ID"))
                    sql.Append(String.Format(ModFunciones.comWHERE2TabFieldOuter, tableNameMarketSegments, "TSE_ID", "M43_ID"))
                    sql.Append(String.Format(ModFunciones.comJoinTipoStat, tableNameTypeStatus, "MET_ID", "M43_ID"))
                    sql.Append(String.Format(ModFunciones.comJoinPaises, tableNameCountries, "PAI_ID"))
                    sql.Append(String.Format(ModFunciones.comJoinEstados, tableNameStates, "MEG_ID"))
                    sql.Append(String.Format(ModFunciones.comWhere1Param, filtro.ToString()))

                    tableResult = SqlHelper.ExecuteDatatable(sql.ToString(), Me.ConnectionString)

                Else
                    Throw New Exception("CLS_ClientDAL.GetSimpleSearchTable> El catalogo principal esta vacio")
                End If

            Catch ex As Exception
                Dim msg As String = String.Format("CLS_ClientDAL.GetSimpleSearchTable> {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

            Return tableResult

        End Function

        ''' <summary>
        ''' Obtiene los clientes de las empresas existentes en la jerarquia
        ''' </summary>
        ''' <param name="HotelId">Indica el id de la empresa</param>
        Public Function GetClientTreeProduction(ByVal HotelId As Integer, ByVal InitialDate As Date, ByVal FinalDate As Date) As DataTable

            ' The filter is built once and used twice, in the invoice subquery and again in the
            ' union's filter clause, so both halves of the union are restricted to the same hotel
            ' and date range. When HotelId is 0 or less, only the date fragment is used.
            Dim filtro As StringBuilder

            Dim tableNameClients As String
            Dim tableNameFacturas As String
            Dim tableNameProcEject As String

            Dim tableResult As DataTable

            Try

                'Iniciamos el query
                Dim sql As New StringBuilder
                ' The general configuration entity supplies FR240010BookId, the book whose header
                ' table becomes tableNameFacturas.
                Dim PROC = LORVAVEX.MINETRA.CoreFoundation.Front.DataLayer.CLS_GeneralConfigDAL.GetEntityObject()

                'Cargamos los filtros
                filtro = New StringBuilder

                If HotelId > 0 Then
                    filtro.Append(String.Format(ModFunciones.comOperDatosLibre, HotelId))
                End If

                ' Both dates are formatted with ModEnums.cFormatoFecha before going into the text,
                ' so the database must read that format as a date.
                filtro.Append(String.Format(ModFunciones.comOperFecha, Format(InitialDate, ModEnums.cFormatoFecha), Format(FinalDate, ModEnums.cFormatoFecha)))

                Dim MAESTRA As New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
                ' None of these three table names is checked for emptiness before the query is
                ' built, unlike most other methods here.
                tableNameClients = MAESTRA.GetHeaderTableName(BookName)
                tableNameFacturas = MAESTRA.GetHeaderTableName(PROC.FR240010BookId)
                tableNameProcEject = MAESTRA.GetHeaderTableName(ModFunciones.comBOOKEJECUTIVOS)

                ' Each fragment is written with AppendLine, so adjacent templates are separated by
                ' line breaks. The fragments have to stay in this order, from the first select
                ' through the union to the grouping and ordering, to form one statement.
                sql.AppendLine(ModFunciones.comTreeProdSelect)
                sql.AppendLine(ModFunciones.comTreeProdSelect2)
                sql.AppendLine(ModFunciones.comTreeProdSeparator)
                sql.AppendLine(String.Format(ModFunciones.comTreeProdClientFields, "M43_ID", "TAS_ID", "M43_clave"))
                sql.AppendLine(String.Format(ModFunciones.comTreeProdNameField, "M43_nombre_comercial"))
                sql.AppendLine(String.Format(ModFunciones.comTreeProdClientTable, tableNameClients))
                sql.AppendLine(String.Format(ModFunciones.comTreeProdFacturas, tableNameFacturas, "M43_clave", filtro.ToString()))
                sql.AppendLine(String.Format(ModFunciones.comTreeProdEjecutivos, tableNameProcEject, ModFunciones.comTreeProdEjecutivoField))
                sql.AppendLine(ModFunciones.comTreeProdUnion)
                sql.AppendLine(String.Format(ModFunciones.comTreeProdUnionFields, "TAS_ID", "M43_clave", "M43_nombre_comercial"))
                sql.AppendLine(ModFunciones.comTreeProdUnionSelect)
                sql.AppendLine(ModFunciones.comTreeProdSeparator)
                sql.AppendLine(ModFunciones.comTreeProdUnionFrom)
                sql.AppendLine(String.Format(ModFunciones.comTreeProdFacturasFrom, tableNameFacturas))
                sql.AppendLine(String.Format(ModFunciones.comTreeProdClientJoin, tableNameClients, "M43_clave"))
                sql.AppendLine(String.Format(ModFunciones.comTreeProdFilter, filtro.ToString()))
                sql.AppendLine(ModFunciones.comTreeProdGroupBy)
                sql.AppendLine(ModFunciones.comTreeProdOrderBy)

                ' No rows gives an empty or null table, depending on SqlHelper. Only failures are
                ' wrapped and rethrown.
                tableResult = SqlHelper.ExecuteDatatable(sql.ToString(), Me.ConnectionString)

            Catch ex As Exception
                Dim msg As String = String.Format("CLS_ClientDAL.GetClientTreeProduction> {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

            Return tableResult

        End Function

#End Region

#Region "REPORTES"

        ''' <summary>
        ''' Lists enabled clients with the executive, core-business and state columns for a tree
        ''' report. Only the executives table is resolved through CLS_MAESTRA and checked. When it
        ''' is empty the method returns Nothing without any message. The clients, core-business and
        ''' states names come from Functions.GetHeaderTableName.
        ''' </summary>
        Public Function GetSimpleTreeReport() As DataTable

            Dim tableName As String
            Dim tableResult As DataTable = Nothing

            Try

                Dim MAESTRA As New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
                tableName = MAESTRA.GetHeaderTableName(ModFunciones.comBOOKEJECUTIVOS)

                If Not String.IsNullOrEmpty(tableName) Then

                    Dim sql As New StringBuilder

                    ' The column templates are each given one client column, and conf_ImpNomTasa
                    ' and conf_ImpCalle supply configured expressions, so the report's columns
                    ' follow from those settings.
                    sql.AppendLine(String.Format(ModFunciones.comTreeRptSelect, "M43_ID"))
                    sql.AppendLine(String.Format(ModFunciones.comTreeRptTasa, "TAS_ID"))
                    sql.AppendLine(String.Format(ModFunciones.comTreeRptCode, "M43_clave"))
                    sql.AppendLine(String.Format(ModFunciones.comTreeRptName, "M43_nombre_comercial"))
                    sql.AppendLine(String.Format(ModFunciones.comTreeRptNomTasa, ModFunciones.conf_ImpNomTasa))
                    sql.AppendLine(String.Format(ModFunciones.comTreeRptRFC, "M43_RFC"))
                    sql.AppendLine(String.Format(ModFunciones.comTreeRptCalle, ModFunciones.conf_ImpCalle))
                    sql.AppendLine(String.Format(ModFunciones.comTreeRptEstado, State.NameField))
                    ' The FROM table is resolved here with Functions.GetHeaderTableName rather
                    ' than the MAESTRA instance used above, so it does not use this instance's
                    ' ConnectionString for the lookup.
                    sql.AppendLine(String.Format(ModFunciones.comFromTable, Functions.GetHeaderTableName(BookName)))
                    sql.AppendLine(String.Format(ModFunciones.comTreeRptEjecutivosJoin, tableName, "PST_ID", ModFunciones.comTreeRptEjecutivoKey))
                    sql.AppendLine(String.Format(ModFunciones.comTreeRptCoreBusinessJoin, Functions.GetHeaderTableName(ModFunciones.comBOOKCOREBUSINESS), "COM_ID", "M43_ID"))
                    sql.AppendLine(String.Format(ModFunciones.comTreeRptEstadosJoin, Functions.GetHeaderTableName(ModFunciones.comBOOKESTADOS), "MEG_ID", "M43_ID"))
                    ' The last fragment receives M43_ID, M43_ENABLED and M43_nombre_comercial,
                    ' covering the filter on enabled clients and the ordering in one template.
                    sql.AppendLine(String.Format(ModFunciones.comTreeRptWhereOrder, "M43_ID", "M43_ENABLED", "M43_nombre_comercial"))

                    'OBTIENE LA INFORMACION
                    tableResult = SqlHelper.ExecuteDatatable(sql.ToString(), Me.ConnectionString)

                End If

            Catch ex As Exception
                Dim msg As String = String.Format("CLS_ClientDAL.GetSimpleTreeReport> {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

            Return tableResult

        End Function

        ''' <summary>
        ''' Builds a statistics query for one close date and hotel. It checks, in order, that
        ''' StatCode1 is non-empty, that the configuration entity has an Id above 0, that the config
        ''' and invoice tables resolve, and that StatCode1 maps to a positive statistic id. Each
        ''' failed check throws its own message, wrapped with the method prefix. StatCode2 is
        ''' optional.
        ''' </summary>
        Public Function GetStatisticReport(ByVal CloseDate As Date,
                                           ByVal HotelId As Integer,
                                           ByVal StatCode1 As String,
                                           ByVal StatCode2 As String) As DataTable

            Dim tableName As String
            Dim tableNameClients As String
            Dim tablaTransac As String
            Dim atributosAge As String
            Dim tableNameConfg As String
            Dim tableNameProcEject As String

            Dim tableResult As DataTable = Nothing

            Dim PersonsStat As Object
            Dim RoomsStat As Object

            Try

                If Not String.IsNullOrEmpty(StatCode1) Then

                    Dim PROC = LORVAVEX.MINETRA.CoreFoundation.Front.DataLayer.CLS_GeneralConfigDAL.GetEntityObject()

                    If PROC.Id > 0 Then

                        Dim MAESTRA As New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
                        tableNameConfg = MAESTRA.GetHeaderTableName(PROC.TabConfBookId)
                        tableName = MAESTRA.GetHeaderTableName(PROC.FR240010BookId)
                        tablaTransac = MAESTRA.GetHeaderTableName(PROC.Tab_EstBookId)
                        atributosAge = MAESTRA.GetHeaderTableName(ModFunciones.conAtributsAgentBook)
                        tableNameClients = MAESTRA.GetHeaderTableName(BookName)
                        tableNameProcEject = MAESTRA.GetHeaderTableName(ModFunciones.comBOOKEJECUTIVOS)

                        If Not String.IsNullOrEmpty(tableNameConfg) AndAlso Not String.IsNullOrEmpty(tableName) Then

                            ' RoomsStat starts at 0 so that, when StatCode2 is empty, the
                            ' positivity test below fails and the rooms parts are skipped.
                            RoomsStat = 0

                            ' Both statistic codes are looked up with the same template, the
                            ' escaped code and the HotelId, so each one is resolved per hotel.
                            PersonsStat = SqlHelper.ExecuteScalar(String.Format(ModFunciones.comUtilizaStatAdultos, tableNameConfg, ModFunciones.sqlEscape(StatCode1), HotelId),
                                                                  Me.ConnectionString)

                            If Not String.IsNullOrEmpty(StatCode2) Then
                                RoomsStat = SqlHelper.ExecuteScalar(String.Format(ModFunciones.comUtilizaStatAdultos, tableNameConfg, ModFunciones.sqlEscape(StatCode2), HotelId),
                                                                     Me.ConnectionString)
                            End If

                            ' The scalar must be non-Nothing, numeric and above 0. For example,
                            ' "5" passes, while DBNull fails IsNumeric and raises "No existe la
                            ' estadistica para Adultos".
                            If PersonsStat IsNot Nothing AndAlso IsNumeric(PersonsStat) AndAlso CInt(PersonsStat) > 0 Then

                                Dim TotalPersonCommand = String.Format(ModFunciones.comTotalStatSelect, PersonsStat)
                                Dim TotalRoomStr As String = String.Empty

                                If RoomsStat IsNot Nothing AndAlso IsNumeric(RoomsStat) AndAlso CInt(RoomsStat) > 0 Then
                                    TotalRoomStr = String.Format(ModFunciones.comTotalStatSelect, RoomsStat)
                                End If

                                ' totalCommand places the person-statistic selector inside a query
                                ' on the invoices table. It is the part that reaches the final
                                ' statement, through comTotalRoomsAcom, together with the HotelId.
                                Dim totalCommand = String.Format(ModFunciones.comTotalTableStat, tableName, TotalPersonCommand)
                                Dim totalLibresStr As String = String.Empty

                                Dim totalCommandAcom As New StringBuilder(String.Format(ModFunciones.comTotalStatAcom, totalCommand))
                                Dim totalCommandLibres As New StringBuilder(String.Format(ModFunciones.comTotalTableStat, tableName, TotalPersonCommand))

                                If Not String.IsNullOrEmpty(TotalRoomStr) Then

                                    totalLibresStr = String.Format(ModFunciones.comTotalTableStat, tableName, TotalRoomStr)

                                    totalCommandAcom.Append(String.Format(ModFunciones.comUnion, totalLibresStr))
                                    totalCommandLibres.Append(String.Format(ModFunciones.comUnionTable, tableName, TotalRoomStr))

                                End If

                                Dim sqlText As New StringBuilder

                                ' The statement is assembled strictly in this order, with
                                ' CloseDate formatted by cFormatoFecha for each date-bound
                                ' fragment. Reordering the AppendLine calls changes the SQL
                                ' produced.
                                sqlText.AppendLine(String.Format(ModFunciones.comStatTransacAtributos, tablaTransac, atributosAge))
                                sqlText.AppendLine(String.Format(ModFunciones.comStatEjecutivos, tableNameProcEject))
                                sqlText.AppendLine(String.Format(ModFunciones.comLocalFecha, tableName, Format(CloseDate, ModEnums.cFormatoFecha)))
                                sqlText.AppendLine(String.Format(ModFunciones.comAplicacionDirectaFecha, tableName, Format(CloseDate, ModEnums.cFormatoFecha)))
                                sqlText.AppendLine(String.Format(ModFunciones.comAplicacionFecha, tableName, Format(CloseDate, ModEnums.cFormatoFecha)))
                                sqlText.AppendLine(String.Format(ModFunciones.comRoomFecha, tableName, Format(CloseDate, ModEnums.cFormatoFecha)))
                                sqlText.AppendLine(String.Format(ModFunciones.comOtherFecha, tableName, Format(CloseDate, ModEnums.cFormatoFecha)))
                                sqlText.AppendLine(String.Format(ModFunciones.comPreFactura, tableName))
                                sqlText.AppendLine(String.Format(ModFunciones.comFacturas, tableName))
                                sqlText.AppendLine(String.Format(ModFunciones.comRecibos, tableName))
                                sqlText.AppendLine(String.Format(ModFunciones.comPuntosVenta, tableName))
                                sqlText.AppendLine(String.Format(ModFunciones.comPagosPMS, tableName))
                                sqlText.AppendLine(String.Format(ModFunciones.comAcompinantesPMS, tableName))
                                sqlText.AppendLine(String.Format(ModFunciones.comTotalRooms, tablaTransac))
                                sqlText.AppendLine(String.Format(ModFunciones.comTotalRoomsAcom, tablaTransac, totalCommand, HotelId))
                                sqlText.AppendLine(String.Format(ModFunciones.comTotalRooms, atributosAge))
                                sqlText.AppendLine(String.Format(ModFunciones.comPuntosVtaHotSeg, tableName, atributosAge))
                                sqlText.AppendLine(String.Format(ModFunciones.comCompAcomsQuery, tableNameClients))
                                sqlText.AppendLine(String.Format(ModFunciones.comHabOcupadasFecha, tablaTransac))
                                sqlText.AppendLine(String.Format(ModFunciones.comTotalRooms, tableNameProcEject))
                                sqlText.AppendLine(String.Format(ModFunciones.comPagPMSFecha, tableNameProcEject))
                                sqlText.AppendLine(String.Format(ModFunciones.comPersonsReportQuery, tableNameClients))
                                sqlText.AppendLine(ModFunciones.comStatLine)
                                sqlText.AppendLine(String.Format(ModFunciones.comSearchAtributosAgeFecha, tableName, Format(CloseDate, ModEnums.cFormatoFecha)))
                                ' HotelId appears in the statement through this filter and through
                                ' comTotalRoomsAcom above.
                                sqlText.AppendLine(String.Format(ModFunciones.comHotelFilter, tableName, HotelId))
                                sqlText.AppendLine(String.Format(ModFunciones.comSearchAtributosAge3Params, tablaTransac, tableNameProcEject, atributosAge))

                                tableResult = SqlHelper.ExecuteDatatable(sqlText.ToString(), Me.ConnectionString)

                            Else
                                Throw New Exception("No existe la estadistica para Adultos")
                            End If

                        Else
                            Throw New Exception("No se encontro el catalogo de Tabla maestras")
                        End If

                    Else
                        Throw New Exception("No se encontro la confifugracion del Procnasa")
                    End If

                Else
                    Throw New Exception("No se ha parametrizado la estadistica en configuracion")
                End If

            Catch ex As Exception
                Dim msg As String = String.Format("CLS_ClientDAL.GetStatisticReport> {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

            Return tableResult

        End Function

#End Region

        ''' <summary>
        ''' Shared, so it cannot use an instance ConnectionString and reads the global
        ''' SystemConnectionString on each call. Unlike the constructor, it does not check the
        ''' configuration for Nothing, so the configuration must be loaded first. The query returns
        ''' every column of clients whose M43_ID is absent from COID in CuentasCxC rows with cueTipo
        ''' = 1, and whose M43_RZN_SJO is not NULL.
        ''' </summary>
        Public Shared Function cxc_ObtenClientesSinCuenta() As DataTable

            Dim tableNameClients As String
            Dim tableResult As DataTable = Nothing

            Try

                Dim MAESTRA As New CLS_MAESTRA With {.ConnectionString = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString}
                ' The table name is not checked for emptiness before it is concatenated into the
                ' statement.
                tableNameClients = MAESTRA.GetHeaderTableName(BookName)

                ' "Order BY 3" sorts by the third column of the SELECT * result, so a change in
                ' the table's column order changes the sort.
                tableResult = SqlHelper.ExecuteDatatable("SELECT * FROM " & tableNameClients & " WHERE M43_ID NOT in (SELECT COID FROM CuentasCxC WHEre cueTipo = 1) AND M43_RZN_SJO IS Not NULL Order BY 3", LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)

            Catch ex As Exception
                Dim msg As String = String.Format("CLS_ClientDAL.cxc_ObtenClientesSinCuenta> {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

            Return tableResult

        End Function

        ''' <summary>
        ''' Finds a client, other than the one with the given ID, that has the same RFC. For RFC "X"
        ''' and ID 7 the filter is "M43_RFC = 'X' AND M43_ID != 7". If no other client has that RFC,
        ''' the method throws a wrapped not-found exception rather than returning Nothing, so a
        ''' duplicate check must treat that exception as "unique".
        ''' </summary>
        Public Function GetClient(ByVal RFC As String, ID As Integer) As CLS_ClientInfo

            Dim tableName As String
            Dim tableResult As DataTable
            Dim Client As CLS_ClientInfo = Nothing

            Try

                Dim MAESTRA As New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
                tableName = MAESTRA.GetHeaderTableName(BookName)

                If Not String.IsNullOrEmpty(tableName) Then

                    ' The RFC is escaped and quoted, Nothing becomes "", and the Integer ID is
                    ' formatted directly. Only the first matching row is mapped.
                    tableResult = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE {1} = '{2}' AND M43_ID != {3}",
                                                                           tableName, "M43_RFC", ModFunciones.sqlEscape(If(RFC, String.Empty)), ID), Me.ConnectionString)

                    If tableResult IsNot Nothing AndAlso tableResult.Rows.Count > 0 Then
                        Client = Me.GetClient(tableResult.Rows(0))
                    Else
                        Throw New Exception("No encontrie el cliente especificado.")
                    End If

                Else
                    ' As in the other GetClient overloads, an unresolved table shows a dialog and
                    ' returns Nothing instead of throwing.
                    MessageBox.Show(String.Format("No se pudo obtener la informacion en la tabla {0}", BookName))
                End If

            Catch ex As Exception
                Dim msg As String = String.Format("CLS_ClientDAL.GetClient> {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

            Return Client

        End Function

    End Class

End Namespace
