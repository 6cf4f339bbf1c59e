' Represents one template configuration row of ENC_TEMPLATECONF and provides shared queries for
' template fields, help text, views and template names. Creating the object with a key loads the
' row through GetbyID and getTemplateConf into the private fields. Save then inserts or updates
' depending on whether the key is still 0, and afterwards saves any loaded page collection under
' that key. getControlCollection joins the fixed descriptors from getEncFixedFields with the rows
' that getTemplateFieldsInfo returns, producing one CLS_ControlBase array. Errors are shown in
' message boxes rather than rethrown, so callers get 0, False or Nothing instead of an exception.
Imports DevExpress.XtraEditors
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.eBook

Namespace eBook
Public Class CLS_PLANTILLA

#Region "Campos"
    ''' <summary>
    ''' Template key. A value of 0 marks a template that is not stored yet, and Save relies on that
    ''' to choose insert over Update.
    ''' </summary>
    Private _cve_doc As Integer = 0 ' Propiedad CVE_DOC
    Private _tipo_doc As Integer = 0 ' Propiedad TIPO_DOC
    Private _desc_doc As String = String.Empty                      ' Propiedad DESC_DOC
    ''' <summary>
    ''' Defaults to gUsuario.Login as it is when the instance is created. GetbyID replaces it with
    ''' the stored value when it loads a row.
    ''' </summary>
    Private _ult_pasw As String = gUsuario.Login                      ' Propiedad ULT_PASW
    ''' <summary>
    ''' Header panel height. The default of 256 stays in place when the stored ALTO_PNLENC is null.
    ''' </summary>
    Private _alto_pnlenc As Integer = 256                   ' Propiedad ALTO_PNLENC
    Private _plantillapadre As Integer = 0         ' Propiedad PLANTILLAPADRE
    Private _cve_bloq As Integer = 0                 ' Propiedad CVE_BLOQ
    Private _status As Char = "A"                       ' Propiedad STATUS
    ''' <summary>
    ''' Only insert writes this value. GetbyID does not load it and Update does not send it, so a
    ''' loaded instance keeps 0 here unless a caller sets it.
    ''' </summary>
    Private _commonTemplate As Integer = 0
    ''' <summary>
    ''' Stays Nothing until the TEMPLATEPAGESCOLLECTION property is read or assigned. Save works on
    ''' this field directly, so pages are saved only after one of those has happened.
    ''' </summary>
    Private _TemplatePagesCollection() As CLS_TEMPLATEENCPAGES
#End Region

#Region "Constructores"
    ''' <summary>
    ''' Leaves every field at its default, including CVE_DOC 0, so a later Save goes down the insert
    ''' path.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Loads the row at once. When no row matches, a warning is shown and the other fields keep
    ''' their defaults, but _cve_doc keeps the passed key, so a later Save runs Update for that key.
    ''' </summary>
    Public Sub New(ByVal CVE_DOC As Integer)
        MyBase.New()
        _cve_doc = CVE_DOC
        Me.GetbyID()
    End Sub
#End Region

#Region "Propiedades y métodos de acceso"
    Public Property CVE_DOC() As Integer
        Get
            Return _cve_doc
        End Get
        Set(ByVal Value As Integer)
            _cve_doc = Value
        End Set
    End Property

    Public Property TIPO_DOC() As Integer
        Get
            Return _tipo_doc
        End Get
        Set(ByVal Value As Integer)
            _tipo_doc = Value
        End Set
    End Property

    Public Property DESC_DOC() As String
        Get
            Return _desc_doc
        End Get
        Set(ByVal Value As String)
            _desc_doc = Value
        End Set
    End Property

    Public Property ULT_PASW() As String
        Get
            Return _ult_pasw
        End Get
        Set(ByVal Value As String)
            _ult_pasw = Value
        End Set
    End Property

    Public Property ALTO_PNLENC() As Integer
        Get
            Return _alto_pnlenc
        End Get
        Set(ByVal Value As Integer)
            _alto_pnlenc = Value
        End Set
    End Property

    Public Property PLANTILLAPADRE() As Integer
        Get
            Return _plantillapadre
        End Get
        Set(ByVal Value As Integer)
            _plantillapadre = Value
        End Set
    End Property

    Public Property CVE_BLOQ() As Integer
        Get
            Return _cve_bloq
        End Get
        Set(ByVal Value As Integer)
            _cve_bloq = Value
        End Set
    End Property

    Public Property ESTATUS() As Char
        Get
            Return _status
        End Get
        Set(ByVal Value As Char)
            _status = Value
        End Set
    End Property

    Public Property CommonTemplate() As Integer
        Get
            Return _commonTemplate
        End Get
        Set(ByVal Value As Integer)
            _commonTemplate = Value
        End Set
    End Property

    ''' <summary>
    ''' Loads lazily on the first read, using whatever _cve_doc holds at that moment. The result is
    ''' cached, so changing CVE_DOC afterwards does not reload the pages.
    ''' </summary>
    Public Property TEMPLATEPAGESCOLLECTION() As CLS_TEMPLATEENCPAGES()
        Get
            If _TemplatePagesCollection Is Nothing Then
                _TemplatePagesCollection = CLS_TEMPLATEENCPAGES.getPageCollection(_cve_doc)
            End If
            Return _TemplatePagesCollection
        End Get
        Set(ByVal value As CLS_TEMPLATEENCPAGES())
            _TemplatePagesCollection = value
        End Set
    End Property

#End Region

