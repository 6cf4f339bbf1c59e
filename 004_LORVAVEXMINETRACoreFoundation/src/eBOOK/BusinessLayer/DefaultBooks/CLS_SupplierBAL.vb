' Business logic for the supplier book, built on a supplier data-access object. Fetch, search,
' update and save calls mostly create a fresh DAO and copy in the connection string kept by the
' DataAccessObject field. The transactional FindBy instead hands its DAO the caller's transaction.
' The class also provisions defaults on first use: a subset, an integrador configuration linked to
' that subset, and an end-user tab. It builds the book structures for the supplier and end-user
' books, and finds or creates the help entry for fiscal-data titles.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Namespace eBook.BusinessLayer.DefaultBooks

Public Class CLS_SupplierBAL
    Inherits CLS_BaseDefaultBook

    ''' <summary>
    ''' Name used with CLS_Book.GetId when provisioning defaults; structure building and Book_Name
    ''' use CLS_Book.BookName_Supplier instead.
    ''' </summary>
    Public Const BookName As String = "eSupplier"
    ''' <summary>
    ''' Holds the connection string behind the ConnectionString property; Save swaps in a new DAO
    ''' carrying the same string, so the value survives.
    ''' </summary>
    Private DataAccessObject As New eBOOK.DataLayer.DefaultBooks.CLS_SupplierDAO

    ' REPRESENTAN RECURSOS QUE DEBEN CREARSE
    ' LLAVE DE LA TABLA GLOBAL DE SUBCONJUNTOS (eBook.tElementos)
    Public Const m_DefaultIntegradorCode As String = "eIntegradorProveedores"
    ''' <summary>
    ''' Code looked up and assigned by GetOrCreateDefaultSubset, so repeated calls find the subset
    ''' created by the first one.
    ''' </summary>
    Public Const m_DefaultSubsetCode As String = "eSubconjuntoProveedores"
    ''' <summary>
    ''' Stamped on the supplier template built in GetBookStructure.
    ''' </summary>
    Public Const TemplateVersion As String = "4.1.5.9"

    Public Property ConnectionString() As String
        Get
            ' Reads through to the DAO field, so the value lives in the DAO, not in this class.
            Return DataAccessObject.ConnectionString
        End Get
        Set(ByVal value As String)
            DataAccessObject.ConnectionString = value
        End Set
    End Property

    ''' <summary>
    ''' Creates a new DAO per call rather than using the field, which only serves as a holder for
    ''' the connection string.
    ''' </summary>
    Public Function GetSupplier(Id As Integer) As CLS_SupplierInfo
        Dim DAO As New CLS_SupplierDAO
        DAO.ConnectionString = ConnectionString
        Return DAO.GetEntityObject(Id)
    End Function


    Public Function GetEntityObjectByRfc(Rfc As String) As CLS_SupplierInfo
        Dim DAO As New CLS_SupplierDAO
        DAO.ConnectionString = ConnectionString
        Return DAO.GetEntityObjectByRfc(Rfc)
    End Function

    Public Function GetSuppliers() As List(Of CLS_SupplierInfo)
        Dim DAO As New CLS_SupplierDAO
        DAO.ConnectionString = ConnectionString
        Return DAO.GetEntityObjects
    End Function

    ''' <summary>
    ''' Returns whatever integer the DAO's UpdateObservacion produces, unchanged.
    ''' </summary>
    Public Function UpdateObservacion(id As Integer, observ As String) As Integer
        Dim DAO As New CLS_SupplierDAO
        DAO.ConnectionString = ConnectionString
        Return DAO.UpdateObservacion(id, observ)
    End Function

    ''' <summary>
    ''' Id 0 marks a new record and goes to Insert; any other Id, negative ones included, goes to
    ''' Update. The DAO's return value is passed back as is.
    ''' </summary>
    Public Function Save(SupplierInfo As CLS_SupplierInfo) As Integer
        Try
            Dim DAO As New CLS_SupplierDAO
            DAO.ConnectionString = ConnectionString
            ' The field is replaced, but since the new DAO got the old connection string,
            ' ConnectionString still returns the same value afterwards.
            Me.DataAccessObject = DAO
            'tomamos el valor del id
            If SupplierInfo.Id = 0 Then
                Return Me.DataAccessObject.Insert(SupplierInfo)
            Else
                Return Me.DataAccessObject.Update(SupplierInfo)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Function FindBy(SupplierInfo As CLS_SupplierInfo) As List(Of CLS_SupplierInfo)
        Dim DAO As New CLS_SupplierDAO
        DAO.ConnectionString = ConnectionString
        Return DAO.FindBy(SupplierInfo)
    End Function

    ''' <summary>
    ''' The DAO receives the caller's transaction instead of a connection string, so the search runs
    ''' inside that open transaction.
    ''' </summary>
    Public Function FindBy(SupplierInfo As CLS_SupplierInfo, Transaction As CLS_SqlCommandWithTransaction) As List(Of CLS_SupplierInfo)
        Dim DAO As New CLS_SupplierDAO
        DAO.Transaction = Transaction
        Return DAO.FindBy(SupplierInfo)
    End Function

