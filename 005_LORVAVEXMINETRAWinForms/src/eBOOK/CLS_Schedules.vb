' Works out the run-time parameters of a calendar, meaning its date range and its appointment and
' resource filters, and then opens the calendar viewer with them. ShowSchedule calls
' ShowParameters first. ShowParameters loads the calendar configuration and its two filters,
' applies any caller-supplied values and shows the parameter dialog only when dates or mandatory
' filters still need the user. GetFiltersInput turns a Hashtable of "prefix.field" keys into the
' FilterInput list that ShowParameters and ShowSchedule accept. Its result is checked against the
' same two filters before ShowParameters applies it.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.eBOOK.Controls
Imports LORVAVEX.MINETRA.WinForms.eBOOK.Forms
Imports LORVAVEX.EVRERA

Namespace eBOOK
    Public Class CLS_Schedules

        ''' <summary>
        ''' Tells whether an input value targets the appointment filter or the resource filter. NONE
        ''' means the target is decided later by looking the field name up in both filters.
        ''' </summary>
        Public Enum eFilterType
            NONE
            APPOINTMENT
            RESOURCE
        End Enum

        ''' <summary>
        ''' Same as the full overload but with no caller-supplied values, so the dialog opens
        ''' whenever dates are asked or a mandatory editable filter exists.
        ''' </summary>
        Public Shared Function ShowParameters(ByVal idCalendario As Integer) As FilterResultInfo
            Return ShowParameters(idCalendario, Nothing)
        End Function

        Public Shared Function ShowParameters(ByVal idCalendario As Integer, ByVal FilterInputList As List(Of FilterInput)) As FilterResultInfo
            Dim _AptFilter As CTRL_ScheduleViewer.FilterInfo = Nothing
            Dim _ResFilter As CTRL_ScheduleViewer.FilterInfo = Nothing
            ' These stay at the default Date value when the dialog is not shown or is cancelled,
            ' and the caller receives them that way.
            Dim _StartDate, _EndDate As Date
            Dim _Cancel As Boolean = False

            Try
                Dim BALObj As New CLS_eSchedulesConfig_BAL()
                ' The dialog is needed for filters only when _SeDebeMostrarFormulario is set, and
                ' _MostrarFiltros is left True unless supplied inputs cover every mandatory asked
                ' field.
                Dim _SeDebeMostrarFormulario As Boolean = False
                Dim _MostrarFiltros As Boolean = True
                Dim _SchObj = BALObj.GetEntityObject(idCalendario)
                Dim _ShowStartDate As CLS_eSchedulesConfig_Info.eDateType = _SchObj.StartDateInfo.Type
                Dim _ShowEndDate As CLS_eSchedulesConfig_Info.eDateType = _SchObj.EndDateInfo.Type
                ' Either filter may come back Nothing, and every step below checks for that before
                ' touching it.
                _AptFilter = CTRL_ScheduleViewer.LoadFilters(_SchObj.AppointmentFilterId)
                _ResFilter = CTRL_ScheduleViewer.LoadFilters(_SchObj.ResourceFilterId)

                ' This is set when either filter has a detail that is mandatory, asked and not
                ' read-only, because only such a detail forces the user to type something.
                If (_ShowFilter(_AptFilter)) Then _SeDebeMostrarFormulario = True
                If (_ShowFilter(_ResFilter)) Then _SeDebeMostrarFormulario = True

                If (FilterInputList IsNot Nothing AndAlso FilterInputList.Count > 0) Then
                    For Each _FilterInputObj As FilterInput In FilterInputList
                        If (String.IsNullOrWhiteSpace(_FilterInputObj.FieldName)) Then Continue For
                        Select Case _FilterInputObj.Type
                            Case eFilterType.APPOINTMENT
                                If _AptFilter Is Nothing Then Continue For
                                ' The field names are compared after trimming and upper-casing, so
                                ' " codigo" matches "CODIGO". Every matching detail receives the
                                ' value, not just the first.
                                Dim _FiltersList As List(Of CLS_TemplateFilters_Detail) = _AptFilter.TemplateFilters.FilterCollection.FindAll(Function(x) x.FieldName.ToUpper().Trim() = _FilterInputObj.FieldName.ToUpper().Trim)
                                If (_FiltersList IsNot Nothing AndAlso _FiltersList.Count > 0) Then
                                    For Each FilterDetail As CLS_TemplateFilters_Detail In _FiltersList
                                        ' A blank or whitespace-only input is stored as an empty
                                        ' string rather than kept as it was passed.
                                        FilterDetail.DefValue = If(String.IsNullOrWhiteSpace(_FilterInputObj.Value), String.Empty, _FilterInputObj.Value)
                                    Next
                                End If
                            Case eFilterType.RESOURCE
                                If _ResFilter Is Nothing Then Continue For
                                Dim _FiltersList As List(Of CLS_TemplateFilters_Detail) = _ResFilter.TemplateFilters.FilterCollection.FindAll(Function(x) x.FieldName.ToUpper().Trim() = _FilterInputObj.FieldName.ToUpper().Trim)
                                If (_FiltersList IsNot Nothing AndAlso _FiltersList.Count > 0) Then
                                    For Each FilterDetail As CLS_TemplateFilters_Detail In _FiltersList
                                        FilterDetail.DefValue = If(String.IsNullOrWhiteSpace(_FilterInputObj.Value), String.Empty, _FilterInputObj.Value)
                                    Next
                                End If
                        End Select
                    Next

                    ' This copies the updated DefValues onto the filter bar edit items, so the
                    ' dialog opens already filled in.
                    If (_AptFilter IsNot Nothing) Then
                        For Each filterItem In _AptFilter.FilterEditItems
                            _AssignDefaultValue(_AptFilter, filterItem)
                        Next
                        ' The predefined filter is rebuilt from the new DefValues. Without this
                        ' step the calendar would still query with the values loaded from the
                        ' configuration.
                        _AptFilter.PredefinedFilter = GetPredefinedFilter(_AptFilter)
                    End If

                    If (_ResFilter IsNot Nothing) Then
                        For Each filterItem In _ResFilter.FilterEditItems
                            _AssignDefaultValue(_ResFilter, filterItem)
                        Next
                        _ResFilter.PredefinedFilter = GetPredefinedFilter(_ResFilter)
                    End If

                    ' Each call returns True when every mandatory asked field of that filter has a
                    ' supplied input. The filter section is therefore hidden only when both
                    ' filters are fully covered.
                    Dim _mostrar_filtro_apt As Boolean = Not _FillingColumnFilters(_AptFilter, FilterInputList)
                    Dim _mostrar_filtro_rec As Boolean = Not _FillingColumnFilters(_ResFilter, FilterInputList)
                    _MostrarFiltros = (_mostrar_filtro_apt OrElse _mostrar_filtro_rec)

                End If

                ' The dialog opens when a date is set to Ask, even if the filters are fully
                ' covered. It also opens when a mandatory editable filter exists that the inputs
                ' did not cover.
                If (_ShowStartDate = CLS_eSchedulesConfig_Info.eDateType.Ask OrElse _ShowEndDate = CLS_eSchedulesConfig_Info.eDateType.Ask OrElse (_SeDebeMostrarFormulario AndAlso _MostrarFiltros)) Then
                    Using _FormObj As New xEBD630010()
                        _FormObj.ShowStartDate = _ShowStartDate = CLS_eSchedulesConfig_Info.eDateType.Ask
                        _FormObj.ShowEndDate = _ShowEndDate = CLS_eSchedulesConfig_Info.eDateType.Ask
                        _FormObj.AptFilter = _AptFilter
                        _FormObj.ResFilter = _ResFilter
                        Dim _Result = _FormObj.ShowDialog()
                        ' Only an OK result takes the dialog's dates and filters. Any other result
                        ' marks the run as cancelled, so ShowSchedule opens nothing.
                        If (_Result = DialogResult.OK) Then
                            _StartDate = _FormObj.StartDate
                            _EndDate = _FormObj.EndDate
                            _AptFilter = _FormObj.AptFilter
                            _ResFilter = _FormObj.ResFilter
                        Else
                            _Cancel = True
                        End If
                    End Using
                End If

                ' When no dialog was needed, the result carries the filters as loaded and updated
                ' above and the default dates.
                Return New FilterResultInfo With {
                    .AptFilter = _AptFilter,
                    .ResFilter = _ResFilter,
                    .StartDate = _StartDate,
                    .EndDate = _EndDate,
                    .Cancel = _Cancel
                }
            Catch ex As Exception
                ' Any failure, including one from the calls above, comes back as a new Exception
                ' whose message has this prefix followed by the original message.
                Throw New Exception(String.Format("Error al recuperar los parámetros de ejecución del calendario: {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Muestra el formulario interno del visor de calendarios
        ''' </summary>
        Public Shared Sub ShowSchedule(ByVal idCalendario As Integer)
            ShowSchedule(idCalendario, Nothing, Nothing)
        End Sub
        Public Shared Sub ShowSchedule(ByVal idCalendario As Integer, ByVal ParentForm As Form)
            ShowSchedule(idCalendario, ParentForm, Nothing)
        End Sub
        Public Shared Sub ShowSchedule(ByVal idCalendario As Integer, ByVal FilterInputList As List(Of FilterInput))
            ShowSchedule(idCalendario, Nothing, Nothing, FilterInputList)
        End Sub

        Public Shared Sub ShowSchedule(ByVal idCalendario As Integer, ByVal ParentForm As Form, ByVal OptionInfo As CLS_MenuOptionInfo)
            ShowSchedule(idCalendario, ParentForm, OptionInfo, Nothing)
        End Sub

        ''' <summary>
        ''' All the shorter overloads end here. A null ParentForm, or one that is not an MDI
        ''' container, gives a modal viewer.
        ''' </summary>
        Public Shared Sub ShowSchedule(ByVal idCalendario As Integer, ByVal ParentForm As Form, ByVal OptionInfo As CLS_MenuOptionInfo, ByVal FilterInputList As List(Of FilterInput))

            Dim _FilterResultObj As FilterResultInfo = ShowParameters(idCalendario, FilterInputList)
            ' A cancelled parameter dialog stops here, before the viewer form is created.
            If (_FilterResultObj.Cancel) Then Exit Sub
            Dim _FromObj As New xEBD610010

            With _FromObj
                .Name = "FormularioDeEdicionDeCalendarios"
                .Tag = idCalendario
                ' OptionKey and UrlDocumentation are assigned only when menu option information is
                ' given, and otherwise keep whatever the form starts with.
                If (OptionInfo IsNot Nothing) Then
                    _FromObj.CtrL_ScheduleViewer1.OptionKey = OptionInfo.Clave
                    _FromObj.UrlDocumentation = OptionInfo.UrlDocumentation
                End If
                .CtrL_ScheduleViewer1.ScheduleId = idCalendario
                .CtrL_ScheduleViewer1.StartDate = _FilterResultObj.StartDate
                .CtrL_ScheduleViewer1.EndDate = _FilterResultObj.EndDate
                .CtrL_ScheduleViewer1.AptFilter = _FilterResultObj.AptFilter
                .CtrL_ScheduleViewer1.ResFilter = _FilterResultObj.ResFilter
                'Si se especifica una ventana padre MDI, se abre dentro de ella
                If ParentForm IsNot Nothing AndAlso ParentForm.IsMdiContainer Then
                    .MdiParent = ParentForm
                    .Show()
                    .Activate()
                    ' The MDI child stays open after this method returns, so it is not disposed
                    ' here. Its first ribbon page is selected so the viewer opens on it.
                    .RibbonControl.SelectPage(.RibbonControl.Pages(0))
                Else
                    ' A modal viewer blocks until it is closed and is then disposed, because
                    ' nothing else keeps a reference to it.
                    .ShowDialog()
                    .Dispose()
                End If
            End With
        End Sub

        ''' <summary>
        ''' Maps a parameter prefix to a filter type. A null, blank or unlisted prefix gives NONE,
        ''' which leaves GetFiltersInput free to infer the type from the field name.
        ''' </summary>
        Public Shared Function getFilterType(ByVal AliasFilter As String) As eFilterType
            Dim _Type As eFilterType
            If String.IsNullOrWhiteSpace(AliasFilter) Then
                _Type = eFilterType.NONE
            Else
                Select Case AliasFilter
                    Case "APPOINTMENT_ALIAS_1", "APPOINTMENT_ALIAS_2", "APPOINTMENT_ALIAS_3", "APPOINTMENT_ALIAS_4", "APPOINTMENT_ALIAS_5"
                        _Type = eFilterType.APPOINTMENT
                    Case "RESOURCE_ALIAS_1", "RESOURCE_ALIAS_2", "RESOURCE_ALIAS_3", "RESOURCE_ALIAS_4", "RESOURCE_ALIAS_5", "RESOURCE_ALIAS_6"
                        _Type = eFilterType.RESOURCE
                    Case Else
                        _Type = eFilterType.NONE
                End Select
            End If
            Return _Type
        End Function

        ''' <summary>
        ''' This reports whether the user must be asked for at least one filter value. A null filter
        ''' never requires the dialog.
        ''' </summary>
        Private Shared Function _ShowFilter(ByVal filter As CTRL_ScheduleViewer.FilterInfo) As Boolean
            If filter Is Nothing Then Return False

            For Each _FilterDetail As CLS_TemplateFilters_Detail In filter.TemplateFilters.FilterCollection
                If _FilterDetail.Obligatorio AndAlso _FilterDetail.Ask AndAlso Not _FilterDetail.SoloLectura Then Return True
            Next

            Return False

        End Function

        ''' <summary>
        ''' Builds the filter text sent to the viewer from every detail that is not asked. It has
        ''' two modes: append conditions, or substitute variables into an edited query.
        ''' </summary>
        Private Shared Function GetPredefinedFilter(ByVal filter As CTRL_ScheduleViewer.FilterInfo) As String
            Try

                Dim _ListaConsultas As String = String.Empty
                If (filter Is Nothing) Then Return _ListaConsultas
                ' In an edited query, FilterSelection is the template, and each detail's
                ' VariableName placeholder in it is replaced below.
                If (filter.TemplateFilters.ModifiedQuery) Then _ListaConsultas = filter.TemplateFilters.FilterSelection
                If (filter.TemplateFilters.FilterCollection.Count > 0) Then
                    For Each OrderFilter As CLS_TemplateFilters_Detail In filter.TemplateFilters.FilterCollection
                        If (OrderFilter.Ask) Then Continue For    'Si se solicita al usuario, no debe estar en el filtro predefinido
                        ' A null DefValue becomes empty, and single quotes are doubled. For
                        ' example, O'Neil becomes 'O''Neil' once it is wrapped in quotes.
                        Dim _Valor As String = If(OrderFilter.DefValue, String.Empty).Replace("'", "''")
                        If (Not filter.TemplateFilters.ModifiedQuery) Then
                            ' Each later condition is joined by its own Concatena. "FINAL" or "Y"
                            ' gives AND, and anything else gives OR. Fields A "=" 1 and B "=" x
                            ' with B.Concatena "O" give " A='1' OR B='x'".
                            _ListaConsultas = _ListaConsultas & If(Not String.IsNullOrWhiteSpace(_ListaConsultas), " " & If(OrderFilter.Concatena.Trim.ToUpper = "FINAL" OrElse OrderFilter.Concatena.Trim.ToUpper = "Y", "AND ", "OR ") & OrderFilter.FieldName & OrderFilter.Operator & "'" & _Valor & "'", " " & OrderFilter.FieldName & OrderFilter.Operator & "'" & _Valor & "'")
                        Else
                            ' The value is trimmed only in this mode. The placeholders of asked
                            ' details are skipped by the Continue above, so they stay in the text.
                            _ListaConsultas = _ListaConsultas.Replace(OrderFilter.VariableName, String.Format("'{0}'", _Valor.Trim()))
                        End If
                    Next
                End If

                Return _ListaConsultas
            Catch ex As Exception
                Throw New Exception(String.Format("Imposible obtener los filtros predefinidos del calendario{0}", ex.Message))

            End Try
        End Function

        ''' <summary>
        ''' Returns True for a null or empty filter or when each mandatory asked detail has an input
        ''' with the same trimmed, case-insensitive field name. The input's Type is not compared.
        ''' </summary>
        Private Shared Function _FillingColumnFilters(ByVal aFilter As CTRL_ScheduleViewer.FilterInfo, ByVal FilterInputList As List(Of FilterInput)) As Boolean
            Try
                If aFilter IsNot Nothing AndAlso aFilter.TemplateFilters.FilterCollection.Count > 0 Then

                    For Each _Filtro As CLS_TemplateFilters_Detail In aFilter.TemplateFilters.FilterCollection
                        Dim _filtro_seleccionado As CLS_TemplateFilters_Detail = _Filtro
                        If Not _filtro_seleccionado.Obligatorio Then Continue For
                        ' Mandatory details that are not asked do not need an input, because their
                        ' value comes from the configuration.
                        If _filtro_seleccionado.Ask AndAlso FilterInputList.Find(Function(n) n.FieldName.Trim().ToUpper() = _filtro_seleccionado.FieldName.Trim().ToUpper()) Is Nothing Then Return False
                    Next
                End If

                Return True
            Catch ex As Exception
                Throw New Exception(String.Format("Error al inicializar los parametros facilitados para el filtro del calendario: {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Pairs a filter bar item with its detail by description, not by field name.
        ''' </summary>
        Private Shared Sub _AssignDefaultValue(ByVal aFilter As CTRL_ScheduleViewer.FilterInfo, ByVal SelectFilterBar As SelectFilterBarEditItem)
            Dim _FilterDetail As CLS_TemplateFilters_Detail = aFilter.TemplateFilters.FilterCollection.Find(Function(x) x.FieldDescription = SelectFilterBar.FilterDescription)
            ' An empty DefValue leaves the item's current EditValue unchanged.
            If Not String.IsNullOrEmpty(_FilterDetail.DefValue) Then SelectFilterBar.EditValue = _FilterDetail.DefValue

            If (_FilterDetail.SoloLectura) Then SelectFilterBar.Enabled = False

        End Sub

        ''' <summary>
        ''' Converts keys such as "prefix.field" into FilterInput entries checked against the
        ''' calendar's two filters. An invalid or ambiguous key raises an exception instead of being
        ''' skipped.
        ''' </summary>
        Public Shared Function GetFiltersInput(ByVal idCalendario As Integer, ByVal ParameterValues As Hashtable) As List(Of FilterInput)
            Dim _List As List(Of FilterInput) = Nothing
            Dim _CalendarAptFilter As CTRL_ScheduleViewer.FilterInfo = Nothing
            Dim _CalendarResFilter As CTRL_ScheduleViewer.FilterInfo = Nothing
            Dim _FilterName As String
            Dim _FilterType As eFilterType

            If ParameterValues IsNot Nothing Then
                If (ParameterValues.Count > 0) Then
                    _List = New List(Of FilterInput)
                    Dim _FilterObj = New CLS_eSchedulesConfig_BAL().GetEntityObject(idCalendario)
                    _CalendarAptFilter = CTRL_ScheduleViewer.LoadFilters(_FilterObj.AppointmentFilterId)
                    _CalendarResFilter = CTRL_ScheduleViewer.LoadFilters(_FilterObj.ResourceFilterId)

                    If (_CalendarAptFilter IsNot Nothing OrElse _CalendarResFilter IsNot Nothing) Then
                        For Each _param In ParameterValues
                            Dim _paramObj As DictionaryEntry = CType(_param, DictionaryEntry)
                            ' The prefix is the key up to and including the first dot. With no
                            ' dot, IndexOf is -1, so Remove(0) gives an empty prefix and the type
                            ' becomes NONE.
                            _FilterName = Funciones.RemoveSpecialCharacters(_paramObj.Key.ToString().Remove(_paramObj.Key.ToString().IndexOf(".") + 1))
                            ' The field is the text after the first dot. With no dot, Remove(0, 0)
                            ' keeps the whole key as the field name.
                            Dim _FilterKey As String = Funciones.RemoveSpecialCharacters(_paramObj.Key.ToString().Remove(0, _paramObj.Key.ToString().IndexOf(".") + 1))
                            _FilterType = getFilterType(_FilterName)

                            Dim _FilterAptDetail As CLS_TemplateFilters_Detail = Nothing
                            Dim _FilterResDetail As CLS_TemplateFilters_Detail = Nothing
                            If _CalendarAptFilter IsNot Nothing Then _FilterAptDetail = _CalendarAptFilter.TemplateFilters.FilterCollection.Find(Function(f) f.FieldName.Trim().Equals(_FilterKey, StringComparison.OrdinalIgnoreCase))
                            If _CalendarResFilter IsNot Nothing Then _FilterResDetail = _CalendarResFilter.TemplateFilters.FilterCollection.Find(Function(f) f.FieldName.Trim().Equals(_FilterKey, StringComparison.OrdinalIgnoreCase))

                            ' A field found in both filters needs an explicit prefix, because NONE
                            ' cannot choose between them.
                            If _FilterAptDetail IsNot Nothing AndAlso _FilterResDetail IsNot Nothing AndAlso _FilterType = eFilterType.NONE Then
                                Throw New Exception($"El parámetro '{_FilterKey}' puede referirse alguno de los filtros de planificación o recursos establecidos en el calendario. Especifique el tipo de filtro al que hace referencia al enviar el parámetro en la llamada {_FilterKey}=APOINTMENT/RESOURCE")
                            ElseIf _FilterAptDetail IsNot Nothing AndAlso _FilterType <> eFilterType.RESOURCE Then
                                _FilterType = eFilterType.APPOINTMENT
                            ElseIf _FilterResDetail IsNot Nothing AndAlso _FilterType <> eFilterType.APPOINTMENT Then
                                _FilterType = eFilterType.RESOURCE
                            Else
                                ' This branch is reached when the field is in neither filter or
                                ' only in the filter opposite to the prefix, for example an
                                ' APPOINTMENT prefix on a field that only exists in resources.
                                Throw New Exception($"El filtro '{_FilterName}' no se corresponde con ningún identificador del filtro de {If(_FilterType = eFilterType.APPOINTMENT, "planificación", "recursos")} establecido en el calendario {_FilterKey}")
                            End If

                            ' The value is converted with CStr. The field name stored is the
                            ' cleaned key, and ShowParameters later matches it against FieldName.
                            _List.Add(New FilterInput With {.FieldName = _FilterKey, .Value = CStr(_paramObj.Value), .Type = _FilterType})
                        Next
                    End If
                End If
            End If

            ' Returns Nothing when no parameters were passed. Returns an empty list when neither
            ' filter could be loaded.
            Return _List
        End Function

        ''' <summary>
        ''' One value to push into a filter. FieldName is matched against detail field names, and
        ''' Type chooses which filter receives it.
        ''' </summary>
        Public Class FilterInput
            Property FieldName As String
            Property Value As String
            Property Type As eFilterType
        End Class

        ''' <summary>
        ''' The outcome of ShowParameters. When Cancel is True, the other members must not be used
        ''' to open the viewer.
        ''' </summary>
        Public Class FilterResultInfo
            Property AptFilter As CTRL_ScheduleViewer.FilterInfo
            Property ResFilter As CTRL_ScheduleViewer.FilterInfo
            Property StartDate As Date
            Property EndDate As Date
            Property Cancel As Boolean
        End Class

    End Class
End Namespace
