' Builds a list of fields from controls and grid columns supplied by the caller, shows it in
' GridControl1, and returns the text the user types in txtformula. On Load, dtLetras is filled
' from two sources set beforehand. The first is the CLS_Controles found directly inside Panel, or
' inside each page of Panel when it is a TabControl; these rows are tagged "Fórmula". The second,
' used only in the Else branch, is the CLS_TextBoxColumn styles of DataGrid_; these rows are
' tagged "Grilla". Accept copies the text into Formula and sets DialogResult to OK before
' disposing, while Cancel and Escape dispose without touching Formula.
Imports LORVAVEX.MINETRA.WinForms.eBook.CLS
Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CAB

Namespace eBook.Forms
Public Class xEBC220012
    ''' <summary>
    ''' Holds one row per listed field. Its four columns are added in the Load handler rather than
    ''' here, so the table has no schema until Load runs.
    ''' </summary>
    Private dtLetras As New DataTable("Fórmula de Cálculo")
    Property Letra As String
    Property Formula As String
    ''' <summary>
    ''' Container to scan. Only a control whose exact runtime type is Panel or TabControl yields
    ''' rows, and only its direct children (or a tab page's direct children) are examined.
    ''' </summary>
    Property Panel As Control
    ''' <summary>
    ''' When set, the Else branch below is taken and this grid's data source columns are listed as
    ''' well.
    ''' </summary>
    Property DataGrid_ As DataGrid
    Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Runs on the form's Load event despite its name.
    ''' </summary>
    Private Sub bStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' bStart is cleared before any work, so the body is skipped on later passes while it stays
        ' false. Re-adding the same four columns to dtLetras would throw a duplicate-name error.
        If bStart Then
            bStart = False
            ' bEnableEvents is turned off for the duration and restored in Finally, so it comes
            ' back even when loading fails.
            If bEnableEvents Then
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                FormNameBarStaticItem.Caption = Name
                UserNameBarStaticItem.Caption = String.Empty

                Try
                    Me.Show()

                    Dim dr_Letras_ As DataRow
                    With dtLetras
                        .Columns.Add("Letra", GetType(String))
                        .Columns.Add("Descripcion", GetType(String))
                        .Columns.Add("Nombre", GetType(String))
                        .Columns.Add("Tipo de Campo", GetType(String))
                    End With
                    ' The grid is bound to the same table that the rows below are appended to, so
                    ' rows added afterwards appear in it.
                    GridControl1.DataSource = dtLetras

                    Dim _panel As Control
                    ' The Else branch covers every other combination, including both Panel and
                    ' DataGrid_ being set. It repeats the same container scan and then adds the
                    ' grid columns.
                    If (Not Panel Is Nothing) And (DataGrid_ Is Nothing) Then
                        ' This is an exact type comparison, so a class derived from Panel fails
                        ' both this test and the TabControl test, and no rows come from the
                        ' container.
                        If GetType(System.Windows.Forms.Panel).Equals(Panel.GetType) Then
                            For Each _panel In Panel.Controls
                                If Not _panel.Tag Is Nothing Then
                                    ' A control is listed only when it is a CLS_Controles whose
                                    ' Tag compares equal to "Consulta" and whose TipoCampo is
                                    ' "Imagen".
                                    If _panel.GetType().Equals(GetType(CLS_Controles)) Then
                                        ' For example, take three direct children: a CLS_Controles
                                        ' tagged Consulta with TipoCampo Imagen, one with
                                        ' TipoCampo Texto, and one with no Tag. Only the first is
                                        ' listed, giving a single row whose Tipo de Campo is
                                        ' Fórmula.
                                        If _panel.Tag = "Consulta" Then
                                            If (DirectCast(_panel, CLS_Controles).TipoCampo = "Imagen") = True Then

                                                ' NewRow only creates a detached row that matches
                                                ' the schema; the row joins the table when Rows.Add
                                                ' runs.
                                                dr_Letras_ = dtLetras.NewRow
                                                With dr_Letras_
                                                    .Item("Letra") = (DirectCast(_panel, CLS_Controles).Letra)
                                                    .Item("Descripcion") = (DirectCast(_panel, CLS_Controles).Descripcion)
                                                    .Item("Nombre") = (DirectCast(_panel, CLS_Controles).Nombre)
                                                    .Item("Tipo de Campo") = ("Fórmula")
                                                    dtLetras.Rows.Add(dr_Letras_)
                                                End With

                                            End If
                                        End If

                                    End If
                                End If
                            Next

                        ElseIf GetType(System.Windows.Forms.TabControl).Equals(Panel.GetType) Then

                            ' Each TabPage is scanned with the same filter as the Panel case, and
                            ' controls nested deeper inside a page are not visited.
                            Dim _TabPage As TabControl = DirectCast(Panel, TabControl)
                            Dim _PestañaPages As TabPage
                            For Each _PestañaPages In _TabPage.TabPages
                                With _PestañaPages
                                    For Each _panel In .Controls
                                        If Not _panel.Tag Is Nothing Then
                                            If _panel.GetType().Equals(GetType(CLS_Controles)) Then
                                                If _panel.Tag = "Consulta" Then
                                                    If (DirectCast(_panel, CLS_Controles).TipoCampo = "Imagen") = True Then

                                                        dr_Letras_ = dtLetras.NewRow
                                                        dr_Letras_.Item("Letra") = (DirectCast(_panel, CLS_Controles).Letra)
                                                        dr_Letras_.Item("Descripcion") = (DirectCast(_panel, CLS_Controles).Descripcion)
                                                        dr_Letras_.Item("Nombre") = (DirectCast(_panel, CLS_Controles).Nombre)
                                                        dr_Letras_.Item("Tipo de Campo") = ("Fórmula")
                                                        dtLetras.Rows.Add(dr_Letras_)
                                                    End If
                                                End If

                                            End If
                                        End If
                                    Next
                                End With
                            Next
                        End If
                    Else
                        ' This is the same container scan as the branch above, so controls are
                        ' listed the same way whether or not a grid is supplied.
                        If GetType(System.Windows.Forms.Panel).Equals(Panel.GetType) Then
                            For Each _panel In Panel.Controls
                                If Not _panel.Tag Is Nothing Then
                                    If _panel.GetType().Equals(GetType(CLS_Controles)) Then
                                        If _panel.Tag = "Consulta" Then
                                            If (DirectCast(_panel, CLS_Controles).TipoCampo = "Imagen") = True Then

                                                dr_Letras_ = dtLetras.NewRow
                                                With dr_Letras_
                                                    .Item("Letra") = (DirectCast(_panel, CLS_Controles).Letra)
                                                    .Item("Descripcion") = (DirectCast(_panel, CLS_Controles).Descripcion)
                                                    .Item("Nombre") = (DirectCast(_panel, CLS_Controles).Nombre)
                                                    .Item("Tipo de Campo") = ("Fórmula")
                                                    dtLetras.Rows.Add(dr_Letras_)
                                                End With

                                            End If
                                        End If

                                    End If
                                End If
                            Next

                        ElseIf GetType(System.Windows.Forms.TabControl).Equals(Panel.GetType) Then

                            Dim _TabPage As TabControl = DirectCast(Panel, TabControl)
                            Dim _PestañaPages As TabPage
                            For Each _PestañaPages In _TabPage.TabPages

                                With _PestañaPages
                                    For Each _panel In .Controls
                                        If Not _panel.Tag Is Nothing Then
                                            If _panel.GetType().Equals(GetType(CLS_Controles)) Then
                                                If _panel.Tag = "Consulta" Then
                                                    If (DirectCast(_panel, CLS_Controles).TipoCampo = "Imagen") = True Then

                                                        dr_Letras_ = dtLetras.NewRow
                                                        dr_Letras_.Item("Letra") = (DirectCast(_panel, CLS_Controles).Letra)
                                                        dr_Letras_.Item("Descripcion") = (DirectCast(_panel, CLS_Controles).Descripcion)
                                                        dr_Letras_.Item("Nombre") = (DirectCast(_panel, CLS_Controles).Nombre)
                                                        dr_Letras_.Item("Tipo de Campo") = ("Fórmula")
                                                        dtLetras.Rows.Add(dr_Letras_)
                                                    End If
                                                End If

                                            End If
                                        End If
                                    Next
                                End With
                            Next
                        End If
                        ' DataSource is read late-bound, so it must expose a Columns collection of
                        ' DataColumn, as a DataTable does. Otherwise the error escapes the inner
                        ' Try and the outer Catch shows the message.
                        For Each _TextBoxColumn As DataColumn In DataGrid_.DataSource.Columns
                            ' Any failure while reading one column's style, such as a style that
                            ' is not a CLS_TextBoxColumn, skips only that column.
                            Try
                                ' The row is created before the check. When TipoCampo is not
                                ' Imagen or an exception occurs, the row is never added and is
                                ' discarded.
                                dr_Letras_ = dtLetras.NewRow
                                ' The style is looked up by the column's name in the first table
                                ' style only. For example, with columns X and Y where only X has a
                                ' CLS_TextBoxColumn style with TipoCampo Imagen, one row tagged
                                ' Grilla is added.
                                If DirectCast(DataGrid_.TableStyles(0).GridColumnStyles.Item(_TextBoxColumn.ColumnName), CLS_TextBoxColumn).TipoCampo = "Imagen" Then
                                    dr_Letras_.Item("Letra") = (DirectCast(DataGrid_.TableStyles(0).GridColumnStyles.Item(_TextBoxColumn.ColumnName), CLS_TextBoxColumn).Letra)
                                    dr_Letras_.Item("Descripcion") = (DirectCast(DataGrid_.TableStyles(0).GridColumnStyles.Item(_TextBoxColumn.ColumnName), CLS_TextBoxColumn).Descripcion)
                                    dr_Letras_.Item("Nombre") = (DirectCast(DataGrid_.TableStyles(0).GridColumnStyles.Item(_TextBoxColumn.ColumnName), CLS_TextBoxColumn).Nombre)
                                    dr_Letras_.Item("Tipo de Campo") = ("Grilla")
                                    dtLetras.Rows.Add(dr_Letras_)
                                End If

                            Catch
                            End Try
                        Next
                    End If

                Catch ex As Exception
                    ' Chr(13) puts the exception text on a new line below the fixed message. Rows
                    ' added before the failure stay in the table.
                    MessageBox.Show(String.Format("Ocurrió un error al cargar el formulario.." & Chr(13) & "{0}", ex.Message))
                Finally
                    ' Runs on success and on error alike, clearing the program message and
                    ' restoring the event flag and the cursor set at the start.
                    SetProgramMessage(String.Empty)
                    bEnableEvents = True
                    Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

 
    ''' <summary>
    ''' Formula is assigned before Dispose and keeps its value on the disposed object, so the caller
    ''' can read it afterwards. The OK result separates this path from Cancel and Escape, which
    ''' leave Formula as it was.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        DialogResult = Windows.Forms.DialogResult.OK
        Formula = txtformula.Text
        Me.Dispose()

    End Sub
    ''' <summary>
    ''' Closes without setting DialogResult or Formula, so the caller sees whatever Formula held
    ''' before.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Dispose()
    End Sub
    Private Sub xEBC220012_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape behaves like Cancel, disposing the form without touching Formula.
        If e.KeyCode = Keys.Escape Then
            Me.Dispose()
        End If
    End Sub

End Class
End Namespace
