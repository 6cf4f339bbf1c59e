' Holds the event logic of a DevExpress configuration form that edits the AdditionalConfigBook
' record. LoadAdditionalConfig binds eighteen editors to its ConfigMember01 to ConfigMember18
' properties and fills the book and schedule lists. getAndSaveAdditionalData pushes the editor
' values back into the record, and ValidateConfig checks the required fields. Choosing a book
' refills the view list, and choosing a system in any of the five system lists refills its paired
' permission list. Each of the five permission checkboxes enables or disables its
' system/permission pair, and UpdateControls replays those handlers after loading.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout

Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.EVRERA.Classes

Namespace eBook.Forms
Partial Public Class xEBC870011
  Inherits eBookGeneralRibbonForm

  Private y As LayoutControlItem

  ''' <summary>
  ''' Refills ViewLookUpEdit with the views of the chosen book. A value that is Nothing, non-numeric
  ''' or not positive, such as 0, leaves the view list as it was. Any failure is shown as a message,
  ''' and the Finally block clears the status text on both paths.
  ''' </summary>
  Private Sub BookLookUpEdit_EditValueChanged(sender As Object, e As EventArgs) Handles BookLookUpEdit.EditValueChanged

    Try
      SetProgramMessage(Mensajes.Message_GettingData)

      If BookLookUpEdit.EditValue IsNot Nothing Then
        If IsNumeric(BookLookUpEdit.EditValue) AndAlso CInt(BookLookUpEdit.EditValue) > 0 Then

          Dim _bal As New CLS_Book
          ' The book record is read first because CheckAndGetExternalBookData needs it, together
          ' with the system connection string, to decide which of the two view tables applies.
          Dim _bookInfo As CoreFoundation.eBook.EntityObjects.CLS_BookInfo = _bal.GetBook(BookLookUpEdit.EditValue)

          Dim _cx As String = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString

          ' IIf is an ordinary function, so both GetSimpleHelpTableExternalBook and
          ' GetSimpleHelpTable are evaluated and the boolean only picks which table is used.
          ' Column 0 of that table becomes the stored value and column 1 the displayed text.
          Dim _tbl As DataTable = IIf(_bal.CheckAndGetExternalBookData(_bookInfo, _cx), CLS_View.GetSimpleHelpTableExternalBook(CInt(BookLookUpEdit.EditValue)), CLS_View.GetSimpleHelpTable(BookLookUpEdit.EditValue))
          With ViewLookUpEdit.Properties
            .DataSource = _tbl
            .DisplayMember = _tbl.Columns(1).ColumnName
            .ValueMember = _tbl.Columns(0).ColumnName
          End With
        End If
      End If

    Catch ex As Exception
      MessageBox.Show(String.Format(Mensajes.ErrorConfigSheet, ex.Message))
    Finally
      SetProgramMessage(String.Empty)
    End Try

  End Sub

  ''' <summary>
  ''' Filters typing in CodeEdit. Control keys such as Backspace pass, as do letters and digits. Any
  ''' other character is swallowed by setting Handled.
  ''' </summary>
  Private Sub AlphanumericOnly_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CodeEdit.KeyPress

    If Char.IsControl(e.KeyChar) = False Then
      If Not Char.IsLetterOrDigit(e.KeyChar) Then
        e.Handled = True
      End If
    End If

  End Sub

  Private Sub System1LookUpEdit_EditValueChanged(sender As Object, e As EventArgs) Handles System1LookUpEdit.EditValueChanged

    Dim _tb As DataTable
    Try
      ' With no selected row, GetSelectedDataRow yields Nothing and indexing it throws. The
      ' exception is caught and, with no selected row, the permission list keeps its previous
      ' data source. Column 0 of the system row is passed as the system key.
      _tb = CLS_PERMISOS.GetAllPermisosBySystem_(System1LookUpEdit.GetSelectedDataRow()(0))
      ' In the permission table, column 2 is the shown text and column 1 the stored value.
      With Permission1LookUpEdit.Properties
        .DataSource = _tb
        .DisplayMember = _tb.Columns(2).ColumnName
        .ValueMember = _tb.Columns(1).ColumnName
      End With
    Catch ex As Exception
      ' The message appears only when a system row is selected. An empty selection therefore fails
      ' silently, while a real load error clears the permission list.
      If System1LookUpEdit.GetSelectedDataRow() IsNot Nothing Then
        Permission1LookUpEdit.Properties.DataSource = Nothing
        MessageBox.Show(String.Format(My.Resources.ErrorShowDbProperties, ex.Message))
      End If
    End Try
  End Sub

  Private Sub System2LookUpEdit_EditValueChanged(sender As Object, e As EventArgs) Handles System2LookUpEdit.EditValueChanged

    Dim _tb As DataTable
    Try
      ' Same flow as the System1 handler, for the second system/permission pair.
      _tb = CLS_PERMISOS.GetAllPermisosBySystem_(System2LookUpEdit.GetSelectedDataRow()(0))
      With Permission2LookUpEdit.Properties
        .DataSource = _tb
        .DisplayMember = _tb.Columns(2).ColumnName
        .ValueMember = _tb.Columns(1).ColumnName
      End With
    Catch ex As Exception
      If System2LookUpEdit.GetSelectedDataRow() IsNot Nothing Then
        Permission2LookUpEdit.Properties.DataSource = Nothing
        MessageBox.Show(String.Format(My.Resources.ErrorShowDbProperties, ex.Message))
      End If
    End Try

  End Sub

  Private Sub System3LookUpEdit_EditValueChanged(sender As Object, e As EventArgs) Handles System3LookUpEdit.EditValueChanged

    Dim _tb As DataTable
    Try
      ' Same flow as the System1 handler, for the third pair.
      _tb = CLS_PERMISOS.GetAllPermisosBySystem_(System3LookUpEdit.GetSelectedDataRow()(0))
      With Permission3LookUpEdit.Properties
        .DataSource = _tb
        .DisplayMember = _tb.Columns(2).ColumnName
        .ValueMember = _tb.Columns(1).ColumnName
      End With
    Catch ex As Exception
      If System3LookUpEdit.GetSelectedDataRow() IsNot Nothing Then
        Permission3LookUpEdit.Properties.DataSource = Nothing
        MessageBox.Show(String.Format(My.Resources.ErrorShowDbProperties, ex.Message))
      End If
    End Try

  End Sub

  Private Sub System4LookUpEdit_EditValueChanged(sender As Object, e As EventArgs) Handles System4LookUpEdit.EditValueChanged

    Dim _tb As DataTable
    Try
      ' Same flow as the System1 handler, for the fourth pair.
      _tb = CLS_PERMISOS.GetAllPermisosBySystem_(System4LookUpEdit.GetSelectedDataRow()(0))
      With Permission4LookUpEdit.Properties
        .DataSource = _tb
        .DisplayMember = _tb.Columns(2).ColumnName
        .ValueMember = _tb.Columns(1).ColumnName
      End With
    Catch ex As Exception
      If System4LookUpEdit.GetSelectedDataRow() IsNot Nothing Then
        Permission4LookUpEdit.Properties.DataSource = Nothing
        MessageBox.Show(String.Format(My.Resources.ErrorShowDbProperties, ex.Message))
      End If
    End Try

  End Sub

  Private Sub System5LookUpEdit_EditValueChanged(sender As Object, e As EventArgs) Handles System5LookUpEdit.EditValueChanged

    Dim _tb As DataTable
    Try
      ' Same flow as the System1 handler, for the fifth pair.
      _tb = CLS_PERMISOS.GetAllPermisosBySystem_(System5LookUpEdit.GetSelectedDataRow()(0))
      With Permission5LookUpEdit.Properties
        .DataSource = _tb
        .DisplayMember = _tb.Columns(2).ColumnName
        .ValueMember = _tb.Columns(1).ColumnName
      End With
    Catch ex As Exception
      If System5LookUpEdit.GetSelectedDataRow() IsNot Nothing Then
        Permission5LookUpEdit.Properties.DataSource = Nothing
        MessageBox.Show(String.Format(My.Resources.ErrorShowDbProperties, ex.Message))
      End If
    End Try

  End Sub

  ''' <summary>
  ''' Enables the first system and permission lists only while their checkbox is ticked. sender and
  ''' e are not read, which lets UpdateControls call it with Nothing; the other four handlers follow
  ''' the same rule.
  ''' </summary>
  Private Sub Permission1CheckEdit_CheckedChanged(sender As Object, e As EventArgs) Handles Permission1CheckEdit.CheckedChanged

    System1LookUpEdit.Enabled = Permission1CheckEdit.Checked
    Permission1LookUpEdit.Enabled = Permission1CheckEdit.Checked

  End Sub

  Private Sub Permission2CheckEdit_CheckedChanged(sender As Object, e As EventArgs) Handles Permission2CheckEdit.CheckedChanged

    System2LookUpEdit.Enabled = Permission2CheckEdit.Checked
    Permission2LookUpEdit.Enabled = Permission2CheckEdit.Checked

  End Sub

  Private Sub Permission3CheckEdit_CheckedChanged(sender As Object, e As EventArgs) Handles Permission3CheckEdit.CheckedChanged

    System3LookUpEdit.Enabled = Permission3CheckEdit.Checked
    Permission3LookUpEdit.Enabled = Permission3CheckEdit.Checked

  End Sub

  Private Sub Permission4CheckEdit_CheckedChanged(sender As Object, e As EventArgs) Handles Permission4CheckEdit.CheckedChanged

    System4LookUpEdit.Enabled = Permission4CheckEdit.Checked
    Permission4LookUpEdit.Enabled = Permission4CheckEdit.Checked

  End Sub

  Private Sub Permission5CheckEdit_CheckedChanged(sender As Object, e As EventArgs) Handles Permission5CheckEdit.CheckedChanged

    System5LookUpEdit.Enabled = Permission5CheckEdit.Checked
    Permission5LookUpEdit.Enabled = Permission5CheckEdit.Checked

  End Sub

  ''' <summary>
  ''' Does nothing when AdditionalConfigBook is Nothing. Otherwise it binds each editor to the same
  ''' property name, paired in order with ConfigMember01 through ConfigMember18. It then fills the
  ''' book and schedule lists and sets the auto-summary checkbox. Bindings are added without
  ''' removing earlier ones, so the method is meant to run once per form.
  ''' </summary>
  Private Sub LoadAdditionalConfig()

    Dim _tDSE0 As DataTable
    Dim _tDSvc0 As DataTable

    Try

      If AdditionalConfigBook IsNot Nothing Then

        CodeEdit.DataBindings.Add("RkeNWElNQUxBX0NMQVZF_NzBDODcwMDExNA", AdditionalConfigBook, "ConfigMember01")
        NameEdit.DataBindings.Add("RkeNWElNQUxBX0NMQVZF_NzBDODcwMDExNA", AdditionalConfigBook, "ConfigMember02")
        DescriptionEdit.DataBindings.Add("RkeNWElNQUxBX0NMQVZF_NzBDODcwMDExNA", AdditionalConfigBook, "ConfigMember03")
        ViewLookUpEdit.DataBindings.Add("RkeNWElNQUxBX0NMQVZF_NzBDODcwMDExNA", AdditionalConfigBook, "ConfigMember04")
        BookLookUpEdit.DataBindings.Add("RkeNWElNQUxBX0NMQVZF_NzBDODcwMDExNA", AdditionalConfigBook, "ConfigMember05")
        ConfigValueEdit1.DataBindings.Add("RkeNWElNQUxBX0NMQVZF_NzBDODcwMDExNA", AdditionalConfigBook, "ConfigMember06")
        ScheduleLookUpEdit.DataBindings.Add("RkeNWElNQUxBX0NMQVZF_NzBDODcwMDExNA", AdditionalConfigBook, "ConfigMember07")
        ConfigValueEdit2.DataBindings.Add("RkeNWElNQUxBX0NMQVZF_NzBDODcwMDExNA", AdditionalConfigBook, "ConfigMember08")
        System1LookUpEdit.DataBindings.Add("RkeNWElNQUxBX0NMQVZF_NzBDODcwMDExNA", AdditionalConfigBook, "ConfigMember09")
        Permission1LookUpEdit.DataBindings.Add("RkeNWElNQUxBX0NMQVZF_NzBDODcwMDExNA", AdditionalConfigBook, "ConfigMember10")
        System2LookUpEdit.DataBindings.Add("RkeNWElNQUxBX0NMQVZF_NzBDODcwMDExNA", AdditionalConfigBook, "ConfigMember11")
        Permission2LookUpEdit.DataBindings.Add("RkeNWElNQUxBX0NMQVZF_NzBDODcwMDExNA", AdditionalConfigBook, "ConfigMember12")
        System3LookUpEdit.DataBindings.Add("RkeNWElNQUxBX0NMQVZF_NzBDODcwMDExNA", AdditionalConfigBook, "ConfigMember13")
        Permission3LookUpEdit.DataBindings.Add("RkeNWElNQUxBX0NMQVZF_NzBDODcwMDExNA", AdditionalConfigBook, "ConfigMember14")
        System4LookUpEdit.DataBindings.Add("RkeNWElNQUxBX0NMQVZF_NzBDODcwMDExNA", AdditionalConfigBook, "ConfigMember15")
        Permission4LookUpEdit.DataBindings.Add("RkeNWElNQUxBX0NMQVZF_NzBDODcwMDExNA", AdditionalConfigBook, "ConfigMember16")
        System5LookUpEdit.DataBindings.Add("RkeNWElNQUxBX0NMQVZF_NzBDODcwMDExNA", AdditionalConfigBook, "ConfigMember17")
        Permission5LookUpEdit.DataBindings.Add("RkeNWElNQUxBX0NMQVZF_NzBDODcwMDExNA", AdditionalConfigBook, "ConfigMember18")

        ' In the book list, column 0 is the stored key and column 1 the shown name.
        ' BookLookUpEdit_EditValueChanged relies on this layout when it reads the value as a
        ' number.
        _tDSE0 = New CLS_Book().GetSimpleHelpTable

        With BookLookUpEdit.Properties
          .DataSource = _tDSE0
          .DisplayMember = _tDSE0.Columns(1).ColumnName
          .ValueMember = _tDSE0.Columns(0).ColumnName
        End With

        ' The schedule list uses the same layout: column 0 is the value and column 1 the text.
        _tDSvc0 = New CLS_ScheduleConfigBAL().GetSimpleHelpTable

        With ScheduleLookUpEdit.Properties
          .DataSource = _tDSvc0
          .DisplayMember = _tDSvc0.Columns(1).ColumnName
          .ValueMember = _tDSvc0.Columns(0).ColumnName
        End With

        ' A new record, with an Id of 0 or less, starts with the box checked. For an existing
        ' record the box is the inverse of AutoSummaryTypeNum: a true value leaves it unchecked
        ' and a false one checks it, matching the Not in getAndSaveAdditionalData.
        AutoSummaryCheckEdit.Checked = If(AdditionalConfigBook.Id > 0, If(AdditionalConfigBook.AutoSummaryTypeNum, False, True), True)
        ' Runs last, so each pair's enabled state matches its permission checkbox as it stands
        ' after loading.
        UpdateControls()
      End If

    Catch ex As Exception
      ' Any failure is reported here, for example a help table lacking column 1. Bindings added
      ' before the failure stay in place.
      MessageBox.Show(String.Format(My.Resources.ErrorShowDbProperties, ex.Message))
    End Try

  End Sub

  ''' <summary>
  ''' Sets each system/permission pair as its checkbox stands. Called by LoadAdditionalConfig, after the
  ''' checkboxes are set.
  ''' </summary>
  Private Sub UpdateControls()
    Permission1CheckEdit_CheckedChanged(Nothing, Nothing)
    Permission2CheckEdit_CheckedChanged(Nothing, Nothing)
    Permission3CheckEdit_CheckedChanged(Nothing, Nothing)
    Permission4CheckEdit_CheckedChanged(Nothing, Nothing)
    Permission5CheckEdit_CheckedChanged(Nothing, Nothing)
  End Sub

  ''' <summary>
  ''' Writes the editors' values into AdditionalConfigBook before the save stores it. Called by the
  ''' save; the automatic summary is kept as LoadAdditionalConfig reads it (checked is False).
  ''' </summary>
  Private Sub getAndSaveAdditionalData()
    For Each Editor As Control In New Control() {CodeEdit, NameEdit, DescriptionEdit, ViewLookUpEdit, BookLookUpEdit, ConfigValueEdit1, ScheduleLookUpEdit, ConfigValueEdit2, System1LookUpEdit, Permission1LookUpEdit, System2LookUpEdit, Permission2LookUpEdit, System3LookUpEdit, Permission3LookUpEdit, System4LookUpEdit, Permission4LookUpEdit, System5LookUpEdit, Permission5LookUpEdit}
      ' WriteValue pushes the control's current value into the bound ConfigMember property
      ' immediately, instead of waiting for the binding's own update timing.
      For Each EditorBinding As Binding In Editor.DataBindings
        EditorBinding.WriteValue()
      Next
    Next
    AdditionalConfigBook.AutoSummaryTypeNum = Not AutoSummaryCheckEdit.Checked
  End Sub

  ''' <summary>
  ''' Checks the required fields in the order code, name, book, stopping at the first one that is
  ''' Nothing and focusing it. Only Nothing is rejected here. If an exception is caught, the message
  ''' is shown and the function ends without a Return, so it yields False, the Boolean default.
  ''' </summary>
  Private Function ValidateConfig() As Boolean

    Try

      If CodeEdit.EditValue Is Nothing Then
        MessageBox.Show(Mensajes.MSG000610230_01_, Mensajes.Alert, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        CodeEdit.Focus()
        Return False
      End If

      If NameEdit.EditValue Is Nothing Then
        MessageBox.Show(Mensajes.MSG000610230_02_, Mensajes.Alert, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        NameEdit.Focus()
        Return False
      End If

      If BookLookUpEdit.EditValue Is Nothing Then
        MessageBox.Show(Mensajes.SelectBookName, String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
        BookLookUpEdit.Focus()
        Return False
      End If

      Return True

    Catch ex As Exception
      MessageBox.Show(String.Format(My.Resources.ConfigureControls, ex.Message))
    End Try

  End Function


End Class
End Namespace
