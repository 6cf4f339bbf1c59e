' Shows an editable grid that relates level-8 accounts in the accounting system's accounts catalog
' to level-8 accounts in its departments catalog, with one checkbox column per department account.
' On load, Inicializar builds the row and column layout in a private DataTable, and CargarValores
' then ticks the pairs already stored in the relation book. CargarValores calls AcceptChanges, so
' the save button sends only the rows the user changed afterwards to SaveRelacionCuentaDepto.
' Inicializar must run before CargarValores, because the stored relations are written into columns
' it creates.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.Forms
    Public Class xEBD240010
        ''' <summary>
        ''' Holds the grid's data: one row per account, a hidden IDCUENTA key, a display name and
        ''' one Boolean "R"+code column per department account.
        ''' </summary>
        Private cieEntitySource As DataTable
        ''' <summary>
        ''' Must be set before the form loads; when it is Nothing the grid stays empty and saving
        ''' fails on it.
        ''' </summary>
        Public Property AccountingSystemInfo As CLS_AccountingSystemInfo

        Private Sub xEBD240010_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
            ' The two flags guard against re-entry while loading; both are restored in Finally
            ' even if loading fails.
            If bStart Then
                bStart = False
                If bEnableEvents Then
                    bEnableEvents = False
                    FormNameBarStaticItem.Caption = MyBase.Name
                    Me.Cursor = Cursors.WaitCursor
                    Try
                        Me.SetProgramMessage("Iniciando: xEBD240010")
                        Me.Inicializar()
                        Me.CargarValores()
                        ' A failure during setup shows the message and still leaves the form open.
                        Me.WindowState = FormWindowState.Maximized
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Finally
                        bStart = True
                        bEnableEvents = True
                        Me.SetProgramMessage(String.Empty)
                        Me.Cursor = Cursors.Default
                    End Try
                End If
            End If
        End Sub

        Private Sub bbiSave_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSave.ItemClick
            Dim pdrSource As DataRow()
            If bEnableEvents Then
                bEnableEvents = False
                FormNameBarStaticItem.Caption = MyBase.Name
                Me.Cursor = Cursors.WaitCursor
                Try
                    ' Moving focus to the ribbon takes it off the grid, so a cell still being
                    ' edited is posted to the table before the modified rows are selected.
                    RibbonControl.Focus()
                    Me.SetProgramMessage("Guardando Información.")
                    Me.SplashScreenManager.ShowWaitForm()
                    Me.SplashScreenManager.SetWaitFormCaption("Aplicando cambios")
                    Me.SplashScreenManager.SetWaitFormDescription("Procesando Áreas de Trabajo")
                    ' Only rows changed since CargarValores' AcceptChanges come back; an untouched
                    ' grid sends an empty array.
                    pdrSource = cieEntitySource.Select(String.Empty, String.Empty, DataViewRowState.ModifiedCurrent)

                    Call New CLS_CuentaContableBAL().SaveRelacionCuentaDepto(pdrSource, Me.AccountingSystemInfo.BookRelacionCuentaDepto)
                    MessageBox.Show("Áreas de Trabajo procesadas.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' The form closes only after the save returns without an exception.
                    Me.Close()
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    If Me.SplashScreenManager.IsSplashFormVisible Then Me.SplashScreenManager.CloseWaitForm()
                    bStart = True
                    bEnableEvents = True
                    Me.SetProgramMessage(String.Empty)
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End Sub

        ''' <summary>
        ''' Rebuilds the table from scratch and always returns False.
        ''' </summary>
        Private Function Inicializar() As Boolean
            Dim pdrSource As DataRow()
            cieEntitySource = New DataTable("XEBD240010")
            If Me.AccountingSystemInfo IsNot Nothing Then
                Dim cataContaCuents As CLS_CatalogoConfigInfo
                Dim ccData As CLS_CatalogoConfigInfo
                ' The same catalog service fetches both catalogs: accounts for the rows and
                ' departments for the columns.
                With New CLS_CatalogoConfigBAL
                    cataContaCuents = .GetEntityObject(Me.AccountingSystemInfo.IdCatalogoCuentas)
                    ccData = .GetEntityObject(Me.AccountingSystemInfo.IdCatalogoDeptos)
                End With
                With New CLS_CuentaContableBAL
                    Dim dtCat1 As DataTable = .GetCuentasNivel8(cataContaCuents.IdCatalog)
                    Dim iPos As Integer
                    Dim drRow As DataRow
                    Dim drRowCol As DataRow
                    Dim dtCat2 As DataTable
                    ' With no level-8 accounts, no columns are added and the grid is bound to a
                    ' table without columns.
                    If dtCat1 IsNot Nothing AndAlso dtCat1.Rows.Count > 0 Then
                        Me.cieEntitySource.Columns.Add("IDCUENTA", GetType(String))
                        Me.cieEntitySource.Columns.Add("NOMBRECUENTA", GetType(String))

                        ' Turning this off keeps the grid from generating columns of its own, so
                        ' only the columns added below appear, in the order set by iPos.
                        Me.GridView1.OptionsBehavior.AutoPopulateColumns = False
                        iPos = 0
                        ' The hidden IDCUENTA key is added first and so becomes grid column 0,
                        ' which is made read-only again below.
                        With Me.GridView1.Columns.Add
                            .Caption = "Cuenta"
                            .FieldName = "IDCUENTA"
                            .OptionsColumn.AllowEdit = False
                            .OptionsColumn.ReadOnly = True
                            .Visible = False
                        End With
                        With Me.GridView1.Columns.Add
                            .Caption = "Cuenta"
                            .FieldName = "NOMBRECUENTA"
                            .OptionsColumn.AllowEdit = False
                            .OptionsColumn.ReadOnly = True
                            .VisibleIndex = iPos
                        End With
                        iPos += 1
                        dtCat2 = .GetCuentasNivel8(ccData.IdCatalog)
                        If dtCat2 IsNot Nothing AndAlso dtCat2.Rows.Count > 0 Then
                            For Each drRowCol In dtCat2.Rows
                                ' Each department code becomes a column named "R" plus the code;
                                ' duplicate codes would collide here because column names must be
                                ' unique.
                                Me.cieEntitySource.Columns.Add(String.Format("R{0}", drRowCol("CODCUENTACONTABLE").ToString().Trim()), GetType(Boolean))
                                ' A default of False makes new rows start with every department
                                ' unchecked instead of DBNull.
                                Me.cieEntitySource.Columns(String.Format("R{0}", drRowCol("CODCUENTACONTABLE").ToString().Trim())).DefaultValue = False
                                With Me.GridView1.Columns.Add
                                    .Caption = drRowCol("CODCUENTACONTABLE").ToString().Trim()
                                    .FieldName = String.Format("R{0}", drRowCol("CODCUENTACONTABLE").ToString().Trim())
                                    .VisibleIndex = iPos
                                End With
                                iPos += 1
                            Next drRowCol
                        End If
                        ' Accounts with a null code are skipped and get no row.
                        pdrSource = dtCat1.Select("CODCUENTACONTABLE IS NOT NULL")
                        For Each drRow In pdrSource
                            drRowCol = Me.cieEntitySource.NewRow()
                            ' The key uses the same "R" prefix as the column names. For example,
                            ' code "1101" becomes IDCUENTA "R1101", which CargarValores searches
                            ' for.
                            drRowCol("IDCUENTA") = String.Format("R{0}", drRow("CODCUENTACONTABLE").ToString().Trim())
                            ' The display text joins the code and the name, such as "1101" and
                            ' "Caja" giving "1101 Caja".
                            drRowCol("NOMBRECUENTA") = String.Format("{0} {1}", drRow("CODCUENTACONTABLE").ToString().Trim(), drRow("NOMBRECUENTA").ToString().Trim())
                            Me.cieEntitySource.Rows.Add(drRowCol)
                        Next drRow
                    End If
                End With
                Me.GridControl1.DataSource = Me.cieEntitySource
                Me.GridControl1.RefreshDataSource()
                Me.GridView1.BestFitColumns()
                Me.GridView1.Columns(0).OptionsColumn.ReadOnly = True
                Me.GridView1.Columns(0).OptionsColumn.AllowEdit = False
            End If
            Return False
        End Function

        Private Function CargarValores() As Boolean
            If Me.AccountingSystemInfo IsNot Nothing Then
                Dim pdtRelation As DataTable
                pdtRelation = New CLS_CuentaContableBAL().GetRelacionCuentaDepto(Me.AccountingSystemInfo.BookRelacionCuentaDepto)
                If pdtRelation IsNot Nothing Then
                    If pdtRelation.Rows.Count > 0 Then
                        For Each drRow As DataRow In pdtRelation.Rows
                            ' Finds the grid row for the related account by its "R"-prefixed key;
                            ' an account with no row yields an empty array and is skipped.
                            Dim pdrSource As DataRow() = Me.cieEntitySource.Select(String.Format("IDCUENTA='R{0}'", drRow("CODCUENTACONTABLE").ToString().Trim()), String.Empty, DataViewRowState.CurrentRows)
                            If pdrSource IsNot Nothing AndAlso pdrSource.Length > 0 Then
                                For i As Integer = 0 To pdrSource.Length - 1
                                    ' The stored IDCUENTADEPTO value is used unchanged as the
                                    ' column name, so it must equal one of the "R"+code column
                                    ' names created in Inicializar.
                                    pdrSource(i)(drRow("IDCUENTADEPTO").ToString().Trim()) = True
                                Next i
                            End If
                        Next drRow
                    End If
                End If
                Me.GridControl1.RefreshDataSource()
            End If
            ' Marks the loaded ticks as original values, so only the user's later edits appear as
            ' ModifiedCurrent when saving.
            Me.cieEntitySource.AcceptChanges()
            Return False
        End Function
    End Class
End Namespace