#Region "Creación del paquete de configuraciones predeterminado"
    ''' <summary>
    ''' Returns the stored subset when one exists under the default code. Otherwise it creates one
    ''' only if the book named by BookName has an Id above 0; when it doesn't, the result is
    ''' Nothing.
    ''' </summary>
    Public Function GetOrCreateDefaultSubset() As CLS_SubsetInfo
        Dim SubsetInfoResult As CLS_SubsetInfo = Nothing
        Dim SubsetBAL As New InternalBooks.CLS_SubSet
        Dim SubsetInfo As CLS_SubsetInfo = SubsetBAL.GetSubSetConfiguration(m_DefaultSubsetCode)
        If Not SubsetInfo Is Nothing Then
            SubsetInfoResult = SubsetInfo
        Else
            Dim BookBAL As New eBOOK.BusinessLayer.CLS_Book
            Dim CurrentBookId As Integer = BookBAL.GetId(BookName)
            If CurrentBookId > 0 Then
                SubsetInfo = New CLS_SubsetInfo
                With SubsetInfo
                    .AllowEdit = True
                    .AllowNew = True
                    .Code = m_DefaultSubsetCode
                    .DisplayEmailButton = True
                    .DisplayExcelButton = True
                    .DisplayPreviewButton = True
                    .SourceId = CurrentBookId
                    .SourceType = CLS_SubsetInfo.eSubSetSourceType.Book
                    .Title = "Subconjunto Predeterminado de " & BookName
                    ' Assigning Save's result gives the returned object its stored Id, which the
                    ' integrador link later relies on.
                    .Id = SubsetBAL.Save(SubsetInfo)
                End With
                SubsetInfoResult = SubsetInfo
            End If
        End If
        Return SubsetInfoResult
    End Function

    ''' <summary>
    ''' An existing configuration counts only when its Id is above 0. An object returned with Id 0
    ''' or less is reused and filled in rather than replaced. Creation also links the default subset
    ''' and adds the end-user tab when that book exists.
    ''' </summary>
    Public Function GetOrCreateDefaultIntegrador() As CLS_IntegradorConfigInfo
        Dim IntegradorConfigResult As CLS_IntegradorConfigInfo = Nothing
        Dim IntegradorConfigBAL As New CLS_IntegradorConfigBAL
        Dim IntegradorConfigInfo As CLS_IntegradorConfigInfo = IntegradorConfigBAL.GetEntityObject(m_DefaultIntegradorCode)
        If Not IntegradorConfigInfo Is Nothing Then
            If IntegradorConfigInfo.Id > 0 Then
                IntegradorConfigResult = IntegradorConfigInfo
            End If
        End If
        'si no existe ninguna configuracion de integrador y no hay un error en la busqueda
        If IntegradorConfigResult Is Nothing Then
            Dim BookBAL As New eBOOK.BusinessLayer.CLS_Book
            Dim CurrentBookId As Integer = BookBAL.GetId(BookName)
            If CurrentBookId > 0 Then
                ' A new object is made only when the lookup returned Nothing, keeping any instance
                ' the lookup gave back.
                If IntegradorConfigInfo Is Nothing Then IntegradorConfigInfo = New CLS_IntegradorConfigInfo
                IntegradorConfigInfo.BookId = CurrentBookId
                IntegradorConfigInfo.Clave = m_DefaultIntegradorCode
                IntegradorConfigInfo.Descripcion = "Integrador de proveedores base"
                IntegradorConfigInfo.Nombre = "Integrador de proveedores"
                IntegradorConfigInfo.UsarAgenda = True
                IntegradorConfigInfo.Id = IntegradorConfigBAL.Save(IntegradorConfigInfo)
                'obtenemos el subconjunto predeterminado 
                Dim DefaultSubset As CLS_SubsetInfo = GetOrCreateDefaultSubset()
                'se enlaza la configuración con el subconjunto 
                Dim IntegradorSubconjuntoBAL As New CLS_SubConjuntosIntegradorBAL
                ' Links the new configuration to the default subset by Id and copies its Title as
                ' the display name.
                Dim IntegradorSubconjuntoInfo As New CLS_SubConjuntosIntegradorInfo With {.IntegradorId = IntegradorConfigInfo.Id,
                                                                                          .SubconjuntoId = DefaultSubset.Id,
                                                                                          .SubconjuntoName = DefaultSubset.Title}
                IntegradorSubconjuntoBAL.Save(IntegradorSubconjuntoInfo)

                'creamos la pestaña principal de usuarios
                Dim EndUserBookId As Integer = BookBAL.GetId(EndUser.BookName)
                ' The end-user tab is added only when the end-user book is registered; otherwise
                ' the configuration is returned without it.
                If EndUserBookId > 0 Then
                    Dim tmBal As New CLS_IntegradorPestanasBAL
                    Dim tmInfo As New CLS_IntegradorPestanasInfo With {.BookId = EndUserBookId, .IdConfiguracion = IntegradorConfigInfo.Id}
                    ' The search filters by end-user book and configuration Id, so a tab already
                    ' present for this pair is not duplicated.
                    Dim tmInfoList As List(Of CLS_IntegradorPestanasInfo) = tmBal.FindBy(tmInfo)
                    If tmInfoList Is Nothing OrElse tmInfoList.Count <= 0 Then
                        tmInfo.BookId = EndUserBookId
                        tmInfo.IdConfiguracion = IntegradorConfigInfo.Id
                        tmInfo.OrderIndex = 1
                        tmInfo.PageDescription = "Tabla de Usuarios Finales"
                        tmInfo.PageName = "Usuarios Finales"
                        tmInfo.RelationFieldName = "Cliente"
                        ' Each row ties to one related entity through the Cliente field.
                        tmInfo.RelationType = CLS_IntegradorPestanasInfo.eRelationType.UniqueEntity
                        tmBal.Save(tmInfo)
                    End If
                End If
                IntegradorConfigResult = IntegradorConfigInfo
            End If
        End If
        Return IntegradorConfigResult
    End Function
