' Exposes contact-directory configuration records as an internal book by forwarding lookups,
' validation, deletion and help-table queries to one data-access object that is created in the
' constructor and holds the connection string. Save validates a record and then chooses between
' insert and update by its Id. GetOrInstallDefaultDirectory returns the default directory's Id
' and, when that record is missing, first makes sure a backing book exists and then inserts a
' default record. GetTemplateFieldStruct describes the header fields of the book's form. The book
' name, description, version and fixed-header flag are returned from constants.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks
Namespace eBook.BusinessLayer.InternalBooks
Public Class CLS_ContactDirectoryConfigBAL
    Inherits CLS_InternalBook
    Implements IInternalBook
    Public Const m_BookName As String = "iDirectoryConfig"
    Public Const m_BookDescription As String = "Configuracion de Directorios"
    Public Const m_Version As String = "4.2.0.0"
    ''' <summary>
    ''' The configuration lookups and writes in this class go through this single instance, so they
    ''' all share the connection string held on it.
    ''' </summary>
    Private WithEvents m_ConfigDirectoryDAL As CLS_ContactDirectoryConfigDAL

    ''' <summary>
    ''' Serves as both the configuration code searched for and the book code passed to GetBookId
    ''' when installing the default directory.
    ''' </summary>
    Public Const m_DefaultDirectory As String = "iDirectorioSistema"

    Public Sub New()
        m_ConfigDirectoryDAL = New CLS_ContactDirectoryConfigDAL
    End Sub
    ''' <summary>
    ''' The value is kept on the data-access object rather than in this class;
    ''' GetOrInstallDefaultDirectory also hands it to CLS_Conf_Bloq.
    ''' </summary>
    Property ConnectionString() As String
        Get
            Return m_ConfigDirectoryDAL.ConnectionString
        End Get
        Set(ByVal Value As String)
            m_ConfigDirectoryDAL.ConnectionString = Value
        End Set
    End Property
    ''' <summary>
    ''' The three overloads differ only in the key passed to the data layer: a data row, a numeric
    ''' Id or a directory code.
    ''' </summary>
    Public Function GetDirectoryConfig(ByVal Row As DataRow) As CLS_ContactDirectoryConfigInfo
        Return m_ConfigDirectoryDAL.GetDirectoryConfig(Row)
    End Function
    Public Function GetDirectoryConfig(ByVal Id As Integer) As CLS_ContactDirectoryConfigInfo
        Return m_ConfigDirectoryDAL.GetDirectoryConfig(Id)
    End Function
    Public Function GetDirectoryConfig(ByVal Code As String) As CLS_ContactDirectoryConfigInfo
        Return m_ConfigDirectoryDAL.GetDirectoryConfig(Code)
    End Function
    Public Function ConfigurationIsValid(ByVal ConfigurationInfo As CLS_ContactDirectoryConfigInfo) As Boolean
        Return m_ConfigDirectoryDAL.ConfigurationIsValid(ConfigurationInfo)
    End Function
    Public Function Delete(ByVal ConfigurationID As Integer) As Integer
        Return m_ConfigDirectoryDAL.Delete(ConfigurationID)
    End Function
    Public Function GetId(ByVal DirectoryCode As String) As Integer
        Return m_ConfigDirectoryDAL.GetId(DirectoryCode)
    End Function
    Public Function GetSimpleHelpTable() As DataTable
        Return m_ConfigDirectoryDAL.GetSimpleHelpTable()
    End Function
    Public Function FindBy(ByVal DirectoryConfigInfo As CLS_ContactDirectoryConfigInfo) As List(Of CLS_ContactDirectoryConfigInfo)
        Return m_ConfigDirectoryDAL.FindBy(DirectoryConfigInfo)
    End Function
    ''' <summary>
    ''' Returns whatever Insert or Update returns; when the argument is Nothing or fails
    ''' ConfigurationIsValid, no Return runs and the Integer result is 0.
    ''' </summary>
    Public Function Save(ByVal DirectoryConfigurationInfo As CLS_ContactDirectoryConfigInfo) As Integer
        Try
            If DirectoryConfigurationInfo IsNot Nothing AndAlso ConfigurationIsValid(DirectoryConfigurationInfo) Then
                ' An Id of 0 marks a new record, so Id 0 inserts and, for example, Id 7 updates.
                If DirectoryConfigurationInfo.Id = 0 Then
                    Return m_ConfigDirectoryDAL.Insert(DirectoryConfigurationInfo)
                Else
                    Return m_ConfigDirectoryDAL.Update(DirectoryConfigurationInfo)
                End If
            End If
        Catch ex As Exception
            ' The error text goes to the console, and the caller then receives a plain Exception
            ' that carries only the original message.
            Console.WriteLine(String.Format("Ocurrió un error al intentar guadar la estructura del libro. {0}", ex.Message))
            Throw New Exception(ex.Message)

        End Try
    End Function

