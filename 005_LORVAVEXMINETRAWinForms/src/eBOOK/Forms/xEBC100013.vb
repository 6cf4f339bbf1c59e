Imports System.Data.SqlClient
Imports DevExpress.LookAndFeel
Imports DevExpress.Skins
Imports DevExpress.UserSkins
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports LORVAVEX.BCP2K.Control
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports System.Data
Imports DevExpress.Dashboard
Imports DevExpress.Dashboard.Native
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBook.Forms
    Partial Public Class xEBC100013 : Inherits eBookGeneralRibbonForm


#Region "Controls"

    #Region "BarManager"

        Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
        Friend WithEvents tsbImportScann As DevExpress.XtraBars.BarButtonItem
        Friend WithEvents tsbNavigationFirst As DevExpress.XtraBars.BarButtonItem
        Friend WithEvents tsbViewImportScann As DevExpress.XtraBars.BarButtonItem
        Friend WithEvents tsbDeliver As DevExpress.XtraBars.BarButtonItem
        Friend WithEvents tsbForeignBook As DevExpress.XtraBars.BarButtonItem
        Friend WithEvents tsbInfoMara As DevExpress.XtraBars.BarButtonItem
        Friend WithEvents tsbNavigationLast As DevExpress.XtraBars.BarButtonItem
        Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
        Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolStripButton
        Friend WithEvents ToolBarButton9 As System.Windows.Forms.ToolBarButton
        Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
        Public Property esVista As Boolean
            Get
                Return _esVista
            End Get
            Set(value As Boolean)
                _esVista = value
            End Set
        End Property

        Public Property VistaNueva As Boolean
            Get
                Return _VistaNueva
            End Get
            Set(value As Boolean)
                _VistaNueva = value
            End Set
        End Property

        Public Property esVirtual As Boolean
            Get
                Return _esVirtual
            End Get
            Set(value As Boolean)
                _esVirtual = value
            End Set
        End Property

        Public Property CVE_BLOQ As Integer
            Get
                Return _CVE_BLOQ
            End Get
            Set(value As Integer)
                _CVE_BLOQ = value
            End Set
        End Property

        Public Property ViewTabOrder As Boolean
            Get
                Return _ViewTabOrder
            End Get
            Set(value As Boolean)
                _ViewTabOrder = value
            End Set
        End Property

        Public Property BePrepareForCopyTemplate As Boolean
            Get
                Return _BePrepareForCopyTemplate
            End Get
            Set(value As Boolean)
                _BePrepareForCopyTemplate = value
            End Set
        End Property

        ''' <summary>
        ''' Load work runs once per form (bStart) and only while bEnableEvents is set. Clearing
        ''' bEnableEvents keeps handlers fired by the control changes below from re-entering, and
        ''' the Finally block turns events back on even after a failure.
        ''' </summary>
        Private Sub xEBC100013_Load(sender As Object, e As EventArgs)

            If bStart = True Then

                bStart = False

                If bEnableEvents = True Then
                    bEnableEvents = False
                    Me.Cursor = Cursors.WaitCursor

                    Me.FormNameBarStaticItem.Caption = Me.Name
                    Me.UserNameBarStaticItem.Caption = String.Empty

                    Try
                        ' The form is shown before the slow loading so the progress bar and
                        ' message can paint. Each DoEvents lets the UI repaint between steps.
                        Me.Show()
                        Me.Cursor = Cursors.WaitCursor
                        tspMessage.Visible = True

                        Application.DoEvents()

                        Dim oBLBook As New CLS_Book

                        Dim oBkI As CLS_BookInfo = oBLBook.GetBook(bookId)

                        'AQUI DEBO CACHA LA PLANTILLA DESDE LA BASE DE DATOS EXTERNA
                        Me.bLibroExterno = oBLBook.CheckAndGetExternalBookData(oBkI, cnxExterna)

                        ' The template id is only taken from an external book. Otherwise
                        ' iPlantillaId keeps whatever value it already had.
                        If Me.bLibroExterno Then
                            Me.iPlantillaId = oBkI.TemplateId
                        End If

                        AddHandler dgData.ColumnSequenceChanged, AddressOf Me.DataGrid1_ColumnSequenceChanged

                        dgData.DataSource = dtData

                        ' The grid starts with one blank row in dtData.
                        dtData.Rows.Add(dtData.NewRow())

                        ' There are ten steps of 10 in all, which bring the bar from 0 to 100. A
                        ' Value above the bar's Maximum throws, so check the Maximum before adding
                        ' steps.
                        Me.tspProgres.Value += 10
                        tspMessage.Text = Global.y.a(183053429)

                        Application.DoEvents()

                        ' A DataGridTableStyle applies only when MappingName equals the bound
                        ' table's name.
                        Me.TableStyle1.MappingName = dtData.TableName
                        Me.TableStyle1.AlternatingBackColor = System.Drawing.Color.GhostWhite
                        Me.TableStyle1.BackColor = System.Drawing.Color.GhostWhite
                        Me.TableStyle1.ForeColor = System.Drawing.Color.MidnightBlue
                        Me.TableStyle1.GridLineColor = System.Drawing.Color.RoyalBlue
                        Me.TableStyle1.HeaderBackColor = System.Drawing.Color.MidnightBlue
                        Me.TableStyle1.HeaderFont = New System.Drawing.Font(Global.y.a(183253344), 8.0!, System.Drawing.FontStyle.Bold)
                        Me.TableStyle1.HeaderForeColor = System.Drawing.Color.Lavender
                        Me.TableStyle1.LinkColor = System.Drawing.Color.Teal
                        Me.TableStyle1.SelectionBackColor = System.Drawing.Color.MediumSlateBlue
                        Me.TableStyle1.SelectionForeColor = System.Drawing.Color.White
                        Me.TableStyle1.AllowSorting = False

                        Me.tspProgres.Value += 10
                        dtCambios.Columns.Add(Global.y.a(183053396), GetType(Integer))
                        dtCambios.Columns.Add(Global.y.a(183053473), GetType(Integer))
                        dtCambios.Columns.Add(Global.y.a(183053488), GetType(String))
                        dtCambios.Columns.Add(Global.y.a(183333437), GetType(String))
                        dtCambios.Columns.Add(Global.y.a(183053442), GetType(String))
                        dtBookNeverins.Columns.Add(Global.y.a(183451185), GetType(String))

                        tspMessage.Text = Global.y.a(183053458)
                        Application.DoEvents()

                        Me.tspProgres.Value += 10
                        ' The shared connection must be set before the adapters, because each one
                        ' is built on oCnxData.Connection.
                        oCnxData.SetConnection_(cnxExterna)

                        Me.tspProgres.Value += 10
                        oAdapter.SetDataAdapter_(Global.y.a(183053552), oCnxData.Connection)

                        Me.tspProgres.Value += 10
                        oAdapterHistory.SetDataAdapter_(Global.y.a(183053523), oCnxData.Connection)

                        Me.tspProgres.Value += 10
                        oAdapterPropBook.SetDataAdapter_(Global.y.a(183053619), oCnxData.Connection)

                        Me.tspProgres.Value += 10
                        oAdapterCyBook.SetDataAdapter_(Global.y.a(183053587), oCnxData.Connection)

                        tspMessage.Text = Global.y.a(183053683)
                        Application.DoEvents()

                        ' These tables must exist before FillSchema looks them up by name.
                        ' FillSchema copies columns and keys only, not rows, and the first table
                        ' gets no schema here.
                        dsDump.Tables.Add(Global.y.a(183055538))
                        dsDump.Tables.Add(Global.y.a(183421528))
                        dsDump.Tables.Add(Global.y.a(183053644))
                        dsDump.Tables.Add(Global.y.a(183053657))

                        Me.tspProgres.Value += 10
                        oAdapterPropBook.DataAdapter.FillSchema(dsDump.Tables(Global.y.a(183421528)), SchemaType.Mapped)
                        oAdapterHistory.DataAdapter.FillSchema(dsDump.Tables(Global.y.a(183053644)), SchemaType.Mapped)
                        oAdapterCyBook.DataAdapter.FillSchema(dsDump.Tables(Global.y.a(183053657)), SchemaType.Mapped)

                        Me.tspProgres.Value += 10
                        Me.tspProgres.Value += 10
                        PrepararDatos()

                        tspProgres.Visible = False
                        Me.Cursor = Cursors.Default
                        tsbStopWork.Visible = False

                        tspMessage.Text = Global.y.a(183053739)
                        Application.DoEvents()

                        ' dsData is replaced on every pass, so earlier rows are dropped.
                        dsData = New DataSet(Global.y.a(183053706))

                        ' bNuevaVisualizacion is cleared at the end of this block, so the book and
                        ' template are fetched only once.
                        If bNuevaVisualizacion = True Then

                            oAdapterBook.SetDataAdapter_(Global.y.a(183053794), cnxExterna)
                            oAdapterBook.DataAdapter.Fill(dsData, Global.y.a(183053782))

                            ' A positive id means the external book supplied a template. With
                            ' none, the assistant is hidden and the user enters a key in the
                            ' search box.
                            If iPlantillaId > 0 Then
                                txtSearch.Enabled = True
                                ' The search box is enabled only while the id is placed and
                                ' checked, and it is disabled again below.
                                txtSearch.Text = iPlantillaId
                                Call CheckKeyValue()

                                If esVista = True Then
                                    If VistaNueva = True Then
                                        ' For a new view, the search and status text are cleared
                                        ' before the template and data are loaded.
                                        txtSearch.Text = String.Empty
                                        txtStatus.Text = String.Empty

                                        Call LoadBookTemplateVista(iPlantillaId)
                                        Call LoadBookDataVista()
                                    Else

                                        ' The older view loads a template only when iCveBloqueo is
                                        ' positive.
                                        If iCveBloqueo > 0 Then
                                            Call LoadBookTemplateVista(iCveBloqueo)
                                        End If

                                    End If
                                End If

                                txtSearch.Enabled = False

                                ' Record navigation is enabled only outside virtual mode.
                                If Me.bModoVirtual = False Then
                                    tsbNavigationFirst.Enabled = True
                                    tsbNavigationLast.Enabled = True
                                    tsbNavigationQ.Enabled = True
                                End If
                                If Me.BePrepareForCopyTemplate = True Then
                                    Call CopiarPlantilla()
                                End If
                            Else
                                tsbAssistant.Visible = False
                                txtSearch.Focus()
                            End If

                            bNuevaVisualizacion = False
                        End If                      'AQUI TERMINA LO DE LA BASE EXTERNA

                        tspMessage.Visible = False

                        Application.DoEvents()
                    Catch ex As Exception
                        ' Errors are shown and not rethrown, so the form can stay open with only
                        ' part of its data loaded.
                        MessageBox.Show(String.Format(Global.y.a(183050788), ex.Message))
                    Finally
                        SetProgramMessage(String.Empty)
                        bEnableEvents = True
                        Me.Cursor = Cursors.Default
                    End Try


                End If

            End If

        End Sub

        ''' <summary>
        ''' The click is hit-tested by its x offset within the button bar, using fixed pixel bands:
        ''' 1–41, 42–83, 84–128, 129–183, 184–238 and 239–293. For example, pt.X = 100 falls in the
        ''' third band, the institution search. A click at x ≤ 0 or x &gt; 293 does nothing. The
        ''' bands are not derived from ButtonSize, so they must be updated by hand if the buttons
        ''' are resized.
        ''' </summary>
        Private Sub xeBc10084_MouseDown(sender As Object, e As MouseEventArgs)

            Dim pt As System.Drawing.Point = xeBc10084.PointToClient(System.Windows.Forms.Control.MousePosition)

            Dim wb As Integer = xeBc10084.ButtonSize.Width

            If pt.X > 0 And pt.X <= 41 Then
                'Comando de busqueda por Nom

                bCmdNom = True
                bCmdTa = False
                bCmdIns = False
                bCmdMat = False
                bCmdMoneda = False
                bBenf = False

                ' DoDragDrop blocks until the drop ends, so the button's push state only flips
                ' after the drag is finished.
                Me.xeBc10084.DoDragDrop(Me.BtnNom, DragDropEffects.Copy)
                Me.BtnNom.PartialPush = Not Me.BtnNom.PartialPush

            ElseIf pt.X > 41 And pt.X <= 83 Then

                bCmdNom = False
                bCmdTa = True
                bCmdIns = False
                bCmdMat = False
                bCmdMoneda = False
                bBenf = False

                Me.xeBc10084.DoDragDrop(Me.BtnTa, DragDropEffects.Copy)
                Me.BtnTa.PartialPush = Not Me.BtnTa.PartialPush

            ElseIf pt.X > 83 And pt.X <= 128 Then

                bCmdNom = False
                bCmdTa = False
                bCmdIns = True
                bCmdMat = False
                bCmdMoneda = False
                bBenf = False

                Me.xeBc10084.DoDragDrop(Me.BtnIns, DragDropEffects.Copy)
                Me.BtnIns.PartialPush = Not Me.BtnIns.PartialPush

            ElseIf pt.X > 128 And pt.X <= 183 Then

                bCmdNom = False
                bCmdTa = False
                bCmdIns = False
                bCmdMat = True
                bCmdMoneda = False
                bBenf = False

                Me.xeBc10084.DoDragDrop(Me.BtnMat, DragDropEffects.Copy)
                Me.BtnMat.PartialPush = Not Me.BtnMat.PartialPush
            ElseIf pt.X > 183 And pt.X <= 238 Then
                bCmdNom = False
                bCmdTa = False
                bCmdIns = False
                bCmdMat = False
                bCmdMoneda = True
                bBenf = False

                Me.xeBc10084.DoDragDrop(Me.BtnMon, DragDropEffects.Copy)
                Me.BtnMon.PartialPush = Not Me.BtnMon.PartialPush
            ElseIf pt.X > 238 And pt.X <= 293 Then
                bCmdNom = False
                bCmdTa = False
                bCmdIns = False
                bCmdMat = False
                bCmdMoneda = False
                bBenf = True

                Me.xeBc10084.DoDragDrop(Me.BtnMon, DragDropEffects.Copy)
                Me.BtnMat.PartialPush = Not Me.BtnMat.PartialPush
            End If


        End Sub


