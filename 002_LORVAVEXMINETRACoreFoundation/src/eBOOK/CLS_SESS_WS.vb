Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBook

    ''' <summary>
    ''' Holds one user's saved configuration for a report and reads and writes it in the
    ''' EBOOK_WSREPORTS_CONFIGDET table, keyed by report id and the current user's initials from
    ''' [GLOBAL].gUsuario. Find checks that a row exists before building an instance, and the
    ''' report-id constructor loads that row through loadSessionWSConfig. Save calls Insert while
    ''' _id is still 0 and Update otherwise, so loading or inserting must set _id before a second
    ''' Save updates instead of inserting again. The long chain and SQL texts are split across three
    ''' columns each and rejoined on load. Each database method catches its own exceptions and shows
    ''' them in a message box instead of rethrowing.
    ''' </summary>
    Public Class CLS_SESS_WS

#Region "Variables de la Clase"

        ''' <summary>
        ''' Row ID of the stored record. 0 means no row has been loaded or inserted yet, and that
        ''' makes Save choose Insert.
        ''' </summary>
        Private _id As Integer
        Private _wsReportId As Integer
        ''' <summary>
        ''' Stored in V2200_1 through V2200_3 in chunks of 4000 characters. Insert and Update write
        ''' nothing unless it has non-whitespace text.
        ''' </summary>
        Private _chain As String
        ''' <summary>
        ''' Stored in SQL1 through SQL3 in the same 4000-character chunks as the chain, under the
        ''' same non-blank requirement.
        ''' </summary>
        Private _sqlstatement As String
        Private _actualPrompts As String
        Private _filterselection As String
        ''' <summary>
        ''' The three extra info fields start as empty strings, so they hold a string even when
        ''' never set. _chain and _sqlstatement have no such default.
        ''' </summary>
        Private _aditionalinfo1 As String = String.Empty
        Private _aditionalinfo2 As String = String.Empty
        Private _aditionalinfo3 As String = String.Empty

#End Region

#Region "Constructores"

        Sub New()

        End Sub

        ''' <summary>
        ''' Constructor , crea un objeto con las propiedades del WS.
        ''' </summary>
        ''' <remarks></remarks>
        Sub New(ByVal WSReportId As Integer)
            ' The report id must be set before loading because the query filters on it. If no row
            ' matches, the fields keep their defaults and _id stays 0.
            _wsReportId = WSReportId
            Me.loadSessionWSConfig()
        End Sub

#End Region

#Region "Propiedades"

        Public Property Id() As Integer
            Get
                Return _id
            End Get
            Set(value As Integer)
                _id = value
            End Set
        End Property

        Public Property WSReport_Id() As Integer
            Get
                Return _wsReportId
            End Get
            Set(value As Integer)
                _wsReportId = value
            End Set
        End Property

        Public Property Chain() As String
            Get
                Return _chain
            End Get
            Set(value As String)
                _chain = value
            End Set
        End Property

        Public Property SqlStatement() As String
            Get
                Return _sqlstatement
            End Get
            Set(value As String)
                _sqlstatement = value
            End Set
        End Property

        Public Property ActualPrompts() As String
            Get
                Return _actualPrompts
            End Get
            Set(value As String)
                _actualPrompts = value
            End Set
        End Property

        Public Property FilterSelection() As String
            Get
                Return _filterselection
            End Get
            Set(value As String)
                _filterselection = value
            End Set
        End Property

        Public Property AditionalInfo1() As String
            Get
                Return _aditionalinfo1
            End Get
            Set(value As String)
                _aditionalinfo1 = value
            End Set
        End Property

        Public Property AditionalInfo2() As String
            Get
                Return _aditionalinfo2
            End Get
            Set(value As String)
                _aditionalinfo2 = value
            End Set
        End Property

        Public Property AditionalInfo3() As String
            Get
                Return _aditionalinfo3
            End Get
            Set(value As String)
                _aditionalinfo3 = value
            End Set
        End Property

#End Region

