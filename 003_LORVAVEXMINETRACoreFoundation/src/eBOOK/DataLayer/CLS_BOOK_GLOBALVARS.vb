' Maps one row of the global-variables book: an Id, the owning book's id and a name. Reads go
' through the table that BOOKS lists under bookName_, found by get_BOOK_VARSGLOBALS_BOOK, while
' insert and Delete write straight to BOOK_GLOBALVARS. insert and Delete both need [GLOBAL].CONFIG
' with a non-blank system connection string and a PROYECTO_USUARIOS row for the database session
' user, and they return -1 otherwise. findBy builds a filter from the non-default fields of a
' sample object, fetches the matching ids and loads each one through the Integer constructor, so
' every result costs its own lookups.
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA
Imports System.Windows.Forms

Namespace eBOOK.DataLayer
''' <summary>
''' Clase Libro de Variables Globales
''' </summary>
''' <remarks>
''' Tabla: BOOK_GLOBALVARS
''' </remarks>
Public Class CLS_BOOK_GLOBALVARS

    ''' <summary>
    ''' Indica el nombre del libro
    ''' </summary>
    Public Const bookName_ As String = "Book_GlobalVars_Sist"


    ''' <summary>
    ''' Indicates the Id of the variable.
    ''' </summary>
    <System.ComponentModel.Category("Datos")> _
        <System.ComponentModel.Description("Indicates the Id of the variable.")> _
        <System.ComponentModel.DesignOnly(False)> _
        <System.ComponentModel.Bindable(False)> _
        <System.ComponentModel.Browsable(False)> _
        <System.ComponentModel.ReadOnly(True)> _
        Public Property Id As Integer

    ''' <summary>
    ''' Indicates the book where the variable is located.
    ''' </summary>
    <System.ComponentModel.ReadOnly(True)> _
    <System.ComponentModel.Browsable(False)> _
    <System.ComponentModel.Description("Indicates the book where the variable is located.")> _
    <System.ComponentModel.Category("Datos")> _
    <System.ComponentModel.Bindable(False)> _
    <System.ComponentModel.DesignOnly(False)> _
    Public Property BOOK_Id As Integer


    ''' <summary>
    ''' Indicates the name of the variable.
    ''' </summary>
    <System.ComponentModel.Description("Indicates the name of the variable.")> _
        <System.ComponentModel.ReadOnly(True)> _
        <System.ComponentModel.Category("Datos")> _
        <System.ComponentModel.DesignOnly(False)> _
        <System.ComponentModel.Browsable(False)> _
        <System.ComponentModel.Bindable(False)> _
        Public Property Book_Field As String = String.Empty

    ''' <summary>
    ''' Crea una nueva instancia de la clase
    ''' </summary>
    Sub New()

    End Sub
    ''' <summary>
    ''' Loads the row whose BOOK_GLOBALVARS_ID equals id. If no row is found or the read fails, a
    ''' message box is shown and the object keeps its defaults (Id 0, BOOK_Id 0, empty Book_Field).
    ''' </summary>
    Sub New(ByVal id As Integer)
        Me.load(id)
    End Sub
    ''' <summary>
    ''' Método que Inserta un nuevo CLS_BOOK_GLOBALVARS en la tabla BOOK_GLOBALVARS.
    ''' </summary>
    ''' <returns>El identificador de la variable insertada. -1 en el caso de error.</returns>
    Public Function insert() As Integer
        Dim dt As DataTable
        Dim query As String
        Dim log As String = String.Empty
        ' password is read only to check that the session user has a non-blank password, and it is
        ' not written to the table.
        Dim password As String = String.Empty
        ' inic stays empty unless a global user with a non-blank login is set, in which case that
        ' user's initials fill the Initials column.
        Dim inic As String = String.Empty

        Try
            'Comprobar que se ha inicializado la configuracion global
            If Not [GLOBAL].CONFIG Is Nothing Then
                ' Trim means a connection string of only spaces counts as missing.
                If [GLOBAL].CONFIG.SystemConnectionString.Trim <> String.Empty Then
                    'Obtener el usuario y la clave del usuario
                    query = "select LOGIN,PASSWORD from PROYECTO_USUARIOS where LOGIN=USER"
                    ' USER in the query is the database session user, so the row found belongs to
                    ' the connected account in PROYECTO_USUARIOS and not to [GLOBAL].gUsuario.
                    dt = Sqlhelper.ExecuteDatatable(query, [GLOBAL].CONFIG.SystemConnectionString)
                    If Not dt Is Nothing Then
                        If dt.Rows.Count > 0 Then
                            log = dt.Rows(0)("LOGIN").ToString.Trim
                            password = dt.Rows(0)("PASSWORD").ToString.Trim

                            If Not [GLOBAL].gUsuario Is Nothing Then
                                If [GLOBAL].gUsuario.Login.Trim <> String.Empty Then
                                    inic = [GLOBAL].gUsuario.Iniciales
                                End If
                            End If


                            ' Both values must be non-blank. A null table, no user row, or a blank
                            ' login or password each end in -1 with the same console message.
                            If (log.Trim <> String.Empty) AndAlso (password.Trim <> String.Empty) Then

                                ' ModifBy takes the session login and ModifTime the database's
                                ' current date. BOOK_GLOBALVARS_ID is not supplied here and is
                                ' read back afterwards from the sequence.
                                query = "insert into BOOK_GLOBALVARS(ModifBy,Initials,ModifTime,BOOK_Id,Name) values ("

                                query = query & "'" & sqlEscape(log) & "'" & ", "
                                query = query & "'" & sqlEscape(inic) & "'" & ", "
                                query = query & "(CURRENT_DATE)" & ", "
                                query = query & Me.BOOK_Id & ", "

                                ' Mid(...,1,50) keeps at most the first 50 characters of
                                ' Book_Field, so a 60-character name is stored cut to 50 and
                                ' shorter names pass unchanged.
                                query = query & "'" & sqlEscape(Mid(Me.Book_Field, 1, 50)) & "'" & ") "

                                query = query & ";"

                                ' The insert and the select run as one batch on one connection, so
                                ' CURRVAL gives this session's sequence value, which is returned
                                ' as the new id. The instance's own Id is not updated, so callers
                                ' must keep the returned value.
                                query = query & "select BOOK_GLOBALVARS_ID.CURRVAL as BOOK_GLOBALVARS_ID from dual"
                                Return Sqlhelper.ExecuteScalar(query, [GLOBAL].CONFIG.SystemConnectionString)

                            Else
                                Console.WriteLine("No hay usuario logado en el proyecto.")
                                Return -1
                            End If
                        Else
                            Console.WriteLine("No hay usuario logado en el proyecto.")
                            Return -1
                        End If
                    Else
                        Console.WriteLine("No hay usuario logado en el proyecto.")
                        Return -1
                    End If

                Else
                    Console.WriteLine(My.Resources.Msgs.msgCLS_CFG_GLOBALVARS_15)
                    Return -1 ' no se ha inicializado a configuracion global
                End If
            Else
                Console.WriteLine(My.Resources.Msgs.msgCLS_CFG_GLOBALVARS_15)
                Return -1 ' no se ha inicializado a configuracion global
            End If
        Catch ex As Exception
            ' Any exception, such as a failed query, is written to the console and reported as -1.
            Console.WriteLine(My.Resources.Msgs.msgCLS_CFG_GLOBALVARS_16 & ex.TargetSite.Name & ":" & ex.Message, GlobalMessages.TITLE_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Elimina La variable global actual
    ''' </summary>
    Public Function Delete() As Integer
        Dim dt As DataTable
        Dim log As String = String.Empty
        Dim password As String = String.Empty
        Dim inic As String = String.Empty
        Try
            If Not [GLOBAL].CONFIG Is Nothing Then
                If [GLOBAL].CONFIG.SystemConnectionString.Trim <> String.Empty Then
                    dt = Sqlhelper.ExecuteDatatable("select LOGIN,PASSWORD from PROYECTO_USUARIOS where LOGIN=USER", [GLOBAL].CONFIG.SystemConnectionString)
                    If Not dt Is Nothing Then
                        If dt.Rows.Count > 0 Then
                            log = dt.Rows(0)("LOGIN").ToString.Trim
                            password = dt.Rows(0)("PASSWORD").ToString.Trim

                            If Not [GLOBAL].gUsuario Is Nothing Then
                                If [GLOBAL].gUsuario.Login.Trim <> String.Empty Then
                                    inic = [GLOBAL].gUsuario.Iniciales
                                End If
                            End If

                            If (log.Trim <> String.Empty) AndAlso (password.Trim <> String.Empty) Then
                                ' The delete targets BOOK_GLOBALVARS directly by Me.Id, so the
                                ' instance must have been loaded or have Id set. With the default
                                ' Id 0 the filter is BOOK_GLOBALVARS_ID = 0.
                                Return Sqlhelper.ExecuteScalar("delete BOOK_GLOBALVARS where BOOK_GLOBALVARS_ID = " & Me.Id, [GLOBAL].CONFIG.SystemConnectionString)
                            Else
                                Console.WriteLine("No hay usuario logado en el proyecto.")
                                Return -1
                            End If

                        Else
                            Console.WriteLine("No hay usuario logado en el proyecto.")
                            Return -1
                        End If
                    Else
                        Console.WriteLine("No hay usuario logado en el proyecto.")
                        Return -1
                    End If

                Else
                    Console.WriteLine(My.Resources.Msgs.msgCLS_CFG_GLOBALVARS_15)
                    Return -1 ' no se ha inicializado a configuracion global
                End If
            Else
                Console.WriteLine(My.Resources.Msgs.msgCLS_CFG_GLOBALVARS_15)
                Return -1 ' no se ha inicializado a configuracion global
            End If
        Catch ex As Exception
            Console.WriteLine(My.Resources.Msgs.msgCLS_CFG_GLOBALVARS_16 & ex.TargetSite.Name & ":" & ex.Message, GlobalMessages.TITLE_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Carga la variable global con el id correspondiente
    ''' </summary>
    Private Sub load(ByVal id As Integer)
        Dim dt As DataTable
        Try
            ' A Nothing table comes back when the lookup or the query fails, and it falls into the
            ' same branch as an empty result.
            dt = Me.get_BOOK_VARSGLOBALS_TABLE(id)
            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                ' Id and BOOK_Id are assigned only when the column is not DBNull, so a null keeps
                ' the property's previous value (0 for a new object).
                If Not IsDBNull(dt.Rows(0)("BOOK_GLOBALVARS_ID")) Then Me.Id = CInt(dt.Rows(0)("BOOK_GLOBALVARS_ID"))
                If Not IsDBNull(dt.Rows(0)("BOOK_Id")) Then Me.BOOK_Id = CInt(dt.Rows(0)("BOOK_Id"))
                ' NAME is taken without a null check, and DBNull turns into an empty string
                ' through ToString.
                Me.Book_Field = dt.Rows(0)("NAME").ToString.Trim
            Else
                MessageBox.Show(My.Resources.Msgs.msgCLS_CFG_GLOBALVARS_18)
            End If
        Catch ex As Exception
            MessageBox.Show(My.Resources.Msgs.msgCLS_CFG_GLOBALVARS_19 & ex.TargetSite.Name & ":" & ex.Message, GlobalMessages.TITLE_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Devuelve un datatable con la variable global indicada.
    ''' </summary>
    Private Function get_BOOK_VARSGLOBALS_TABLE(ByVal id As Integer) As DataTable
        Dim strsql As String
        Try
            ' The table name is fetched from BOOKS on every call. When it is empty, the SELECT has
            ' no table and fails, and the catch returns Nothing.
            strsql = get_BOOK_VARSGLOBALS_BOOK

            ' id is an Integer, so the filter is a plain number; for example, id 7 gives "where
            ' BOOK_GLOBALVARS_ID=7".
            Return Sqlhelper.ExecuteDatatable("select * from " & strsql & " where BOOK_GLOBALVARS_ID=" & id, [GLOBAL].CONFIG.SystemConnectionString)
        Catch ex As Exception
            Console.WriteLine(My.Resources.Msgs.msgCLS_CFG_GLOBALVARS_21 & ex.TargetSite.Name & ":" & ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Obtiene la tabla del libro de Variables Globales
    ''' </summary>
    Private Shared Function get_BOOK_VARSGLOBALS_BOOK() As String
        Dim dt As DataTable
        Try
            ' Returns String.Empty for missing configuration, an empty connection string, no BOOKS
            ' row named bookName_, or any exception, so callers test for an empty result.
            If Not [GLOBAL].CONFIG Is Nothing Then
                ' Unlike insert and Delete, this check does not trim, so a connection string of
                ' only spaces passes here.
                If [GLOBAL].CONFIG.SystemConnectionString <> String.Empty Then
                    dt = Sqlhelper.ExecuteDatatable("select TABLE_NAME from BOOKS where NAME='" & bookName_ & "'", [GLOBAL].CONFIG.SystemConnectionString)
                    If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                        ' Only the first matching row is used if several BOOKS rows share the
                        ' name.
                        Return dt.Rows(0)("TABLE_NAME").ToString.Trim
                    Else
                        Return String.Empty
                    End If
                Else
                    Console.WriteLine(My.Resources.Msgs.msgCLS_CFG_GLOBALVARS_23)
                    Return String.Empty
                End If
            Else
                Console.WriteLine(My.Resources.Msgs.msgCLS_CFG_GLOBALVARS_23)
                Return String.Empty
            End If

        Catch ex As Exception
            Console.WriteLine(My.Resources.Msgs.msgCLS_CFG_GLOBALVARS_27 & ex.TargetSite.Name & ":" & ex.Message)
            Return String.Empty
        End Try

    End Function

    ''' <summary>
    ''' Devuelve un array de CLS_BOOK_GLOBALVARS que cumplen los criterios indicados en GlobalVar
    ''' </summary>
    Public Shared Function findBy(ByVal GlobalVar As CLS_BOOK_GLOBALVARS) As CLS_BOOK_GLOBALVARS()
        Dim where As String = String.Empty
        Dim lst() As CLS_BOOK_GLOBALVARS
        Dim dt As DataTable
        Dim strsql As String

        Dim objGLOBALVARS As CLS_BOOK_GLOBALVARS
        Dim res() As CLS_BOOK_GLOBALVARS = Nothing

        Try
            If Not GlobalVar Is Nothing Then
                ' A fresh instance holds the default values (empty Book_Field, BOOK_Id 0, Id 0).
                ' Only fields of GlobalVar that differ from these defaults become filters, so a
                ' field left at its default is not filtered on.
                objGLOBALVARS = New CLS_BOOK_GLOBALVARS 'nuevo objGLOBALVARS

                'Analizar cada uno de los campos

                'Para el nombre
                If GlobalVar.Book_Field.Trim.ToUpper <> objGLOBALVARS.Book_Field.Trim.ToUpper Then
                    ' The name match is a substring LIKE. The test that decides whether to filter
                    ' ignores case and surrounding blanks, so a whitespace-only name adds no
                    ' filter, but the LIKE pattern uses the untrimmed text.
                    If where.Trim = String.Empty Then
                        where = where & " NAME like '%" & sqlEscape(GlobalVar.Book_Field) & "%'"
                    Else
                        where = where & " and NAME like '%" & sqlEscape(GlobalVar.Book_Field) & "%'"
                    End If
                End If

                'Para el Id del libro
                If GlobalVar.BOOK_Id <> objGLOBALVARS.BOOK_Id Then
                    If where.Trim = String.Empty Then
                        where = where & " BOOK_Id = " & GlobalVar.BOOK_Id
                    Else
                        where = where & " and BOOK_Id = " & GlobalVar.BOOK_Id
                    End If
                End If

                'Para el Id  - BOOK_GLOBALVARS_ID
                If GlobalVar.Id <> objGLOBALVARS.Id Then
                    If where.Trim = String.Empty Then
                        where = where & " BOOK_GLOBALVARS_ID = " & GlobalVar.Id
                    Else
                        where = where & " and BOOK_GLOBALVARS_ID = " & GlobalVar.Id
                    End If
                End If

                ' For example, Book_Field "ABC" with BOOK_Id 5 gives " where  NAME like '%ABC%'
                ' and BOOK_Id = 5 order by Initials". With no fields set, every row is returned,
                ' ordered by Initials.
                If where.Trim <> String.Empty Then
                    where = " where " & where & " order by Initials"
                Else
                    where = " order by Initials"
                End If

                ' The table is looked up only after the filter is built. An empty name skips the
                ' query, and the method returns Nothing.
                strsql = get_BOOK_VARSGLOBALS_BOOK()
                If Not strsql Is Nothing AndAlso strsql.Trim <> String.Empty Then

                    'Recuperar informacion
                    dt = Sqlhelper.ExecuteDatatable("select BOOK_GLOBALVARS_ID from " & strsql & where, _
                                                                   [GLOBAL].CONFIG.SystemConnectionString)

                    If Not dt Is Nothing Then
                        ' When no rows match, res stays Nothing rather than becoming an empty
                        ' array.
                        If dt.Rows.Count > 0 Then
                            ' ReDim lst(-1) makes an empty array. Each row then grows it by one,
                            ' for example from length 0 to upper bound 0 (length 1), and fills the
                            ' new last slot.
                            ReDim lst(-1)
                            For Each r As DataRow In dt.Rows
                                ReDim Preserve lst(lst.Length)
                                ' Each id is loaded through the Integer constructor, which reads
                                ' the BOOKS table name and then the row again, so a result of n
                                ' rows runs 2n more queries.
                                lst(lst.Length - 1) = New CLS_BOOK_GLOBALVARS(CInt(r("BOOK_GLOBALVARS_ID")))
                            Next
                            res = lst
                        End If
                    End If
                Else
                    Console.WriteLine(My.Resources.Msgs.msgCLS_CFG_GLOBALVARS_24)
                End If
            Else
                Console.WriteLine(My.Resources.Msgs.msgCLS_CFG_GLOBALVARS_25)
            End If

        Catch ex As Exception
            ' Any exception discards partial results, and Nothing is returned.
            Console.WriteLine(My.Resources.Msgs.msgCLS_CFG_GLOBALVARS_28 & ex.TargetSite.Name & ":" & ex.Message)
            res = Nothing
        End Try

        Return res
    End Function

End Class
End Namespace
