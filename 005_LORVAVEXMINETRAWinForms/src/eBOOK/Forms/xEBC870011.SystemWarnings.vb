' Moves warning settings between this ribbon form's editors and an AdditionalConfigBook object.
' InitializeDropDownSistemas fills five lookup editors from one table of systems. It then sets the
' warning check boxes from the stored numeric fields and calls their CheckedChanged handlers
' directly so the dependent controls match. UpdateAdditionalConfig goes the other way: it commits
' each editor's pending binding edit, then overrides stored values from the check boxes. A field
' above zero loads as checked and an unchecked box saves as zero, so the two methods keep the same
' rule across a save and reload.
Imports LORVAVEX.MINETRA.WinForms.eBook.UserControls
Imports LORVAVEX.EVRERA.Forms
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.UserInterface

Namespace eBook.Forms

    Partial Public Class xEBC870011
        Inherits eBookGeneralRibbonForm

#Region "Propiedades"



#End Region

#Region "Funcionalidad del Libro"

        ''' <summary>
        ''' Any error is shown in a message box and the method returns normally, so callers do not
        ''' receive the exception.
        ''' </summary>
        Private Sub UpdateAdditionalConfig()
            Try
                ' Each EndCurrentEdit pushes the editor's pending value into its bound source.
                ' These commits run before the check-box overrides below, so the overrides act on
                ' the committed values.
                Me.EH42ds_SysEntryEdit.DataBindings("").BindingManagerBase.EndCurrentEdit()
                Me.EH42ds_SysEditEdit.DataBindings("").BindingManagerBase.EndCurrentEdit()
                Me.EH42ds_SysDeleteEdit.DataBindings("").BindingManagerBase.EndCurrentEdit()
                Me.EH42ds_SysTracingEdit.DataBindings("").BindingManagerBase.EndCurrentEdit()
                Me.EH42ds_SysToolsEdit.DataBindings("").BindingManagerBase.EndCurrentEdit()
                Me.EH42ds_SysActionEdit.DataBindings("").BindingManagerBase.EndCurrentEdit()
                Me.EH42ds_SysSummaryEdit.DataBindings("").BindingManagerBase.EndCurrentEdit()
                Me.EH42ds_SysOptionsEdit.DataBindings("").BindingManagerBase.EndCurrentEdit()
                Me.EH42ds_grupoitemSistemaEdit.DataBindings("").BindingManagerBase.EndCurrentEdit()
                Me.EH42ds_itemSistemaEdit.DataBindings("").BindingManagerBase.EndCurrentEdit()
                Me.EH42ds_grupoitemSistemaWarningEdit.DataBindings("").BindingManagerBase.EndCurrentEdit()
                Me.EH42ds_itemSistemaWarningEdit.DataBindings("").BindingManagerBase.EndCurrentEdit()
                Me.EH42ds_grupoitemSysManagementEdit.DataBindings("").BindingManagerBase.EndCurrentEdit()
                Me.EH42ds_itemSysManagementEdit.DataBindings("").BindingManagerBase.EndCurrentEdit()
                Me.EH42ds_grupoitemSysProjectEdit.DataBindings("").BindingManagerBase.EndCurrentEdit()
                Me.EH42ds_itemSysProjectEdit.DataBindings("").BindingManagerBase.EndCurrentEdit()
                Me.EH42ds_grupoitemSysTracingEdit.DataBindings("").BindingManagerBase.EndCurrentEdit()
                Me.EH42ds_itemSysTracingEdit.DataBindings("").BindingManagerBase.EndCurrentEdit()
                ' An unchecked warning box forces its field to zero whatever the bound editor
                ' held, while a checked box keeps the bound value. For example, SysEdit of 3 with
                ' its box cleared is saved as 0, and on the next load InitializeDropDownSistemas
                ' leaves that box unchecked because 0 is not above zero.
                If Me.EH42ds_prilazaSysEntryWarningEdit.Checked = False Then Me.AdditionalConfigBook.SysAdd = 0
                If Me.EH42ds_prilazaSysEditWarningEdit.Checked = False Then Me.AdditionalConfigBook.SysEdit = 0
                If Me.EH42ds_prilazaSysDeleteWarningEdit.Checked = False Then Me.AdditionalConfigBook.SysDelete = 0
                If Me.EH42ds_prilazaSysTracingWarningEdit.Checked = False Then Me.AdditionalConfigBook.SysTracing = 0
                If Me.EH42ds_prilazaSysToolsWarningEdit.Checked = False Then Me.AdditionalConfigBook.SysTools = 0
                ' The mapping is inverted: the automatic summary box checked stores 0, and
                ' unchecked stores 1.
                Me.AdditionalConfigBook.AutoSummaryTypeNum = If(Me.EH42ds_prilazaAutomaticSummaryEdit.Checked = True, 0, 1)
            Catch ex As Exception
                MessageBox.Show(String.Format("Ha ocurrido un error al actualizar la información. {0}", ex.Message))
                Exit Sub
            End Try
        End Sub

        ''' <summary>
        ''' Reads AdditionalConfigBook's SysAdd, SysEdit, SysDelete, SysTracing and SysTools fields,
        ''' so these need to hold the stored values before this runs.
        ''' </summary>
        Private Sub InitializeDropDownSistemas()
            Try

                ' One DataTable is shared by all five editors. Column 0 supplies the stored value
                ' and column 2 the displayed text, so the table needs at least three columns.
                Dim dt As DataTable = CLS_SISTEMA.GetAllSistemas_

                With Me.EH42ds_grupoitemSistemaEdit.Properties
                    .DataSource = dt
                    .DisplayMember = dt.Columns(2).ColumnName
                    .ValueMember = dt.Columns(0).ColumnName
                End With

                With Me.EH42ds_grupoitemSistemaWarningEdit.Properties
                    .DataSource = dt
                    .DisplayMember = dt.Columns(2).ColumnName
                    .ValueMember = dt.Columns(0).ColumnName
                End With

                With Me.EH42ds_grupoitemSysManagementEdit.Properties
                    .DataSource = dt
                    .DisplayMember = dt.Columns(2).ColumnName
                    .ValueMember = dt.Columns(0).ColumnName
                End With

                With Me.EH42ds_grupoitemSysProjectEdit.Properties
                    .DataSource = dt
                    .DisplayMember = dt.Columns(2).ColumnName
                    .ValueMember = dt.Columns(0).ColumnName
                End With

                With Me.EH42ds_grupoitemSysTracingEdit.Properties
                    .DataSource = dt
                    .DisplayMember = dt.Columns(2).ColumnName
                    .ValueMember = dt.Columns(0).ColumnName
                End With

                ' Handlers are called with Nothing for sender and arguments, so they run here
                ' without a real event.
                If Me.AdditionalConfigBook.SysAdd > 0 Then
                    Me.EH42ds_prilazaSysEntryWarningEdit.Checked = True
                    EH42ds_prilazaSysEntryWarningEdit_CheckedChanged(Nothing, Nothing)
                End If
                ' This handler runs whether or not the stored field was above zero, so its
                ' controls are set up even when the warning stays off.
                EH42ds_prilazaSysEntryEdit_CheckedChanged(Nothing, Nothing)
                If Me.AdditionalConfigBook.SysEdit > 0 Then
                    Me.EH42ds_prilazaSysEditWarningEdit.Checked = True
                    EH42ds_prilazaSysEditWarningEdit_CheckedChanged(Nothing, Nothing)
                End If
                EH42ds_prilazaSysEditEdit_CheckedChanged(Nothing, Nothing)
                If Me.AdditionalConfigBook.SysDelete > 0 Then
                    Me.EH42ds_prilazaSysDeleteWarningEdit.Checked = True
                    EH42ds_prilazaSysDeleteWarningEdit_CheckedChanged(Nothing, Nothing)
                End If
                EH42ds_prilazaSysToolsEntryWarningEdit_CheckedChanged(Nothing, Nothing)
                ' For tracing and tools the handler is invoked before Checked is set, unlike the
                ' three groups above, so it runs while the box still shows its previous state.
                If Me.AdditionalConfigBook.SysTracing > 0 Then
                    EH42ds_prilazaSysTracingEntryWarningEdit_CheckedChanged(Nothing, Nothing)
                    Me.EH42ds_prilazaSysTracingWarningEdit.Checked = True
                End If
                EH42ds_prilazaSysTracingEdit_CheckedChanged(Nothing, Nothing)
                If Me.AdditionalConfigBook.SysTools > 0 Then
                    EH42ds_prilazaItemSysToolsEntryWarningEdit_CheckedChanged(Nothing, Nothing)
                    Me.EH42ds_prilazaSysToolsWarningEdit.Checked = True
                End If
                EH42ds_prilazaSysActionEntryEdit_CheckedChanged(Nothing, Nothing)

            Catch ex As Exception
                ' Failures are rethrown as a new Exception whose message carries the original
                ' text, leaving the caller to handle them.
                Throw New Exception(String.Format("Ha ocurrido un error al cargar los sistemas y grupos. {0}", ex.Message))
            End Try
        End Sub

#End Region

    End Class

End Namespace
