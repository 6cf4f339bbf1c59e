' Holds an ordered list of template field objects and builds such lists from three data-layer
' sources. The sources are keyed by a template id and, optionally, a section character. The Shared
' loaders build one filter object per source and query the general, subreport and numeric sources.
' They merge the rows in that order, either dropping repeated names or mapping every row to a new
' field with a fixed type label. Instance and Shared helpers then filter, look up, combine and
' reorder the list. The helpers place the same field objects in their results rather than copies,
' and most failures are written to the console and rethrown with a method prefix.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.EVRERA.GLOBAL

Namespace eBOOK.BusinessLayer
''' <summary>
''' Implements ICollection over an internal ArrayList, so items are stored as Object and converted
''' back to CLS_Template_Fields when read.
''' </summary>
Public Class CLS_Template_Field_Collection
    Implements ICollection
#Region " Miembros Privados "
    ''' <summary>
    ''' Backing store, initialised with the instance; its insertion order is the order seen through
    ''' the indexer, enumeration and CopyTo.
    ''' </summary>
    Private mFields As New ArrayList
#Region " Propiedades "
    ''' <summary>
    ''' Held per instance only; the Shared loaders cannot read it and take their connection string
    ''' as an argument or from CONFIG instead.
    ''' </summary>
    Public Property ConnectionString() As String
        Get
            Return mConnectionString
        End Get
        Set(ByVal Value As String)
            mConnectionString = Value
        End Set
    End Property
#End Region
#Region " Variables locales "
    Private mConnectionString As String
#End Region
#End Region
#Region " Miembros Públicos "
#Region " Propiedades y Métodos del Indexador "
    ''' <summary>
    ''' Positional access straight into the ArrayList; an index outside 0 to Count-1 raises
    ''' ArgumentOutOfRangeException, and the getter relies on implicit conversion from Object.
    ''' </summary>
    Default Public Property Item(ByVal index As Integer) As CLS_Template_Fields
        Get
            Return Me.mFields(index)
        End Get
        Set(ByVal Value As CLS_Template_Fields)
            Me.mFields(index) = Value
        End Set
    End Property
#End Region
#Region " Propiedades Comunes "
    Public ReadOnly Property Count() As Integer Implements System.Collections.ICollection.Count
        Get
            Return mFields.Count
        End Get
    End Property
#End Region
#Region " Propiedades requeridas por ICollection "
    ''' <summary>
    ''' La coleccion es Sincronizada (Thread Safe)
    ''' </summary>
    Public ReadOnly Property IsSynchronized() As Boolean Implements System.Collections.ICollection.IsSynchronized
        Get
            ' Reports False, so callers sharing an instance across threads have to lock SyncRoot
            ' themselves.
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Retorna el Objeto usado para sincronizar el acceso
    ''' </summary>
    Public ReadOnly Property SyncRoot() As Object Implements System.Collections.ICollection.SyncRoot
        Get
            ' The collection instance itself serves as the lock object.
            Return Me
        End Get
    End Property
#End Region
#Region " Funciones Miembro Públicas "
    ''' <summary>
    ''' Appends without checking for Nothing or duplicates; the merging loaders call Contains first
    ''' when they need unique names.
    ''' </summary>
    Public Sub Add(ByVal Field As CLS_Template_Fields)
        Me.mFields.Add(Field)
    End Sub

    ''' <summary>
    ''' Removes only the first occurrence found by ArrayList equality and does nothing if the field
    ''' is absent.
    ''' </summary>
    Public Sub Remove(ByVal Field As CLS_Template_Fields)
        Me.mFields.Remove(Field)
    End Sub
    Public Sub RemoveAt(ByVal index As Integer)
        Me.mFields.RemoveAt(index)
    End Sub
    Public Sub Clear()
        Me.mFields.Clear()
    End Sub
    ''' <summary>
    ''' Returns -1 when absent; SortFieldsByTabIndex uses this to skip fields it has already placed.
    ''' </summary>
    Public Function IndexOf(ByVal Field As CLS_Template_Fields) As Integer
        Return Me.mFields.IndexOf(Field)
    End Function
#End Region
#Region " Funciones miembro requeridas por ICollection "
    ''' <summary>
    ''' Copia el Contenido del Array a partir de la posicion Index
    ''' </summary>
    ''' <param name="array">Target an One Dimension Array Object</param>
    ''' <param name="index">Starting Indexing</param>
    Public Sub CopyTo(ByVal array As System.Array, ByVal index As Integer) Implements System.Collections.ICollection.CopyTo

        ' Writes each element in enumeration order into consecutive slots starting at index;
        ' Array.SetValue throws if the target is too short or has an incompatible element type,
        ' leaving earlier slots already written.
        Dim Field As Object
        ' Recorre el Arreglo de Objetos
        For Each Field In Me.mFields
            ' Establece el Elemento actual
            array.SetValue(Field, index)
            index = index + 1
        Next
    End Sub
    ''' <summary>
    ''' Hands out the backing list's enumerator, so adding or removing items during a For Each over
    ''' this collection throws InvalidOperationException.
    ''' </summary>
    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return Me.mFields.GetEnumerator
    End Function
