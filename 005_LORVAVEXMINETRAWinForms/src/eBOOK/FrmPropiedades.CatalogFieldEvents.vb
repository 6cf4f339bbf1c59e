' Keyboard, focus and validation handlers for the catalog fields of the properties form. F1
' handlers open help through ayudaF1_ with a fixed topic key, and F4 handlers start lookups.
' LoadCatDivisiones takes the division id held in RefDvs.Tag, runs its queries through the shared
' Mf data object, follows CodigosREF to a referenced division set, and writes the picked code and
' description back into the sender. Validation handlers check typed codes, show a message box and
' return focus, but none of them cancel the focus change.
Imports LORVAVEX.EVRERA.DataAccess.CLS_DATA
Imports LORVAVEX.EVRERA.DataAccess.CLS_SQL_DATA
Imports LORVAVEX.EVRERA.Entity.CLS_WBSOBS
Imports LORVAVEX.EVRERA.Model.CLS_WBSOBSCLS
Imports LORVAVEX.EVRERA.Funciones
Imports System.Threading.Thread
Imports DevExpress.XtraGrid
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms

Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraLayout

Imports LORVAVEX.MINETRA.WinForms.Control
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.BaseDatos
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports DevExpress.XtraBars.Docking2010.Customization

Namespace eBook
Partial Public Class FrmPropiedades
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every query in this partial casts Mf to CLS_SQL_DATA, so it must hold that subtype; any
    ''' other instance raises InvalidCastException inside LoadCatDivisiones, which its Catch
    ''' reports.
    ''' </summary>
    Private Mf As LORVAVEX.EVRERA.DataAccess.CLS_DATA

    ''' <summary>
    ''' Like the other F1 handlers below, this passes the sender and a fixed help topic to ayudaF1_
    ''' and ignores every other key.
    ''' </summary>
    Private Sub CLS_KeyDown_(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.F1 Then
            ayudaF1_(sender, "FASESyGRUPOS")
        End If
    End Sub
    Private Sub T1S_KeyDown_(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.F1 Then
            ayudaF1_(sender, "TIPOAVANCE")
        End If
    End Sub
    Private Sub TOB_KeyDown_(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.F1 Then
            ayudaF1_(sender, "Tipo Objetivo")
        End If
    End Sub
    Private Sub CTV_KeyDown_(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.F1 Then
            ayudaF1_(sender, "CATGASTOS")
        End If
    End Sub
    Private Sub GR1_KeyDown_(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.F1 Then
            ayudaF1_(sender, "GRUPOS")
        End If
    End Sub
    Private Sub CTB_KeyDown_(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.F1 Then
            ayudaF1_(sender, "LIBROS CONTABLES")
        End If
    End Sub
    Private Sub TID_KeyDown_(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.F1 Then
            ayudaF1_(sender, "TIPO DOCUMENTO")
        End If
    End Sub
    Private Sub LMD_KeyDown_(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.F1 Then
            ayudaF1_(sender, "FORMA GENERAR")
        End If
    End Sub
    Private Sub CDV_KeyDown_(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.F1 Then
            ayudaF1_(sender, "Tabla DIVISIONES")
        End If
    End Sub
    Private Sub GRE_KeyDown_(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.F1 Then
            ayudaF1_(sender, "GRUPO EXTERNO")
        End If
    End Sub
    Private Sub SCNAC0_KeyDown_(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.F1 Then
            ayudaF1_(sender, "NACIONALIDAD")
        End If
    End Sub

    ''' <summary>
    ''' LoadCatDivisiones reads RefDvs.Tag as the division id, so this F4 search on RefDvs has to
    ''' leave a positive number there before the division catalog can load.
    ''' </summary>
    Private Sub RefDvs_KeyDown_(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.F4 Then
            BuscarDivision(sender)
        End If
    End Sub

    Private Sub IDCATM_KeyDown_(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.F4 Then
            BuscarModalidad(sender)
        End If
    End Sub

    Private Sub RefMod_KeyDown_(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.F1 Then
            ayudaF1_(sender, "Tabla MODALIDADES")
        End If
    End Sub
    Private Sub IDCLAE_KeyDownF1_(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.F1 Then
            ayudaF1_(sender, "CLASIFICACION EMPRESARIAL")
        End If
    End Sub
    ''' <summary>
    ''' IDDV is the only field here where F4 and F1 share one handler; F4 runs the division catalog
    ''' lookup instead of a search routine.
    ''' </summary>
    Private Sub IDDV_KeyDown_(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.F4 Then
            LoadCatDivisiones(sender)
        ElseIf e.KeyCode = Keys.F1 Then
            ayudaF1_(sender, "Tabla DIVISIONES")
        End If
    End Sub

    ''' <summary>
    ''' Runs three queries in sequence: the division row by id, its code's IDREF in CodigosREF, then
    ''' the divisions under that IDREF, which feed the picker. If the first or second query returns
    ''' no rows, nothing is shown and the sender is left as it was.
    ''' </summary>
    Private Sub LoadCatDivisiones(sender As Object)
        Dim dt_Division As DataRow
        Dim dT0 As DataTable
        Dim dT1 As DataTable
        Dim dT2 As DataTable

        Try

            ' AndAlso makes sure the Tag is compared with 0 only after IsNumeric passes. For
            ' example, Tag "12" continues, while Nothing, "abc" or "0" go to the Else branch.
            If (IsNumeric(DirectCast(RefDvs, System.Windows.Forms.Control).Tag) AndAlso DirectCast(RefDvs, System.Windows.Forms.Control).Tag > 0) Then
                dT0 = New DataTable
                dT1 = New DataTable
                dT2 = New DataTable


                ' The id is joined directly into the SQL; the numeric check above keeps it to a
                ' number.
                DirectCast(Mf, LORVAVEX.EVRERA.DataAccess.CLS_SQL_DATA).SetDataAdapter_("SELECT * FROM [TABDIVISION] WHERE IDDV=" & DirectCast(RefDvs, System.Windows.Forms.Control).Tag)
                DirectCast(Mf, LORVAVEX.EVRERA.DataAccess.CLS_SQL_DATA).DataAdapter.Fill(dT0)

                If dT0.Rows.Count > 0 Then
                    If Not IsDBNull(dT0.Rows(0)("CDV")) Then
                        ' The code is trimmed and its single quotes are doubled so it stays a
                        ' valid SQL string literal.
                        DirectCast(Mf, LORVAVEX.EVRERA.DataAccess.CLS_SQL_DATA).SetDataAdapter_("SELECT [IDREF] FROM [CodigosREF] WHERE [CODIGO]='" & Trim(dT0.Rows(0)("CDV")).Replace("'", "''") & "' AND [OTABLA]='TABDIVISION' AND [CODIGO]='" & Trim(dT0.Rows(0)("CDV")).Replace("'", "''") & "'")
                        DirectCast(Mf, LORVAVEX.EVRERA.DataAccess.CLS_SQL_DATA).DataAdapter.Fill(dT1)
                        If dT1.Rows.Count > 0 Then
                            ' Only the first IDREF row is used. Its value becomes the IDDV filter,
                            ' so the picker lists the divisions stored under that referenced id.
                            DirectCast(Mf, LORVAVEX.EVRERA.DataAccess.CLS_SQL_DATA).SetDataAdapter_("SELECT * FROM [TABDIVISION] WHERE [IDDV]=" & dT1.Rows(0)("IDREF"))
                            DirectCast(Mf, LORVAVEX.EVRERA.DataAccess.CLS_SQL_DATA).DataAdapter.Fill(dT2)
                            If dT2.Rows.Count > 0 Then
                                ' ayudaF4x_ receives the candidate table, the text currently typed
                                ' and the code and description column names. A Nothing result
                                ' leaves the sender unchanged.
                                dt_Division = ayudaF4x_(dT2, sender.Text, "DV", "CDV", "DESCRIP", String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty)
                                If Not (dt_Division Is Nothing) Then
                                    ' Text receives the trimmed division code and Tag the
                                    ' description, so after a pick the Tag holds text and not an
                                    ' id.
                                    sender.Text = Trim(dt_Division("CDV"))
                                    sender.Tag = dt_Division("DESCRIP")
                                End If
                            Else
                                ' Shown only when CodigosREF points to an IDREF that has no rows
                                ' in TABDIVISION.
                                MessageBox.Show("Estructura HONCODIV incorrecta", "Carga de Catálogo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                        End If
                    End If
                End If
            Else
                MessageBox.Show("No ha seleccionado ninguna división válida.", "Carga de Catálogo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                DirectCast(RefDvs, System.Windows.Forms.Control).Focus()
                Exit Sub
            End If

            ' Or evaluates both sides. An empty Text, or a sender that never received a Tag, ends
            ' with Tag 0; for example, a cancelled pick on an empty field leaves Tag 0.
            If (sender.Text = String.Empty Or sender.Tag Is Nothing) Then
                sender.Tag = 0
            End If
        Catch ex As Exception
            MessageBox.Show("Cargar Catálogo División", "Minetra", MessageBoxButtons.OK)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Leaving CDV runs the whole lookup again, including the RefDvs check and its message.
    ''' </summary>
    Private Sub CDV_Validated(ByVal sender As Object, ByVal e As EventArgs)
        LoadCatDivisiones(sender)
    End Sub

    ''' <summary>
    ''' Printable keystrokes are discarded and only control keys such as Backspace pass, so CDV gets
    ''' its value from the lookup and not from typing.
    ''' </summary>
    Private Sub CDV_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' An empty value or "-999" becomes 0 in both Text and Tag. After that, GrupoExterno is
    ''' disabled when the field type is "TEXTO", its Tag is not "-999" and its Text is not empty.
    ''' </summary>
    Private Sub GRE_Validated(sender As Object, e As EventArgs)
        If sender.Text = String.Empty Or sender.Text = "-999" Then
            sender.Text = 0
            sender.Tag = 0
        End If

        ' csv is preferred and csw is used only when csv is Nothing. Only the csv branch also
        ' overwrites the text. For example, with TipoCampo "TEXTO", Tag "5" and Text "ABC", the
        ' text becomes "-999" and the control is disabled.
        If csv IsNot Nothing Then
            If csv.TipoCampo = "TEXTO" And DirectCast(GrupoExterno, System.Windows.Forms.Control).Tag <> "-999" And DirectCast(GrupoExterno, TextEdit).Text <> String.Empty Then
                DirectCast(GrupoExterno, TextEdit).Text = "-999"
                DirectCast(GrupoExterno, System.Windows.Forms.Control).Enabled = False
            Else
                DirectCast(GrupoExterno, System.Windows.Forms.Control).Enabled = True
            End If
        Else
            If csw.TipoCampo = "TEXTO" And DirectCast(GrupoExterno, System.Windows.Forms.Control).Tag <> "-999" And DirectCast(GrupoExterno, TextEdit).Text <> String.Empty Then
                DirectCast(GrupoExterno, System.Windows.Forms.Control).Enabled = False
            Else
                DirectCast(GrupoExterno, System.Windows.Forms.Control).Enabled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' F4 works only when IDCLAE has text and a positive numeric Tag. That Tag selects the
    ''' CLS_TabEstInfo record, which CLS_PERFORMHELP then shows for the sender.
    ''' </summary>
    Private Sub IDCLAE_KeyDown_(sender As Object, e As KeyEventArgs)
        Dim objClasificacion As CLS_TabEstInfo
        Dim PerformHelp As CLS_PERFORMHELP

        Try

            If e.KeyCode = Keys.F4 Then
                If IDCLAE.Text <> String.Empty AndAlso IDCLAE.Tag IsNot Nothing AndAlso IsNumeric(IDCLAE.Tag) AndAlso IDCLAE.Tag > 0 Then
                    objClasificacion = New CLS_HELP().GetHelp(CInt(IDCLAE.Tag))
                    If objClasificacion Is Nothing Then
                        ' Throwing here sends a missing record to the Catch below, which shows the
                        ' method name and this message.
                        Throw New Exception(String.Format("No se recuperó la ClasificacionE con Id={0}", IDCLAE.Tag))
                    End If
                    PerformHelp = New CLS_PERFORMHELP(sender, objClasificacion, False, String.Empty, 0)
                    PerformHelp.PerformHelp()

                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Al ejecutar evento: " & ex.TargetSite.Name & vbCrLf & ex.Message, "Minetra", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' Every time the field gets focus, its text is replaced with the catalog built by GetCatalogo,
    ''' which discards anything the user typed earlier.
    ''' </summary>
    Private Sub LMD_GotFocus_(sender As Object, e As EventArgs)
        Dim Elementos As List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields)
        Dim lista As Object

        Elementos = ObtenerCatalogoFormasGenerarDS001()
        lista = GetCatalogo(Elementos)

        sender.Text = lista
    End Sub

    ''' <summary>
    ''' Blank or whitespace-only text triggers the message and moves focus back to the field, but
    ''' the event is not cancelled.
    ''' </summary>
    Private Sub ValidarFormasGenerar_(sender As Object, e As EventArgs)
        If sender.Text.Trim() = String.Empty Then
            MessageBox.Show("Debe indicar la forma de generar.", "Formas de Generar", MessageBoxButtons.OK, MessageBoxIcon.Information)
            sender.Focus()
        End If
    End Sub

    ''' <summary>
    ''' With plain EventArgs the handler cannot cancel validation. It only warns and refocuses when
    ''' the LMD code is missing from the help table that IDCLAE.Tag selects.
    ''' </summary>
    Private Sub LMD_Validating(sender As Object, e As EventArgs)
        Try
            If DirectCast(LMD, TextEdit).Text.Trim() <> String.Empty AndAlso IDCLAE.Tag IsNot Nothing AndAlso IsNumeric(IDCLAE.Tag) AndAlso CInt(IDCLAE.Tag) > 0 Then
                Me.Cursor = Cursors.WaitCursor
                Dim objAyuda As New CLS_TAB_EST(CInt(IDCLAE.Tag))
                If objAyuda.ExisteenAyuda(DirectCast(LMD, TextEdit).Text.Trim()) = False Then
                    MessageBox.Show("El código: " & DirectCast(LMD, TextEdit).Text.Trim() & " no se encuentra en la tabla: " & objAyuda.DESCRIP & ".", "Minetra", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    DirectCast(LMD, System.Windows.Forms.Control).Focus()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Al ejecutar evento: " & ex.TargetSite.Name & vbCrLf & ex.Message, "Minetra", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            ' Finally restores the cursor on every path, including an exception, a code that does
            ' not match, or a check that was skipped.
            Me.Cursor = Cursors.Default
        End Try
    End Sub


    ''' <summary>
    ''' IsNumeric also accepts forms such as "-3" or "1.5". The check catches text that did not
    ''' arrive through the keystroke filter below.
    ''' </summary>
    Private Sub SCNAC0_PressKeyValid_LookUpEdit_(sender As Object, e As EventArgs)
        Try
            'Validando los datos correspondientes al elemento contenido en el control
            If DirectCast(SCNAC0, TextEdit).Text.Trim() <> String.Empty AndAlso IsNumeric(DirectCast(SCNAC0, TextEdit).Text.Trim()) = False Then
                MessageBox.Show("El código Actual no es Númerico", "Minetra", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                DirectCast(SCNAC0, TextEdit).Focus()
            End If
        Catch ex As Exception
            MessageBox.Show("Al ejecutar evento: " & ex.TargetSite.Name & vbCrLf & ex.Message, "Minetra", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Only digits and control keys are let through, so typed signs, separators and letters are
    ''' discarded before they reach the field.
    ''' </summary>
    Private Sub SCNAC0_KeyPressValid_(sender As Object, e As KeyPressEventArgs)
        Try
            If Not Char.IsDigit(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
            End If
        Catch ex As Exception
            MessageBox.Show("Al ejecutar evento: " & ex.TargetSite.Name & vbCrLf & ex.Message, "Minetra", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

    End Sub

End Class
End Namespace
