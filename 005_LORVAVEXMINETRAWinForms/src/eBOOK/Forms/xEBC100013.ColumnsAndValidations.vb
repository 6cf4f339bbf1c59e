' Builds grid column definitions from template field lists, checks the form's user-defined fields
' for duplicate names and base-type limits, and filters keystrokes for numeric input.
' GetDefinicionColumnas reads field definitions through the shared adapter in aa. It creates one
' grid column for each of up to four named fields, spacing their tab indexes by four.
' BuscarCampoNomCampo finds the next free "I" field number in bni. DeterminarExistenciaCampo
' reports the first name repeated across tab-page controls and grid columns, and
' ValidadorUnicosCampo allows each base-field type on only one control. Errors are shown in a
' message box rather than rethrown.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Namespace eBook.Forms
Partial Public Class xEBC100013
    Inherits eBookGeneralRibbonForm
    ''' <summary>
    ''' Shared data-access object. Every query in GetDefinicionColumnas casts it to CLS_SQL_DATA and
    ''' reuses its single DataAdapter, so it must hold a CLS_SQL_DATA instance or the cast fails
    ''' into the error path.
    ''' </summary>
    Private aa As LORVAVEX.EVRERA.DataAccess.CLS_DATA

    ''' <summary>
    ''' Returns 0 when it finishes, because Nothing converts to 0 for Int32. That includes the case
    ''' where BLQMULTI, the template id or the looked-up book id is not positive. It returns -1 only
    ''' after an exception has been reported.
    ''' </summary>
    Private Function GetDefinicionColumnas(ByVal a As CLS_TAB_EST) As Int32
        Try
            Dim y As DataRow()
            ' Running tab index for the created columns. It advances by 4 per successful insert
            ' and also drives the letter derivation below.
            Dim i As Integer = 0
            If a.BLQMULTI > 0 Then
                Dim b1 As New CLS_Book()
                ' b is the book referenced by BLQMULTI, and its TemplateId is stamped on the
                ' columns. The field definitions come from the template of book d, which is found
                ' by the trimmed TABNOM.
                Dim b As CLS_BookInfo = b1.GetBook(a.BLQMULTI)
                If b.TemplateId > 0 Then
                    Dim c As Integer = b1.GetBookId(a.TABNOM.Trim)
                    If c > 0 Then
                        Dim d As CLS_BookInfo = b1.GetBook(c)
                        ' Each Fill below appends into this same table, so dt ends up holding the
                        ' definitions from all six tables for d's template. The MOTRO query
                        ' selects every column, which can add columns beyond CAMPO, DEF_CAMPO and
                        ' ID_TIP_CAL.
                        Dim dt As New DataTable
                        CType(aa, LORVAVEX.EVRERA.DataAccess.CLS_SQL_DATA).DataAdapter.SelectCommand.CommandText = String.Format("Select CAMPO, DEF_CAMPO, ID_TIP_CAL from MVEST_DEF_CAMPOS where ID_PLANTILLA = {0} order by CAMPO", d.TemplateId)
                        CType(aa, LORVAVEX.EVRERA.DataAccess.CLS_SQL_DATA).DataAdapter.Fill(dt)
                        CType(aa, LORVAVEX.EVRERA.DataAccess.CLS_SQL_DATA).DataAdapter.SelectCommand.CommandText = String.Format("Select CAMPO, DEF_CAMPO, ID_TIP_CAL from MCONS_DEF_CAMPOS where ID_PLANTILLA = {0} order by CAMPO", d.TemplateId)
                        CType(aa, LORVAVEX.EVRERA.DataAccess.CLS_SQL_DATA).DataAdapter.Fill(dt)
                        CType(aa, LORVAVEX.EVRERA.DataAccess.CLS_SQL_DATA).DataAdapter.SelectCommand.CommandText = String.Format("Select CAMPO, DEF_CAMPO, ID_TIP_CAL from MCONF_DEF_CAMPOS where ID_PLANTILLA = {0} order by CAMPO", d.TemplateId)
                        CType(aa, LORVAVEX.EVRERA.DataAccess.CLS_SQL_DATA).DataAdapter.Fill(dt)
                        CType(aa, LORVAVEX.EVRERA.DataAccess.CLS_SQL_DATA).DataAdapter.SelectCommand.CommandText = String.Format("Select * from MOTRO_DEF_CAMPOS where ID_PLANTILLA = {0} order by SEQ", d.TemplateId)
                        CType(aa, LORVAVEX.EVRERA.DataAccess.CLS_SQL_DATA).DataAdapter.Fill(dt)
                        CType(aa, LORVAVEX.EVRERA.DataAccess.CLS_SQL_DATA).DataAdapter.SelectCommand.CommandText = "Select CAMPO, DEF_CAMPO, ID_TIP_CAL from MFINANZAS_DEF_CAMPOS where ID_PLANTILLA = " & d.TemplateId
                        CType(aa, LORVAVEX.EVRERA.DataAccess.CLS_SQL_DATA).DataAdapter.Fill(dt)
                        CType(aa, LORVAVEX.EVRERA.DataAccess.CLS_SQL_DATA).DataAdapter.SelectCommand.CommandText = "Select CAMPO, DEF_CAMPO, ID_TIP_CAL from MAPORTES_DEF_CAMPOS where ID_PLANTILLA = " & d.TemplateId
                        CType(aa, LORVAVEX.EVRERA.DataAccess.CLS_SQL_DATA).DataAdapter.Fill(dt)


                        ' Only the first matching row is used. If the name is absent from all six
                        ' tables, no column is created and i is unchanged. A field name containing
                        ' a single quote makes the filter expression invalid and ends in the error
                        ' path with -1.
                        If Not a.CAMPO1 = String.Empty Then
                            y = dt.Select(String.Format("CAMPO = '{0}'", a.CAMPO1), String.Empty, DataViewRowState.CurrentRows)
                            If y.Length > 0 Then
                                Dim c2 As New CLS_GridColumnBase
                                c2.TipoCampo = y(0).Item("ID_TIP_CAL").ToString.Trim
                                c2.ID_Plantilla = b.TemplateId
                                c2.Descripcion = y(0).Item("DEF_CAMPO").ToString.Trim
                                c2.TabIndex = i
                                c2.Nombre = y(0).Item("CAMPO").ToString.Trim
                                If y(0).Item("ID_TIP_CAL").ToString.Trim.ToUpper = "DDL" Then
                                    ' The letter for drop-down columns comes from the tab index.
                                    ' Because i is a multiple of 4, i = 0 gives 65, 'A', and i = 8
                                    ' gives 65 + 2 = 67, 'C'.
                                    c2.Letra = CStr(Chr(CInt(65 + (i / 4))))
                                End If
                                c2.NombreColumna = y(0).Item("CAMPO").ToString.Trim
                                ' The index only moves on when Insert_ returns a positive value,
                                ' so after a failed insert the next field reuses the same index
                                ' and letter.
                                If c2.Insert_ > 0 Then
                                    i += 4
                                End If
                                c2 = Nothing
                            End If
                        End If

                        ' Same steps as for CAMPO1, continuing the shared index i, so the order
                        ' CAMPO1 to CAMPO4 fixes the tab order and letters.
                        If Not a.CAMPO2 = String.Empty Then
                            y = dt.Select("CAMPO = '" & a.CAMPO2 & "'", String.Empty, DataViewRowState.CurrentRows)
                            If y.Length > 0 Then
                                Dim c2 As New CLS_GridColumnBase
                                c2.TipoCampo = y(0).Item("ID_TIP_CAL").ToString.Trim
                                c2.ID_Plantilla = b.TemplateId
                                c2.Descripcion = y(0).Item("DEF_CAMPO").ToString.Trim
                                c2.TabIndex = i
                                c2.Nombre = y(0).Item("CAMPO").ToString.Trim
                                If y(0).Item("ID_TIP_CAL").ToString.Trim.ToUpper = "DDL" Then
                                    c2.Letra = CStr(Chr(CInt(65 + (i / 4))))
                                End If
                                c2.NombreColumna = y(0).Item("CAMPO").ToString.Trim
                                If c2.Insert_ > 0 Then
                                    i += 4
                                End If
                                c2 = Nothing
                            End If
                        End If

                        If Not a.CAMPO3 = String.Empty Then
                            y = dt.Select("CAMPO = '" & a.CAMPO3 & "'", String.Empty, DataViewRowState.CurrentRows)
                            If y.Length > 0 Then
                                Dim c2 As New CLS_GridColumnBase
                                c2.TipoCampo = y(0).Item("ID_TIP_CAL").ToString.Trim
                                c2.ID_Plantilla = b.TemplateId
                                c2.Descripcion = y(0).Item("DEF_CAMPO").ToString.Trim
                                c2.TabIndex = i
                                c2.Nombre = y(0).Item("CAMPO").ToString.Trim
                                If y(0).Item("ID_TIP_CAL").ToString.Trim.ToUpper = "DDL" Then
                                    c2.Letra = CStr(Chr(CInt(65 + (i / 4))))
                                End If
                                c2.NombreColumna = y(0).Item("CAMPO").ToString.Trim

                                If c2.Insert_ > 0 Then
                                    i += 4
                                End If
                                c2 = Nothing
                            End If
                        End If

                        If Not a.CAMPO4 = String.Empty Then
                            y = dt.Select("CAMPO = '" & a.CAMPO4 & "'", String.Empty, DataViewRowState.CurrentRows)
                            If y.Length > 0 Then
                                Dim c2 As New CLS_GridColumnBase
                                c2.TipoCampo = y(0).Item("ID_TIP_CAL").ToString.Trim
                                c2.ID_Plantilla = b.TemplateId
                                c2.Descripcion = y(0).Item("DEF_CAMPO").ToString.Trim
                                c2.TabIndex = i
                                c2.Nombre = y(0).Item("CAMPO").ToString.Trim
                                If y(0).Item("ID_TIP_CAL").ToString.Trim.ToUpper = "DDL" Then
                                    c2.Letra = CStr(Chr(CInt(65 + (i / 4))))
                                End If
                                c2.NombreColumna = y(0).Item("CAMPO").ToString.Trim

                                If c2.Insert_ > 0 Then
                                    i += 4
                                End If
                                c2 = Nothing
                            End If
                        End If

                    End If
                End If
            End If
            Return Nothing
        Catch ex As Exception
            MessageBox.Show("xEBC100013.GetdefinicionColumnas:: " & ex.TargetSite.Name & " " & ex.Message, "Mensaje", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return -1
    End Function
    ''' <summary>
    ''' Returns the smallest number n, starting at a, for which no row of bni has CAMPO equal to "I"
    ''' followed by n. For example, rows I3 and I4 with a = 3 step to 4, then 5, and return 5. Each
    ''' match restarts the scan from the first row. An empty bni returns a unchanged, and after a
    ''' reported exception the function returns 0.
    ''' </summary>
    Private Function BuscarCampoNomCampo(ByVal a As Integer) As Integer
        Try
            Dim f As Boolean
            If bni.Rows.Count > 0 Then
                bni.DefaultView.Sort = "ID_CAMPO"
                f = False
                Do Until (f)
                    For Each ox As DataRow In bni.Rows
                        If Trim(CStr(ox.Item("CAMPO"))) = "I" & a Then
                            f = False
                            a += 1
                            Exit For
                        Else
                            f = True
                        End If
                    Next
                Loop
                Return a
            End If

            Return a
        Catch ex As Exception
            MessageBox.Show("xEBC10003.BuscarCampoNomCampo:: " & ex.Message, "Mensaje", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Returns the first trimmed, upper-cased name seen twice, or an empty string when every name
    ''' is distinct.
    ''' </summary>
    Private Function DeterminarExistenciaCampo() As String
        Dim f As String = String.Empty
        Try
            Dim y As Windows.Forms.Control
            Dim c() As String = {}

            ' Only controls whose type is exactly CLS_Controles are collected, so subclasses on
            ' the tab pages are skipped.
            For Each i1 As TabPage In Me.x9s4aykghff4a2pmd94hgd3mqlzvctfpPiDK().TabPages
                Dim dx As TabPage = i1
                For Each f1 As Windows.Forms.Control In dx.Controls
                    y = f1
                    If GetType(CLS_Controles).Equals(y.GetType) Then
                        ' The first name is added without a search. Each later name is compared
                        ' against all collected names before being appended, so the work grows
                        ' with the square of the field count.
                        If c.Length = 0 Then
                            ReDim Preserve c(c.Length)
                            c(c.Length - 1) = DirectCast(y, CLS_Controles).Nombre.Trim.ToUpper
                        Else
                            For Each g As String In c
                                If g = DirectCast(y, CLS_Controles).Nombre.Trim.ToUpper Then
                                    f = g
                                    ' Exit Try jumps straight to the Return with the duplicate
                                    ' name in f.
                                    Exit Try
                                End If
                            Next
                            ReDim Preserve c(c.Length)
                            c(c.Length - 1) = DirectCast(y, CLS_Controles).Nombre.Trim.ToUpper
                        End If
                    End If
                Next
            Next
            ' Grid columns are checked against the same list, so a grid column named like a
            ' tab-page control also counts as a duplicate. Each style is treated as
            ' CLS_TextBoxColumn, and any other type throws into the catch, leaving f empty.
            For Each f1 As CLS_TextBoxColumn In TableStyle1.GridColumnStyles
                If c.Length = 0 Then
                    ReDim Preserve c(c.Length)
                    c(c.Length - 1) = f1.Nombre.Trim.ToUpper
                Else
                    For Each g As String In c
                        If g = f1.Nombre.Trim.ToUpper Then
                            f = g
                            Exit Try
                        End If
                    Next
                    ReDim Preserve c(c.Length)
                    c(c.Length - 1) = f1.Nombre.Trim.ToUpper
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBC100014.DeterminarExistenciaCampo:: {0} {1}", ex.TargetSite.Name, ex.Message), "Mensaje", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return f
    End Function
    ''' <summary>
    ''' For each base-field type "1", "2" and "3", counts the CLS_Controles on all tab pages whose
    ''' esCampoBase matches, and any count above one shows a warning and returns False. True is set
    ''' before the loop, so the result is True when every type has at most one control. It is also
    ''' True when an exception is reported part-way.
    ''' </summary>
    Private Function ValidadorUnicosCampo() As Boolean
        Try
            Dim d As Windows.Forms.Control
            Dim conteo As Integer
            ValidadorUnicosCampo = True
            For i1 As Integer = 1 To 3
                conteo = 0
                For Each t As TabPage In Me.x9s4aykghff4a2pmd94hgd3mqlzvctfpPiDK().TabPages
                    For Each y As Windows.Forms.Control In t.Controls
                        d = y
                        If GetType(CLS_Controles).Equals(d.GetType) Then
                            If DirectCast(d, CLS_Controles).esCampoBase = i1.ToString Then
                                conteo += 1
                            End If
                        End If
                    Next
                Next
                If conteo > 1 Then
                    MessageBox.Show("Se encontraron más de dos (2) campos de tipo " & i1.ToString & " debe verificar.", "Eliminar Campos Usuario", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If
            Next
        Catch ex As Exception
            MessageBox.Show("xEBC100014.ValidadorUnicosCampo:: " & ex.Message, "Mensaje", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Keystroke filter that returns the key code to keep the key, or 0 to drop it. Minus, digits
    ''' and backspace pass the first test. The cases below then always allow Enter, and allow a
    ''' period only while texto has none. For example, '.' typed into "35" returns 46, but typed
    ''' into "3.5" returns 0.
    ''' </summary>
    Public Function SoloNumeros(ByVal Keyascii As Short, ByVal texto As String) As Short
        If InStr("-0123456789" & Chr(8), Chr(Keyascii)) = 0 Then
            SoloNumeros = 0
        Else
            SoloNumeros = Keyascii
        End If
        Select Case Keyascii
            Case 46
                If InStr(texto, ".") = 0 Then
                    SoloNumeros = Keyascii
                End If
            Case 8
                SoloNumeros = Keyascii
            Case 13
                SoloNumeros = Keyascii
        End Select
    End Function
End Class
End Namespace
