#Region "Imports"

Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA

#End Region

Namespace eBook

''' <summary>
''' Holds one row of the TAB_EST table. The Int32 constructor loads the row through CARGAR, and the
''' instance methods then use the loaded fields. Failures are reported in message boxes rather than
''' thrown, so callers only ever see default return values.
''' </summary>
Public Class CLS_TAB_EST

#Region "Constructores"

    ''' <summary>
    ''' Starts every text field as empty, STATUS as "A" and BLQMULTI as 0, so that insert and
    ''' showSimpleHelp can call Trim and Replace on the fields without hitting Nothing.
    ''' </summary>
    Public Sub New()
        _clave = String.Empty
        _descrip = String.Empty
        _TABNOM = String.Empty
        _CAMPO1 = String.Empty
        _CAMPO2 = String.Empty
        _CAMPO3 = String.Empty
        _CAMPO4 = String.Empty
        _HEADER1 = String.Empty
        _HEADER2 = String.Empty
        _HEADER3 = String.Empty
        _HEADER4 = String.Empty
        _STATUS = "A"
        _BLQMULTI = 0
    End Sub

    Public Sub New(ByVal Tab_id As Int32)
        _clave = String.Empty
        _descrip = String.Empty
        _TABNOM = String.Empty
        _CAMPO1 = String.Empty
        _CAMPO2 = String.Empty
        _CAMPO3 = String.Empty
        _CAMPO4 = String.Empty
        _HEADER1 = String.Empty
        _HEADER2 = String.Empty
        _HEADER3 = String.Empty
        _HEADER4 = String.Empty
        _STATUS = "A"
        _BLQMULTI = 0

        ' TAB_ID has to be set before CARGAR runs, because CARGAR builds its WHERE AYUDA_ID clause
        ' from it. Defaults are applied first, so any column CARGAR does not fill keeps its
        ' initial value.
        _TAB_ID = Tab_id
        ' CARGAR returns False when TAB_ID is 0 or negative, when no row matches, or after an
        ' error it has already reported. In each of these cases this notice also appears, and the
        ' object still stands with its default fields.
        If Not (CARGAR()) Then
            MessageBox.Show("No se pudieron cargar datos adicionales del usuario", "Consulta", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

#End Region

#Region "Propiedades"

    ''' <summary>
    ''' Matched against the AYUDA_ID column by CARGAR, update, deleteLogic and isUsed. ExisteenAyuda
    ''' only needs it to be greater than 0.
    ''' </summary>
    Public Property TAB_ID As Integer = 0
    Public Property CLAVE As String
    Public Property DESCRIP As String
    Public Property TABNOM As String
    Public Property CAMPO1 As String
    Public Property CAMPO2 As String
    Public Property CAMPO3 As String
    Public Property CAMPO4 As String
    Public Property HEADER1 As String
    Public Property HEADER2 As String
    Public Property HEADER3 As String
    Public Property HEADER4 As String
    Public Property STATUS As String
    ''' <summary>
    ''' Stays 0 unless CARGAR reads a non-NULL value. It is the only column that update writes.
    ''' </summary>
    Public Property BLQMULTI As Integer

#End Region