#End Region
#Region " Funciones Miembro Públicas Adicionales "
    ''' <summary>
    ''' Name test used by the merging loaders: both sides are trimmed and upper-cased, so " Total"
    ''' matches "TOTAL". Returns True on the first match and otherwise falls through to the
    ''' function's default False, including for an empty list. Nothing entries are skipped, but a
    ''' field whose FieldName is Nothing, or a Nothing argument, throws and is rethrown after
    ''' logging.
    ''' </summary>
    Public Function Contains(ByVal FieldName As String) As Boolean
        Try
            Dim Field As CLS_Template_Fields = Nothing
            If Me.mFields IsNot Nothing AndAlso Me.mFields.Count > 0 Then
                For Each Field In Me.mFields
                    If Field IsNot Nothing Then
                        If Field.FieldName.Trim.ToUpper = FieldName.Trim.ToUpper Then
                            Return True
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            Console.WriteLine("CLS_Template_Field_Collection::Contains::Error: " & ex.Message)
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Returns Nothing for an empty collection, otherwise a new collection holding the non-Nothing
    ''' fields whose IsEmail is True, in their current order. That collection may be empty.
    ''' </summary>
    Public Function GetEmailFields() As CLS_Template_Field_Collection
        Dim _Fields As CLS_Template_Field_Collection = Nothing
        Dim Field As CLS_Template_Fields = Nothing
        Try
            If Me.Count > 0 Then
                _Fields = New CLS_Template_Field_Collection
                For Each Field In Me
                    If Field IsNot Nothing AndAlso Field.IsEmail Then
                        _Fields.Add(Field)
                    End If
                Next
            End If
            Return _Fields
        Catch ex As Exception
            Console.WriteLine("CLS_Template_Field_Collection::GetEmailFields::Error: " & ex.Message)
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Calls GetObject on each non-Nothing field and returns the results in order. When Count is 0
    ''' the Return inside the If is skipped, so the function yields Nothing. Errors are rethrown as
    ''' a new Exception carrying only the prefixed message.
    ''' </summary>
    Friend Function GetObjects() As ArrayList
        Dim _Fields As ArrayList = Nothing
        Dim Field As CLS_Template_Fields
        Try
            If Me.Count > 0 Then
                _Fields = New ArrayList
                For Each Field In Me
                    If Field IsNot Nothing Then
                        _Fields.Add(Field.GetObject)
                    End If
                Next
                Return _Fields
            End If
        Catch ex As Exception
            Dim Msg As String
            Msg = "CLS_Template_Field_Collection::GetObjects::Error: " & ex.Message
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try
    End Function
    ''' <summary>
    ''' Linear search for the first field whose trimmed, upper-cased name and SectionType both equal
    ''' the arguments. For example, ("fecha ", "A"c) finds FECHA in section A but not FECHA in
    ''' section B. Returns Nothing when nothing matches; a Nothing entry or name throws and is
    ''' rethrown wrapped.
    ''' </summary>
    Public Function GetField(ByVal FieldName As String, ByVal SectionType As Char) As CLS_Template_Fields
        Dim _Field As CLS_Template_Fields
        Dim Field As CLS_Template_Fields = Nothing
        Try
            If Me.Count > 0 Then
                For Each _Field In Me.mFields
                    ' Obtiene El campo Coincidente
                    If _Field.FieldName.Trim.ToUpper = FieldName.Trim.ToUpper AndAlso _
                    _Field.SectionType = SectionType Then
                        Field = _Field
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            Dim Msg As String = String.Format("CLS_Template_Collection::GetField::Error: {0}", ex.Message)
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try
        Return Field
    End Function
    ''' <summary>
    ''' Obtiene Solo los Campos de la Página Solicitada
    ''' </summary>
    Public Function GetPageFields(ByVal PageIndex As Integer) As CLS_Template_Field_Collection
        ' Returns Nothing for an empty collection, otherwise a new, possibly empty collection with
        ' the fields whose PageIndex equals the argument; a Nothing entry throws inside the loop.
        Dim _Fields As CLS_Template_Field_Collection
        Dim Field As CLS_Template_Fields
        Try
            If Me.mFields IsNot Nothing AndAlso Me.mFields.Count > 0 Then
                _Fields = New CLS_Template_Field_Collection
                For Each Field In Me.mFields
                    If Field.PageIndex = PageIndex Then _Fields.Add(Field)
                Next
                Return _Fields
            End If
        Catch ex As Exception
            Dim Msg As String
            Msg = String.Format("CLS_Template_Field_Collection::GetObjects::Error: {0}", ex.Message)
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try
    End Function
#End Region
#Region " Funciones Miembro Statico "
    ''' <summary>
    ''' Combines two collections by case. If Fields1 is Nothing or empty, Fields2 is returned as is,
    ''' even when it is Nothing. If only Fields2 is Nothing or empty, Fields1 itself is returned.
    ''' Otherwise a new collection receives the non-Nothing items of Fields1 and then of Fields2,
    ''' with duplicates kept, so 2 and 3 items give 5. Any exception is logged and yields Nothing
    ''' instead of being thrown.
    ''' </summary>
    Public Shared Operator +(ByVal Fields1 As CLS_Template_Field_Collection, ByVal Fields2 As CLS_Template_Field_Collection) As CLS_Template_Field_Collection
        Dim _Fields As CLS_Template_Field_Collection
        Try
            _Fields = New CLS_Template_Field_Collection
            If Not Fields1 Is Nothing AndAlso Fields1.Count > 0 Then
                ' Returns Fields1 itself rather than a copy, so later changes to the result also
                ' change Fields1.
                If Fields2 Is Nothing OrElse Fields2.Count <= 0 Then Return Fields1
            Else
                ' Also reached when Fields1 is empty and Fields2 is Nothing, in which case the
                ' operator returns Nothing.
                Return Fields2
            End If
            Dim _Obj As CLS_Template_Fields
            For Each _Obj In Fields1
                If Not _Obj Is Nothing Then _Fields.Add(_Obj)
            Next
            For Each _Obj In Fields2
                If Not _Obj Is Nothing Then _Fields.Add(_Obj)
            Next
            Return _Fields
        Catch ex As Exception
            Console.WriteLine("CLS_Template_Field_Collection.op_Add(FieldsCollection1, FieldsCollection2): " & ex.Message)
            Return Nothing
        End Try
    End Operator
