' Automatically registers new ledger accounts under a given major account and sets up the supplier
' and customer account lookups. Each registration method derives a key by adding the document
' number to the major account's key, raises it by one until the key is unused, fills a
' CLS_CuentaContableInfo and passes it to Save with the major account. A description is taken from
' a header field of the related document, and the new key is written back into that header. The
' shared lookup methods work as get-or-create pairs: each help definition looks itself up by
' description and, if missing, first gets or creates its filter and then stores the filter's id.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks

Namespace eBook.BusinessLayer.DefaultBooks
  Partial Public Class CLS_CuentaContableBAL
    Inherits CLS_BaseDefaultBook

#Region "Alta Cuenta Contable Automatica VERSION 2"

    ''' <summary>
    ''' Creates one account for the document Num_Doc, choosing the source book and description field
    ''' from TipoAlta. Returns True when it finishes; any failure is rethrown as a new Exception
    ''' that carries only the message, so callers lose the original exception type.
    ''' </summary>
    Public Function AltaCuenta_Automatica2(ByVal TipoAlta As String, ByVal Num_Doc As Integer, ByVal CveCtaMayorInfo As CLS_CuentaContableInfo) As Boolean
      Dim oBookSrc As String = String.Empty
      Dim oFieldSrc1 As String = String.Empty
      Dim oFieldSrc2 As String = String.Empty
      Dim NewCveCtaContable As String = String.Empty
      Dim oCuentaContableInfo As CLS_CuentaContableInfo
      Dim oBookInfo As CLS_BookInfo
      Dim oDocument As CLS_Book_Document

      Try

        ' Each accepted TipoAlta sets the book code to read and the header column holding the
        ' description. Any other value throws before anything is read or saved.
        Select Case TipoAlta
          Case "ACTIVO"
            oBookSrc = "POLI"
            oFieldSrc1 = "CAMPO4"
            oFieldSrc2 = "CAMPO4"
            ' The String + Integer expression converts the key to a number and adds, rather than
            ' concatenating. For a major key "1100" and Num_Doc 5 the result is "1105", not
            ' "11005". A non-numeric key makes the conversion fail, which ends up in the Catch.
            NewCveCtaContable = CveCtaMayorInfo.CveCtaContable + Num_Doc

          Case "PASIVO"
            oBookSrc = "CAJA"
            oFieldSrc1 = "DESCTACON"
            oFieldSrc2 = "DESCTACON"
            NewCveCtaContable = CveCtaMayorInfo.CveCtaContable + Num_Doc

          Case "CAPITAL"
            oBookSrc = "DIAR"
            oFieldSrc1 = "CAMPO4"
            oFieldSrc2 = "CAMPO4"
            NewCveCtaContable = CveCtaMayorInfo.CveCtaContable + Num_Doc

          Case Else
            Throw New Exception("Tipo de Alta Inválida")

        End Select

        'Hasta que encuentre una cuenta que aun no existe
        Dim myFLAG As Boolean = True
        ' Probes the stored accounts one key at a time through GetCuentaInfo until a lookup
        ' returns Nothing. If 1105 and 1106 exist, the loop ends on 1107. There is no upper bound,
        ' so the key can grow past the range of the major account.
        Do While myFLAG
          Dim info As New CLS_CuentaContableInfo
          info = GetCuentaInfo(NewCveCtaContable)

          If Not info Is Nothing Then
            NewCveCtaContable = NewCveCtaContable + 1
          Else
            myFLAG = False
          End If
        Loop

        oCuentaContableInfo = New CLS_CuentaContableInfo
        oCuentaContableInfo.CveCtaContable = NewCveCtaContable
        'El Tipo de Cuenta se toma del primer digito de la cuenta contable
        oCuentaContableInfo.TipoCuenta = Mid(NewCveCtaContable, 1, 1)
        oCuentaContableInfo.NivelSum = 0
        oCuentaContableInfo.Descripcion = String.Empty
        oCuentaContableInfo.CveCtaEquivalencia = String.Empty

        Select Case TipoAlta
          Case "ACTIVO"
            oCuentaContableInfo.CategoriaCuenta = "ACTIVO"

          Case "PASIVO"
            oCuentaContableInfo.CategoriaCuenta = "PASIVO"

          Case "CAPITAL"
            oCuentaContableInfo.CategoriaCuenta = "CAPITAL"

          Case Else
            oCuentaContableInfo.CategoriaCuenta = "PASIVO"

        End Select

        'Ir a Leer el Descriptor del Libro

        Dim oBookBAL As New BusinessLayer.CLS_Book
        oBookBAL.ConnectionString = Me.ConnectionString
        ' Loads the book descriptor and opens its document for Num_Doc with this object's
        ' connection string. dtEnc then holds the header rows used below.
        oBookInfo = oBookBAL.GetBook(oBookSrc)
        oDocument = New CLS_Book_Document(oBookInfo, Me.ConnectionString)
        oDocument.SetNumDocto(Num_Doc)

        ' With no header row for the document, the account is still saved, but its description
        ' stays empty and no document is updated.
        If oDocument.dtEnc.Rows.Count > 0 Then
          oCuentaContableInfo.Descripcion = oDocument.dtEnc.Rows(0).Item(oFieldSrc1).ToString.Trim

          If oCuentaContableInfo.Descripcion.ToString.Trim = String.Empty Then
            oCuentaContableInfo.Descripcion = oDocument.dtEnc.Rows(0).Item(oFieldSrc2).ToString.Trim
          End If

          'La Descripcion No Puede ser Mayor de 50 Caracteres
          If oCuentaContableInfo.Descripcion.Length > 50 Then
            ' Keeps only the first 50 characters. A 63-character description loses its last 13.
            oCuentaContableInfo.Descripcion = oCuentaContableInfo.Descripcion.Remove(50, oCuentaContableInfo.Descripcion.Length - 50)
          End If

          ' The account is saved before the header's CVECTACONT is set to the new key and the
          ' document is saved. If Save throws, the document keeps its old reference.
          Save(oCuentaContableInfo, CveCtaMayorInfo)
          oDocument.dtEnc.Rows(0).Item("CVECTACONT") = NewCveCtaContable
          oDocument.Save()
        Else
          Save(oCuentaContableInfo, CveCtaMayorInfo)
        End If

        Return True

      Catch ex As Exception
        ' The message goes to the console and into the rethrown exception with the same prefix.
        Console.WriteLine(String.Format("Error Presentado en el Cliente Específico: {0}", ex.Message))
        Throw New Exception(String.Format("Error Presentado en el Cliente Específico: {0}", ex.Message))
      End Try
    End Function

#End Region

#Region "Dataset Based"
    ''' <summary>
    ''' Dataset-based variant that creates an account for the header row of Num_Doc in BookDataSet
    ''' and stores its key in that row's CVECTACOMP column. It returns the new key, or the text "La
    ''' cuenta complementaria ya existe" when CVECTACOMP is already filled, so callers must tell a
    ''' key from that message.
    ''' </summary>
    Public Function GSM_AltaCuenta_Automatica_Dolares(ByRef BookDataSet As CLS_BookDataset, ByVal CveCtaMayorInfo As CLS_CuentaContableInfo, ByVal Num_Doc As Integer, ByVal campoDescripcion1 As String, ByVal campoDescripcion2 As String, ByVal CategoriaCuenta As String) As String
      Dim oCuentaContableInfo As CLS_CuentaContableInfo


      Try

        ' Same numeric addition as above: "2100" plus 30 gives "2130".
        Dim NewCveCtaContable As String = CveCtaMayorInfo.CveCtaContable + Num_Doc

        ' HelperDataTable is a required precondition. It is the only source this method checks for
        ' keys already in use.
        If HelperDataTable Is Nothing Then
          Throw New Exception("La propiedad DefaultColumnDescription, es obligatoria.")
        End If

        Dim myFLAG As Boolean = True
        Do While myFLAG
          ' Uniqueness is checked only against the rows of HelperDataTable, not against stored
          ' accounts, so that table must already contain every existing key. Select returns
          ' matching rows, and a nonzero Length counts as True.
          If HelperDataTable.Select(String.Format("CVECTACONT = '{0}'", NewCveCtaContable)).Length Then
            NewCveCtaContable = NewCveCtaContable + 1
          Else
            myFLAG = False
          End If
        Loop

        oCuentaContableInfo = New CLS_CuentaContableInfo
        oCuentaContableInfo.CveCtaContable = NewCveCtaContable

        oCuentaContableInfo.TipoCuenta = Mid(NewCveCtaContable, 1, 1)
        oCuentaContableInfo.NivelSum = 0
        oCuentaContableInfo.Descripcion = String.Empty
        oCuentaContableInfo.CveCtaEquivalencia = String.Empty

        oCuentaContableInfo.CategoriaCuenta = CategoriaCuenta

        If Not BookDataSet Is Nothing Then
          If BookDataSet.HeaderTable.Rows.Count > 0 Then
            Dim drHead() As DataRow
            ' Finds the header row whose NUM_DOCTO equals Num_Doc. If none matches, the
            ' description stays empty and no header column is set, but the account is still saved.
            drHead = BookDataSet.HeaderTable.Select(String.Format("NUM_DOCTO = {0}", Num_Doc))
            If Not drHead Is Nothing AndAlso drHead.Length > 0 Then
              oCuentaContableInfo.Descripcion = drHead(0).Item(campoDescripcion1).ToString.Trim
              If String.IsNullOrEmpty(oCuentaContableInfo.Descripcion.ToString.Trim) Then
                oCuentaContableInfo.Descripcion = drHead(0).Item(campoDescripcion2).ToString.Trim
              End If

              ' An already filled CVECTACOMP returns the message before Save, so nothing is
              ' created and HelperDataTable is left unchanged.
              If String.IsNullOrEmpty(drHead(0).Item("CVECTACOMP").ToString.Trim) Then
                drHead(0).Item("CVECTACOMP") = oCuentaContableInfo.CveCtaContable
              Else
                Return "La cuenta complementaria ya existe"
              End If

            End If
          End If
        End If

        ' The suffix is added even to an empty description. A header without a description yields
        ' " (dls)".
        oCuentaContableInfo.Descripcion = oCuentaContableInfo.Descripcion & " (dls)"

        Me.Save(oCuentaContableInfo, CveCtaMayorInfo)

        Dim drNewRow As DataRow
        ' Adds the new key to HelperDataTable so a later call in the same session skips it. For
        ' example, two calls with the same major key and Num_Doc get 2130 and then 2131.
        drNewRow = HelperDataTable.NewRow

        drNewRow.Item("CVECTACONT") = oCuentaContableInfo.CveCtaContable.ToString.Trim

        HelperDataTable.Rows.Add(drNewRow)
        ' BookDataSet.Update runs only after the account is saved. It is meant to persist the
        ' header column set above.
        If Not BookDataSet Is Nothing Then BookDataSet.Update()

        Return oCuentaContableInfo.CveCtaContable


      Catch ex As Exception
        Console.WriteLine(String.Format("Error Presentado en el Cliente Específico: {0}", ex.Message))
        Throw New Exception(String.Format("Error Presentado en el Cliente Específico: {0}", ex.Message))
      End Try
    End Function

    ''' <summary>
    ''' Identical to GSM_AltaCuenta_Automatica_Dolares except for the header column and the suffix.
    ''' This method writes the key into CVECTACONF and appends " (C)".
    ''' </summary>
    Public Function GSM_AltaCuenta_Automatica_CtaComplementaria(ByRef BookDataSet As CLS_BookDataset, ByVal CveCtaMayorInfo As CLS_CuentaContableInfo, ByVal Num_Doc As Integer, ByVal campoDescripcion1 As String, ByVal campoDescripcion2 As String, ByVal CategoriaCuenta As String) As String
      Dim oCuentaContableInfo As CLS_CuentaContableInfo


      Try


        Dim NewCveCtaContable As String = CveCtaMayorInfo.CveCtaContable + Num_Doc

        If HelperDataTable Is Nothing Then
          Throw New Exception("La propiedad DefaultColumnDescription, es obligatoria.")
        End If

        Dim myFLAG As Boolean = True
        Do While myFLAG
          If HelperDataTable.Select(String.Format("CVECTACONT = '{0}'", NewCveCtaContable)).Length Then
            NewCveCtaContable = NewCveCtaContable + 1
          Else
            myFLAG = False
          End If
        Loop

        oCuentaContableInfo = New CLS_CuentaContableInfo
        oCuentaContableInfo.CveCtaContable = NewCveCtaContable

        oCuentaContableInfo.TipoCuenta = Mid(NewCveCtaContable, 1, 1)
        oCuentaContableInfo.NivelSum = 0
        oCuentaContableInfo.Descripcion = String.Empty
        oCuentaContableInfo.CveCtaEquivalencia = String.Empty

        oCuentaContableInfo.CategoriaCuenta = CategoriaCuenta

        If Not BookDataSet Is Nothing Then
          If BookDataSet.HeaderTable.Rows.Count > 0 Then
            Dim drHead() As DataRow
            drHead = BookDataSet.HeaderTable.Select(String.Format("NUM_DOCTO = {0}", Num_Doc))
            If Not drHead Is Nothing AndAlso drHead.Length > 0 Then
              oCuentaContableInfo.Descripcion = drHead(0).Item(campoDescripcion1).ToString.Trim
              If String.IsNullOrEmpty(oCuentaContableInfo.Descripcion.ToString.Trim) Then
                oCuentaContableInfo.Descripcion = drHead(0).Item(campoDescripcion2).ToString.Trim
              End If

              ' If CVECTACONF is already filled, the method returns the message instead of a key,
              ' and neither Save nor HelperDataTable is touched.
              If String.IsNullOrEmpty(drHead(0).Item("CVECTACONF").ToString.Trim) Then
                drHead(0).Item("CVECTACONF") = oCuentaContableInfo.CveCtaContable
              Else
                Return "La cuenta complementaria ya existe"
              End If

            End If

          End If
        End If

        ' A header with description "BANCO" gives "BANCO (C)". If no header row is found, only "
        ' (C)" remains.
        oCuentaContableInfo.Descripcion = oCuentaContableInfo.Descripcion & " (C)"

        Me.Save(oCuentaContableInfo, CveCtaMayorInfo)

        Dim drNewRow As DataRow
        drNewRow = HelperDataTable.NewRow

        drNewRow.Item("CVECTACONT") = oCuentaContableInfo.CveCtaContable.ToString.Trim

        HelperDataTable.Rows.Add(drNewRow)
        If Not BookDataSet Is Nothing Then BookDataSet.Update()

        Return oCuentaContableInfo.CveCtaContable


      Catch ex As Exception
        Console.WriteLine(String.Format("Error Presentado en el Cliente Específico: {0}", ex.Message))
        Throw New Exception(String.Format("Error Presentado en el Cliente Específico: {0}", ex.Message))
      End Try
    End Function
#End Region


    ''' <summary>
    ''' Passes the folios and major account straight to the data layer and returns its result.
    ''' Failures are logged and rethrown with only the message.
    ''' </summary>
    Public Function AltaCuentaBySCR(ByVal FoliosClientes As String, ByVal CuentaMayor As String) As Boolean

      Try
        AltaCuentaBySCR = Me._cuentaContableDal.AltaCuentaBySCR(FoliosClientes, CuentaMayor)
      Catch ex As Exception
        Console.WriteLine(String.Format("Error presentado en el Cliente Específico: {0}", ex.Message))
        Throw New Exception(String.Format("Error presentado en el Cliente Específico: {0}", ex.Message))
      End Try

    End Function

    ''' <summary>
    ''' Delegates to the data layer with the requested fields and an optional filter string. An
    ''' empty Filters is passed through as is.
    ''' </summary>
    Public Function GetCuentasContablesExt(ByVal Fields As String, Optional ByVal Filters As String = "") As DataTable
      Try
        GetCuentasContablesExt = _cuentaContableDal.GetCuentasContablesExt(Fields, Filters)
      Catch ex As Exception
        Throw New Exception(String.Format("Error presentado en el Cliente Específico GetCuentasContablesExt: {0}", ex.Message))
      End Try
    End Function

    ''' <summary>
    ''' Returns the id of the help definition for supplier accounts, creating it on first use.
    ''' Repeated calls return the id found by description instead of adding duplicates.
    ''' </summary>
    Public Shared Function GetHelp_Proveedores() As Integer
      Try
        Dim bo As New CLS_Book
        Dim oBookInfo As CLS_BookInfo = bo.GetBook("POLI")
        ' Exit Function without a value makes an Integer function return 0. A caller therefore
        ' gets 0 when the "POLI" book is missing or has no positive id.
        If oBookInfo Is Nothing Then Exit Function
        If oBookInfo.Id <= 0 Then Exit Function

        Dim bl2 As New CLS_HELP
        Dim oTabEstInfo As New CLS_TabEstInfo

        '1.- Busca la definicion de consulta (help), relacionada a esta secuencia
        oTabEstInfo.Description = "Cuentas Contables para Proveedores"
        Dim olista As List(Of CLS_TabEstInfo) = bl2.FindBy(oTabEstInfo)
        ' A Nothing list and an empty list both reach CrearHelp, one by the jump and one by
        ' falling through.
        If olista Is Nothing Then GoTo CrearHelp
        If olista.Count > 0 Then Return olista(0).Id

        '2.- No Existe la Creamos
CrearHelp:
        oTabEstInfo.Field1 = "CVECTACONT"
        oTabEstInfo.Field2 = "DESCTACON"
        oTabEstInfo.Field3 = "CVECTAMAY"
        oTabEstInfo.Field4 = "TIPOCTA"

        oTabEstInfo.Header1 = "CVECTACONT"
        oTabEstInfo.Header2 = "DESCTACON"
        oTabEstInfo.Header3 = "CVECTAMAY"
        oTabEstInfo.Header4 = "TIPOCTA"

        oTabEstInfo.TableName = oBookInfo.HeaderTableName
        ' The code depends only on the book id. The supplier and customer helps share the same
        ' code and are told apart by Description.
        oTabEstInfo.Code = "HELP_" & oBookInfo.Id.ToString
        oTabEstInfo.Status = 1

        ' The filter is obtained, or created, before the help is saved, so the help always stores
        ' an existing filter id.
        oTabEstInfo.FilterId = GetFilter_CuentaContablesProveedores()

        Return bl2.Save(oTabEstInfo)

      Catch ex As Exception
        Throw ex
      End Try
    End Function

    ''' <summary>
    ''' Get-or-create for the supplier account filter, found by FilterDescription. Save returns the
    ''' id of a newly created filter.
    ''' </summary>
    Public Shared Function GetFilter_CuentaContablesProveedores() As Integer
      Try
        Dim bo As New CLS_Book
        ' GetBook("POLI") is dereferenced directly. A missing book raises an exception here
        ' instead of returning 0, unlike the help methods.
        Dim idStrucdoc As Integer = bo.GetBook("POLI").TemplateId


        Dim oFilter As New BusinessLayer.InternalBooks.CLS_TemplateFilters
        oFilter.FilterDescription = "Cuentas Contables Proveedores"
        ' The first match by description wins. If several filters share this description, the rest
        ' are ignored.
        Dim olista As List(Of BusinessLayer.InternalBooks.CLS_TemplateFilters) = BusinessLayer.InternalBooks.CLS_TemplateFilters.FindBy(oFilter)
        If olista Is Nothing Then GoTo CrearFiltro
        If olista.Count > 0 Then Return olista(0).FilterId

        '2.- No Existe la Creamos
CrearFiltro:
        oFilter.FilterDescription = "Cuentas Contables Proveedores"
        oFilter.TemplateId = idStrucdoc
        ' The filter reads these four columns. Each detail added below adds an AND condition with
        ' "=" on a header (ENC) field, with its own variable name and default value.
        oFilter.FilterSelection = "Select CVECTACONT, DESCTACON, CVECTAMAY, TIPOCTA From TR_Documenti"

        Dim oDetail As New CLS_TemplateFilters_Detail
        oDetail.VariableName = "@CV_PROVEEDOR"
        oDetail.Concatena = "AND"
        oDetail.FieldName = "TIPOCTA"
        oDetail.FieldDescription = "Cuenta Mayor del Proveedor"
        oDetail.FieldBookType = "CHAR"
        oDetail.SectionType = "ENC"
        oDetail.Operator = "="
        oDetail.DefValue = "0"
        oFilter.FilterCollection = New List(Of CLS_TemplateFilters_Detail)
        oFilter.FilterCollection.Add(oDetail)

        oDetail = New CLS_TemplateFilters_Detail
        oDetail.VariableName = "@TIPO_CTA"
        oDetail.Concatena = "AND"
        oDetail.FieldName = "TIPOCTA"
        oDetail.FieldDescription = "Tipo de Cuenta Contable"
        oDetail.FieldBookType = "INTEGER"
        oDetail.SectionType = "ENC"
        oDetail.Operator = "="
        oDetail.DefValue = "ACTIVO"
        oFilter.FilterCollection.Add(oDetail)

        oDetail = New CLS_TemplateFilters_Detail
        oDetail.VariableName = "@LIKE_CTA"
        oDetail.Concatena = "AND"
        oDetail.FieldName = "CVECTAMAY"
        oDetail.FieldDescription = "Cuenta Contable"
        oDetail.FieldBookType = "CHAR"
        oDetail.SectionType = "ENC"
        oDetail.Operator = "="
        oDetail.DefValue = "2"
        oFilter.FilterCollection.Add(oDetail)
        ' Saves the filter with its three details and returns the id it produces.
        Return oFilter.Save()
      Catch ex As Exception
        Throw ex
      End Try
    End Function

    ''' <summary>
    ''' Customer counterpart of GetHelp_Proveedores. It is the same get-or-create flow with the
    ''' description "Cuentas Contables para Clientes" and the customer filter.
    ''' </summary>
    Public Shared Function GetHelp_Clientes() As Integer
      Try
        Dim bo As New CLS_Book
        Dim oBookInfo As CLS_BookInfo = bo.GetBook("POLI")
        If oBookInfo Is Nothing Then Exit Function
        If oBookInfo.Id <= 0 Then Exit Function

        Dim bl2 As New CLS_HELP
        Dim oTabEstInfo As New CLS_TabEstInfo

        '1.- Busca la definicion de consulta (help), relacionada a esta secuencia
        oTabEstInfo.Description = "Cuentas Contables para Clientes"
        Dim olista As List(Of CLS_TabEstInfo) = bl2.FindBy(oTabEstInfo)
        If olista Is Nothing Then GoTo CrearHelp
        If olista.Count > 0 Then Return olista(0).Id

        '2.- No Existe la Creamos
CrearHelp:
        oTabEstInfo.Field1 = "CVECTACONT"
        oTabEstInfo.Field2 = "DESCTACON"
        oTabEstInfo.Field3 = "CVECTAMAY"
        oTabEstInfo.Field4 = "TIPOCTA"

        oTabEstInfo.Header1 = "CVECTACONT"
        oTabEstInfo.Header2 = "DESCTACON"
        oTabEstInfo.Header3 = "CVECTAMAY"
        oTabEstInfo.Header4 = "TIPOCTA"

        oTabEstInfo.TableName = oBookInfo.HeaderTableName
        oTabEstInfo.Code = "HELP_" & oBookInfo.Id.ToString
        oTabEstInfo.Status = 1

        oTabEstInfo.FilterId = GetFilter_CuentaContablesClientes()

        Return bl2.Save(oTabEstInfo)

      Catch ex As Exception
        Throw ex
      End Try
    End Function

    ''' <summary>
    ''' Customer counterpart of the supplier filter. It has the same selection and details, and
    ''' differs only in its description and in the default of the third detail.
    ''' </summary>
    Public Shared Function GetFilter_CuentaContablesClientes() As Integer
      Try
        Dim bo As New CLS_Book
        Dim idStrucdoc As Integer = bo.GetBook("POLI").TemplateId


        Dim oFilter As New BusinessLayer.InternalBooks.CLS_TemplateFilters
        oFilter.FilterDescription = "Cuentas Contables Clientes"
        Dim olista As List(Of BusinessLayer.InternalBooks.CLS_TemplateFilters) = BusinessLayer.InternalBooks.CLS_TemplateFilters.FindBy(oFilter)
        If olista Is Nothing Then GoTo CrearFiltro
        If olista.Count > 0 Then Return olista(0).FilterId

        '2.- No Existe la Creamos
CrearFiltro:
        oFilter.FilterDescription = "Cuentas Contables Clientes"
        oFilter.TemplateId = idStrucdoc
        oFilter.FilterSelection = "Select CVECTACONT, DESCTACON, CVECTAMAY, TIPOCTA From TR_Documenti"

        Dim oDetail As New CLS_TemplateFilters_Detail
        oDetail.VariableName = "@CV_PROVEEDOR"
        oDetail.Concatena = "AND"
        oDetail.FieldName = "TIPOCTA"
        oDetail.FieldDescription = "Cuenta Mayor del Proveedor"
        oDetail.FieldBookType = "CHAR"
        oDetail.SectionType = "ENC"
        oDetail.Operator = "="
        oDetail.DefValue = "0"
        oFilter.FilterCollection = New List(Of CLS_TemplateFilters_Detail)
        oFilter.FilterCollection.Add(oDetail)

        oDetail = New CLS_TemplateFilters_Detail
        oDetail.VariableName = "@TIPO_CTA"
        oDetail.Concatena = "AND"
        oDetail.FieldName = "TIPOCTA"
        oDetail.FieldDescription = "Tipo de Cuenta Contable"
        oDetail.FieldBookType = "INTEGER"
        oDetail.SectionType = "ENC"
        oDetail.Operator = "="
        oDetail.DefValue = "ACTIVO"
        oFilter.FilterCollection.Add(oDetail)

        oDetail = New CLS_TemplateFilters_Detail
        oDetail.VariableName = "@LIKE_CTA"
        oDetail.Concatena = "AND"
        oDetail.FieldName = "CVECTAMAY"
        oDetail.FieldDescription = "Cuenta Contable"
        oDetail.FieldBookType = "CHAR"
        oDetail.SectionType = "ENC"
        oDetail.Operator = "="
        ' The third detail's default here is "0", where the supplier filter uses "2".
        oDetail.DefValue = "0"
        oFilter.FilterCollection.Add(oDetail)
        Return oFilter.Save()
      Catch ex As Exception
        Throw ex
      End Try
    End Function

  End Class

End Namespace
