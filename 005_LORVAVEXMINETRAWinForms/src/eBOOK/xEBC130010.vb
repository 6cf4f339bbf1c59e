' Lets the user create an eBook record, or edit one when the form is built with a CLS_BookInfo, by
' choosing a project and a book name and saving through CLS_Book. The pickers fill _project, db
' and Description. The save button runs CrearEditarBook, which first calls ValidaciónIngresoDatos
' to resolve the project from the typed text, reload db and look up _BookId, and only then builds
' the table names from _BookId and the project's eBook database. Load, the project picker and the
' save button clear bEnableEvents while they run and ignore events that arrive while it is
' cleared.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Corp.BusinessLayer
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.Funciones
Imports LORVAVEX.EVRERA.Windows
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects

Namespace eBOOK
Public Class xEBC130010

    ''' <summary>
    ''' Inicializa la estructura
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()


    End Sub

    ''' <summary>
    ''' Inicializa la estructura
    ''' </summary>
    Public Sub New(bookInfo As CLS_BookInfo)

        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        ' A non-Nothing bookInfo puts the form in edit mode: CrearEditarBook then saves under this
        ' book's Id instead of creating a new record.
        Me.bookInfo = bookInfo
        LlenarDatosEditar()

    End Sub

    ''' <summary>
    ''' Project list, loaded lazily by whichever runs first of the project picker or validation, and
    ''' then reused by both.
    ''' </summary>
    Dim _projects As List(Of LORVAVEX.MINETRA.CoreFoundation.PRILAZA_NET.EntityObjects.CLS_ProjectInfo)
    Dim _project As LORVAVEX.MINETRA.CoreFoundation.PRILAZA_NET.EntityObjects.CLS_ProjectInfo
    ''' <summary>
    ''' Set only by ValidaciónIngresoDatos and read by CrearEditarBook to get the header and detail
    ''' table names, so validation must run before those lookups.
    ''' </summary>
    Dim _BookId As Integer
    ''' <summary>
    ''' Connection strings of the current project, reloaded whenever _project changes (edit preload,
    ''' picker, validation).
    ''' </summary>
    Dim db As CLS_Config99
    ''' <summary>
    ''' Filled by the book help in BE_libro_ButtonClick or by the edit preload, and copied into the
    ''' saved book.
    ''' </summary>
    Dim Description As String
    Public bookInfo As CLS_BookInfo

    ''' <summary>
    ''' Permite crear el eBook
    ''' </summary>
    Private Sub CrearEditarBook()
        Dim _proyecto As New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo

        Try
            'verifica que se esten ingresando los datos necesarios
            If ValidaciónIngresoDatos() = True Then

                'nombre del libro = Concat(id del proyecto, ".", nombre del libro.Trim)
                _proyecto.Name = $"{_project.Id}.{BE_libro.Text.Trim()}"
                _proyecto.sobrenombre = TE_libro.Text
                _proyecto.Description = Description
                ' The template and the initial folio are fixed at 1 for every book saved here.
                _proyecto.TemplateId = 1
                _proyecto.InitialFolio = 1
                Dim objMaestra As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_MAESTRA With {.ConnectionString = db.SystemConnectionString}
                ' Both table names come from the row found for _BookId, so a book with a different
                ' name can point at the same tables.
                Dim strHeaderName = objMaestra.GetHeaderTableName(_BookId)
                Dim strDetailName = objMaestra.GetDetailTableName(_BookId)
                ' Example: eBook database EB01 and header table H1 give "[EB01].dbo.[H1]"; the
                ' brackets let names with spaces or reserved words pass.
                _proyecto.HeaderTableName = $"[{_project.EbookDatabase}].dbo.[{strHeaderName}]"
                _proyecto.DetailTableName = $"[{_project.EbookDatabase}].dbo.[{strDetailName}]"
                _proyecto.projectId = _project.Id
                Dim _BusinessBook = New CLS_Book()
                'verifica que el proyecto no exista
                Dim verificar_proyecto = _BusinessBook.ChkifBookExists(_proyecto.Name)
                If verificar_proyecto Then
                    ' The Id of the book that already holds the name is kept so that the edit
                    ' check below can tell the same book from another one.
                    _proyecto.Id = _BusinessBook.GetId(_proyecto.Name)
                End If
                If bookInfo IsNot Nothing Then
                    ' Example: editing book 5 whose name is still held by book 5 gives False, so
                    ' the save goes ahead; a name held by book 9 keeps True and blocks it.
                    verificar_proyecto = verificar_proyecto AndAlso _proyecto.Id <> bookInfo.Id
                    _proyecto.Id = bookInfo.Id
                End If

                ' When creating, an existing name stops the save with mensaje3. When editing
                ' (bookInfo set), only a name held by another book stops it, and the edited
                ' book's Id goes into Save with the book.
                If Not verificar_proyecto Then
                    ' The current folio is reset to 1 on every save, including an edit.
                    _proyecto.ActualFolio = 1

                    Dim _id = _BusinessBook.Save(_proyecto)
                    ' Save reports failure through a non-positive Id; only a positive Id closes
                    ' the form.
                    If _id > 0 Then
                        _proyecto.Id = _id
                        MessageBox.Show(My.Resources.mensaje4, "Crear eBook", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Me.Dispose()
                    Else
                        MessageBox.Show(My.Resources.mensaje5, "Crear eBook", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                Else
                    MessageBox.Show(My.Resources.mensaje3, "Crear eBook", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

                ' Reached only after a save attempt; the duplicate-name branch leaves earlier
                ' through Exit Sub.
                _proyecto = Nothing
            End If
        Catch ex As Exception
            ' The error is wrapped with mensaje6 and reaches bBusquedas_ItemClick, which shows it.
            Throw New Exception(String.Format(My.Resources.mensaje6, ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Permite validar los datos ingresados
    ''' </summary>
    Private Function ValidaciónIngresoDatos() As Boolean

        Try
            ' Checks run in order and stop at the first failure after showing its message: project
            ' text, project match, book text, book Id. False alone makes the caller do nothing
            ' more.
            If String.IsNullOrWhiteSpace(BE_proyecto.Text) Then
                MessageBox.Show(My.Resources.mensaje12, "Crear eBook", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            If _projects Is Nothing Then _projects = CLS_Projects_BAL.GetProjects
            ' The typed project text is trimmed and compared exactly with ConfigurationName. A
            ' project already chosen with that name is kept; otherwise the first match is taken.
            If _project Is Nothing OrElse _project.ConfigurationName <> BE_proyecto.Text.Trim Then
                _project = _projects.Where(Function(itm) itm.ConfigurationName = BE_proyecto.Text.Trim).ElementAtOrDefault(0)
            End If
            If _project Is Nothing Then
                MessageBox.Show(My.Resources.mensaje11, "Crear eBook", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            Dim CLS_Maestras = New LORVAVEX.MINETRA.CoreFoundation.Prilaza_Net.BusinessLayer.CLS_Project
            ' db is reloaded on every validation so that the book lookup below and CrearEditarBook
            ' use the project that was just matched.
            db = CLS_Maestras.GetConnectionStringsObject(_project)
            If String.IsNullOrWhiteSpace(BE_libro.Text) Then
                MessageBox.Show(My.Resources.mensaje13, "Crear eBook", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            ' db is loaded above from the validated project. Any error here is rethrown with
            ' mensaje15.
            Dim ObjBook = New CLS_Book With {.ConnectionString = db.SystemConnectionString}
            ' The trimmed book text must resolve to an existing book; an Id of zero or less is
            ' treated as not found.
            _BookId = ObjBook.GetId(BE_libro.Text.Trim)
            If _BookId <= 0 Then
                MessageBox.Show(My.Resources.mensaje14, "Crear eBook", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            Return True
        Catch ex As Exception
            Throw New Exception(String.Format(My.Resources.mensaje15, ex.Message))
        End Try

    End Function

    Private Sub LlenarDatosEditar()
        Try
            ' Loads the project of the edited book, then its connection strings, before the
            ' controls are filled so that the pickers and the save use them.
            _project = LORVAVEX.MINETRA.CoreFoundation.Corp.BusinessLayer.CLS_Projects_BAL.GetProject(bookInfo.projectId)

            Dim CLS_Maestras = New LORVAVEX.MINETRA.CoreFoundation.Prilaza_Net.BusinessLayer.CLS_Project
            db = CLS_Maestras.GetConnectionStringsObject(_project)

            TE_libro.Text = bookInfo.sobrenombre
            BE_proyecto.Text = _project.ConfigurationName
            ' Keeps the text after the first dot only. Example: "12.Diario.A" gives "Diario.A". A
            ' name with no dot has no second element, and that error is rethrown with mensaje16.
            BE_libro.Text = bookInfo.Name.Split(".", 2, StringSplitOptions.RemoveEmptyEntries)(1)
            Description = bookInfo.Description

        Catch ex As Exception
            Throw New Exception($"{My.Resources.mensaje16}{ex.Message}")
        End Try
    End Sub

    Private Sub xEBC130010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' bEnableEvents is cleared during the work and restored in Finally, so setting the caption
        ' raises no handled events.
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor

                FormNameBarStaticItem.Caption = Name
            Catch ex As Exception
                MessageBox.Show($"{My.Resources.mensaje1} {ex.Message}", "Crear eBook", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Finally
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub BE_proyecto_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles BE_proyecto.ButtonClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor

                If _projects Is Nothing Then
                    _projects = CLS_Projects_BAL.GetProjects
                End If


                Dim O_salida As DataRow

                ' With no projects nothing opens and the current choice stays as it is.
                If _projects IsNot Nothing AndAlso _projects.Any Then

                    ' The DataTable only feeds the ayudaF4x_ picker: an Id column and a name
                    ' column, both titled from resources.
                    Dim columns = New DataTable
                    columns.Columns.Add(My.Resources.Columns_Id)
                    columns.Columns.Add(My.Resources.ConfigurationName)

                    Dim row As DataRow
                    For Each item In _projects
                        row = columns.NewRow()
                        row(My.Resources.Columns_Id) = item.Id
                        row(My.Resources.ConfigurationName) = item.ConfigurationName
                        columns.Rows.Add(row)
                    Next

                    O_salida = ayudaF4x_(columns, String.Empty, "Consulta de proyectos", My.Resources.Columns_Id, My.Resources.Columns_Id,
                                    My.Resources.ConfigurationName, My.Resources.ConfigurationName, String.Empty, String.Empty, String.Empty, String.Empty)


                    If O_salida IsNot Nothing Then
                        ' Setting the text to the chosen ConfigurationName lets validation keep
                        ' this _project, because its name then matches the trimmed text.
                        BE_proyecto.Text = O_salida(My.Resources.ConfigurationName).ToString
                        ' Cell values are strings in this table, so the Id is converted back to
                        ' Int32 to find the project.
                        _project = _projects.Where(Function(itm) itm.Id = Convert.ToInt32(O_salida(My.Resources.Columns_Id).ToString)).ElementAtOrDefault(0)
                        Dim CLS_Maestras = New LORVAVEX.MINETRA.CoreFoundation.Prilaza_Net.BusinessLayer.CLS_Project
                        db = CLS_Maestras.GetConnectionStringsObject(_project)
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show($"Ha ocurrido un error al tratar de obtener los proyectos.{vbNewLine}{ex.Message}", "Crear eBook", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub BE_libro_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles BE_libro.ButtonClick
        Try
            ' The connection is tested before the book help is opened with the project's database.
            ' Without a project or connection string the help opens without them.
            If _project IsNot Nothing AndAlso db IsNot Nothing AndAlso
            Not String.IsNullOrEmpty(db.SystemConnectionString) Then
                If Not LORVAVEX.EVRERA.DataAccess.SqlHelper.VerifyDatabaseConnection(db.SystemConnectionString) Then
                    MessageBox.Show($"No se pudo conectar a la base ""{BE_proyecto.Text}""", "Crear eBook", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    CLS_BasicHelps.BookHelp(BE_libro, db.SystemConnectionString, Description)
                End If
            Else
                CLS_BasicHelps.BookHelp(BE_libro)
            End If
        Catch ex As Exception
            MessageBox.Show($"Ha ocurrido un error al tratar de obtener el libro.{vbNewLine}{ex.Message}", "Crear eBook", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub bBusquedas_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem1.ItemClick
        Try
            If bEnableEvents Then

                bEnableEvents = False
                Cursor = Cursors.WaitCursor

                ' Any exception from validation or saving ends here as a message; Finally restores
                ' the cursor and bEnableEvents.
                CrearEditarBook()
            End If
        Catch ex As Exception
            MessageBox.Show($"Ha ocurrido un error al tratar de crear el eBook.{vbNewLine}{ex.Message}", "Crear eBook", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Cursor = Cursors.Default
            bEnableEvents = True
        End Try
    End Sub
End Class
End Namespace
