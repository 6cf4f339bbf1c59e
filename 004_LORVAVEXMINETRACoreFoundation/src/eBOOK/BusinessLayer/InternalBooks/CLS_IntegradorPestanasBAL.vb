' Business-layer book for integrator tab configuration that forwards reads, lookups, reports and
' saves to one CLS_IntegradorPestanasDAL instance created with each object, and describes its
' editable form through a fixed template. Callers set ConnectionString, and the value is stored on
' that DAL rather than in this class. Save picks insert or update from the entity's Id.
' GetTemplateFieldStruct builds the same nine field descriptors on every call, laid out top to
' bottom in one column.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports System.Data

Namespace eBook.BusinessLayer.InternalBooks
    Public Class CLS_IntegradorPestanasBAL

#Region "MEMBERS"

        Inherits CLS_InternalBook
        Implements IInternalBook

#End Region

#Region "CONSTRUCTORS"

#End Region

#Region "PROPIEDADES"
        ''' <summary>
        ''' Each BAL instance owns its own DAL object from construction, and every data method below
        ''' delegates to it, so the DAL's state is the only state this class keeps.
        ''' </summary>
        Private m_BaseLayer As New CLS_IntegradorPestanasDAL
        ''' <summary>
        ''' These constants repeat the literals returned by BookName and BookDescription below; the
        ''' properties do not read them, so a rename must change both places.
        ''' </summary>
        Public Const m_BookName As String = "iIntegradorPestanas"
        Public Const m_BookDescription As String = "Pestañas del Integrador"
        Public Const m_FixedTableName As Boolean = True
#End Region

#Region "FUNCIONES"

        ReadOnly Property BookName As String Implements IInternalBook.BookName
            Get
                Return "iIntegradorPestanas"

            End Get
        End Property
        ReadOnly Property BookDescription As String Implements IInternalBook.BookDescription
            Get
                Return "Pestañas del Integrador"
            End Get
        End Property

        ''' <summary>
        ''' Pure pass-through: the connection string lives only on m_BaseLayer, so reading it before
        ''' any assignment returns whatever the DAL holds by default.
        ''' </summary>
        Property ConnectionString As String
            Get
                Return m_BaseLayer.ConnectionString
            End Get
            Set(value As String)
                m_BaseLayer.ConnectionString = value
            End Set
        End Property

#Region "SELECT"

        Public Function GetEntityObject(Id As Integer) As CLS_IntegradorPestanasInfo
            Return m_BaseLayer.GetEntityObject(Id)
        End Function
        ''' <summary>
        ''' Resolves a tab id from the integrator id and the page name; the matching rules, and the
        ''' value returned when nothing matches, are decided by the DAL.
        ''' </summary>
        Public Function GetTabId_ByIntregadorIdAndTabName(ByVal idIntegrador As Integer, ByVal PageName As String) As Integer
            Return m_BaseLayer.GetTabId_ByIntregadorIdAndTabName(idIntegrador, PageName)
        End Function

#End Region

