' Business-layer façade for semaphore configuration records in the internal book system. It owns
' one data-layer object, forwards the connection string to it, and passes save, delete, lookup,
' search and report calls straight through. Save chooses between insert and update from the
' entity's Id and turns any failure into a single wrapped exception. The IInternalBook members
' report the book's fixed name, description, version and header-table flag, and
' GetTemplateFieldStruct describes the sixteen editable fields and where they sit on screen. Every
' data call goes through the same data-layer instance, so the connection string set here applies
' to all of them.
#Region "Imports"
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks
Imports System
Imports System.Data

#End Region

Namespace eBook.BusinessLayer.InternalBooks
    ''' <summary>
    ''' IInternalBook is implemented by returning this class's shadowed constants, so the book's
    ''' identity comes from the constants below rather than from CLS_InternalBook.
    ''' </summary>
    Public Class CLS_SemaphoreConfigBAL
        Inherits CLS_InternalBook
        Implements IInternalBook

#Region "Constantes Internas"
        ''' <summary>
        ''' Shadows hides the base-class constant of the same name for code that sees this type;
        ''' BookName, BookDescription and FixedHeaderTable return these values.
        ''' </summary>
        Public Shadows Const m_BookName As String = "iSemaphoreConfig"
        Public Shadows Const m_BookDescription As String = "Configuración de Semáforos"
        ''' <summary>
        ''' Names of the program and of its principal and detail sections, published as public
        ''' constants.
        ''' </summary>
        Public Const ProgramName As String = "Semaphore"
        Public Const PrincipalSectionName As String = "SemaforoPrincipal"
        Public Const DetalleSectionName As String = "SemaforoDetalle"
        Public Shadows Const m_FixedTableName As Boolean = True
#End Region

#Region "Constructores"
        Sub New()
        End Sub

#End Region

#Region "Propiedades"

        ''' <summary>
        ''' Created together with the object and never replaced, so one data-layer instance carries
        ''' the connection string and serves every call below.
        ''' </summary>
        Private _Semaphore_Config_DAL As CLS_SemaphoreConfigDAL = New CLS_SemaphoreConfigDAL
        ''' <summary>
        ''' Pass-through to the data layer with no local copy, so reading returns whatever the data
        ''' object currently holds.
        ''' </summary>
        Public Property ConnectionString() As String
            Get
                Return _Semaphore_Config_DAL.ConnectionString
            End Get
            Set(ByVal Value As String)
                _Semaphore_Config_DAL.ConnectionString = Value
            End Set
        End Property

        Public ReadOnly Property BookName() As String Implements IInternalBook.BookName
            Get
                Return m_BookName
            End Get
        End Property

#End Region

