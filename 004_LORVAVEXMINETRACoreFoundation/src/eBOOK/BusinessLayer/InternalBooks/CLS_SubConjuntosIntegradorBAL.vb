' Business-layer façade for the link records that attach subconjuntos to an integrador, calling
' the data layer's shared methods directly with no instance or connection string of its own. Save
' checks both ids through _validarRegistro before inserting (Id 0) or updating. Any failure comes
' back as one exception whose message nests the validation prefix inside the save prefix. Lookup,
' relation-id, search and table calls pass straight through. The IInternalBook members report the
' book's fixed name, description, version and header flag, and GetTemplateFieldStruct describes
' the three columns the book shows.
#Region "NameSpaces"
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks
Imports System
Imports System.Data
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

#End Region

Namespace eBook.BusinessLayer.InternalBooks
    Public Class CLS_SubConjuntosIntegradorBAL
        Inherits CLS_InternalBook
        Implements IInternalBook

#Region "Variables de Instancia"
        Public Shadows Const m_BookName As String = "iIntegradorSubConjuntos"
        Public Shadows Const m_BookDescription As String = "Subconjuntos del Integrador"
        Public Shadows Const m_FixedTableName As Boolean = True
#End Region

#Region "Propiedades"
        ''' <summary>
        ''' Nombre del Libro Interno
        ''' </summary>
        Public ReadOnly Property BookName() As String Implements IInternalBook.BookName
            Get
                Return CLS_SubConjuntosIntegradorBAL.m_BookName
            End Get
        End Property

        ''' <summary>
        ''' Descripcion del Libro interno
        ''' </summary>
        Public ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
            Get
                Return CLS_SubConjuntosIntegradorBAL.m_BookDescription
            End Get
        End Property

#End Region

