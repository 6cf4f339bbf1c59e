' Builds help records over account books, and the filters those helps apply, by finding an
' existing record or else creating one. Each method first searches by description and returns the
' first match's id; only when nothing matches does it fill in and save a new record. Help methods
' resolve a book through CLS_Book and set up a four-column header (Id, Codigo, Descripcion,
' Activo) over that book's header table. The level 8 variants first get a filter id from the
' matching GetFilter method, so the filter exists before the help that points to it is saved.
' Shared overloads work on the book named by BookName, while instance overloads take a book name
' or book info from the caller.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.DefaultBooks


Namespace eBook.BusinessLayer.DefaultBooks
Partial Public Class CLS_CuentaContableBAL
    Inherits CLS_BaseDefaultBook



#Region "Ayuda"
#Region "Ayuda para lista de cuentas nivel 8"
    ''' <summary>
    ''' Connstruye una ayuda para las cuentas de nivel 8 en la tabla eCuentaContable
    ''' aun en desarrollo
    ''' </summary>
    ''' <returns>Id de la ayuda</returns>
    Public Shared Function GetHelp_CuentaNivel8() As Integer
        Try
            Dim contableBookInfo As CLS_BookInfo
            Dim contableBook As New CLS_Book
            ' helpId keeps its default 0 unless a record is found or saved, so callers get 0 when
            ' the book named by BookName is missing or its Id is zero or below.
            Dim helpId As Integer
            ' GetBook may return Nothing; the two checks below cover that case and a non-positive
            ' Id before any help is read or written.
            contableBookInfo = contableBook.GetBook(CLS_CuentaContableBAL.BookName)

            If contableBookInfo IsNot Nothing Then

                If contableBookInfo.Id > 0 Then

                    Dim estadarBal As New CLS_HELP
                    Dim header As New CLS_TabEstInfo
                    Dim resultList As List(Of CLS_TabEstInfo)

                    ' The description is the reuse key: it is the only value set on the header
                    ' passed to FindBy, so a later call with the same text returns the stored help
                    ' instead of saving another.
                    header.Description = "Lista de Cuentas Nivel 8"
                    resultList = estadarBal.FindBy(header)

                    If resultList IsNot Nothing Then
                        If resultList.Count > 0 Then
                            ' When several helps match, the first one in the returned list is
                            ' used.
                            helpId = resultList(0).Id
                            Return helpId
                        End If

                    End If

                    ' Reached only when no help matched; the same header object that served as the
                    ' search key is now completed with four data fields and their column headers.
                    header.Field1 = "Id"
                    header.Field2 = "Codigo"
                    header.Field3 = "Descripcion"
                    header.Field4 = "Activo"
                    header.Header1 = "Id"
                    header.Header2 = "Codigo"
                    header.Header3 = "Descripcion"
                    header.Header4 = "Activo"
                    ' The help reads from the header table recorded for the book itself, not from
                    ' a fixed table name.
                    header.TableName = contableBookInfo.HeaderTableName
                    ' The code joins a fixed prefix with the book id; for example, a book with Id
                    ' 12 gives CLS_CUENTA_BAL12.
                    header.Code = "CLS_CUENTA_BAL" & contableBookInfo.Id.ToString
                    header.Status = CLS_TabEstInfo.eStatus.Active

                    ' The filter is found or created before Save, so the new help is stored
                    ' already carrying its FilterId.
                    header.FilterId = GetFilter_CuentaNivel8()
                    ' Save returns the id of the new help, and that id becomes the result.
                    helpId = estadarBal.Save(header)

                End If
            End If

            Return helpId
        Catch eError As Exception
            ' Any failure from the book lookup, FindBy or Save reaches the caller through this
            ' rethrow.
            Throw eError
        End Try
    End Function

    ' Genera el Filtro asociado a la Ayuda de 
    Public Shared Function GetFilter_CuentaNivel8() As Integer
        Try
            Dim contableBook As New CLS_Book
            Dim detailFilter As CLS_TemplateFilters_Detail
            Dim filter As New InternalBooks.CLS_TemplateFilters
            Dim resultList As List(Of InternalBooks.CLS_TemplateFilters)
            Dim filterId As Integer
            Dim templateID As Integer

            ' The result of GetBook is not checked here; if the book is missing, reading
            ' TemplateId throws, and the exception is rethrown to the caller.
            templateID = contableBook.GetBook(CLS_CuentaContableBAL.BookName).TemplateId

            ' Only the description is set before FindBy; the template id is assigned after the
            ' lookup, so an existing filter with this description is returned whatever template it
            ' carries.
            filter.FilterDescription = "Filtro para lista de cuentas nivel 8"
            resultList = InternalBooks.CLS_TemplateFilters.FindBy(filter)

            If resultList IsNot Nothing Then
                If resultList.Count > 0 Then
                    filterId = resultList(0).FilterId
                    Return filterId
                End If
            End If

            ' Reached only when no filter matched; the new filter is bound to the account book's
            ' template and given its selection label.
            filter.FilterDescription = "Filtro para lista de cuentas nivel 8"
            filter.TemplateId = templateID
            filter.FilterSelection = "CUENTAS DE NIVEL 8"


            ' The single condition selects rows whose Activo field, typed Boolean, equals the
            ' default value true, which limits the list to active accounts.
            detailFilter = New CLS_TemplateFilters_Detail
            detailFilter.VariableName = "PARAMETRO GENERAL"
            detailFilter.Concatena = "Y"
            detailFilter.FieldName = "Activo"
            detailFilter.FieldDescription = "CUENTAS ACTIVAS"
            detailFilter.FieldBookType = "Boolean"
            detailFilter.SectionType = "text"
            detailFilter.Operator = "="
            detailFilter.DefValue = "true"

            ' A fresh collection is created, so Save persists the filter with exactly this one
            ' detail row.
            filter.FilterCollection = New List(Of CLS_TemplateFilters_Detail)
            filter.FilterCollection.Add(detailFilter)


            ' Save returns the id of the new filter, which the caller stores as the help's
            ' FilterId.
            filterId = filter.Save()

            Return filterId
        Catch eError As Exception
            Throw eError
        End Try
    End Function
#End Region

#Region "Ayuda para lista de cuentas nivel 8 sobre un Libro"
    ''' <summary>
    ''' Connstruye una ayuda para las cuentas de nivel 8 en la tabla eCuentaContable
    ''' aun en desarrollo
    ''' </summary>
    ''' <returns>Id de la ayuda</returns>
    Public Function GetHelp_CuentaNivel8(BookNames As String) As Integer
        Try
            Dim contableBookInfo As CLS_BookInfo
            Dim contableBook As New CLS_Book
            Dim helpId As Integer
            ' Unlike the shared overload, the book comes from the caller's name, so the same steps
            ' can target any book of accounts.
            contableBookInfo = contableBook.GetBook(BookNames)

            If contableBookInfo IsNot Nothing Then

                If contableBookInfo.Id > 0 Then

                    Dim estadarBal As New CLS_HELP
                    Dim header As New CLS_TabEstInfo
                    Dim resultList As List(Of CLS_TabEstInfo)

                    ' The book name is embedded in the reuse key; for example, book Ventas gives
                    ' "Lista de Cuentas Nivel 8 del libro Ventas", so each book gets its own help
                    ' record.
                    header.Description = String.Format("Lista de Cuentas Nivel 8 del libro {0}", BookNames)
                    resultList = estadarBal.FindBy(header)

                    If resultList IsNot Nothing Then
                        If resultList.Count > 0 Then
                            helpId = resultList(0).Id
                            Return helpId
                        End If

                    End If

                    header.Field1 = "Id"
                    header.Field2 = "Codigo"
                    header.Field3 = "Descripcion"
                    header.Field4 = "Activo"
                    header.Header1 = "Id"
                    header.Header2 = "Codigo"
                    header.Header3 = "Descripcion"
                    header.Header4 = "Activo"
                    header.TableName = contableBookInfo.HeaderTableName
                    ' Table and code follow the named book, so two books produce helps over
                    ' different tables with different codes.
                    header.Code = "CLS_CUENTA_BAL" & contableBookInfo.Id.ToString
                    header.Status = CLS_TabEstInfo.eStatus.Active

                    ' The instance filter overload is called with the same book name, so a newly
                    ' created filter takes that book's template id.
                    header.FilterId = Me.GetFilter_CuentaNivel8(BookNames)
                    helpId = estadarBal.Save(header)

                End If
            End If

            Return helpId
        Catch eError As Exception
            Throw eError
        End Try
    End Function

    ' Genera el Filtro asociado a la Ayuda de 
    Public Function GetFilter_CuentaNivel8(ByVal BookName As String) As Integer
        Try
            Dim contableBook As New CLS_Book
            Dim detailFilter As CLS_TemplateFilters_Detail
            Dim filter As New InternalBooks.CLS_TemplateFilters
            Dim resultList As List(Of InternalBooks.CLS_TemplateFilters)
            Dim filterId As Integer
            Dim templateID As Integer

            ' The template comes from the named book; a name that GetBook cannot resolve makes
            ' this line throw.
            templateID = contableBook.GetBook(BookName).TemplateId

            ' This description does not include the book name and is the same text the shared
            ' overload uses, so the lookup can return a filter saved earlier for another book.
            filter.FilterDescription = "Filtro para lista de cuentas nivel 8"
            resultList = InternalBooks.CLS_TemplateFilters.FindBy(filter)

            If resultList IsNot Nothing Then
                If resultList.Count > 0 Then
                    filterId = resultList(0).FilterId
                    Return filterId
                End If
            End If

            filter.FilterDescription = "Filtro para lista de cuentas nivel 8"
            ' The template id is assigned only when a new filter is created; a reused filter keeps
            ' the template it was saved with.
            filter.TemplateId = templateID
            filter.FilterSelection = "CUENTAS DE NIVEL 8"


            ' Same single condition as the shared overload: Activo equal to true.
            detailFilter = New CLS_TemplateFilters_Detail
            detailFilter.VariableName = "PARAMETRO GENERAL"
            detailFilter.Concatena = "Y"
            detailFilter.FieldName = "Activo"
            detailFilter.FieldDescription = "CUENTAS ACTIVAS"
            detailFilter.FieldBookType = "Boolean"
            detailFilter.SectionType = "text"
            detailFilter.Operator = "="
            detailFilter.DefValue = "true"

            filter.FilterCollection = New List(Of CLS_TemplateFilters_Detail)
            filter.FilterCollection.Add(detailFilter)


            ' Save persists the filter and its one detail row and returns the new filter id.
            filterId = filter.Save()

            Return filterId
        Catch eError As Exception
            Throw eError
        End Try
    End Function
