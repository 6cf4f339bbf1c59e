' Builds the key ("CLAV") input fields of the book header at run time from the template field
' definitions, adds them to LayoutControl1 and binds each to the matching column of the header
' table. CreateClaveFields uses drop-down LookUpEdits filled directly from each field's help
' table. CreateClaveFields2 uses ButtonEdits that keep their field definition in Properties.Tag.
' Their key, click and focus handlers read that Tag to open a help search through CLS_PERFORMHELP,
' filtered by CreateFilters from the value of a parent control. Both builders depend on
' _objCLS_IntegradorConfigInfo being set first, and both hide PanelClave when the layout ends up
' empty.
Imports SpreadsheetGear
Imports System.IO
Imports System.Data.SqlClient
Imports xBook.Validations
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.Forms
Partial Public Class xEBC850010
    Inherits eBookGeneralRibbonForm


#Region "Variables"

    Dim WithEvents SplitterControl1 As DevExpress.XtraEditors.SplitterControl
    ''' <summary>
    ''' Integrator configuration that both CreateClaveFields methods read for BookId and ViewId;
    ''' when it is Nothing they only show a message and build no fields.
    ''' </summary>
    Private _objCLS_IntegradorConfigInfo As CLS_IntegradorConfigInfo
    ''' <summary>
    ''' Service URL passed by CreateClaveFields2 to CheckAndGetExternalBookData and to the GetFields
    ''' overload that takes a URL.
    ''' </summary>
    Private _urlServicePredios As String
#End Region


#Region "Properties"