#End Region
#Region " Funciones Miembro Público Statico "
    ''' <summary>
    ''' Loads every section of the template using CONFIG.SystemConnectionString as the connection.
    ''' </summary>
    Public Shared Function getTemplateFields(ByVal TemplateId As Integer) As CLS_Template_Field_Collection
        Dim _Fields As CLS_Template_Field_Collection
        Try
            _Fields = getTemplateFields(CONFIG.SystemConnectionString, TemplateId)
            Return _Fields
        Catch ex As Exception
            Dim Msg As String = String.Format("CLS_Template_Field_Collection::getTemplateFields::Error: {0}", ex.Message)
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try
    End Function
    ''' <summary>
    ''' Builds one filter per source, each keyed only by TemplateId so every section is returned,
    ''' then delegates to the private merge with the given connection string.
    ''' </summary>
    Public Shared Function getTemplateFields(
    ByVal ConnectionString As String, ByVal TemplateId As Integer) As CLS_Template_Field_Collection
        Try
            Dim fieldFB As New CLS_DOC_GRL01
            fieldFB.Cve_Doc = TemplateId
            Dim fieldSB As New CLS_TemplateFieldInfo
            fieldSB.TemplateId = TemplateId
            Dim fieldSBN3 As New CLS_Doc_Num03
            fieldSBN3.Cve_Doc = TemplateId
            Dim Fields As CLS_Template_Field_Collection = _
                getTemplateFields(fieldFB, fieldSB, fieldSBN3, ConnectionString)
            Return Fields
        Catch ex As Exception
            ' Log the error
            Dim errmsg = _
                String.Format("CLS_Template_Field_Collection::getTemplateFields::Error: {0}", ex.Message)
            Console.WriteLine(errmsg)
            Throw New Exception(errmsg)
        End Try
    End Function
    ''' <summary>
    ''' Section-filtered variant; it calls the private merge overload without a connection string,
    ''' so every query goes through the data-layer calls that take only a filter.
    ''' </summary>
    Public Shared Function getTemplateFields(
    ByVal TemplateId As Integer, ByVal TipoSec As String) As CLS_Template_Field_Collection
        Try
            Dim fieldFB As New CLS_DOC_GRL01
            fieldFB.Cve_Doc = TemplateId
            ' CChar keeps only the first character, so "AB" filters on "A"; the same character is
            ' set on all three filters so that the sources are restricted alike.
            fieldFB.Tipo_Sec = CChar(TipoSec)
            Dim fieldSB As New CLS_TemplateFieldInfo
            fieldSB.TemplateId = TemplateId
            fieldSB.SectionType = CChar(TipoSec)
            Dim fieldSBN3 As New CLS_Doc_Num03
            fieldSBN3.Cve_Doc = TemplateId
            fieldSBN3.Tipo_Sec = CChar(TipoSec)
            Dim Fields As CLS_Template_Field_Collection = getTemplateFields(fieldFB, fieldSB, fieldSBN3)
            Return Fields
        Catch ex As Exception
            ' Log the error
            Dim errmsg = _
                String.Format("CLS_Template_Field_Collection::getTemplateFields::Error: {0}", ex.Message)
            Console.WriteLine(errmsg)
            Throw New Exception(errmsg)
        End Try
    End Function
    ''' <summary>
    ''' The mConnectionString parameter is unrelated to the instance field of that name, which a
    ''' Shared method cannot reach; it is passed through to every query.
    ''' </summary>
    Public Shared Function getTemplateFields(
    ByVal TemplateId As Integer, ByVal TipoSec As String, ByVal mConnectionString As String) As CLS_Template_Field_Collection
        Try
            Dim fieldFB As New CLS_DOC_GRL01
            fieldFB.Cve_Doc = TemplateId
            fieldFB.Tipo_Sec = CChar(TipoSec)
            Dim fieldSB As New CLS_TemplateFieldInfo
            fieldSB.TemplateId = TemplateId
            fieldSB.SectionType = CChar(TipoSec)
            Dim fieldSBN3 As New CLS_Doc_Num03
            fieldSBN3.Cve_Doc = TemplateId
            fieldSBN3.Tipo_Sec = CChar(TipoSec)
            Dim Fields As CLS_Template_Field_Collection = _
                getTemplateFields(fieldFB, fieldSB, fieldSBN3, mConnectionString)
            Return Fields
        Catch ex As Exception
            ' Log the error
            Dim errmsg = _
                String.Format("CLS_Template_Field_Collection::getTemplateFields::Error: {0}", ex.Message)
            Console.WriteLine(errmsg)
            Throw New Exception(errmsg)
        End Try
    End Function
    ''' <summary>
    ''' Core merge, which runs all three queries first. It then adds general (CLS_DOC_GRL01) rows,
    ''' then subreport (CLS_TemplateFieldInfo) rows, then numeric (CLS_Doc_Num03) rows, skipping any
    ''' row whose trimmed name Contains already finds. Earlier sources therefore win: "Total" from
    ''' the general source hides " TOTAL" from the numeric one, even if their sections differ. Each
    ''' Contains call scans the whole list, so the merge grows quadratically with the number of
    ''' fields.
    ''' </summary>
    Private Shared Function getTemplateFields(
    ByVal fieldFB As CLS_DOC_GRL01, ByVal fieldSB As CLS_TemplateFieldInfo, _
    ByVal fieldSBN3 As CLS_Doc_Num03, ByVal ConnectionString As String) As CLS_Template_Field_Collection
        Dim Fields As CLS_Template_Field_Collection
        Dim fcolFB As Generic.List(Of CLS_TemplateFieldInfo)
        Dim fields3 As CLS_Doc_Num03()
        Try
            Fields = New CLS_Template_Field_Collection
            Dim finderSB As New CLS_DOC_CVE02
            finderSB.ConnectionString = ConnectionString
            ' The three queries finish before the loops below reuse the parameters as loop
            ' variables, so overwriting fieldFB, fieldSB and fieldSBN3 cannot change the filters.
            ' Being ByVal, the caller's references stay untouched.
            Dim fieldsFB As CLS_DOC_GRL01() = CLS_DOC_GRL01.FindBy(fieldFB, ConnectionString)
            fcolFB = finderSB.FindBy(fieldSB)
            fields3 = CLS_Doc_Num03.FindBy(fieldSBN3, ConnectionString)
            ' A Nothing or empty result from any source just contributes no fields; when all three
            ' are empty an empty collection, not Nothing, is returned.
            If fieldsFB IsNot Nothing AndAlso fieldsFB.Length > 0 Then
                For Each fieldFB In fieldsFB
                    ' A row whose Nombre is Nothing throws here and surfaces as the wrapped
                    ' exception below.
                    If Not Fields.Contains(fieldFB.Nombre.Trim) Then
                        Fields.Add(New CLS_Template_Fields(fieldFB))
                    End If
                Next
            End If
            If fcolFB IsNot Nothing AndAlso fcolFB.Count > 0 Then
                For Each fieldSB In fcolFB
                    If Not Fields.Contains(fieldSB.FieldName.Trim) Then
                        Fields.Add(New CLS_Template_Fields(fieldSB))
                    End If
                Next
            End If
            If fields3 IsNot Nothing AndAlso fields3.Length > 0 Then
                For Each fieldSBN3 In fields3
                    If Not Fields.Contains(fieldSBN3.Nombre.Trim) Then
                        Fields.Add(New CLS_Template_Fields(fieldSBN3))
                    End If
                Next
            End If
            Return Fields
        Catch ex As Exception
            ' Log the error
            Dim errmsg = _
                String.Format("CLS_Template_Field_Collection::getTemplateFields::Error: {0}", ex.Message)
            Console.WriteLine(errmsg)
            Throw New Exception(errmsg)
        End Try
    End Function
    ''' <summary>
    ''' Same merge order and name precedence as the overload above, but every query is made without
    ''' a connection string and the CVE02 finder's ConnectionString is left unset.
    ''' </summary>
    Private Shared Function getTemplateFields(
        ByVal fieldFB As CLS_DOC_GRL01, ByVal fieldSB As CLS_TemplateFieldInfo, _
        ByVal fieldSBN3 As CLS_Doc_Num03) As CLS_Template_Field_Collection
        Dim Fields As CLS_Template_Field_Collection
        Dim fcolFB As Generic.List(Of CLS_TemplateFieldInfo)
        Dim fields3 As CLS_Doc_Num03()
        Try
            Fields = New CLS_Template_Field_Collection
            Dim finderSB As New CLS_DOC_CVE02
            Dim fieldsFB As CLS_DOC_GRL01() = CLS_DOC_GRL01.FindBy(fieldFB)
            fcolFB = finderSB.FindBy(fieldSB)
            fields3 = CLS_Doc_Num03.FindBy(fieldSBN3)
            If fieldsFB IsNot Nothing AndAlso fieldsFB.Length > 0 Then
                For Each fieldFB In fieldsFB
                    If Not Fields.Contains(fieldFB.Nombre.Trim) Then
                        Fields.Add(New CLS_Template_Fields(fieldFB))
                    End If
                Next
            End If
            If fcolFB IsNot Nothing AndAlso fcolFB.Count > 0 Then
                For Each fieldSB In fcolFB
                    If Not Fields.Contains(fieldSB.FieldName.Trim) Then
                        Fields.Add(New CLS_Template_Fields(fieldSB))
                    End If
                Next
            End If
            If fields3 IsNot Nothing AndAlso fields3.Length > 0 Then
                For Each fieldSBN3 In fields3
                    If Not Fields.Contains(fieldSBN3.Nombre.Trim) Then
                        Fields.Add(New CLS_Template_Fields(fieldSBN3))
                    End If
                Next
            End If
            Return Fields
        Catch ex As Exception
            ' Log the error
            Dim errmsg = _
                String.Format("CLS_Template_Field_Collection::getTemplateFields::Error: {0}", ex.Message)
            Console.WriteLine(errmsg)
            Throw New Exception(errmsg)
        End Try
    End Function
    ''' <summary>
    ''' The SimpleHelp loaders build the same filters as getTemplateFields but call the
    ''' SimpleHelp_FindBy queries and copy columns into new fields. Unlike
    ''' getTemplateFields(TemplateId), this overload does not use CONFIG and queries every section
    ''' without a connection string.
    ''' </summary>
    Public Shared Function getTemplateFields_SimpleHelp(ByVal TemplateId As Integer) As CLS_Template_Field_Collection
        Try
            Dim fieldFB As New CLS_DOC_GRL01
            fieldFB.Cve_Doc = TemplateId

            Dim fieldSB As New CLS_TemplateFieldInfo
            fieldSB.TemplateId = TemplateId

            Dim fieldSBN3 As New CLS_Doc_Num03
            fieldSBN3.Cve_Doc = TemplateId

            Dim Fields As CLS_Template_Field_Collection = _
                getTemplateFields_SimpleHelp(fieldFB, fieldSB, fieldSBN3)
            Return Fields
        Catch ex As Exception
            ' Log the error
            Dim errmsg = _
                String.Format("CLS_Template_Field_Collection::getTemplateFields_SimpleHelp::Error: {0}", ex.Message)
            Console.WriteLine(errmsg)
            Throw New Exception(errmsg)
        End Try
    End Function
    ''' <summary>
    ''' All sections of the template, with the explicit connection string passed on to every query.
    ''' </summary>
    Public Shared Function getTemplateFields_SimpleHelp(
    ByVal connectionString As String, ByVal TemplateId As Integer) As CLS_Template_Field_Collection
        Try
            Dim fieldFB As New CLS_DOC_GRL01
            fieldFB.Cve_Doc = TemplateId

            Dim fieldSB As New CLS_TemplateFieldInfo
            fieldSB.TemplateId = TemplateId

            Dim fieldSBN3 As New CLS_Doc_Num03
            fieldSBN3.Cve_Doc = TemplateId

            Dim Fields As CLS_Template_Field_Collection = _
                getTemplateFields_SimpleHelp(fieldFB, fieldSB, fieldSBN3, connectionString)
            Return Fields
        Catch ex As Exception
            ' Log the error
            Dim errmsg = _
                String.Format("CLS_Template_Field_Collection::getTemplateFields_SimpleHelp::Error: {0}", ex.Message)
            Console.WriteLine(errmsg)
            Throw New Exception(errmsg)
        End Try
    End Function
    ''' <summary>
    ''' Section filter taken from the first character of Section; no connection string is passed, so
    ''' the three queries use their filter-only forms.
    ''' </summary>
    Public Shared Function getTemplateFields_SimpleHelp(
    ByVal TemplateId As Integer, ByVal Section As String) As CLS_Template_Field_Collection
        Try
            Dim fieldFB As New CLS_DOC_GRL01
            fieldFB.Cve_Doc = TemplateId
            fieldFB.Tipo_Sec = CChar(Section)

            Dim fieldSB As New CLS_TemplateFieldInfo
            fieldSB.TemplateId = TemplateId
            fieldSB.SectionType = CChar(Section)

            Dim fieldSBN3 As New CLS_Doc_Num03
            fieldSBN3.Cve_Doc = TemplateId
            fieldSBN3.Tipo_Sec = CChar(Section)

            Dim Fields As CLS_Template_Field_Collection = _
                getTemplateFields_SimpleHelp(fieldFB, fieldSB, fieldSBN3)
            Return Fields
        Catch ex As Exception
            ' Log the error
            Dim errmsg = _
                String.Format("CLS_Template_Field_Collection::getTemplateFields_SimpleHelp::Error: {0}", ex.Message)
            Console.WriteLine(errmsg)
            Throw New Exception(errmsg)
        End Try
    End Function
    ''' <summary>
    ''' Section filter from the first character of Section, with the connection string passed on to
    ''' every query.
    ''' </summary>
    Public Shared Function getTemplateFields_SimpleHelp(
    ByVal TemplateId As Integer, ByVal Section As String, ByVal connectionString As String) As CLS_Template_Field_Collection
        Try
            Dim fieldFB As New CLS_DOC_GRL01
            fieldFB.Cve_Doc = TemplateId
            fieldFB.Tipo_Sec = CChar(Section)

            Dim fieldSB As New CLS_TemplateFieldInfo
            fieldSB.TemplateId = TemplateId
            fieldSB.SectionType = CChar(Section)

            Dim fieldSBN3 As New CLS_Doc_Num03
            fieldSBN3.Cve_Doc = TemplateId
            fieldSBN3.Tipo_Sec = CChar(Section)

            Dim Fields As CLS_Template_Field_Collection = _
                getTemplateFields_SimpleHelp(fieldFB, fieldSB, fieldSBN3, connectionString)
            Return Fields
        Catch ex As Exception
            ' Log the error
            Dim errmsg = _
                String.Format("CLS_Template_Field_Collection::getTemplateFields_SimpleHelp::Error: {0}", ex.Message)
            Console.WriteLine(errmsg)
            Throw New Exception(errmsg)
        End Try
    End Function
    ''' <summary>
    ''' Unlike the getTemplateFields merge, no Contains check is made, so a name present in several
    ''' sources, or repeated within one, appears once per row. Output order is general rows, then
    ''' subreport rows, then numeric rows, each in the order its query returned them.
    ''' </summary>
    Private Shared Function getTemplateFields_SimpleHelp(
    ByVal fieldFB As CLS_DOC_GRL01, ByVal fieldSB As CLS_TemplateFieldInfo, _
    ByVal fieldSBN3 As CLS_Doc_Num03) As CLS_Template_Field_Collection
        Dim Fields As CLS_Template_Field_Collection
        Dim fcolFB As Generic.List(Of CLS_TemplateFieldInfo)
        Dim fields3 As CLS_Doc_Num03()
        Try
            Fields = New CLS_Template_Field_Collection
            Dim fieldsFB As CLS_DOC_GRL01() = CLS_DOC_GRL01.SimpleHelp_FindBy(fieldFB)
            Dim finderSB As New CLS_DOC_CVE02
            fcolFB = finderSB.SimpleHelp_FindBy(fieldSB)
            fields3 = CLS_Doc_Num03.SimpleHelp_FindBy(fieldSBN3)

            If fieldsFB IsNot Nothing Then
                If fieldsFB.Length > 0 Then
                    Dim field As CLS_Template_Fields
                    For Each fieldFB In fieldsFB
                        field = New CLS_Template_Fields
                        With field
                            .Id = fieldFB.Id_Dato01
                            .Description = fieldFB.Dato_Gen
                            .FieldName = fieldFB.Nombre
                            ' F_Obs codes map to type labels: "1" to Consulta, "2" to Fecha, "3"
                            ' to Hora, and any other value to General.
                            Select Case fieldFB.F_Obs
                                Case "1"c
                                    .FieldType = "Consulta"
                                Case "2"c
                                    .FieldType = "Fecha"
                                Case "3"c
                                    .FieldType = "Hora"
                                Case Else
                                    .FieldType = "General"
                            End Select
                            .SectionType = fieldFB.Tipo_Sec
                            .TabIndex = fieldFB.Idx_Tab
                            ' Multiple becomes True only when the value's string form is exactly
                            ' "1"; any other value gives False.
                            .Multiple = IIf(CStr(fieldFB.Multiple) = "1", True, False)
                        End With
                        Fields.Add(field)
                    Next
                End If
            End If
            ' Every subreport row gets the Subreporte label and Multiple False, whatever its
            ' source data holds.
            If Not fcolFB Is Nothing AndAlso fcolFB.Count > 0 Then
                Dim field As CLS_Template_Fields
                For Each _FieldSB In fcolFB
                    field = New CLS_Template_Fields
                    With field
                        .Id = _FieldSB.Id
                        .Description = _FieldSB.Description
                        .FieldName = _FieldSB.FieldName
                        .FieldType = "Subreporte"
                        .SectionType = _FieldSB.SectionType
                        .TabIndex = _FieldSB.TabIndex
                        .Multiple = False
                    End With
                    Fields.Add(field)
                Next
            End If

            ' Numeric rows get the Numérico Subreporte label and Multiple False; Id comes from
            ' Id_Num and Description from Dato_Num.
            If Not fields3 Is Nothing AndAlso fields3.Length > 0 Then
                Dim field As CLS_Template_Fields
                For Each _Field3 In fields3
                    field = New CLS_Template_Fields
                    With field
                        .Id = _Field3.Id_Num
                        .Description = _Field3.Dato_Num
                        .FieldName = _Field3.Nombre
                        .FieldType = "Numérico Subreporte"
                        .SectionType = _Field3.Tipo_Sec
                        .TabIndex = _Field3.Idx_Tab
                        .Multiple = False
                    End With
                    Fields.Add(field)
                Next
            End If
            Return Fields
        Catch ex As Exception
            ' Log the error
            Dim errmsg = _
                String.Format("CLS_Template_Field_Collection::getTemplateFields::Error: {0}", ex.Message)
            Console.WriteLine(errmsg)
            Throw New Exception(errmsg)
        End Try
    End Function
    ''' <summary>
    ''' Same column mapping and source order as the overload above, with the connection string given
    ''' to both static queries and set on the CVE02 finder.
    ''' </summary>
    Private Shared Function getTemplateFields_SimpleHelp(
    ByVal fieldFB As CLS_DOC_GRL01, ByVal fieldSB As CLS_TemplateFieldInfo, _
    ByVal fieldSBN3 As CLS_Doc_Num03, ByVal ConnectionString As String) As CLS_Template_Field_Collection
        Dim Fields As CLS_Template_Field_Collection
        Dim fcolFB As Generic.List(Of CLS_TemplateFieldInfo)
        Dim fields3 As CLS_Doc_Num03()
        Try
            Fields = New CLS_Template_Field_Collection
            Dim fieldsFB As CLS_DOC_GRL01() = _
                CLS_DOC_GRL01.SimpleHelp_FindBy(fieldFB, ConnectionString)
            Dim finderSB As New CLS_DOC_CVE02
            ' The finder's SimpleHelp_FindBy call takes only the filter, so the connection string
            ' is set on the finder before that call.
            finderSB.ConnectionString = ConnectionString
            fcolFB = finderSB.SimpleHelp_FindBy(fieldSB)
            fields3 = CLS_Doc_Num03.SimpleHelp_FindBy(fieldSBN3, ConnectionString)
            Dim Field As CLS_Template_Fields
            ' Fields General
            If fieldsFB IsNot Nothing Then
                If fieldsFB.Length > 0 Then
                    For Each fieldFB In fieldsFB
                        Field = New CLS_Template_Fields
                        With Field
                            .Id = fieldFB.Id_Dato01
                            .Description = fieldFB.Dato_Gen
                            .FieldName = fieldFB.Nombre
                            Select Case fieldFB.F_Obs
                                Case "1"c
                                    .FieldType = "Consulta"
                                Case "2"c
                                    .FieldType = "Fecha"
                                Case "3"c
                                    .FieldType = "Hora"
                                Case Else
                                    .FieldType = "General"
                            End Select
                            .SectionType = fieldFB.Tipo_Sec
                            .TabIndex = fieldFB.Idx_Tab
                            .Multiple = IIf(CStr(fieldFB.Multiple) = "1", True, False)
                        End With
                        Fields.Add(Field)
                    Next
                End If
            End If
            ' Fields Subreporte
            If Not fcolFB Is Nothing AndAlso fcolFB.Count > 0 Then
                For Each _FieldSB In fcolFB
                    Field = New CLS_Template_Fields
                    With Field
                        .Id = _FieldSB.Id
                        .Description = _FieldSB.Description
                        .FieldName = _FieldSB.FieldName
                        .FieldType = "Subreporte"
                        .SectionType = _FieldSB.SectionType
                        .TabIndex = _FieldSB.TabIndex
                        .Multiple = False
                    End With
                    Fields.Add(Field)
                Next
            End If
            ' Fields Numérico.
            If Not fields3 Is Nothing AndAlso fields3.Length > 0 Then
                For Each _Field3 In fields3
                    Field = New CLS_Template_Fields
                    With Field
                        .Id = _Field3.Id_Num
                        .Description = _Field3.Dato_Num
                        .FieldName = _Field3.Nombre
                        .FieldType = "Numérico Subreporte"
                        .SectionType = _Field3.Tipo_Sec
                        .TabIndex = _Field3.Idx_Tab
                        .Multiple = False
                    End With
                    Fields.Add(Field)
                Next
            End If
            Return Fields
        Catch ex As Exception
            ' Log the error
            Dim errmsg = _
                String.Format("CLS_Template_Field_Collection::getTemplateFields::Error: {0}", ex.Message)
            Console.WriteLine(errmsg)
            Throw New Exception(errmsg)
        End Try
    End Function
    ''' <summary>
    ''' Returns Nothing for a Nothing or empty input, otherwise a new collection with the same field
    ''' objects ordered by ascending TabIndex. Names and tab indexes are copied into a scratch
    ''' DataTable, sorted with DataTable.Select, and each sorted row is matched back to a field.
    ''' Example: A(3), B(1), C(2) come back as B, C, A. A Nothing entry throws while the table is
    ''' filled.
    ''' </summary>
    Public Shared Function SortFieldsByTabIndex(ByVal Fields As CLS_Template_Field_Collection) As CLS_Template_Field_Collection
        Dim _Fields As CLS_Template_Field_Collection = New CLS_Template_Field_Collection
        Try
            If Not Fields Is Nothing AndAlso Fields.Count > 0 Then
                Dim dtAux As DataTable = New DataTable("ResultadoConsultaSection")
                dtAux.Columns.Add("FieldName", GetType(String))
                dtAux.Columns.Add("TabIndex", GetType(Integer))
                Dim Field As CLS_Template_Fields
                Dim _row As DataRow
                For Each Field In Fields
                    _row = dtAux.NewRow
                    _row("FieldName") = Field.FieldName
                    _row("TabIndex") = Field.TabIndex
                    dtAux.Rows.Add(_row)
                Next
                ' An empty filter keeps every row, and the sort uses the Integer TabIndex column,
                ' so 10 sorts after 9 rather than before 2 as text would.
                Dim rows() As DataRow = dtAux.Select(String.Empty, "TabIndex", DataViewRowState.CurrentRows)
                If rows.Length > 0 Then
                    For Each _row In rows
                        ' Each sorted row is matched back to the first field not yet added whose trimmed,
                        ' case-insensitive name and whose TabIndex both equal the row's values.
                        For Each _Field As CLS_Template_Fields In Fields
                            If _row("FieldName").ToString.Trim.ToUpper = _Field.FieldName.Trim.ToUpper AndAlso _
                            _row("TabIndex") = _Field.TabIndex AndAlso _Fields.IndexOf(_Field) < 0 Then
                                _Fields.Add(_Field)
                                Exit For
                            End If
                        Next
                    Next
                End If
                Return _Fields
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Dim errmsg As String = _
                String.Format("CLS_Template_Field_Collection::SortFieldsByTabIndex::Error: {0}", ex.Message)
            Console.WriteLine(errmsg)
            Throw New Exception(errmsg)
        End Try
    End Function
    ''' <summary>
    ''' Keeps non-Nothing fields with BaseField greater than 0 and returns them by ascending
    ''' BaseField through a DataTable sort; fields with 0 or less are dropped. Example: BaseField
    ''' values 0, 2, 1 give the field with 1, then the one with 2. Returns Nothing, not an empty
    ''' collection, when the input is Nothing or empty or no field qualifies.
    ''' </summary>
    Public Shared Function getBaseFields(ByVal Fields As CLS_Template_Field_Collection) As CLS_Template_Field_Collection
        Try
            If Not Fields Is Nothing AndAlso Fields.Count > 0 Then
                Dim dtAux As DataTable = New DataTable()
                ' The field object itself goes into a column typed as CLS_Template_Fields so it
                ' can be read back in sorted order.
                dtAux.Columns.Add("Field", GetType(CLS_Template_Fields))
                dtAux.Columns.Add("BaseField", GetType(Integer))
                For Each Field As CLS_Template_Fields In Fields
                    If Not Field Is Nothing Then
                        If Field.BaseField > 0 Then
                            Dim row As DataRow = dtAux.NewRow
                            row("Field") = Field
                            row("BaseField") = Field.BaseField
                            dtAux.Rows.Add(row)
                        End If
                    End If
                Next
                If dtAux.Rows.Count > 0 Then
                    Dim Fields_Base As CLS_Template_Field_Collection = New CLS_Template_Field_Collection
                    Dim rows() As DataRow = dtAux.Select(String.Empty, "BaseField", DataViewRowState.CurrentRows)
                    If rows.Length > 0 Then
                        For Each row In rows
                            If row("Field") IsNot Nothing Then
                                Fields_Base.Add(CType(row("Field"), CLS_Template_Fields))
                            End If
                        Next
                    End If
                    Return Fields_Base
                End If
            End If
            Return Nothing
        Catch ex As Exception
            Dim errmsg As String = _
                String.Format("CLS_Template_Field_Collection::getBaseFields::Error: {0}", ex.Message)
            Console.WriteLine(errmsg)
            Throw New Exception(errmsg)
        End Try
    End Function
    ''' <summary>
    ''' Keeps non-Nothing fields whose isMandatory is True, as the same objects in a new collection.
    ''' Returns Nothing when the input is Nothing or empty or when none qualify.
    ''' </summary>
    Public Shared Function getMadatoryFields(ByVal Fields As CLS_Template_Field_Collection) As CLS_Template_Field_Collection
        Try
            If Not Fields Is Nothing AndAlso Fields.Count > 0 Then
                Dim dtAux As DataTable = New DataTable()
                dtAux.Columns.Add("Field", GetType(CLS_Template_Fields))
                For Each Field As CLS_Template_Fields In Fields
                    If Not Field Is Nothing Then
                        If Field.isMandatory Then
                            Dim row As DataRow = dtAux.NewRow
                            row("Field") = Field
                            dtAux.Rows.Add(row)
                        End If
                    End If
                Next
                If dtAux.Rows.Count > 0 Then
                    Dim Fields_Mandatory As CLS_Template_Field_Collection = New CLS_Template_Field_Collection
                    ' Select with no filter and no sort returns all rows; unlike getBaseFields, no
                    ' ordering is requested here.
                    Dim rows() As DataRow = dtAux.Select()
                    If rows.Length > 0 Then
                        For Each row In rows
                            If row("Field") IsNot Nothing Then
                                Fields_Mandatory.Add(CType(row("Field"), CLS_Template_Fields))
                            End If
                        Next
                    End If
                    Return Fields_Mandatory
                End If
            End If
            Return Nothing
        Catch ex As Exception
            Dim errmsg As String = _
                String.Format("CLS_Template_Field_Collection::getMadatoryFields::Error: {0}", ex.Message)
            Console.WriteLine(errmsg)
            Throw New Exception(errmsg)
        End Try
    End Function
#End Region
#End Region
End Class
End Namespace