#Region "Metodos"

        ''' <returns>Nuevo Id</returns>
        Public Function Save(ByVal SemaphoreConfigInfo As CLS_SemaphoreConfigInfo) As Integer
            ' Returns the new Id produced by the insert, or the caller's own Id after an update.
            Try
                If Not SemaphoreConfigInfo Is Nothing Then
                    ' Id = Nothing compares against the Integer default, so an Id of 0 means a new
                    ' record and goes to Insert; any other value, for example 17, is updated in
                    ' place and 17 is returned.
                    If SemaphoreConfigInfo.Id = Nothing Then
                        Dim i As Integer = _Semaphore_Config_DAL.Insert(SemaphoreConfigInfo)
                        Return i
                    Else
                        _Semaphore_Config_DAL.Update(SemaphoreConfigInfo)
                        Return SemaphoreConfigInfo.Id
                    End If
                Else
                    ' This throw lands in the Catch below, so the caller receives "Error al
                    ' guardar el Proyecto. Entity Object No Válido" rather than this bare message.
                    Throw New Exception("Entity Object No Válido")
                End If
            Catch ex As Exception
                ' Every failure, including errors raised by the data layer, is written to the
                ' console and rethrown as a plain Exception carrying only the prefixed message;
                ' the original exception is not attached as an inner exception.
                Dim sMsg As String = String.Format("Error al guardar el Proyecto. {0}", ex.Message)
                Console.WriteLine(sMsg)

                Throw New Exception(sMsg)
            End Try
        End Function

        ''' <summary>
        ''' Returns whatever count the data layer reports for the delete; unlike Save, errors are
        ''' not caught or reworded here.
        ''' </summary>
        Public Function Delete(ByVal ConfigurationID As Integer) As Integer
            Dim iAfectados As Integer
            iAfectados = _Semaphore_Config_DAL.Delete(ConfigurationID)
            Return iAfectados
        End Function

        ''' <summary>
        ''' Lookup by numeric Id; the overload below looks up by Code instead, and both return the
        ''' data layer's result unchanged.
        ''' </summary>
        Public Function GetEntityObject(ByVal Id As Integer) As CLS_SemaphoreConfigInfo
            Return _Semaphore_Config_DAL.GetEntityObject(Id)
        End Function

        Public Function GetEntityObject(ByVal Code As String) As CLS_SemaphoreConfigInfo
            Return _Semaphore_Config_DAL.GetEntityObject(Code)
        End Function

        ''' <summary>
        ''' Resolves a Code to its Id through the data layer.
        ''' </summary>
        Public Function GetId(ByVal Code As String) As Integer
            Return _Semaphore_Config_DAL.GetId(Code)
        End Function


        ''' <summary>
        ''' The passed entity serves as the search criteria handed to the data layer.
        ''' </summary>
        Public Function FindBy(ByVal SemaphoreConfig As CLS_SemaphoreConfigInfo) As List(Of CLS_SemaphoreConfigInfo)
            Return _Semaphore_Config_DAL.FindBy(SemaphoreConfig)
        End Function

        Public Function GetSimpleReport() As DataTable
            Return _Semaphore_Config_DAL.GetSimpleReport()
        End Function

#End Region

#Region "Interface"
        Public ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
            Get
                Return m_BookDescription
            End Get
        End Property

        Public ReadOnly Property Version() As String Implements IInternalBook.Version
            Get
                Return "9.0.0"
            End Get
        End Property

        Public ReadOnly Property FixedHeaderTable() As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return m_FixedTableName
            End Get
        End Property

        ''' <summary>
        ''' Builds a fresh collection on every call, so a caller may change the result without
        ''' affecting later calls. Fields sit in two columns: the left one at Coord_X 2 steps down
        ''' in 20-unit rows from Coord_Y 23 (23, 43, 63 … 223), and the right one at Coord_X 243
        ''' reuses rows 83 to 163 beside the left-column condition fields.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Dim Tpl_Fields_coll As New CLS_Template_Field_Collection
            Dim oField As New CLS_Template_Fields

            ' Code is the only mandatory field; every other field in this template sets
            ' isMandatory to False.
            With oField
                .BaseField = 0
                .Coord_X = 2
                .Coord_Y = 23
                .Description = CLS_SemaphoreConfigInfo.DEF_CODE
                .FieldName = CLS_SemaphoreConfigInfo.DEF_CODE
                .FieldType = GetType(String).FullName
                .isMandatory = True
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 0
                .Width = 112
                .Length = 50
            End With
            Tpl_Fields_coll.Add(oField)

            ' A fresh CLS_Template_Fields instance per field keeps each entry's settings separate
            ' from those already added.
            oField = New CLS_Template_Fields
            With oField
                .BaseField = 0
                .Coord_X = 2
                .Coord_Y = 43
                .Description = CLS_SemaphoreConfigInfo.DEF_NAME
                .FieldName = CLS_SemaphoreConfigInfo.DEF_NAME
                .FieldType = GetType(String).FullName
                .isMandatory = False
                .Letter = String.Empty
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 4
                .Width = 300
            End With
            Tpl_Fields_coll.Add(oField)

            oField = New CLS_Template_Fields
            With oField
                .BaseField = 0
                .Coord_X = 2
                .Coord_Y = 63
                .Description = CLS_SemaphoreConfigInfo.DEF_DESCRIPTION
                .FieldName = CLS_SemaphoreConfigInfo.DEF_DESCRIPTION
                .FieldType = GetType(String).FullName
                .isMandatory = False
                .Letter = String.Empty
                .Length = 500
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 10
                .Width = 300
            End With
            Tpl_Fields_coll.Add(oField)


            oField = New CLS_Template_Fields
            ' Placed at row 183, below the left-column condition fields, yet its TabIndex 12 comes
            ' before theirs (17 to 21), so tab order does not follow vertical position.
            With oField
                .BaseField = 0
                .Coord_X = 2
                .Coord_Y = 183
                .Description = CLS_SemaphoreConfigInfo.DEF_EXCEL_COLOR
                .FieldName = CLS_SemaphoreConfigInfo.DEF_EXCEL_COLOR
                .FieldType = GetType(String).FullName
                .isMandatory = False
                .Length = 200
                .Read_Only = False
                .Letter = String.Empty
                .SectionType = "E"
                .TabIndex = 12
                .Width = 112
            End With
            Tpl_Fields_coll.Add(oField)

            oField = New CLS_Template_Fields
            With oField
                .BaseField = 0
                .Coord_X = 2
                .Coord_Y = 203
                .Description = CLS_SemaphoreConfigInfo.DEF_ReportTitle
                .FieldName = CLS_SemaphoreConfigInfo.DEF_ReportTitle
                .FieldType = GetType(String).FullName
                .isMandatory = False
                .Length = 200
                .Read_Only = False
                .Letter = String.Empty
                .SectionType = "E"
                .TabIndex = 13
                .Width = 112
            End With
            Tpl_Fields_coll.Add(oField)

            oField = New CLS_Template_Fields
            With oField
                .BaseField = 0
                .Coord_X = 2
                .Coord_Y = 223
                .Description = CLS_SemaphoreConfigInfo.ReportSubTitle
                .FieldName = CLS_SemaphoreConfigInfo.ReportSubTitle
                .FieldType = GetType(String).FullName
                .isMandatory = False
                .Length = 200
                .Read_Only = False
                .Letter = String.Empty
                .SectionType = "E"
                .TabIndex = 14
                .Width = 112
            End With
            Tpl_Fields_coll.Add(oField)

            ' From here on every field is typed Integer and gets a numeric Letter string; the
            ' Letter values are not sequential (1 to 5, then 7, 6, 9, 50, 16), so they cannot be
            ' derived from the order in which fields are added.
            oField = New CLS_Template_Fields
            With oField
                .BaseField = 0
                .Coord_X = 2
                .Coord_Y = 83
                .Description = CLS_SemaphoreConfigInfo.DEF_PRIORITY
                .FieldName = CLS_SemaphoreConfigInfo.DEF_PRIORITY
                .FieldType = GetType(Integer).FullName
                .isMandatory = False
                .Letter = CStr(1)
                .Length = 50
                .Read_Only = False
                .Width = 112
                .SectionType = "E"
                .TabIndex = 17
                ' Add sits inside the With block here; it adds the same oField instance, so the
                ' effect matches adding after End With as the earlier fields do.
                Tpl_Fields_coll.Add(oField)
            End With

            oField = New CLS_Template_Fields
            With oField
                .BaseField = 0
                .Coord_X = 2
                .Coord_Y = 103
                .Description = CLS_SemaphoreConfigInfo.DEF_COND_FormattedValue
                .FieldName = CLS_SemaphoreConfigInfo.DEF_COND_FormattedValue
                .FieldType = GetType(Integer).FullName
                .isMandatory = False
                .Letter = CStr(2)
                .Length = 50
                .Read_Only = False
                .Width = 112
                .SectionType = "E"
                .TabIndex = 18
                Tpl_Fields_coll.Add(oField)
            End With

            oField = New CLS_Template_Fields
            With oField
                .BaseField = 0
                .Coord_X = 2
                .Coord_Y = 123
                .Description = CLS_SemaphoreConfigInfo.DEF_COND_Content
                .FieldName = CLS_SemaphoreConfigInfo.DEF_COND_Content
                .FieldType = GetType(Integer).FullName
                .isMandatory = False
                .Letter = CStr(3)
                .Length = 50
                .Read_Only = False
                .Width = 112
                .SectionType = "E"
                .TabIndex = 19
                Tpl_Fields_coll.Add(oField)
            End With

            oField = New CLS_Template_Fields
            With oField
                .BaseField = 0
                .Coord_X = 2
                .Coord_Y = 143
                .Description = CLS_SemaphoreConfigInfo.DEF_COND_Comment
                .FieldName = CLS_SemaphoreConfigInfo.DEF_COND_Comment
                .FieldType = GetType(Integer).FullName
                .isMandatory = False
                .Letter = CStr(4)
                .Length = 50
                .Read_Only = False
                .Width = 112
                .SectionType = "E"
                .TabIndex = 20
                Tpl_Fields_coll.Add(oField)
            End With

            oField = New CLS_Template_Fields
            With oField
                .BaseField = 0
                .Coord_X = 2
                .Coord_Y = 163
                .Description = CLS_SemaphoreConfigInfo.DEF_COND_Value
                .FieldName = CLS_SemaphoreConfigInfo.DEF_COND_Value
                .FieldType = GetType(Integer).FullName
                .isMandatory = False
                .Letter = CStr(5)
                .Length = 50
                .Read_Only = False
                .Width = 112
                .SectionType = "E"
                .TabIndex = 21
                Tpl_Fields_coll.Add(oField)
            End With

            oField = New CLS_Template_Fields
            With oField
                .BaseField = 0
                ' Right column: Coord_X 243 places these fields beside the left-column rows 83 to
                ' 163, with TabIndex continuing from 22 to 26.
                .Coord_X = 243
                .Coord_Y = 83
                .Description = CLS_SemaphoreConfigInfo.DEF_COND_Format
                .FieldName = CLS_SemaphoreConfigInfo.DEF_COND_Format
                .FieldType = GetType(Integer).FullName
                .isMandatory = False
                .Letter = CStr(7)
                .Length = 50
                .Read_Only = False
                .Width = 112
                .SectionType = "E"
                .TabIndex = 22
                Tpl_Fields_coll.Add(oField)
            End With

            oField = New CLS_Template_Fields
            With oField
                .BaseField = 0
                .Coord_X = 243
                .Coord_Y = 103
                .Description = CLS_SemaphoreConfigInfo.DEF_COND_Format4Value
                .FieldName = CLS_SemaphoreConfigInfo.DEF_COND_Format4Value
                .FieldType = GetType(Integer).FullName
                .isMandatory = False
                .Letter = CStr(6)
                .Length = 50
                .Read_Only = False
                .Width = 112
                .SectionType = "E"
                .TabIndex = 23
                Tpl_Fields_coll.Add(oField)
            End With

            oField = New CLS_Template_Fields
            With oField
                .BaseField = 0
                .Coord_X = 243
                .Coord_Y = 123
                .Description = CLS_SemaphoreConfigInfo.DEF_COND_Type
                .FieldName = CLS_SemaphoreConfigInfo.DEF_COND_Type
                .FieldType = GetType(Integer).FullName
                .isMandatory = False
                .Letter = CStr(9)
                .Length = 50
                .Read_Only = False
                .Width = 112
                .SectionType = "E"
                .TabIndex = 24
                Tpl_Fields_coll.Add(oField)
            End With

            oField = New CLS_Template_Fields
            With oField
                .BaseField = 0
                .Coord_X = 243
                .Coord_Y = 143
                .Description = CLS_SemaphoreConfigInfo.DEF_COND_Color
                .FieldName = CLS_SemaphoreConfigInfo.DEF_COND_Color
                .FieldType = GetType(Integer).FullName
                .isMandatory = False
                .Letter = CStr(50)
                .Length = 50
                .Read_Only = False
                .Width = 112
                .SectionType = "E"
                .TabIndex = 25
                Tpl_Fields_coll.Add(oField)
            End With

            oField = New CLS_Template_Fields
            With oField
                .BaseField = 0
                .Coord_X = 243
                .Coord_Y = 163
                .Description = CLS_SemaphoreConfigInfo.DEF_COND_Order
                .FieldName = CLS_SemaphoreConfigInfo.DEF_COND_Order
                .FieldType = GetType(Integer).FullName
                .isMandatory = False
                .Letter = CStr(16)
                .Length = 50
                .Read_Only = False
                .Width = 112
                .SectionType = "E"
                .TabIndex = 26
                Tpl_Fields_coll.Add(oField)
            End With

            ' Sixteen fields are returned in the order they were added, which matches ascending
            ' TabIndex (0, 4, 10, 12, 13, 14, then 17 to 26) but not their vertical position.
            Return Tpl_Fields_coll
        End Function
#End Region

    End Class
End Namespace
