' Loads one record of a book-backed document into the header table Bc.dtEnc and binds it to the
' form's editors. BindControls sets column defaults, then loads the record for ClientId or appends
' a blank row, and binds the editors. It then fills every lookup editor's list from help tables or
' SQL queries, and builds the detail dataset Cc for the same ClientId. Bc, Cc and ClientId are
' shared with the rest of the class, and CreateHistory runs last, after both tables are ready. Any
' failure is caught and shown in a message box.
Partial Public Class xCRC150510
Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

#Region "Objetos Y Variables"

Friend WithEvents y As DevExpress.XtraEditors.TextEdit
#End Region


''' <summary>
''' Runs the whole load in a fixed order: header defaults, then the header row, then header
''' bindings, then the lookup lists, then the detail table and its bindings. The steps are not
''' repeated or undone, so calling it twice would add a second binding to the same control property.
''' </summary>
Public Sub BindControls()
    ' If any step fails, the steps after it are skipped. Bindings and data sources set before the
    ' failure stay in place.
    Try
        SetProgramMessage(Global.y.a(183275468))
        ' bk is also used at the end of the method to find the book behind the detail dataset.
        Dim bk As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book 'Instanciar Objeto Libro
        ' The book's id is resolved from a key and the full book is passed on, so Bc and its dtEnc
        ' table belong to that book.
        Bc = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Book_Document(bk.GetBook(bk.GetBookId(Global.y.a(182740171))))

        ' Defaults must be set before NewRow is called below, because DataTable.NewRow copies each
        ' column's DefaultValue into the new row. A blank record therefore starts with 0, True, 1
        ' and eight False flags instead of DBNull.
        Bc.dtEnc.Columns(Global.y.a(183274552)).DefaultValue = 0
        Bc.dtEnc.Columns(Global.y.a(183274507)).DefaultValue = True
        Bc.dtEnc.Columns(Global.y.a(183274517)).DefaultValue = 1
        ' These eight False defaults are the columns that the eight xchCampo checkboxes bind to,
        ' so a new record shows every box unchecked.
        Bc.dtEnc.Columns(Global.y.a(182740191)).DefaultValue = False
        Bc.dtEnc.Columns(Global.y.a(182740272)).DefaultValue = False
        Bc.dtEnc.Columns(Global.y.a(182740238)).DefaultValue = False
        Bc.dtEnc.Columns(Global.y.a(182740323)).DefaultValue = False
        Bc.dtEnc.Columns(Global.y.a(182740343)).DefaultValue = False
        Bc.dtEnc.Columns(Global.y.a(182740297)).DefaultValue = False
        Bc.dtEnc.Columns(Global.y.a(182740390)).DefaultValue = False
        Bc.dtEnc.Columns(Global.y.a(182740352)).DefaultValue = False
        ' A positive ClientId loads an existing document through SetNumDocto. Zero or a negative
        ' value creates a new, empty record instead.
        If ClientId > 0 Then
            Bc.SetNumDocto(ClientId)
        Else
            If Bc.dtEnc IsNot Nothing Then
                ' The appended row is the only row, so it becomes the current row that the
                ' bindings below read from and write to.
                Bc.dtEnc.Rows.Add(Bc.dtEnc.NewRow)
            End If

        End If

        ' Bindings are added only when a row exists. If SetNumDocto loads nothing, the editors
        ' stay unbound, but their lookup lists are still filled below.
        If Bc.dtEnc IsNot Nothing AndAlso Bc.dtEnc.Rows.Count > 0 Then
            SetProgramMessage(Global.y.a(183274596))
            ' Each binding takes a control property key, the table and a column key. Text editors
            ' share one property key, lookup editors another and checkboxes a third.
            Me.xedCampo01.DataBindings.Add(Global.y.a(183248302), Bc.dtEnc, Global.y.a(183312402))
            Me.xedCampo02.DataBindings.Add(Global.y.a(183248302), Bc.dtEnc, Global.y.a(182740377))
            Me.xedCampo03.DataBindings.Add(Global.y.a(183248302), Bc.dtEnc, Global.y.a(182740460))
            Me.xedCampo04.DataBindings.Add(Global.y.a(183248302), Bc.dtEnc, Global.y.a(182740478))
            Me.xlkVendedor1.DataBindings.Add(Global.y.a(183266642), Bc.dtEnc, Global.y.a(182743678))
            Me.xedCampo05.DataBindings.Add(Global.y.a(183248302), Bc.dtEnc, Global.y.a(182740427))
            Me.xedCampo06.DataBindings.Add(Global.y.a(183248302), Bc.dtEnc, Global.y.a(182740812))
            Me.xedCampo07.DataBindings.Add(Global.y.a(183248302), Bc.dtEnc, Global.y.a(182740438))
            Me.xedCampo08.DataBindings.Add(Global.y.a(183248302), Bc.dtEnc, Global.y.a(182740779))
            Me.xedCampo09.DataBindings.Add(Global.y.a(183248302), Bc.dtEnc, Global.y.a(182737445))
            ' Bound to the same column that got default 0 above, so a new record shows 0 here
            ' until a client is picked from the list filled later.
            Me.xlkCliente.DataBindings.Add(Global.y.a(183266642), Bc.dtEnc, Global.y.a(183274552))
            Me.xedCampo10.DataBindings.Add(Global.y.a(183248302), Bc.dtEnc, Global.y.a(183270878))
            ' Uses its own property key and is bound to the column defaulted to True above.
            Me.xedCampo11.DataBindings.Add(Global.y.a(183274664), Bc.dtEnc, Global.y.a(183274507))
            Me.xedCampo12.DataBindings.Add(Global.y.a(183248302), Bc.dtEnc, Global.y.a(182737459))
            Me.xlkCRM.DataBindings.Add(Global.y.a(183266642), Bc.dtEnc, Global.y.a(182737465))
            Me.xlkClasificacion.DataBindings.Add(Global.y.a(183266642), Bc.dtEnc, Global.y.a(182737412))
            Me.xlkArea.DataBindings.Add(Global.y.a(183266642), Bc.dtEnc, Global.y.a(182737428))
            Me.xlkOrigen.DataBindings.Add(Global.y.a(183266642), Bc.dtEnc, Global.y.a(182737513))
            Me.xlkCriterio.DataBindings.Add(Global.y.a(183266642), Bc.dtEnc, Global.y.a(182737475))
            Me.xlkCarta.DataBindings.Add(Global.y.a(183266642), Bc.dtEnc, Global.y.a(182737495))
            Me.xedCampo13.DataBindings.Add(Global.y.a(183248302), Bc.dtEnc, Global.y.a(182737576))
            Me.xedCampo14.DataBindings.Add(Global.y.a(183248302), Bc.dtEnc, Global.y.a(182737598))
            Me.xedCampo15.DataBindings.Add(Global.y.a(183248302), Bc.dtEnc, Global.y.a(182737546))
            Me.xedCampo16.DataBindings.Add(Global.y.a(183248302), Bc.dtEnc, Global.y.a(182737563))
            Me.xedCampo17.DataBindings.Add(Global.y.a(183248302), Bc.dtEnc, Global.y.a(182737640))
            Me.xedCampo18.DataBindings.Add(Global.y.a(183248302), Bc.dtEnc, Global.y.a(182737657))
            Me.xedCampo19.DataBindings.Add(Global.y.a(183248302), Bc.dtEnc, Global.y.a(182737613))
            Me.xedCampo20.DataBindings.Add(Global.y.a(183248302), Bc.dtEnc, Global.y.a(182737629))
            Me.xlkVendedor2.DataBindings.Add(Global.y.a(183266642), Bc.dtEnc, Global.y.a(182737709))
            Me.xedCampo21.DataBindings.Add(Global.y.a(183248302), Bc.dtEnc, Global.y.a(182737664))
            Me.xedCampo22.DataBindings.Add(Global.y.a(183248302), Bc.dtEnc, Global.y.a(182737681))
            ' Checkbox bindings use the columns defaulted to False above, matched one to one, from
            ' xchCampo01 through xchCampo08.
            Me.xchCampo01.DataBindings.Add(Global.y.a(183275232), Bc.dtEnc, Global.y.a(182740191))
            Me.xlkCargo.DataBindings.Add(Global.y.a(183266642), Bc.dtEnc, Global.y.a(182737771))
            Me.xedCampo23.DataBindings.Add(Global.y.a(183248302), Bc.dtEnc, Global.y.a(182737784))
            Me.xedCampo24.DataBindings.Add(Global.y.a(183248302), Bc.dtEnc, Global.y.a(182737742))
            Me.xedCampo25.DataBindings.Add(Global.y.a(183248302), Bc.dtEnc, Global.y.a(182737759))
            Me.xedCampo26.DataBindings.Add(Global.y.a(183248302), Bc.dtEnc, Global.y.a(182737838))
            Me.xedCampo27.DataBindings.Add(Global.y.a(183248302), Bc.dtEnc, Global.y.a(182737792))
            Me.xchCampo02.DataBindings.Add(Global.y.a(183275232), Bc.dtEnc, Global.y.a(182740272))
            Me.xchCampo03.DataBindings.Add(Global.y.a(183275232), Bc.dtEnc, Global.y.a(182740238))
            Me.xchCampo04.DataBindings.Add(Global.y.a(183275232), Bc.dtEnc, Global.y.a(182740323))
            Me.xchCampo05.DataBindings.Add(Global.y.a(183275232), Bc.dtEnc, Global.y.a(182740343))
            Me.xchCampo06.DataBindings.Add(Global.y.a(183275232), Bc.dtEnc, Global.y.a(182740297))
            Me.xedCampo28.DataBindings.Add(Global.y.a(183248302), Bc.dtEnc, Global.y.a(182737818))
            Me.xchCampo07.DataBindings.Add(Global.y.a(183275232), Bc.dtEnc, Global.y.a(182740390))
            Me.xedCampo29.DataBindings.Add(Global.y.a(183248302), Bc.dtEnc, Global.y.a(182737897))
            Me.xedCampo30.DataBindings.Add(Global.y.a(183248302), Bc.dtEnc, Global.y.a(182737859))
            Me.xedCampo31.DataBindings.Add(Global.y.a(183248302), Bc.dtEnc, Global.y.a(183441218))
            Me.xchCampo08.DataBindings.Add(Global.y.a(183275232), Bc.dtEnc, Global.y.a(182740352))
            Me.xedCampo32.DataBindings.Add(Global.y.a(183248302), Bc.dtEnc, Global.y.a(182737873))
            Me.xedCampo33.DataBindings.Add(Global.y.a(183248302), Bc.dtEnc, Global.y.a(182736939))
            Me.xedCampo34.DataBindings.Add(Global.y.a(183266642), Bc.dtEnc, Global.y.a(182736948))
            Me.xlkEjecutivo.DataBindings.Add(Global.y.a(183266642), Bc.dtEnc, Global.y.a(182736901))
        End If

        ' Lookup lists are filled after the bindings are in place. Each one uses column 0 of its
        ' source table as the stored value and another column as the displayed text.
        SetProgramMessage(Global.y.a(183274938))
        Dim li As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.DefaultBooks.Client
        Dim dt As DataTable = Nothing
        dt = li.GetSimpleHelpTable()
        With Me.xlkCliente.Properties
            .DataSource = dt
            ' Columns are picked by position, not by name. A help table with fewer than three
            ' columns throws here, and the Catch below handles it.
            .DisplayMember = dt.Columns(2).ColumnName
            .ValueMember = dt.Columns(0).ColumnName
        End With
        SetProgramMessage(Global.y.a(183274981))
        Dim pts As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_PasswordsTable
        Dim dtClasificacion As DataTable = pts.GetSimpleHelpTable()
        Dim dtClasificacion_1 As DataTable
        With Me.xlkClasificacion.Properties
            .DataSource = dtClasificacion
            .DisplayMember = dtClasificacion.Columns(2).ColumnName
            .ValueMember = dtClasificacion.Columns(0).ColumnName
            ' The executive lookup gets its own copy of the classification table, so the two
            ' editors do not share a DataTable instance.
            dtClasificacion_1 = dtClasificacion.Copy
        End With
        With Me.xlkEjecutivo.Properties
            .DataSource = dtClasificacion_1
            .DisplayMember = dtClasificacion_1.Columns(2).ColumnName
            .ValueMember = dtClasificacion_1.Columns(0).ColumnName
        End With
        Dim dtc As DataTable = Nothing
        SetProgramMessage(Global.y.a(183274960))
        dtc = LORVAVEX.MINETRA.CoreFoundation.CRM.BusinessLayer.CLS_CoreBusiness_BAL.GetSimpleHelpTable
        With Me.xlkCRM.Properties
            .DataSource = dtc
            ' Unlike most other lookups here, this one displays column 1 instead of column 2.
            .DisplayMember = dtc.Columns(1).ColumnName
            .ValueMember = dtc.Columns(0).ColumnName
        End With

        Dim dtVendedores As DataTable
        SetProgramMessage(Global.y.a(183272122))

        ' Runs a query with the system connection string. The single result is used by both seller
        ' lookups, which share this DataTable instance.
        dtVendedores = LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(
        Global.y.a(182736920) _
        , LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)


        With Me.xlkVendedor1.Properties
            .DataSource = dtVendedores
            .DisplayMember = dtVendedores.Columns(1).ColumnName
            .ValueMember = dtVendedores.Columns(0).ColumnName

        End With
        With Me.xlkVendedor2.Properties
            .DataSource = dtVendedores
            .DisplayMember = dtVendedores.Columns(1).ColumnName
            .ValueMember = dtVendedores.Columns(0).ColumnName
        End With
        Dim dtCargos As DataTable
        SetProgramMessage(Global.y.a(182737065))
        dtCargos = LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(
        Global.y.a(182737134) _
        , LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)

        ' Like the seller lookups, positions and charges display column 1. Areas, origins,
        ' criteria and letters below display column 2.
        With Me.xlkCargo.Properties
            .DataSource = dtCargos
            .DisplayMember = dtCargos.Columns(1).ColumnName
            .ValueMember = dtCargos.Columns(0).ColumnName
        End With
        Dim dtAreas As DataTable
        SetProgramMessage(Global.y.a(182737164))
        dtAreas = LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(
        Global.y.a(182737230) _
        , LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)

        With Me.xlkArea.Properties
            .DataSource = dtAreas
            .DisplayMember = dtAreas.Columns(2).ColumnName
            .ValueMember = dtAreas.Columns(0).ColumnName
        End With
        SetProgramMessage(Global.y.a(182738471))
        Dim dtOrigen As DataTable
        dtOrigen = LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(
        Global.y.a(182738534) _
        , LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)

        With Me.xlkOrigen.Properties
            .DataSource = dtOrigen
            .DisplayMember = dtOrigen.Columns(2).ColumnName
            .ValueMember = dtOrigen.Columns(0).ColumnName
        End With
        SetProgramMessage(Global.y.a(182738679))
        Dim dtCriterio As DataTable
        dtCriterio = LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(
        Global.y.a(182738736) _
        , LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)

        With Me.xlkCriterio.Properties
            .DataSource = dtCriterio
            .DisplayMember = dtCriterio.Columns(2).ColumnName
            .ValueMember = dtCriterio.Columns(0).ColumnName
        End With

        SetProgramMessage(Global.y.a(182738825))
        Dim dtCarta As DataTable
        dtCarta = LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(
        Global.y.a(182738891) _
        , LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)

        With Me.xlkCarta.Properties
            .DataSource = dtCarta

            .DisplayMember = dtCarta.Columns(2).ColumnName
            .ValueMember = dtCarta.Columns(0).ColumnName
        End With
        SetProgramMessage(Global.y.a(183272246))
        ' The detail dataset comes from a second book found through the same bk object. It is
        ' built with a string formatted with ClientId, so its rows depend on the current client.
        Cc = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_BookDataset(bk.GetBookId(Global.y.a(182738008)), String.Format(Global.y.a(182738093), ClientId))

        ' The grid and the detail editors below are bound to the same HeaderTable object.
        xgrDetalle.DataSource = Cc.HeaderTable
        ' New detail rows default to the current ClientId. When ClientId is 0, as for a new
        ' record, that default is 0.
        Cc.HeaderTable.Columns(Global.y.a(182738049)).DefaultValue = ClientId
        ' This False default is the column that xchDetalle01 binds to, so new detail rows start
        ' unchecked.
        Cc.HeaderTable.Columns(Global.y.a(182738067)).DefaultValue = False


        Me.xedDetalle01.DataBindings.Add(Global.y.a(183248302), Cc.HeaderTable, Global.y.a(183410322))
        ' Several detail column keys here are the same keys used for header columns above, so
        ' those columns share names across the two tables.
        Me.xedDetalle02.DataBindings.Add(Global.y.a(183248302), Cc.HeaderTable, Global.y.a(182736939))
        Me.xedDetalle03.DataBindings.Add(Global.y.a(183248302), Cc.HeaderTable, Global.y.a(182740779))
        Me.xedDetalle04.DataBindings.Add(Global.y.a(183248302), Cc.HeaderTable, Global.y.a(182740812))
        Me.xedDetalle05.DataBindings.Add(Global.y.a(183248302), Cc.HeaderTable, Global.y.a(182738151))
        Me.xedDetalle06.DataBindings.Add(Global.y.a(183248302), Cc.HeaderTable, Global.y.a(182737445))
        Me.xedDetalle07.DataBindings.Add(Global.y.a(183248302), Cc.HeaderTable, Global.y.a(182738167))
        Me.xchDetalle01.DataBindings.Add(Global.y.a(183275232), Cc.HeaderTable, Global.y.a(182738067))
        ' Called only after both the header and the detail tables are loaded and bound.
        CreateHistory()
    Catch ex As Exception
        ' The exception is not rethrown, so the caller carries on with whatever had been bound
        ' before the failure.
        MessageBox.Show(String.Format(Global.y.a(183272260), ex.Message))
    End Try
End Sub

End Class