#End Region


    ''' <summary>
    ''' Describes the supplier book for creation: folios start at 1, status is Pendiente and the
    ''' last user is the global session login. The template reuses the client field collection.
    ''' </summary>
    Public Function GetBookStructure(AssemblyName As String) As CLS_BookStructure
        Try
            Dim name As String = CLS_Book.BookName_Supplier
            Dim content As New eBook.EntityObjects.CLS_BookInfo
            content.ActualFolio = 1
            content.InitialFolio = 1
            content.LastUser = [GLOBAL].gUsuario.Login
            content.Name = CLS_Book.BookName_Supplier
            content.Description = "Catálogo de Proveedores"
            content.Status = eBook.EntityObjects.CLS_BookInfo.eStatus.Pendiente
            Dim template As New CLS_Template
            With template
                .Description = "Proveedores, su registro como Proveedor le permitirá enviar cotizaciones de los productos o servicios relacionados a este Proveedor"
                .Fields = eBOOK.BusinessLayer.DefaultBooks.Client.ClientsFieldCollection()
                .Version = CLS_SupplierBAL.TemplateVersion
            End With
            Return New CLS_BookStructure(AssemblyName, content, name, template)
        Catch ex As Exception
            ' The original exception is logged to the console, then replaced by a new Exception
            ' with only its message text; it is not attached as the inner exception.
            Dim Message As String = String.Format("Ocurrió un error inesperado al obtener el template del libro: {0}", ex.Message)
            Console.WriteLine(Message)
            Throw New Exception(Message)
        End Try
    End Function

    ''' <summary>
    ''' Same construction as GetBookStructure, but name, description, fields and version all come
    ''' from EndUser.
    ''' </summary>
    Public Function GetBookStructureSupplierUsers(AssemblyName As String) As CLS_BookStructure
        Try
            Dim name As String = EndUser.BookName
            Dim content As New eBook.EntityObjects.CLS_BookInfo
            content.ActualFolio = 1
            content.InitialFolio = 1
            content.LastUser = [GLOBAL].gUsuario.Login
            content.Name = EndUser.BookName
            content.Description = EndUser.Book_Description
            content.Status = eBook.EntityObjects.CLS_BookInfo.eStatus.Pendiente
            Dim template As New CLS_Template
            With template
                .Description = "Listado de los Usuarios Finales relacionados con un Proveedor"
                .Fields = EndUser.EndUserFieldCollection()
                .Version = EndUser.TemplateVersion
            End With
            Return New CLS_BookStructure(AssemblyName, content, name, template)
        Catch ex As Exception
            Dim Message As String = String.Format("Ocurrió un error inesperado al obtener el template del libro: {0}", ex.Message)
            Console.WriteLine(Message)
            Throw New Exception(Message)
        End Try
    End Function

    ''' <summary>
    ''' Result is never assigned, so the function returns the Boolean default, False.
    ''' </summary>
    Public Shared Function VerifyData() As Boolean
        Dim Result As Boolean
        Return Result
    End Function

    ''' <summary>
    ''' Returns 0 when the supplier book has no Id above 0. Otherwise it returns the first help
    ''' entry whose description matches, or saves a new one. Because the saved record keeps the same
    ''' Description, later calls find it instead of creating another.
    ''' </summary>
    Public Shared Function GetSupplierHelpConfiguration() As Integer
        Try
            Dim HelpId As Integer
            Dim SupplierBookInfo As CLS_BookInfo = (New CLS_Book).GetBook(CLS_Book.BookName_Supplier)
            If SupplierBookInfo.Id > 0 Then
                Dim CurrentHelpBAL As New CLS_HELP
                Dim FilterInfo As New CLS_TabEstInfo
                With FilterInfo
                    .Description = "Titulos de datos fiscales"
                End With
                Dim HelpList As List(Of CLS_TabEstInfo) = CurrentHelpBAL.FindBy(FilterInfo)
                If (Not (HelpList Is Nothing)) AndAlso (HelpList.Count > 0) Then
                    HelpId = HelpList.Item(0).Id
                Else
                    With FilterInfo
                        .Field1 = "Títulos"
                        .Field2 = "Sub-Títulos"
                        ' The code embeds the book Id; for a book Id of 12 it becomes
                        ' "eHConfiguration_12".
                        .Code = String.Format("eHConfiguration_{0}", SupplierBookInfo.Id.ToString)
                        .Header1 = "Títulos"
                        .Header2 = "Sub-Títulos"
                        ' Points the help entry at the supplier book's header table.
                        .TableName = SupplierBookInfo.HeaderTableName
                        HelpId = CurrentHelpBAL.Save(FilterInfo)
                    End With
                End If
            End If
            Return HelpId
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Reports the shared CLS_Book constant rather than the BookName constant declared here.
    ''' </summary>
    Public Overrides ReadOnly Property Book_Name() As String
        Get
            Return eBOOK.BusinessLayer.CLS_Book.BookName_Supplier
        End Get
    End Property

    ''' <summary>
    ''' Overridden with an empty body, so help verification for fields does nothing for this book.
    ''' </summary>
    Public Overrides Sub VerifyHelpinFields()
    End Sub
End Class
End Namespace
