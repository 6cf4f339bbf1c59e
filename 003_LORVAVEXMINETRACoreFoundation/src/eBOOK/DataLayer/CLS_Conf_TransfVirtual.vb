' Reads and writes rows of the dbo.Conf_ConeccionVirtual table, whose columns hold a server, user,
' password, database, schema, table, key column, protocol, port, service name and provider, along
' with a procedure name in SpSearch_BookData. An instance mirrors one row. load fills its fields
' from a SELECT, and GetInsertScript and GetUpdateScript turn those same fields back into SQL text
' that Insert and Update run against [GLOBAL].CONFIG.SystemConnectionString. The Oracle-named
' methods take their values as arguments instead of from the fields, and they run their statements
' themselves. findBy builds a WHERE clause from those properties of a filter object that differ
' from a fresh instance, then reloads each matching row by Id.
Imports System.Text
Imports LORVAVEX.EVRERA.datos
Imports LORVAVEX.EVRERA
Imports LORVAVEX
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBOOK.DataLayer
    ''' <summary>
    ''' Each instance holds one row's values in its fields. New() leaves every field at its
    ''' initializer, and findBy uses that as its baseline for "no filter". New(id) fills the fields
    ''' from the row with that Id.
    ''' </summary>
    Public Class CLS_Conf_TransfVirtual

        'Propiedades:
        Dim m_id, m_bu_bloq As Integer
        ''' <summary>
        ''' The text fields start as String.Empty. These starting values are what findBy treats as
        ''' "no filter" for each column.
        ''' </summary>
        Dim m_uservidor As String = String.Empty
        Dim m_uusuario As String = String.Empty
        Dim m_upassword As String = String.Empty
        Dim m_udatabase As String = String.Empty
        Dim m_uschema As String = String.Empty
        Dim m_utable As String = String.Empty
        Dim m_ukeycol As String = String.Empty
        Dim m_utabequiv As String = String.Empty
        Dim m_ustoredprocedure As String = String.Empty
        Dim m_UAvanceAct As Integer
        Dim m_UseFile As Integer
        ''' <summary>
        ''' m_FileName and m_WorkSheet start as Nothing. load sets them to String.Empty when the
        ''' column is NULL.
        ''' </summary>
        Dim m_FileName, m_WorkSheet As String
        ''' <summary>
        ''' Holds the Ukeycol value of every row returned by the last load query, in row order, not
        ''' only the first row's value.
        ''' </summary>
        Dim m_KeyColNames() As String

        ''' <summary>
        ''' Protocolo and Service_Name start as Nothing. VB's string &lt;&gt; treats Nothing and an
        ''' empty string as equal, so in findBy a filter object with either one set to "" adds no
        ''' condition.
        ''' </summary>
        Dim m_Protocolo As String

        ''' <summary>
        ''' 0 doubles as "unset" here. load writes 0 for a NULL Puerto column, and findBy skips the
        ''' port filter when the value is 0.
        ''' </summary>
        Dim m_Puerto As Integer

        Dim m_Service_Name As String

        ''' <summary>
        ''' Kept as a plain Integer and compared numerically in findBy. load maps a NULL column to
        ''' 0, and 0 is the default, so a provider value of 0 can never be used as a search filter.
        ''' </summary>
        Dim m_ProveedorBD As Integer

        Dim m_Prov_BD_Virt As ProveedorBDV = ProveedorBDV.SQLSERVER


        'ENUMERACIONES
        Enum ProveedorBDV
            SQLSERVER = 0
            ORACLE = 1
        End Enum

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Loads by Id. If no row matches or the query fails, load raises nothing and leaves the
        ''' defaults in place, so UId staying 0 is the only sign that nothing was found.
        ''' </summary>
        Public Sub New(ByVal id As Integer)
            Me.load(id)
        End Sub

        Public Property UId() As Integer
            Get
                Return Me.m_id
            End Get
            Set(ByVal value As Integer)
                Me.m_id = value
            End Set
        End Property
        ''' <summary>
        ''' Integer flag saved to the UseFile column. load turns a NULL column into 0.
        ''' </summary>
        Public Property UseFile() As Integer
            Get
                Return Me.m_UseFile
            End Get
            Set(ByVal value As Integer)
                Me.m_UseFile = value
            End Set
        End Property
        Public Property UCve_bloq() As Integer
            Get
                Return Me.m_bu_bloq
            End Get
            Set(ByVal value As Integer)
                Me.m_bu_bloq = value
            End Set
        End Property
        Public Property UServidor() As String
            Get
                Return Me.m_uservidor
            End Get
            Set(ByVal Value As String)
                Me.m_uservidor = Value
            End Set
        End Property

        Public Property UUsuario() As String
            Get
                Return Me.m_uusuario
            End Get
            Set(ByVal Value As String)
                Me.m_uusuario = Value
            End Set
        End Property

        Public Property UPassword() As String
            Get
                Return Me.m_upassword
            End Get
            Set(ByVal Value As String)
                Me.m_upassword = Value
            End Set
        End Property

        Public Property UDatabase() As String
            Get
                Return Me.m_udatabase
            End Get
            Set(ByVal Value As String)
                Me.m_udatabase = Value
            End Set
        End Property

        Public Property UTableSchema() As String
            Get
                Return Me.m_uschema
            End Get
            Set(ByVal Value As String)
                Me.m_uschema = Value
            End Set
        End Property

        Public Property UTable() As String
            Get
                Return Me.m_utable
            End Get
            Set(ByVal Value As String)
                Me.m_utable = Value
            End Set
        End Property

        Public Property UKeyCol() As String
            Get
                Return Me.m_ukeycol
            End Get
            Set(ByVal Value As String)
                Me.m_ukeycol = Value
            End Set
        End Property

        Public Property UTabEquiv() As String
            Get
                Return Me.m_utabequiv
            End Get
            Set(ByVal Value As String)
                Me.m_utabequiv = Value
            End Set
        End Property

        Public Property UStoredProcedure() As String
            Get
                Return Me.m_ustoredprocedure
            End Get
            Set(ByVal Value As String)
                Me.m_ustoredprocedure = Value
            End Set
        End Property
        ''' <summary>
        ''' Saved to the Avance column. findBy can filter on it only when it is non-zero.
        ''' </summary>
        Public Property UAvanceAct() As Integer
            Get
                Return Me.m_UAvanceAct
            End Get
            Set(ByVal Value As Integer)
                Me.m_UAvanceAct = Value
            End Set
        End Property
        Public Property FileName() As String
            Get
                Return Me.m_FileName
            End Get
            Set(ByVal Value As String)
                Me.m_FileName = Value
            End Set
        End Property
        Public Property WorkSheet() As String
            Get
                Return Me.m_WorkSheet
            End Get
            Set(ByVal Value As String)
                Me.m_WorkSheet = Value
            End Set
        End Property
        ''' <summary>
        ''' Returns the array object itself, so changes a caller makes to its elements change this
        ''' instance's state.
        ''' </summary>
        Public Property KeyColNames() As String()
            Get
                Return Me.m_KeyColNames
            End Get
            Set(ByVal Value As String())
                Me.m_KeyColNames = Value
            End Set
        End Property

        Public Property Protocolo() As String
            Get
                Return Me.m_Protocolo
            End Get
            Set(ByVal Value As String)
                Me.m_Protocolo = Value
            End Set
        End Property

        Public Property Puerto() As Integer
            Get
                Return Me.m_Puerto
            End Get
            Set(ByVal Value As Integer)
                Me.m_Puerto = Value
            End Set
        End Property

        Public Property Service_Name() As String
            Get
                Return Me.m_Service_Name
            End Get
            Set(ByVal Value As String)
                Me.m_Service_Name = Value
            End Set
        End Property

        Public Property ProveedorBD() As Integer
            Get
                Return Me.m_ProveedorBD
            End Get
            Set(ByVal Value As Integer)
                Me.m_ProveedorBD = Value
            End Set
        End Property

        'AGREGADO PARA TODOS LOS PROVEEDORES
        Public Property ProveedorBDVirtual() As ProveedorBDV
            Get
                Return Me.m_Prov_BD_Virt
            End Get
            Set(ByVal Value As ProveedorBDV)
                Me.m_Prov_BD_Virt = Value
            End Set
        End Property

        ''' <summary>
        ''' Builds the INSERT text from the current fields but does not run it. Numbers are written
        ''' bare and text goes inside single quotes. For example, m_bu_bloq = 3 and m_uservidor =
        ''' "srv" make the values start as VALUES (3,'srv',' ... Id is not in the column list.
        ''' </summary>
        Public Function GetInsertScript() As String

            Dim Sql As String = String.Empty

            Try

                ' Keep this column list in step with the Append calls below. A new column needs
                ' both a name here and a value Append at the same position.
                Dim sqlBuilder As New Text.StringBuilder("INSERT INTO dbo.Conf_ConeccionVirtual" &
                                                        " (Bu_bloq,Uservidor, Uusuario, Upassword, Udatabase, Uschema, Utable, Ukeycol, Utabequiv, SpSearch_BookData, Avance, UseFile, FileName, WorkSheet, Service_Name, Protocolo, Puerto, ProveedorBD)")
                sqlBuilder.Append(" VALUES (")
                sqlBuilder.Append(m_bu_bloq)
                sqlBuilder.Append(",'")
                sqlBuilder.Append(LORVAVEX.EVRERA.Funciones.sqlEscape(Me.m_uservidor))
                sqlBuilder.Append("','")
                sqlBuilder.Append(LORVAVEX.EVRERA.Funciones.sqlEscape(Me.m_uusuario))
                sqlBuilder.Append("','")
                sqlBuilder.Append(LORVAVEX.EVRERA.Funciones.sqlEscape(Me.m_upassword))
                sqlBuilder.Append("','")
                sqlBuilder.Append(LORVAVEX.EVRERA.Funciones.sqlEscape(Me.m_udatabase))
                sqlBuilder.Append("','")
                sqlBuilder.Append(LORVAVEX.EVRERA.Funciones.sqlEscape(Me.m_uschema))
                sqlBuilder.Append("','")
                sqlBuilder.Append(LORVAVEX.EVRERA.Funciones.sqlEscape(Me.m_utable))
                sqlBuilder.Append("','")
                sqlBuilder.Append(LORVAVEX.EVRERA.Funciones.sqlEscape(Me.m_ukeycol))
                sqlBuilder.Append("','")
                sqlBuilder.Append(LORVAVEX.EVRERA.Funciones.sqlEscape(Me.m_utabequiv))
                sqlBuilder.Append("','")
                sqlBuilder.Append(LORVAVEX.EVRERA.Funciones.sqlEscape(Me.m_ustoredprocedure))
                ' The quote closes SpSearch_BookData, and the next two values, Avance and UseFile,
                ' are Integers written without quotes.
                sqlBuilder.Append("',")
                sqlBuilder.Append(Me.m_UAvanceAct)
                sqlBuilder.Append(",")
                sqlBuilder.Append(Me.m_UseFile)
                sqlBuilder.Append(",'")
                sqlBuilder.Append(LORVAVEX.EVRERA.Funciones.sqlEscape(Me.m_FileName))
                sqlBuilder.Append("','")
                sqlBuilder.Append(LORVAVEX.EVRERA.Funciones.sqlEscape(Me.m_WorkSheet))
                sqlBuilder.Append("','")
                sqlBuilder.Append(LORVAVEX.EVRERA.Funciones.sqlEscape(Me.m_Service_Name))
                sqlBuilder.Append("','")
                sqlBuilder.Append(LORVAVEX.EVRERA.Funciones.sqlEscape(Me.m_Protocolo))
                ' Puerto and ProveedorBD are Integers. They go through sqlEscape like the text
                ' values but are placed without surrounding quotes.
                sqlBuilder.Append("',")
                sqlBuilder.Append(LORVAVEX.EVRERA.Funciones.sqlEscape(Me.m_Puerto))
                sqlBuilder.Append(",")
                sqlBuilder.Append(LORVAVEX.EVRERA.Funciones.sqlEscape(m_ProveedorBD))
                sqlBuilder.Append(")"c)

                Sql = sqlBuilder.ToString()

            Catch ex As Exception
                ' The caller receives a new Exception that carries only this prefixed message
                ' text; the original exception is not attached as an inner exception.
                Dim msg As String = "CLS_Conf_TransfVirtual.GetInsertScript: " + ex.Message
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return Sql

        End Function

        'Insert
        Public Function Insert() As Integer
            ' Runs GetInsertScript through ExecuteScalar and casts the scalar with CType. Any
            ' failure is logged and turned into -1, including the exception GetInsertScript
            ' rethrows, so callers must test for -1 rather than catch.
            Try
                Return CType(DataAccess.SqlHelper.ExecuteScalar(Me.GetInsertScript(), [GLOBAL].CONFIG.SystemConnectionString), Integer)
            Catch ex As Exception
                Console.WriteLine("CLS_Conf_TransfVirtual.Insert: " + ex.TargetSite.Name + "-" + ex.Message)
                Return -1
            End Try
        End Function

        ''' <summary>
        ''' Writes every column from the current fields, including text left at String.Empty and
        ''' integers left at 0. So an instance built with New() and only partly filled overwrites
        ''' the untouched columns of the target row with empty or zero values.
        ''' </summary>
        Public Function GetUpdateScript() As String

            Try

                Dim sqlBuilder As New Text.StringBuilder("UPDATE dbo.Conf_ConeccionVirtual")
                sqlBuilder.Append(" SET BU_BLOQ=")
                sqlBuilder.Append(m_bu_bloq)
                sqlBuilder.Append(", Uservidor='")
                sqlBuilder.Append(LORVAVEX.EVRERA.Funciones.sqlEscape(Me.m_uservidor))
                sqlBuilder.Append("', Uusuario='")
                sqlBuilder.Append(LORVAVEX.EVRERA.Funciones.sqlEscape(Me.m_uusuario))
                sqlBuilder.Append("', Upassword='")
                sqlBuilder.Append(LORVAVEX.EVRERA.Funciones.sqlEscape(Me.m_upassword))
                sqlBuilder.Append("', UDatabase='")
                sqlBuilder.Append(LORVAVEX.EVRERA.Funciones.sqlEscape(Me.m_udatabase))
                sqlBuilder.Append("', Uschema='")
                sqlBuilder.Append(LORVAVEX.EVRERA.Funciones.sqlEscape(Me.m_uschema))
                sqlBuilder.Append("', Utable='")
                sqlBuilder.Append(LORVAVEX.EVRERA.Funciones.sqlEscape(Me.m_utable))
                sqlBuilder.Append("', Ukeycol='")
                sqlBuilder.Append(LORVAVEX.EVRERA.Funciones.sqlEscape(Me.m_ukeycol))
                sqlBuilder.Append("', Utabequiv='")
                sqlBuilder.Append(LORVAVEX.EVRERA.Funciones.sqlEscape(Me.m_utabequiv))
                sqlBuilder.Append("', SpSearch_BookData='")
                sqlBuilder.Append(LORVAVEX.EVRERA.Funciones.sqlEscape(Me.m_ustoredprocedure))
                sqlBuilder.Append("', Avance = ")
                sqlBuilder.Append(Me.m_UAvanceAct)
                sqlBuilder.Append(", UseFile = ")
                sqlBuilder.Append(Me.m_UseFile)
                sqlBuilder.Append(",FileName='")
                sqlBuilder.Append(LORVAVEX.EVRERA.Funciones.sqlEscape(Me.m_FileName))
                sqlBuilder.Append("',WorkSheet='")
                sqlBuilder.Append(LORVAVEX.EVRERA.Funciones.sqlEscape(Me.m_WorkSheet))


                'Service_Name
                'Protocolo
                'Puerto
                'ProveedorBD

                sqlBuilder.Append("',Service_Name='")
                sqlBuilder.Append(LORVAVEX.EVRERA.Funciones.sqlEscape(Me.m_Service_Name))
                sqlBuilder.Append("',Protocolo='")
                sqlBuilder.Append(LORVAVEX.EVRERA.Funciones.sqlEscape(Me.m_Protocolo))
                sqlBuilder.Append("',Puerto='")
                sqlBuilder.Append(LORVAVEX.EVRERA.Funciones.sqlEscape(Me.m_Puerto))
                sqlBuilder.Append("',ProveedorBD='")
                sqlBuilder.Append(LORVAVEX.EVRERA.Funciones.sqlEscape(Me.m_ProveedorBD))
                ' The row is picked only by m_id, so load the object or set UId first. With m_id =
                ' 0 the statement matches only a row whose Id is 0.
                sqlBuilder.Append("' WHERE Id = ")
                sqlBuilder.Append(Me.m_id)
                sqlBuilder.Append(";"c)

                Return sqlBuilder.ToString()
            Catch ex As Exception
                Dim msg As String = "CLS_Conf_TransfVirtual.GetUpdateScript: " + ex.Message
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        'Update
        Public Function Update() As Integer
            ' Same pattern as Insert: runs the UPDATE text through ExecuteScalar, casts the result
            ' with CType, and returns -1 after logging any exception, including one rethrown by
            ' GetUpdateScript.
            Try
                Return CType(DataAccess.SqlHelper.ExecuteScalar(Me.GetUpdateScript(), [GLOBAL].CONFIG.SystemConnectionString), Integer)
            Catch ex As Exception
                Console.WriteLine("CLS_Conf_TransfVirtual.Update: " + ex.TargetSite.Name + "-" + ex.Message)
                Return -1
            End Try
        End Function

        ''' <summary>
        ''' Selects rows whose Id equals id and passes them to the shared loader. id is an Integer,
        ''' so it is concatenated into the text without quotes.
        ''' </summary>
        Private Sub load(ByVal id As Integer)

            Dim Xsql As String = "SELECT * FROM dbo.Conf_ConeccionVirtual WHERE Id = " & id
            Me.load(id, Xsql)
        End Sub

        ''' <summary>
        ''' Filters on the IbBook column instead of Id. If several rows share the book, load takes
        ''' the scalar fields from the first row returned. There is no ORDER BY, so which row comes
        ''' first is up to the database. KeyColNames still collects every row's Ukeycol.
        ''' </summary>
        Private Sub loadBook(ByVal bookId As Integer)

            Dim Xsql As String = "SELECT * FROM dbo.Conf_ConeccionVirtual WHERE IbBook = " & bookId
            Me.load(bookId, Xsql)
        End Sub

        ''' <summary>
        ''' Copies the first row of the result into the fields. A null table or zero rows leave
        ''' every field untouched. Exceptions, such as a missing column, are caught and logged.
        ''' Fields assigned before the failure keep their new values and the rest keep their old
        ''' ones.
        ''' </summary>
        Private Sub load(ByVal id As Integer, ByVal Sql As String)

            Dim tblData As DataTable
            Try

                tblData = DataAccess.SqlHelper.ExecuteDatatable(Sql, [GLOBAL].CONFIG.SystemConnectionString)

                If Not tblData Is Nothing Then
                    If tblData.Rows.Count > 0 Then
                        ' Id and bu_bloq keep their previous values when NULL. The plain text
                        ' columns below need no NULL check because DBNull.ToString() gives an
                        ' empty string.
                        If Not IsDBNull(tblData.Rows(0)("Id")) Then Me.m_id = CInt(tblData.Rows(0)("Id"))
                        If Not IsDBNull(tblData.Rows(0)("bu_bloq")) Then Me.m_bu_bloq = CInt(tblData.Rows(0)("bu_bloq"))
                        Me.m_uservidor = tblData.Rows(0)("Uservidor").ToString().Trim()
                        Me.m_uusuario = tblData.Rows(0)("Uusuario").ToString().Trim()
                        Me.m_upassword = tblData.Rows(0)("Upassword").ToString().Trim()
                        Me.m_udatabase = tblData.Rows(0)("UDatabase").ToString().Trim()
                        Me.m_uschema = tblData.Rows(0)("Uschema").ToString().Trim()
                        Me.m_utable = tblData.Rows(0)("Utable").ToString().Trim()
                        Me.m_ukeycol = tblData.Rows(0)("Ukeycol").ToString().Trim()
                        Me.m_utabequiv = tblData.Rows(0)("Utabequiv").ToString().Trim()
                        Me.m_ustoredprocedure = tblData.Rows(0)("SpSearch_BookData").ToString().Trim()

                        ' A NULL Avance leaves m_UAvanceAct unchanged instead of resetting it.
                        ' UseFile, just below, is reset to 0 instead.
                        If IsDBNull(tblData.Rows(0)("Avance")) = False Then
                            Me.m_UAvanceAct = CInt(tblData.Rows(0)("Avance"))
                        End If

                        If IsDBNull(tblData.Rows(0)("UseFile")) Then
                            Me.m_UseFile = 0
                        Else
                            Me.m_UseFile = tblData.Rows(0)("UseFile")
                        End If

                        If IsDBNull(tblData.Rows(0)("FileName")) Then
                            Me.m_FileName = String.Empty
                        Else
                            Me.m_FileName = tblData.Rows(0)("FileName").ToString().Trim()
                        End If

                        If IsDBNull(tblData.Rows(0)("WorkSheet")) Then
                            Me.m_WorkSheet = String.Empty
                        Else
                            Me.m_WorkSheet = tblData.Rows(0)("WorkSheet").ToString().Trim()
                        End If
                        ' ReDim sets the upper bound to Count - 1, and the 1-based loop writes
                        ' indexes 0 to Count - 1. For example, 3 rows give KeyColNames(0), (1) and
                        ' (2), taken from rows 0, 1 and 2.
                        ReDim Me.m_KeyColNames(tblData.Rows.Count - 1)
                        For i As Integer = 1 To tblData.Rows.Count
                            Me.m_KeyColNames(i - 1) = tblData.Rows(i - 1)("Ukeycol").ToString().Trim()
                        Next

                        ' Protocolo and Service_Name are not trimmed, unlike the other text
                        ' columns, so any stored padding carries into these fields.
                        If IsDBNull(tblData.Rows(0)("Protocolo")) Then
                            Me.m_Protocolo = String.Empty
                        Else
                            Me.m_Protocolo = tblData.Rows(0)("Protocolo").ToString()
                        End If

                        ' A NULL Puerto or ProveedorBD becomes 0, the same value findBy treats as
                        ' "no filter".
                        If IsDBNull(tblData.Rows(0)("Puerto")) Then
                            Me.m_Puerto = 0
                        Else
                            Me.m_Puerto = tblData.Rows(0)("Puerto")
                        End If

                        If IsDBNull(tblData.Rows(0)("Service_Name")) Then
                            m_Service_Name = String.Empty
                        Else
                            m_Service_Name = tblData.Rows(0)("Service_Name").ToString()
                        End If


                        If IsDBNull(tblData.Rows(0)("ProveedorBD")) Then
                            m_ProveedorBD = 0
                        Else
                            m_ProveedorBD = CInt(tblData.Rows(0)("ProveedorBD"))
                        End If

                    End If
                End If

            Catch ex As Exception
                Console.WriteLine("CLS_Conf_TransfVirtual.load: " + ex.TargetSite.Name + "-" + ex.Message)
            End Try


        End Sub

        ''' <summary>
        ''' Returns the raw DataTable of rows whose SpSearch_BookData equals Procedure exactly,
        ''' using = rather than the LIKE that findBy uses. When the helper gives no table or no rows
        ''' it returns Nothing, so callers need only one Nothing check. It does not touch the
        ''' instance's fields and has no Try block, so query errors reach the caller.
        ''' </summary>
        Public Function getConf_VirtualFromProcedure(ByVal Procedure As String) As DataTable

            Dim Xsql As String = String.Empty

            ' The explicit column list fixes which columns callers can read from the returned
            ' table. Id and Bu_bloq are included, so the result can be matched back to a row.
            Xsql = Xsql & "SELECT Id" &
                         ",Uservidor" &
                         ",Uusuario" &
                         ",Upassword" &
                         ",UDatabase" &
                         ",Uschema" &
                         ",Utable" &
                         ",Ukeycol" &
                         ",Utabequiv" &
                         ",SpSearch_BookData" &
                         ",Avance,UseFile,FileName,Worksheet" &
                         ",Service_Name" &
                         ",Protocolo" &
                         ",Puerto" &
                         ",ProveedorBD" &
            ",Bu_bloq" &
            " FROM Conf_ConeccionVirtual" &
            " WHERE SpSearch_BookData='" & Funciones.sqlEscape(Procedure) & "';"

            Dim tblData As DataTable
            tblData = DataAccess.SqlHelper.ExecuteDatatable(Xsql, [GLOBAL].CONFIG.SystemConnectionString)
            If (Not tblData Is Nothing) Then
                If (tblData.Rows.Count > 0) Then
                    Return tblData
                Else
                    Return Nothing
                End If
            Else
                Return Nothing
            End If

        End Function

        ''' <summary>
        ''' Runs the INSERT itself through ExecuteNonQuery rather than returning its text. The body
        ''' has no Return statement, so the function's result is Nothing. The parameters have the
        ''' same names as the instance fields and shadow them, so only the arguments are written and
        ''' the object's state is ignored. Columns outside the list, such as Bu_bloq, Uschema,
        ''' Utable and Avance, get whatever the table supplies when a column is omitted.
        ''' </summary>
        Public Function GetInsertScriptOracle(ByVal m_uservidor As String, ByVal m_uusuario As String, ByVal m_upassword As String, ByVal m_udatabase As String, ByVal m_ustoredprocedure As String, ByVal m_Service_Name As String, ByVal m_Protocolo As String, ByVal m_Puerto As String, ByVal m_ProveedorBD As String) As Object


            Try

                Dim sqlBuilder As New Text.StringBuilder("INSERT INTO dbo.Conf_ConeccionVirtual" &
                                                        " (Uservidor, Uusuario, Upassword, Udatabase, SpSearch_BookData, Service_Name, Protocolo, Puerto, ProveedorBD)")
                sqlBuilder.Append(" VALUES ('")
                sqlBuilder.Append(Funciones.sqlEscape(m_uservidor))
                sqlBuilder.Append("','")
                sqlBuilder.Append(Funciones.sqlEscape(m_uusuario))
                sqlBuilder.Append("','")
                sqlBuilder.Append(Funciones.sqlEscape(m_upassword))
                sqlBuilder.Append("','")
                sqlBuilder.Append(Funciones.sqlEscape(m_udatabase))
                sqlBuilder.Append("','")
                sqlBuilder.Append(Funciones.sqlEscape(m_ustoredprocedure))
                sqlBuilder.Append("','")
                sqlBuilder.Append(Funciones.sqlEscape(m_Service_Name))
                sqlBuilder.Append("','")
                sqlBuilder.Append(Funciones.sqlEscape(m_Protocolo))
                sqlBuilder.Append("','")
                ' Puerto arrives as a String and is quoted. ProveedorBD, on the next Append, is
                ' placed without quotes, so its argument must already be valid as a bare SQL value
                ' or the statement fails and is rethrown.
                sqlBuilder.Append(Funciones.sqlEscape(m_Puerto))
                sqlBuilder.Append("',")
                sqlBuilder.Append(Funciones.sqlEscape(m_ProveedorBD))
                sqlBuilder.Append(")"c)
                SqlHelper.ExecuteNonQuery(sqlBuilder.ToString(), [GLOBAL].CONFIG.SystemConnectionString)

            Catch ex As Exception
                Dim msg As String = "GetInsertScript Oracle: " + ex.Message
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

        End Function

        'Update Conf_virtual Oracle
        Public Function GetUpdateScriptOracle(ByVal m_uservidor As String, ByVal m_uusuario As String, ByVal m_upassword As String, ByVal m_udatabase As String, ByVal m_ustoredprocedure As String, ByVal m_Service_Name As String, ByVal m_Protocolo As String, ByVal m_Puerto As String, ByVal m_ProveedorBD As String, ByVal ID As Integer) As Object


            ' As in the insert variant, the arguments shadow the fields and the UPDATE runs at
            ' once, with no return value. The WHERE clause reuses the same m_ustoredprocedure
            ' argument as the SET clause and also requires Id = ID. So only a row that already has
            ' this procedure name and this Id is updated.
            Try

                Dim sqlBuilder As New Text.StringBuilder("UPDATE dbo.Conf_ConeccionVirtual")
                sqlBuilder.Append(" SET Uservidor='")
                sqlBuilder.Append(Funciones.sqlEscape(m_uservidor))
                sqlBuilder.Append("', Uusuario='")
                sqlBuilder.Append(Funciones.sqlEscape(m_uusuario))
                sqlBuilder.Append("', Upassword='")
                sqlBuilder.Append(Funciones.sqlEscape(m_upassword))
                sqlBuilder.Append("', UDatabase='")
                sqlBuilder.Append(Funciones.sqlEscape(m_udatabase))
                sqlBuilder.Append("', SpSearch_BookData='")
                sqlBuilder.Append(Funciones.sqlEscape(m_ustoredprocedure))
                sqlBuilder.Append("',Service_Name='")
                sqlBuilder.Append(Funciones.sqlEscape(m_Service_Name))
                sqlBuilder.Append("',Protocolo='")
                sqlBuilder.Append(Funciones.sqlEscape(m_Protocolo))
                sqlBuilder.Append("', Puerto='")
                sqlBuilder.Append(Funciones.sqlEscape(m_Puerto))
                sqlBuilder.Append("', ProveedorBD='")
                sqlBuilder.Append(Funciones.sqlEscape(m_ProveedorBD))
                sqlBuilder.Append(String.Format("' WHERE SpSearch_BookData='{0}' AND Id={1}", Funciones.sqlEscape(m_ustoredprocedure), ID))

                SqlHelper.ExecuteNonQuery(sqlBuilder.ToString(), [GLOBAL].CONFIG.SystemConnectionString)

            Catch ex As Exception
                ' As in the other Oracle method, the failure is logged and rethrown as a new
                ' Exception that carries only this message.
                Dim msg As String = "Conf_virtual Oracle: " + ex.Message
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

        End Function
        'Delete
        Public Function Delete(ID As Integer) As Integer
            ' Deletes by the ID argument, not m_id, so any instance can delete any row. The
            ' statement runs through ExecuteScalar and its result is cast with CType. Any
            ' exception is logged and -1 is returned.
            Try
                Return CType(DataAccess.SqlHelper.ExecuteScalar("DELETE FROM dbo.Conf_ConeccionVirtual WHERE Id= " + CStr(ID), [GLOBAL].CONFIG.SystemConnectionString), Integer)
            Catch ex As Exception
                Console.WriteLine("CLS_Conf_TransfVirtual.Delete: " + ex.TargetSite.Name + "-" + ex.Message)
                Return -1
            End Try
        End Function


        'Get Data
        Public Shared Function getObjectFromBookId(ByVal bookId As Integer) As CLS_Conf_TransfVirtual
            ' Always returns a new object. When no row has that IbBook or the query fails, the
            ' fields stay at New() defaults, so callers should check UId for 0 rather than test
            ' for Nothing.
            Dim Bo As New CLS_Conf_TransfVirtual
            Bo.loadBook(bookId)
            Return Bo
        End Function

        'Buscar configuraciones por filtro
        Public Shared Function findBy(ByVal Conf As CLS_Conf_TransfVirtual) As CLS_Conf_TransfVirtual()
            ' Each filter property is compared with a fresh default instance, and only values that
            ' differ become conditions. Integer filters equal to 0 and empty strings are never
            ' applied, so, for example, Avance = 0 cannot be searched for. Most text conditions
            ' use LIKE, while Avance, bu_bloq, Id, Puerto and ProveedorBD use =. UseFile,
            ' FileName, WorkSheet and KeyColNames are never used as filters.
            Dim tbl As DataTable
            Dim tmp() As CLS_Conf_TransfVirtual = Nothing
            Dim where As String = String.Empty

            Try
                If Not Conf Is Nothing Then
                    ' DefaultValues is built with New(), which runs no query, so the baseline is
                    ' the field initializers: 0 for integers, and String.Empty or Nothing for
                    ' strings.
                    Dim DefaultValues As New CLS_Conf_TransfVirtual
                    If Conf.UAvanceAct <> DefaultValues.UAvanceAct Then
                        ' The first filter that applies opens the clause with WHERE, and each
                        ' later one adds AND. For example, UAvanceAct = 2 and UTable = "T%" give
                        ' WHERE Avance = 2 AND Utable LIKE 'T%'.
                        If where.Trim() = String.Empty Then
                            where = where & " WHERE Avance = " & Conf.UAvanceAct
                        Else
                            where = where & " AND Avance = " & Conf.UAvanceAct
                        End If
                    End If
                    If Conf.UCve_bloq <> DefaultValues.UCve_bloq Then
                        If where.Trim() = String.Empty Then
                            where = where & " WHERE bu_bloq = " & Conf.UCve_bloq
                        Else
                            where = where & " AND bu_bloq = " & Conf.UCve_bloq
                        End If
                    End If
                    ' UDatabase is the only text filter matched with = instead of LIKE.
                    If Conf.UDatabase <> DefaultValues.UDatabase Then
                        If where.Trim() = String.Empty Then
                            where = where & " WHERE UDatabase = '" & Funciones.sqlEscape(Conf.UDatabase) & "'"
                        Else
                            where = where & " AND UDatabase = '" & Funciones.sqlEscape(Conf.UDatabase) & "'"
                        End If
                    End If
                    ' A non-zero UId narrows the result to at most that one row, even when
                    ' combined with other filters.
                    If Conf.UId <> DefaultValues.UId Then
                        If where.Trim() = String.Empty Then
                            where = where & " WHERE Id = " & Conf.UId
                        Else
                            where = where & " AND Id = " & Conf.UId
                        End If
                    End If
                    If Conf.UKeyCol <> DefaultValues.UKeyCol Then
                        If where.Trim() = String.Empty Then
                            where = where & " WHERE Ukeycol LIKE '" & Funciones.sqlEscape(Conf.UKeyCol) & "'"
                        Else
                            where = where & " AND Ukeycol LIKE '" & Funciones.sqlEscape(Conf.UKeyCol) & "'"
                        End If
                    End If
                    If Conf.UPassword <> DefaultValues.UPassword Then
                        If where.Trim() = String.Empty Then
                            where = where & " WHERE Upassword LIKE '" & Funciones.sqlEscape(Conf.UPassword) & "'"
                        Else
                            where = where & " AND Upassword LIKE '" & Funciones.sqlEscape(Conf.UPassword) & "'"
                        End If
                    End If
                    If Conf.UServidor <> DefaultValues.UServidor Then
                        If where.Trim() = String.Empty Then
                            where = where & " WHERE Uservidor LIKE '" & Funciones.sqlEscape(Conf.UServidor) & "'"
                        Else
                            where = where & " AND Uservidor LIKE '" & Funciones.sqlEscape(Conf.UServidor) & "'"
                        End If
                    End If
                    If Conf.UStoredProcedure <> DefaultValues.UStoredProcedure Then
                        If where.Trim() = String.Empty Then
                            where = where & " WHERE SpSearch_BookData LIKE '" & Funciones.sqlEscape(Conf.UStoredProcedure) & "'"
                        Else
                            where = where & " AND SpSearch_BookData LIKE '" & Funciones.sqlEscape(Conf.UStoredProcedure) & "'"
                        End If
                    End If
                    If Conf.UTabEquiv <> DefaultValues.UTabEquiv Then
                        If where.Trim() = String.Empty Then
                            where = where & " WHERE Utabequiv LIKE '" & Funciones.sqlEscape(Conf.UTabEquiv) & "'"
                        Else
                            where = where & " AND Utabequiv LIKE '" & Funciones.sqlEscape(Conf.UTabEquiv) & "'"
                        End If
                    End If
                    If Conf.UTable <> DefaultValues.UTable Then
                        If where.Trim() = String.Empty Then
                            where = where & " WHERE Utable LIKE '" & Funciones.sqlEscape(Conf.UTable) & "'"
                        Else
                            where = where & " AND Utable LIKE '" & Funciones.sqlEscape(Conf.UTable) & "'"
                        End If
                    End If
                    If Conf.UTableSchema <> DefaultValues.UTableSchema Then
                        If where.Trim() = String.Empty Then
                            where = where & " WHERE Uschema LIKE '" & Funciones.sqlEscape(Conf.UTableSchema) & "'"
                        Else
                            where = where & " AND Uschema LIKE '" & Funciones.sqlEscape(Conf.UTableSchema) & "'"
                        End If
                    End If
                    If Conf.UUsuario <> DefaultValues.UUsuario Then
                        If where.Trim() = String.Empty Then
                            where = where & " WHERE Uusuario LIKE '" & Funciones.sqlEscape(Conf.UUsuario) & "'"
                        Else
                            where = where & " AND Uusuario LIKE '" & Funciones.sqlEscape(Conf.UUsuario) & "'"
                        End If
                    End If
                    If Conf.Protocolo <> DefaultValues.Protocolo Then
                        If where.Trim() = String.Empty Then
                            where = where & " WHERE Protocolo LIKE '" & Funciones.sqlEscape(Conf.Protocolo) & "'"
                        Else
                            where = where & " AND Protocolo LIKE '" & Funciones.sqlEscape(Conf.Protocolo) & "'"
                        End If
                    End If
                    ' Puerto is an Integer, so it is appended without quotes and without
                    ' sqlEscape.
                    If Conf.Puerto <> DefaultValues.Puerto Then
                        If where.Trim() = String.Empty Then
                            where &= " WHERE Puerto = " & Conf.Puerto
                        Else
                            where &= " AND Puerto = " & Conf.Puerto
                        End If
                    End If
                    If Conf.Service_Name <> DefaultValues.Service_Name Then
                        If where.Trim() = String.Empty Then
                            where = where & " WHERE Service_Name LIKE '" & Funciones.sqlEscape(Conf.Service_Name) & "'"
                        Else
                            where = where & " AND Service_Name LIKE '" & Funciones.sqlEscape(Conf.Service_Name) & "'"
                        End If
                    End If
                    If Conf.ProveedorBD <> DefaultValues.ProveedorBD Then
                        If where.Trim() = String.Empty Then
                            where = where & " WHERE ProveedorBd = " & Conf.ProveedorBD
                        Else
                            where = where & " AND ProveedorBd = " & Conf.ProveedorBD
                        End If
                    End If

                    If where.Trim() <> String.Empty AndAlso Not where.TrimStart().StartsWith("WHERE") Then
                        where = " WHERE " & where
                    End If


                    ' With no filter set, where is empty and the query returns every row in the
                    ' table, ordered by Id.
                    tbl = DataAccess.SqlHelper.ExecuteDatatable("SELECT * FROM dbo.Conf_ConeccionVirtual" & where & " ORDER BY Id ASC;", [GLOBAL].CONFIG.SystemConnectionString)
                    If Not tbl Is Nothing Then
                        If tbl.Rows.Count > 0 Then
                            ' The array grows by one slot per row with ReDim Preserve. Each
                            ' element is rebuilt through New(Id), which runs its own SELECT, so N
                            ' matches cost N + 1 queries.
                            Dim lst() As CLS_Conf_TransfVirtual = {}
                            For Each r As DataRow In tbl.Rows
                                ReDim Preserve lst(lst.Length)
                                lst(lst.Length - 1) = New CLS_Conf_TransfVirtual(CInt(r("Id")))
                            Next
                            ' tmp is assigned only after the loop finishes, so an exception in the
                            ' middle of the loop makes the method return Nothing rather than a
                            ' partial array.
                            tmp = lst
                        End If
                    End If
                Else
                    ' A Nothing filter is only logged. The method then returns Nothing, as it does
                    ' when there are zero matches or any exception.
                    Console.WriteLine("CLS_Conf_TransfVirtual.findBy: curramentFilter es nulo")
                End If
            Catch ex As Exception
                Console.WriteLine("CLS_Conf_TransfVirtual.findBy: " + ex.TargetSite.Name + "-" + ex.Message)
            End Try

            Return tmp
        End Function

    End Class
End Namespace