#End Region

#Region "Ayuda para lista de cuentas de capital nivel 8"
    ''' <summary>
    ''' Connstruye una ayuda para las cuentas de nivel 8 en la tabla eCuentaContable
    ''' aun en desarrollo
    ''' </summary>
    ''' <returns>Id de la ayuda</returns>
    Public Shared Function GetHelp_CuentasCapitalNivel8() As Integer
        Try
            Dim contableBookInfo As CLS_BookInfo
            Dim contableBook As New CLS_Book
            Dim helpId As Integer
            ' The capital help is always built on the book named by BookName.
            contableBookInfo = contableBook.GetBook(CLS_CuentaContableBAL.BookName)

            If contableBookInfo IsNot Nothing Then

                If contableBookInfo.Id > 0 Then

                    Dim estadarBal As New CLS_HELP
                    Dim header As New CLS_TabEstInfo
                    Dim resultList As List(Of CLS_TabEstInfo)

                    ' A separate description keeps this help apart from the plain level 8 help,
                    ' even though both use the same table, columns and code.
                    header.Description = "Lista de Cuentas de Capital Nivel 8"
                    resultList = estadarBal.FindBy(header)

                    If resultList IsNot Nothing Then
                        If resultList.Count > 0 Then
                            helpId = resultList(0).Id
                            Return helpId
                        End If

                    End If

                    header.Field1 = "Id"
                    header.Field2 = "Codigo"
                    header.Field3 = "Descripcion"
                    header.Field4 = "Activo"
                    header.Header1 = "Id"
                    header.Header2 = "Codigo"
                    header.Header3 = "Descripcion"
                    header.Header4 = "Activo"
                    header.TableName = contableBookInfo.HeaderTableName
                    header.Code = "CLS_CUENTA_BAL" & contableBookInfo.Id.ToString
                    header.Status = CLS_TabEstInfo.eStatus.Active

                    ' Links the help to the capital filter, which adds a second condition to the
                    ' active-accounts one.
                    header.FilterId = GetFilter_CuentasCapitalNivel8()
                    helpId = estadarBal.Save(header)

                End If
            End If

            Return helpId
        Catch eError As Exception
            Throw eError
        End Try
    End Function

    ' Genera el Filtro asociado a la Ayuda de 
    Public Shared Function GetFilter_CuentasCapitalNivel8() As Integer
        Try
            Dim contableBook As New CLS_Book
            Dim detailFilter As CLS_TemplateFilters_Detail
            Dim filter As New InternalBooks.CLS_TemplateFilters
            Dim resultList As List(Of InternalBooks.CLS_TemplateFilters)
            Dim filterId As Integer
            Dim templateID As Integer

            ' As in the other filter methods, a missing book makes reading TemplateId throw.
            templateID = contableBook.GetBook(CLS_CuentaContableBAL.BookName).TemplateId

            ' Its own description keeps this filter from matching the plain level 8 filter during
            ' the lookup.
            filter.FilterDescription = "Filtro para lista de cuentas de capital nivel 8"
            resultList = InternalBooks.CLS_TemplateFilters.FindBy(filter)

            If resultList IsNot Nothing Then
                If resultList.Count > 0 Then
                    filterId = resultList(0).FilterId
                    Return filterId
                End If
            End If

            filter.FilterDescription = "Filtro para lista de cuentas de capital nivel 8"
            filter.TemplateId = templateID
            ' The selection label differs from the plain level 8 filter, so the two filters can be
            ' told apart.
            filter.FilterSelection = "CUENTAS DE CAPITAL NIVEL 8"


            detailFilter = New CLS_TemplateFilters_Detail
            detailFilter.VariableName = "PARAMETRO GENERAL"
            detailFilter.Concatena = "Y"
            detailFilter.FieldName = "Activo"
            detailFilter.FieldDescription = "CUENTAS ACTIVAS"
            detailFilter.FieldBookType = "Boolean"
            detailFilter.SectionType = "text"
            detailFilter.Operator = "="
            detailFilter.DefValue = "true"

            filter.FilterCollection = New List(Of CLS_TemplateFilters_Detail)
            filter.FilterCollection.Add(detailFilter)

            ' A second detail row compares the Descripcion field with = against the fixed value
            ' 3102. Both rows carry Concatena Y and are added in this order.
            detailFilter = New CLS_TemplateFilters_Detail
            detailFilter.VariableName = "FILTRO9"
            detailFilter.Concatena = "Y"
            detailFilter.FieldName = "Descripcion"
            detailFilter.FieldDescription = "Codigo"
            detailFilter.FieldBookType = "Boolean"
            detailFilter.SectionType = "text"
            detailFilter.Operator = "="
            detailFilter.DefValue = "3102"

            filter.FilterCollection.Add(detailFilter)

            ' Save persists the filter with both detail rows and returns its id.
            filterId = filter.Save()

            Return filterId
        Catch eError As Exception
            Throw eError
        End Try
    End Function
#End Region


    ''' <summary>
    ''' Connstruye una ayuda para las cuentas en la tabla eCuentaContable
    ''' aun en desarrollo
    ''' </summary>
    ''' <returns>Id de la ayuda</returns>
    Public Shared Function GetHelp_Cuenta() As Integer
        Try
            Dim contableBookInfo As CLS_BookInfo
            Dim contableBook As New CLS_Book
            Dim helpId As Integer
            ' Same book lookup and checks as the level 8 help; 0 comes back when the book is
            ' missing or has no positive Id.
            contableBookInfo = contableBook.GetBook(CLS_CuentaContableBAL.BookName)

            If contableBookInfo IsNot Nothing Then

                If contableBookInfo.Id > 0 Then

                    Dim estadarBal As New CLS_HELP
                    Dim header As New CLS_TabEstInfo
                    Dim resultList As List(Of CLS_TabEstInfo)

                    ' This help gets no filter: FilterId is never assigned before Save, so the
                    ' list is not restricted the way the level 8 helps are.
                    header.Description = "Lista de Cuentas"
                    resultList = estadarBal.FindBy(header)

                    If resultList IsNot Nothing Then
                        If resultList.Count > 0 Then
                            helpId = resultList(0).Id
                            ' An existing help with this description is reused as is, even if it
                            ' was saved with other fields.
                            Return helpId
                        End If

                    End If

                    header.Field1 = "Id"
                    header.Field2 = "Codigo"
                    header.Field3 = "Descripcion"
                    header.Field4 = "Activo"
                    header.Header1 = "Id"
                    header.Header2 = "Codigo"
                    header.Header3 = "Descripcion"
                    header.Header4 = "Activo"
                    header.TableName = contableBookInfo.HeaderTableName
                    header.Code = "CLS_CUENTA_BAL" & contableBookInfo.Id.ToString
                    header.Status = CLS_TabEstInfo.eStatus.Active

                    ' Save returns the id of the new unfiltered help.
                    helpId = estadarBal.Save(header)

                End If
            End If

            Return helpId
        Catch eError As Exception
            Throw eError
        End Try
    End Function

    ''' <summary>
    ''' Connstruye una ayuda para las cuentas en la tabla eCuentaContable
    ''' aun en desarrollo
    ''' </summary>
    ''' <returns>Id de la ayuda</returns>
    Public Shared Function GetHelp_Cuenta(BookNames As String) As Integer
        Try
            Dim contableBookInfo As CLS_BookInfo
            Dim contableBook As New CLS_Book
            Dim contableBookId As Integer
            Dim helpId As Integer

            ' The book is resolved in two steps, name to id and then id to book info; the result
            ' is still checked for Nothing and for a positive Id below.
            contableBookId = contableBook.GetBookId(BookNames)

            contableBookInfo = contableBook.GetBook(contableBookId)

            If contableBookInfo IsNot Nothing Then

                If contableBookInfo.Id > 0 Then

                    Dim estadarBal As New CLS_HELP
                    Dim header As New CLS_TabEstInfo
                    Dim resultList As List(Of CLS_TabEstInfo)

                    ' The book name is part of the reuse key; for example, Ventas gives "Lista de
                    ' Cuentas del libro Ventas", so each book gets its own unfiltered help.
                    header.Description = "Lista de Cuentas del libro " & BookNames & String.Empty
                    resultList = estadarBal.FindBy(header)

                    ' Same reuse check as the other methods, written as one condition; AndAlso
                    ' skips Count when FindBy returns Nothing.
                    If resultList IsNot Nothing AndAlso resultList.Count > 0 Then
                        helpId = resultList(0).Id
                        Return helpId
                    End If

                    header.Field1 = "Id"
                    header.Field2 = "Codigo"
                    header.Field3 = "Descripcion"
                    header.Field4 = "Activo"
                    header.Header1 = "Id"
                    header.Header2 = "Codigo"
                    header.Header3 = "Descripcion"
                    header.Header4 = "Activo"
                    header.TableName = contableBookInfo.HeaderTableName
                    ' The code uses the id of the resolved book, so it matches the book named by
                    ' the caller.
                    header.Code = "CLS_CUENTA_BAL" & contableBookInfo.Id.ToString
                    header.Status = CLS_TabEstInfo.eStatus.Active

                    ' No filter is attached here either; the new help's id is returned.
                    helpId = estadarBal.Save(header)

                End If
            End If

            Return helpId
        Catch eError As Exception
            Throw eError
        End Try
    End Function

    ''' <summary>
    ''' Connstruye una ayuda para las cuentas de nivel 8 en la tabla eCuentaFlujo
    ''' aun en desarrollo
    ''' </summary>
    ''' <returns>Id de la ayuda</returns>
    Public Function GetHelp_CuentaFlujoNivel8() As Integer
        Dim contableBookInfo As CLS_BookInfo
        Dim contableBook As New CLS_Book
        ' Resolves the book named by BookName and passes it on unchecked; if GetBook returns
        ' Nothing, the overload throws when it reads the book's Name.
        contableBookInfo = contableBook.GetBook(CLS_CuentaContableBAL.BookName)

        Return GetHelp_CuentaFlujoNivel8(contableBookInfo)
    End Function

    ''' <summary>
    ''' Connstruye una ayuda para las cuentas de nivel 8 en la tabla eCuentaFlujo
    ''' sobre el libro de cuentas indicado
    ''' </summary>
    ''' <returns>Id de la ayuda</returns>
    Public Function GetHelp_CuentaFlujoNivel8(CuentaBookInfo As CLS_BookInfo) As Integer
        Try
            Dim flujoBookInfo As CLS_BookInfo
            Dim flujoBook As New CLS_Book
            Dim helpId As Integer
            ' The help itself is built on the book named by BookNameCuentaFlujo, while its filter
            ' comes from the account book passed in.
            flujoBookInfo = flujoBook.GetBook(BookNameCuentaFlujo)

            If flujoBookInfo IsNot Nothing Then

                ' Returns 0 without touching CuentaBookInfo when the BookNameCuentaFlujo book is
                ' missing or has no positive Id.
                If flujoBookInfo.Id > 0 Then

                    Dim estadarBal As New CLS_HELP
                    Dim header As New CLS_TabEstInfo
                    Dim resultList As List(Of CLS_TabEstInfo)

                    header.Description = ""
                    resultList = estadarBal.FindBy(header)

                    If resultList IsNot Nothing Then
                        If resultList.Count > 0 Then
                            helpId = resultList(0).Id
                            Return helpId
                        End If

                    End If

                    header.Field1 = "Id"
                    header.Field2 = "Codigo"
                    header.Field3 = "Descripcion"
                    header.Field4 = "Activo"
                    header.Header1 = "Id"
                    header.Header2 = "Codigo"
                    header.Header3 = "Descripcion"
                    header.Header4 = "Activo"
                    ' Table and code come from the BookNameCuentaFlujo book; for example, an Id of
                    ' 7 gives CLS_CUENTA_BAL7.
                    header.TableName = flujoBookInfo.HeaderTableName
                    header.Code = "CLS_CUENTA_BAL" & flujoBookInfo.Id.ToString
                    header.Status = CLS_TabEstInfo.eStatus.Active

                    ' The filter is requested by the account book's name, so a newly created
                    ' filter gets that book's template, not the template of the
                    ' BookNameCuentaFlujo book.
                    header.FilterId = Me.GetFilter_CuentaNivel8(CuentaBookInfo.Name)
                    ' Save stores the help with the filter id just obtained and returns the new
                    ' help's id.
                    helpId = estadarBal.Save(header)

                End If
            End If

            Return helpId
        Catch eError As Exception
            Throw eError
        End Try
    End Function

    ''' <summary>
    ''' Connstruye una ayuda para las cuentas en la tabla eCuentaFlujo
    ''' </summary>
    ''' <returns>Id de la ayuda</returns>
    Public Shared Function GetHelp_CuentaFlujo() As Integer
        Try
            Dim flujoBookInfo As CLS_BookInfo
            Dim flujoBook As New CLS_Book
            Dim helpId As Integer
            ' Same steps as the level 8 variant over the BookNameCuentaFlujo book, but shared and
            ' without a filter.
            flujoBookInfo = flujoBook.GetBook(BookNameCuentaFlujo)

            If flujoBookInfo IsNot Nothing Then

                If flujoBookInfo.Id > 0 Then

                    Dim estadarBal As New CLS_HELP
                    Dim header As New CLS_TabEstInfo
                    Dim resultList As List(Of CLS_TabEstInfo)

                    header.Description = ""
                    resultList = estadarBal.FindBy(header)

                    If resultList IsNot Nothing Then
                        If resultList.Count > 0 Then
                            helpId = resultList(0).Id
                            Return helpId
                        End If

                    End If

                    header.Field1 = "Id"
                    header.Field2 = "Codigo"
                    header.Field3 = "Descripcion"
                    header.Field4 = "Activo"
                    header.Header1 = "Id"
                    header.Header2 = "Codigo"
                    header.Header3 = "Descripcion"
                    header.Header4 = "Activo"
                    ' The help reads from the header table of the BookNameCuentaFlujo book.
                    header.TableName = flujoBookInfo.HeaderTableName
                    header.Code = "CLS_CUENTA_BAL" & flujoBookInfo.Id.ToString
                    header.Status = CLS_TabEstInfo.eStatus.Active

                    ' Saved with no FilterId assigned; the new help's id is returned, or 0 when
                    ' the book checks fail.
                    helpId = estadarBal.Save(header)

                End If
            End If

            Return helpId
        Catch eError As Exception
            Throw eError
        End Try
    End Function

#End Region

End Class
End Namespace
