' Runs a one-time setup of eBook definitions when the form is first shown. After the user
' confirms, it updates three fixed books, then reads book names from an embedded resource. For
' each name it creates or refreshes the Config_bloq record, the template and the template's field
' list. Load arms a flag that Activated consumes, and the form disposes and closes itself once the
' work is done. ConfigureBooks drives the list, BuildBook chooses between the create and refresh
' paths, BuildTemplate rebuilds fields from catalog column metadata, and CreateFieldsFecha handles
' the date table and the Config_bloq row.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Common
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.GLOBAL
Imports System.IO
Imports System.Text

Public Class frmEspiritBooks

    ''' <summary>
    ''' Set in Load and cleared on the first Activated, so the confirmation and the whole process
    ''' run once even though Activated fires each time the form regains focus.
    ''' </summary>
    Private confirmado As Boolean = False

    Public Sub New()

        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub


    Private Sub frmEspiritBooks_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Try

            ' Arms the one-shot flag read by frmEspiritBooks_Activated.
            Me.confirmado = True  'para ver activado à desactivado

        Catch ex As Exception

            MessageBox.Show("Error activando ventana<br>" & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Shows the confirmation once. On Yes it shows the progress panel and runs ConfigureBooks,
    ''' otherwise it reports that nothing was done; either way the form then disposes and closes.
    ''' </summary>
    Private Sub frmEspiritBooks_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated

        Try

            If Me.confirmado Then

                ' Cleared before the message box is shown because closing the box re-activates the
                ' form; without this the prompt would appear again.
                Me.confirmado = False

                If MessageBox.Show("¿Asegurese de tener cerradas todas las bases de datos que contengan documentos y de tener una copia de respaldo?.", String.Empty, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then


                    Me.pnlPrinicpal.Visible = True

                    ' The bar starts at 50 and BuildBook adds 10 per book, so 4000 leaves room for
                    ' 395 books; past that, setting Value above Maximum throws, and BuildBook's
                    ' catch reports it and skips that book.
                    Me.pgbMensaje.Maximum = 4000
                    Me.lblMensaje.Text = "Inicializando proceso..."
                    Me.pgbMensaje.Value = 50

                    ' Lets the panel and label repaint before the long synchronous work that
                    ' follows on the UI thread.
                    Application.DoEvents()

                    Me.ConfigureBooks()

                    MessageBox.Show("Se ha concluido el proceso.", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)

                Else

                    MessageBox.Show("No se ha realizado el proceso", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If

                ' Reached whether or not the user confirmed, so the form is only ever shown for
                ' this single run.
                Me.Dispose()
                Me.Close()

            End If

        Catch ex As Exception
            MessageBox.Show("Esta ventana se cerrara debido a que hubo un error activandola <br>" & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Runs UpdateModuleBooks first. It then writes the embedded resource text to a temporary
    ''' ConfigureBooks.csv, reads it back line by line and calls BuildBook once per line with the
    ''' first semicolon-separated field as the book name, deleting the file after the loop.
    ''' </summary>
    Private Sub ConfigureBooks()

        Dim strPath As String, StrContent As String
        Try

            Me.UpdateModuleBooks()

            StrContent = My.Resources.cfgEspiritBooks

            ' CurrentDirectory is the process's working directory, which can differ from the
            ' executable's folder.
            strPath = System.Environment.CurrentDirectory & "\ConfigureBooks.csv"


            ' File.Create overwrites any existing file of that name.
            Dim textW As FileStream = File.Create(strPath)

            ' GetBytes does not emit a byte-order mark even though the encoding is built with
            ' True; only GetPreamble returns it.
            Dim IntoTextW As Byte() = New UTF8Encoding(True).GetBytes(StrContent)
            textW.Write(IntoTextW, 0, IntoTextW.Length)
            textW.Close()

            Dim textR As New StreamReader(strPath)

            ' The line count bounds the loop together with EndOfStream; for an unchanged file both
            ' stop at the same point.
            Dim intTotal As Integer = File.ReadAllLines(strPath).Length 'total de lineas

            Dim sData() As String
            Dim sDocName As String
            Dim sStatus As String
            Dim intIndex As Integer = 1

            Do While intIndex <= intTotal And Not textR.EndOfStream

                ' A line "Libro;A" gives sData = {"Libro", "A"}; a blank line gives {""}, and the
                ' empty name still reaches BuildBook.
                sData = textR.ReadLine.ToString.Trim.Split(";")

                sDocName = sData(0).ToString.Trim

                ' The second field is read only when a line has exactly two fields.
                If sData.Length = 2 Then
                    sStatus = sData(1).ToString.Trim

                End If


                Me.BuildBook(sDocName, Me.pgbMensaje, Me.lblMensaje)

                intIndex += 1

            Loop

            textR.Close()

            File.Delete(strPath)


        Catch ex As Exception
            MessageBox.Show("Ventana cerrada debido a que hubo un error en generar archivo temporal con info de los eBooks<br>" & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Looks the book up by name. If none exists, it finds or creates a template of that name and
    ''' inserts a Config_bloq record whose returned id becomes the book Id. It then builds the
    ''' template fields, logs missing companion tables, recreates the date table and creates the
    ''' detail table. If the book exists, it is flagged as an eBook module record, its date table
    ''' and template record are refreshed and its fields rebuilt. Exceptions are shown and the
    ''' caller moves on to the next book.
    ''' </summary>
    Private Sub BuildBook(ByVal bookName As String, ByVal pgbProgreso As ProgressBar, ByVal lblMensaje As Label)

        Dim oCnfDoc As CLS_BookInfo
        Try
            'incrementar barrras
            If pgbProgreso IsNot Nothing AndAlso lblMensaje IsNot Nothing Then
                pgbProgreso.Value = pgbProgreso.Value + 10
                lblMensaje.Text = "Configirando doc: " & bookName

                Application.DoEvents()

            End If

            Dim oCnfDocD As New CoreFoundation.eBook.BusinessLayer.CLS_Book
            Dim info As CLS_BookInfo = New CLS_BookInfo
            Dim oInfo As CLS_BookInfo = Nothing

            oCnfDoc = info

            oCnfDoc = oInfo

            ' Nothing from GetBook selects the creation path below; a returned book selects the
            ' refresh path.
            oCnfDoc = oCnfDocD.GetBook(bookName)

            If oCnfDoc Is Nothing Then
                Dim intIndex As Integer = 0
                Dim oTemplate As New CoreFoundation.eBook.BusinessLayer.CLS_Template(bookName)

                ' An Id of 0 after loading by name is treated as no template. A CLS_CONF_DOC
                ' record is then inserted and the template reloaded by the id that Insert returns.
                If oTemplate IsNot Nothing AndAlso oTemplate.Id = 0 Then
                    'crear template de eBook
                    Dim oCnfDoc1 As New CLS_CONF_DOC With {.Desc_Doc = bookName, .Estatus = "A"c, .Version = "1",
                                                          .Alto_Pnlenc = 256, .Tipo_Doc = CLS_TemplateInfo.eType.DeModulo}

                    intIndex = oCnfDoc1.Insert()
                    oTemplate = New CoreFoundation.eBook.BusinessLayer.CLS_Template(intIndex)

                Else
                    intIndex = oTemplate.Id
                End If

                'insertar en config_bloq
                Dim oConfBloqD As New CLS_Conf_Bloq

                ' TemplateId links the new book record to the template found or inserted above.
                oCnfDoc = New CLS_BookInfo

                oCnfDoc.Description = bookName
                oCnfDoc.HeaderTableName = bookName
                oCnfDoc.Name = bookName
                oCnfDoc.TemplateId = intIndex

                oCnfDoc.IsForModule = True
                oCnfDoc.ModuleName = "eBook"


                Dim intBloq As Integer = 0

                ' The value returned by Insert becomes the book's Id and later the number in the
                ' detail template name.
                intBloq = oConfBloqD.Insert(oCnfDoc)

                oCnfDoc.Id = intBloq

                Me.BuildTemplate(oTemplate, oCnfDoc)

                Dim tableLog As String = "Tablas creadas: "

                Dim objTabHeader As DataTable
                Dim objTabDet As DataTable
                Dim objTabArchivos As DataTable

                Dim objParams As New Hashtable

                objParams.Add("@docName", bookName)

                ' Runs on the system connection, unlike the sys.tables checks below, which use the
                ' book connection.
                objTabHeader = SqlHelper.GetTableFromStoredProcedure("[dbo].[procConsultarCamposHeredados]", objParams, CONFIG.SystemConnectionString)

                If objTabHeader IsNot Nothing AndAlso objTabHeader.Rows.Count > 0 Then

                    ' An empty filter makes Select return every row, here sorted by TableName, so
                    ' whenever the procedure returns rows the log gets the "[Tablas heredadas]"
                    ' prefix.
                    Dim drResult As DataRow() = objTabHeader.Select(String.Empty, "TableName ASC")

                    If Not drResult Is Nothing AndAlso drResult.Length > 0 Then

                        tableLog = "[Tablas heredadas]" & tableLog

                    Else

                        tableLog = "[Secciones Heredades y new tables]" & tableLog

                    End If

                End If

                ' In LIKE the underscore matches any single character, so names with another
                ' character in that position also match; no rows appends "[Tab_det]" to the log.
                objTabDet = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("SELECT * FROM sys.tables st WHERE Name LIKE '" & SqlText(bookName) & "_det' ", LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)

                If objTabDet Is Nothing OrElse objTabDet.Rows.Count <= 0 Then

                    tableLog = tableLog + "[Tab_det]"
                End If

                objTabArchivos = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("SELECT * FROM sys.tables st WHERE Name LIKE '" & SqlText(bookName) & "_files' ", LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)

                If objTabArchivos Is Nothing OrElse objTabArchivos.Rows.Count <= 0 Then

                    ' Unlike the detail tag, this one is placed at the front of the log text.
                    tableLog = "[Tab_files]" + tableLog
                End If

                Dim objTabFecha As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("SELECT * FROM sys.tables st WHERE Name LIKE '" & SqlText(bookName) & "_fecha' ", LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)

                If objTabFecha IsNot Nothing AndAlso objTabFecha.Rows.Count > 0 Then

                    ' The existing date table is dropped first so that CreateFieldsFecha can
                    ' recreate it. This happens only when the table already exists and the book
                    ' is not one that CreateFieldsFecha skips.
                    If Array.IndexOf(New String() {"Agenda", "doc_kardex", "Tareas", "FechasVisibles", "Prestamo", "doc_minuta"}, oCnfDoc.Name.ToString.Trim) < 0 Then
                        ' tableLog follows "--", so it travels as an SQL comment in the batch and
                        ' does not change what runs.
                        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("DROP TABLE [" & SqlName(bookName) & "_fecha]; -- " & tableLog, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)
                    End If

                    ' The table was just dropped, so CreateFieldsFecha finds no date table and
                    ' skips its own drop; for the excluded names it does nothing at all.
                    Me.CreateFieldsFecha(oCnfDoc)

                End If


                ' With an intBloq of 57 this gives "[Template_BookTemplate_57]", passed to
                ' CreateTabDet together with the template id.
                Dim strTemplate As String = String.Format("[Template_BookTemplate_{0}]", intBloq)

                Dim oMaestra As New CLS_MAESTRA

                oMaestra.CreateTabDet(strTemplate, intIndex)

            Else

                Dim oConfBloqD As New CLS_Conf_Bloq

                ' The module flags are set on every run, so rerunning the process reapplies them
                ' to existing books.
                oCnfDoc.IsForModule = True
                oCnfDoc.ModuleName = "eBook"
                oConfBloqD.Update(oCnfDoc)

                ' Uses the stored HeaderTableName rather than the list name, so the check follows
                ' the book's own table.
                Dim objTabFecha As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("SELECT * FROM sys.tables st WHERE Name LIKE '" & SqlText(oCnfDoc.HeaderTableName) & "_fecha' ", LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)

                If objTabFecha IsNot Nothing AndAlso objTabFecha.Rows.Count > 0 Then

                    ' Only called when a date table exists; on this path a book without one gets
                    ' none created.
                    Me.CreateFieldsFecha(oCnfDoc)

                End If

                Dim oTemplate As New CoreFoundation.eBook.BusinessLayer.CLS_Template(oCnfDoc.TemplateId)

                ' An Id of 0 means the stored TemplateId found no template, and then the template
                ' record and its fields are left untouched.
                If oTemplate IsNot Nothing AndAlso oTemplate.Id > 0 Then

                    ' Setting Cve_Doc to the template id makes Update target the existing record;
                    ' Estatus and Alto_Pnlenc are not set here, unlike on insert.
                    Dim oCnfDoc1 As New CLS_CONF_DOC With {.Cve_Doc = oTemplate.Id, .Desc_Doc = oTemplate.Description, .Version = "1",
                                                          .Tipo_Doc = CLS_TemplateInfo.eType.DeModulo}
                    oCnfDoc1.Update()

                    Me.BuildTemplate(oTemplate, oCnfDoc)

                End If

            End If

        Catch ex As Exception
            MessageBox.Show("Error en BuildBook <br>" & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes the template's rows in Template_Fields, Template_core_Campos and
    ''' TAB_DOCADDHOC_CAMPO, then reads the columns of the header and detail "$user_defined_value"
    ''' tables from the catalog. Each column outside a reserved list becomes a header ("E") or
    ''' detail ("D") field, and the template is saved. Nothing happens when either argument is
    ''' Nothing.
    ''' </summary>
    Private Sub BuildTemplate(ByVal template As CoreFoundation.eBook.BusinessLayer.CLS_Template, ByVal oCnfDoc As CLS_BookInfo)

        Dim oTemplateCoreS As CLS_Template_Fields
        Dim sCampo As String
        Dim strTipoCampo As String
        Dim strCoreType As String
        Dim objTemplFields As DataTable = Nothing
        Dim objTemplCoreS As DataTable = Nothing
        Dim intPosY As Integer = 0

        Try

            If template IsNot Nothing AndAlso oCnfDoc IsNot Nothing Then

                'limiar campo 
                template.Fields.Clear()

                ' The in-memory list is cleared above and the stored rows here, so Save at the end
                ' writes only the freshly built fields; the three deletes run as one batch keyed
                ' by the template id.
                SqlHelper.ExecuteNonQuery("DELETE FROM Template_Fields WHERE idTemplate = " & template.Id & ";" &
                                          "DELETE FROM Template_core_Campos WHERE Cve_Doc = " & template.Id & ";" &
                                          " DELETE FROM TAB_DOCADDHOC_CAMPO WHERE Cve_Doc = " & template.Id & ";", LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)


                ' Length is in characters: -1 (max types) becomes 99999 and nvarchar/nchar byte
                ' lengths are halved, so nvarchar(50) with max_length 100 reports 50. Only tables
                ' and views (U, V) match; the loops below use a fixed Length of 50 instead.
                objTemplFields = SqlHelper.ExecuteDatatable("SELECT so.[name] AS [TableName], sic.[name] AS [Field], st.[name] AS [NewType], CAST(CASE WHEN sic.max_length = -1 THEN 99999 ELSE CASE WHEN st.[name] IN (N'nvarchar', N'nchar') AND sic.max_length > 0 THEN (sic.max_length / 2) ELSE sic.max_length END END AS int) AS [Length]" &
                                                            " FROM sys.[objects] AS [so]" &
                                                            " INNER JOIN sys.[schemas] AS [ss] ON [ss].[schema_id] = [so].[schema_id]" &
                                                            " INNER JOIN sys.[columns] AS [sic] ON [sic].[object_id] = [so].[object_id]" &
                                                            " INNER JOIN sys.[types] AS [st] ON [st].[user_type_id] = [sic].[user_type_id]" &
                                                            " WHERE [so].[name] ='" + SqlText(oCnfDoc.HeaderTableName) + "$user_defined_value' AND [so].[type] in (N'U', N'V')" &
                                                      " Order by [Field]", LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)


                ' Same query for the detail table name; when no such table exists the result has
                ' no rows and no detail fields are added.
                objTemplCoreS = SqlHelper.ExecuteDatatable("SELECT so.[name] AS [TableName], sic.[name] AS [Field], st.[name] AS [NewType], CAST(CASE WHEN sic.max_length = -1 THEN 99999 ELSE CASE WHEN st.[name] IN (N'nvarchar', N'nchar') AND sic.max_length > 0 THEN (sic.max_length / 2) ELSE sic.max_length END END AS int) AS [Length]" &
                                                 " FROM sys.[objects] AS [so]" &
                                                 " INNER JOIN sys.[schemas] AS [ss] ON [ss].[schema_id] = [so].[schema_id]" &
                                                 " INNER JOIN sys.[columns] AS [sic] ON [sic].[object_id] = [so].[object_id]" &
                                                 " INNER JOIN sys.[types] AS [st] ON [st].[user_type_id] = [sic].[user_type_id]" &
                                                 " WHERE [so].[name] ='" + SqlText(oCnfDoc.DetailTableName) + "$user_defined_value' AND [so].[type] in (N'U', N'V')" &
                                                 " Order by [Field]", LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)


                '----- CAMPOS PREDETERMINADOS Y FECHAS ------------
                '----------------------------------------------

                Dim StrName As String
                ' Reset to True for each kept column because the UNIQUEIDENTIFIER case sets it
                ' False to leave that column out.
                Dim blnExistFields As Boolean


                ' A Nothing table here makes the loop throw; the catch reports it and Save is not
                ' reached.
                For Each dtRow As DataRow In objTemplFields.Rows

                    StrName = dtRow("Field").ToString.Trim.ToUpper
                    strTipoCampo = dtRow("NewType").ToString.Trim.ToUpper


                    ' Names are upper-cased before comparison, so the reserved list matches
                    ' regardless of the column's case.
                    If Not (StrName = "NOMBRE" Or StrName = "CVEDOC" Or StrName = "CVE_COL" Or StrName = "IDTIPODEDOCUMENTO" Or StrName = "ORDEN" _
                        Or StrName = "TEMPLATEFIELDHOSTEDID" Or StrName = "IDDOC" Or StrName = "FORMULA" Or StrName = "FECHAREGISTROCREADOCUMENTO" _
                                    Or StrName = "CATEGORIA" Or StrName = "VALIDACIONES") Then

                        blnExistFields = True

                        oTemplateCoreS = New CLS_Template_Fields

                        ' Header fields are stacked at X = 5: the first kept column sits at Y 20,
                        ' the second at 40, and TabIndex follows Y so tab order matches vertical
                        ' order.
                        intPosY = intPosY + 20

                        oTemplateCoreS.Coord_X = 5
                        oTemplateCoreS.Coord_Y = intPosY
                        oTemplateCoreS.Description = StrName
                        oTemplateCoreS.Documentation = StrName
                        oTemplateCoreS.FieldName = StrName
                        oTemplateCoreS.Hide = False
                        oTemplateCoreS.isMandatory = False
                        oTemplateCoreS.Length = 50
                        oTemplateCoreS.Letter = String.Empty
                        oTemplateCoreS.Read_Only = False
                        oTemplateCoreS.SectionType = "E"c
                        oTemplateCoreS.TabIndex = intPosY
                        oTemplateCoreS.Width = 200

                        sCampo = strTipoCampo.ToString.Trim.ToUpper

                        Select Case sCampo

                            Case "IMAGE", "VARBINARY", "BINARY", "TIMESTAMP", "ROWVERSION"
                                oTemplateCoreS.FieldType = "Image"

                            Case "VARCHAR", "NVARCHAR", "CHAR", "NCHAR"

                                oTemplateCoreS.FieldType = "String"

                                ' Mid on a name shorter than the count returns the whole name, so
                                ' "CO" is not taken as "COM". String columns such as "COMENTARIO"
                                ' or "VALOR1" get "VALOR" instead of "String".
                                If (Mid(StrName, 1, 3).ToString.Trim.ToUpper = "COM") Or (Mid(StrName, 1, 5).ToString.Trim.ToUpper = "VALOR") Then
                                    oTemplateCoreS.FieldType = "VALOR"

                                End If

                            Case "DATETIME"

                                oTemplateCoreS.FieldType = "Date"

                            Case "BIT"
                                oTemplateCoreS.FieldType = "Boolean"

                            Case "UNIQUEIDENTIFIER"
                                ' Leaves the column out, since blnExistFields is checked before
                                ' adding.
                                blnExistFields = False

                            Case Else
                                ' For any other SQL type, such as int, the message is shown but
                                ' blnExistFields stays True, so the field is still added with no
                                ' FieldType assigned here.
                                MessageBox.Show("No se puede generar el campo : " & strTipoCampo.ToString.Trim.ToUpper)

                        End Select

                        If blnExistFields Then
                            template.Fields.Add(oTemplateCoreS)
                        End If

                    End If

                Next

                'SECCION DETALLE 

                Dim oTemplateCoreD As CLS_Template_Fields
                Dim strCoreName As String

                For Each dtRow As DataRow In objTemplCoreS.Rows

                    strCoreName = dtRow("Field").ToString.Trim.ToUpper
                    strCoreType = dtRow("NewType").ToString.Trim.ToUpper

                    ' The detail list also skips IDSECCION and TEXTO. Unlike the header list, it
                    ' keeps IDDOC, FECHAREGISTROCREADOCUMENTO, CATEGORIA and VALIDACIONES.
                    If Not (strCoreName = "IDSECCION" Or strCoreName = "CVEDOC" Or strCoreName = "NOMBRE" Or strCoreName = "CVE_COL" _
                            Or strCoreName = "IDTIPODEDOCUMENTO" Or strCoreName = "ORDEN" Or strCoreName = "FORMULA" Or strCoreName = "TEMPLATEFIELDHOSTEDID" Or strCoreName = "TEXTO") Then

                        blnExistFields = True

                        oTemplateCoreD = New CLS_Template_Fields

                        ' Every detail field shares X 0, Y 0 and TabIndex 5; no placement is
                        ' computed for them.
                        oTemplateCoreD.Coord_X = 0
                        oTemplateCoreD.Coord_Y = 0
                        oTemplateCoreD.Description = strCoreName
                        oTemplateCoreD.FieldName = strCoreName
                        oTemplateCoreD.Hide = False
                        oTemplateCoreD.isMandatory = False
                        oTemplateCoreD.Length = 50
                        oTemplateCoreD.Letter = String.Empty
                        oTemplateCoreD.Read_Only = False
                        oTemplateCoreD.SectionType = "D"c
                        oTemplateCoreD.TabIndex = 5
                        oTemplateCoreD.Width = 112

                        sCampo = strCoreType.ToString.Trim.ToUpper

                        Select Case sCampo

                            Case "IMAGE", "VARBINARY", "BINARY", "TIMESTAMP", "ROWVERSION"
                                oTemplateCoreD.FieldType = "Image"

                            Case "VARCHAR", "NVARCHAR", "CHAR", "NCHAR"
                                ' Detail string columns always get "String"; the COM/VALOR rule
                                ' applies only to header fields.
                                oTemplateCoreD.FieldType = "String"

                            Case "DATETIME"

                                oTemplateCoreD.FieldType = "Date"

                            Case "BIT"
                                oTemplateCoreD.FieldType = "Boolean"

                            Case "UNIQUEIDENTIFIER"
                                blnExistFields = False

                            Case Else

                                MessageBox.Show("No se puede generar el campo : " & strCoreType.ToString.Trim.ToUpper)

                        End Select

                        If blnExistFields Then
                            template.Fields.Add(oTemplateCoreD)
                        End If

                    End If

                Next

                ' Persists the field list built above for this template.
                template.Save()

            End If

        Catch ex As Exception
            MessageBox.Show("Ventana cerrada debido a que hubo un error creando Template de eBook <br>" & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Skips the excluded book names. Otherwise it drops an existing
    ''' "&lt;HeaderTableName&gt;_fecha" table and runs a batch built from the header table name and
    ''' the book Id. It then makes sure Config_bloq, on the system connection, has a row for that
    ''' Id, inserting one flagged as an eBook module when missing.
    ''' </summary>
    Private Sub CreateFieldsFecha(ByVal book As CLS_BookInfo)

        Dim objResult As DataTable
        Dim intId As Integer

        Try

            'Agenda, Kardex, Tareas, Fechas Visibles, prestamo, memorandum  

            If Not (book.Name.ToString.Trim = "Agenda" Or book.Name.ToString.Trim = "doc_kardex" Or book.Name.ToString.Trim = "Tareas" _
             Or book.Name.ToString.Trim = "FechasVisibles" Or book.Name.ToString.Trim = "Prestamo" _
             Or book.Name.ToString.Trim = "doc_minuta") Then

                ' BuildBook's drop check uses the same name list, so both lists must match for a
                ' listed book's date table to stay untouched.
                objResult = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("SELECT * FROM sys.tables st WHERE Name LIKE '" & SqlText(book.HeaderTableName) & "_fecha' ", LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)

                If objResult IsNot Nothing Then

                    If objResult.Rows.Count > 0 Then

                        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("DROP TABLE [" & SqlName(book.HeaderTableName) & "_fecha];", LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)

                    End If

                End If

                ' The book's Id is written into the batch text as the default value of a Cve_Col
                ' column.
                LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("SELECT * INTO [" & SqlName(book.HeaderTableName) & ";" &
                                                                   " ALTER TABLE ADD Cve_Col INT NOT NULL DEFAULT " & book.Id & ";" &
                                                                   " ", LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)

                objResult = Nothing

                Dim strQuery As String = "SELECT * FROM Config_bloq WHERE Cve_Col = '"
                intId = book.Id

                ' Cve_Col is compared as a quoted literal built from the Id, so Id 57 gives
                ' Cve_Col = '57'.
                objResult = LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(strQuery & intId.ToString.Trim & "'", LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)

                ' A Nothing result skips the insert too; only an empty result inserts.
                If objResult IsNot Nothing AndAlso objResult.Rows.Count = 0 Then

                    Dim strSql As String = String.Empty
                    Dim strInsert As String = "INSERT INTO Config_bloq (Cve_Col, Name) VALUES ('"
                    intId = book.Id

                    ' For Id 57 and header table Libro this gives INSERT INTO Config_bloq
                    ' (Cve_Col, Name) VALUES ('57', 'Libro'); the two UPDATEs join the same batch.
                    strSql = strSql & strInsert & intId.ToString.Trim & "', '" & SqlText(book.HeaderTableName.ToString.Trim) & "');"

                    LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteNonQuery(strSql &
                                                                   " UPDATE Config_bloq SET IsForModule = 1 WHERE Cve_Col = " & book.Id & ";" &
                                                                   " UPDATE Config_bloq SET ModuleName = 'eBook' WHERE Name LIKE '" & SqlText(book.HeaderTableName.ToString.Trim) &
                                                                   "' AND Cve_Col = " & book.Id & ";", LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                End If

            End If

        Catch ex As Exception
            MessageBox.Show("Error en procto para actualizado campos predefinidos achivoestado,categoria ,... <br>" & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Fetches the books with ids 184, 26 and 83. Each one found is renamed "eBook_&lt;id&gt;", set
    ''' active and flagged as an eBook module record. All three share one Try, so an exception on
    ''' one skips those after it.
    ''' </summary>
    Private Sub UpdateModuleBooks()

        Dim oCnfDocD As New CoreFoundation.eBook.BusinessLayer.CLS_Book
        Dim oCnfDoc As New CLS_BookInfo

        Try

            Dim oInfo As CLS_BookInfo = Nothing

            oCnfDoc = oInfo

            oCnfDoc = oCnfDocD.GetBook(184)

            If oCnfDoc IsNot Nothing Then

                Dim oConfBloqD As New CLS_Conf_Bloq

                oCnfDoc.Name = "eBook_184"
                oCnfDoc.Status = CLS_BookInfo.eStatus.Activo
                oCnfDoc.IsForModule = True
                oCnfDoc.ModuleName = "eBook"
                oConfBloqD.Update(oCnfDoc)

            End If

            oCnfDoc = Nothing

            oCnfDoc = oCnfDocD.GetBook(26)

            If oCnfDoc IsNot Nothing Then

                Dim oConfBloqD As New CLS_Conf_Bloq

                oCnfDoc.Name = "eBook_26"
                oCnfDoc.Status = CLS_BookInfo.eStatus.Activo
                oCnfDoc.IsForModule = True
                oCnfDoc.ModuleName = "eBook"
                oConfBloqD.Update(oCnfDoc)

            End If

            oCnfDoc = Nothing

            oCnfDoc = oCnfDocD.GetBook(83)

            If oCnfDoc IsNot Nothing Then

                Dim oConfBloqD As New CLS_Conf_Bloq

                oCnfDoc.Name = "eBook_83"
                oCnfDoc.Status = CLS_BookInfo.eStatus.Activo
                oCnfDoc.IsForModule = True
                oCnfDoc.ModuleName = "eBook"
                oConfBloqD.Update(oCnfDoc)

            End If

        Catch ex As Exception
            MessageBox.Show("Error actualizando eBooks <br>" & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Doubles single quotes for use inside an SQL string literal, so Libro's becomes Libro''s;
    ''' Nothing becomes an empty string.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String

        Return If(value, String.Empty).Replace("'", "''")

    End Function

    ''' <summary>
    ''' Doubles closing brackets for use inside a bracketed identifier, so a]b becomes a]]b and
    ''' [a]]b] names the table a]b.
    ''' </summary>
    Private Shared Function SqlName(ByVal value As String) As String

        Return If(value, String.Empty).Replace("]", "]]")

    End Function
End Class
