Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK

Namespace eBook.BusinessLayer.InternalBooks
  ''' <summary>
  ''' Define las caracteristicas basicas de un filter.
  ''' </summary>
  Public Class CLS_TemplateFilters
    Inherits CLS_InternalBook
    Implements IInternalBook

#Region "Propiedades"
    ''' <summary>
    ''' Data-layer record this object was loaded from, or the one Save created. Save reuses it, so
    ''' the same instance carries the Insert or Update call. Fill replaces it with whatever record
    ''' it receives.
    ''' </summary>
    Public objFilter As LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_TemplateFilters

    ''' <summary>
    ''' Id
    ''' </summary>
    <System.ComponentModel.Browsable(True)> _
    <System.ComponentModel.DesignOnly(False)> _
    <System.ComponentModel.Bindable(True)> _
    <System.ComponentModel.ReadOnly(True)> _
    <System.ComponentModel.DisplayName("Id")> _
    <System.ComponentModel.Category("Data")> _
    <System.ComponentModel.Description("Indica el id de la configuración de este filtro.")> _
    Public Property FilterId() As Integer
      Get
        Return mvar_FilterId
      End Get
      Set(ByVal value As Integer)
        mvar_FilterId = value
      End Set
    End Property

    ''' <summary>
    ''' Zero until a record is loaded. Save treats zero as a new filter and inserts it, and any
    ''' other value as an update of an existing one.
    ''' </summary>
    Private mvar_FilterId As Integer
    ''' <summary>
    ''' Indicates the description of the filter
    ''' </summary>
    <System.ComponentModel.Browsable(True)> _
     <System.ComponentModel.DesignOnly(False)> _
     <System.ComponentModel.Bindable(True)> _
     <System.ComponentModel.ReadOnly(True)> _
    <System.ComponentModel.DisplayName("Descripción")> _
     <System.ComponentModel.Category("Data")> _
     <System.ComponentModel.Description("Indicates the description of the filter.")> _
    Public Property FilterDescription() As String
      Get
        Return mvar_FilterDescription
      End Get
      Set(ByVal value As String)
        mvar_FilterDescription = value
      End Set
    End Property
    ''' <summary>
    ''' Starts empty rather than Nothing, so FindBy can Trim and compare it against a blank instance
    ''' without a null check.
    ''' </summary>
    Private mvar_FilterDescription As String = String.Empty

    ''' <summary>
    ''' Indicates the template id used to generate this filter.
    ''' </summary>
    <System.ComponentModel.Browsable(True)> _
    <System.ComponentModel.DesignOnly(False)> _
    <System.ComponentModel.Bindable(True)> _
    <System.ComponentModel.ReadOnly(True)> _
    <System.ComponentModel.DisplayName("Plantilla")> _
    <System.ComponentModel.Category("Data")> _
    <System.ComponentModel.Description("Indicates the template id used to generate this filter.")> _
    Public Property TemplateId() As Integer
      Get
        Return mvar_TemplateId
      End Get
      Set(ByVal value As Integer)
        mvar_TemplateId = value
      End Set
    End Property
    ''' <summary>
    ''' Zero by default. FindBy only sends it as a search criterion when it differs from zero.
    ''' </summary>
    Private mvar_TemplateId As Integer

    ''' <summary>
    ''' Indicates the filter string generated for this filter.
    ''' </summary>
    <System.ComponentModel.Browsable(True)> _
     <System.ComponentModel.DesignOnly(False)> _
     <System.ComponentModel.Bindable(True)> _
     <System.ComponentModel.ReadOnly(True)> _
     <System.ComponentModel.Category("Data")> _
     <System.ComponentModel.DisplayName("Filtro")> _
     <System.ComponentModel.Description("Indicates the filter string generated for this filter.")> _
    Public Property FilterSelection() As String
      Get
        Return mvar_FilterSelection
      End Get
      Set(ByVal value As String)
        mvar_FilterSelection = value
      End Set
    End Property
    ''' <summary>
    ''' Filter text that may contain detail VariableName placeholders. ApplyEnvironmentVariables
    ''' rewrites those placeholders in place with concrete values. It starts empty so FindBy's Trim
    ''' comparison works on a blank instance.
    ''' </summary>
    Private mvar_FilterSelection As String = String.Empty

    ''' <summary>
    ''' Indicates if the filter query has been modified.
    ''' </summary>
    <System.ComponentModel.Browsable(True)> _
    <System.ComponentModel.DesignOnly(False)> _
    <System.ComponentModel.Bindable(True)> _
    <System.ComponentModel.ReadOnly(True)> _
    <System.ComponentModel.DisplayName("Filtro Modificado")> _
    <System.ComponentModel.Category("Data")> _
     <System.ComponentModel.Description("Indicates if the filter query has been modified.")> _
    Public Property ModifiedQuery() As Boolean
      Get
        Return mvar_ModifiedQuery
      End Get
      Set(ByVal value As Boolean)
        mvar_ModifiedQuery = value
      End Set
    End Property
    ''' <summary>
    ''' Only carried to and from the data layer by Fill, Save and FindBy. No other logic in this
    ''' class reads it.
    ''' </summary>
    Private mvar_ModifiedQuery As Boolean = False

    ''' <summary>
    ''' Indica la colección de detalles del filtro.
    ''' </summary>
    <System.ComponentModel.Browsable(True)> _
   <System.ComponentModel.DesignOnly(False)> _
   <System.ComponentModel.Bindable(True)> _
   <System.ComponentModel.ReadOnly(True)> _
   <System.ComponentModel.DisplayName("Detalles")> _
   <System.ComponentModel.Category("Data")> _
   <System.ComponentModel.Description("Indica la colección de detalles del filtro.")> _
    Public Property FilterCollection() As List(Of CLS_TemplateFilters_Detail)
      Get
        Return mvar_FilterCollection
      End Get
      Set(ByVal value As List(Of CLS_TemplateFilters_Detail))
        mvar_FilterCollection = value
      End Set
    End Property
    ''' <summary>
    ''' Stays Nothing until Fill finds at least one detail in the source record or a caller assigns
    ''' a list. Every method below checks for Nothing before iterating.
    ''' </summary>
    Private mvar_FilterCollection As List(Of CLS_TemplateFilters_Detail)
