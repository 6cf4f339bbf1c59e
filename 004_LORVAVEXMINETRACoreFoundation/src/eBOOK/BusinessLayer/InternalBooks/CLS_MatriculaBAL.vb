' Business-layer book iMatriculaConfig, a thin facade whose lookup, insert, update, folio and
' help-table calls all forward to one CLS_MatriculaDal created per instance, with ConnectionString
' stored on that DAL. It also reports fixed book metadata and a three-field template (Serie,
' Formato, Timer). No method here validates input or catches exceptions, so DAL errors reach the
' caller unchanged.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports System.Data

Namespace eBook.BusinessLayer.InternalBooks
    Public Class CLS_MatriculaBAL
#Region "MEMBERS"

        Inherits CLS_InternalBook
        Implements IInternalBook

#End Region

#Region "CONSTRUCTORS"

#End Region

#Region "PROPIEDADES"
        ''' <summary>
        ''' m_BookName, m_BookDescription and m_Version duplicate the literals returned by BookName,
        ''' BookDescription and Version below; the properties do not read these constants, so both
        ''' must be edited together.
        ''' </summary>
        Public Const m_BookName As String = "iMatriculaConfig"
        Public Const m_BookDescription As String = "Configuracion de matriculas"
        Public Const m_Version As String = "4.0.4.2"
        ''' <summary>
        ''' Created with each instance; ConnectionString reads and writes this object's property, so
        ''' the connection string lives only here.
        ''' </summary>
        Private m_BaseLayer As New CLS_MatriculaDal
        Public Const m_FixedTableName As Boolean = True

#End Region

#Region "FUNCIONES"

        Property ConnectionString As String
            Get
                Return m_BaseLayer.ConnectionString
            End Get
            Set(value As String)
                m_BaseLayer.ConnectionString = value
            End Set
        End Property

#Region "GET"
        ''' <summary>
        ''' The three GetMatriculas overloads are chosen at compile time by argument type: an
        ''' Integer id, a String series, or a DataRow already read by the caller. For example,
        ''' GetMatriculas(5) and GetMatriculas("5") reach different DAL methods.
        ''' </summary>
        Public Function GetMatriculas(ByVal Id As Integer) As CLS_MatriculaInfo
            Return m_BaseLayer.GetMatriculas(Id)
        End Function

        ''' <summary>
        ''' Get file info by serie
        ''' </summary>
        ''' <param name="serie">serie to</param>
        ''' <returns>CLS_MatriculaInfo</returns>
        Public Function GetMatriculas(ByVal serie As String) As CLS_MatriculaInfo
            Return m_BaseLayer.GetMatriculas(serie)
        End Function


        ''' <summary>
        ''' Get file info byrow
        ''' </summary>
        ''' <param name="Row">Data Table row</param>
        ''' <returns>CLS_MatriculaInfo</returns>
        Public Function GetMatriculas(ByVal Row As System.Data.DataRow) As CLS_MatriculaInfo
            Return m_BaseLayer.GetMatriculas(Row)
        End Function

        ''' <summary>
        ''' Provides the information to display and excel file for help
        ''' </summary>
        ''' <returns>Data Table</returns>
        Public Function GetSimpleHelpTable() As DataTable
            Return m_BaseLayer.GetSimpleHelpTable
        End Function
#End Region

#Region "INSERT Y UPDATE"
        ''' <summary>
        ''' Insert and Update are exposed separately rather than through a Save that checks Id, so
        ''' the caller must decide which applies; each returns the DAL's integer result.
        ''' </summary>
        Public Function Insert(ByVal MatriculaInfo As CLS_MatriculaInfo) As Integer
            Return m_BaseLayer.Insert(MatriculaInfo)
        End Function

        Public Function Update(ByVal MatriculaInfo As CLS_MatriculaInfo) As Integer
            Return m_BaseLayer.Update(MatriculaInfo)
        End Function

        ''' <summary>
        ''' UpdateFol, DescuentaFolio and GetFolio are each keyed only by the series string and
        ''' return the DAL's integer unchanged; any rules about the folio value are applied inside
        ''' the DAL.
        ''' </summary>
        Public Function UpdateFol(ByVal Serie As String) As Integer
            Return m_BaseLayer.UpdateFol(Serie)
        End Function

        Public Function DescuentaFolio(Serie As String) As Integer
            Return m_BaseLayer.DescuentaFolio(Serie)
        End Function

        Public Function GetFolio(Serie As String) As Integer
            Return m_BaseLayer.GetFolio(Serie)
        End Function

#End Region

#Region "Select"

#End Region

#Region "TEMPLATE CONGURATION"

        ReadOnly Property BookName As String Implements IInternalBook.BookName
            Get
                Return "iMatriculaConfig"

            End Get
        End Property
        ReadOnly Property BookDescription As String Implements IInternalBook.BookDescription
            Get
                Return "Configuracion de matriculas"
            End Get
        End Property

        Public ReadOnly Property Version As String Implements IInternalBook.Version
            Get
                Return "4.0.4.2"
            End Get
        End Property

        Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Builds the three descriptors without a Try block, so any error propagates directly.
        ''' Coord_Y steps 5, 25, 45, while TabIndex goes 0, 5, 15, skipping 10.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Dim TemplateFields As New CLS_Template_Field_Collection
            Dim TmpFields As New CLS_Template_Fields
            With TmpFields
                .BaseField = 1
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Serie"
                .FieldName = "Serie"
                .FieldType = "System.String"
                .isMandatory = True
                ' Serie assigns no Length, so it keeps the descriptor default while the other two
                ' use 50.
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 0
                TemplateFields.Add(TmpFields)
            End With

            TmpFields = New CLS_Template_Fields
            With TmpFields
                .BaseField = 2
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Formato"
                .FieldName = "Formato"
                .FieldType = "System.String"
                .isMandatory = True
                .Letter = String.Empty
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 5
                TemplateFields.Add(TmpFields)
            End With

            TmpFields = New CLS_Template_Fields
            With TmpFields
                .BaseField = 3
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Timer"
                .FieldName = "Timer"
                .FieldType = "System.Int32"
                .isMandatory = True
                ' Timer is the only integer field and the only one whose Letter is not
                ' String.Empty.
                .Letter = "Concat"
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 15
                TemplateFields.Add(TmpFields)
                ' The Return sits inside the With block right after the last Add, so the function
                ' exits here with all three fields in the collection.
                Return TemplateFields
            End With


        End Function

#End Region

#End Region

    End Class
End Namespace