#End Region

    ''' <summary>
    ''' Creates one LookUpEdit per key field that has a help definition, with the help rows as the
    ''' drop-down's own data source.
    ''' </summary>
    Public Sub CreateClaveFields()

        ' This metod is used to create Fields related within this form.
        ' within all related forms.

        Dim tbEstInfo As CLS_TabEstInfo
        Dim achemas As List(Of CLS_Template_Fields)
        Dim book As CLS_BookInfo
        Try


            If Not _objCLS_IntegradorConfigInfo Is Nothing Then

                ' The book is loaded first so that its TemplateId is available when no view is
                ' configured.
                book = (New CLS_Book).GetBook(_objCLS_IntegradorConfigInfo.BookId)

                ' A configured view takes precedence over the book template: ViewId 7 loads the
                ' fields of view 7, while ViewId 0 loads the fields of book.TemplateId.
                If _objCLS_IntegradorConfigInfo.ViewId > 0 Then
                    achemas = CLS_Template_Fields.GetFields(_objCLS_IntegradorConfigInfo.ViewId)
                Else
                    achemas = CLS_Template_Fields.GetFields(book.TemplateId)
                End If
                For Each schema As CLS_Template_Fields In achemas
                    ' Only key fields with a help id greater than zero get an editor; all other
                    ' fields are skipped.
                    If schema.FieldType = "CLAV" Then
                        If schema.HelpId > 0 Then
                            Dim _lookupedit As LookUpEdit
                            Dim tableHelp As DataTable
                            Dim itemLayout As DevExpress.XtraLayout.LayoutItem
                            Dim objHelp As New CLS_HELP

                            tbEstInfo = objHelp.GetHelp(schema.HelpId)
                            Dim strFilter As String = String.Empty
                            ' The help is filtered only when it names a filter (FilterId > 0);
                            ' otherwise an empty filter is passed to GetHelpTable.
                            If tbEstInfo.FilterId > 0 Then
                                strFilter = New CLS_TemplateFilters(tbEstInfo.FilterId).FilterSelection
                            End If

                            _lookupedit = New LookUpEdit
                            ' The editor is named after the field, so a field named CODIGO
                            ' produces the control name lke_CODIGO.
                            _lookupedit.Name = String.Format("lke_{0}", schema.FieldName)
                            _lookupedit.Properties.NullText = String.Format("Buscar {0}...", schema.Description)
                            ' Binds to the header table column named by FieldName, so the header
                            ' table must have a column with that name.
                            _lookupedit.DataBindings.Add("EditValue", BookHeaderXtraUserControlPrincipal.BookDataset.HeaderTable, schema.FieldName)

                            tableHelp = objHelp.GetHelpTable(tbEstInfo, strFilter)
                            _lookupedit.Properties.DataSource = tableHelp
                            ' Removes the RowNumber column before the first column is picked
                            ' below; if the help table has no such column, Remove throws and the
                            ' Catch stops the creation of the remaining fields.
                            tableHelp.Columns.Remove("RowNumber")
                            Dim LookupFieldSize As Integer = IIf(tableHelp.Columns.Count > 1, 1, 0)
                            ' The first remaining column is used both as the text shown and as the
                            ' value stored in the header column.
                            _lookupedit.Properties.DisplayMember = tableHelp.Columns(0).ColumnName
                            _lookupedit.Properties.ValueMember = tableHelp.Columns(0).ColumnName
                            _lookupedit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup

                            ' Each editor gets its own layout item, captioned "Clave " followed by
                            ' the field description.
                            itemLayout = LayoutControl1.AddItem(String.Format("Clave {0}", schema.Description), _lookupedit)
                            ' Mandatory key fields are marked with a red, bold caption.
                            If schema.isMandatory Then
                                itemLayout.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
                                itemLayout.AppearanceItemCaption.Font = New System.Drawing.Font(itemLayout.AppearanceItemCaption.Font, System.Drawing.FontStyle.Bold)
                            End If
                        End If
                    End If
                Next


                ' When no key editor was added, the whole key panel is hidden.
                If LayoutControl1.Items.Count <= 0 Then
                    PanelClave.Visible = False

                End If
            Else
                MessageBox.Show("No se ha definido una configuración para el integrador con id:" & idConfigIntegrador)

            End If
        Catch ex As Exception
            ' Any exception ends the loop, but editors that were already added stay on the layout.
            MessageBox.Show("Se ha producido el siguiente error: " & ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Creates key fields as ButtonEdits that open a help search on demand, rather than loading the
    ''' help rows up front.
    ''' </summary>
    Public Sub CreateClaveFields2()

        ' This metod is used to create Fields related within this form.
        ' within all related forms.

        Dim ButtonEdit1 As ButtonEdit
        Dim achemas As List(Of CLS_Template_Fields)
        Dim tbEstInfo As CLS_TabEstInfo
        Dim book As CLS_BookInfo
        Try


            If Not _objCLS_IntegradorConfigInfo Is Nothing Then
                Dim objBook As New CLS_Book
                book = objBook.GetBook(_objCLS_IntegradorConfigInfo.BookId)
                ' External book data is checked with the service URL before the book's TemplateId
                ' is used to load the fields.
                objBook.CheckAndGetExternalBookData(book, _urlServicePredios)

                If _objCLS_IntegradorConfigInfo.ViewId > 0 Then
                    achemas = CLS_Template_Fields.GetFields(_objCLS_IntegradorConfigInfo.ViewId)
                Else
                    achemas = CLS_Template_Fields.GetFields(_urlServicePredios, book.TemplateId)
                End If
                For Each schema As CLS_Template_Fields In achemas
                    If schema.FieldType = "CLAV" Then
                        If schema.HelpId > 0 Then
                            Dim itemLayout As DevExpress.XtraLayout.LayoutItem

                            ' Only key fields whose SectionType matches this fixed identifier get
                            ' an editor.
                            If CStr(schema.SectionType) = "{B87CE15E-2919-423A-A7A7-E54D50DE5413}" Then
                                Dim objHelp As New CLS_HELP

                                tbEstInfo = objHelp.GetHelp(schema.HelpId)
                                Dim strFilter As String = String.Empty
                                If tbEstInfo.FilterId > 0 Then
                                    strFilter = New CLS_TemplateFilters(tbEstInfo.FilterId).FilterSelection
                                End If

                                ButtonEdit1 = New ButtonEdit
                                ButtonEdit1.Name = String.Format("lke_{0}", schema.FieldName)
                                ButtonEdit1.Properties.NullText = String.Format("Buscar {0}...", schema.Description)
                                ' A non-empty default value is written into the first header row
                                ' before the binding is made, so the editor shows it; it replaces
                                ' whatever value that row already held, and nothing is written
                                ' when the table is missing or has no rows.
                                If Not String.IsNullOrEmpty(schema.DefaultValue) Then
                                    If BookHeaderXtraUserControlPrincipal.BookDataset.HeaderTable IsNot Nothing Then
                                        If BookHeaderXtraUserControlPrincipal.BookDataset.HeaderTable.Rows.Count > 0 Then
                                            BookHeaderXtraUserControlPrincipal.BookDataset.HeaderTable.Rows(0).Item(schema.FieldName) = schema.DefaultValue
                                        End If
                                    End If

                                End If

                                ButtonEdit1.DataBindings.Add("EditValue", BookHeaderXtraUserControlPrincipal.BookDataset.HeaderTable, schema.FieldName)
                                ' The field definition is kept in the Tag so that lke_Enter and
                                ' lke_Browse can recover it from the sender.
                                ButtonEdit1.Properties.Tag = schema
                                ' F4, a double-click and the editor button all lead to the same
                                ' lke_Browse(sender) overload, while Enter and Leave update the
                                ' program message.
                                AddHandler ButtonEdit1.KeyDown, AddressOf lke_KeyDown
                                AddHandler ButtonEdit1.DoubleClick, AddressOf lke_Browse
                                AddHandler ButtonEdit1.ButtonClick, AddressOf lke_Browse
                                AddHandler ButtonEdit1.Enter, AddressOf lke_Enter
                                AddHandler ButtonEdit1.Leave, AddressOf lke_Leave
                                itemLayout = LayoutControl1.AddItem(String.Format("Clave {0}", schema.Description), ButtonEdit1)
                                If schema.isMandatory Then
                                    itemLayout.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
                                    itemLayout.AppearanceItemCaption.Font = New System.Drawing.Font(itemLayout.AppearanceItemCaption.Font, System.Drawing.FontStyle.Bold)
                                End If
                            End If
                        End If

                    End If
                Next


                If LayoutControl1.Items.Count <= 0 Then
                    PanelClave.Visible = False
                End If
            Else
                MessageBox.Show("No se ha definido una configuración para el integrador con id:" & idConfigIntegrador)
            End If
        Catch ex As Exception
            MessageBox.Show("Se ha producido el siguiente error: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' F4 opens the help search; all other keys are left to the editor.
    ''' </summary>
    Private Sub lke_KeyDown(sender As Object, e As KeyEventArgs)

        If e.KeyCode = Keys.F4 Then
            lke_Browse(sender)
        End If

    End Sub


    ''' <summary>
    ''' Matches the DoubleClick and ButtonClick event signature and passes only the sender to the
    ''' one-argument overload.
    ''' </summary>
    Private Sub lke_Browse(sender As Object, e As EventArgs)

        lke_Browse(sender)

    End Sub

    Private Sub lke_Enter(sender As Object, e As EventArgs)
        Dim schema As CLS_Template_Fields

        ' Late-bound access, so the sender must expose Properties.Tag, as the ButtonEdits created
        ' above do.
        schema = sender.Properties.Tag
        If Not schema Is Nothing Then
            SetProgramMessage(String.Format("Clave {0}", schema.Description))
        End If
    End Sub


    ''' <summary>
    ''' Clears the message that lke_Enter set when focus arrived.
    ''' </summary>
    Private Sub lke_Leave(sender As Object, e As EventArgs)
        SetProgramMessage(String.Empty)
    End Sub

    ''' <summary>
    ''' Opens the help search for the editor passed in as sender, using the field definition stored
    ''' in its Tag.
    ''' </summary>
    Private Sub lke_Browse(sender As Object)
        Dim field As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields
        Dim ParentFieldHelp As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields
        Dim strFilter As String = String.Empty

        Try

            field = sender.Properties.Tag

            If Not field Is Nothing Then

                ParentFieldHelp = field

                If ParentFieldHelp.HelpId > 0 Then
                    ' The search runs only when the field has both a help id and a loaded Help
                    ' object with a positive Id.
                    If Not ParentFieldHelp.Help Is Nothing AndAlso ParentFieldHelp.Help.Id > 0 Then
                        ' The filter comes from the value of the field's parent control, or is
                        ' empty when there is none.
                        strFilter = CreateFilters(field)
                        ' Passes the editor itself so that the help can act on it, together with
                        ' the field's Multiple flag, the filter and the current book id.
                        Dim Help As New CLS_PERFORMHELP(sender, ParentFieldHelp.Help, field.Multiple, strFilter, BookHeaderXtraUserControlPrincipal.Book.Id)
                        Help.PerformHelp()
                    End If
                End If
                ParentFieldHelp = Nothing

            End If

        Catch ex As Exception
            ' The error message names the failing method through TargetSite.
            MessageBox.Show(String.Format("Se ha producido el siguiente error en {0} :{1}", ex.TargetSite.Name, ex.Message), "Información del Programa", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a help filter from the current value of the control named by the field's ParentField,
    ''' searched among this control's siblings. Returns an empty string when the field is Nothing,
    ''' has no ParentField or FilterField, no control matches, or any step throws.
    ''' </summary>
    Private Function CreateFilters(ByVal templateField As CLS_Template_Fields) As String
        Dim strFilter As String = String.Empty
        Dim fieldParent As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields
        Dim VgrObject As Object
        Dim ctrlFather As CTRL_BASE
        Dim ctrlParent As CTRL_BASE
        Dim cntrl As Control
        Dim cntrlparent As Control

        Try

            If Not templateField Is Nothing Then

                fieldParent = templateField

                If fieldParent.ParentField <> String.Empty Then

                    If fieldParent.FilterField <> String.Empty Then

                        ' When the parent is a tab page, the search covers the children of every
                        ' control inside the tab page's parent; the Panel branch below searches
                        ' only the parent's direct children.
                        If GetType(TabPage).Equals(Parent.GetType) OrElse GetType(XtraTabPage).Equals(Parent.GetType) Then

                            For Each obj As Object In Parent.Parent.Controls

                                VgrObject = obj

                                For Each ctrl As Control In VgrObject.Controls
                                    cntrl = ctrl
                                    ' Names are compared after trimming and upper-casing, so "
                                    ' codigo" matches CODIGO.
                                    If cntrl.Name.Trim.ToUpper = fieldParent.ParentField.Trim.ToUpper Then
                                        ' The matched control is treated as a CTRL_BASE; if it is
                                        ' not one, the conversion throws and the Catch returns an
                                        ' empty filter.
                                        ctrlFather = cntrl
                                        ' A SEND parent with a help and a numeric value produces
                                        ' an id filter: FilterField MUNICIPIO with value 12 gives
                                        ' "file=''MUNICIPIO'' and id=12".
                                        If ctrlFather.Field.FieldType = "SEND" Then
                                            If ctrlFather.Field.HelpId > 0 Then
                                                If ctrlFather.Editor.EditValue IsNot Nothing Then
                                                    If IsNumeric(ctrlFather.Editor.EditValue) = True Then
                                                        strFilter = String.Format("file=''{0}'' and id={1}", templateField.FilterField, ctrlFather.Editor.EditValue)

                                                        Return strFilter

                                                    End If
                                                End If

                                            End If

                                        End If
                                        ' In every other case the trimmed value is compared as
                                        ' text, and each single quote is turned into four: a value
                                        ' of "O'Neil " gives "MUNICIPIO=''O''''Neil''". A Nothing
                                        ' value makes ToString throw, which ends in the Catch.
                                        strFilter = String.Format("{0}=''{1}''", templateField.FilterField, ctrlFather.Editor.EditValue.ToString.Trim.Replace("'", "''''"))

                                        Return strFilter
                                    End If
                                Next
                            Next
                        ElseIf GetType(Panel).Equals(Parent.GetType) OrElse GetType(XtraScrollableControl).Equals(Parent.GetType) Then
                            For Each ctrl As Control In Parent.Controls
                                cntrlparent = ctrl
                                If cntrlparent.Name.Trim.ToUpper = fieldParent.ParentField.Trim.ToUpper Then
                                    ctrlParent = cntrlparent
                                    If ctrlParent.Field.FieldType = "SEND" Then
                                        If ctrlParent.Field.HelpId > 0 Then
                                            If ctrlParent.Editor.EditValue IsNot Nothing Then
                                                If IsNumeric(ctrlParent.Editor.EditValue) = True Then
                                                    strFilter = String.Format("file=''{0}'' and id={1}", templateField.FilterField, ctrlParent.Editor.EditValue)
                                                    Return strFilter

                                                End If
                                            End If

                                        End If

                                    End If
                                    strFilter = String.Format("{0}=''{1}''", templateField.FilterField, ctrlParent.Editor.EditValue.ToString.Trim.Replace("'", "''''"))

                                    Return strFilter
                                End If
                            Next

                        End If

                    End If

                Else
                    Return String.Empty
                End If

            Else
                Return String.Empty
            End If

            ' Reached when ParentField and FilterField are set but no sibling control has the
            ' parent field's name, or the parent is none of the four container types.
            fieldParent = Nothing
            Return String.Empty
        Catch ex As Exception
            MessageBox.Show("Se ha producido el siguiente error en " & ex.TargetSite.Name & " :" & ex.Message, "Información del Programa", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return String.Empty
        End Try


    End Function

End Class
End Namespace
