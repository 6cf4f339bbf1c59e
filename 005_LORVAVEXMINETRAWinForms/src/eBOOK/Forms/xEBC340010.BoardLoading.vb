' Loads and shows a control-board form's data in stages, with the stages sharing state through
' form fields. CargarNiveles creates the board manager _GestorTable and fills _CurrentTable,
' MostrarTablero binds that table to the tree, CargarAreasTrabajo reads the work areas and the
' encounters table, and MostrarInformativo writes the user's area entries into a text box. The
' shared _Loading flag gates the first three stages, and any failure clears it, so stages that
' check it later do nothing. _GestorTable is created only in CargarNiveles, so that method must
' run before the stages that read the manager. Each stage shows the wait form and a busy cursor,
' and restores both in Finally even when an error occurs.
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Columns
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports CUIEX = DevExpress.Utils.Frames
Imports System.Data.SqlClient
Imports LORVAVEX.MINETRA.CoreFoundation.SPA
Imports LORVAVEX.MINETRA.WCF.eBook
Imports DevExpress.XtraPrinting
Imports DevExpress.Skins
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.WorkSpace
Imports DevExpress.XtraEditors.DXErrorProvider

Namespace eBook.Forms
Partial Public Class xEBC340010
    Inherits eBookGeneralRibbonForm

