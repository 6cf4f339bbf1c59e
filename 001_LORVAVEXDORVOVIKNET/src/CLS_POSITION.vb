' Maps a job position to the TAB_PUESTOS_RH table through stored procedures and ad hoc SQL, and
' keeps a linked book table and the position's permissions in step with it. Insert and Update each
' run their procedure, then look up the book named by bookName and, if it exists, pass a
' schema-only DataTable tagged with the position's key to the book helpers, then save permissions.
' FindByKey builds a query that LoadPuesto runs to fill a new instance from the first row.
' SyncBookTable pushes every position row to the book at once. Failures are shown in a message box
' instead of being rethrown.
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports System.Data.SqlClient
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
<Serializable()> Public NotInheritable Class CLS_POSITION : Inherits CLS_PUESTO
    ''' <summary>
    ''' Name passed to CLS_Book.GetBook by Insert, Update and SyncBookTable; a returned Id of zero
    ''' or less skips all book work.
    ''' </summary>
    Dim bookName As String = "TAB_PUESTOS_RH"
    Public Overrides Function Insert() As Integer
        Dim lID As Integer
        Dim dt As DataTable = New DataTable
        Dim oDA As LORVAVEX.EVRERA.DataAccess.CLS_DATA = New LORVAVEX.EVRERA.DataAccess.CLS_DATA(CONFIG.CONN_STRING_PASS)
        Try
            ' Arguments are joined into the command text with single quotes doubled inside string
            ' values. Times use the current culture's short time pattern here, while Update uses a
            ' fixed 24-hour HH:mm format. The scalar result is taken as the new position's ID.
            lID = CInt(SqlHelper.ExecuteScalar("spInsertPuesto '" & Replace(Clave, "'", "''") & "'," & _
                                    "'" & Replace(Descripcion, "'", "''") & "'," & _
                                    "" & m_NIVEL.ToString & "," & _
                                    "" & m_DIAINI.ToString & "," & _
                                    "" & m_DIAFIN.ToString & "," & _
                                    "'" & Replace(m_DIAS, "'", "''") & "'," & _
                                    "'" & m_HORAINI.ToShortTimeString & "'," & _
                                    "'" & m_HORAFIN.ToShortTimeString & "'", CONFIG.CONN_STRING_PASS))
            '******************Insertar Datos del book****************
            Dim bookinfo As CLS_BookInfo = New CLS_Book().GetBook(bookName)
            ' The book step needs both an existing book and a positive new ID, so a zero ID from
            ' the procedure writes nothing to the book.
            If bookinfo.Id > 0 And lID > 0 Then
                Dim sSQL As String
                ' TOP 0 returns no rows, so dt gets only the table's column layout plus an extra
                ' Estructura column that carries the new ID, e.g. 57 gives a column "Estructura"
                ' typed from the literal 57.
                sSQL = "Select top 0 *, " & lID & " as Estructura From TAB_PUESTOS_RH"
                CType(oDA, CLS_SQL_DATA).SetDataAdapter_(sSQL)
                CType(oDA, CLS_SQL_DATA).DataAdapter.Fill(dt)
                insertTabPuessBook(dt, bookinfo.HeaderTableName, bookinfo.Id)
            End If
            '*********************************************************
            '************************************************************
            'CONTROL DE ACCESO 
            'Guarda los permisos del pueto actual
            '************************************************************
            Me.m_PERMISOS.SetPermisosPuesto_(lID)
            '*************************************************************
            Return lID
        Catch ex As Exception
            ' Any exception lands here, including one raised by the book or permission steps after
            ' the row was already inserted, and the method then returns 0.
            MessageBox.Show("CLS_PUESTO_NET : Insert puesto: " & ex.Message)
            Return 0

        End Try


    End Function
    Public Overrides Function Update() As Integer
        Dim dt As DataTable = New DataTable
        Dim oDA As LORVAVEX.EVRERA.DataAccess.CLS_DATA = New LORVAVEX.EVRERA.DataAccess.CLS_DATA(CONFIG.CONN_STRING_PASS)
        Try
            Dim lID As Integer
            ' The result is the affected-row count from the procedure, and that count is what gets
            ' returned. The key is the last argument.
            lID = SqlHelper.ExecuteNonQuery("spUpdatePuesto '" & Replace(Descripcion, "'", "''") & "'," & _
                                            "'" & m_NIVEL.ToString & "'," & _
                                            "'" & m_DIAINI.ToString & "'," & _
                                            "'" & m_DIAFIN.ToString & "'," & _
                                            "'" & Replace(m_DIAS, "'", "''") & "'," & _
                                            "'" & Format(m_HORAINI, "HH:mm") & "'," & _
                                            "'" & Format(m_HORAFIN, "HH:mm") & "'," & _
                                            "'" & Replace(Clave, "'", "''") & "'", CONFIG.CONN_STRING_PASS)
            '******************Actualizar Datos del book****************
            Dim bookinfo As CLS_BookInfo = New CLS_Book().GetBook(bookName)
            ' Unlike Insert, the affected-row count is not checked, so the book is updated even
            ' when the procedure changed no row.
            If bookinfo.Id > 0 Then
                Dim sSQL As String
                ' Here Estructura holds the position's Clave as a quoted string rather than the
                ' numeric ID used by Insert.
                sSQL = "Select top 0 *, '" & Replace(Clave, "'", "''") & "' as Estructura From TAB_PUESTOS_RH"

                CType(oDA, CLS_SQL_DATA).SetDataAdapter_(sSQL)
                CType(oDA, CLS_SQL_DATA).DataAdapter.Fill(dt)
                updateTabPuessBook(dt, bookinfo.HeaderTableName, bookinfo.Id)
            End If
            '*********************************************************
            '************************************************************
            'CONTROL DE ACCESO 
            'Guarda los permisos del pueto actual
            '************************************************************
            Me.m_PERMISOS.SetPermisosPuesto_(Me.ID)
            '*************************************************************
            Return lID
        Catch ex As Exception
            ' On any exception the caller gets 0, the same value as an update that matched no
            ' rows.
            MessageBox.Show("CLS_PUESTO_BASE_NET.UPDATE:" & ex.Message)
            Return 0
        End Try

    End Function

    Shared Shadows Function FindByKey(ByVal sClave As String) As CLS_POSITION
        ' Quotes in sClave are doubled so a key like O'Neil stays inside the string literal.
        Return LoadPuesto("SELECT * FROM TAB_PUESTOS_RH WHERE CLAVE='" & Replace(sClave, "'", "''") & "'")
    End Function
    Private Shared Shadows Function LoadPuesto(ByVal sSQL As String) As CLS_POSITION
        Dim DataTable As System.Data.DataTable
        Dim rs As System.Data.DataRow
        Dim objPuesto As New CLS_POSITION()
        Dim loadPuesto_ As CLS_POSITION = Nothing
        Try
            DataTable = SqlHelper.ExecuteDatatable(sSQL, CONFIG.CONN_STRING_PASS)
            ' Only the first row is used; a missing table or zero rows leaves the result Nothing.
            If Not DataTable Is Nothing AndAlso DataTable.Rows.Count > 0 Then
                rs = DataTable.Rows(0)
                objPuesto.ID = CInt(rs("ID"))
                objPuesto.Clave = CStr(rs("CLAVE"))
                objPuesto.Descripcion = CStr(rs("DESCRIP"))
                '************************************************************************************************
                'RECUPERAR DATOS DEL CONTROL DE ASISTENCIAS......10/2010
                '************************************************************************************************
                objPuesto.m_NIVEL = CInt(IIf(IsDBNull(rs("NIVEL")) = True, 99, rs("NIVEL")))
                objPuesto.m_DIAINI = CInt(IIf(IsDBNull(rs("DIAINI")) = True, 1, rs("DIAINI")))
                objPuesto.m_DIAFIN = CInt(IIf(IsDBNull(rs("DIAFIN")) = True, 31, rs("DIAFIN")))
                ' A NULL time becomes midnight, so a position with no schedule gets 00:00 for both
                ' start and end.
                objPuesto.m_HORAINI = CDate(IIf(IsDBNull(rs("HORAINI")) = True, "12:00:00 AM", rs("HORAINI")))
                objPuesto.m_HORAFIN = CDate(IIf(IsDBNull(rs("HORAFIN")) = True, "12:00:00 AM", rs("HORAFIN")))
                objPuesto.m_DIAS = CStr(IIf(IsDBNull(rs("DIAS")) = True, "0000000", rs("DIAS")))
                ' Each weekday flag reads one character of DIAS in order Monday to Sunday: a blank
                ' character, or a position past the end of a short string (Mid returns empty),
                ' gives False, any other character gives True. For "X X X  " Monday, Wednesday and
                ' Friday are True.
                objPuesto.m_LUNES = CBool(IIf(Trim(Mid(objPuesto.m_DIAS, 1, 1)) = String.Empty, False, True))
                objPuesto.m_MARTES = CBool(IIf(Trim(Mid(objPuesto.m_DIAS, 2, 1)) = String.Empty, False, True))
                objPuesto.m_MIERCOLES = CBool(IIf(Trim(Mid(objPuesto.m_DIAS, 3, 1)) = String.Empty, False, True))
                objPuesto.m_JUEVES = CBool(IIf(Trim(Mid(objPuesto.m_DIAS, 4, 1)) = String.Empty, False, True))
                objPuesto.m_VIERNES = CBool(IIf(Trim(Mid(objPuesto.m_DIAS, 5, 1)) = String.Empty, False, True))
                objPuesto.m_SABADO = CBool(IIf(Trim(Mid(objPuesto.m_DIAS, 6, 1)) = String.Empty, False, True))
                objPuesto.m_DOMINGO = CBool(IIf(Trim(Mid(objPuesto.m_DIAS, 7, 1)) = String.Empty, False, True))
                '************************************************************************************************
                'RECUPERAR DATOS DEL CONTROL DE ASISTENCIAS......10/2010////END////
                '************************************************************************************************
                loadPuesto_ = objPuesto
            Else
                loadPuesto_ = Nothing
            End If

        Catch ex As Exception
            ' On an exception the partly filled object is discarded and Nothing is returned, same
            ' as when no row matched.
            MessageBox.Show(String.Format("CLS_PUESTO_NET.LOAD:{0}", ex.Message))
        End Try
        Return loadPuesto_
    End Function
    Public Sub SyncBookTable()
        Dim dt As DataTable = New DataTable
        Dim oDA As LORVAVEX.EVRERA.DataAccess.CLS_DATA = New LORVAVEX.EVRERA.DataAccess.CLS_DATA(CONFIG.CONN_STRING_PASS)
        Try
            Dim bookinfo As CLS_BookInfo = New CLS_Book().GetBook(bookName)
            If bookinfo.Id > 0 Then
                ' No TOP 0 here, so dt holds every position row with CLAVE aliased as Estructura,
                ' letting one updateTabPuessBook call resync the whole book.
                CType(oDA, CLS_SQL_DATA).SetDataAdapter_("Select Nivel, DiaIni, DiaFin, Dias, HoraIni, HoraFin, CLAVE as Estructura From TAB_PUESTOS_RH")
                CType(oDA, CLS_SQL_DATA).DataAdapter.Fill(dt)
                updateTabPuessBook(dt, bookinfo.HeaderTableName, bookinfo.Id)
            End If

        Catch ex As Exception
            ' Errors are reported but not rethrown, so callers cannot tell a failed sync from a
            ' skipped one when the book does not exist.
            MessageBox.Show(String.Format("CLS_PUESTO_NET.UpdateABCPbook:{0}", ex.Message))
        End Try
    End Sub
End Class
