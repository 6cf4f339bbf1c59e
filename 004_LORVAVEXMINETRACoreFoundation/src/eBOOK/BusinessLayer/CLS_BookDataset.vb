Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Datasets

Namespace eBook.BusinessLayer
''' <summary>
''' Wraps the data-layer book dataset. Each setter also pushes its value down, so both objects stay
''' in step.
''' </summary>
Public Class CLS_BookDataset

    ''' <summary>The column of a requests row that the CRM client window (005 xCRC150011) sets to the saved client's id; its name is in no part (String.Empty).</summary>
    Public Const ColumnClientId As String = ""

    Private _BookDataset As DataLayer.Datasets.CLS_BookDataset
    Private _HeaderTable As DataTable
    ''' <summary>
    ''' Ejecuta una consulta sobre cualquier libro
    ''' </summary>
    ''' <value>Tabla filtrada por el usuario</value>
    ''' <returns>Tabla de Cabecera</returns>
    ''' <remarks>Se le debe suministrar el libro con el que se va a trabajar</remarks>
    Public Property HeaderTable() As DataTable
        Get
            Return _HeaderTable
        End Get
        Set(ByVal value As DataTable)
            _HeaderTable = value
            _BookDataset.HeaderTable = _HeaderTable
        End Set
    End Property

    Private _ConnectionString As String
    ''' <summary>
    ''' Permite obtener o permitir datos de conexión que son diferentes a la configuración por defecto de la aplicación
    ''' </summary>
    ''' <remarks>Generalmente esto sucede cuando se va a utilizar un esquema diferente al seleccionado por el búsqueda primaria de los usuarios.</remarks>
    Public Overloads Property ConnectionString() As String
        Get
            Return _ConnectionString
        End Get
        Set(ByVal value As String)
            _ConnectionString = value
            _BookDataset.ConnectionString = _ConnectionString
        End Set
    End Property

    Private _DetailsTable As DataTable
    ''' <summary>
    ''' si no ha seleccionado ninguna tabla de detalle, toma el libro de detalle que bien defininido y fue seleccionado teniendo en cuenta 
    ''' la columna principal del libro de cabecera
    ''' </summary>
    Public Property DetailsTable() As DataTable
        Get
            Return _DetailsTable
        End Get
        Set(ByVal value As DataTable)
            _DetailsTable = value
            _BookDataset.DetailsTable = _DetailsTable
        End Set
    End Property

    ''' <summary>
    ''' Only stored. It is never passed to the data layer.
    ''' </summary>
    Private _BookDS As DataSet
    ''' <summary>
    ''' Esta propiedad no es del programa solo esta aqui por compatibilidad antes se usaba un dataset y ahora no. Lo dejamos para que no exista problemas con otras soluciones
    ''' </summary>
    Public Property BookDataSet() As DataSet
        Get
            Return _BookDS
        End Get
        Set(ByVal value As DataSet)
            _BookDS = value
        End Set
    End Property

#Region "Constructors"
    Public Sub New(ByVal BookId As Integer)
        _BookDataset = New DataLayer.Datasets.CLS_BookDataset(BookId)
        ' _ConnectionString has not been assigned yet at this point. Set the ConnectionString
        ' property afterwards to change the data layer's connection.
        _BookDataset.ConnectionString = _ConnectionString
        _HeaderTable = _BookDataset.HeaderTable
    End Sub

    Public Sub New(ByVal BookId As Integer, ByVal DesiredFilter As String)
        _BookDataset = New DataLayer.Datasets.CLS_BookDataset(BookId, DesiredFilter)
        _BookDataset.ConnectionString = _ConnectionString
        _HeaderTable = _BookDataset.HeaderTable
    End Sub

    Public Sub New(ByVal BookId As Integer, ByVal DesiredFilter As String, ByVal OrderString As String, ByVal LoadDetails As Boolean)
        ' When LoadDetails is False, DetailsTable stays Nothing.
        If LoadDetails Then
            _BookDataset = New DataLayer.Datasets.CLS_BookDataset(BookId, DesiredFilter, OrderString, LoadDetails)
            _BookDataset.ConnectionString = _ConnectionString
            _HeaderTable = _BookDataset.HeaderTable
            _DetailsTable = _BookDataset.DetailsTable
        Else
            _BookDataset = New DataLayer.Datasets.CLS_BookDataset(BookId, DesiredFilter, OrderString)
            _BookDataset.ConnectionString = _ConnectionString
            _HeaderTable = _BookDataset.HeaderTable
        End If
    End Sub

    ''' <summary>
    ''' The connection is given to the data layer at construction, and _ConnectionString is recorded
    ''' so the getter matches.
    ''' </summary>
    Public Sub New(ByVal pConnectionString As String, ByVal BookId As Integer, ByVal DesiredFilter As String)
        _BookDataset = New DataLayer.Datasets.CLS_BookDataset(pConnectionString, BookId, DesiredFilter)
        _HeaderTable = _BookDataset.HeaderTable
        _ConnectionString = pConnectionString
    End Sub

    Public Sub New(ByVal BookName As String)
        _BookDataset = New DataLayer.Datasets.CLS_BookDataset(BookName)
        _BookDataset.ConnectionString = _ConnectionString
        _HeaderTable = _BookDataset.HeaderTable
    End Sub

    Public Sub New(ByVal BookName As String, ByVal DesiredFilter As String)
        _BookDataset = New DataLayer.Datasets.CLS_BookDataset(BookName, DesiredFilter)
        _BookDataset.ConnectionString = _ConnectionString
        _HeaderTable = _BookDataset.HeaderTable
    End Sub

    Public Sub New(ByVal BookId As Integer, ByVal DesiredFilter As String, ByVal OrderString As String)
        _BookDataset = New DataLayer.Datasets.CLS_BookDataset(BookId, DesiredFilter, OrderString)
        _BookDataset.ConnectionString = _ConnectionString
        _HeaderTable = _BookDataset.HeaderTable
    End Sub

    Public Sub New(ByVal BookName As String, ByVal DesiredFilter As String, ByVal OrderString As String)
        _BookDataset = New DataLayer.Datasets.CLS_BookDataset(BookName, DesiredFilter, OrderString)
        _BookDataset.ConnectionString = _ConnectionString
        _HeaderTable = _BookDataset.HeaderTable
    End Sub

    ''' <summary>
    ''' pConnectionString goes to the data layer here and is recorded, so the ConnectionString property
    ''' matches.
    ''' </summary>
    Public Sub New(ByVal BookId As Integer, ByVal DesiredFilter As String, ByVal OrderString As String, ByVal pConnectionString As String)
        _BookDataset = New DataLayer.Datasets.CLS_BookDataset(BookId, DesiredFilter, OrderString, pConnectionString)
        _HeaderTable = _BookDataset.HeaderTable
        _ConnectionString = pConnectionString
    End Sub

    Public Sub New(ByVal BookName As String, ByVal DesiredFilter As String, ByVal OrderString As String, ByVal pConnectionString As String)
        _BookDataset = New DataLayer.Datasets.CLS_BookDataset(BookName, DesiredFilter, OrderString, pConnectionString)
        _HeaderTable = _BookDataset.HeaderTable
        _ConnectionString = pConnectionString
    End Sub

    ''' <summary>
    ''' The data layer works inside the caller's transaction. Committing or rolling back stays with
    ''' the caller.
    ''' </summary>
    Public Sub New(ByVal BookName As String, ByVal DesiredFilter As String, ByVal Transaction As CLS_SqlCommandWithTransaction)
        _BookDataset = New DataLayer.Datasets.CLS_BookDataset(BookName, DesiredFilter, Transaction)
        _HeaderTable = _BookDataset.HeaderTable
    End Sub
#End Region

#Region "Abstract Methods"

    ''' <summary>
    ''' Default logic when you try update a table
    ''' </summary>
    Public Sub Update()
        ' A failure is written to the console and rethrown as a plain Exception that carries only
        ' the formatted message.
        Try
            If _BookDataset IsNot Nothing Then
                _BookDataset.Update()
            End If
        Catch ex As Exception
            Dim message As String = String.Format(MessageLanguages.MsgError_UpdateTable4ID, ex.Message)
            Console.WriteLine(message)
            Throw New Exception(message)
        End Try
    End Sub

    ''' <summary>
    ''' Same error handling as Update(), with the data-layer update run in the given transaction.
    ''' </summary>
    Public Sub Update(ByVal Transaction As CLS_SqlCommandWithTransaction)
        Try
            If _BookDataset IsNot Nothing Then
                _BookDataset.Update(Transaction)
            End If
        Catch ex As Exception
            Dim message As String = String.Format(MessageLanguages.MsgError_UpdateTable4ID, ex.Message)
            Console.WriteLine(message)
            Throw New Exception(message)
        End Try
    End Sub

    ''' <summary>
    ''' predefinedFilter is passed unchanged to the data layer. Errors are reported like Update.
    ''' </summary>
    Public Sub FillTable(ByVal predefinedFilter As String)
        Try
            'Cargo la tabla con todos los registros
            If _BookDataset IsNot Nothing Then
                _BookDataset.FillTable(predefinedFilter)
            End If
        Catch ex As Exception
            Dim message As String = String.Format(MessageLanguages.MsgError_PreFillTable, ex.Message)
            Console.WriteLine(message)
            Throw New Exception(message)
        End Try
    End Sub

#End Region

End Class
End Namespace