#Region "FUNCIONES"

    ''' <summary>
    ''' Builds the board manager from _TablaControl and fills _CurrentTable from the source that the
    ''' manager names. It does nothing unless _Loading is set.
    ''' </summary>
    Private Sub CargarNiveles()

        Dim niveles As String
        Try

            If _Loading Then

                Cursor = Cursors.WaitCursor
                ' The visibility check lets stages run back to back without opening a second wait
                ' form; only the caption and description change.
                If Not SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.ShowWaitForm()
                SplashScreenManager1.SetWaitFormCaption(y.a(183083600))
                SplashScreenManager1.SetWaitFormDescription(y.a(183316148))
                ' DoEvents lets the wait form and cursor repaint before the blocking work that
                ' follows.
                Application.DoEvents()
                ' Later stages read _GestorTable, so they depend on this assignment having run.
                _GestorTable = New CLS_TABLEROCONTROL(_TablaControl, True)

                niveles = _GestorTable.ARCHIVOCONFIGURACION
                Dim sql As String = String.Format(y.a(183241699), niveles)

                ' The formatted text is only shown as the program message; the adapter below
                ' builds its own command from niveles.
                Me.SetProgramMessage(sql)
                ' When niveles is empty, no query runs and _CurrentTable keeps whatever it held
                ' before.
                If niveles <> String.Empty Then

                    CurrentData = New LORVAVEX.EVRERA.DataAccess.CLS_DATA(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                    CurrentData.SetDataAdapter_(y.a(183083939) + niveles)
                    _CurrentTable = New DataTable(y.a(183062325))

                    Try
                        ' A fill failure is handled here rather than by the outer Catch, so the
                        ' code continues to the default-value step below with whatever rows were
                        ' loaded.
                        CurrentData.DataAdapter.Fill(_CurrentTable)
                    Catch ex As Exception
                        MessageBox.Show(y.a(183083956) + niveles + y.a(183083925), y.a(183282555), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        ' Clearing _Loading stops MostrarTablero and CargarAreasTrabajo, because
                        ' both check the flag.
                        _Loading = False
                    End Try

                    If _CurrentTable IsNot Nothing Then
                        ' A DefaultValue of True means that rows added later, for example through
                        ' the bound tree, start with this column set.
                        If _CurrentTable.Columns.Contains(y.a(183088624)) Then _CurrentTable.Columns(y.a(183088624)).DefaultValue = True
                    End If

                End If

            End If

        Catch ex As Exception

            ' TargetSite.Name puts the name of the method that threw into the message, and the
            ' flag is cleared for the same reason as the fill failure above.
            System.Windows.Forms.MessageBox.Show(y.a(183083994) + ex.TargetSite.Name.Trim + y.a(183282541) + ex.Message, y.a(183282555), MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            _Loading = False

        Finally
            ' Finally also runs after an early exit or an exception, so the cursor and wait form
            ' are always reset.
            Cursor = Cursors.Default
            If SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.CloseWaitForm()
            Application.DoEvents()
        End Try

    End Sub

    ''' <summary>
    ''' Binds the table loaded by CargarNiveles to the tree. The new-format command is shown only in
    ''' AdvancedMode.
    ''' </summary>
    Private Sub MostrarTablero()

        Try

            If _Loading Then
                Me.cmdNuevoFormato.Visible = AdvancedMode
                Me.TreeList.DataSource = _CurrentTable.DefaultView
                ' The sort is set on the DefaultView that the tree is bound to, so the tree shows
                ' the rows in that order.
                _CurrentTable.DefaultView.Sort = y.a(183024276)
            End If

        Catch ex As Exception

            System.Windows.Forms.MessageBox.Show(y.a(183083012) + ex.TargetSite.Name.Trim + y.a(183282541) + ex.Message, y.a(183282555), MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            _Loading = False

        Finally
            Cursor = Cursors.Default
            If SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.CloseWaitForm()
            Application.DoEvents()
        End Try

    End Sub

    ''' <summary>
    ''' Reads the work areas from the manager, builds a separator-joined list of area values, then
    ''' loads the encounters table into _Tablero and calls CargarInfRed.
    ''' </summary>
    Private Sub CargarAreasTrabajo()

        Try

            If _Loading Then

                Cursor = Cursors.WaitCursor
                If Not SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.ShowWaitForm()
                SplashScreenManager1.SetWaitFormCaption(y.a(183083120))
                SplashScreenManager1.SetWaitFormDescription(y.a(183316148))
                Application.DoEvents()

                Me._AreasTrabajo = _GestorTable.GetNiveles

                Dim sWhere As String = String.Empty

                ' No areas means nothing can be loaded, so the flag is cleared. Exit Sub still
                ' passes through Finally.
                If _AreasTrabajo Is Nothing OrElse _AreasTrabajo.Rows.Count <= 0 Then
                    MessageBox.Show(y.a(183083095), y.a(183282555), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    _Loading = False
                    Exit Sub
                End If

                Dim vArea As String = _AreasTrabajo.Rows(0)(y.a(183450755)).ToString.Trim

                For Each a As DataRow In _AreasTrabajo.Rows

                    ' Each area value is followed by the separator. When the flag column matches
                    ' and the extra column is not empty, that value and the separator are added as
                    ' well. For example, rows A (flag matches, extra X) and B give A, sep, X, sep,
                    ' B, sep.
                    If a(y.a(183408905)).ToString.Trim = y.a(183064301) Then
                        If a(y.a(183062294)).ToString.Trim <> String.Empty Then
                            sWhere &= a(y.a(183450755)).ToString.Trim & y.a(183294082) & a(y.a(183062294)).ToString.Trim & y.a(183294082)
                        Else
                            sWhere &= a(y.a(183450755)).ToString.Trim & y.a(183294082)
                        End If
                    Else
                        sWhere &= a(y.a(183450755)).ToString.Trim & y.a(183294082)
                    End If

                Next

                If Not SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.ShowWaitForm()
                SplashScreenManager1.SetWaitFormCaption(y.a(183083233))
                SplashScreenManager1.SetWaitFormDescription(y.a(183316148))
                Application.DoEvents()

                ' The encounters table name comes from the manager's workspace book. An empty name
                ' stops the stage after a warning.
                _TableroEncuentros = _GestorTable.WorkSpace.Book.TAB_ENC

                ' Cargar los registros de la tabla de encuentros
                sWhere = Mid(sWhere, 1, sWhere.Length - 1)
                If _TableroEncuentros <> String.Empty Then
                    Dim sql As String = y.a(183083939) & _TableroEncuentros & y.a(183083209)
                    ' The name is joined into the command text, so _Tablero holds the rows of
                    ' whichever table the workspace names.
                    _Tablero = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(sql, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                Else
                    MessageBox.Show(y.a(183083228), y.a(183314614), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    _Loading = False
                    Exit Sub
                End If

                'Cargando los puntos de informes

                Me.CargarInfRed()

            End If

        Catch ex As Exception

            System.Windows.Forms.MessageBox.Show(y.a(183083294) + ex.TargetSite.Name.Trim + y.a(183282541) + ex.Message, y.a(183282555), MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            _Loading = False

        Finally
            Cursor = Cursors.Default
            If SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.CloseWaitForm()
            Application.DoEvents()
        End Try

    End Sub

    ''' <summary>
    ''' Fills txtInforme with one entry per row for the user's work area. Unlike the other loaders,
    ''' it runs whether or not _Loading is set.
    ''' </summary>
    Private Sub MostrarInformativo()

        Try

            Cursor = Cursors.WaitCursor
            If Not SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.ShowWaitForm()
            SplashScreenManager1.SetWaitFormCaption(y.a(183083340))
            SplashScreenManager1.SetWaitFormDescription(y.a(183316148))
            Application.DoEvents()

            Dim arrowrs As DataRow
            Dim dtDatas As Data.DataTable
            Dim idArea As Integer

            ' Obteniendo el area de trabajo
            idArea = _GestorTable.getAreaTrabajo

            ' Mostrando el texto correspondiente al area de trabajo del usuario
            Me.txtInforme.Text = String.Empty

            ' The manager's area id must be positive. Otherwise the text box stays empty after
            ' being cleared above.
            If idArea > 0 Then

                dtDatas = DataAccess.SqlHelper.ExecuteDatatable(y.a(183083398) & idArea, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                For Each arrowrs In dtDatas.Rows

                    ' Rows with an empty value column are skipped.
                    If arrowrs(y.a(183047117)).ToString.Trim <> String.Empty Then
                        ' The value is formatted as a date only when the type column matches and
                        ' IsDate accepts the text; otherwise the raw trimmed text is used.
                        If arrowrs(y.a(183084604)).ToString.Trim = y.a(183294991) AndAlso IsDate(arrowrs(y.a(183047117)).ToString.Trim) Then
                            ' IIf picks the first prefix while the box is still empty and the
                            ' other prefix for later entries. For example, rows R1, R2 (empty
                            ' value) and R3 give R1 with the first prefix and R3 with the second.
                            ' IIf evaluates both branches, but each is only string building.
                            Me.txtInforme.Text = txtInforme.Text & IIf(txtInforme.Text = String.Empty, _
                                   y.a(183084556) & arrowrs(y.a(182993680)).ToString.Trim & y.a(183251634) & _
                                   arrowrs(y.a(183084571)).ToString.Trim & y.a(183251634) & Format(CDate(arrowrs(y.a(183047117)).ToString.Trim), y.a(183425040)), _
                                   y.a(183360368) & arrowrs(y.a(182993680)).ToString.Trim & y.a(183251634) & _
                                   arrowrs(y.a(183084571)).ToString.Trim & y.a(183251634) & Format(CDate(arrowrs(y.a(183047117)).ToString.Trim), y.a(183425040)))

                        Else
                            Me.txtInforme.Text = txtInforme.Text & IIf(txtInforme.Text = String.Empty, _
                                    y.a(183084556) & arrowrs(y.a(182993680)).ToString.Trim & y.a(183251634) & _
                                    arrowrs(y.a(183084571)).ToString.Trim & y.a(183251634) & arrowrs(y.a(183047117)).ToString.Trim, _
                                    y.a(183360368) & arrowrs(y.a(182993680)).ToString.Trim & y.a(183251634) & _
                                    arrowrs(y.a(183084571)).ToString.Trim & y.a(183251634) & arrowrs(y.a(183047117)).ToString.Trim)
                        End If
                    End If
                Next

            End If

        Catch ex As Exception

            System.Windows.Forms.MessageBox.Show(y.a(183084649) + ex.TargetSite.Name.Trim + y.a(183282541) + ex.Message, y.a(183282555), MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            _Loading = False

        Finally
            Cursor = Cursors.Default
            If SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.CloseWaitForm()
            Application.DoEvents()
        End Try

    End Sub

    ''' <summary>
    ''' Returns a copy of dtTablero with its rows reordered by the work areas that match the filter.
    ''' It returns Nothing when dtTablero is Nothing or on error.
    ''' </summary>
    Private Function FrmFilter(dtTablero As DataTable) As DataTable

        Dim Active() As DataRow
        Dim sOrderBy As String = String.Empty

        Try

            If dtTablero IsNot Nothing Then

                Cursor = Cursors.WaitCursor
                If Not SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.ShowWaitForm()
                SplashScreenManager1.SetWaitFormCaption(y.a(183084631))
                SplashScreenManager1.SetWaitFormDescription(y.a(183316148))
                Application.DoEvents()

                ' Reads the matching work-area rows in the given order. Each area value becomes a
                ' sort key.
                Active = _AreasTrabajo.Select(y.a(183084723), y.a(182993424))
                ' If no area matches, control reaches End Function without a Return, so the
                ' function returns Nothing.
                If Active.Length > 0 Then
                    Dim ids As Integer = 0
                    For ids = 0 To Active.Length - 1
                        sOrderBy &= Trim(Active(ids)(y.a(183450755))) & y.a(183290606)
                    Next
                    ' Drops the last two characters, removing the separator appended after the
                    ' final key.
                    sOrderBy = Mid(sOrderBy, 1, sOrderBy.Length - 2)

                    Dim dtNew As New DataTable(y.a(183084676))
                    ' Clone copies only the schema, so the loop below adds the rows in sorted
                    ' order.
                    dtNew = dtTablero.Clone

                    ' An empty filter selects every row, so only the order changes.
                    Dim rows() As DataRow = dtTablero.Select(String.Empty, sOrderBy)
                    If rows.Length > 0 Then
                        For i As Integer = 0 To rows.Length - 1
                            dtNew.ImportRow(rows(i))
                        Next
                    End If

                    Return dtNew
                End If

            Else
                Return Nothing
            End If

        Catch ex As Exception

            System.Windows.Forms.MessageBox.Show(y.a(183084695) + ex.TargetSite.Name.Trim + y.a(183282541) + ex.Message, y.a(183282555), MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            Return Nothing

        Finally
            ' Finally runs after each Return above, so the cursor and wait form are reset on every
            ' path.
            Cursor = Cursors.Default
            If SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.CloseWaitForm()
            Application.DoEvents()
        End Try

    End Function

#End Region

#Region "EVENTOS"

    Private Sub gvRedesInformativo_KeyDown(sender As Object, e As KeyEventArgs)
        Try
            ' F4 forwards to cmdAbrirFormatoInformativo_Click with the grid view as the only
            ' argument.
            If e.KeyCode = Keys.F4 Then Call cmdAbrirFormatoInformativo_Click(sender)
        Catch ex As Exception
            MessageBox.Show(y.a(183084736) + ex.TargetSite.Name.Trim + y.a(183282541) + ex.Message, y.a(183282555), MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The program message is set while the form has focus and cleared when focus is lost.
    ''' </summary>
    Private Sub xEBC340010_FormGotFocus(sender As Object, e As EventArgs)
        Try
            Me.SetProgramMessage(y.a(183084848))
        Catch ex As Exception
            MessageBox.Show(y.a(183084828) + ex.TargetSite.Name.Trim + y.a(183282541) + ex.Message, y.a(183282555), MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub xEBC340010_FormLostFocus(sender As Object, e As EventArgs)
        Try
            Me.SetProgramMessage(String.Empty)
        Catch ex As Exception
            MessageBox.Show(y.a(183084881) + ex.TargetSite.Name.Trim + y.a(183282541) + ex.Message, y.a(183282555), MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Reads a property of a property on the sender by late binding. When that value is not empty
    ''' and _KeysPadre is set, it checks whether any _TablaFormatos row matches.
    ''' </summary>
    Private Sub TreeList_GetStateImage(sender As Object, e As EventArgs)
        Dim Rows() As DataRow
        Try
            Me.SetProgramMessage(String.Empty)
            If CallByName(CallByName(sender, y.a(183248302), CallType.Get), y.a(183241203), CallType.Get) <> String.Empty Then
                If Not String.IsNullOrEmpty(_KeysPadre) Then
                    ' For either MarcoValor value, the filter uses a different operator and a
                    ' closing suffix around the sender value; otherwise a plain comparison is
                    ' built.
                    If MarcoValor = y.a(183286743) Or MarcoValor = y.a(183458700) Then
                        Rows = _TablaFormatos.Select(_KeysPadre & y.a(183054527) & CallByName(CallByName(sender, y.a(183248302), CallType.Get), y.a(182991578), CallType.Get) & y.a(183263557))
                    Else
                        Rows = _TablaFormatos.Select(_KeysPadre & y.a(183084985) & CallByName(CallByName(sender, y.a(183248302), CallType.Get), y.a(182991578), CallType.Get))
                    End If
                    ' An empty match only shows an information message. Nothing else changes.
                    If Rows.Length = 0 Then MessageBox.Show(y.a(183084935), y.a(183314614), MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(y.a(183085044) + ex.TargetSite.Name.Trim + y.a(183282541) + ex.Message, y.a(183282555), MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub gvRedesTablero_KeyDown(sender As Object, e As KeyEventArgs)
        Try
            ' F4 forwards to cmdBorrarRedTablero_Click, passing only the sender.
            If e.KeyCode = Keys.F4 Then Call cmdBorrarRedTablero_Click(sender)
        Catch ex As Exception
            MessageBox.Show(y.a(183084038) + ex.TargetSite.Name.Trim + y.a(183282541) + ex.Message, y.a(183282555), MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub gvPender_KeyDown(sender As Object, e As KeyEventArgs)
        Try
            ' F4 forwards to cmdBorrarPender_Click, passing only the sender.
            If e.KeyCode = Keys.F4 Then Call cmdBorrarPender_Click(sender)
        Catch ex As Exception
            MessageBox.Show(y.a(183084065) + ex.TargetSite.Name.Trim + y.a(183282541) + ex.Message, y.a(183282555), MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub gvMecanismosTablero_KeyDown(sender As Object, e As KeyEventArgs)
        Try
            ' F4 forwards to cmdBorrarGama_Click, passing only the sender.
            If e.KeyCode = Keys.F4 Then Call cmdBorrarGama_Click(sender)
        Catch ex As Exception
            MessageBox.Show(y.a(183084048) + ex.TargetSite.Name.Trim + y.a(183282541) + ex.Message, y.a(183282555), MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

End Class
End Namespace