#Region "Metodos Generador"
    ''' <summary>
    ''' Copies the first row returned by getTemplateConf into the fields. Nullable numeric columns
    ''' are copied only when they are not DBNull.
    ''' </summary>
    Private Sub GetbyID()
        Try
            '' Selecciona un registro de la tabla ENC_TEMPLATECONF
            Dim odt_data As DataTable = getTemplateConf(_cve_doc)

            ' getTemplateConf returns Nothing when its query fails and an empty table when no row
            ' matches. Both cases lead to the warning in the Else branch.
            If Not odt_data Is Nothing AndAlso odt_data.Rows.Count > 0 Then
                If Not IsDBNull(odt_data.Rows(0)("TIPO_DOC")) Then
                    _tipo_doc = odt_data.Rows(0)("TIPO_DOC")
                End If
                ' ToString turns DBNull into an empty string, so the text columns need no null
                ' check before Trim.
                _desc_doc = odt_data.Rows(0)("DESC_DOC").ToString.Trim()
                _ult_pasw = odt_data.Rows(0)("ULT_PASW").ToString.Trim()
                If Not IsDBNull(odt_data.Rows(0)("ALTO_PNLENC")) Then
                    _alto_pnlenc = odt_data.Rows(0)("ALTO_PNLENC")
                End If
                If Not IsDBNull(odt_data.Rows(0)("PLANTILLAPADRE")) Then
                    _plantillapadre = odt_data.Rows(0)("PLANTILLAPADRE")
                End If
                If Not IsDBNull(odt_data.Rows(0)("CVE_BLOQ")) Then
                    _cve_bloq = odt_data.Rows(0)("CVE_BLOQ")
                End If
                ' The trimmed string is converted to Char, which keeps its first character. For
                ' example, a stored "I " becomes 'I'.
                _status = odt_data.Rows(0)("ESTATUS").ToString.Trim()

            Else

                MessageBox.Show("No se pudo encontrar el registro.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.TargetSite.Name & " : " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Saves the header row first and the pages second. Returns the new key after an insert, or
    ''' Update's result otherwise. If an exception is raised, the function returns the Integer
    ''' default of 0.
    ''' </summary>
    Public Function Save() As Integer
        Try
            Dim id As Integer

            ' A key of 0 means the row has not been stored yet.
            If _cve_doc = 0 Then
                id = insert()
                ' The key is assigned before the page loop so that each page is stored with the
                ' newly created key.
                _cve_doc = id
            Else
                id = Update()
            End If
            ' Pages are written only when id is not negative and the page field holds at least one
            ' element. Elements that are Nothing are skipped inside the loop.
            If id >= 0 AndAlso Not _TemplatePagesCollection Is Nothing AndAlso _TemplatePagesCollection.Length > 0 Then
                Dim currPage As CLS_TEMPLATEENCPAGES
                For Each currPage In _TemplatePagesCollection
                    If Not currPage Is Nothing Then
                        ' Every page is re-pointed to this template's key before its own save,
                        ' whatever TEMPLATEID it held before.
                        currPage.TEMPLATEID = _cve_doc
                        currPage.save()
                    End If
                Next
            End If

            Return id

        Catch ex As Exception
            MessageBox.Show(ex.TargetSite.Name & " : " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function

    ''' <summary>
    ''' Requires CONFIG to be set with a non-blank CONN_STRING_BOOK and a non-blank description.
    ''' Returns NEWID from the inserted batch, or the Integer default 0 when a check fails, no
    ''' usable NEWID comes back or an exception is raised.
    ''' </summary>
    Public Function insert() As Integer
        Try
            If Not CONFIG Is Nothing AndAlso CONFIG.CONN_STRING_BOOK.Trim() <> String.Empty Then
                If _desc_doc.Trim() <> String.Empty Then
                    ' Insert a al registro en la tabla ENC_TEMPLATECONF
                    Dim odt_data As DataTable = SqlHelper.ExecuteDatatable(
                         "SET LANGUAGE spanish; INSERT INTO ENC_TEMPLATECONF (TIPO_DOC,DESC_DOC,ULT_PASW,ALTO_PNLENC,PLANTILLAPADRE,CVE_BLOQ,ESTATUS,COMMONTEMPLATE) " &
                         "VALUES (" & CStr(_tipo_doc) & ",'" & Replace(Mid(_desc_doc, 1, 20), "'", "''") & "','" & Replace(_ult_pasw, "'", "''") & "'," &
                         CStr(_alto_pnlenc) & "," & CStr(_plantillapadre) & "," & CStr(_cve_bloq) & ",'" & CStr(_status) & "'," & CStr(_commonTemplate) & "); SELECT IDENT_CURRENT('All_Templates') AS NEWID", CONFIG.CONN_STRING_BOOK)
                    ' The INSERT batch above stores only the first 20 characters of the
                    ' description and doubles single quotes in text values, so it's is sent as
                    ' it''s. SET LANGUAGE spanish sets the session language for the batch, and the
                    ' trailing SELECT supplies the NEWID column read below.
                    If Not odt_data Is Nothing Then
                        ' NEWID must be non-null, numeric and greater than 0. For example, a NEWID
                        ' of 0 falls through and makes insert return 0.
                        If odt_data.Rows.Count > 0 AndAlso Not IsDBNull(odt_data.Rows(0)!NEWID) AndAlso IsNumeric(odt_data.Rows(0)!NEWID) AndAlso odt_data.Rows(0)!NEWID > 0 Then
                            Return odt_data.Rows(0)!NEWID
                        End If
                    End If
                Else
                    MessageBox.Show("Su informacion no es correcta porque la descripcion esta vacia. Chequela e intente de salvarlos de nuevo.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                MessageBox.Show("Su informacion no es correcta. Chequela e intente de salvarlos de nuevo.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("Se generó la siguiente excepción al tarar de grabar los datos. Reporte el siguiente mensaje: " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Writes only DESC_DOC, ALTO_PNLENC and ULT_FECHAHORA, which gets the server's getdate(). The
    ''' other fields stay as they are in the table. Unlike insert, the description is not cut to 20
    ''' characters here. Returns ExecuteScalar's result as an Integer, or 0 after an exception.
    ''' </summary>
    Public Function Update() As Integer
        Try
            ' Update a un registro en la tabla ENC_TEMPLATECONF
            Dim id As Integer = SqlHelper.ExecuteScalar(
                    "SET LANGUAGE spanish; UPDATE [ENC_TEMPLATECONF] SET [DESC_DOC] = '" & Replace(_desc_doc, "'", "''") & "',[ULT_FECHAHORA] = getdate(),[ALTO_PNLENC] = " & CStr(_alto_pnlenc) & " WHERE [CVE_DOC] = " & CStr(_cve_doc) & "",
                    CONFIG.CONN_STRING_BOOK)

            Return id
        Catch ex As Exception
            MessageBox.Show(ex.TargetSite.Name & " : " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Deletes in a fixed order: first the Excel import configuration for the key, then the
    ''' TAB_TEMPLATES rows, then the ENC_TEMPLATECONF row, the last two in one batch.
    ''' </summary>
    Public Function deletelog() As Integer
        Try
            ' Keys of 0 or less are rejected with a message, and the function returns the Integer
            ' default 0.
            If _cve_doc > 0 Then
                ' Borrar los campos del configurador a excel
                CLS_CONFIGIMPORTEXCEL.deleteConfig(_cve_doc)
                ' Borrar la plantilla de las tablas TAB_TEMPLATES y ENC_TEMPLATECONF
                Dim id As Integer = SqlHelper.ExecuteScalar(
                    "DELETE FROM [TAB_TEMPLATES] WHERE [TemplateID] = " & CStr(_cve_doc) & "; DELETE FROM [ENC_TEMPLATECONF] WHERE [CVE_DOC] = " & CStr(_cve_doc) & " ",
                    CONFIG.CONN_STRING_BOOK)
                Return id
            Else
                MessageBox.Show("Su informacion no es correcta. Chequela e intente de borrarlos de nuevo.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.TargetSite.Name & " : " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
#End Region

#Region "Metodos Adicionales"


    ''' <summary>
    ''' Returns every column of the ENC_TEMPLATECONF row with this key.
    ''' </summary>
    Public Shared Function getTemplateConf(ByVal CVE_DOC As Integer) As DataTable

        Dim strQuery As String
        Dim tb_com As SqlCommand
        Dim tabla As New DataTable
        Dim dt As DataTable = Nothing

        Try
            strQuery = "select * from ENC_TEMPLATECONF where CVE_DOC =  " & CStr(CVE_DOC)

            ' The Using block closes the connection even when Fill throws.
            Using conn As New SqlConnection(CONFIG.CONN_STRING_BOOK)
            conn.Open()

            tb_com = New SqlCommand
            tb_com.Connection = conn
            tb_com.CommandType = CommandType.Text
            tb_com.CommandText = strQuery

            Dim da As New SqlDataAdapter(tb_com)
            da.Fill(tabla)
            dt = tabla
            End Using


        Catch ex As Exception
            MessageBox.Show(ex.TargetSite.Name & " : " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' dt is still Nothing when an exception occurred. Otherwise it holds the filled table,
        ' which may have no rows.
        Return dt

    End Function

    ''' <summary>
    ''' Returns a DataSet with three tables filled in this order: ENCFIELDS, POSTABFIELDS and
    ''' POSTABLEWCOLUMNSFIELDS. All three are filtered only by the template key.
    ''' </summary>
    Public Shared Function getTemplateFieldsInfo(ByVal CVE_DOC As Integer) As DataSet

        Dim strQuery As String
        Dim tb_com As SqlCommand
        Dim tabla As New DataSet
        Dim dt As DataSet = Nothing

        Try
            Using conn As New SqlConnection(CONFIG.CONN_STRING_BOOK)
            conn.Open()

            ' A single command object runs all three queries. Only CommandText changes between the
            ' Fill calls.
            tb_com = New SqlCommand
            tb_com.Connection = conn
            tb_com.CommandType = CommandType.Text

            ' Se recuperan los campos de encabezado
            strQuery = "select * from TEMPLATE_CAMPOS_ENC where TEMPLATEID= " & CStr(CVE_DOC)
            tb_com.CommandText = strQuery
            Dim da As New SqlDataAdapter(tb_com)
            ' getControlCollection picks tables by these exact names, so renaming one here stops
            ' its rows from being turned into controls.
            da.Fill(tabla, "ENCFIELDS")

            ' Se recuperan los campos 
            strQuery = "select * from TEMPLATE_CAMPOS where TEMPLATE_ID =  " & CStr(CVE_DOC)
            tb_com.CommandText = strQuery
            Dim da1 As New SqlDataAdapter(tb_com)
            da1.Fill(tabla, "POSTABFIELDS")

            ' Se recuperan los campos de las tablas que no tienen columnas
            strQuery = "select * from VW_TEMPLATESINPOSTABLECOLUMNS where TEMPLATEID=" & CStr(CVE_DOC)
            tb_com.CommandText = strQuery
            Dim dar As New SqlDataAdapter(tb_com)
            dar.Fill(tabla, "POSTABLEWCOLUMNSFIELDS")
            ' dt is set only after all three fills succeed. A failure in any of them returns
            ' Nothing, not a partial DataSet.
            dt = tabla
            End Using

        Catch ex As Exception
            MessageBox.Show(ex.TargetSite.Name & " : " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return dt

    End Function

    ''' <summary>
    ''' Same three tables as the overload above, each also filtered by ENC_TIPO_SEC equal to
    ''' tipo_sec.
    ''' </summary>
    Public Shared Function getTemplateFieldsInfo(ByVal CVE_DOC As Integer, ByVal tipo_sec As String) As DataSet

        Dim strQuery As String
        Dim tb_com As SqlCommand
        Dim tabla As New DataSet
        Dim dt As DataSet = Nothing

        Try
            Using conn As New SqlConnection(CONFIG.CONN_STRING_BOOK)
            conn.Open()

            tb_com = New SqlCommand
            tb_com.Connection = conn
            tb_com.CommandType = CommandType.Text
            ' The parameter is added once and reused by all three command texts. A Nothing
            ' tipo_sec is sent as an empty string, so it matches only rows whose ENC_TIPO_SEC is
            ' empty.
            tb_com.Parameters.AddWithValue("@tipo_sec", If(tipo_sec, String.Empty))

            ' Se recuperan los campos de encabezado
            strQuery = "select * from TEMPLATE_CAMPOS_ENC where TEMPLATEID= " & CStr(CVE_DOC) & " and ENC_TIPO_SEC=@tipo_sec"
            tb_com.CommandText = strQuery
            Dim da As New SqlDataAdapter(tb_com)
            da.Fill(tabla, "ENCFIELDS")

            ' Se recuperan los campos 
            strQuery = "select * from TEMPLATE_CAMPOS where TEMPLATE_ID =  " & CStr(CVE_DOC) & " and ENC_TIPO_SEC=@tipo_sec"
            tb_com.CommandText = strQuery
            Dim da1 As New SqlDataAdapter(tb_com)
            da1.Fill(tabla, "POSTABFIELDS")

            ' Se recuperan los campos de las tablas que no tienen columnas
            strQuery = "select * from VW_TEMPLATESINPOSTABLECOLUMNS where TEMPLATEID=" & CStr(CVE_DOC) & " and ENC_TIPO_SEC=@tipo_sec"
            tb_com.CommandText = strQuery
            Dim dar As New SqlDataAdapter(tb_com)
            dar.Fill(tabla, "POSTABLEWCOLUMNSFIELDS")
            dt = tabla
            End Using

        Catch ex As Exception
            MessageBox.Show(ex.TargetSite.Name & " : " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return dt

    End Function

    ''' <summary>
    ''' Returns every column of every ENC_TEMPLATECONF row, or Nothing after an error. ANSI_WARNINGS
    ''' is switched on in the same batch before the SELECT.
    ''' </summary>
    Public Shared Function GetAllPlantillas() As DataTable

        Dim strQuery As String
        Dim tb_com As SqlCommand
        Dim tabla As New DataTable
        Dim dt As DataTable = Nothing

        Try
            strQuery = "SET ANSI_WARNINGS ON SELECT * FROM ENC_TEMPLATECONF"

            Using conn As New SqlConnection(CONFIG.CONN_STRING_BOOK)
            conn.Open()

            tb_com = New SqlCommand
            tb_com.Connection = conn
            tb_com.CommandType = CommandType.Text
            tb_com.CommandText = strQuery

            Dim da As New SqlDataAdapter(tb_com)
            da.Fill(tabla)
            dt = tabla
            End Using


        Catch ex As Exception
            MessageBox.Show(ex.TargetSite.Name & " : " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return dt

    End Function


    ''' <summary>
    ''' Returns only CVE_DOC and DESC_DOC for keys above 0, sorted by key ascending, or Nothing
    ''' after an error.
    ''' </summary>
    Public Shared Function GetAllDescPlantillas() As DataTable
        Dim strQuery As String
        Dim tb_com As SqlCommand
        Dim tabla As New DataTable
        Dim dt As DataTable = Nothing
        Try
            strQuery = "SET LANGUAGE spanish;SET ANSI_WARNINGS ON SELECT CVE_DOC,DESC_DOC FROM ENC_TEMPLATECONF where CVE_DOC > 0 order by CVE_DOC ASC"

            Using conn As New SqlConnection(CONFIG.CONN_STRING_BOOK)
            conn.Open()

            tb_com = New SqlCommand
            tb_com.Connection = conn
            tb_com.CommandType = CommandType.Text
            tb_com.CommandText = strQuery

            Dim da As New SqlDataAdapter(tb_com)
            da.Fill(tabla)
            dt = tabla
            End Using


        Catch ex As Exception
            MessageBox.Show(ex.TargetSite.Name & " : " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Looks up the help text for one field of one template. First the TABS_CONF entry is found by
    ''' object id and field name, then its TABS_HELP_CONF text is read. The matching Tabs_id is
    ''' returned through tabId.
    ''' </summary>
    Public Shared Function getHelpConf(ByVal templateCode As Integer, ByVal fieldName As String, ByRef tabId As Integer) As String


        ' The subquery is compared with =, so more than one TABS_CONF match makes SQL Server raise
        ' an error. That error is caught below and yields an empty string.
        Dim strQuery As String = "SELECT Hlp_texto,Hlp_Tabs_id from TABS_HELP_CONF WHERE Hlp_Tabs_id=(SELECT Tabs_id from TABS_CONF WHERE Tabs_ObjId=" & CStr(templateCode) & " AND Tabs_CampoNombre=@fieldName)"
        Dim tb_com As SqlCommand
        Dim tabla As New DataTable

        ' Reset before the query so that the caller sees 0 when no row is found or an exception
        ' occurs.
        tabId = 0

        Try
            Using conn As New SqlConnection(CONFIG.CONN_STRING_BOOK)
            conn.Open()
            tb_com = New SqlCommand
            tb_com.Connection = conn
            tb_com.CommandType = CommandType.Text
            tb_com.CommandText = strQuery
            tb_com.Parameters.AddWithValue("@fieldName", If(fieldName, String.Empty))
            Dim da As New SqlDataAdapter(tb_com)
            da.Fill(tabla)

            If tabla.Rows.Count > 0 Then
                Dim fila As DataRow
                fila = tabla.Rows(0)

                ' Only the first matching help row is used. Its text is returned trimmed.
                tabId = fila("Hlp_Tabs_id")

                Return fila("Hlp_texto").ToString.Trim
            Else
                Return String.Empty
            End If
            End Using

        Catch ex As Exception
            MessageBox.Show(ex.TargetSite.Name & " : " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return String.Empty
        End Try

    End Function

    ''' <summary>
    ''' Inserts a TABS_CONF row that links the given tabId to the template and field name. The
    ''' insert is run through Fill. The function returns True whenever no exception occurs, without
    ''' checking how many rows were affected.
    ''' </summary>
    Public Shared Function SaveHelpConf(ByVal templateCode As Integer, ByVal fieldName As String, ByVal tabId As Integer) As Boolean


        Dim strQuery As String = "INSERT INTO TABS_CONF (Tabs_id,Tabs_ObjId,Tabs_CampoNombre) VALUES (" & CStr(tabId) & "," & CStr(templateCode) & ",@fieldName)"
        Dim tb_com As SqlCommand
        Dim tabla As New DataTable

        Try
            Using conn As New SqlConnection(CONFIG.CONN_STRING_BOOK)

            conn.Open()
            tb_com = New SqlCommand
            tb_com.Connection = conn
            tb_com.CommandType = CommandType.Text
            tb_com.CommandText = strQuery
            tb_com.Parameters.AddWithValue("@fieldName", If(fieldName, String.Empty))
            Dim da As New SqlDataAdapter(tb_com)
            da.Fill(tabla)
            Return (True)
            End Using

        Catch ex As Exception
            MessageBox.Show(ex.TargetSite.Name & " : " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return (False)
        End Try

    End Function

    ''' <summary>
    ''' Two-step lookup. TABS_MASTER supplies a table name and a column name for tabId, and that
    ''' table is then searched for rows whose column equals value. Returns True when at least one
    ''' row is found.
    ''' </summary>
    Public Shared Function isInHelpTable(value As String, tabId As Integer) As Boolean

        Dim strQuery As String
        Dim tb_com As SqlCommand
        strQuery = "SELECT Tab_Count_Field,Tab_Name from TABS_MASTER WHERE Tab_id=" & CStr(tabId)
        Dim tablaIDX As New DataTable
        Dim tabla As New DataTable

        Try
            Using conn As New SqlConnection(CONFIG.CONN_STRING_BOOK)
            conn.Open()
            tb_com = New SqlCommand
            tb_com.Connection = conn
            tb_com.CommandType = CommandType.Text
            tb_com.CommandText = strQuery
            Dim da As New SqlDataAdapter(tb_com)
            da.Fill(tablaIDX)

            If tablaIDX.Rows.Count > 0 Then
                Dim filaIDX As DataRow
                filaIDX = tablaIDX.Rows(0)
                Dim tableName As String = filaIDX("Tab_Name").ToString.Trim
                Dim fieldName As String = filaIDX("Tab_Count_Field").ToString.Trim
                ' Blank metadata in either column means there is nothing to search, so the result
                ' is False.
                If tableName.Length = 0 Or fieldName.Length = 0 Then
                    Return False
                End If

                ' Aqui se busca el valor pasado por parámetro en la tabla
                strQuery = "SELECT * from " & tableName & " WHERE " & fieldName & "=@value"
                tb_com = New SqlCommand
                tb_com.Connection = conn
                tb_com.CommandType = CommandType.Text
                tb_com.CommandText = strQuery
                ' Only value is passed as a parameter. The table and column names come from the
                ' TABS_MASTER row. For example, Tab_Name T and Tab_Count_Field C produce SELECT *
                ' from T WHERE C=@value.
                tb_com.Parameters.AddWithValue("@value", If(value, String.Empty))
                Dim da2 As New SqlDataAdapter(tb_com)
                da2.Fill(tabla)

                If tabla.Rows.Count > 0 Then
                    Return True
                Else
                    Return False
                End If
            End If
            End Using

        Catch ex As Exception
            MessageBox.Show(ex.TargetSite.Name & " : " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

        ' Reached only when TABS_MASTER has no row for tabId. Nothing converted to Boolean is
        ' False.
        Return Nothing

    End Function

    ''' <summary>
    ''' Returns one row per TemplateViewID linked to the template, or Nothing after an error.
    ''' </summary>
    Public Shared Function getAllVistasfromTemplate(ByVal TemplateID As Integer) As DataTable
        Dim tabla As New DataTable
        Dim tb_com As SqlCommand
        Dim strQuery As String = String.Empty
        ' Assigning Nothing to the function name sets the value returned when the Catch path ends
        ' without a Return.
        getAllVistasfromTemplate = Nothing

        Try
            ' Hay que traer todas las vistas asociadas al template
            strQuery = "SELECT TemplateViewID from TAB_TEMPLATES_VIEWS where TemplateID=" & CStr(TemplateID)

            Using conn As New SqlConnection(CONFIG.CONN_STRING_BOOK)
            conn.Open()

            tb_com = New SqlCommand
            tb_com.Connection = conn
            tb_com.CommandType = CommandType.Text
            tb_com.CommandText = strQuery
            Dim da As New SqlDataAdapter(tb_com)
            da.Fill(tabla)

            Return tabla
            End Using

        Catch ex As Exception
            MessageBox.Show(ex.TargetSite.Name & " : " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Function

    ''' <summary>
    ''' Builds the nine header descriptors that every template has. Each is set by its array index,
    ''' and TipoCampo tells which field group it belongs to. Returns Nothing if an exception occurs.
    ''' </summary>
    Public Shared Function getEncFixedFields() As CLS_ControlBase()
        Const nrFields As Integer = 9
        Dim controlArr(nrFields - 1) As CLS_ControlBase : Dim Control As CLS_ControlBase
        Dim returnArray() As CLS_ControlBase = Nothing
        Try
            For i As Integer = 0 To controlArr.Length - 1
                controlArr(i) = New CLS_ControlBase
                Control = controlArr(i)
                ' The Case number fixes the array position. For example, ENC_SEC_NUM is always at
                ' index 3.
                Select Case i
                    Case 0
                        Control.Descripcion = "Tipo Sec"
                        Control.Nombre = "ENC_TIPO_SEC"
                        Control.TipoCampo = "POSTABLEWCOLUMNSFIELDS"
                    Case 1
                        Control.Descripcion = "Comentarios Tipo Sec"
                        Control.Nombre = "ENC_COMENTARIOS_TIPO_SEC"
                        Control.TipoCampo = "ENCFIELDS_CMP"
                    Case 2
                        Control.Descripcion = "Sec Tipo"
                        Control.Nombre = "ENC_SEC_TIPO"
                        Control.TipoCampo = "ENCFIELDS_CMP"
                    Case 3
                        Control.Descripcion = "Sec No."
                        Control.Nombre = "ENC_SEC_NUM"
                        Control.TipoCampo = "ENCFIELDS"
                    Case 4
                        Control.Descripcion = "Comentarios Sec No"
                        Control.Nombre = "ENC_SEC_COM"
                        Control.TipoCampo = "ENCFIELDS"
                    Case 5
                        Control.Descripcion = "Left"
                        Control.Nombre = "CVE_BLOQ"
                        Control.TipoCampo = "POSTABLEWCOLUMNSFIELDS"
                    Case 6
                        Control.Descripcion = "Top"
                        Control.Nombre = "ENC_TOP"
                        Control.TipoCampo = "POSTABLEWCOLUMNSFIELDS"
                    Case 7
                        Control.Descripcion = "Estatus"
                        Control.Nombre = "ENC_ESTATUS"
                        Control.TipoCampo = "POSTABLEWCOLUMNSFIELDS"
                    Case 8
                        Control.Descripcion = "Vista de Control"
                        Control.Nombre = "FLD_VIEW_ID"
                        Control.TipoCampo = "POSTABLEWCOLUMNSFIELDS"
                End Select
                ' Clears only the local reference. The object remains in controlArr.
                Control = Nothing
            Next i

            Return controlArr

        Catch ex As Exception
            MessageBox.Show(ex.TargetSite.Name & " : " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return returnArray

    End Function

    ''' <summary>
    ''' Converts a template's field rows into CLS_ControlBase objects, optionally preceded by the
    ''' nine fixed header descriptors. Rows are appended in the order of the DataSet's tables.
    ''' Returns Nothing if an exception occurs, including when the field query itself failed and ds
    ''' is Nothing.
    ''' </summary>
    Public Shared Function getControlCollection(template_id As Integer, ByVal withFixedFields As Boolean) As CLS_ControlBase()

        ' A bound of -1 creates an empty array, so when withFixedFields is False the first
        ' appended row lands at index 0.
        Dim retControlArr(-1) As CLS_ControlBase
        Dim idx As Integer = 0

        Try

            Dim output As New DataTable
            output.Columns.Add("CVE_DOC", GetType(Integer)) ' Clave primaria
            output.Columns.Add("TEMPLATE_CAMPO", GetType(String)) ' Campo
            output.Columns.Add("FIXED_FIELD", GetType(Boolean)) ' Campos fijos
            output.Columns.Add("LONGITUD", GetType(Integer)) ' Longitud
            output.Columns.Add("CONFIGURACION", GetType(Integer))    ' Configuracion 
            output.Columns.Add("NOMBRE", GetType(String))                 ' Nombre
            output.Columns.Add("DESCRIPCION", GetType(String))              ' Descripcion
            output.Columns.Add("TABINDEX", GetType(Integer))                 ' Tabindex
            output.Columns.Add("TIPO_DAT", GetType(String))                 ' Tipo
            output.Columns.Add("OBLIGATORIO", GetType(Boolean))         ' Obligatorio
            output.Columns.Add("WIDTH", GetType(Integer))               ' Ancho
            output.Columns.Add("HEIGHT", GetType(String))               ' Alto
            output.Columns.Add("CVE_GRID", GetType(Boolean))
            output.Columns.Add("CVE_GRID_ORDER", GetType(Boolean))
            output.Columns.Add("CVE_GRID_X", GetType(Integer))               ' CVE_GRID_X
            output.Columns.Add("CVE_GRID_Y", GetType(Integer))               ' CVE_GRID_Y
            output.Columns.Add("CVE_SEC_TIPO", GetType(String))               ' CVE_SEC_TIPO
            output.Columns.Add("CVE_COMMENT", GetType(Integer))               ' CVE_COMMENT
            output.Columns.Add("CVE_COMMENT_VIEWER", GetType(String))
            output.Columns.Add("CVE_DATO_BASE", GetType(String))
            output.Columns.Add("CVE_GRID_EDIT", GetType(Boolean))
            output.Columns.Add("FLD_NM_BNG", GetType(Boolean))
            output.Columns.Add("FLD_CALC", GetType(String))
            output.Columns.Add("CVE_TYPECOLCOMPS", GetType(String))
            output.Columns.Add("FOLDERNAME", GetType(Integer))
            output.Columns.Add("PREFIX", GetType(Boolean))
            output.Columns.Add("maxL_VCHAR", GetType(Boolean))
            output.Columns.Add("CVE_FORMAT", GetType(String))
            output.Columns.Add("FLD_SS", GetType(String))
            output.Columns.Add("CVE_CONSTR", GetType(String))
            output.Columns.Add("FLD_MAMB", GetType(String))
            output.Columns.Add("CVE_MAMB", GetType(Boolean))
            output.Columns.Add("OCULTO", GetType(Integer))
            output.Columns.Add("COLUMNA_34", GetType(String))
            output.Columns.Add("COLUMNA_35", GetType(Boolean))
            output.Columns.Add("COLUMNA_36", GetType(Integer))

            ' Section type ENDOSO is fixed here, so only fields whose ENC_TIPO_SEC equals ENDOSO
            ' are loaded.
            Dim ds As DataSet = getTemplateFieldsInfo(template_id, "ENDOSO")

            ' Hay que agregar los campos de encabezado que siempre existen : ENC_TIPO_SEC ENC_SEC_TIPO ENC_SEC_NUM ENC_SEC_COM
            If withFixedFields Then
                ' Replaces the empty array with the nine fixed entries. Rows loaded below are
                ' appended after them.
                retControlArr = getEncFixedFields()
            End If

            Dim currTable As DataTable
            Dim currField As String
            ' Se recorren todas las tablas que devuelve la consulta
            For Each currTable In ds.Tables
                currField = currTable.TableName.Trim.ToUpper
                Select Case currField
                    Case "ENCFIELDS"
                        Dim currRow As DataRow
                        For Each currRow In ds.Tables(currTable.TableName).Rows
                            ' Grows the array by one slot. With 9 fixed entries, Length 9 becomes
                            ' upper bound 9, and the new object goes into index 9.
                            ReDim Preserve retControlArr(retControlArr.Length)
                            retControlArr(retControlArr.Length - 1) = New CLS_ControlBase
                            With retControlArr(retControlArr.Length - 1)
                                ' ID counts loaded rows only, across all three tables, and ignores
                                ' the fixed entries. With fixed fields, the first row at index 9
                                ' still gets ID 0.
                                .ID = idx
                                ' An ENC_ESMULTIPLE of 1 marks the field as ENCFIELDS_CMP. Null or
                                ' any other value gives ENCFIELDS.
                                .TipoCampo = IIf(IsDBNull(currRow("ENC_ESMULTIPLE")) = False AndAlso currRow("ENC_ESMULTIPLE") = 1, "ENCFIELDS_CMP", "ENCFIELDS")
                                .Descripcion = currRow("ENC_DESCRIPCION").ToString.Trim
                                .Obligatorio = currRow("ENC_OBLIGATORIO").ToString.Trim
                                ' Each IIf falls back to a default when the column is DBNull. The
                                ' Boolean and String properties here are filled from trimmed text.
                                .Configuracion = IIf(IsDBNull(currRow("ENC_CONFIGURACION")) = False, currRow("ENC_CONFIGURACION"), 0)
                                .Campo_Padre = currRow("FLD_MASTERDTFLD").ToString.Trim
                                .Campo_Filtro = currRow("FLD_FLTR_ON").ToString.Trim
                                .Tabla_BNG = IIf(IsDBNull(currRow("ENC_TB_BNG")) = False, currRow("ENC_TB_BNG"), 0)
                                .Nombre_Campo_BNG = currRow("ENC_NM_BNG").ToString.Trim
                                .Es_Campo_Llave_BNG = currRow("ENC_ISKEY").ToString.Trim
                                .ID_Plantilla = IIf(IsDBNull(currRow("ENC_ID_TEMPLATE")) = False, currRow("ENC_ID_TEMPLATE"), 0)
                                .Oculto = currRow("ENC_FIELD_HID").ToString.Trim
                                .SoloLectura = currRow("ENC_READ_ONLY").ToString.Trim
                                ' Length defaults to 50 and width to 112 when the columns are
                                ' null.
                                .Longitud = IIf(IsDBNull(currRow("ENC_LONGITUD")) = False, currRow("ENC_LONGITUD"), 50)
                                .Width = IIf(IsDBNull(currRow("ENC_WIDTH")) = False, currRow("ENC_WIDTH"), 112)
                                ' Without ORDEN, the tab index is idx times 4. For example, the
                                ' third loaded row (idx 2) gets 8.
                                .TabIndex = IIf(IsDBNull(currRow("ORDEN")) = False, currRow("ORDEN"), idx * 4)
                                .ID_Datos = IIf(IsDBNull(currRow("ENC_TIPO_DATO")) = False, currRow("ENC_TIPO_DATO"), 0)
                                .Duplicado = currRow("ENC_DUPLIC").ToString.Trim
                                .Multiple = currRow("ENC_ESMULTIPLE").ToString.Trim
                                .esCampoBase = currRow("ENC_ES_CAMPO_BASE").ToString.Trim
                                .Relacional = currRow("ENC_ESRELACIONAL").ToString.Trim
                                .Nombre = currRow("ENC_NOMBRE").ToString.Trim
                                .Documentacion = currRow("ENC_CAMPO_DOC").ToString.Trim
                                .ValidacionEspecial = currRow("ENC_VLDSP").ToString.Trim
                                .FuncionEspecial = currRow("ENC_FNCESP").ToString.Trim
                                .FuncionAutomatica = currRow("ENC_FNCAUTO").ToString.Trim
                                .DefValue = currRow("ENC_DEFVALUE").ToString.Trim
                                .HourType = IIf(IsDBNull(currRow("ENC_ES_HORA")) = False, currRow("ENC_ES_HORA"), 0)
                                idx = idx + 1
                            End With
                        Next
                    ' These rows take their description from the POSTABFIELDS column and always
                    ' get a length of 12. They also carry password and web service settings, and
                    ' no width is set.
                    Case "POSTABFIELDS"
                        Dim currRow As DataRow
                        For Each currRow In ds.Tables(currTable.TableName).Rows
                            ReDim Preserve retControlArr(retControlArr.Length)
                            retControlArr(retControlArr.Length - 1) = New CLS_ControlBase
                            With retControlArr(retControlArr.Length - 1)
                                .ID = idx
                                .TipoCampo = "POSTABFIELDS"
                                .Descripcion = currRow("POSTABFIELDS").ToString.Trim
                                .Obligatorio = currRow("ENC_OBLIGATORIO").ToString.Trim
                                .Configuracion = IIf(IsDBNull(currRow("ENC_CONFIGURACION")) = False, currRow("ENC_CONFIGURACION"), 0)
                                .Campo_Padre = currRow("FLD_MASTERDTFLD").ToString.Trim
                                .Campo_Filtro = currRow("FLD_FLTR_ON").ToString.Trim
                                .Tabla_BNG = IIf(IsDBNull(currRow("ENC_TB_BNG")) = False, currRow("ENC_TB_BNG"), 0)
                                .Nombre_Campo_BNG = currRow("ENC_NM_BNG").ToString.Trim
                                .Es_Campo_Llave_BNG = currRow("ENC_ISKEY").ToString.Trim
                                .ID_Plantilla = IIf(IsDBNull(currRow("ENC_ID_TEMPLATE")) = False, currRow("ENC_ID_TEMPLATE"), 0)
                                .Oculto = currRow("ENC_FIELD_HID").ToString.Trim
                                .SoloLectura = currRow("ENC_READ_ONLY").ToString.Trim
                                .Longitud = 12
                                ' The tab index falls back to idx times 4, the same rule as
                                ' ENCFIELDS.
                                .TabIndex = IIf(IsDBNull(currRow("ORDEN")) = False, currRow("ORDEN"), idx * 4)
                                .Password = currRow("ENC_SENSIBLE").ToString.Trim
                                .TablaPassword = IIf(IsDBNull(currRow("ENC_SENSITBNG")) = False, currRow("ENC_SENSITBNG"), 0)
                                .ID_Datos = IIf(IsDBNull(currRow("ENC_TIPO_DATO")) = False, currRow("ENC_TIPO_DATO"), 0)
                                .WebService = currRow("ENC_WS_BNG").ToString.Trim
                                .Duplicado = currRow("ENC_DUPLIC").ToString.Trim
                                .esCampoBase = currRow("ENC_ES_CAMPO_BASE").ToString.Trim
                                .Relacional = currRow("ENC_ESRELACIONAL").ToString.Trim
                                .Nombre = currRow("ENC_NOMBRE").ToString.Trim
                                .Documentacion = currRow("ENC_CAMPO_DOC").ToString.Trim
                                .ValidacionEspecial = currRow("ENC_VLDSP").ToString.Trim
                                .FuncionEspecial = currRow("ENC_FNCESP").ToString.Trim
                                .FuncionAutomatica = currRow("ENC_FNCAUTO").ToString.Trim
                                idx = idx + 1
                            End With
                        Next
                    ' These rows read different source columns: FLD_NOMBRE, FLD_REQ, Configuration
                    ' and CMP_TYPE. They also carry calculation data, namely format, formula,
                    ' calculation order and letter, plus a linked view id.
                    Case "POSTABLEWCOLUMNSFIELDS"
                        Dim currRow As DataRow
                        For Each currRow In ds.Tables(currTable.TableName).Rows
                            ReDim Preserve retControlArr(retControlArr.Length)
                            retControlArr(retControlArr.Length - 1) = New CLS_ControlBase
                            With retControlArr(retControlArr.Length - 1)
                                .ID = idx
                                .TipoCampo = "POSTABLEWCOLUMNSFIELDS"
                                .Descripcion = currRow("FLD_NOMBRE").ToString.Trim
                                .Obligatorio = currRow("FLD_REQ").ToString.Trim
                                .Configuracion = IIf(IsDBNull(currRow("Configuration")) = False, currRow("Configuration"), 0)
                                .Campo_Padre = currRow("FLD_MASTERDTFLD").ToString.Trim
                                .Campo_Filtro = currRow("FLD_FLTR_ON").ToString.Trim
                                .Tabla_BNG = IIf(IsDBNull(currRow("ENC_TB_BNG")) = False, currRow("ENC_TB_BNG"), 0)
                                .Nombre_Campo_BNG = currRow("ENC_NM_BNG").ToString.Trim
                                .Es_Campo_Llave_BNG = currRow("ENC_ISKEY").ToString.Trim
                                .ID_Plantilla = IIf(IsDBNull(currRow("ENC_ID_TEMPLATE")) = False, currRow("ENC_ID_TEMPLATE"), 0)
                                .Oculto = currRow("ENC_FIELD_HID").ToString.Trim
                                .SoloLectura = currRow("ENC_READ_ONLY").ToString.Trim
                                ' Unlike the other two groups, a null ORDEN gives tab index 0
                                ' here, not idx times 4.
                                .TabIndex = IIf(IsDBNull(currRow("ORDEN")) = False, currRow("ORDEN"), 0)
                                .Validacion = currRow("TMP_POS_FORMAT").ToString.Trim
                                .ID_Datos = IIf(IsDBNull(currRow("CMP_TYPE")) = False, currRow("CMP_TYPE"), 0)
                                .Formula = currRow("TMP_POS_OPER").ToString.Trim
                                .OrdenCalculo = IIf(IsDBNull(currRow("TMP_POS_ORDER")) = False, currRow("TMP_POS_ORDER"), 0)
                                .Letra = currRow("TMP_POS_LET").ToString.Trim
                                .esCampoBase = currRow("ENC_ES_CAMPO_BASE").ToString.Trim
                                .Relacional = currRow("ENC_ESRELACIONAL").ToString.Trim
                                .Nombre = currRow("ENC_NOMBRE").ToString.Trim
                                .Documentacion = currRow("ENC_CAMPO_DOC").ToString.Trim
                                .ValidacionEspecial = currRow("ENC_VLDSP").ToString.Trim
                                .FuncionEspecial = currRow("ENC_FNCESP").ToString.Trim
                                .FuncionAutomatica = currRow("ENC_FNCAUTO").ToString.Trim
                                ' FLD_VIEW_ID links the field to a view. 0 means no view.
                                .LinkaVista = IIf(IsDBNull(currRow("FLD_VIEW_ID")) = False, currRow("FLD_VIEW_ID"), 0)
                                .DefValue = currRow("ENC_DEFVALUE").ToString.Trim
                                idx = idx + 1
                            End With

                        Next
                End Select
            Next

            ' Fixed entries come first, followed by the rows of each table in the order described
            ' above.
            Return retControlArr

        Catch ex As Exception
            MessageBox.Show(ex.TargetSite.Name & " : " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function

    ''' <summary>
    ''' Returns True when any ENC_TEMPLATECONF row has exactly this description, and False
    ''' otherwise. An exception also yields False, the Boolean default.
    ''' </summary>
    Public Shared Function prilazaIfTemplateExists(ByVal TemplateName As String) As Boolean
        Try
            ' Single quotes in the name are doubled before it is placed in the statement. The
            ' SELECT returns the constant 1 for a match, which is compared as an Integer.
            If CInt(SqlHelper.ExecuteScalar("SET LANGUAGE spanish; SELECT top 1 1 FROM ENC_TEMPLATECONF WHERE DESC_DOC='" & Replace(TemplateName, "'", "''") & "'", CONFIG.CONN_STRING_BOOK)) = 1 Then
                Return (True)
            Else
                Return (False)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.TargetSite.Name & " : " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

#End Region

End Class
End Namespace
