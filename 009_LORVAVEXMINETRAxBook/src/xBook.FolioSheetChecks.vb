' Checks and refreshes the page rows captured against the active book. Each shared function takes
' a late-bound owner, whose Registro supplies the current record's fields, and returns True to
' accept and False to reject. The two grid handlers also take the grid as sender. All three first
' load document 1 of the active book and compare its header with the current record, so that
' header's Resource or Folio_ decides which checks run. RefreshRowValue fills the row's
' Numero_Fojas cell from the ficha document found by page number and elaboration date.
' ValidateGridRow then tests that count against a min/max range and a percentage tolerance, asking
' the user whether to accept values outside them.
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CLASSES
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.Entities
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.Presenter
Imports LORVAVEX.MINETRA.CoreFoundation.commonBusinessLayer
Imports LORVAVEX.MINETRA.xBook.FLEX
Imports LORVAVEX.MINETRA.xBook.SCDOCUMENT
Imports LORVAVEX.MINETRA.xBook.SELECT_BOOK
Imports LORVAVEX.MINETRA.xBook.Classes
Imports LORVAVEX.MINETRA.CoreFoundation.DataModel
Imports IDF = LORVAVEX.MINETRA.CoreFoundation.eBOOK.Entities.IDF

Partial Public Class xBook

    ''' <summary>
    ''' Rejects a page whose folio differs from the Folio_ of the book document numbered by the page
    ''' label. This check applies only when document 1's Resource equals the record's Resource_ and
    ''' the record is not the identification sheet. With Resource_ "R1", label "3" and TipoDoc_
    ''' "ACTA", document 3 is loaded and its Folio_ compared with the record's Folio_. A blank label
    ''' leaves the page at 0 and skips the folio check.
    ''' </summary>
    Private Shared Function ValidateDocument(owner As Object, sender As Object) As Boolean

        ' Presets the result so the catch path, which shows an error and has no Return, ends with
        ' False.
        ValidateDocument = False
        Try
            Dim Resource As String = String.Empty
            Dim Folio_ As String = String.Empty
            Dim NumDoc_ As String = String.Empty
            Dim Numpag_ As Integer = 0
            Resource = owner.Registro.Item("Resource_").ToString.Trim
            Folio_ = owner.Registro.Item("Folio_").ToString.Trim
            NumDoc_ = owner.Registro.Item("TipoDoc_").ToString.Trim

            ' Document 1 of the active book is the reference header; its Resource decides whether
            ' the folio check applies to this record.
            Dim doc_ini As New CLS_Book_Document(New CLS_Book().GetBook("id_Book_active"))
            doc_ini.SetNumDocto(1)
            If doc_ini.dtEnc IsNot Nothing Then
                If doc_ini.dtEnc.Rows.Count > 0 Then
                    If doc_ini.dtEnc.Rows(0).Item("Resource") = Resource Then
                        If owner.Formulario.lbl_nopag.Text <> String.Empty Then
                            ' A non-numeric label throws here and lands in the catch, giving
                            ' False.
                            Numpag_ = Convert.ToInt32(owner.Formulario.lbl_nopag.Text)
                        End If

                        If Numpag_ > 0 And NumDoc_ <> "FICHA DE IDENTIFICACION" Then
                            Dim book_anterior As New CLS_Book_Document(New CLS_Book().GetBook("id_Book_active"))
                            book_anterior.SetNumDocto(Numpag_)
                            ' A missing or empty header for that page counts as a match; only a
                            ' differing Folio_ rejects.
                            If book_anterior.dtEnc IsNot Nothing AndAlso book_anterior.dtEnc.Rows.Count > 0 AndAlso book_anterior.dtEnc.Rows(0).Item("Folio_") <> Folio_ Then
                                MsgBox("El folio del documento anterior es: " & book_anterior.dtEnc.Rows(0).Item("Folio_"))
                                Return False
                            End If
                        End If

                    End If
                End If
            End If

            ' Also reached when document 1 is missing or belongs to another Resource, so those
            ' records pass.
            Return True
        Catch ex As Exception
            MsgBox(String.Format("Error al buscar la fecha de Ficha de identificacion {0}", ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' Copies the ficha document's MaxTipoEnc_Type into the current row's Numero_Fojas cell once
    ''' page number and elaboration date are filled in. The ficha type id is read from
    ''' SYS__DOCUMENTOS, and the highest Id_doc of that type whose TipoEnc_Type equals the row's
    ''' NumPag is taken. That Id_doc plus the date then select the Ctl__Documento row.
    ''' </summary>
    Private Shared Function RefreshRowValue(owner As Object, sender As Object) As Boolean
        Dim dgv As DataGridView
        Dim NoDoc As Integer = 0
        Dim TipoDoc As String = String.Empty
        Try
            dgv = CType(sender, DataGridView)
        Catch ex As Exception
            ' A sender that is not a grid is ignored and the row accepted.
            Return True
        End Try
        Try
            ' NumPag is converted to Integer here; a non-numeric page or a missing cell throws,
            ' and the row is accepted without refresh. TipoDoc holds the elaboration date and is
            ' used as such below.
            NoDoc = dgv.CurrentRow.Cells("NumPag").Value.ToString
            TipoDoc = dgv.CurrentRow.Cells("Fecha_Elaboracion").Value.ToString
        Catch ex As Exception
            Return True
        End Try
        Try
            ' The value is compared with document 1 below. A missing Registro or Resource_ field
            ' throws and ends in the error message below.
            Dim Resource_ As String = owner.Registro.Item("Resource_").ToString.Trim()
            Dim objCLS_Book_Document As New CLS_Book_Document(New CLS_Book().GetBook("id_Book_active"))
            objCLS_Book_Document.SetNumDocto(1)
            ' Refresh happens only when document 1 belongs to the same Resource as the record;
            ' otherwise the cell is left untouched.
            If objCLS_Book_Document.dtEnc IsNot Nothing AndAlso objCLS_Book_Document.dtEnc.Rows.Count > 0 AndAlso objCLS_Book_Document.dtEnc.Rows(0).Item("Resource") = Resource_ Then
                ' Both cells must hold non-blank text after trimming; a partly filled row is left
                ' as it is.
                If Not String.IsNullOrEmpty(Convert.ToString(dgv.CurrentRow.Cells("Fecha_Elaboracion").Value)) AndAlso dgv.CurrentRow.Cells("Fecha_Elaboracion").Value.ToString.Trim <> String.Empty AndAlso Not String.IsNullOrEmpty(Convert.ToString(dgv.CurrentRow.Cells("NumPag").Value)) AndAlso dgv.CurrentRow.Cells("NumPag").Value.ToString.Trim <> String.Empty Then
                    Dim TipoDocto__ID As String = String.Empty
                    Dim Id_doc = String.Empty
                    TipoDocto__ID = SqlHelper.ExecuteScalar(String.Format("Select {0} from SYS__DOCUMENTOS where nombre = '{1}'", "T_DOC__ID", "TipoDoc_Ficha__"), CONFIG.SystemConnectionString)
                    ' With NoDoc 3, this picks the highest Id_doc among ficha-type documents whose
                    ' TipoEnc_Type is 3.
                    Id_doc = SqlHelper.ExecuteScalar(String.Format("Select max(Id_doc) from Ctl__Documento where Id_TipoDoc = {0} and TipoEnc_Type = {1}", Replace(TipoDocto__ID.ToString, "'", "''"), NoDoc), CONFIG.SystemConnectionString)
                    ' The date and Id_doc are quoted with doubled apostrophes, so Id_doc is
                    ' compared as text.
                    Dim clB As New CLS_BookDataset("Ctl__Documento", "Select * from Ctl__Documento where Fecha_Elaboracion = '" & Replace(TipoDoc, "'", "''") & "' and Id_doc = '" & Replace(Id_doc, "'", "''") & "'")
                    Dim montoMAX As Double = 0.0
                    ' A missing row or a zero maximum both clear the cell below instead of leaving
                    ' an earlier count in place.
                    If clB.HeaderTable IsNot Nothing AndAlso clB.HeaderTable.Rows.Count > 0 AndAlso clB.HeaderTable.Rows(0).Item("MaxTipoEnc_Type") <> 0 Then
                        montoMAX = clB.HeaderTable.Rows(0).Item("MaxTipoEnc_Type")
                        dgv.Rows(dgv.CurrentRow.Index).Cells("Numero_Fojas").Value = montoMAX
                    Else
                        dgv.Rows(dgv.CurrentRow.Index).Cells("Numero_Fojas").Value = DBNull.Value
                    End If
                End If


            End If
            ' Reaching here accepts the row; the catch path shows its message and returns the
            ' default False.
            Return True
        Catch ex As Exception
            MsgBox(String.Format("Error al buscar la fecha de Ficha de identificacion {0}", ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' Accepts or rejects the current row's Numero_Fojas once its elaboration date is filled in. It
    ''' first finds the ficha folio for the record's Resource_. It then runs up to three checks,
    ''' each of which can end the function: a min/max range when document 1 is ADMIN_, and two
    ''' percentage-tolerance checks against the ficha's MaxTipoEnc_Type. Out-of-range values ask
    ''' Yes/No. Yes accepts, or for the range check by a non-admin user, defers to
    ''' IsOverrideAllowed. A blank date shows a message and returns False.
    ''' </summary>
    Private Shared Function ValidateGridRow(owner As Object, sender As Object) As Boolean
        Dim DGV As DataGridView
        Dim dato As String
        Try
            DGV = CType(sender, DataGridView)
        Catch ex As Exception
            ' Cast failures accept the row, so senders that are not grids pass through.
            Return True
        End Try
        Try
            dato = DGV.CurrentRow.Cells("Fecha_Elaboracion").Value
        Catch ex As Exception
            ' A row without a readable Fecha_Elaboracion cell is accepted unchecked.
            Return True
        End Try
        Try
            If Not String.IsNullOrEmpty(DGV.CurrentRow.Cells("Fecha_Elaboracion").Value) = True Then
                If DGV.CurrentRow.Cells("Fecha_Elaboracion").Value.ToString.Trim() <> String.Empty Then
                    Try
                        Dim s = CType(DGV.CurrentRow.Cells("Numero_Fojas").Value, Double)
                    Catch ex As Exception

                    End Try
                    ' Without a Registro all record checks are skipped and the row is accepted at
                    ' the end.
                    If owner.Registro IsNot Nothing Then
                        Dim strsql_ As String = String.Empty
                        Dim Folio_ficha As Double = 0
                        Dim Resource_ = owner.Registro.Item("Resource_").ToString.Trim
                        Try
                            Dim Strsql As String = String.Format("SELECT {0} FROM Ctl__Documento JOIN Ctl__Biblioteca ON Ctl__Biblioteca.Doc__ID = Ctl__Documento.Doc__ID WHERE Ctl__Biblioteca.Resource_ = '{1}'" _
                                                                 , "Resource_", Replace(Resource_, "'", "''"))
                            ' The first joined row's Resource_ becomes the ficha folio as a
                            ' Double. No rows or a non-numeric value throws and rejects the row.
                            ' Later comparisons use Folio_ficha.ToString, so a stored 12 compares
                            ' as "12".
                            Folio_ficha = New CLS_BookDataset("Ctl__Documento", Strsql).HeaderTable.Rows(0).Item("Resource_") ' nos trae el folio del documneto ficha

                        Catch ex As Exception
                            MsgBox(String.Format("Error no existe documento ficha tecnica: {0} para el resource: {1}", ex.Message, Resource_))
                            Return False
                        End Try
                        Dim doc_act As New CLS_Book_Document(New CLS_Book().GetBook("id_Book_active"))
                        doc_act.SetNumDocto(1)
                        ' The range check runs only when document 1 is of type ADMIN_ and its
                        ' Folio_ matches the ficha folio. Its documents come from the type id
                        ' stored in CTL__Parameter under TipoDocto__ID and from the row's date.
                        If doc_act.dtEnc.Rows(0).Item("Nombre__Type") = "ADMIN_" AndAlso doc_act.dtEnc.Rows(0).Item("Folio_") = Folio_ficha.ToString Then
                            strsql_ = "Select Id_parameter,Parameter_,V_String from CTL__Parameter where parameter_ like 'TipoDocto__ID'"
                            Dim clst As DataTable = SqlHelper.ExecuteDatatable(strsql_, CONFIG.SystemConnectionString)
                            ' The parameter's V_String is inserted as a bare number, while the
                            ' date is quoted with doubled apostrophes.
                            strsql_ = String.Format("Select * from Ctl__Documento where Id_TipoDoc = " & clst.Rows(0).Item("V_String").ToString.Trim & " and Fecha_Elaboracion = '{0}'", Replace(dato, "'", "''"))
                            Dim dtdoc As DataTable = SqlHelper.ExecuteDatatable(strsql_, CONFIG.SystemConnectionString)
                            If dtdoc IsNot Nothing AndAlso dtdoc.Rows.Count > 0 Then
                                Try
                                    Dim valorminimo_area As Double = 0.0
                                    Dim valormaximo_area As Double = 0.0
                                    Dim dr As DataRow = dtdoc.Rows(0)
                                    ' A DBNull or non-numeric count throws into the inner
                                    ' catch below. That shows a message and rejects the row.
                                    Dim numerofoja As Double = DGV.CurrentRow.Cells("Numero_Fojas").Value
                                    ' A DBNull limit stays 0, so a null maximum puts any positive
                                    ' count above the range.
                                    If Not IsDBNull(dr.Item("MinTipoEnc_Type")) Then
                                        valorminimo_area = dr.Item("MinTipoEnc_Type").ToString()
                                    End If
                                    If Not IsDBNull(dr.Item("MaxTipoEnc_Type")) Then
                                        valormaximo_area = dr.Item("MaxTipoEnc_Type").ToString()
                                    End If
                                    ' With limits 10 and 50, a count of 8 takes the minimum
                                    ' prompt, 60 takes the maximum prompt, and 30 falls through to
                                    ' the area checks.
                                    If numerofoja < valorminimo_area Or numerofoja > valormaximo_area Then
                                        If numerofoja < valorminimo_area Then
                                            If (MsgBox(String.Format("El Valor del Cajtin Numero de Fojas deber ser mayor al estipulado, el número mínimo de fojas debe ser de: {0}", valorminimo_area.ToString), MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then
                                                ' Yes from an administrator accepts at once; other
                                                ' users still need IsOverrideAllowed(owner) to
                                                ' return True.
                                                If gUsuario.Nivel <> TipoNivel.ADMIN_ Then
                                                    Return IsOverrideAllowed(owner)
                                                Else
                                                    Return True
                                                End If
                                            Else
                                                ' No rejects the row, keeping the user on it.
                                                Return False
                                            End If

                                        Else
                                            If (MsgBox(String.Format("El Valor del Cajtin Número de Fojas deber ser inferior al estipulado, el número máximo de fojas debe ser de: {0}", valormaximo_area.ToString), MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then
                                                If gUsuario.Nivel <> TipoNivel.ADMIN_ Then
                                                    Return IsOverrideAllowed(owner)
                                                Else
                                                    Return True
                                                End If
                                            Else
                                                Return False
                                            End If


                                        End If

                                    End If
                                Catch ex As Exception
                                    MsgBox(String.Concat("Error al validar numero de fojas", ex.Message))
                                    Return False
                                End Try
                            End If
                        End If
                        ''''''''''''''/////////////VALIDACION DE AREA EN ACTIVO
                        Try

                            ' Second check: when document 1's Folio_ matches the ficha folio, the
                            ' record's Description_ is used as the Id_doc of the ficha document
                            ' for this date.
                            If doc_act.dtEnc.Rows(0).Item("Folio_") = Folio_ficha.ToString Then
                                Dim areactivo_ = owner.Registro.Item("Description_").ToString().Trim

                                ' A blank Description_ rejects the row before any query runs.
                                If areactivo_ = String.Empty Or areactivo_ = String.Empty Then
                                    MsgBox("Por favor debe ingresar un valor correcto en area en activo")
                                    Return False
                                End If

                                Dim objCLS_BD As New CLS_BookDataset("Ctl__Documento", "Select * from Ctl__Documento where Fecha_Elaboracion = '" & Replace(dato, "'", "''") & "' and Id_doc = '" & Replace(areactivo_, "'", "''") & "'")
                                Dim valor_ficha_ As Double = 0.0

                                ' A missing row or a zero MaxTipoEnc_Type skips the tolerance
                                ' test.
                                If objCLS_BD.HeaderTable IsNot Nothing AndAlso objCLS_BD.HeaderTable.Rows.Count > 0 AndAlso objCLS_BD.HeaderTable.Rows(0).Item("MaxTipoEnc_Type") <> 0 Then
                                    valor_ficha_ = objCLS_BD.HeaderTable.Rows(0).Item("MaxTipoEnc_Type")
                                    Dim Valor_porcentaje As Double = doc_act.dtEnc.Rows(0).Item("Porcentaje")
                                    Dim numerofoja As Double = DGV.CurrentRow.Cells("Numero_Fojas").Value


                                    ' Deviation is relative to the captured count. Count 120
                                    ' against ficha 100 gives 20*100/120 = 16.67, and count 80
                                    ' gives -25, made positive on the next line; with Porcentaje
                                    ' 10 both prompt.
                                    Dim vale_porcentaje_ As Double = ((numerofoja - valor_ficha_) * 100) / numerofoja
                                    vale_porcentaje_ = IIf(vale_porcentaje_ >= 0, vale_porcentaje_, vale_porcentaje_ * -1)
                                    If vale_porcentaje_ > Valor_porcentaje Then
                                        ' Unlike the range check, Yes here accepts for every user
                                        ' level.
                                        If (MsgBox(String.Format("Error numero de fojas no permitido, el porcentajes debe ser inferior al permitido: {0}  y el valor en la ficha de identificacion es: {1}", System.Math.Round(Valor_porcentaje, 5).ToString, System.Math.Round(valor_ficha_, 5)), MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then
                                            Return True
                                        Else
                                            Return False
                                        End If


                                    End If
                                End If
                            End If

                            ' Third check: when document 1's Resource equals the ficha folio, the
                            ' ficha document is found by page number as in RefreshRowValue and the
                            ' same tolerance test runs.
                            If doc_act.dtEnc IsNot Nothing AndAlso doc_act.dtEnc.Rows.Count > 0 AndAlso doc_act.dtEnc.Rows(0).Item("Resource") = Folio_ficha.ToString Then
                                If DGV.CurrentRow.Cells("NumPag").Value.ToString <> String.Empty AndAlso DGV.CurrentRow.Cells("NumPag").Value.ToString.Trim <> String.Empty Then

                                    ' NumPag converts to Integer; a non-numeric page throws, and
                                    ' the catch rejects the row.
                                    Dim TipoDoc_ As Integer = DGV.CurrentRow.Cells("NumPag").Value
                                    Dim TipoDocto__ID As String = String.Empty
                                    Dim Id_doc = String.Empty
                                    strsql_ = String.Format("Select {0} from SYS__DOCUMENTOS where nombre = '{1}'", "T_DOC__ID", "TipoDoc_Ficha__")
                                    TipoDocto__ID = SqlHelper.ExecuteScalar(strsql_, CONFIG.SystemConnectionString)
                                    strsql_ = String.Format("Select max(Id_doc) from Ctl__Documento where Id_TipoDoc = {0} and TipoEnc_Type = {1}", Replace(TipoDocto__ID.ToString, "'", "''"), TipoDoc_)
                                    Id_doc = SqlHelper.ExecuteScalar(strsql_, CONFIG.SystemConnectionString)
                                    Dim clB As New CLS_BookDataset("Ctl__Documento", "Select * from Ctl__Documento where Fecha_Elaboracion = '" & Replace(dato, "'", "''") & "' and Id_doc = '" & Replace(Id_doc, "'", "''") & "'")
                                    Dim area_ficha_ As Double = 0.0
                                    Dim area_activo As Double
                                    If clB.HeaderTable IsNot Nothing AndAlso clB.HeaderTable.Rows.Count > 0 AndAlso clB.HeaderTable.Rows(0).Item("MaxTipoEnc_Type") <> 0 Then
                                        area_ficha_ = clB.HeaderTable.Rows(0).Item("MaxTipoEnc_Type")
                                        Dim Valor_porcentaje As Double = doc_act.dtEnc.Rows(0).Item("Porcentaje")
                                        area_activo = DGV.CurrentRow.Cells("Numero_Fojas").Value
                                        Dim vale_porcentaje_ As Double = 0
                                        ' Same formula as above: count 95 against ficha 100 gives
                                        ' 5.26, which passes when Porcentaje is 10.
                                        vale_porcentaje_ = ((area_activo - area_ficha_) * 100) / area_activo
                                        vale_porcentaje_ = IIf(vale_porcentaje_ >= 0, vale_porcentaje_, vale_porcentaje_ * -1)
                                        If vale_porcentaje_ > Valor_porcentaje Then
                                            If (MsgBox(String.Format("Error numero de fojas no permitido, el porcentajes debe ser inferior al permitido: {0}  y el valor en la ficha de identificacion es: {1}",
                                                 System.Math.Round(Valor_porcentaje, 5).ToString, System.Math.Round(area_ficha_, 5)), MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then
                                                Return True
                                            Else
                                                Return False
                                            End If

                                        End If
                                    End If

                                Else
                                    ' A blank page number rejects here, since the ficha lookup
                                    ' depends on it.
                                    MsgBox("El valor del numero de pagina de este documento, no puede estar en blanco")
                                    Return False
                                End If


                            End If

                        Catch ex As Exception
                            ' The message includes strsql_, which holds the last query built in
                            ' this call, if any.
                            MsgBox(String.Format("Error al validar numero de fojas {0} {1}", ex.Message, strsql_))
                            Return False

                        End Try
                    End If
                    ' Reached when every check that applied passed or was skipped.
                    Return True
                End If

            End If
            ' Blank date: the message shows, then the function ends without a Return and yields
            ' False.
            MessageBox.Show(String.Format("Debe capturar el campo {0}", "Fecha de Elaboracion"))
        Catch ex As Exception
            ' Failures not caught by an inner handler also end with the default False.
            MsgBox(String.Format("Error al verificar numero de fojas y fecha de elaboracion {0}", ex.Message))
        End Try
    End Function


End Class