#End Region

#Region "Constructores"
    ''' <summary>
    ''' Constructor
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Constructor que carga el filtro con el id indicado.
    ''' </summary>
    ''' <param name="filterid">Id del filtro a instaciar</param>
    Public Sub New(ByVal filterid As Int32)
      ' Ids of zero or less are ignored inside Fill, leaving every property at its default with no
      ' error.
      Me.Fill(filterid)
    End Sub


    ''' <summary>
    ''' Inicializa una nueva instancia de la clase CLS_TemplateFilters
    ''' </summary>
    ''' <param name="filter">Objeto de donde se sacará la información</param>
    Public Sub New(ByVal filter As DataLayer.InternalBooks.CLS_TemplateFilters)
      ' Copies from an already loaded data-layer record without another lookup. A Nothing argument
      ' makes Fill throw.
      Me.Fill(filter)
    End Sub

#End Region

    <System.ComponentModel.Description("Indicates the name of the book.")> _
    <System.ComponentModel.Browsable(False)> _
    <System.ComponentModel.Category("Data")> _
    <System.ComponentModel.Bindable(False)> _
    <System.ComponentModel.DesignOnly(False)> _
    <System.ComponentModel.ReadOnly(True)> _
    Public ReadOnly Property BookName() As String Implements IInternalBook.BookName
      Get
        ' Fixed book key for this class. It is a separate value from BookDescription, which
        ' returns "BOOK_TEMPLATE_FILTER".
        Return "BOOK_FILTER"
      End Get
    End Property


