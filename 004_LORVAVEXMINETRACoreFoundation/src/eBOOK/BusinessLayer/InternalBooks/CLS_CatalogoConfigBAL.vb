' Business-layer access to catalog configuration records. Each read, Delete and VerifyCodeField
' call is passed to one CLS_CatalogoConfigDAL instance, and Save chooses between insert and update
' on the record's Id. GetBookInfo maps a catalog configuration to its book in two steps: first to
' its tree-structure configuration, then to that configuration's BookId. Through IInternalBook the
' class also exposes fixed constants for name, description, version and the header-table flag,
' plus a five-field template. The connection string is stored only on the shared DAL instance, so
' the value set through ConnectionString is the one every data call uses.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook.BusinessLayer.InternalBooks
    Public Class CLS_CatalogoConfigBAL
        Inherits CLS_InternalBook
        Implements IInternalBook


        Public Const m_BookName As String = "iCatalogoConfig"
        Public Const m_BookDescription As String = "Configuracion de Catalogos"
        Public Const m_Version As String = "4.0.9.2"

        ''' <summary>
        ''' One DAL per business object. All data methods here go through it, and it also holds the
        ''' connection string.
        ''' </summary>
        Private DAL As New CLS_CatalogoConfigDAL

        Public Const m_FixedTableName As Boolean = True

        ''' <summary>
        ''' Holds no value of its own; it reads and writes DAL.ConnectionString, so a new value
        ''' takes effect for every later call on this object.
        ''' </summary>
        Public Overloads Property ConnectionString() As String
            Get
                Return DAL.ConnectionString
            End Get
            Set(ByVal Value As String)
                DAL.ConnectionString = Value
            End Set
        End Property


#Region "Seleccion de Entidades"

        Public Overloads Function GetEntityObject(ByVal Row As DataRow) As CLS_CatalogoConfigInfo
            Return DAL.GetEntityObject(Row)
        End Function

        Public Overloads Function GetEntityObject() As DataTable
            Return DAL.GetEntityObject()
        End Function

        Public Overloads Function GetEntityObject(ByVal Id As Integer) As CLS_CatalogoConfigInfo
            Return DAL.GetEntityObject(Id)
        End Function

        Public Overloads Function GetEntityObject(ByVal Code As String) As CLS_CatalogoConfigInfo
            Return DAL.GetEntityObject(Code)
        End Function

#End Region


#Region "Manipulacion de Entidades"

        ''' <summary>
        ''' Id 0 marks a new record: the result is whatever DAL.Insert returns. Any other Id is
        ''' updated in place and that same Id is returned. A Nothing argument does not pass the
        ''' first test, so it goes to the update branch.
        ''' </summary>
        Public Overloads Function Save(ByVal CatalogoConfigInfo As CLS_CatalogoConfigInfo) As Integer
            Try
                If Not CatalogoConfigInfo Is Nothing AndAlso CatalogoConfigInfo.Id = 0 Then
                    Return DAL.Insert(CatalogoConfigInfo)
                Else
                    DAL.Update(CatalogoConfigInfo)
                    Return CatalogoConfigInfo.Id
                End If
            Catch ex As Exception
                Console.WriteLine(ex.Message)
                Throw New Exception(ex.Message)
            End Try
        End Function

        Public Overloads Function Delete(ByVal Id As Integer) As Integer
            Return DAL.Delete(Id)
        End Function

        Public Overloads Function VerifyCodeField(ByVal Code As String) As Boolean
            Return DAL.VerifyCodeField(Code)
        End Function

#End Region

        ''' <summary>
        ''' Loads the record by Id and passes it to the overload below, which does the lookup.
        ''' </summary>
        Public Overloads Function GetBookInfo(ByVal IdCatalogo As Integer) As CLS_BookInfo

            Return GetBookInfo(GetEntityObject(IdCatalogo))

        End Function

        ''' <summary>
        ''' Follows CatalagoInfo.IdTreeConfig to a CLS_BookTreeStructCfgInfo and then that object's
        ''' BookId to the book. There are no checks for Nothing, so each lookup in the chain must
        ''' find its record.
        ''' </summary>
        Public Overloads Function GetBookInfo(ByVal CatalagoInfo As CLS_CatalogoConfigInfo) As CLS_BookInfo

            Dim TConfig As New CLS_BookTreeStructCfg

            Dim TInfo As CLS_BookTreeStructCfgInfo = TConfig.GetEntityObject(CatalagoInfo.IdTreeConfig)

            Dim BookObj As New CLS_Book

            Return BookObj.GetBook(TInfo.BookId)

        End Function

#Region "Interface"


        Public ReadOnly Property BookName() As String Implements IInternalBook.BookName
            Get
                Return m_BookName
            End Get
        End Property

        Public ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
            Get
                Return m_BookDescription
            End Get
        End Property

        Public ReadOnly Property Version() As String Implements IInternalBook.Version
            Get
                Return m_Version
            End Get
        End Property

        ''' <summary>
        ''' Returns the constant m_FixedTableName, which is always True.
        ''' </summary>
        Public ReadOnly Property FixedHeaderTable() As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return m_FixedTableName
            End Get
        End Property

        ''' <summary>
        ''' Builds the field layout in a fixed order. All fields sit at X 5, and Y goes up by 20 per
        ''' field (5, 25, 45, 65, 85), so they form one column. TabIndex values are 0, 5, 10, 15 and
        ''' 35.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct

            Dim Coll As New CLS_Template_Field_Collection

            Dim Item As CLS_Template_Fields


            ' Item gets a new instance before each block, so the collection holds five separate
            ' objects and later edits to Item do not change earlier entries.
            Item = New CLS_Template_Fields
            With Item
                .BaseField = 1                      '.- IdCatalogoConfig
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "ID"
                .FieldName = "Id"
                .FieldType = "int"
                .isMandatory = True
                .Letter = String.Empty
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 0
                Coll.Add(Item)
            End With


            Item = New CLS_Template_Fields
            With Item
                .BaseField = 2                      '.- Code
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Codigo"
                .FieldName = "Code"
                .FieldType = "string"
                .isMandatory = True
                .Letter = String.Empty
                .Length = 50
                .isMandatory = True
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 5
                Coll.Add(Item)
            End With

            Item = New CLS_Template_Fields
            With Item
                .BaseField = 3                      '.- Description
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Descripcion"
                .FieldName = "Description"
                .FieldType = "string"
                .isMandatory = False
                .Letter = String.Empty
                .Length = 500
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 10
                Coll.Add(Item)
            End With

            Item = New CLS_Template_Fields
            With Item
                ' This is the field that GetBookInfo follows to reach the tree configuration and
                ' then the book.
                .BaseField = 4                      '.- TreeStruct Configuration
                .Coord_X = 5
                .Coord_Y = 65
                .Description = "Configuracion de Frecuencias"
                .FieldName = "IdTreeConfig"
                .FieldType = "int"
                .isMandatory = True
                .Letter = "A"
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 15
                Coll.Add(Item)
            End With

            ' Unlike the others, this entry uses BaseField 0 instead of a value from 1 to 4, and
            ' its Letter is set to "X".
            Item = New CLS_Template_Fields
            With Item
                .BaseField = 0                      '.- Letra de Orden
                .Coord_X = 5
                .Coord_Y = 85
                .Description = "Letra de Orden"
                .FieldName = "Letter"
                .FieldType = "int"
                .isMandatory = False
                .Letter = "X"
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 35
                Coll.Add(Item)
            End With


            Return Coll

        End Function

#End Region

    End Class

End Namespace