#Region "INSERT Y UPDATE"

        ''' <summary>
        ''' Chooses the operation from Additional.Id: 0 means a new record and goes to Insert, while
        ''' any other value, including a negative one, goes to Update. For example, Id = 0 calls
        ''' Insert and Id = 12 calls Update, and the DAL's integer result is returned unchanged.
        ''' </summary>
        Public Function Save(Additional As CLS_IntegradorPestanasInfo) As Integer
            Try
                If (Not Additional Is Nothing) Then
                    If Additional.Id = 0 Then
                        Return m_BaseLayer.Insert(Additional)
                    Else
                        Return m_BaseLayer.Update(Additional)
                    End If
                Else
                    ' A Nothing entity raises here and is caught by the handler below, so the
                    ' caller sees it wrapped the same way as any data-layer failure.
                    Throw New Exception("La entidad a grabar es nula")
                End If
            Catch ex As Exception
                ' Every failure, including the null check above, is written to the console and
                ' rethrown as a new plain Exception whose message is the Spanish prefix, a colon,
                ' a line break, a space and the original message. The original exception is not
                ' attached as InnerException, so callers can only inspect the text.
                Dim Msg As String = String.Format("Error al guardar la clasificación:{0} {1}", Environment.NewLine, ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function
    
#End Region

#Region "Select"

        Public Function FindBy(Additional As CLS_IntegradorPestanasInfo) As List(Of CLS_IntegradorPestanasInfo)
            Return m_BaseLayer.FindBy(Additional)
        End Function

        Public Function GetSimpleReport() As DataTable
            Return m_BaseLayer.GetSimpleReport()
        End Function

        ''' <summary>
        ''' Passes idConfig through as the only argument and returns the DAL's DataTable as is, like
        ''' GetSimpleReport.
        ''' </summary>
        Public Function GetSimpleReportByIdConfig(idConfig As Integer) As DataTable
            Return m_BaseLayer.GetSimpleReportByIdConfig(idConfig)
        End Function

#End Region

#Region "TEMPLATE CONGURATION"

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
        ''' Builds a fresh collection on each call with nine descriptors in display order. Coord_X
        ''' stays 5 while Coord_Y steps by 20 from 5 to 165, and TabIndex steps by 5 from 0 to 40,
        ''' so a field inserted mid-list needs both sequences shifted to keep tab order matching the
        ''' layout.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct

            Try
                Dim TemplateFields As New CLS_Template_Field_Collection
                Dim TmpFields As New CLS_Template_Fields
                With TmpFields
                    ' BaseField is set only on the first four fields, to 1, 2, 0 and 3; the last
                    ' five never assign it and keep the CLS_Template_Fields default.
                    .BaseField = 1
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Id del Configurador de Pestañas"
                    .Documentation = "Identificador único"
                    .FieldName = "Id"
                    .FieldType = "System.Int32"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "Concat"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 0
                    TemplateFields.Add(TmpFields)
                End With

                ' A new instance is assigned before each With block so every Add receives a
                ' separate object rather than the one just configured.
                TmpFields = New CLS_Template_Fields
                With TmpFields
                    .BaseField = 2
                    .Coord_X = 5
                    .Coord_Y = 25
                    .Description = "Id del Integrador"
                    .Documentation = "¿Qué integrador o reporte desea configurar?"
                    .FieldName = "IdConfig"
                    .FieldType = "System.String"
                    .isMandatory = True
                    .Length = 50
                    .Letter = String.Empty
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 5
                    TemplateFields.Add(TmpFields)
                End With

                TmpFields = New CLS_Template_Fields
                With TmpFields
                    .BaseField = 0
                    .Coord_X = 5
                    .Coord_Y = 45
                    .Description = "NombrePagina"
                    ' NombrePagina is the only optional field and the only one given a Width (300)
                    ' and a Length of 500, since its documentation asks for several
                    ' comma-separated triples, one per line.
                    .Documentation = "Captura 3 valores en este formato: tag , concepto , integrador referenciado, dados 1 por línea"
                    .FieldName = "NombrePagina"
                    .FieldType = "System.String"
                    .isMandatory = False
                    .Length = 500
                    .Letter = String.Empty
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 10
                    .Width = 300
                    TemplateFields.Add(TmpFields)
                End With

                TmpFields = New CLS_Template_Fields
                With TmpFields
                    .BaseField = 3
                    .Coord_X = 5
                    .Coord_Y = 65
                    .Description = "Tabla"
                    .Documentation = "Para qué tabla se usará"
                    .FieldName = "Tabla"
                    .FieldType = "System.String"
                    .isMandatory = True
                    .Length = 50
                    .Letter = String.Empty
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 15
                    TemplateFields.Add(TmpFields)
                End With

                TmpFields = New CLS_Template_Fields
                With TmpFields
                    .Coord_X = 5
                    .Coord_Y = 85
                    .Description = "Tabla COID"
                    .Documentation = "Tabla a la que hace referencia"
                    .FieldName = "TablaCOID"
                    .FieldType = "System.Int32"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "Reporte"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 20
                    TemplateFields.Add(TmpFields)
                End With

                TmpFields = New CLS_Template_Fields
                With TmpFields
                    .Coord_X = 5
                    .Coord_Y = 105
                    .Description = "IdReporte"
                    .Documentation = "Información que necesita para mostrar contenido o reporte"
                    .FieldName = "IdReporte"
                    .FieldType = "System.Int32"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "Clave"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 25
                    TemplateFields.Add(TmpFields)
                End With

                TmpFields = New CLS_Template_Fields
                With TmpFields
                    .Coord_X = 5
                    .Coord_Y = 125

                    .Description = "Mostrar Número de Proyecto"
                    .Documentation = "Se quiere imprimir / mostrar en el csv/reporte/html el número de proyecto"
                    ' MostrarRegistro assigns no Letter, so it keeps the descriptor's default,
                    ' unlike its neighbours, which each set one explicitly.
                    .FieldName = "MostrarRegistro"
                    .FieldType = "System.Int32"
                    .isMandatory = True
                    .Length = 50
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 30
                    TemplateFields.Add(TmpFields)
                End With

                TmpFields = New CLS_Template_Fields
                With TmpFields
                    .Coord_X = 5
                    .Coord_Y = 145

                    .Description = "Ordenación"
                    .Documentation = "Campos por los que se desea ordenar"
                    .FieldName = "Ordenacion"
                    .FieldType = "System.Int32"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "Ordenación"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 35
                    TemplateFields.Add(TmpFields)
                End With

                TmpFields = New CLS_Template_Fields
                With TmpFields
                    .Coord_X = 5
                    .Coord_Y = 165

                    .Description = "Asc"
                    .Documentation = "Ordena en forma ascendente"
                    .FieldName = "Asc"
                    .FieldType = "System.String"
                    .isMandatory = True
                    .Length = 50
                    .Letter = String.Empty
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 40
                    TemplateFields.Add(TmpFields)
                End With
                ' Reached only after all nine Adds succeed; any exception goes to the handler
                ' instead.
                Return TemplateFields

            Catch ex As Exception
                ' Logs to the console and rethrows the same exception object, so callers still
                ' receive the original exception type.
                Console.WriteLine(String.Format("Error al cargar los datos: {0}", ex.Message))
                Throw ex
            End Try

        End Function

#End Region

#End Region

    End Class

End Namespace