#Region "Lista A Lista"

        Public Function GetEntityObject(ByVal Id As Integer) As CLS_SubConjuntosIntegradorInfo
            Return CLS_SubConjuntosIntegradorDAL.GetEntityObject(Id)
        End Function

        ''' <summary>
        ''' Retorna el Id de la Relacion que se une a Integrador a la vez que Seleccionamos el Subconjunto en la AccionEnListaALista
        ''' </summary>
        Public Function GetIdRelacion_IntegradorIdSubConjuntoId(ByVal idIntegrador As Integer, ByVal idSubconjunto As Integer) As Integer
            ' Given the ids of an integrador and a subconjunto, returns the id of the link record
            ' joining them, as the data layer resolves it.
            Return CLS_SubConjuntosIntegradorDAL.GetIdRelacion_IntegradorIdSubConjuntoId(idIntegrador, idSubconjunto)
        End Function


        ''' <summary>
        ''' Returns the new Id after an insert or the existing Id after an update. A Nothing
        ''' argument skips every branch and the function ends without a Return, so the caller gets
        ''' 0, the same value a new record's Id holds.
        ''' </summary>
        Public Function Save(ByVal SubConjuntosIntegrador As CLS_SubConjuntosIntegradorInfo) As Integer
            Try
                If Not SubConjuntosIntegrador Is Nothing Then
                    With SubConjuntosIntegrador
                        ' _validarRegistro either returns True or throws, so a non-Nothing record
                        ' always reaches the Id check once it passes validation.
                        If _validarRegistro(SubConjuntosIntegrador) Then
                            If .Id = 0 Then
                                Dim i As Integer = CLS_SubConjuntosIntegradorDAL.Insert(SubConjuntosIntegrador)
                                Return i
                            Else
                                CLS_SubConjuntosIntegradorDAL.Update(SubConjuntosIntegrador)
                                Return SubConjuntosIntegrador.Id
                            End If
                        End If
                    End With
                End If
            Catch ex As Exception
                ' Validation messages arrive here already prefixed, so a missing integrador
                ' surfaces as "Error al Salvar el SubConjuntosIntegrador. Error al validar el
                ' registro. Debe especificar un Integrador".
                Dim sMsg As String = String.Format("Error al Salvar el SubConjuntosIntegrador. {0}", ex.Message)
                Console.WriteLine(sMsg)
                Throw New Exception(sMsg)
            End Try
        End Function

        ''' <summary>
        ''' Returns True or throws; a Nothing record passes as valid because both checks sit inside
        ''' the null test.
        ''' </summary>
        Private Function _validarRegistro(ByVal registro As CLS_SubConjuntosIntegradorInfo) As Boolean
            Try
                If Not registro Is Nothing Then
                    With registro
                        ' The Integrador check runs first, so a record missing both ids reports
                        ' only the Integrador message.
                        If String.IsNullOrEmpty(.IntegradorId) Then
                            Throw New Exception("Debe especificar un Integrador")
                        End If

                        If String.IsNullOrEmpty(.SubconjuntoId) Then
                            Throw New Exception("Debe seleccionar un subconjunto")
                        End If

                    End With
                End If
                Return True
            Catch ex As Exception
                Dim sMsg As String = String.Format("Error al validar el registro. {0}", ex.Message)
                Console.WriteLine(sMsg)
                Throw New Exception(sMsg)
            End Try

        End Function

        Public Function FindBy(ByVal SubConjuntosIntegrador As CLS_SubConjuntosIntegradorInfo) As List(Of CLS_SubConjuntosIntegradorInfo)

            ' The passed entity serves as the search criteria for the data layer.
            Return CLS_SubConjuntosIntegradorDAL.FindBy(SubConjuntosIntegrador)

        End Function

        ''' <summary>
        ''' Retorna una tabla simple
        ''' </summary>
        Public Function getSimpleTableByIdConfig(ByVal IdIntegradorConfig As Integer) As DataTable
            ' Returns the data layer's table of links for the given integrador configuration id.
            Return CLS_SubConjuntosIntegradorDAL.getSimpleTableByIdConfig(IdIntegradorConfig)

        End Function

#End Region

#Region "Interface"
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
        ''' Builds a new three-field collection on each call, stacked in one column at Coord_X 5 on
        ''' rows 5, 25 and 45.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Dim Tpl_Fields_coll As CLS_Template_Field_Collection = Nothing
            Try
                Tpl_Fields_coll = New CLS_Template_Field_Collection

                Dim oField As New CLS_Template_Fields

                With oField
                    ' Both id fields are Integer and optional in the template, even though Save
                    ' rejects a record where either one is empty.
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Integrador"
                    .FieldName = "IntegradorId"
                    .FieldType = GetType(Integer).FullName
                    .isMandatory = False
                    .SectionType = "E"
                    .Width = 50
                End With

                Tpl_Fields_coll.Add(oField)
                oField = New CLS_Template_Fields()

                With oField
                    .Coord_X = 5
                    .Coord_Y = 25
                    .Description = "Subconjunto"
                    .FieldName = "SubconjuntoId"
                    .FieldType = GetType(Integer).FullName
                    .isMandatory = False
                    .SectionType = "E"
                    .Width = 50
                End With

                Tpl_Fields_coll.Add(oField)

                oField = New CLS_Template_Fields
                With oField
                    .Coord_X = 5
                    .Coord_Y = 45
                    .Description = "Sub Conjunto"
                    .FieldName = "Subconjunto"
                    .FieldType = GetType(System.String).FullName
                    .isMandatory = False
                    ' The subconjunto text is read-only and up to 500 characters long, so it is
                    ' displayed rather than edited.
                    .Read_Only = True
                    .SectionType = "E"
                    .Width = 100
                    .Length = 500

                    Tpl_Fields_coll.Add(oField)
                End With

                Return Tpl_Fields_coll
            Catch ex As Exception
                Dim sMsg As String = String.Format("Error al Obtener la sructura del template del libro subconjuntos. {0}", ex.Message)
                Console.WriteLine(sMsg)
                ' Unlike Save, this logs the message and then rethrows the same exception object
                ' instead of wrapping its message.
                Throw ex
            End Try
        End Function

#End Region


    End Class

End Namespace