#End Region
#End Region

#Region "State shared by the pieces and their callers"
        ' The state and members below are used by the pieces of this form and by the callers that open it
        ' (xEBD100010, xEBC260010, 006's MenuCommandRouter, DataImportForm, DatabaseSetupWizard,
        ' ExcelImportForm3). Where a piece names a thing another piece holds, the name
        ' returns that thing.

        Private _esVista As Boolean
        Private _VistaNueva As Boolean
        Private _esVirtual As Boolean
        Private _CVE_BLOQ As Integer
        Private _ViewTabOrder As Boolean
        Private _BePrepareForCopyTemplate As Boolean

        ''' <summary>The book whose template Load fetches (callers set it after New).</summary>
        Public bookId As Integer
        ''' <summary>The template being edited: New(id) sets it, an external book replaces it.</summary>
        Private iPlantillaId As Integer
        Private bLibroExterno As Boolean
        ''' <summary>The connection the book's data is read on; CheckAndGetExternalBookData changes it for an external book.</summary>
        Private cnxExterna As String = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
        Private bNuevaVisualizacion As Boolean = True
        Private bCmdNom, bCmdTa, bCmdIns, bCmdMat, bCmdMoneda, bBenf As Boolean

        Private dtData As New DataTable
        Private dtBookNeverins As New DataTable
        Private dsDump As New DataSet
        Private dsData As DataSet
        Private oCnxData As New CLS_SQL_DATA
        Private oAdapter As New CLS_SQL_DATA
        Private oAdapterHistory As New CLS_SQL_DATA
        Private oAdapterPropBook As New CLS_SQL_DATA
        Private oAdapterCyBook As New CLS_SQL_DATA
        Private oAdapterBook As New CLS_SQL_DATA

        ' Names of the tables of ds that the field-removal handlers (piece .FieldDragDrop) search, as their filters name them
        ' (inferred from those filters).
        Private Const edicionidasp As String = "EntONCAMPOXES_RELACION_HIJO_PADRE"
        Private Const edicionidasp1 As String = "EntONCAMPOXES_CARPETA_ENTIDADES"
        Private Const edicionidasp2 As String = "EntONCAMPOXES_CARPETA_FUENTES"
        ' Action ids written to dtCambios (piece .FieldDragDrop); values inferred from their names.
        Private Const eaNO_CAMBIO As Integer = 0
        Private Const eaREMOVER_CAMPO_COLECCION As Integer = 3

        ''' <summary>The template's fields (CAMPO, ID_CAMPO), which BuscarCampoNomCampo (piece .ColumnsAndValidations) searches for a free name.</summary>
        Private bni As New DataTable
        ''' <summary>The adapter CargarCampos (piece .FieldLoading) reads the template's field definitions through.</summary>
        Private SqlData As New CLS_SQL_DATA
        ''' <summary>The form's current id and highest id, which CargarCampos gives each field item (piece .FieldLoading).</summary>
        Private ID As Integer
        Private idMaximo As Integer
        ''' <summary>Whether the field items CargarCampos builds from the second and third tables count as inserted (piece .FieldLoading).</summary>
        Private Inserted As Boolean

        ''' <summary>The tab control whose pages hold the template's fields (pieces .FieldDragDrop and .ColumnsAndValidations walk its pages).</summary>
        Private Function x9s4aykghff4a2pmd94hgd3mqlzvctfpPiDK() As TabControl
            Return tabCONTROLES
        End Function

        ''' <summary>The template pages under the name pieces .ControlCreation and .GridTemplates use (the same tab control as tabCONTROLES).</summary>
        Private ReadOnly Property TabControl1 As TabControl
            Get
                Return tabCONTROLES
            End Get
        End Property

        ''' <summary>The template id box under the name piece .GridTemplates uses (the same box as txtSearch, which Load fills with the id).</summary>
        Private ReadOnly Property eTextBoxIntControl1 As TextBox
            Get
                Return txtSearch
            End Get
        End Property

        ''' <summary>After a template is deleted (piece .GridTemplates): the pages, grid columns and data it showed are cleared.</summary>
        Private Sub ClearControlValues()
            tabCONTROLES.TabPages.Clear()
            TableStyle1.GridColumnStyles.Clear()
            dtData.Clear()
            lvCampos.Items.Clear()
        End Sub

        ''' <summary>After a template is deleted (piece .GridTemplates): the template list Load read into dsData is read again.</summary>
        Private Sub RefreshTemplateList()
            If dsData Is Nothing OrElse oAdapterBook.DataAdapter Is Nothing Then Return
            For Each t As DataTable In dsData.Tables
                t.Clear()
                oAdapterBook.DataAdapter.Fill(t)
            Next
        End Sub

        ' Caption and messages of the designer's error boxes (piece .ToolboxGridEvents); texts inferred from their names, each
        ' format taking the failing method's name and the error text.
        Private Const TITLE_MODULE As String = "Diseñador de plantillas"
        Private Const MESSAGE_ERROR_MOUSEDOWN_TOOLBOX As String = "Error en {0} al tomar un campo de la caja de herramientas: {1}"
        Private Const MSG_ERROR_VER_MATERIA As String = "Error en {0} al cambiar la vista de las páginas: {1}"
        Private Const MSG_LOAD_TEMPLATE_FIELDS As String = "Cargando los campos de la plantilla..."
        Private Const MENSAJE_ERROR_DOBLECLICK_GRID As String = "Error en "
        Private Const MENUSAJE_ERROR_DOBLECLICK_GRID_DESCRIPCION As String = " al hacer doble clic en la grilla: "
        Private Const MESSAGE_ERROR_ENUMERATE_COLUMNS As String = "Error en {0} al numerar las columnas: {1}"
        Private Const MESSAGE_ERROR_COLUMN_SEQUENCE_CHANGE As String = "Error en {0} al cambiar el orden de las columnas: {1}"
        ''' <summary>The section mark NumerosdeRow gives page fields ("E"; grid columns get "D").</summary>
        Private Const SECTION_TYPE_EXTENDED As String = "E"
        ''' <summary>The field type whose letter, order and formula NumerosdeRow writes back. Field-type codes are hidden
        ''' strings in this code (see eBook.FIELD_TYPE), so it stays String.Empty.</summary>
        Private Shared ReadOnly TIPO_BIBTEXT As String = String.Empty

        ''' <summary>The template pages under the name piece .ToolboxGridEvents uses (the same tab control as tabCONTROLES).</summary>
        Private ReadOnly Property PageControlX As TabControl
            Get
                Return tabCONTROLES
            End Get
        End Property

        ''' <summary>Checks each toolbox item whose field is already on the template (on a page or as a grid column).</summary>
        Private Sub ChecaItemsyaExistan(ByVal lv As ListView)
            Dim nombres As New List(Of String)
            For Each pagina As TabPage In tabCONTROLES.TabPages
                For Each c As Control In pagina.Controls
                    If TypeOf c Is CLS_Controles AndAlso DirectCast(c, CLS_Controles).Nombre IsNot Nothing Then nombres.Add(DirectCast(c, CLS_Controles).Nombre.Trim.ToUpper)
                Next
            Next
            For Each col As DataGridColumnStyle In TableStyle1.GridColumnStyles
                If TypeOf col Is CLS_TextBoxColumn AndAlso DirectCast(col, CLS_TextBoxColumn).Nombre IsNot Nothing Then nombres.Add(DirectCast(col, CLS_TextBoxColumn).Nombre.Trim.ToUpper)
            Next
            For Each item As ListViewItem In lv.Items
                If TypeOf item Is CLS_ListViewItem AndAlso DirectCast(item, CLS_ListViewItem).Nombre IsNot Nothing Then
                    item.Checked = nombres.Contains(DirectCast(item, CLS_ListViewItem).Nombre.Trim.ToUpper)
                End If
            Next
        End Sub

        ''' <summary>The grid of the template's data under the name Load uses (the designer's DataGrid1, which pieces .ToolboxGridEvents and .ControlCreation use).</summary>
        Private ReadOnly Property dgData As ECsoft.Windows.Forms.DataGridEx
            Get
                Return DataGrid1
            End Get
        End Property

        ''' <summary>The grid's data table under the name piece .ControlCreation uses (dtData, which Load binds to the grid).</summary>
        Private ReadOnly Property TablaDatos As DataTable
            Get
                Return dtData
            End Get
        End Property

        ''' <summary>The template's definition tables under the name piece .ControlCreation uses (dsDump: Load adds the same three
        ''' tables, by the same names, and reads their schema).</summary>
        Private ReadOnly Property DsFormulario As DataSet
            Get
                Return dsDump
            End Get
        End Property

        ''' <summary>The view flag the fields and columns are built with (piece .ControlCreation): what the callers set as esVista.</summary>
        Private ReadOnly Property ContextoSesion As Boolean
            Get
                Return _esVista
            End Get
        End Property

        ''' <summary>The names of the fields placed, one row each (piece .ControlCreation); its column is named by the code's look-up.</summary>
        Private TablaNombresCampos As New DataTable
        ''' <summary>Numbering of the fields, grid columns, combos and ids as CrearControlesGenerales places them (piece .ControlCreation).</summary>
        Private ContadorControles, ContadorColumnas, ContadorCombos, ContadorIds As Integer

        ''' <summary>A field deleted from its page (it has removed itself) gives its name up for reuse.</summary>
        Private Sub BorrarCampoTab(ByVal sender As Object, ByVal e As EventArgs)
            Dim nombre As String = DirectCast(sender, CLS_Controles).Nombre
            For Each fila As DataRow In TablaNombresCampos.Select()
                If TablaNombresCampos.Columns.Count > 0 AndAlso String.Compare(fila(0).ToString.Trim, If(nombre, String.Empty).Trim, True) = 0 Then fila.Delete()
            Next
        End Sub

        ' Piece .TemplateSaving (saving the template) names things other pieces hold: the template's name box (eTextBoxX1), its key
        ' box (txtSearch), its pages (tabCONTROLES) and their panel (Panel3), the loaded template (SelectedTemplate),
        ' the definition tables (dsDump) with their three adapters, in the pairs Load fills them (oAdapterPropBook,
        ' oAdapterHistory, oAdapterCyBook), and the data connection (cnxExterna).
        Private ReadOnly Property txt_nombre As TextBox
            Get
                Return eTextBoxX1
            End Get
        End Property
        Private ReadOnly Property tsdDescripcion As TextBox
            Get
                Return txtSearch
            End Get
        End Property
        Private ReadOnly Property tab_pLayout As TabControl
            Get
                Return tabCONTROLES
            End Get
        End Property
        Private ReadOnly Property pnlControles_ As Panel
            Get
                Return Panel3
            End Get
        End Property
        Private Property CLS_Datos_Plantilla As Global.LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template
            Get
                Return SelectedTemplate
            End Get
            Set(value As Global.LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template)
                SelectedTemplate = value
            End Set
        End Property
        Private ReadOnly Property dts_Ds As DataSet
            Get
                Return dsDump
            End Get
        End Property
        Private ReadOnly Property Ds_Adp As CLS_SQL_DATA
            Get
                Return oAdapterPropBook
            End Get
        End Property
        Private ReadOnly Property Ds_adp_Grid As CLS_SQL_DATA
            Get
                Return oAdapterHistory
            End Get
        End Property
        Private ReadOnly Property Ds_adp_DataXlm As CLS_SQL_DATA
            Get
                Return oAdapterCyBook
            End Get
        End Property
        Private ReadOnly Property sLog As String
            Get
                Return cnxExterna
            End Get
        End Property

        ''' <summary>The template's header pages as the designer holds them: one a tab page, in page order.</summary>
        Private ReadOnly Property iPages As List(Of Global.LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_TemplateHeaderPageInfo)
            Get
                Dim paginas As New List(Of Global.LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_TemplateHeaderPageInfo)
                For i As Integer = 0 To tabCONTROLES.TabPages.Count - 1
                    paginas.Add(New Global.LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_TemplateHeaderPageInfo With {.TemplateId = iPlantillaId, .Name = tabCONTROLES.TabPages(i).Name, .Description = tabCONTROLES.TabPages(i).Text, .Order = i})
                Next
                Return paginas
            End Get
        End Property

        ''' <summary>Whether the template is new, the Excel book is new, or an import is running (piece .TemplateSaving reads them).</summary>
        Private bNuevaPlantilla, bNuevoExcel, bImportInProgress As Boolean
        ''' <summary>The Excel import settings of the book and of its sheets that piece .TemplateSaving saves with the template.</summary>
        Private dataSonfig As New DataTable
        Private dts_sheetSonfig As New DataTable
        ''' <summary>The columns of the template's data tables, which actualizarBD (piece .TemplateSaving) reads before it alters them.</summary>
        Private Objdt_ModeloTablas As DataTable
        ''' <summary>How many field changes actualizarBD has applied to the data tables.</summary>
        Private CamposModificados As Integer

        ''' <summary>The Excel book's import settings of the template being saved are replaced by the form's.</summary>
        Private Sub actualizarLibroExcel()
            Global.LORVAVEX.MINETRA.CoreFoundation.eBook.CLS_CONFIGIMPORTEXCEL.replaceConfigInfo(iPlantillaId, dataSonfig)
        End Sub

        ''' <summary>The Excel sheets' import settings of the template being saved are replaced by the form's.</summary>
        Private Sub actualizarHojasExcel()
            Global.LORVAVEX.MINETRA.CoreFoundation.eBook.CLS_EXCEL_IMPORT_CNF.replaceConfigInfo(iPlantillaId, dts_sheetSonfig)
        End Sub

        ''' <summary>No field or grid column stays selected while the template is saved.</summary>
        Private Sub restablecerSeleccion()
            ControlSeleccionado = Nothing
            ColumnaSeleccionada = -1
        End Sub

        ''' <summary>A new template is inserted under the name given, its fields and columns saved under its id; returns the id.</summary>
        Private Function insertarNuevoExcel() As Integer
            Dim idPlantilla As Integer = (New Global.LORVAVEX.MINETRA.CoreFoundation.eBook.CLS_PLANTILLA With {.DESC_DOC = txt_nombre.Text.Trim, .ALTO_PNLENC = tab_pLayout.Height}).insert
            If idPlantilla > 0 Then grabarEstructuraTablas(idPlantilla)
            Return idPlantilla
        End Function

        ''' <summary>The pages are emptied of their fields and the grid of its columns.</summary>
        Private Sub limpiarContenedor()
            For Each pagina As TabPage In tabCONTROLES.TabPages
                pagina.Controls.Clear()
            Next
            TableStyle1.GridColumnStyles.Clear()
        End Sub

        ''' <summary>The lists of changes and of field names start again empty.</summary>
        Private Sub limpiarArreglos()
            dtCambios.Clear()
            TablaNombresCampos.Clear()
        End Sub

        ''' <summary>Whether a column of that name is among the template's data-table columns (Objdt_ModeloTablas).</summary>
        Private Function ExisteCampo(ByVal nombre As String) As Boolean
            If Objdt_ModeloTablas Is Nothing OrElse nombre Is Nothing Then Return False
            For Each fila As DataRow In Objdt_ModeloTablas.Rows
                For Each valor As Object In fila.ItemArray
                    If String.Compare(valor.ToString.Trim, nombre.Trim, True) = 0 Then Return True
                Next
            Next
            Return False
        End Function

        ''' <summary>The field (a page field or a grid column) is added to the data table as a text column of its length.</summary>
        Private Sub agregarCampoTabla(ByVal campo As Object, ByVal tabla As String)
            Dim nombre As String = CStr(campo.Nombre).Trim
            Dim longitud As Integer = CInt(campo.Longitud)
            Dim tipo As String = If(longitud <= 0 OrElse longitud > 4000, "NVARCHAR(MAX)", String.Format("NVARCHAR({0})", longitud))
            SqlHelper.ExecuteNonQuery(String.Format("ALTER TABLE [{0}] ADD [{1}] {2} NULL", tabla.Replace("]", "]]"), nombre.Replace("]", "]]"), tipo), sLog)
        End Sub

        ''' <summary>Counts a field change applied to the data tables; the count shows on the warning label.</summary>
        Private Sub Contador_Campos(ByVal nombre As String)
            CamposModificados += 1
            P_WRN.Text = CamposModificados.ToString()
        End Sub

        ''' <summary>Virtual mode is what the callers set as esVirtual (the same value read under another name).</summary>
        Private ReadOnly Property bModoVirtual As Boolean
            Get
                Return _esVirtual
            End Get
        End Property

        ''' <summary>The book key of the view is what the callers set as CVE_BLOQ (the same value read under another name).</summary>
        Private ReadOnly Property iCveBloqueo As Integer
            Get
                Return _CVE_BLOQ
            End Get
        End Property

        Public Sub New()
            MyBase.New()
            InitializeComponent()
            dtCambios = New DataTable
            TablaNombresCampos.Columns.Add(Global.y.a(183451185), GetType(String))
            AddHandler Me.Load, AddressOf xEBC100013_Load
            AddHandler Me.xeBc10084.MouseDown, AddressOf xeBc10084_MouseDown
        End Sub

        ''' <summary>Opens the designer on a template (or view) id.</summary>
        Public Sub New(ByVal TemplateId As Integer)
            Me.New()
            iPlantillaId = TemplateId
        End Sub

        ''' <summary>The first dump table, the one Load gives no schema, takes the main adapter's schema.</summary>
        Private Sub PrepararDatos()
            oAdapter.DataAdapter.FillSchema(dsDump.Tables(0), SchemaType.Mapped)
        End Sub

        ''' <summary>The key typed in the search box becomes the template id; a key that is no number is cleared.</summary>
        Private Sub CheckKeyValue()
            If IsNumeric(txtSearch.Text) Then
                iPlantillaId = CInt(txtSearch.Text)
            Else
                txtSearch.Text = String.Empty
            End If
        End Sub

        ''' <summary>Puts the view's template id in the search box and takes it as the template.</summary>
        Private Sub LoadBookTemplateVista(ByVal TemplateId As Integer)
            txtSearch.Text = TemplateId.ToString()
            Call CheckKeyValue()
        End Sub

        ''' <summary>The grid's table takes the book's rows through the main adapter.</summary>
        Private Sub LoadBookDataVista()
            dtData.Clear()
            oAdapter.DataAdapter.Fill(dtData)
        End Sub

        ''' <summary>The loaded template is kept and its key dropped, so what is saved is a copy.</summary>
        Private Sub CopiarPlantilla()
            iPlantillaId = 0
            txtSearch.Text = String.Empty
        End Sub

#End Region

    End Class
End Namespace
