' Keeps group records in the grupos table and mirrors them into a book that is looked up by the
' name held in bookName. Insert and Update first write the row with SQL text, then re-read it and
' pass it to ModFunciones, then set the group's permissions. Delete and FindByClave act on a
' single clave. GET_FROM_DB turns the first matching row into a filled CLS_GROUP. RefreshBookGroup
' re-sends the whole table to the book.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK

<Serializable()>
Public NotInheritable Class CLS_GROUP
    Inherits LORVAVEX.EVRERA.Classes.CLS_GROUP

#Region "Atributos"
    Dim bookName As String = "GROUPS"
#End Region

#Region "Propiedades"

#End Region


#Region "Métodos"

    ''' <summary>
    ''' Doubles each single quote so a value can sit inside a quoted SQL literal; for example,
    ''' O'Neil becomes O''Neil. Every string value placed in these queries passes through it.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' The value from ExecuteScalar is treated as the new grupo_id and is used both to re-read the
    ''' row and to set permissions. On any exception the error is shown and 0 is returned.
    ''' </summary>
    Public Overloads Overrides Function Insert() As Integer

        Dim result As Integer, resultBook As Integer

        Dim dt As New DataTable
        Dim d As New LORVAVEX.EVRERA.DataAccess.CLS_DATA(LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS)
        Dim sql As String

        Try

            result = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar("insert into grupos (clave, grupo, nivel , diaini, diafin, dias, horaini, horafin) " & _
                                                    "values ('" & SqlText(Clave) & "','" & SqlText(Descripcion) & "'," & m_NIVEL.ToString & "," & m_DIAINI.ToString & "," & _
                                                    m_DIAFIN.ToString & ",'" & SqlText(m_DIAS) & "','" & Format(m_HORAINI, "HH:mm") & "','" & Format(m_HORAFIN, "HH:mm") & "')", LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS)

            resultBook = New BusinessLayer.CLS_Book().GetId(bookName)

            ' The book copy is made only when both the book id and the insert result are positive;
            ' And evaluates both sides.
            If resultBook > 0 And result > 0 Then
                sql = "SELECT * FROM grupos WHERE grupo_id = " & CStr(result) & " "
                d.SetDataAdapter_(sql)
                d.DataAdapter.Fill(dt)
                ' The target name is built from the book id; an id of 7 gives "GROUPS _7".
                ModFunciones.insertGroupsBook(dt, "GROUPS _" & CStr(resultBook), resultBook)
            End If
            m_PERMISOS.SetPermGroup_(result)

            Insert = result

        Catch ex As Exception
            MessageBox.Show("ERROR al insertar el Grupo" & vbCrLf & ex.Message)
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Rows are matched by clave, not by ID, and result holds ExecuteNonQuery's return value. The
    ''' book copy goes to the HeaderTableName that GetBook reports.
    ''' </summary>
    Public Overloads Overrides Function Update() As Integer
        
        Dim resultBook As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo, result As Integer
        Dim dt As New DataTable

        Dim d As New LORVAVEX.EVRERA.DataAccess.CLS_DATA(LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS)

        Dim sql As String
        Try

            result = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("UPDATE grupos " & _
                    "SET grupo ='" & SqlText(Descripcion) & "', nivel = " & _
                    m_NIVEL.ToString & ", diaini = " & m_DIAINI.ToString & _
                    ", diafin = " & m_DIAFIN.ToString & ", dias = '" & SqlText(m_DIAS) & _
                    "', horaini = '" & Format(m_HORAINI, "HH:mm") & "',  horafin = '" & _
                    Format(m_HORAFIN, "HH:mm") & "' where clave ='" & SqlText(Clave) & "'", LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS)

            resultBook = New BusinessLayer.CLS_Book().GetBook(bookName)

            ' If GetBook returns Nothing, reading Id throws, and the Catch reports the error and
            ' returns 0.
            If resultBook.Id > 0 Then
                sql = "SELECT * FROM GROUPS WHERE clave='" & SqlText(Clave) & "'"

                d.SetDataAdapter_(sql)
                d.DataAdapter.Fill(dt)
                ModFunciones.updateGroupsBook(dt, resultBook.HeaderTableName, resultBook.Id)
            End If
            m_PERMISOS.SetPermGroup_(result)

            Update = result

        Catch ex As Exception
            MessageBox.Show("ERROR al editar el Grupo" & vbCrLf & ex.Message)
            Return 0
        End Try

    End Function


    ''' <summary>
    ''' There is no Try here, so database errors reach the caller instead of a message box.
    ''' </summary>
    Public Overloads Overrides Function Delete(ByVal clave As String) As Integer
        Dim strSQL As String = "DELETE FROM grupos WHERE clave = '{0}'"
        Dim result As Integer = CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(String.Format(strSQL, SqlText(clave)), LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS))
        Return result
    End Function

    ''' <summary>
    ''' Returns Nothing when no row matches or when the read fails.
    ''' </summary>
    Public Shared Shadows Function FindByClave(ByVal clave As String) As CLS_GROUP
        Dim strSQL As String = "SELECT * FROM grupos WHERE clave = '"
        Dim m As CLS_GROUP = GET_FROM_DB(strSQL & SqlText(clave) & "'")

        Return m
    End Function

    ''' <summary>
    ''' Only the first returned row is used. Null columns get defaults: nivel 99, diaini 1, diafin
    ''' 31 and dias "0000000".
    ''' </summary>
    Private Shared Shadows Function GET_FROM_DB(ByVal serverSql As String) As CLS_GROUP

        Dim Record As DataRow
        Dim table As DataTable
        Dim m As New CLS_GROUP
        Dim search_result As CLS_GROUP
        search_result = Nothing

        Try

            table = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(serverSql, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS)

            If Not table Is Nothing Then
                If table.Rows.Count > 0 Then
                    Record = table.Rows(0)
                    With m
                        .ID = CInt(Record.Item("grupo_id"))
                        .Clave = CStr(Record.Item("clave"))
                        .Descripcion = CStr(Record.Item("grupo"))

                        .m_NIVEL = IIf(IsDBNull(Record.Item("nivel")), 99, Record.Item("nivel"))
                        .m_DIAINI = IIf(IsDBNull(Record.Item("diaini")), 1, Record.Item("diaini"))
                        .m_DIAFIN = IIf(IsDBNull(Record.Item("diafin")), 31, Record.Item("diafin"))
                        .m_HORAINI = IIf(IsDBNull(Record.Item("horaini")), "#12:00AM#", Record.Item("horaini"))
                        .m_HORAFIN = IIf(IsDBNull(Record.Item("horafin")), "#12:00AM#", Record.Item("horafin"))
                        .m_DIAS = IIf(IsDBNull(Record.Item("dias")), "0000000", Record.Item("dias"))

                        ' Positions 1 to 7 of m_DIAS set the seven day flags in order. A flag is
                        ' False only when its character is blank after trimming, so the default
                        ' "0000000" sets all seven to True, and a string shorter than seven leaves
                        ' the later flags False.
                        .m_LUNES = IIf(Trim(Mid(.m_DIAS, 1, 1)) = String.Empty, False, True)
                        .m_MARTES = IIf(Trim(Mid(.m_DIAS, 2, 1)) = String.Empty, False, True)
                        .m_MIERCOLES = IIf(Trim(Mid(.m_DIAS, 3, 1)) = String.Empty, False, True)
                        .m_JUEVES = IIf(Trim(Mid(.m_DIAS, 4, 1)) = String.Empty, False, True)
                        .m_VIERNES = IIf(Trim(Mid(.m_DIAS, 5, 1)) = String.Empty, False, True)
                        .m_SABADO = IIf(Trim(Mid(.m_DIAS, 6, 1)) = String.Empty, False, True)
                        .m_DOMINGO = IIf(Trim(Mid(.m_DIAS, 7, 1)) = String.Empty, False, True)
                    End With
                    search_result = m
                End If
            Else
                search_result = Nothing
            End If

        Catch ex As Exception
            MessageBox.Show("ERROR al obtener el Grupo" & vbCrLf & ex.Message)
        End Try

        Return search_result

    End Function

    ''' <summary>
    ''' Unlike Update, which sends only the row for the current clave, this sends every grupos row
    ''' to the book's header table. Nothing is done when the book id is not positive.
    ''' </summary>
    Public Sub RefreshBookGroup()

        Dim record As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo
        Dim table As New DataTable
        Dim d1 As New LORVAVEX.EVRERA.DataAccess.CLS_DATA(LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS)

        Try
            Dim resultBook As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo
            resultBook = New BusinessLayer.CLS_Book().GetBook(bookName)
            record = resultBook

            If record.Id > 0 Then
                d1.SetDataAdapter_("select * from grupos")
                d1.DataAdapter.Fill(table)
                ModFunciones.updateGroupsBook(table, record.HeaderTableName, record.Id)
            End If

        Catch ex As Exception
            MessageBox.Show("ERROR al modificar el libro." & vbCrLf & ex.Message)
        End Try

    End Sub

#End Region

End Class