#Region "Métodos de la Clase"

        Public Sub loadSessionWSConfig()
            Try
                ' Filters by report id and the current user's initials. Only the first returned
                ' row is read.
                Dim dt As DataTable = SqlHelper.ExecuteDatatable("SELECT * FROM lorvavex.EBOOK_WSREPORTS_CONFIGDET WHERE WSReport_Id = " & _wsReportId & " AND IUSUARIO = '" & [GLOBAL].gUsuario.Iniciales & "'", [GLOBAL].CONFIG.CONN_STRING_BOOK)
                If Not dt Is Nothing Then
                    If dt.Rows.Count > 0 Then
                        _id = dt.Rows(0)("ID")
                        ' Rejoins the three chunks written by Insert or Update. For example, a
                        ' 9500-character chain comes back as 4000 + 4000 + 1500 characters. Trim
                        ' only strips whitespace around the joined text.
                        _chain = (dt.Rows(0)("V2200_1").ToString & dt.Rows(0)("V2200_2").ToString & dt.Rows(0)("V2200_3").ToString).Trim
                        _sqlstatement = (dt.Rows(0)("SQL1").ToString & dt.Rows(0)("SQL2").ToString & dt.Rows(0)("SQL3").ToString).Trim
                        _actualPrompts = dt.Rows(0)("PROMPT").ToString.Trim
                        _filterselection = dt.Rows(0)("FILTERSSELECTION").ToString.Trim
                        _aditionalinfo1 = dt.Rows(0)("INFO_ADICIONAL_1").ToString.Trim
                        _aditionalinfo2 = dt.Rows(0)("INFO_ADICIONAL_2").ToString.Trim
                        _aditionalinfo3 = dt.Rows(0)("INFO_ADICIONAL_3").ToString.Trim
                    End If
                End If
            Catch ex As Exception
                ' Failures are shown to the user and swallowed. Fields assigned before the error
                ' keep their new values.
                MessageBox.Show("Error al cargar la información" & vbNewLine & "TargetSite: " & ex.TargetSite.Name & " >>> " & ex.Message, "Error del Sistema", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        Public Function Save() As Integer
            Try
                ' A zero _id means the record is not stored yet. If Insert returns 0 (blank chain
                ' or SQL, or an error), no Return runs, the function yields the Integer default 0,
                ' and _id is unchanged.
                If Me._id = 0 Then
                    Dim id As Integer = Me.Insert()
                    If id > 0 Then
                        ' Keeping the new id makes a later Save take the Update path.
                        Me._id = id
                        Return id
                    End If
                Else
                    Return Me.Update()
                End If
            Catch ex As Exception
                MessageBox.Show("Error al cargar la información" & vbNewLine & "TargetSite: " & ex.TargetSite.Name & " >>> " & ex.Message, "Error del Sistema", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function

        Private Function Insert() As Integer
            Dim chain1 As String = String.Empty
            Dim chain2 As String = String.Empty
            Dim chain3 As String = String.Empty
            Dim sql1 As String = String.Empty
            Dim sql2 As String = String.Empty
            Dim sql3 As String = String.Empty
            Try
                ' Nothing is written unless both chain and SQL have non-whitespace text; otherwise
                ' the function returns 0. A chain left as Nothing makes Trim throw, and the Catch
                ' turns that into a message and a 0 result.
                If Not Me._chain.Trim = String.Empty AndAlso Not Me._sqlstatement.Trim = String.Empty Then
                    ' Mid is 1-based and returns an empty string when the start is past the end,
                    ' so short texts leave the later chunks empty. Characters after position 12000
                    ' are not stored.
                    chain1 = Mid(Me._chain, 1, 4000)
                    chain2 = Mid(Me._chain, 4001, 4000)
                    chain3 = Mid(Me._chain, 8001, 4000)
                    sql1 = Mid(Me.SqlStatement, 1, 4000)
                    sql2 = Mid(Me.SqlStatement, 4001, 4000)
                    sql3 = Mid(Me.SqlStatement, 8001, 4000)
                    ' The new ID is drawn from the sequence, and the statement asks for it back
                    ' through RETURNING ... INTO :ReturnValue. The scalar result is returned as
                    ' the new id.
                    Return SqlHelper.ExecuteScalar("INSERT INTO lorvavex.EBOOK_WSREPORTS_CONFIGDET (ID,WSREPORT_ID,IUSUARIO,V2200_1,V2200_2,V2200_3,SQL1,SQL2,SQL3,PROMPT,FILTERSSELECTION,INFO_ADICIONAL_1,INFO_ADICIONAL_2,INFO_ADICIONAL_3) VALUES ( SEQ_EBOOK_DETCONFI_WSREPORTIDID.NEXTVAL, " & Me._wsReportId & ", '" & [GLOBAL].gUsuario.Iniciales & "', '" & ModFunciones.sqlEscape(chain1) & "', '" & ModFunciones.sqlEscape(chain2) & "', '" & ModFunciones.sqlEscape(chain3) & "', '" & ModFunciones.sqlEscape(sql1) & "', '" & ModFunciones.sqlEscape(sql2) & "', '" & ModFunciones.sqlEscape(sql3) & "', '" & ModFunciones.sqlEscape(Me._actualPrompts) & "', '" & ModFunciones.sqlEscape(Me._filterselection) & "', '" & ModFunciones.sqlEscape(Me._aditionalinfo1) & "', '" & ModFunciones.sqlEscape(Me._aditionalinfo2) & "', '" & ModFunciones.sqlEscape(Me._aditionalinfo3) & "') RETURNING ID INTO :ReturnValue ", [GLOBAL].CONFIG.CONN_STRING_BOOK)
                End If
            Catch ex As Exception
                MessageBox.Show("Error al cargar la información" & vbNewLine & "TargetSite: " & ex.TargetSite.Name & " >>> " & ex.Message, "Error del Sistema", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function

        Private Function Update() As Integer
            Dim chain1 As String = String.Empty
            Dim chain2 As String = String.Empty
            Dim chain3 As String = String.Empty
            Dim sql1 As String = String.Empty
            Dim sql2 As String = String.Empty
            Dim sql3 As String = String.Empty
            Try
                ' Same guard as Insert. When it fails, the function returns 0 instead of _id.
                If Not Me._chain.Trim = String.Empty AndAlso Not Me._sqlstatement.Trim = String.Empty Then
                    ' Same chunking as Insert, so loadSessionWSConfig can rejoin the columns in
                    ' order.
                    chain1 = Mid(Me._chain, 1, 4000)
                    chain2 = Mid(Me._chain, 4001, 4000)
                    chain3 = Mid(Me._chain, 8001, 4000)
                    sql1 = Mid(Me.SqlStatement, 1, 4000)
                    sql2 = Mid(Me.SqlStatement, 4001, 4000)
                    sql3 = Mid(Me.SqlStatement, 8001, 4000)
                    ' The row is matched by report id and user initials, not by _id. The scalar
                    ' result is discarded.
                    SqlHelper.ExecuteScalar("UPDATE lorvavex.EBOOK_WSREPORTS_CONFIGDET SET V2200_1 = '" & ModFunciones.sqlEscape(chain1) & "', V2200_2 = '" & ModFunciones.sqlEscape(chain2) & "', V2200_3 = '" & ModFunciones.sqlEscape(chain3) & "', SQL1 = '" & ModFunciones.sqlEscape(sql1) & "', SQL2 = '" & ModFunciones.sqlEscape(sql2) & "', SQL3 = '" & ModFunciones.sqlEscape(sql3) & "', PROMPT = '" & ModFunciones.sqlEscape(Me._actualPrompts) & "', FILTERSSELECTION = '" & ModFunciones.sqlEscape(Me._filterselection) & "', INFO_ADICIONAL_1 = '" & ModFunciones.sqlEscape(Me._aditionalinfo1) & "', INFO_ADICIONAL_2 = '" & ModFunciones.sqlEscape(Me._aditionalinfo2) & "', INFO_ADICIONAL_3 = '" & ModFunciones.sqlEscape(Me._aditionalinfo3) & "' WHERE WSReport_Id = " & Me._wsReportId & " AND IUSUARIO = '" & [GLOBAL].gUsuario.Iniciales & "'", [GLOBAL].CONFIG.CONN_STRING_BOOK)
                    ' Returns the id already known, so Save reports a positive id for both inserts
                    ' and updates.
                    Return Me._id
                End If
            Catch ex As Exception
                MessageBox.Show("Error al cargar la información" & vbNewLine & "TargetSite: " & ex.TargetSite.Name & " >>> " & ex.Message, "Error del Sistema", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function

#End Region

#Region "Metodos de la Clase Compartidos"

        ''' <summary>
        ''' Obtenemos un objeto CLS_SESS_WS 
        ''' </summary>
        ''' <returns>Objeto de la clase CLS_SESS_WS que contiene toda la configuración del Reporte</returns>
        Public Shared Function Find(ByVal WSReportId As Integer) As CLS_SESS_WS
            Dim x As CLS_SESS_WS = Nothing
            Try
                ' Counts matching rows first, so an instance is built only when a stored
                ' configuration exists for this report and user.
                If CInt(SqlHelper.ExecuteScalar("SELECT COUNT(*) FROM lorvavex.EBOOK_WSREPORTS_CONFIGDET WHERE WSReport_Id = " & WSReportId & " AND IUSUARIO = '" & [GLOBAL].gUsuario.Iniciales & "'", [GLOBAL].CONFIG.CONN_STRING_BOOK)) > 0 Then
                    x = New CLS_SESS_WS(WSReportId)
                End If
            Catch ex As Exception
                MessageBox.Show("Error al cargar la información" & vbNewLine & "TargetSite: " & ex.TargetSite.Name & " >>> " & ex.Message, "Error del Sistema", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            ' Nothing when no row exists or the count query fails, so callers must check the
            ' result before using it.
            Return x
        End Function

#End Region


    End Class

End Namespace
