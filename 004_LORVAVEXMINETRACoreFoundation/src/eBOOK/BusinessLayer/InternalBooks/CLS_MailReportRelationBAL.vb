' Internal book for the mail report relation that does no data access of its own; it only keeps a
' connection string and exposes book metadata plus a two-field template. The constructor seeds the
' connection string from the global configuration when one is available, and the ConnectionString
' property can replace it afterwards.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA

Namespace eBook.BusinessLayer.InternalBooks
    Public Class CLS_MailReportRelationBAL

#Region "MEMBERS"

        Inherits CLS_InternalBook
        Implements IInternalBook

#End Region

#Region "CONSTRUCTORS"

        ''' <summary>
        ''' Copies the system connection string only when [GLOBAL].CONFIG exists and its
        ''' SystemConnectionString is neither Nothing nor empty; otherwise m_ConnectionString stays
        ''' Nothing until a caller assigns ConnectionString.
        ''' </summary>
        Public Sub New()
            If (Not [GLOBAL].CONFIG Is Nothing AndAlso Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString)) Then
                m_ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
            End If
        End Sub

#End Region

#Region "PROPIEDADES"
        Private m_ConnectionString As String
        Public Const m_BookName As String = "MailReportRelationBAL"
        Public Const m_FixedTableName As Boolean = True

        ''' <summary>
        ''' These System.ComponentModel attributes hide the property from property grids (Browsable
        ''' False) and mark it as not bindable; they do not change the returned value.
        ''' </summary>
        <System.ComponentModel.DesignOnly(False)>
        <System.ComponentModel.Bindable(False)>
        <System.ComponentModel.Category("Configuration")>
        <System.ComponentModel.Description("Indicates the name of the book.")>
        <System.ComponentModel.Browsable(False)>
        <System.ComponentModel.ReadOnly(False)>
        ReadOnly Property BookName As String Implements IInternalBook.BookName
            Get
                Return "MailReportRelationBAL"

            End Get
        End Property
        ReadOnly Property BookDescription As String Implements IInternalBook.BookDescription
            Get
                Return "Building the connection between the the available mail reports pipeline"
            End Get
        End Property

        Property ConnectionString As String
            Get
                Return m_ConnectionString
            End Get
            Set(value As String)
                m_ConnectionString = value
            End Set
        End Property

#End Region

#Region "FUNCIONES"

        Public ReadOnly Property Version As String Implements IInternalBook.Version
            Get
                Return "4.0.4.3"
            End Get
        End Property

        Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Returns two integer fields, RelationshipCode then ReportCode, each 200 wide. Both use
        ''' TabIndex 0, so tab index alone does not order them, and their Coord_Y values of 5 and 10
        ''' are only 5 apart, unlike the 20-unit steps used by the other books.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct

            Try
                Dim TemplateFields As New CLS_Template_Field_Collection
                Dim TmpFields As New CLS_Template_Fields
                With TmpFields

                    ' Neither field assigns BaseField or Documentation, so both keep the
                    ' CLS_Template_Fields defaults.
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "RelationshipCode"
                    .FieldName = "RelationshipCode"
                    .FieldType = "System.Int32"
                    .isMandatory = True
                    .Length = 50
                    .Letter = String.Empty
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 0
                    .Width = 200
                    TemplateFields.Add(TmpFields)
                End With

                TmpFields = New CLS_Template_Fields
                With TmpFields
                    .Coord_X = 5
                    .Coord_Y = 10
                    .Description = "ReportCode"
                    .FieldName = "ReportCode"
                    .FieldType = "System.Int32"
                    .isMandatory = True
                    .Length = 50
                    .Letter = String.Empty
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 0
                    .Width = 200
                    TemplateFields.Add(TmpFields)
                End With
                Return TemplateFields

            Catch ex As Exception
                ' Any failure is logged to the console with the exception message and then
                ' rethrown to the caller unchanged.
                Console.WriteLine("No se pudieron cargar los datos: " + ex.Message)
                Throw ex
            End Try

        End Function

#End Region

    End Class
End Namespace