#Region "Métodos"


    ''' <summary>
    ''' Runs the INSERT and SELECT Scope_Identity() as one batch, so the scalar returned is the
    ''' identity of the new row, cast to Integer. Each text value has its single quotes doubled
    ''' before it is concatenated; for example, O'Neil becomes O''Neil. When the configuration or
    ''' connection string is missing, or an exception is caught, no Return runs and the function
    ''' yields 0.
    ''' </summary>
    Public Function insert() As Integer
        Try
            If (Not [GLOBAL].CONFIG Is Nothing) AndAlso [GLOBAL].CONFIG.CONN_STRING_BOOK.Trim <> String.Empty Then

                Return CType(DataAccess.SqlHelper.ExecuteScalar("INSERT INTO TAB_EST (CLAVE,DESCRIP,TABNOM,CAMPO1,CAMPO2,CAMPO3,CAMPO4,HEADER1,HEADER2,HEADER3,HEADER4,BLQMULTI) VALUES('" & Replace(_clave, "'", "''") & "','" & Replace(_descrip, "'", "''") & "','" & Replace(TABNOM, "'", "''") & "','" & Replace(CAMPO1, "'", "''") & "','" & Replace(CAMPO2, "'", "''") & "','" & Replace(CAMPO3, "'", "''") & "','" & Replace(CAMPO4, "'", "''") & "','" & Replace(HEADER1, "'", "''") & "','" & Replace(HEADER2, "'", "''") & "','" & Replace(HEADER3, "'", "''") & "','" & Replace(HEADER4, "'", "''") & "'" & ",'" & BLQMULTI & "');Select Scope_Identity() ", [GLOBAL].CONFIG.CONN_STRING_BOOK), Integer)
            Else
                MessageBox.Show("Aviso: String de conexión con la base de datos vacia.", "Conexión", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            MessageBox.Show("Error en el método: " & ex.TargetSite.Name & "Mensaje: " & ex.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Updates only BLQMULTI for the row identified by TAB_ID. All other columns keep their stored
    ''' values.
    ''' </summary>
    Public Sub update()
        Try
            DataAccess.SqlHelper.ExecuteNonQuery("UPDATE TAB_EST SET BLQMULTI=" & _BLQMULTI & " WHERE AYUDA_ID=" & _TAB_ID, [GLOBAL].CONFIG.CONN_STRING_BOOK)
        Catch ex As Exception
            MessageBox.Show("Error en el método: " & ex.TargetSite.Name & "Mensaje: " & ex.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Removes the TAB_EST row outright, keyed by TAB_ID. Callers can check isUsed first to see
    ''' whether related tables still refer to this key.
    ''' </summary>
    Public Sub deleteLogic()
        Try
            DataAccess.SqlHelper.ExecuteNonQuery("DELETE FROM TAB_EST WHERE AYUDA_ID=" & _TAB_ID, [GLOBAL].CONFIG.CONN_STRING_BOOK)
        Catch ex As Exception
            MessageBox.Show("Error en el método: " & ex.TargetSite.Name & "Mensaje: " & ex.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only when a row was found and copied into the fields. When TAB_ID is 0 or less,
    ''' or an exception is caught, the function falls through and returns False.
    ''' </summary>
    Private Function CARGAR() As Boolean

        Dim DtResultado As New DataTable
        Try
            If _TAB_ID > 0 Then

                Dim SqlQuery As String = "SELECT * FROM TAB_EST WHERE AYUDA_ID=" & _TAB_ID

                Using conn As New SqlConnection([GLOBAL].CONFIG.CONN_STRING_BOOK)
                    conn.Open()

                    Dim cmd As New SqlCommand
                    cmd.Connection = conn
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = SqlQuery
                    Dim da As New SqlDataAdapter(cmd)
                    da.Fill(DtResultado)

                    If DtResultado.Rows.Count > 0 Then
                        Dim r As DataRow = DtResultado.Rows(0)
                        ' DataRow values are converted with ToString, so a DBNull becomes an empty
                        ' string, and Trim removes surrounding spaces. The fields therefore hold
                        ' non-Nothing strings, as showSimpleHelp and ExisteenAyuda expect.
                        _descrip = r("DESCRIP").ToString.Trim
                        _TABNOM = r("TABNOM").ToString.Trim
                        _CAMPO1 = r("CAMPO1").ToString.Trim
                        _CAMPO2 = r("CAMPO2").ToString.Trim
                        _CAMPO3 = r("CAMPO3").ToString.Trim
                        _CAMPO4 = r("CAMPO4").ToString.Trim
                        _HEADER1 = r("HEADER1").ToString.Trim
                        _HEADER2 = r("HEADER2").ToString.Trim
                        _HEADER3 = r("HEADER3").ToString.Trim
                        _HEADER4 = r("HEADER4").ToString.Trim

                        ' CInt cannot convert DBNull, so a NULL in the column leaves BLQMULTI at
                        ' its previous value, which is 0 after the constructor.
                        If IsDBNull(r("BLQMULTI")) = False Then

                            _BLQMULTI = CInt(r("BLQMULTI"))

                        End If

                        Return True
                    Else
                        Return False
                    End If
                End Using
            End If
        Catch ex As Exception
            MessageBox.Show("Error en el método: " & ex.TargetSite.Name & "Mensaje: " & ex.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Checks whether Value appears in column CAMPO1 of table TABNOM. It relies on those fields
    ''' having been loaded by CARGAR or set by hand, and it returns False when there is no match or
    ''' after a reported error.
    ''' </summary>
    Public Function ExisteenAyuda(ByVal Value As Object) As Boolean
        Dim DtResultado As New DataTable
        Try
            If _TAB_ID > 0 Then

                If _TABNOM.Trim <> String.Empty AndAlso _CAMPO1.Trim <> String.Empty Then

                    ' The WHERE 1=0 clause returns no rows, but Fill still creates the result
                    ' columns. This lets the column's .NET type be inspected before the real
                    ' lookup runs.
                    Dim SqlQuery As String = "SELECT " & _CAMPO1 & " FROM " & _TABNOM & " WHERE 1=0"
                    Using conn As New SqlConnection([GLOBAL].CONFIG.CONN_STRING_BOOK)
                        conn.Open()

                        Dim cmd As New SqlCommand
                        cmd.Connection = conn
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = SqlQuery
                        Dim da As New SqlDataAdapter(cmd)
                        da.Fill(DtResultado)

                        If DtResultado Is Nothing = False Then
                            If DtResultado.Columns.Count > 0 Then
                                ' Columns(_CAMPO1) finds the column by the same name that was
                                ' placed in the SELECT. If the name differs from the returned
                                ' column name, the lookup throws and the Catch block reports it.
                                If GetType(String).Equals(DtResultado.Columns(_CAMPO1).DataType) = True Then
                                    SqlQuery = "SELECT " & _CAMPO1 & " FROM " & _TABNOM & " WHERE " & _CAMPO1 & "=@Valor"
                                ElseIf GetType(DateTime).Equals(DtResultado.Columns(_CAMPO1).DataType) = True Then
                                    SqlQuery = "SELECT " & _CAMPO1 & " FROM " & _TABNOM & " WHERE " & _CAMPO1 & "=@Valor"
                                Else
                                    SqlQuery = "SELECT " & _CAMPO1 & " FROM " & _TABNOM & " WHERE " & _CAMPO1 & "=@Valor"
                                End If

                                cmd.CommandText = SqlQuery
                                ' A Nothing Value is sent as DBNull.Value, because AddWithValue
                                ' cannot infer a type from Nothing.
                                cmd.Parameters.AddWithValue("@Valor", If(Value, DBNull.Value))
                                Dim da2 As New SqlDataAdapter(cmd)
                                ' The second fill goes into the same DataTable. Since the schema
                                ' pass added no rows, any row counted below comes from this
                                ' parameterized lookup.
                                da2.Fill(DtResultado)

                                If DtResultado.Rows.Count > 0 Then
                                    Return True
                                End If
                            End If
                        End If
                    End Using

                Else
                    MessageBox.Show("Información incompleta o no valida para realizar la acción", "Consulta", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                End If
            Else
                MessageBox.Show("Información incompleta o no valida para realizar la acción", "Consulta", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            End If
        Catch ex As Exception
            MessageBox.Show("Error en el método: " & ex.TargetSite.Name & "Mensaje: " & ex.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Esta funcion verifica los elemetos que posen una ayuda y si se realziaron movimientos
    ''' En base a alguna ayuda
    ''' </summary>
    ''' <returns>DataTable Resultado</returns>
    Public Function isUsed() As DataTable


        ' Stays Nothing if isHelpUsed throws or returns Nothing, which happens when TAB_ID is 0 or
        ' less.
        Dim DtResultado As DataTable = Nothing

        Try

            DtResultado = isHelpUsed(_TAB_ID)

        Catch ex As Exception

            MessageBox.Show("Error en el Método: " & ex.TargetSite.Name & "Mensaje: " & ex.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return DtResultado
    End Function
    ''' <summary>
    ''' Builds a picker from the columns CAMPO1 to CAMPO4 of TABNOM and returns the row the picker
    ''' gives back. It returns Nothing when DESCRIP or CAMPO1 is blank, when the connection string
    ''' is missing, or after a reported error.
    ''' </summary>
    Public Function showSimpleHelp() As DataRow

        Dim SqlQuery As String = String.Empty
        Dim DtResultado As DataTable
        Dim RespuestaAyuda As DataRow = Nothing

        showSimpleHelp = Nothing

        Try
            If (Not [GLOBAL].CONFIG Is Nothing) AndAlso [GLOBAL].CONFIG.CONN_STRING_BOOK <> String.Empty Then

                If _descrip.Trim() <> String.Empty AndAlso _CAMPO1.Trim() <> String.Empty Then

                    ' Blank fields are skipped, so the separating commas stay valid. For example,
                    ' CAMPO1="COD", CAMPO2="NOM", CAMPO3="" and CAMPO4="ZONA" produce
                    ' "COD,NOM,ZONA".
                    SqlQuery &= _CAMPO1 _
                                        & IIf(_CAMPO2.Trim <> String.Empty, "," & _CAMPO2.Trim, String.Empty) _
                                        & IIf(_CAMPO3.Trim <> String.Empty, "," & _CAMPO3.Trim, String.Empty) _
                                        & IIf(_CAMPO4.Trim <> String.Empty, "," & _CAMPO4.Trim, String.Empty)

                    ' ORDER BY CAMPO1 is appended only when the column list does not already
                    ' contain the text ORDER BY. The check uses ToUpper, so lowercase "order by"
                    ' also suppresses it.
                    DtResultado = DataAccess.SqlHelper.ExecuteDatatable("SELECT " & SqlQuery & " FROM " & _TABNOM & IIf(Not (SqlQuery.ToUpper.Contains("ORDER BY")), " ORDER BY " & _CAMPO1, String.Empty), [GLOBAL].CONFIG.CONN_STRING_BOOK)

                    ' The number of field and header pairs passed depends on the highest filled
                    ' field among CAMPO1 to CAMPO3. CAMPO4 can appear in the query but is not
                    ' passed to ayudaF4x_.
                    If Not _CAMPO3 = String.Empty Then
                        RespuestaAyuda = Funciones.ayudaF4x_(DtResultado, String.Empty, _descrip, _CAMPO1, _HEADER1, _CAMPO2, _HEADER2, _CAMPO3, _HEADER3, String.Empty, String.Empty) 'con tres campos
                    ElseIf Not _CAMPO2 = String.Empty Then
                        RespuestaAyuda = Funciones.ayudaF4x_(DtResultado, String.Empty, _descrip, _CAMPO1, _HEADER1, _CAMPO2, _HEADER2, String.Empty, String.Empty, String.Empty, String.Empty) 'con dos campos
                    Else
                        If Not _CAMPO1 = String.Empty Then

                            RespuestaAyuda = Funciones.ayudaF4x_(DtResultado, String.Empty, _descrip, _CAMPO1, _HEADER1, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty) 'con un campo
                        End If
                    End If

                End If
            Else
                MessageBox.Show("Aviso: String de conexión con la base de datos vacia.", "Consulta", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        Catch ex As Exception
            MessageBox.Show("Error en el Método: " & ex.TargetSite.Name & "Mensaje: " & ex.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return RespuestaAyuda
    End Function

    ''' <summary>
    ''' Shared method, so it needs no loaded instance. It returns every TAB_EST row ordered by
    ''' AYUDA_ID, or Nothing after a reported error.
    ''' </summary>
    Public Shared Function GetAyudasTab_Est() As DataTable
        Dim SqlQuery As String
        Dim cmd As SqlCommand
        Dim respuesta As DataTable = New DataTable()

        GetAyudasTab_Est = Nothing

        Try
            SqlQuery = "SELECT * FROM Tab_Est order by AYUDA_ID "

            Using conn As New SqlConnection([GLOBAL].CONFIG.CONN_STRING_BOOK)
                conn.Open()

                cmd = New SqlCommand
                cmd.Connection = conn
                cmd.CommandType = CommandType.Text
                cmd.CommandText = SqlQuery

                Dim da As SqlDataAdapter = New SqlDataAdapter(cmd)
                da.Fill(respuesta)
                Return respuesta
            End Using
        Catch ex As Exception
            MessageBox.Show("Error en el Método: " & ex.TargetSite.Name & "Mensaje: " & ex.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function

    ''' <summary>
    ''' Shared method that returns Nothing when idAyuda is 0 or less or after a reported error.
    ''' Otherwise it returns a table with zero, one or two rows, and any row means the key is
    ''' referenced in Rel_Ayu_Est or Rel_est_est.
    ''' </summary>
    Public Shared Function isHelpUsed(ByVal idAyuda As Int32) As DataTable

        Dim cmd As SqlCommand
        Dim DtResultado As New DataTable
        Dim Sqlquery As String
        isHelpUsed = Nothing

        Try

            If idAyuda > 0 Then

                Using conn As New SqlConnection([GLOBAL].CONFIG.CONN_STRING_BOOK)
                    conn.Open()

                    cmd = New SqlCommand
                    cmd.Connection = conn
                    cmd.CommandType = CommandType.Text
                    Sqlquery = "SELECT DISTINCT TOP 1 PAI_SAI FROM Rel_Ayu_Est  WHERE ayuda_id =" & idAyuda
                    cmd.CommandText = Sqlquery

                    Dim da As SqlDataAdapter = New SqlDataAdapter(cmd)
                    da.Fill(DtResultado)

                    ' Aliasing ayuda_id as PAI_SAI makes the second fill add its row to the same
                    ' column, instead of adding a new column. For example, if idAyuda is 5 and the
                    ' key exists only in Rel_est_est, the result is one row with PAI_SAI = 5.
                    Sqlquery = "SELECT DISTINCT TOP 1 ayuda_id AS PAI_SAI FROM Rel_est_est WHERE ayuda_id =" & idAyuda
                    cmd.CommandText = Sqlquery

                    Dim da2 As SqlDataAdapter = New SqlDataAdapter(cmd)
                    da2.Fill(DtResultado)


                    ' TOP 1 in each query caps the result at one row per table. The result
                    ' therefore indicates whether each table holds the key, not how many times it
                    ' appears.
                    Return DtResultado

                End Using

            End If
        Catch ex As Exception
            MessageBox.Show("Error en el método: " & ex.TargetSite.Name & "Mensaje: " & ex.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function
#End Region

End Class

End Namespace
