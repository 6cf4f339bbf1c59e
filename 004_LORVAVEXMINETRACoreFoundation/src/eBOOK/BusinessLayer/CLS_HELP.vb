' Business-layer front for help tables: it checks arguments, then forwards reads and writes to one
' data-layer CLS_HELP object that also holds the connection string. Save picks insert or update
' from the Id. DeleteLogic first runs HasTemplateFieldAttached, which throws while an active
' template still links the help through a book field, then retires any multiple book tied to the
' help before retiring the help itself. ChkifExistsinHelp refreshes a workspace book matching the
' table name before querying, and GetHelpTable merges a stored template filter into the caller's
' filter. The validating getters answer bad input with Nothing, 0 or False rather than an
' exception.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook.BusinessLayer
    Public Class CLS_HELP

#Region "Interno"

        ''' <summary>
        ''' Data-layer instance created together with this object; every method and the
        ''' ConnectionString property go through it, so a connection string set once applies to all
        ''' later calls on this instance.
        ''' </summary>
        Private mDataObject As New LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.CLS_HELP

#End Region

#Region "Propiedades"

        ''' <summary>
        ''' Pass-through with no local copy: the value lives only in the data object, so set it
        ''' before calling the query methods that should use it.
        ''' </summary>
        Public Property ConnectionString() As String
            Get
                Return mDataObject.ConnectionString
            End Get
            Set(ByVal value As String)
                mDataObject.ConnectionString = value
            End Set
        End Property

#End Region

#Region "Eliminar"

        ''' <summary> Guarda la Definicion de la Ayuda </summary>
        Public Function Save(ByVal HelpInfo As CLS_TabEstInfo) As Integer
            Dim Result As Integer
            If HelpInfo IsNot Nothing Then
                ' An Id of 0 marks a help not yet stored and sends it to Insert; any other Id,
                ' negatives included, goes to Update, and the data layer's return value is passed
                ' back unchanged.
                If HelpInfo.Id = 0 Then
                    'Instertar Nuevo
                    Result = mDataObject.Insert(HelpInfo)
                Else
                    'actualizar el existente
                    Result = mDataObject.Update(HelpInfo)
                End If
            Else
                ' A missing HelpInfo is rejected with an exception rather than a 0 result.
                Throw New Exception("No es posible guardar un Objeto inexistente")
            End If
            Return Result
        End Function

        ''' <summary> Inserta una Ayuda nueva y devuelve su Id </summary>
        Public Function Insert(ByVal HelpInfo As CLS_TabEstInfo) As Integer
            ' Inserts directly, without the null check or the Id test that Save applies.
            Return mDataObject.Insert(HelpInfo)
        End Function

#End Region

#Region "Function"

        ''' <summary> Borra Logicamente una Ayuda </summary>
        Public Function DeleteLogic(ByVal HelpInfo As CLS_TabEstInfo) As Integer
            Dim Result As Integer
            Dim bookInfo As CLS_BookInfo
            Try
                ' The link check runs first and throws when an active template still uses this
                ' help through a book field; the Catch below rewraps that refusal, so nothing is
                ' deleted in that case.
                If Not Me.HasTemplateFieldAttached(HelpInfo.Id) Then
                    If HelpInfo IsNot Nothing Then
                        ' A help tied to a multiple book takes that book and its template down
                        ' with it before the help row is deleted.
                        If HelpInfo.MultipleBookId > 0 Then
                            Dim bookBL As New CLS_Book
                            ' The book is read before it is deleted, so its TemplateId is at hand
                            ' for the template update that follows.
                            Dim bookinfoX As CLS_BookInfo = bookBL.GetBook(HelpInfo.MultipleBookId)

                            bookBL.DeleteLogic(HelpInfo.MultipleBookId)

                            bookinfo = bookinfoX
                            Dim template As New CLS_Template(bookinfo.TemplateId)
                            ' The template gets status "B" and is saved; HasTemplateFieldAttached
                            ' treats only status "S" as blocking.
                            template.Status = "B"
                            template.Save()
                        End If


                        Result = mDataObject.DeleteLogic(HelpInfo.Id)
                    End If
                End If

            Catch ex As Exception
                Console.WriteLine("Interfaz:CLS_HELP: Error al eliminar la ayuda: " & ex.Message)
                ' Any failure, including the link check's refusal, is written to the console and
                ' rethrown as a plain Exception carrying the prefix and the original message.
                Throw New Exception("Interfaz:CLS_HELP: Error al eliminar la ayuda: " & ex.Message)
            End Try
            Return Result
        End Function


        ''' <summary>
        ''' Verifica que la ayuda no se esté aplicando en algún libro o está relacionando el libro
        ''' </summary>
        Private Function HasTemplateFieldAttached(ByVal fieldId As Integer) As Boolean
            ' result is never assigned, so the function returns False whenever it does not throw;
            ' a blocking link is reported only through the exception.
            Dim result As Boolean
            Dim criteria As New CLS_Template_Fields
            ' The parameter is matched against each template field's HelpId, so DeleteLogic passes
            ' the help's Id.
            criteria.HelpId = fieldId
            Dim Templates As CLS_Template_Field_Collection = CLS_Template_Fields.FindBy(criteria)
            If Templates IsNot Nothing AndAlso Templates.Count > 0 Then
                For Each templateField As CLS_Template_Fields In Templates
                    If templateField IsNot Nothing Then
                        ' Only BOOK_FOREIGN and BOOK_MULTIPLE fields count; the stored type is
                        ' trimmed and upper-cased before being compared with the enum names, so "
                        ' book_foreign " also matches.
                        If templateField.FieldType.Trim.ToUpper = CLS_Template_Fields.EFieldType.BOOK_FOREIGN.ToString Or templateField.FieldType.Trim.ToUpper = CLS_Template_Fields.EFieldType.BOOK_MULTIPLE.ToString Then
                            Dim BookfK As New CLS_Template(templateField.TemplateId)
                            ' Case-insensitive compare: a template with status "S" or "s" blocks
                            ' deletion, and any other status lets the loop go on.
                            If String.Compare(BookfK.Status, "S", True) = 0 Then
                                Throw New Exception("No es posible eliminar una ayuda vinculada con la relación desde campo " & templateField.Description & " del libro " & BookfK.Description & ", realice primero la limpieza de relación, o realice una eliminación lógica del ligado")
                            End If
                        End If
                    End If
                Next
            End If
            Return result
        End Function

#Region "METODOS GET"

        ''' <summary>
        ''' Carga la definición de la tabla de ayuda solicitada
        ''' </summary>
        ''' <param name="HelpId">Identificador de la Ayuda</param>
        ''' <returns>Objeto CLS_TabEstInfo</returns>
        Public Function GetHelp(ByVal HelpId As Integer) As CLS_TabEstInfo
            Dim defaultResponse As CLS_TabEstInfo = Nothing
            ' Ids of 0 or less return Nothing without touching the data layer.
            If HelpId > 0 Then
                defaultResponse = mDataObject.GetHelp(HelpId)
            End If
            Return defaultResponse
        End Function

        ''' <summary>
        ''' Obtiene el Identificico de la tablas de Ayuda solicitada
        ''' </summary>
        ''' <param name="HelpName">Nombre de la tabla de Ayuda</param>
        Public Function GetHelpId(ByVal HelpName As String) As Integer
            Dim defaultResponse As Integer = 0
            ' In Visual Basic a Nothing string compares equal to String.Empty, so both Nothing and
            ' "" return 0 without a lookup.
            If HelpName <> String.Empty Then
                defaultResponse = mDataObject.GetHelpId(HelpName)
            End If
            Return defaultResponse
        End Function

        ''' <summary>Verifica si existe un registro en la tabla de Ayuda</summary>
        Public Function ChkifExistsinHelp(ByVal HelpInfo As CLS_TabEstInfo, ByVal sOption As String) As Boolean
            If HelpInfo Is Nothing Then
                ' Return Nothing in a Boolean function yields False, so a missing HelpInfo, Field1
                ' or TableName all report that no record exists.
                Return Nothing
            End If

            With HelpInfo
                If String.IsNullOrEmpty(.Field1) Then
                    Return Nothing
                End If
                If String.IsNullOrEmpty(.TableName) Then
                    Return Nothing
                End If
            End With
            If Not String.IsNullOrEmpty(HelpInfo.TableName) Then

                Dim bookinfo As CLS_BookInfo = Nothing
                ' The book is looked up by table name with this object's ConnectionString when one
                ' is set, otherwise through a CLS_Book left without one.
                If Not String.IsNullOrWhiteSpace(ConnectionString) Then
                    Dim bookbl As New CLS_Book With {.ConnectionString = ConnectionString}
                    bookinfo = bookbl.GetBook(bookbl.GetBookId(HelpInfo.TableName))
                Else
                    Dim lbook As New CLS_Book
                    bookinfo = lbook.GetBook(lbook.GetBookId(HelpInfo.TableName))
                End If

                If bookinfo IsNot Nothing Then
                    ' A workspace book matching the table name is refreshed before the data layer
                    ' is asked whether the record exists.
                    If bookinfo.IsWorkSpace Then
                        Dim workspace As New CLS_WORKSPACE(bookinfo.Id)
                        workspace.refresh()
                    End If
                End If
            End If

            Return mDataObject.ChkifExistsinHelp(HelpInfo, sOption)
        End Function

        ''' <summary>Obtine un Datatable de una tabla cargada como ayuda</summary>
        Public Function GetHelpTable(ByVal HelpInfo As CLS_TabEstInfo, ByVal sFilter As String) As DataTable
            Dim myDatatable As DataTable = Nothing
            Try
                If HelpInfo IsNot Nothing Then
                    With HelpInfo

                        ' A stored template filter is merged only when FilterId is positive; a
                        ' Nothing sFilter is first turned into an empty string so it can be
                        ' concatenated.
                        If HelpInfo.FilterId > 0 Then
                            Dim filtro As New InternalBooks.CLS_TemplateFilters(HelpInfo.FilterId)
                            If sFilter Is Nothing Then
                                sFilter = String.Empty
                            End If

                            ' Environment variables are applied before FilterSelection is read
                            ' below.
                            If filtro.HasEnvironmentVariables Then
                                filtro.ApplyEnvironmentVariables()
                            End If


                            ' A modified query replaces the caller's filter outright; otherwise a
                            ' filter without questions is ANDed on, e.g. "A=1" with "B=2" gives
                            ' "A=1 AND B=2", and an empty caller filter gives just "B=2". A filter
                            ' with questions adds nothing.
                            If filtro.ModifiedQuery Then
                                sFilter = filtro.FilterSelection
                            Else
                                If Not filtro.HasQuestions Then
                                    If sFilter <> String.Empty Then
                                        sFilter &= " AND " & filtro.FilterSelection
                                    Else
                                        sFilter &= filtro.FilterSelection
                                    End If
                                End If
                            End If
                        End If

                        ' The data layer is queried only when both TableName and Field1 are set;
                        ' otherwise the method returns Nothing.
                        If Not String.IsNullOrEmpty(.TableName) Then
                            If Not String.IsNullOrEmpty(.Field1) Then
                                myDatatable = mDataObject.GetHelpTable(HelpInfo, sFilter)
                            End If
                        End If

                    End With
                End If
            Catch ex As Exception
                Dim MessageError As String = String.Format("Interfaz:CLS_HELP: Imposible obtener datatable informacion. {0}", ex.Message)
                Console.WriteLine(MessageError)
                Throw New Exception(MessageError)
            End Try
            Return myDatatable
        End Function


        Public Function GetHelpTableLength(ByVal HelpInfo As CLS_TabEstInfo, ByVal sFilter As String) As Integer
            ' Return Nothing in an Integer function gives 0, so a null HelpInfo or a missing
            ' TableName or Field1 reads as length 0; sFilter goes on as is, without the
            ' template-filter merge of GetHelpTable.
            If HelpInfo Is Nothing Then
                Return Nothing
            End If
            With HelpInfo
                If String.IsNullOrEmpty(.TableName) Then
                    Return Nothing
                ElseIf String.IsNullOrEmpty(.Field1) Then
                    Return Nothing
                End If
            End With
            Return mDataObject.GetHelpTableLength(HelpInfo, sFilter)
        End Function

        ''' <summary>
        ''' Same guards as GetHelpTableLength, but the result is a Nothing table instead of a
        ''' schema.
        ''' </summary>
        Public Function getHelpTableSchema(ByVal HelpInfo As CLS_TabEstInfo) As DataTable
            If HelpInfo Is Nothing Then
                Return Nothing
            End If
            With HelpInfo
                If String.IsNullOrEmpty(.TableName) Then
                    Return Nothing
                ElseIf String.IsNullOrEmpty(.Field1) Then
                    Return Nothing
                End If
            End With
            Return mDataObject.GetHelpTableSchema(HelpInfo)
        End Function

        ''' <summary>
        ''' Only a null HelpInfo is screened here; TableName and Field1 reach the data layer
        ''' unchecked.
        ''' </summary>
        Public Function GetTop10HelpTable(ByVal HelpInfo As CLS_TabEstInfo) As DataTable
            Dim myDatatable As DataTable = Nothing
            If HelpInfo Is Nothing Then
                Return Nothing
            End If
            myDatatable = mDataObject.GetTop10HelpTable(HelpInfo)
            Return myDatatable
        End Function

        ''' <summary>Obtine la lista de relaciones encontradas</summary>
        ''' <remarks> Debido a que no todos los libros tienen Help_Relation_Type, podemos obtener el listado de que existe</remarks>
        Public Function GetBookRelations() As DataTable
            Return mDataObject.GetBookRelations()
        End Function

        ''' <summary>Obtine las relaciones encontradas para el masterbookid proporcionado </summary>
        Public Function GetBookRelations(ByVal MasterBookId As Integer) As DataTable
            Return mDataObject.GetBookRelations(MasterBookId)
        End Function

        ''' <summary>Obtiene una lista de tablas ayuda</summary>
        Public Function FindBy(ByVal Help As CLS_TabEstInfo) As Generic.List(Of CLS_TabEstInfo)
            Return mDataObject.FindBy(Help)
        End Function

        ''' <summary>Carga las definiciones de una tabla de ayuda no existente, solo se inicializa</summary>
        Public Function GetSimpleHelpTable() As DataTable
            Return mDataObject.GetSimpleHelpTable()
        End Function
#End Region
#End Region

    End Class

End Namespace
