' Holds one template header page record and stores it in a database table whose name is read at
' run time from the [Reference].[NumberSystemsTables] configuration row. An instance built with an
' id is filled at once through load and getPageEnc. save sends a new record (PAGEID 0) to insert
' and an existing one to update, and both run Validacion before touching the database. Shared
' members look up the configured table names, list pages for all templates or for one template
' ordered by PAGEORDER, and touch or delete the rows tied to a template. All of them read the
' connection string from [GLOBAL].CONFIG, and each method's Try/Catch reports errors in a message
' box instead of rethrowing.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Namespace eBook
Public Class CLS_TEMPLATEENCPAGES

#Region "Declaraciones"

    ''' <summary>
    ''' Passed to CLS_INTERNALBOOKSTRUCT.checkBookStruct; getInternalBookId repeats the same text as
    ''' a literal in its query, so the two must be changed together for the lookup to keep matching.
    ''' </summary>
    Public Const bookName_ As String = "TemplatePages_Sist"
#End Region

#Region "Propiedades"

    ''' <summary>
    ''' Zero marks a page that has not been stored yet, and save uses that to choose insert over
    ''' update; any other value, including a negative one, sends save to update.
    ''' </summary>
    <Category("Datos"), _
    Description("Indicates the control's id assigned in database."), _
    Browsable(False), _
    [ReadOnly](True), _
   Bindable(False), DesignOnly(False)> _
    Public Property PAGEID() As Integer

    ''' <summary>
    ''' Must be greater than zero or Validacion refuses to save; the listing queries and deletelogic
    ''' select rows by this column.
    ''' </summary>
    <Category("Datos"), _
     Description("Indicates the number id of the template assigned."), _
     Browsable(False), _
     [ReadOnly](True), _
     Bindable(False), DesignOnly(False)> _
    Public Property TEMPLATEID() As Integer

    ''' <summary>
    ''' Starts as an empty string so Validacion's Trim has a value to work on; insert and update
    ''' store at most its first 50 characters. The DefaultValue attribute only affects the designer
    ''' and does not set the initial value.
    ''' </summary>
    <Category("Datos"), _
     Description("Indica el nombre de la pestaña de encabezado."), _
     Browsable(True), _
     [ReadOnly](False), _
     Bindable(False), _
     DefaultValue("Nombre"), DesignOnly(False)> _
    Public Property PAGENAME() As String = String.Empty


    ''' <summary>
    ''' Not checked by Validacion; insert and update store at most its first 500 characters.
    ''' </summary>
    <Category("Datos"), _
  Description("Indica la descripción larga de la página de encabezado."), _
  Browsable(True), _
  [ReadOnly](False), _
  Bindable(False), _
  DefaultValue("Descripción"), DesignOnly(False)> _
    Public Property PAGEDESCRIPTION() As String = String.Empty

    ''' <summary>
    ''' Sort key for every listing query; it is written as given, with no range check.
    ''' </summary>
    <Category("Datos"), _
     Description("Indica el orden asignado a la página."), _
     Browsable(True), _
     [ReadOnly](True), _
     Bindable(False), _
     DefaultValue(0), DesignOnly(False)> _
    Public Property PAGEORDER() As Integer = 0


#End Region

#Region "Metodos"
    ''' <summary>
    ''' Leaves PAGEID at 0, so a later save inserts; getPageCollection uses this constructor and
    ''' fills the properties from rows it already has, with no extra query.
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' PAGEID is set before load because getPageEnc selects by it. If no row is found, a message is
    ''' shown and the other properties keep their defaults, but PAGEID keeps the given id, so a
    ''' later save goes to update.
    ''' </summary>
    Public Sub New(ByVal page_id As Integer)
        Me.PAGEID = page_id
        Me.load()
    End Sub
    ''' <summary>
    ''' Salva la pagina de encabezado dentro del sistema.
    ''' </summary>
    ''' <returns>El identificador generado en la base de datos.</returns>
    Public Function save() As Integer
        ' insert and update catch their own errors and return 0 on failure; this Catch only sees
        ' errors raised outside them, and in that case the function also returns 0.
        Try
            If Me.PAGEID = 0 Then
                Return Me.insert
            Else
                Return Me.update
            End If
        Catch ex As Exception
            MessageBox.Show("Function Error: " & ex.TargetSite.Name & ". Message: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Runs Validacion, reads the first configuration row for the table names, then runs one SQL
    ''' batch that adds the row and returns the new identity. It returns 0 when any check fails or
    ''' an exception is caught.
    ''' </summary>
    Public Function insert() As Integer
        Dim strcmd As String
        Dim tbl As DataTable
        Dim id_num As Integer
        Dim table_det, table_enc As String
        table_det = String.Empty
        table_enc = String.Empty
        Dim user_name As String = String.Empty
        Try
            If Not [GLOBAL].CONFIG Is Nothing AndAlso [GLOBAL].CONFIG.SystemConnectionString.Trim <> String.Empty Then
                If Me.Validacion Then
                    ' Only the first row of the configuration table is used, here and in update
                    ' and deletelogic.
                    strcmd = "SELECT * FROM [Reference].[NumberSystemsTables];"
                    tbl = SqlHelper.ExecuteDatatable(strcmd, [GLOBAL].CONFIG.SystemConnectionString)
                    If Not tbl Is Nothing AndAlso tbl.Rows.Count > 0 Then
                        ' table_det receives the EncPages_TableName column and is the table
                        ' written to; table_enc receives Det_TableName and is only checked for
                        ' being non-blank before the insert runs.
                        table_det = tbl.Rows(0)("EncPages_TableName").ToString.Trim
                        table_enc = tbl.Rows(0)("Det_TableName").ToString.Trim
                        ' With no logged-in user, or a blank login, SaveUserName is stored as an
                        ' empty string.
                        If Not [GLOBAL].gUsuario Is Nothing Then
                            If [GLOBAL].gUsuario.Login.Trim <> String.Empty Then
                                user_name = [GLOBAL].gUsuario.Login
                            End If
                        End If
                        If table_det.Trim <> String.Empty AndAlso table_enc.Trim <> String.Empty Then
                            strcmd = "INSERT INTO "
                            ' Mid truncates before sqlEscape runs, so a 60-character name is cut
                            ' to its first 50 characters and then escaped. TemplateID and
                            ' PAGEORDER are integers and go into the text without quotes.
                            strcmd = strcmd & "[" & table_det & "] (SaveDate, SaveUserName, TemplateID, [PAGENAME], [PAGEDESCRIPTION], [PAGEORDER]) VALUES ((GETDATE()), '" & Funciones.sqlEscape(user_name) & "', " & Me.TEMPLATEID & ", '" & Funciones.sqlEscape(Mid(Me.PAGENAME, 1, 50)) & "', '" & Funciones.sqlEscape(Mid(Me.PAGEDESCRIPTION, 1, 500)) & "', " & Me.PAGEORDER & ");"
                            strcmd &= " SELECT @@IDENTITY;"
                            strcmd &= " SELECT @Num = SCOPE_IDENTITY();"
                            ' The final batch runs DECLARE, the INSERT, SELECT @@IDENTITY, and two
                            ' assignments to @Num. Assignment statements return no result set, so
                            ' the only rows the batch returns come from SELECT @@IDENTITY.
                            strcmd = "DECLARE @Num int;" & strcmd & "SET @Num = SCOPE_IDENTITY();"
                            id_num = SqlHelper.ExecuteScalar(strcmd, [GLOBAL].CONFIG.SystemConnectionString)
                        Else
                            ' The same message is shown whether the table names are blank or the
                            ' configuration table has no rows.
                            MessageBox.Show("La información del sistema esta incompleta. Complete los datos de configuración del sistema, por favor.")
                        End If
                    Else
                        MessageBox.Show("La información del sistema esta incompleta. Complete los datos de configuración del sistema, por favor.")
                    End If
                End If
            Else
                MessageBox.Show("La cadena de conexión no ha sido establecida.")
            End If
        Catch ex As Exception
            MessageBox.Show("Function Error: " & ex.TargetSite.Name & ". Message: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' id_num is assigned only on the success path, so 0 means nothing was inserted.
        Return id_num
    End Function
    ''' <summary>
    ''' Follows the same checks and steps as insert, then sends a batch that first reads the page's
    ''' own id and then updates its columns.
    ''' </summary>
    Public Function update() As Integer
        Dim strcmd As String
        Dim tbl As DataTable
        Dim table_enc, table_det As String
        Dim iNum As Integer
        Dim user_name As String = String.Empty
        Try
            If Not [GLOBAL].CONFIG Is Nothing AndAlso [GLOBAL].CONFIG.SystemConnectionString.Trim <> String.Empty Then
                If Me.Validacion Then
                    strcmd = "SELECT * FROM [Reference].[NumberSystemsTables];"
                    tbl = SqlHelper.ExecuteDatatable(strcmd, [GLOBAL].CONFIG.SystemConnectionString)
                    If Not tbl Is Nothing AndAlso tbl.Rows.Count > 0 Then
                        table_det = tbl.Rows(0)("EncPages_TableName").ToString.Trim
                        table_enc = tbl.Rows(0)("Det_TableName").ToString.Trim
                        If Not [GLOBAL].gUsuario Is Nothing Then
                            If [GLOBAL].gUsuario.Login.Trim <> String.Empty Then
                                user_name = [GLOBAL].gUsuario.Login
                            End If
                        End If
                        If table_det.Trim <> String.Empty AndAlso table_enc.Trim <> String.Empty Then
                            ' The first result set of the batch is this SELECT, so when the row
                            ' exists the returned value is the page's own id, just as insert
                            ' returns the new id.
                            strcmd = "SELECT [PAGEID] FROM [" & table_det & "] WHERE [PAGEID] = " & Me.PAGEID & "; "
                            ' The WHERE clause uses Math.Abs but the CASE compares the raw PAGEID.
                            ' With PAGEID 7, both match row 7 and the name is replaced. With -7,
                            ' the WHERE still picks row 7 but the CASE fails, so the stored name
                            ' is kept while the description, order and save stamp are overwritten.
                            strcmd = strcmd & "UPDATE [" & table_det & "] SET SaveDate = (GETDATE()), SaveUserName = '" & Funciones.sqlEscape(user_name) & "', [PAGENAME] = CASE WHEN [PAGEID] = " & Me.PAGEID & " THEN '" & Funciones.sqlEscape(Mid(Me.PAGENAME, 1, 50)) & "' ELSE [PAGENAME] END, [PAGEDESCRIPTION] = '" & Funciones.sqlEscape(Mid(Me.PAGEDESCRIPTION, 1, 500)) & "', [PAGEORDER] = " & Me.PAGEORDER & " WHERE [PAGEID] = " & Math.Abs(Me.PAGEID) & ";"
                            ' This SELECT's result set comes after the PAGEID select, so it does
                            ' not change the value returned.
                            strcmd &= " SELECT @@IDENTITY;"
                            strcmd = "DECLARE @Num int;" & strcmd & "SET @Num = SCOPE_IDENTITY();"
                            iNum = SqlHelper.ExecuteScalar(strcmd, [GLOBAL].CONFIG.SystemConnectionString)
                        Else
                            MessageBox.Show("La información del sistema esta incompleta. Complete los datos de configuración del sistema, por favor.")
                        End If
                    Else
                        MessageBox.Show("La información del sistema esta incompleta. Complete los datos de configuración del sistema, por favor.")
                    End If
                End If
            Else
                MessageBox.Show("La cadena de conexión no ha sido establecida.")
            End If
        Catch ex As Exception
            MessageBox.Show("Function Error: " & ex.TargetSite.Name & ". Message: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return iNum
    End Function
    ''' <summary>
    ''' Called only from the id constructor. A missing row, or Nothing from getPageEnc after an
    ''' error, ends in the "not created" message.
    ''' </summary>
    Private Sub load()
        Dim tbl As DataTable
        Try
            tbl = CLS_TEMPLATEENCPAGES.getPageEnc(Me.PAGEID)
            If Not tbl Is Nothing AndAlso tbl.Rows.Count > 0 Then
                ' TemplateID and PAGEORDER are copied only when they are not NULL, so a NULL
                ' leaves 0. A NULL text column becomes an empty string through ToString.
                If Not IsDBNull(tbl.Rows(0)("TemplateID")) Then Me.TEMPLATEID = tbl.Rows(0)("TemplateID")
                Me.PAGENAME = tbl.Rows(0)("PAGENAME").ToString.Trim
                Me.PAGEDESCRIPTION = tbl.Rows(0)("PAGEDESCRIPTION").ToString.Trim
                If Not IsDBNull(tbl.Rows(0)("PAGEORDER")) Then Me.PAGEORDER = tbl.Rows(0)("PAGEORDER")
            Else
                MessageBox.Show("La página seleccionada, no ha sido creada.")
            End If
        Catch ex As Exception
            MessageBox.Show("Function Error: " & ex.TargetSite.Name & ". Message: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Checks the template first and the name second, and stops at the first failure with its own
    ''' message. An exception ends in the Catch, and the function then returns the Boolean default,
    ''' False.
    ''' </summary>
    Private Function Validacion() As Boolean
        Try
            If Me.TEMPLATEID <= 0 Then
                MessageBox.Show("Seleccione una plantilla, por favor.")
                Return False
            End If
            If Me.PAGENAME.Trim = String.Empty Then
                MessageBox.Show("Ingrese el nombre de la página, por favor.")
                Return False
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show("Function Error: " & ex.TargetSite.Name & ". Message: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Works only on the shared bookName_ and reads no instance state. The connection string check
    ''' here does not trim, unlike the other methods.
    ''' </summary>
    Public Sub checkBookStruct()
        Dim b As New CLS_INTERNALBOOKSTRUCT
        Try
            If Not [GLOBAL].CONFIG Is Nothing AndAlso [GLOBAL].CONFIG.SystemConnectionString <> String.Empty Then
                CLS_INTERNALBOOKSTRUCT.checkBookStruct(bookName_)
            Else
                MessageBox.Show("La cadena de conexión a la base de datos no ha sido establecida.", _
                                                                "Información", _
                                                                MessageBoxButtons.OK, _
                                                                MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("Function Error: " & ex.TargetSite.Name & ". Message: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Looks up the internal workbook row whose BookName matches bookName_. If the connection
    ''' string is missing or an exception is caught, the function returns the Integer default, 0.
    ''' </summary>
    Public Shared Function getInternalBookId() As Integer
        Try
            If Not [GLOBAL].CONFIG Is Nothing AndAlso [GLOBAL].CONFIG.SystemConnectionString.Trim <> String.Empty Then
                Return SqlHelper.ExecuteScalar("SELECT [ID] FROM [workArea].[InternalWorkBooks] WHERE [BookName] = 'TemplatePages_Sist'", [GLOBAL].CONFIG.SystemConnectionString)
            Else
                MessageBox.Show("La cadena de conexión a la base de datos no ha sido establecida.", _
                                                                "Información", _
                                                                MessageBoxButtons.OK, _
                                                                MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("Function Error: " & ex.TargetSite.Name & ". Message: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Reads the same column that insert, update and deletelogic load into table_det, so listing
    ''' and saving use the same page table. TOP 1 takes a single row without ORDER BY.
    ''' </summary>
    Public Shared Function getEncTableName() As String
        Dim tbl As DataTable
        Dim table_enc As String = String.Empty
        Try
            If Not [GLOBAL].CONFIG Is Nothing AndAlso [GLOBAL].CONFIG.SystemConnectionString.Trim <> String.Empty Then
                tbl = SqlHelper.ExecuteDatatable("SELECT TOP 1 [EncPages_TableName] FROM [Reference].[NumberSystemsTables];", [GLOBAL].CONFIG.SystemConnectionString)
                If Not tbl Is Nothing AndAlso tbl.Rows.Count > 0 Then
                    table_enc = tbl.Rows(0)("EncPages_TableName").ToString.Trim
                    Return table_enc
                Else
                    ' An empty string here means the configuration table has no rows. The same
                    ' value comes back on the error paths, because table_enc starts empty.
                    Return String.Empty
                End If
            Else
                MessageBox.Show("La cadena de conexión a la base de datos no ha sido establecida.", _
                                                                "Información", _
                                                                MessageBoxButtons.OK, _
                                                                MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("Function Error: " & ex.TargetSite.Name & ". Message: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return table_enc
    End Function
    ''' <summary>
    ''' Unlike getEncTableName, table_det starts as Nothing, so a missing connection string or a
    ''' caught exception returns Nothing rather than an empty string. Callers need to check for
    ''' both.
    ''' </summary>
    Public Shared Function getDetTableName() As String
        Dim tbl As DataTable
        Dim table_det As String = Nothing
        Try
            If Not [GLOBAL].CONFIG Is Nothing AndAlso [GLOBAL].CONFIG.SystemConnectionString.Trim <> String.Empty Then
                tbl = SqlHelper.ExecuteDatatable("SELECT TOP 1 [Det_TableName] FROM [Reference].[NumberSystemsTables];", [GLOBAL].CONFIG.SystemConnectionString)
                If Not tbl Is Nothing AndAlso tbl.Rows.Count > 0 Then
                    table_det = tbl.Rows(0)("Det_TableName").ToString.Trim
                    Return table_det
                Else
                    Return String.Empty
                End If
            Else
                MessageBox.Show("La cadena de conexión a la base de datos no ha sido establecida.", _
                                                                "Información", _
                                                                MessageBoxButtons.OK, _
                                                                MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("Function Error: " & ex.TargetSite.Name & ". Message: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Returns the rows of every template together, ordered only by PAGEORDER. It returns Nothing
    ''' when the table name is blank, the connection string is missing, or a query fails.
    ''' </summary>
    Public Overloads Shared Function getAllPages() As DataTable
        Dim tbl As DataTable = Nothing
        Dim strcmd As String
        Dim table_det As String
        Try
            If Not [GLOBAL].CONFIG Is Nothing AndAlso [GLOBAL].CONFIG.SystemConnectionString.Trim <> String.Empty Then
                table_det = CLS_TEMPLATEENCPAGES.getEncTableName
                If Not table_det Is Nothing AndAlso table_det.Trim <> String.Empty Then
                    strcmd = "SELECT * FROM [" & table_det & "] ORDER BY [PAGEORDER];"
                    tbl = SqlHelper.ExecuteDatatable(strcmd, [GLOBAL].CONFIG.SystemConnectionString)
                    Return tbl
                Else
                    MessageBox.Show("La información de tablas del sistema esta incompleta.")
                End If
            Else
                MessageBox.Show("La cadena de conexión a la base de datos no ha sido establecida.")
            End If
        Catch ex As Exception
            MessageBox.Show("Function Error: " & ex.TargetSite.Name & ". Message: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Same as the parameterless overload, but keeps only the rows whose TemplateID equals
    ''' template_id.
    ''' </summary>
    Public Overloads Shared Function getAllPages(ByVal template_id As Integer) As DataTable
        Dim tbl As DataTable = Nothing
        Dim strcmd As String
        Dim table_det As String
        Try
            If Not [GLOBAL].CONFIG Is Nothing AndAlso [GLOBAL].CONFIG.SystemConnectionString.Trim <> String.Empty Then
                table_det = CLS_TEMPLATEENCPAGES.getEncTableName
                If Not table_det Is Nothing AndAlso table_det.Trim <> String.Empty Then
                    strcmd = "SELECT * FROM [" & table_det & "] WHERE [TemplateID] = " & template_id & " ORDER BY [PAGEORDER];"
                    tbl = SqlHelper.ExecuteDatatable(strcmd, [GLOBAL].CONFIG.SystemConnectionString)
                    Return tbl
                Else
                    MessageBox.Show("La información de tablas del sistema esta incompleta.")
                End If
            Else
                MessageBox.Show("La cadena de conexión a la base de datos no ha sido establecida.")
            End If
        Catch ex As Exception
            MessageBox.Show("Function Error: " & ex.TargetSite.Name & ". Message: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Builds objects from the same filtered query as getAllPages(template_id). With no matching
    ''' rows it returns a zero-length array rather than Nothing, and it returns Nothing only when an
    ''' exception is caught.
    ''' </summary>
    Public Shared Function getPageCollection(ByVal template_id As Integer) As CLS_TEMPLATEENCPAGES()
        Dim arryTmp() As CLS_TEMPLATEENCPAGES
        Dim tbl As DataTable, dr As DataRow
        Dim table_det As String
        ' An upper bound of -1 gives a zero-length array, so Length starts at 0.
        ReDim arryTmp(-1)
        Try
            If Not [GLOBAL].CONFIG Is Nothing AndAlso [GLOBAL].CONFIG.SystemConnectionString.Trim <> String.Empty Then
                table_det = CLS_TEMPLATEENCPAGES.getEncTableName
                If Not table_det Is Nothing AndAlso table_det.Trim <> String.Empty Then
                    tbl = SqlHelper.ExecuteDatatable("SELECT * FROM [" & table_det & "] WHERE [TemplateID] = " & template_id & " ORDER BY [PAGEORDER];", [GLOBAL].CONFIG.SystemConnectionString)
                    If Not tbl Is Nothing Then
                        If tbl.Rows.Count > 0 Then
                            For Each dr In tbl.Rows
                                ' Setting the upper bound to the current Length adds one slot:
                                ' after the first row the array length is 1, after the third it is
                                ' 3, and the new item always sits at Length - 1.
                                ReDim Preserve arryTmp(arryTmp.Length)
                                arryTmp(arryTmp.Length - 1) = New CLS_TEMPLATEENCPAGES
                                With arryTmp(arryTmp.Length - 1)
                                    .PAGEDESCRIPTION = dr("PAGEDESCRIPTION").ToString.Trim
                                    .PAGEID = dr("PAGEID")
                                    .PAGENAME = dr("PAGENAME")
                                    .PAGEORDER = dr("PAGEORDER")
                                    ' Taken from the argument rather than the row; the query's
                                    ' filter makes the two equal.
                                    .TEMPLATEID = template_id
                                End With
                            Next
                        End If
                    End If
                Else
                    MessageBox.Show("La información de tablas del sistema esta incompleta.")
                End If
            Else
                MessageBox.Show("La cadena de conexión a la base de datos no ha sido establecida.")
            End If
            Return arryTmp
        Catch ex As Exception
            MessageBox.Show("Function Error: " & ex.TargetSite.Name & ". Message: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' num_doc is used as a TemplateID. The batch updates the save date and user on every page row
    ''' of that template in the table_det table, then deletes that template's rows from the
    ''' table_enc table. Page rows are not deleted here.
    ''' </summary>
    Public Shared Function deletelogic(ByVal num_doc As Integer) As Integer
        Dim strcmd As String
        Dim tbl As DataTable
        Dim table_det, table_enc As String
        Dim iNum As Integer
        table_det = String.Empty
        table_enc = String.Empty
        Dim user_name As String = String.Empty
        Try
            If Not [GLOBAL].CONFIG Is Nothing AndAlso [GLOBAL].CONFIG.SystemConnectionString.Trim <> String.Empty Then
                strcmd = "SELECT * FROM [Reference].[NumberSystemsTables];"
                tbl = SqlHelper.ExecuteDatatable(strcmd, [GLOBAL].CONFIG.SystemConnectionString)
                If Not tbl Is Nothing AndAlso tbl.Rows.Count > 0 Then
                    table_det = tbl.Rows(0)("EncPages_TableName").ToString.Trim
                    table_enc = tbl.Rows(0)("Det_TableName").ToString.Trim
                    If Not [GLOBAL].gUsuario Is Nothing Then
                        If [GLOBAL].gUsuario.Login.Trim <> String.Empty Then
                            user_name = [GLOBAL].gUsuario.Login
                        End If
                    End If
                    If table_det.Trim <> String.Empty AndAlso table_enc.Trim <> String.Empty Then
                        strcmd = "UPDATE [" & table_det & "] SET SaveDate = (GETDATE()), SaveUserName = '" & Funciones.sqlEscape(user_name) & "' WHERE TemplateID = " & num_doc & "; DELETE FROM [" & table_enc & "] WHERE TemplateID = " & num_doc & ";"
                        strcmd = "DECLARE @Num int;" & strcmd & "SET @Num = @@ROWCOUNT;"
                        ' Returns the count ExecuteNonQuery reports for the whole batch, or 0 when
                        ' a check fails or an exception is caught.
                        iNum = SqlHelper.ExecuteNonQuery(strcmd, [GLOBAL].CONFIG.SystemConnectionString)
                    Else
                        MessageBox.Show("La información del sistema esta incompleta. Complete los datos de configuración del sistema, por favor.")
                    End If
                Else
                    MessageBox.Show("La información del sistema esta incompleta. Complete los datos de configuración del sistema, por favor.")
                End If
            Else
                MessageBox.Show("La cadena de conexión no ha sido establecida")
            End If
        Catch ex As Exception
            MessageBox.Show("Function Error: " & ex.TargetSite.Name & ". Message: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return iNum
    End Function


#End Region

#Region "Métodos de soporte"

    ''' <summary>
    ''' Unlike the other shared readers, it does not check CONFIG first. A missing configuration or
    ''' a blank table name makes the query fail, the Catch shows the error, and the function returns
    ''' Nothing, which load then reports as a page that was not created.
    ''' </summary>
    Public Shared Function getPageEnc(ByVal page_id As Integer) As DataTable
        Dim tbl As DataTable = Nothing
        Dim strcmd As String
        Dim table_det As String
        Try
            table_det = CLS_TEMPLATEENCPAGES.getEncTableName
            strcmd = "SELECT * FROM [" & table_det & "] WHERE [PAGEID] = " & page_id & ";"
            tbl = SqlHelper.ExecuteDatatable(strcmd, [GLOBAL].CONFIG.SystemConnectionString)
            Return tbl
        Catch ex As Exception
            MessageBox.Show("Function Error: " & ex.TargetSite.Name & ". Message: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function


#End Region

End Class
End Namespace
