Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.BusinessLayer.InternalBooks

    ''' <summary>
    ''' Clase de la capa de negocios para el libro interno iCicloDocDescartado.
    ''' </summary>
    Public Class CLS_CicloDocDescartadoBAL
        Inherits CLS_InternalBook
        Implements IInternalBook

#Region "Variables"
        ''' <summary>
        ''' Reported through the BookName property and fixed for every instance of the book.
        ''' </summary>
        Public Const m_BookName As String = "iCicloDocDescartado"
        Public Const m_BookDescription As String = "Documentos descartados."
        Public Const m_Version As String = "4.4.6.0"

        ''' <summary>
        ''' Objeto que contiene las propiedades del documento.
        ''' </summary>
        Private _CicloDocDescartadoDAL As New CLS_CicloDocDescartadoDAL
        ''' <summary>
        ''' Returned by FixedHeaderTable; True means the book's table keeps the same name.
        ''' </summary>
        Public Const m_FixedTableName As Boolean = True
#End Region


#Region "Propiedades"

        ''' <summary>
        ''' Obtiene o establece una instrucción de conexión que usa una cadena de conexión de proveedor
        ''' </summary>
        Public Property ConnectionString() As String
            Get
                Return _CicloDocDescartadoDAL.ConnectionString
            End Get
            Set(value As String)
                ' The connection string is stored only in the data-access object, so it must be
                ' set before any fetch, save or delete.
                _CicloDocDescartadoDAL.ConnectionString = value
            End Set
        End Property

#End Region


#Region "Métodos"

        ''' <summary>
        ''' Devuelve un objeto CicloDocDescartadoInfo
        ''' </summary>
        ''' <param name="Row" cref="DataRow">Fila</param>
        ''' <returns>objeto CicloDocDescartadoInfo</returns>
        Public Overloads Function GetEntityObject(ByVal Row As DataRow) As CLS_CicloDocDescartadoInfo
            Return _CicloDocDescartadoDAL.GetEntityObject(Row)
        End Function


        ''' <summary>
        ''' Devuelve un data table con los datos de la tabla
        ''' </summary>
        ''' <returns>Datatable con los registros de la tabla</returns>
        Public Overloads Function GetEntityObject() As DataTable
            ' This overload returns the whole table as a DataTable rather than entity objects.
            Return _CicloDocDescartadoDAL.GetEntityObject
        End Function

        ''' <summary>
        ''' Devuelve un objeto CicloDocDescartadoInfo
        ''' </summary>
        ''' <param name="Id" cref="integer">Identificador del documento</param>
        ''' <returns>objeto CicloDocDescartadoInfo</returns>
        Public Overloads Function GetEntityObject(ByVal Id As Integer) As CLS_CicloDocDescartadoInfo
            Return _CicloDocDescartadoDAL.GetEntityObject(Id)
        End Function

        ''' <summary>
        ''' Devuelve un objeto CicloDocDescartadoInfo
        ''' </summary>
        ''' <param name="Code" cref="String">Codigo del documento</param>
        ''' <returns>objeto CicloDocDescartadoInfo</returns>
        Public Overloads Function GetEntityObject(Code As String) As CLS_CicloDocDescartadoInfo
            ' Code must be text that CInt can convert: "abc" throws InvalidCastException, and
            ' "7.5" becomes 8 because CInt rounds halves to even ("6.5" gives 6).
            Return _CicloDocDescartadoDAL.GetEntityObject(CInt(Code))
        End Function

        ''' <summary>
        ''' Guarda un nuevo registro sobre la tabla de base de datos
        ''' </summary>
        ''' <param name="CicloDocDescartadoInfo">Objeto con los datos que desea almacenar</param>
        Public Overloads Function Save(ByVal CicloDocDescartadoInfo As CLS_CicloDocDescartadoInfo) As Integer
            ' A zero Id marks a record that has never been stored, so it is inserted and the Id
            ' from Insert is returned. Any other Id is updated in place and returned unchanged.
            If ((Not CicloDocDescartadoInfo Is Nothing) AndAlso (CicloDocDescartadoInfo.Id = 0)) Then
                Return _CicloDocDescartadoDAL.Insert(CicloDocDescartadoInfo)
            Else
                _CicloDocDescartadoDAL.Update(CicloDocDescartadoInfo)
                Return CicloDocDescartadoInfo.Id
            End If
        End Function

        ''' <summary>
        ''' Borra un registro de la base de datos
        ''' </summary>
        ''' <param name="Id">Identificador del documento</param>
        Public Overloads Function Delete(ByVal Id As Integer) As Integer
            ' The record is chosen by Id only, and the data layer's result is passed straight
            ' back.
            Return _CicloDocDescartadoDAL.Delete(Id)
        End Function