#Region "Métodos"

    ''' <summary>
    ''' Carga el filtro desde la base de datos por su Id.
    ''' </summary>
    ''' <param name="filterid">Id del filtro a cargar</param>
    Private Sub Fill(ByVal filterid As Int32)
      Try
        ' Non-positive ids skip the lookup entirely, so the object stays blank and objFilter stays
        ' Nothing.
        If (filterid > 0) Then
          ' The data-layer constructor does the lookup by id. The other overload then copies its
          ' values into this object.
          Me.Fill(New DataLayer.InternalBooks.CLS_TemplateFilters(filterid))
        End If
      Catch ex As Exception
        Dim msg As String = String.Format("Hubo problemas al crear el filtro. Error: {0}", ex.Message)
        Console.WriteLine(msg)
        ' Any failure is rethrown as a plain Exception whose message nests the inner message,
        ' including one already wrapped by the other Fill overload. The original exception type is
        ' not kept.
        Throw New Exception(msg)
      End Try
    End Sub

    ''' <summary>
    ''' Llena la clase en cuestion con las propiedades del objeto pasado como parámetro.
    ''' </summary>
    ''' <param name="filter">Objeto de donde se sacará la información</param>
    Private Sub Fill(ByVal filter As DataLayer.InternalBooks.CLS_TemplateFilters)
      Try
        If (filter IsNot Nothing) Then
          ' Stored before the id check, so even a record without a positive id becomes the object
          ' that Save later fills and sends.
          Me.objFilter = filter

          With filter
            ' A record with a non-positive id leaves every property untouched; only objFilter
            ' changes.
            If (Me.objFilter.FilterId > 0) Then
              FilterId = Me.objFilter.FilterId
              TemplateId = .TemplateId
              FilterDescription = .FilterDescription
              FilterSelection = .FilterSelection
              ModifiedQuery = .ModifiedQuery

              If (.FilterCollection IsNot Nothing) Then
                ' A Nothing or empty source collection leaves FilterCollection as it was, which is
                ' Nothing on a freshly built instance.
                If (.FilterCollection.Count > 0) Then

                  'Crear la instancia a la colección.
                  Me.FilterCollection = New List(Of CLS_TemplateFilters_Detail)

                  For Each detailItem As DataLayer.CLS_TemplateFilters_Detail In .FilterCollection
                    ' Each data-layer detail is wrapped in a business-layer detail through its
                    ' constructor. The source order is kept, and FillFilter relies on that order
                    ' when matching parameters.
                    Me.FilterCollection.Add(New CLS_TemplateFilters_Detail(detailItem))
                  Next
                End If
              End If
            End If
          End With

        Else
          ' Raised inside the Try, so the caller sees it wrapped by the message below.
          Throw New Exception("No se envio el objeto filter.")
        End If
      Catch ex As Exception
        Dim msg As String = String.Format("Hubo problemas al llenar la información del filtro. Error: {0}", ex.Message)
        Console.WriteLine(msg)
        Throw New Exception(msg)
      End Try
    End Sub


    ''' <summary>
    ''' Inserta el filtro si no tiene Id, de lo contrario lo actualiza.
    ''' </summary>
    Public Overloads Function Save() As Int32
      Dim result As Int32
      Dim detailItem As CLS_TemplateFilters_Detail = Nothing

      Try
        'instanciar la configuracion del filtro.
        If Me.objFilter Is Nothing Then
          ' A filter built with the parameterless constructor has no record yet, so one is created
          ' here. A loaded filter reuses the record kept by Fill.
          Me.objFilter = New DataLayer.InternalBooks.CLS_TemplateFilters
        End If

        'llenar el objeto para enviar al dblayer.
        With Me.objFilter
          .FilterDescription = Me.FilterDescription
          .FilterId = Me.FilterId
          .FilterSelection = Me.FilterSelection
          .ModifiedQuery = Me.ModifiedQuery
          .TemplateId = Me.TemplateId

          'Crear la instancia
          .FilterCollection = New List(Of DataLayer.CLS_TemplateFilters_Detail)

          ' The data-layer list is replaced with a new list before copying. Details removed from
          ' FilterCollection are therefore not sent, and a Nothing or empty FilterCollection saves
          ' an empty list.
          If (Me.FilterCollection IsNot Nothing) Then
            If (Me.FilterCollection.Count > 0) Then

              For Each detailItem In Me.FilterCollection
                ' Nothing entries are skipped, so the saved detail count can be smaller than
                ' FilterCollection.Count.
                If (detailItem IsNot Nothing) Then
                  Dim detailitemdata As New DataLayer.CLS_TemplateFilters_Detail

                  ' Each detail field is copied one by one. A field added to the detail types must
                  ' also be copied here, or it will not reach the data layer.
                  detailitemdata.Ask = detailItem.Ask
                  detailitemdata.Concatena = detailItem.Concatena
                  detailitemdata.DefValue = detailItem.DefValue
                  detailitemdata.FieldBookType = detailItem.FieldBookType
                  detailitemdata.FieldDescription = detailItem.FieldDescription
                  detailitemdata.FieldName = detailItem.FieldName
                  detailitemdata.Id = detailItem.Id
                  detailitemdata.Operator = detailItem.Operator
                  detailitemdata.SectionType = detailItem.SectionType
                  detailitemdata.VariableName = detailItem.VariableName
                  detailitemdata.EnvironmentVariable = detailItem.EnvironmentVariable
                  detailitemdata.FieldHelpId = detailItem.FieldHelpId
                  detailitemdata.Obligatorio = detailItem.Obligatorio

                  .FilterCollection.Add(detailitemdata)
                End If
              Next
            End If
          End If

          ' Insert when the id is zero, Update for any other value, negative included. The Int32
          ' returned by the data-layer call is passed straight back to the caller.
          If (.FilterId = 0) Then
            result = .Insert()
          Else
            result = .Update()
          End If
        End With

      Catch ex As Exception
        Console.WriteLine("CLS_TemplateFilters.Save > " & ex.Message)
        ' Rethrows the same exception object after logging, whereas most other methods here wrap
        ' the error in a new Exception.
        Throw ex
      End Try

      Return result
    End Function

    ''' <summary>
    ''' Devuelve TRUE si el filtro tiene preguntas, de lo contrario devuelve FALSE.
    ''' </summary>
    Public Function HasQuestions() As Boolean
      Dim detailItem As CLS_TemplateFilters_Detail = Nothing

      Try
        ' Reads the backing field directly, which gives the same result as going through
        ' FilterCollection.
        If (Me.mvar_FilterCollection IsNot Nothing AndAlso Me.mvar_FilterCollection.Count > 0) Then
          For Each detailItem In Me.mvar_FilterCollection
            If (detailItem IsNot Nothing) Then
              ' Returns at the first detail still marked Ask, so True means at least one question
              ' is unanswered. FillFilter and ApplyEnvironmentVariables clear Ask as they fill
              ' values, which can turn this result to False.
              If (detailItem.Ask) Then
                Return True
              End If
            End If
          Next
        End If

        Return False
      Catch ex As Exception
        Dim msg As String = String.Format("Ocurrió un incosistencia al evaluar las preguntas para este fitro. Error: {0}", ex.Message)
        Console.WriteLine(msg)
        Throw New Exception(msg)
      End Try
    End Function

    ''' <summary>
    ''' Este método se encarga de poner en la propiedad DefValue de los detalles del filtro los parámetros pasados respecto de su orden
    ''' </summary>
    ''' <param name="arrParams">Un array de parámetros para el filtro</param>
    ''' <returns>0 si fue exitoso o -1 en caso de error</returns>
    Public Function FillFilter(ByVal arrParams As Collections.ArrayList) As Int32
      Dim detailItem As CLS_TemplateFilters_Detail = Nothing
      Dim totalAsked As Int32 = 0
      Try
        ' With no pending questions, nothing is touched and 0 is still returned.
        If (Me.HasQuestions = True) Then
          ' A Nothing or empty parameter list also leaves every detail unchanged and returns 0.
          If (Me.mvar_FilterCollection IsNot Nothing) AndAlso (Me.mvar_FilterCollection.Count > 0) AndAlso (arrParams IsNot Nothing) AndAlso (arrParams.Count > 0) Then
            For Each detailItem In Me.mvar_FilterCollection
              If (detailItem IsNot Nothing) Then
                If (detailItem.Ask = True) Then
                  ' totalAsked counts asked details in collection order and serves as the index
                  ' into arrParams. Example: three asked details with arrParams ("X", Nothing).
                  ' The first gets "X" and stops asking. The second keeps Ask True because its
                  ' parameter is Nothing. The third has index 2, beyond the last index 1, so it is
                  ' skipped.
                  If (totalAsked <= arrParams.Count - 1) Then
                    If (arrParams(totalAsked)) IsNot Nothing Then
                      ' The parameter is converted with ToString and trimmed, so numbers and dates
                      ' arrive as their string forms.
                      detailItem.DefValue = arrParams(totalAsked).ToString.Trim
                      detailItem.Ask = False
                    End If
                  End If

                  ' Incremented for every asked detail, filled or not. Each parameter therefore
                  ' stays tied to its position among the asked details, not to the ones actually
                  ' filled.
                  totalAsked += 1
                End If
              End If
            Next
          End If
        End If

        ' A return of 0 means no exception occurred, not that every question was answered.
        Return 0

      Catch ex As Exception
        Console.WriteLine("CLS_TemplateFilters.FillFilter > " & ex.TargetSite.Name & " => " & ex.Message, "FillFilter", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ' Errors are not rethrown here, so callers learn of a failure only through the -1 result.
        Return -1
      End Try
    End Function

    ''' <summary>
    ''' Devuelve TRUE si el filtro tiene variables de ambientes que evaluar o, tiene un valor por asignar, de lo
    ''' contrario devuelve FALSE.
    ''' </summary>
    Public Function HasEnvironmentVariables() As Boolean
      Dim detailItem As CLS_TemplateFilters_Detail = Nothing

      Try
        If (Me.FilterCollection IsNot Nothing) AndAlso (Me.FilterCollection.Count > 0) Then
          For Each detailItem In Me.FilterCollection
            If (detailItem IsNot Nothing) Then
              ' True only for a detail that still asks and whose EnvironmentVariable is above
              ' NONE. These are exactly the details ApplyEnvironmentVariables would process.
              If detailItem.Ask = True AndAlso detailItem.EnvironmentVariable > CoreFoundation.Common.EntityObjects.CLS_EnvironmentVariables.eVariable.NONE Then
                Return True
              End If
            End If
          Next
        End If

        Return False
      Catch ex As Exception
        Dim msg As String = String.Format("Ocurrió un incosistencia al evaluar los ambientes en este filtro ( {0} ).", ex.Message)
        Console.WriteLine(msg)
        Throw New Exception(msg)
      End Try
    End Function

    ''' <summary>
    ''' Aplica las variables de ambiente al filtro.
    ''' </summary>
    Public Sub ApplyEnvironmentVariables()
      Dim detailItem As CLS_TemplateFilters_Detail = Nothing
      Dim defvalue As Object = Nothing

      Try
        If (Me.FilterCollection IsNot Nothing) AndAlso (Me.FilterCollection.Count > 0) Then
          For Each detailItem In Me.FilterCollection
            ' Only details still marked Ask are considered. Details already answered keep their
            ' value, and their placeholder text is not revisited.
            If detailItem.Ask Then
              If detailItem.EnvironmentVariable > CoreFoundation.Common.EntityObjects.CLS_EnvironmentVariables.eVariable.NONE Then
                ' The value is fetched per detail from the shared environment-variable source. The
                ' runtime type of the result depends on which variable is requested.
                defvalue = CoreFoundation.Common.EntityObjects.CLS_EnvironmentVariables.GetEnvironmentVariableValue(detailItem.EnvironmentVariable)

                Select Case detailItem.EnvironmentVariable
                  Case CoreFoundation.Common.EntityObjects.CLS_EnvironmentVariables.eVariable.TitlesCollection,
                                        CoreFoundation.Common.EntityObjects.CLS_EnvironmentVariables.eVariable.SectionsCollection

                    ' For the two collection variables, "||" separators become commas, so
                    ' "a||b||c" turns into "a,b,c", ready for an IN list.
                    defvalue = defvalue.ToString.Replace("||", ",")
                End Select

                ' Trimmed and upper-cased, so the book-type match here ignores case and
                ' surrounding spaces.
                Select Case detailItem.FieldBookType.Trim.ToUpper()
                  Case "BOOK_DOCUMENT", "BOOK_CONTRACT"
                    ' VB Replace with start 1 and no count replaces every occurrence of
                    ' VariableName, matched case-sensitively. With Operator "IN", the value goes
                    ' in parentheses, e.g. "(a,b,c)". Otherwise it is quoted with inner single
                    ' quotes doubled, so it's becomes 'it''s'.
                    Me.FilterSelection = Replace(Me.FilterSelection, detailItem.VariableName,
                                                       CStr(IIf(detailItem.Operator = "IN",
                                                                String.Format("({0})", defvalue.ToString),
                                                                String.Format("'{0}'", defvalue.ToString.Replace("'", "''")))),
                                                       1, , CompareMethod.Binary)
                    ' The detail now holds the applied value and no longer asks. HasQuestions,
                    ' HasEnvironmentVariables and GenerateFilterString will treat it as answered.
                    detailItem.DefValue = defvalue
                    detailItem.Ask = False
                  Case "FIELD_DATE"
                    ' A value that is not a date leaves FilterSelection unchanged and the detail
                    ' still asking, so HasEnvironmentVariables keeps returning True for it.
                    If (IsDate(defvalue)) Then
                      ' The date is written quoted in the yyyy.MM.dd pattern, the same pattern
                      ' GenerateFilterString uses for answered date details.
                      Me.FilterSelection = Replace(Me.FilterSelection, detailItem.VariableName,
                                                         String.Format("'{0}'", Format(defvalue, "yyyy.MM.dd")),
                                                         1, , CompareMethod.Binary)
                      detailItem.DefValue = defvalue
                      detailItem.Ask = False
                    End If
                  Case Else
                    ' Any other book type receives the raw string value, with no quotes or
                    ' escaping.
                    Me.FilterSelection = Replace(Me.FilterSelection, detailItem.VariableName,
                                                       defvalue.ToString(),
                                                       1, , CompareMethod.Binary)
                    detailItem.DefValue = defvalue
                    detailItem.Ask = False
                End Select
              End If
            End If
          Next
        End If
      Catch ex As Exception
        Dim msg As String = String.Format("Ocurrió un incosistencia al definir el valor de los ambientes en los detalles de este filtro. Error: {0}", ex.Message)
        Console.WriteLine(msg)
        Throw New Exception(msg)
      End Try
    End Sub

    ''' <summary>
    ''' Genera la cadena del filtro en base a una colección de detalles.
    ''' </summary>
    ''' <param name="Filters">Colección de detalles del filtro</param>
    Public Shared Function GenerateFilterString(ByVal Filters As List(Of CLS_TemplateFilters_Detail),
                                                Optional UseBrackets As Boolean = True) As String
      Dim strFilterString As String = String.Empty
      Dim strFinalFilter As String = String.Empty
      Dim detailItem As CLS_TemplateFilters_Detail = Nothing

      Try
        ' A Nothing or empty list returns an empty string without entering the loop.
        If (Filters IsNot Nothing) AndAlso (Filters.Count > 0) Then

          For Each detailItem In Filters
            ' Reset on each pass, so a skipped detail adds nothing and does not repeat the
            ' previous condition.
            strFilterString = String.Empty

            If (detailItem IsNot Nothing) Then
              ' A detail is skipped unless FieldName, FieldBookType, Operator and DefValue are all
              ' non-blank. DefValue is required even when Ask is True and the placeholder is
              ' written instead of it.
              If (detailItem.FieldName.Trim <> String.Empty) AndAlso
                 (detailItem.FieldBookType.Trim <> String.Empty) AndAlso
                 (detailItem.Operator.Trim <> String.Empty) AndAlso
                 (detailItem.DefValue.Trim <> String.Empty) Then

                ' BOOK_DOCUMENT and BOOK_CONTRACT match regardless of case and surrounding spaces.
                If (detailItem.FieldBookType.Trim.ToUpper() = "BOOK_DOCUMENT") OrElse (detailItem.FieldBookType.Trim.ToUpper() = "BOOK_CONTRACT") Then

                  If (detailItem.Operator = "IN") Then
                    ' IN condition: answered details put DefValue as is inside the parentheses,
                    ' while asking details use the trimmed VariableName as placeholder. With
                    ' brackets, FieldName Estado and DefValue 1,2 give "[Estado]IN(1,2)". Without
                    ' brackets the closing bracket becomes a space, giving "Estado IN(1,2)".
                    strFilterString = CStr(IIf(UseBrackets, "[", String.Empty) & detailItem.FieldName & IIf(UseBrackets, "]", " ") & detailItem.Operator & "(" & IIf(detailItem.Ask = False, detailItem.DefValue, detailItem.VariableName.Trim) & ")")
                  Else
                    ' Any operator other than IN on a book type is written as equality, whatever
                    ' Operator holds. DefValue a'b with brackets gives "[Campo]='a''b'". Without
                    ' brackets, no space separates the field name from "=".
                    strFilterString = CStr(IIf(UseBrackets, "[", String.Empty) & detailItem.FieldName & IIf(UseBrackets, "]", String.Empty) & "='" & IIf(detailItem.Ask = False, detailItem.DefValue.Replace("'", "''"), detailItem.VariableName.Trim) & "'")
                  End If

                ElseIf (detailItem.FieldBookType = "FIELD_DATE") Then

                  ' The FIELD_DATE test above compares exactly, unlike the book-type test, so a
                  ' value differing in case or spaces goes to the generic branch. This branch
                  ' needs DefValue to parse as a date even when the placeholder is written;
                  ' otherwise the detail adds nothing.
                  If (IsDate(detailItem.DefValue)) Then
                    ' The Operator comes before the parenthesized value, so ">=" gives
                    ' "[Fecha]>=('yyyy.MM.dd')" with the formatted date. While asking, the
                    ' placeholder replaces the quoted date.
                    strFilterString = CStr(IIf(UseBrackets, "[", String.Empty) & detailItem.FieldName & IIf(UseBrackets, "]", " ") & detailItem.Operator & "(" & IIf(detailItem.Ask = False, String.Format("'{0}'", Format(CDate(detailItem.DefValue), "yyyy.MM.dd")), detailItem.VariableName.Trim) & ")")
                  End If
                Else
                  ' Generic branch: the Operator is followed by a quoted value, so "=" and
                  ' DefValue 10 give "[Campo]='10'". Unlike the IN and date branches, the
                  ' placeholder is also wrapped in quotes here.
                  strFilterString = CStr(IIf(UseBrackets, "[", String.Empty) & detailItem.FieldName & IIf(UseBrackets, "]", " ") & detailItem.Operator & "'" & IIf(detailItem.Ask = False, detailItem.DefValue.Replace("'", "''"), detailItem.VariableName.Trim) & "'")
                End If
              End If
            End If

            'Si hubo un valor para el detalles del filtro, generar la condición usando el Operador que corresponda ya sea Conjunción o Disyunción(OR, AND).
            If (strFilterString.Trim <> String.Empty) Then
              ' The first condition gets no connector, so the first contributing detail's
              ' Concatena is never used.
              If (strFinalFilter.Trim = String.Empty) Then
                strFinalFilter &= strFilterString
              Else
                ' Each later detail's own Concatena decides the connector. "AND" in any case gives
                ' AND, and any other value, blank included, gives OR. Each connector starts on a
                ' new line.
                If (detailItem.Concatena.Trim.ToUpper = "AND") Then
                  strFinalFilter &= vbCrLf & " AND " & strFilterString
                Else
                  strFinalFilter &= vbCrLf & " OR " & strFilterString
                End If
              End If
            End If
          Next

          If (strFinalFilter.Trim <> String.Empty) Then
            ' The whole expression is wrapped in one pair of parentheses, e.g. "([A]='1' AND
            ' [B]='2')" spread over two lines. No inner grouping separates mixed AND and OR
            ' connectors.
            strFinalFilter = "(" & strFinalFilter & ")"
          End If
        End If

        ' Returns an empty string when no detail produced a condition.
        Return strFinalFilter
      Catch ex As Exception
        Dim msg As String = String.Format("Hubo problemas al genera la cadena del filtro. Error: {0}", ex.Message)
        Console.WriteLine(msg)
        Throw New Exception(msg)
      End Try
    End Function

    ''' <summary>
    ''' Genera la cadena del filtro en base a una colección de detalles.
    ''' </summary>
    ''' <param name="filterCollection">Colección de detalles del filtro</param>
    Public Shared Function GenerateFilterString(ByVal filterCollection As CLS_TemplateFilters_Detail(),
                                                Optional ByVal UseBrackets As Boolean = True) As String
      Dim collection As Generic.List(Of CLS_TemplateFilters_Detail) = Nothing
      Dim filterString As String = String.Empty

      Try
        ' A Nothing or empty array leaves collection as Nothing, which the list overload turns
        ' into an empty string.
        If (filterCollection IsNot Nothing) AndAlso (filterCollection.Length > 0) Then
          collection = New Generic.List(Of CLS_TemplateFilters_Detail)

          For Each detailFilter As CLS_TemplateFilters_Detail In filterCollection
            ' Nothing entries are copied too; the list overload skips them.
            collection.Add(detailFilter)
          Next
        End If

        ' Delegates to the list overload, so both overloads build their strings identically.
        filterString = CLS_TemplateFilters.GenerateFilterString(collection, UseBrackets)
      Catch ex As Exception
        Dim msg As String = String.Format("Hubo problemas al genera la cadena del filtro. Error: {0}", ex.Message)
        Console.WriteLine(msg)
        Throw New Exception(msg)
      End Try

      Return filterString
    End Function

    ''' <summary>
    ''' Regresa TRUE o FALSE en base a la existencia del detalle del filtro para una plantilla en especifico
    ''' </summary>
    ''' <param name="FilterId">Id del filtro.</param>
    ''' <param name="TemplateId"> Id de la plantilla</param>
    Public Shared Function FilterisValidforTemplate(ByVal FilterId As Int32, ByVal TemplateId As Int32) As Boolean
      Try
        ' Delegates directly to the data layer; only the error message is added here.
        Return DataLayer.InternalBooks.CLS_TemplateFilters.FilterisValidforTemplate(FilterId, TemplateId)
      Catch ex As Exception
        Dim msg As String = String.Format("Hubo problemas al verificar la validez del filtro. Error: {0}", ex.Message)
        Console.WriteLine(msg)
        Throw New Exception(msg)
      End Try
    End Function

    ''' <summary>
    ''' Query by example: each field of FilterCfg that differs from a freshly built instance becomes
    ''' a search criterion. Matching rows come back as business objects, or Nothing when none match.
    ''' </summary>
    Public Shared Function FindBy(ByVal FilterCfg As CLS_TemplateFilters) As List(Of CLS_TemplateFilters)
      Dim objFilter As CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_TemplateFilters = Nothing

      Try
        If (FilterCfg IsNot Nothing) Then
          ' A blank instance supplies the default values (0, empty, False) that mark a field as
          ' unset.
          Dim currentFilterVals = New CLS_TemplateFilters

          objFilter = New CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_TemplateFilters

          With FilterCfg
            ' The description is compared trimmed and case-insensitively against empty, so a blank
            ' or all-space description adds no criterion.
            If (.FilterDescription.Trim.ToUpper <> currentFilterVals.FilterDescription.Trim.ToUpper) Then
              objFilter.FilterDescription = .FilterDescription
            End If

            ' A zero id adds no criterion; any other value, negative included, is sent.
            If (.FilterId <> currentFilterVals.FilterId) Then
              objFilter.FilterId = .FilterId
            End If

            If (.FilterSelection.Trim.ToUpper <> currentFilterVals.FilterSelection.Trim.ToUpper) Then
              objFilter.FilterSelection = .FilterSelection
            End If

            ' Only True is ever sent, since False is the default; a False value cannot be told
            ' apart from an unset one.
            If (.ModifiedQuery <> currentFilterVals.ModifiedQuery) Then
              objFilter.ModifiedQuery = .ModifiedQuery
            End If


            If (.TemplateId <> currentFilterVals.TemplateId) Then
              objFilter.TemplateId = .TemplateId
            End If
          End With


          ' The data-layer FindBy runs the actual search with objFilter. FilterCollection is never
          ' copied into the criteria.
          Dim filterResult As List(Of CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_TemplateFilters) = CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_TemplateFilters.FindBy(objFilter)

          If (filterResult IsNot Nothing) AndAlso (filterResult.Count > 0) Then
            Dim collection As New List(Of CLS_TemplateFilters)

            For Each objFilter In filterResult
              ' Each row is wrapped through the constructor that calls Fill, so rows with a
              ' positive id also get their details copied.
              collection.Add(New CLS_TemplateFilters(objFilter))
            Next

            Return collection
          End If

        Else
          Throw New Exception("No se envio el objeto filter.")
        End If
      Catch ex As Exception
        Console.WriteLine("CLS_TemplateFilters.FindBy > " & ex.Message)
        Throw ex
      End Try

      ' Returns Nothing, not an empty list, when the search finds no rows.
      Return Nothing
    End Function

    ''' <summary>
    ''' Obtiene un listado busqueda para todos los filtros relacionados a una plantilla.
    ''' </summary>
    ''' <param name="TemplateId">Id de la plantilla</param>
    Public Shared Function GetSimpleHelpByTemplate(ByVal TemplateId As Int32) As DataTable
      ' No Try here, so data-layer exceptions reach the caller unwrapped. The same holds for the
      ' three helpers that follow.
      Return DataLayer.InternalBooks.CLS_TemplateFilters.GetSimpleHelpByTemplate(TemplateId)
    End Function

    ''' <summary>
    ''' Obtiene un listado de sillas de ayuda para todos los filtros  en esta biblioteca
    ''' </summary>
    ''' <returns>Un DataTable</returns>
    Public Shared Function GetSimpleHelpTable() As DataTable
      Return DataLayer.InternalBooks.CLS_TemplateFilters.GetSimpleHelpTable()
    End Function

    ''' <summary>
    ''' Regresa el Id deL Filtro por su descripción y biblioteca dada.
    ''' </summary>
    ''' <param name="FilterDescription">Descripción</param>
    Public Shared Function GetFilterId(ByVal FilterDescription As String) As Int32
      ' Passes the description exactly as given, with no trimming or case change.
      Return DataLayer.InternalBooks.CLS_TemplateFilters.GetFilterId(FilterDescription)
    End Function

    ''' <summary>
    ''' Obtiene un listado de sillas de ayuda para todos los filtros  en esta biblioteca
    ''' </summary>
    ''' <returns>Un DataTable</returns>
    Public Shared Function GetSimpleHelpTableActualizarProyectobyBiblioteca() As DataTable
      Return DataLayer.InternalBooks.CLS_TemplateFilters.GetSimpleHelpTableActualizarProyectobyBiblioteca()
    End Function

#End Region


#Region "EBOOK Implementados"

#Region "Atributos"

    Public ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
      Get
        ' Description key for this book, separate from the BookName value above.
        Return "BOOK_TEMPLATE_FILTER"
      End Get
    End Property

    Public ReadOnly Property Version() As String Implements IInternalBook.Version
      Get
        Return "1.0"
      End Get
    End Property


    Public ReadOnly Property FixedHeaderTable() As Boolean Implements IInternalBook.FixedHeaderTable
      Get
        ' Returns the constant below, so every instance reports a fixed header table.
        Return CLS_TemplateFilters.m_FixedTableName
      End Get
    End Property

    Public Const m_FixedTableName As Boolean = True

#End Region


#Region "Métodos"

    ''' <summary>
    ''' Builds the field layout for this book on each call. Header fields (SectionType "E") carry
    ''' screen coordinates; detail fields (SectionType "D") follow without coordinates.
    ''' </summary>
    Public Function GetTemplateFieldStruct() As BusinessLayer.CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
      Dim fieldItem As CLS_Template_Fields
      Dim FieldCollection As BusinessLayer.CLS_Template_Field_Collection = Nothing

      Try
        FieldCollection = New BusinessLayer.CLS_Template_Field_Collection

        'Sección de encabezado
        'Codigo
        fieldItem = New CLS_Template_Fields
        ' Header fields sit in one column at X 5, with Y stepping by 20 (5, 25, 45, 65) and
        ' TabIndex stepping by 4.
        fieldItem.Coord_X = 5
        fieldItem.Coord_Y = 5
        fieldItem.Description = "Id"
        fieldItem.FieldName = "ID"
        fieldItem.FieldType = "FIELD_INTEGER"
        fieldItem.isMandatory = True
        fieldItem.Letter = "i"
        fieldItem.Read_Only = True
        fieldItem.SectionType = "E"c
        fieldItem.TabIndex = 0
        FieldCollection.Add(fieldItem)

        'Filter Description
        fieldItem = New CLS_Template_Fields
        fieldItem.Coord_X = 5
        fieldItem.Coord_Y = 25
        fieldItem.Description = "Descripción"
        fieldItem.FieldName = "FilterDescription"
        fieldItem.FieldType = "FIELD_REMARK"
        fieldItem.isMandatory = True
        fieldItem.Length = 4000
        fieldItem.Letter = String.Empty
        fieldItem.Read_Only = True
        fieldItem.SectionType = "E"c
        fieldItem.TabIndex = 4
        FieldCollection.Add(fieldItem)

        'Filter String
        fieldItem = New CLS_Template_Fields
        fieldItem.Coord_X = 5
        fieldItem.Coord_Y = 45
        fieldItem.Description = "Filter String"
        fieldItem.FieldName = "Filter_String"
        fieldItem.FieldType = "FIELD_REMARK"
        fieldItem.isMandatory = True
        fieldItem.Length = 1000
        fieldItem.Letter = String.Empty
        fieldItem.Read_Only = True
        fieldItem.SectionType = "E"c
        fieldItem.TabIndex = 8
        FieldCollection.Add(fieldItem)

        'Template Id
        fieldItem = New CLS_Template_Fields
        fieldItem.Coord_X = 5
        fieldItem.Coord_Y = 65
        fieldItem.Description = "Plantilla"
        fieldItem.FieldName = "TemplateId"
        fieldItem.FieldType = "FIELD_INTEGER"
        fieldItem.isMandatory = True
        fieldItem.Length = 0
        fieldItem.Letter = "s"
        fieldItem.Read_Only = True
        fieldItem.SectionType = "E"c
        fieldItem.TabIndex = 12
        FieldCollection.Add(fieldItem)

        'Sección de detalle
        'Filter detail
        fieldItem = New CLS_Template_Fields
        ' Detail fields carry no coordinates. Their TabIndex runs from 0 to 44 in steps of 4,
        ' which fixes their order.
        fieldItem.Description = "Número de campo"
        fieldItem.FieldName = EbookConstantsConfig.FIELD_FILTER_FIELDNO
        fieldItem.FieldType = "FIELD_INTEGER"
        fieldItem.isMandatory = True
        fieldItem.Length = 50
        fieldItem.Read_Only = True
        fieldItem.SectionType = "D"c
        fieldItem.TabIndex = 0
        FieldCollection.Add(fieldItem)

        'Field Name
        fieldItem = New CLS_Template_Fields
        fieldItem.Description = "Nombre de campo"
        fieldItem.FieldName = "Field_Name"
        fieldItem.FieldType = "FIELD_INTEGER"
        fieldItem.Length = 20
        fieldItem.isMandatory = True
        fieldItem.Read_Only = True
        fieldItem.SectionType = "D"c
        fieldItem.TabIndex = 4
        FieldCollection.Add(fieldItem)

        'Field Description
        fieldItem = New CLS_Template_Fields
        fieldItem.Description = "Descripción"
        fieldItem.FieldName = "Field_Description"
        fieldItem.FieldType = "FIELD_INTEGER"
        fieldItem.Length = 50
        fieldItem.isMandatory = True
        fieldItem.Read_Only = True
        fieldItem.SectionType = "D"c
        fieldItem.TabIndex = 8
        FieldCollection.Add(fieldItem)

        'Book Agrupador
        fieldItem = New CLS_Template_Fields
        fieldItem.Description = "Book Agrupador"
        fieldItem.FieldName = "Vinc_Book_Name"
        fieldItem.FieldType = "FIELD_INTEGER"
        fieldItem.Length = 50
        fieldItem.isMandatory = True
        fieldItem.Read_Only = True
        fieldItem.SectionType = "D"c
        fieldItem.TabIndex = 12
        FieldCollection.Add(fieldItem)

        'Id de controlador
        fieldItem = New CLS_Template_Fields
        fieldItem.Description = "Id Controlador"
        fieldItem.FieldName = "Vinc_Field_Name"
        fieldItem.FieldType = "FIELD_INTEGER"
        fieldItem.Length = 20
        fieldItem.isMandatory = True
        fieldItem.Read_Only = True
        fieldItem.SectionType = "D"c
        fieldItem.TabIndex = 16
        FieldCollection.Add(fieldItem)

        'Dato
        fieldItem = New CLS_Template_Fields
        fieldItem.Description = "Tipo de dato"
        fieldItem.FieldName = "Vinc_Data_Type"
        fieldItem.FieldType = "FIELD_INTEGER"
        fieldItem.Length = 8
        fieldItem.isMandatory = True
        fieldItem.Read_Only = True
        fieldItem.SectionType = "D"c
        fieldItem.TabIndex = 20
        FieldCollection.Add(fieldItem)

        'Estado de Dependencia
        fieldItem = New CLS_Template_Fields
        fieldItem.Description = "Estado de Dependencia"
        fieldItem.FieldName = "Vinc_Status_Dependence"
        fieldItem.FieldType = "FIELD_INTEGER"
        fieldItem.Length = 30
        fieldItem.isMandatory = True
        fieldItem.Read_Only = True
        fieldItem.SectionType = "D"c
        fieldItem.TabIndex = 24
        FieldCollection.Add(fieldItem)

        'Valor asignado a la pergunta durante el llenado del filtro
        fieldItem = New CLS_Template_Fields
        fieldItem.Description = "Valor por Defecto"
        fieldItem.FieldName = "DefValue"
        fieldItem.FieldType = "FIELD_REMARK"
        fieldItem.Length = 1000
        fieldItem.isMandatory = True
        fieldItem.Read_Only = True
        fieldItem.SectionType = "D"c
        fieldItem.TabIndex = 28
        FieldCollection.Add(fieldItem)

        'Valor Constante para preguntar o no condicionalmente hablando.
        fieldItem = New CLS_Template_Fields
        fieldItem.Description = "Preguntar"
        fieldItem.FieldName = "Ask"
        fieldItem.FieldType = "FIELD_BOOLEAN"
        fieldItem.Letter = "b"
        fieldItem.isMandatory = True
        fieldItem.Read_Only = True
        fieldItem.SectionType = "D"c
        fieldItem.TabIndex = 32
        FieldCollection.Add(fieldItem)

        'Concatenate
        fieldItem = New CLS_Template_Fields
        fieldItem.Description = "Conjunción"
        fieldItem.FieldName = "Concatena"
        fieldItem.FieldType = "FIELD_BOOLEAN"
        fieldItem.Letter = "b"
        fieldItem.isMandatory = True
        fieldItem.Read_Only = True
        fieldItem.SectionType = "D"c
        fieldItem.TabIndex = 36
        FieldCollection.Add(fieldItem)

        'Documentation
        fieldItem = New CLS_Template_Fields
        fieldItem.Description = "Documentación"
        fieldItem.Documentation = "Estados de Dependencia"
        fieldItem.FieldName = "Vinc_Dependence"
        fieldItem.FieldType = "FIELD_BOOLEAN"
        fieldItem.Letter = "b"
        fieldItem.isMandatory = False
        fieldItem.Read_Only = True
        fieldItem.SectionType = "D"c
        fieldItem.TabIndex = 40
        FieldCollection.Add(fieldItem)

        'Order
        fieldItem = New CLS_Template_Fields
        fieldItem.Description = "Documentación"
        fieldItem.Documentation = "Estados de Dependencia"
        fieldItem.FieldName = "Vinc_Dependence"
        fieldItem.FieldType = "FIELD_NUMERIC"
        fieldItem.Letter = "n"
        fieldItem.isMandatory = False
        fieldItem.Read_Only = True
        fieldItem.SectionType = "D"c
        fieldItem.TabIndex = 44
        ' The default is stored as the string "0", since DefaultValue is assigned through CStr.
        fieldItem.DefaultValue = CStr(0)
        FieldCollection.Add(fieldItem)

        ' A new collection is returned on each call, so callers can change it without affecting
        ' later calls.
        Return FieldCollection


      Catch ex As Exception
        Dim msg As String = String.Format("Hubo problemas al crear la tabla de filtros. Error: {0}", ex.Message)
        Console.WriteLine(msg)
        ' Failures are rethrown as a plain Exception carrying only the nested message.
        Throw New Exception(msg)
      End Try
    End Function

#End Region

#End Region

  End Class

End Namespace