#Region " Propiedades de la instancia "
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
#End Region

    ''' <summary>
    ''' Only reads the record; unlike GetOrInstallDefaultDirectory, it never creates anything when
    ''' the record is absent.
    ''' </summary>
    Public Function GetDefaultDirectoryConfig() As CLS_ContactDirectoryConfigInfo
        Return GetDirectoryConfig(m_DefaultDirectory)
    End Function
    Public Function GetOrInstallDefaultDirectory() As Integer
        Dim LocalDirectoryConfigInfo As CLS_ContactDirectoryConfigInfo = m_ConfigDirectoryDAL.GetDirectoryConfig(m_DefaultDirectory)
        ' A found record whose Id is 0 or less is treated as missing, so installation continues
        ' below.
        If LocalDirectoryConfigInfo IsNot Nothing Then
            If LocalDirectoryConfigInfo.Id > 0 Then
                Return LocalDirectoryConfigInfo.Id
            End If
        End If
        ' The book is looked up by the default directory code through a fresh CLS_Conf_Bloq that
        ' shares this class's connection string.
        Dim lintIdLocalBook As Integer = (New CLS_Conf_Bloq With {.ConnectionString = ConnectionString}).GetBookId(m_DefaultDirectory)
        Select Case lintIdLocalBook
            ' A result of 0 or less means no book was found, so the end-user structure for
            ' m_BookName is passed to VerifyBookStruct, and its return value is used as the book
            ' Id.
            Case Is <= 0
                Dim lobjAdminBook As CLS_Book = New CLS_Book
                Dim lobjEndUserObj As New EndUser
                Dim lobjEndUserBookStruct As CLS_BookStructure = lobjEndUserObj.GetEndUserBookStructure(m_BookName)
                lintIdLocalBook = lobjAdminBook.VerifyBookStruct(lobjEndUserBookStruct, False)
        End Select
        ' The Id is checked again because VerifyBookStruct can also return 0 or less, and then no
        ' record can be linked to a book.
        If lintIdLocalBook > 0 Then

            LocalDirectoryConfigInfo = New CLS_ContactDirectoryConfigInfo
            ' For example, when the book Id is 12, a record with BookId 12 and the default code is
            ' inserted.
            LocalDirectoryConfigInfo.BookId = lintIdLocalBook
            LocalDirectoryConfigInfo.Code = m_DefaultDirectory
            LocalDirectoryConfigInfo.Description = "Directorio del sistema Ejemplo"
            LocalDirectoryConfigInfo.Name = "DirSistema"
            ' The caller gets the value returned by Insert, not an Id read back from a lookup.
            Return m_ConfigDirectoryDAL.Insert(LocalDirectoryConfigInfo)
        Else
            Throw New Exception("El libro de usuario final que administra la información de contactos no está instalado.")
        End If
    End Function

    ''' <summary>
    ''' Same help table as the parameterless overload, but the data layer is given a book Id to
    ''' narrow it.
    ''' </summary>
    Public Function GetSimpleHelpTable(ByVal Bookid As Integer) As DataTable
        Return m_ConfigDirectoryDAL.GetSimpleHelpTable(Bookid)
    End Function
  
    ''' <summary>
    ''' Returns the constant declared just below, so the value is True for every instance.
    ''' </summary>
    Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
        Get
            Return m_FixedTableName
        End Get
    End Property
    Public Const m_FixedTableName As Boolean = True
    ''' <summary>
    ''' Builds five header fields, all in section "E" at Coord_X 5, with Coord_Y stepping by 20 from
    ''' 5 to 85 and TabIndex values of 0, 5, 10, 15 and 35.
    ''' </summary>
    Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
        Dim lobjStructure As New CLS_Template_Field_Collection
        Dim lobjField As CLS_Template_Fields
        ' Each field gets its own new instance before Add, so the entries in the collection do not
        ' share one object.
        lobjField = New CLS_Template_Fields
        With lobjField
            .BaseField = 1
            .Coord_X = 5
            .Coord_Y = 5
            .Description = "Identificador de la estructura en el sistema"
            .FieldName = "iDirectoryCode"
            .FieldType = "Caracter"
            .isMandatory = True
            ' No Length is set for this first field, unlike the four that follow.
            .Letter = String.Empty
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 0
        End With
        lobjStructure.Add(lobjField)
        lobjField = New CLS_Template_Fields
        With lobjField
            .BaseField = 2
            .Coord_X = 5
            .Coord_Y = 25
            .Description = "Nombre de la estructura"
            .FieldName = "iDirectoryName"
            .FieldType = "Alfanumérico"
            .isMandatory = True
            .Letter = String.Empty
            .Length = 50
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 5
        End With
        lobjStructure.Add(lobjField)
        lobjField = New CLS_Template_Fields
        With lobjField
            .BaseField = 3
            .Coord_X = 5
            .Coord_Y = 45
            .Description = "Descripciòn de la estructura"
            .FieldName = "iDirectoryDescription"
            .FieldType = "Alfanumérico"
            .isMandatory = False
            .Letter = String.Empty
            .Length = 500
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 10
        End With
        lobjStructure.Add(lobjField)
        lobjField = New CLS_Template_Fields
        With lobjField
            .BaseField = 4
            .Coord_X = 5
            .Coord_Y = 65
            .Description = "Base de datos donde está el directorio"
            .FieldName = "iDirectoryBaseData"
            .FieldType = "Numérico Entero"
            .isMandatory = True
            .Letter = "X"
            .Length = 50
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 15
        End With
        lobjStructure.Add(lobjField)
        lobjField = New CLS_Template_Fields
        With lobjField
            ' This last field uses BaseField 0, while the first four use 1 to 4.
            .BaseField = 0
            .Coord_X = 5
            .Coord_Y = 85
            .Description = "Tabla de la base de datos"
            .FieldName = "iDirectoryTableName"
            .FieldType = "Numérico Entero"
            .isMandatory = False
            .Letter = "D"
            .Length = 50
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 35
        End With
        lobjStructure.Add(lobjField)
        Return lobjStructure
    End Function
End Class
End Namespace
