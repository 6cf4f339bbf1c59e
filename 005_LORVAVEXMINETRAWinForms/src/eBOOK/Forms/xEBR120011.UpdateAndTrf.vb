' Parses an update text into rows of the DataTable bound to dgvFields, validates those rows and
' renders them as a TRF body text. ProcessAutomaticUpdate adds each parsed entry either directly
' or by ticking the matching item in a BookFieldsXtraUserControl on Xtp2.Panel1.
' ValidateBusinessRule and ValidateCheckRule check the table before output, reporting failure
' mostly by throwing. GetTrfBody maps each distinct Source to a <section-n> placeholder and passes
' that map to GetFields, GetSubSections and GetSources, then joins their texts under fixed
' headers.
Imports LORVAVEX.MINETRA.WinForms.eBOOK.Controls

Namespace eBook.Forms
    Partial Public Class xEBR120011
        Inherits eBookGeneralRibbonForm

        ''' <summary>
        ''' Always returns True; entries that are malformed or fail while being applied are skipped
        ''' silently, so callers cannot tell how many rows were added.
        ''' </summary>
        Private Function ProcessAutomaticUpdate(updateText As String) As Boolean
            Dim _record(), _field() As String
            Dim _newRow, _new As DataRow
            Dim _source As DataTable
            Dim _record_i, _field_i As String
            Dim _i, _j As Integer
            Dim _c As Control

            Dim _field_ui As BookFieldsXtraUserControl
            Dim _field_item As ListViewItem

            ' Records are separated by "||". Only records longer than seven characters that
            ' contain "FIELDS" are used.
            _record = Split(updateText, "||", -1, CompareMethod.Binary)

            If _record.Length > 0 Then
                For Each _record_i In _record
                    If _record_i IsNot Nothing Then
                        If _record_i.Trim() <> String.Empty AndAlso _record_i.Length > 7 Then
                            If InStr(_record_i.Trim(), "FIELDS") > 0 Then
                                ' Mid from position 7 drops the first six characters. For
                                ' "FIELDS|1,A,B,C,D,TAG,T,S,X" this leaves "|1,A,...", so the
                                ' first "|" piece is empty and is skipped by the blank check
                                ' below.
                                _field = Split(Mid(_record_i.Trim(), 7), "|", -1, CompareMethod.Binary)

                                If _field.Length > 0 Then
                                    For Each _field_i In _field
                                        If _field_i IsNot Nothing Then
                                            If _field_i.Trim() <> String.Empty Then
                                                ' A comma anywhere in the entry makes comma the
                                                ' separator; otherwise semicolon is used. The entry
                                                ' array reuses _record, but the outer For Each keeps
                                                ' walking the array it started with, because For
                                                ' Each evaluates its collection once.
                                                If InStr(_field_i, ",") > 0 Then
                                                    _record = Split(_field_i, ",", -1, CompareMethod.Binary)
                                                Else
                                                    _record = Split(_field_i, ";", -1, CompareMethod.Binary)
                                                End If

                                                ' Nine parts (Field through Alias) are required; a
                                                ' tenth, when present, goes to Filtro.
                                                If _record.Length >= 9 Then
                                                    ' Any exception in this block, such as a failed cast
                                                    ' or CInt on a non-numeric first part, is swallowed
                                                    ' and only the current entry is lost.
                                                    Try
                                                        _source = DirectCast(dgvFields.DataSource, DataTable)

                                                        ' A tenth part equal to CALC, case-insensitive, adds
                                                        ' the row without touching any field control.
                                                        If _record.Length >= 10 AndAlso _record(9).Trim().ToUpper() = "CALC" Then
                                                            _new = _source.NewRow()
                                                            _new("Field") = _record(0).Trim()
                                                            _new("Section") = _record(1).Trim()
                                                            _new("Source") = _record(2).Trim()
                                                            _new("Subsection") = _record(3).Trim()
                                                            _new("Label") = _record(4).Trim()
                                                            _new("Tag") = _record(5).Trim()
                                                            _new("Type") = _record(6).Trim()
                                                            _new("Key") = _record(7).Trim()
                                                            _new("Alias") = _record(8).Trim()
                                                            ' Order takes the row count before the add, so on a
                                                            ' table of 3 rows the new row gets Order 3 and sorts
                                                            ' last in GetFields.
                                                            _new("Order") = _source.Rows.Count
                                                            If _record.Length >= 10 Then
                                                                _new("Filtro") = _record(9).Trim()
                                                            End If
                                                            _source.Rows.Add(_new)
                                                        Else
                                                            For Each _c In Xtp2.Panel1.Controls
                                                                ' The cast assumes every control in the panel is a
                                                                ' BookFieldsXtraUserControl; any other control
                                                                ' throws and ends this entry.
                                                                _field_ui = DirectCast(_c, BookFieldsXtraUserControl)

                                                                ' The first part is read as the control's BookId,
                                                                ' and the sixth part (Tag) must equal the text of
                                                                ' list sub-item 3.
                                                                If _field_ui.BookId = CInt(_record(0).Trim()) Then
                                                                    For Each _field_item In _field_ui.lsvCampos.Items
                                                                        If _field_item.SubItems(3).Text.Trim() = _record(5).Trim() Then
                                                                            ' The handler is detached before Checked is set, so
                                                                            ' FieldsCheckedHandler does not react to this
                                                                            ' programmatic tick while the row is added here. It
                                                                            ' is reattached afterwards.
                                                                            RemoveHandler _field_ui.FieldChecked, AddressOf FieldsCheckedHandler

                                                                            _field_item.Checked = True

                                                                            _newRow = _source.NewRow()
                                                                            _newRow("Field") = _record(0).Trim()
                                                                            _newRow("Section") = _record(1).Trim()
                                                                            _newRow("Source") = _record(2).Trim()
                                                                            _newRow("Subsection") = _record(3).Trim()
                                                                            _newRow("Label") = _record(4).Trim()
                                                                            _newRow("Tag") = _record(5).Trim()
                                                                            _newRow("Type") = _record(6).Trim()
                                                                            _newRow("Key") = _record(7).Trim()
                                                                            _newRow("Alias") = _record(8).Trim()
                                                                            _newRow("Order") = _source.Rows.Count
                                                                            If _record.Length >= 10 Then
                                                                                _newRow("Filtro") = _record(9).Trim()
                                                                            End If
                                                                            _source.Rows.Add(_newRow)

                                                                            AddHandler _field_ui.FieldChecked, AddressOf FieldsCheckedHandler

                                                                            ' Only the item loop is exited, so other controls
                                                                            ' with the same BookId are still searched and each
                                                                            ' can add another row.
                                                                            Exit For
                                                                        End If
                                                                    Next
                                                                End If
                                                            Next
                                                        End If
                                                    Catch
                                                    End Try
                                                End If
                                            End If
                                        End If
                                    Next
                                End If
                            End If
                        End If
                    End If
                Next
            End If

            Return True
        End Function

        ''' <summary>
        ''' Returns False with a message box when the table has no current rows, throws on a blank
        ''' Tag or a repeated name, and otherwise returns True.
        ''' </summary>
        Private Function ValidateBusinessRule() As Boolean
            Dim rows() As DataRow
            Dim _field As List(Of String)

            Dim _fst_row As DataRow
            Dim _fieldtag As String
            Dim _result As Boolean

            ' Only CurrentRows are read, so deleted rows are not checked.
            rows = DirectCast(dgvFields.DataSource, DataTable).Select(System.String.Empty, System.String.Empty, DataViewRowState.CurrentRows)

            If rows.Length > 0 Then
                _field = New List(Of String)()

                For Each _fst_row In rows
                    If _fst_row("Tag").ToString().Trim() <> String.Empty Then
                        _fieldtag = _fst_row("Tag").ToString().Trim().ToUpper()

                        ' A non-blank Alias replaces the Tag as the row's output name. Tag
                        ' "nombre" with no alias and Tag "x" with Alias "Nombre" both become
                        ' NOMBRE, so the second throws.
                        If _fst_row("Alias").ToString().Trim() <> String.Empty Then
                            _fieldtag = _fst_row("Alias").ToString().Trim().ToUpper()
                        End If

                        If _field.Contains(_fieldtag) Then
                            Throw New Exception(String.Format("El campo '{0}' ya ha sido definido anteriormente", _fieldtag))
                        End If

                        _field.Add(_fieldtag)
                    Else
                        Throw New Exception("Estan definidos campos sin etiquetas")
                    End If
                Next

                _result = True
            Else
                MessageBox.Show("No hay datos a procesar", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Error)
                _result = False
            End If

            Return _result
        End Function
        ''' <summary>
        ''' Never returns False: it returns True when at least one current row has Masivo = True and
        ''' throws otherwise.
        ''' </summary>
        Private Function ValidateCheckRule() As Boolean
            If DirectCast(dgvFields.DataSource, DataTable).Select("Masivo = True", System.String.Empty, DataViewRowState.CurrentRows).Length > 0 Then Return True Else Throw New Exception("No hay campos marcados para proceso masivo")
        End Function

        Private Function GetTrfBody() As String
            Dim TRFSources As DataTable
            Dim currentRow As DataRow
            Dim sourceHash As Hashtable
            Dim sectionIndex As Integer
            ' Builds a distinct list of Source values from the DefaultView, so any RowFilter or
            ' Sort set on that view decides which sources are numbered and in what order.
            TRFSources = DirectCast(dgvFields.DataSource, DataTable).DefaultView.ToTable(True, "Source")

            sourceHash = New Hashtable()
            sectionIndex = 0

            For Each currentRow In TRFSources.Rows
                If Not String.IsNullOrEmpty(currentRow.ItemArray(0)) Then
                    sectionIndex += 1

                    ' Sources are numbered from 1 in the order of the distinct table, so the first
                    ' non-empty one maps to "<section-1>". GetFields looks these up by the
                    ' Source text as stored.
                    sourceHash.Add(currentRow("Source"), String.Format("<section-{0}>", sectionIndex))
                End If
            Next

            ' The three parts follow the headers <fields>, <subsections> and <sources> in that
            ' order. Every "[null]" in the joined text is then removed, case-sensitively.
            Return Replace(String.Format("{0}{1}{2}{3}{4}{5}", _
            "<fields>", GetFields(sourceHash), "<subsections>", GetSubSections(sourceHash), "<sources>", GetSources(sourceHash)), "[null]", String.Empty, 1, -1, CompareMethod.Binary)
        End Function

        ''' <summary>
        ''' Builds one line per qualifying row, in Order sequence, joined with CRLF; returns an
        ''' empty string when no row qualifies.
        ''' </summary>
        Private Function GetFields(sourceHash As Hashtable) As String
            Dim rows As DataRow()
            Dim tf, tt As String
            Dim _matches As Text.RegularExpressions.MatchCollection
            Dim expresion As Text.RegularExpressions.Regex
            Dim rowIndex, pmIndex As Integer
            Dim _pm As String

            tf = String.Empty

            rows = DirectCast(dgvFields.DataSource, DataTable).Select(System.String.Empty, "Order", DataViewRowState.CurrentRows)

            For rowIndex = 0 To rows.Length - 1
                tt = System.String.Empty

                ' Filtro DATA, case-insensitive, emits a source-bound field; any other Filtro
                ' emits a Tag=Caption line if both are set.
                If rows(rowIndex)("Filtro").ToString().Trim().ToUpper() = "DATA" Then

                    If rows(rowIndex)("Source").ToString().Trim() <> System.String.Empty AndAlso rows(rowIndex)("Tag").ToString().Trim() <> System.String.Empty Then
                        ' Key "S" marks a key field. It is prefixed with "@" and tagged [K] when
                        ' Kind is PK, otherwise [k]. Source "Clientes" numbered first, Tag ID,
                        ' Kind PK gives "@<section-1>.ID;[K]".
                        If rows(rowIndex)("Key").ToString().Trim() = "S" Then
                            If rows(rowIndex)("Kind").ToString().Trim() = "PK" Then
                                tt = ("@" & sourceHash(rows(rowIndex)("Source").ToString()) & "." & rows(rowIndex)("Tag").ToString().Trim() & ";" & "[K]")
                            Else
                                tt = ("@" & sourceHash(rows(rowIndex)("Source").ToString()) & "." & rows(rowIndex)("Tag").ToString().Trim() & ";" & "[k]")
                            End If
                        Else
                            tt = (sourceHash(rows(rowIndex)("Source").ToString()) & "." & rows(rowIndex)("Tag").ToString().Trim() & ";")
                        End If

                        ' A non-blank Caption is appended as "=Caption;", so a non-key row becomes
                        ' "<section-1>.Name;=Nombre;".
                        tt &= IIf(rows(rowIndex)("Caption").ToString().Trim() <> String.Empty, "=" & rows(rowIndex)("Caption").ToString().Trim() & ";", String.Empty)

                        tf = IIf(tf = String.Empty, tt, tf & vbCrLf & tt)
                    End If

                ElseIf rows(rowIndex)("Caption").ToString().Trim() <> String.Empty AndAlso rows(rowIndex)("Tag").ToString().Trim() <> String.Empty Then
                    tt = rows(rowIndex)("Tag").ToString().Trim() & "=" & rows(rowIndex)("Caption").ToString().Trim() & ";"

                    ' Finds tokens of the form @#word#@ (the first # is optional) inside
                    ' Tag=Caption text.
                    expresion = New Text.RegularExpressions.Regex("@#?\w{0,}#@")

                    _matches = expresion.Matches(tt)

                    For pmIndex = 0 To _matches.Count - 1
                        _pm = String.Empty

                        For Each de As DictionaryEntry In sourceHash
                            ' A token is replaced only when a Source key, lowercased, equals the
                            ' whole matched text, delimiters included. If none match, the token
                            ' stays as written.
                            If de.Key.ToString().ToLower() = _matches(pmIndex).Value Then
                                _pm = de.Value
                            End If
                        Next

                        If Not String.IsNullOrEmpty(_pm) Then
                            tt = tt.Replace(_matches(pmIndex).Value, _pm)
                        End If
                    Next

                    tf = IIf(tf = String.Empty, tt, tf & vbCrLf & tt)
                End If

            Next

            Return tf
        End Function
    End Class
End Namespace