#End Region

#Region "IInternalBook"

        ''' <summary>
        ''' Obtiene el nombre del libro
        ''' </summary>
        Public ReadOnly Property BookName() As String Implements BusinessLayer.InternalBooks.IInternalBook.BookName
            Get
                Return m_BookName
            End Get
        End Property

        ''' <summary>
        ''' Obtiene la descripción del libro
        ''' </summary>
        Public ReadOnly Property BookDescription() As String Implements BusinessLayer.InternalBooks.IInternalBook.BookDescription
            Get
                Return m_BookDescription
            End Get
        End Property

        ''' <summary>
        ''' Obtiene la versión del libro
        ''' </summary>
        Public ReadOnly Property Version() As String Implements BusinessLayer.InternalBooks.IInternalBook.Version
            Get
                Return m_Version
            End Get
        End Property

        ''' <summary>
        ''' Obtiene la instruccion de que si la tabla del libro tendrà el mismo nombre o no
        ''' </summary>
        Public ReadOnly Property FixedHeaderTable() As Boolean Implements BusinessLayer.InternalBooks.IInternalBook.FixedHeaderTable
            Get
                Return m_FixedTableName
            End Get
        End Property

        ''' <summary>
        ''' Obtiene la estructura que tendrán los campos de las plantillas o documentos
        ''' creados con este tipo de objeto.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements BusinessLayer.InternalBooks.IInternalBook.GetTemplateFieldStruct
            'Inicializamos la colección
            Dim objItems As New CLS_Template_Field_Collection

            'Inicializamos el objeto que contiene informaciòn de cada campo
            Dim objItem As New CLS_Template_Fields


            'Campo del codigo del documento
            objItem.BaseField = 1
            ' Fields stack vertically at X 5, this one at Y 5 and the next at Y 25, a 20-unit gap.
            ' Their tab order is 5 then 10.
            objItem.Coord_X = 5
            objItem.Coord_Y = 5
            objItem.Description = "Código del documento"
            objItem.FieldName = "Código del documento"
            objItem.FieldType = "TEXTO"
            ' Both fields are mandatory, editable text of up to 50 characters in section "E".
            objItem.isMandatory = True
            objItem.Letter = String.Empty
            objItem.Length = 50
            objItem.Read_Only = False
            objItem.SectionType = "E"c
            objItem.TabIndex = 5
            objItems.Add(objItem)

            'Nombre del documento
            objItem = New CLS_Template_Fields
            objItem.BaseField = 2
            objItem.Coord_X = 5
            objItem.Coord_Y = 25
            objItem.Description = "Nombre del documento"
            objItem.FieldName = "Nombre del documento"
            objItem.FieldType = "TEXTO"
            objItem.isMandatory = True
            objItem.Letter = String.Empty
            objItem.Length = 50
            objItem.Read_Only = False
            objItem.SectionType = "E"c
            objItem.TabIndex = 10
            objItems.Add(objItem)

            Return objItems
        End Function

        ''' <summary>
        '''  Retorna la informacion del documento que se descartó
        ''' </summary>
        ''' <param name="IdDocumento">Identificador del documento</param>
        ''' <param name="BookId">Identificador del libro</param>
        Public Function CreateDescartado(ByVal IdDocumento As Integer, ByVal BookId As Integer) As eBook.EntityObjects.InternalBooks.CLS_CicloDocDescartadoInfo
            ' Only the document and book ids are filled in. Nothing reaches the database until the
            ' object is passed to Save.
            Dim dato As New eBook.EntityObjects.InternalBooks.CLS_CicloDocDescartadoInfo
            With dato
                .IdDocumento = IdDocumento
                .BookId = BookId
            End With
            Return dato
        End Function
#End Region

    End Class

End Namespace
