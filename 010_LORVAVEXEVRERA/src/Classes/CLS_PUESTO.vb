' Reads and writes rows of the TPUESTOS table in either a local database (CONFIG.CONN_STRING_PASS)
' or a corporate one (CONFIG_CORP.DbMinetraConnectionString). Each row holds a key, a description,
' a level, a day range, start and end hours and a DIAS string. Instance methods insert, update and
' delete the current object's row, and insert and update refresh its permissions through
' m_PERMISOS. Shared loaders build objects from query results, and the ones whose names end in an
' underscore pick the database from GLOBAL.LoadFromDbMinetra. Each single-object loader fills null
' columns with fixed defaults and turns DIAS into seven weekday flags, with positions 1 to 7
' feeding Lunes through Domingo.
Imports LORVAVEX.EVRERA.DataAccess
Imports ClosedXML.Excel
Imports System.Data.SqlClient



Namespace Classes
    Partial Public Class CLS_PUESTO
        Inherits CLS_ELEMENTO


        ''' <summary>
        ''' Holds the database identity. Delete, the permission refresh in Update and the ID lookups
        ''' all key on it.
        ''' </summary>
        Public Property ID As Integer
        ''' <summary>
        ''' Update matches its row on this value rather than on ID, so changing Clave in memory
        ''' makes Update target a different row.
        ''' </summary>
        Public Property Clave As String
        Public Property Descripcion As String


        ''' <summary>
        ''' Creates m_PERMISOS for every instance, including those built by the loaders, so Insert
        ''' and Update can call SetPermisosPuesto_ without a null check.
        ''' </summary>
        Sub New()
            m_PERMISOS = New Classes.CLS_PERMISOS
        End Sub

        ''' <summary>
        ''' Returns the new identity, or 0 when anything fails, because Nothing converts to 0 for an
        ''' Integer. An exception in the permission step after the INSERT leaves the row in place,
        ''' yet the caller still receives 0.
        ''' </summary>
        Public Overridable Function Insert() As Integer
            Try
                Dim cnID As Integer

                ' Both statements go in one batch so that SELECT @@Identity reads the ID generated
                ' by this INSERT. String values get their single quotes doubled. The hours are
                ' written as HH:mm:ss, so 7:05 PM becomes '19:05:00'.
                cnID = SqlHelper.ExecuteScalar("INSERT INTO TPUESTOS ([Clave],[Descripcion],[Nivel],[DIAINI],[DIAFIN],[DIAS],[HORAINI],[HORAFIN] )VALUES('" & Replace(Clave, "'", "''") & "','" & Replace(Descripcion, "'", "''") & "'," & m_NIVEL.ToString & "," & m_DIAINI.ToString & "," & m_DIAFIN.ToString & ", '" & Replace(m_DIAS, "'", "''") & "','" & Format(m_HORAINI, "HH:mm:ss") & "','" & Format(m_HORAFIN, "HH:mm:ss") & "'); SELECT @@Identity", [GLOBAL].CONFIG.CONN_STRING_PASS)

                ' Permissions are attached to the freshly generated ID, so this call has to follow
                ' the INSERT.
                m_PERMISOS.SetPermisosPuesto_(cnID)

                Return cnID

            Catch ex As Exception
                MessageBox.Show("Error al Insertar el Nuevo Puesto. " & ex.Message)
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Writes the same columns plus License to the corporate database. It adds no permissions
        ''' and rethrows a wrapped exception instead of showing a message box.
        ''' </summary>
        Public Overridable Function SaveInDbMinetra(License As String) As Integer
            Try
                Dim nID As Integer = SqlHelper.ExecuteScalar("INSERT INTO TPUESTOS ([Clave],[Descripcion],[Nivel],[DIAINI],[DIAFIN],[DIAS],[HORAINI],[HORAFIN],[License] )VALUES('" & Replace(Clave, "'", "''") & "','" & Replace(Descripcion, "'", "''") & "'," & m_NIVEL.ToString & "," & m_DIAINI.ToString & "," & m_DIAFIN.ToString & ", '" & Replace(m_DIAS, "'", "''") & "','" & Format(m_HORAINI, "HH:mm:ss") & "','" & Format(m_HORAFIN, "HH:mm:ss") & "','" & Replace(License, "'", "''") & "'); SELECT @@Identity", [GLOBAL].CONFIG_CORP.DbMinetraConnectionString)


                Return nID
            Catch ex As Exception
                Throw New Exception(String.Format("Error al Insertar un Nuevo Puesto. {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Puesto and MinetraWS are late-bound, so their members are resolved only at run time.
        ''' </summary>
        Public Overridable Function ImportToDbConsfotWS(ByVal Puesto As Object, ByVal MinetraWS As Object, License As String) As Integer
            Try

                ' A missing target object yields 0 without contacting the service.
                If Puesto IsNot Nothing Then
                    Puesto.Clave = Clave
                    Puesto.Descripcion = Me.Descripcion
                    Puesto.Nivel = m_NIVEL
                    Puesto.DIAINI = m_DIAINI
                    Puesto.DIAFIN = m_DIAFIN
                    ' These use the HoraInicial and HoraFinal properties, while the SQL methods
                    ' format m_HORAINI and m_HORAFIN directly.
                    Puesto.HoraInicial = HoraInicial
                    Puesto.HoraFinal = HoraFinal
                    Puesto.DIAS = m_DIAS

                    ' A position that is blank or beyond the end of DIAS gives False. For example,
                    ' "11111  " sets Lunes through Viernes and leaves Sabado and Domingo False.
                    Puesto.Lunes = IIf(Trim(Mid(m_DIAS, 1, 1)) = String.Empty, False, True)
                    Puesto.Martes = IIf(Trim(Mid(m_DIAS, 2, 1)) = String.Empty, False, True)
                    Puesto.Miercoles = IIf(Trim(Mid(m_DIAS, 3, 1)) = String.Empty, False, True)
                    Puesto.Jueves = IIf(Trim(Mid(m_DIAS, 4, 1)) = String.Empty, False, True)
                    Puesto.Viernes = IIf(Trim(Mid(m_DIAS, 5, 1)) = String.Empty, False, True)
                    Puesto.Sabado = IIf(Trim(Mid(m_DIAS, 6, 1)) = String.Empty, False, True)
                    Puesto.Domingo = IIf(Trim(Mid(m_DIAS, 7, 1)) = String.Empty, False, True)

                    ' The service result becomes this method's return value. An exception from the
                    ' call is shown and turns into 0.
                    Return MinetraWS.SavePuesto(Puesto, License)

                Else

                    Return 0

                End If


            Catch ex As Exception
                MessageBox.Show("Error al Exportar el Puesto. " & ex.Message)
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Returns the number of affected rows from ExecuteNonQuery, or 0 after a shown error.
        ''' Clave appears only in the WHERE clause, so it is never changed here.
        ''' </summary>
        Public Overridable Function Update() As Integer
            Try
                Dim nResult As Integer


                nResult = SqlHelper.ExecuteNonQuery("UPDATE TPUESTOS SET [Descripcion]= '" & Replace(Descripcion, "'", "''") & "', [Nivel]=" & m_NIVEL.ToString & ", [DIAINI]=" & m_DIAINI.ToString & ", [DIAFIN]=" & m_DIAFIN.ToString & ", [DIAS]='" & Replace(m_DIAS, "'", "''") & "', HORAINI='" & Format(m_HORAINI, "HH:mm:ss") & "', HORAFIN='" & Format(m_HORAFIN, "HH:mm:ss") & "' WHERE Clave='" & Replace(Clave, "'", "''") & "'", [GLOBAL].CONFIG.CONN_STRING_PASS)

                ' Permissions are refreshed by Me.ID while the row was matched by Clave, so both
                ' have to refer to the same row.
                m_PERMISOS.SetPermisosPuesto_(Me.ID)

                Return nResult

            Catch ex As Exception
                MessageBox.Show("Error al Actualizar el Puesto. " & ex.Message)
                Return Nothing
            End Try

        End Function

        ''' <summary>
        ''' Returns the number of deleted rows. It returns 0 when users still reference this ID or
        ''' when the query fails, and the message box explains which.
        ''' </summary>
        Public Overridable Function Delete() As Integer

            Dim sQuery As New System.Text.StringBuilder
            Dim dtDependent As DataTable
            Try

                sQuery.AppendLine("SELECT * FROM USUARIOS")
                sQuery.AppendLine("WHERE")
                ' The always-true condition lets every real filter start with AND.
                sQuery.AppendLine("1 = 1")
                sQuery.AppendLine(String.Format("AND IdPuesto = {0}", Me.ID))

                dtDependent = SqlHelper.ExecuteDatatable(sQuery.ToString, [GLOBAL].CONFIG.CONN_STRING_PASS)

                If Not dtDependent Is Nothing Then
                    If dtDependent.Rows.Count > 0 Then
                        ' This throw lands in the Catch below, so the caller sees a message box
                        ' and 0 rather than an exception.
                        Throw New Exception("El Elemento no Puede ser Eliminado ya que Tiene Objetos Dependientes")
                    End If
                End If

                ' A new builder is needed because AppendLine would otherwise add the DELETE after
                ' the SELECT text.
                sQuery = New System.Text.StringBuilder

                sQuery.AppendLine(String.Format("DELETE FROM TPUESTOS WHERE ID = {0}", Me.ID))

                Return SqlHelper.ExecuteNonQuery(sQuery.ToString, [GLOBAL].CONFIG.CONN_STRING_PASS)


            Catch ex As Exception
                MessageBox.Show("Error al Eliminar el Puesto. " & ex.Message)
                Return Nothing

            End Try


        End Function

        Public Shared Function GetAllPuestos_() As DataTable
            Dim dt As DataTable = Nothing
            Try

                ' LoadFromDbMinetra picks the corporate database over the local one. On failure,
                ' the error is shown and Nothing is returned.
                If ([GLOBAL].LoadFromDbMinetra) Then
                    dt = GetAllPuestosDbMinetra()
                Else
                    dt = GetAllPuestosDbPass()
                End If
            Catch Ex As Exception
                MessageBox.Show("Error al Obtener los Puestos" & Ex.Message)
            End Try
            Return dt
        End Function


        ''' <summary>
        ''' Returns only ID, Clave and Descripcion, sorted by description. That is enough for lists
        ''' but not for building full objects.
        ''' </summary>
        Public Shared Function GetAllPuestosDbPass() As DataTable
            Return SqlHelper.ExecuteDatatable("SELECT ID, Clave, Descripcion FROM TPUESTOS ORDER BY Descripcion ASC", [GLOBAL].CONFIG.CONN_STRING_PASS)
        End Function

        Public Shared Function GetAllPuestosDbMinetra() As DataTable
            Return SqlHelper.ExecuteDatatable("SELECT ID, Clave, Descripcion FROM TPUESTOS ORDER BY Descripcion ASC", [GLOBAL].CONFIG_CORP.DbMinetraConnectionString)
        End Function

        ''' <summary>
        ''' The caller supplies the connection string. Failures are rethrown with a prefixed message
        ''' instead of being shown.
        ''' </summary>
        Public Shared Function GetAllPuestos(ConnectionString As String) As DataTable
            Dim dt As DataTable = Nothing
            Try
                Dim oDt As DataTable = SqlHelper.ExecuteDatatable("SELECT ID, Clave, Descripcion FROM TPUESTOS ORDER BY Descripcion ASC", ConnectionString)
                If oDt IsNot Nothing Then
                    dt = oDt
                End If
            Catch ex As Exception
                Throw New Exception(String.Format("Error al obtener la lista de Puestos. {0}", ex.Message))
            End Try
            Return dt
        End Function

        ''' <summary>
        ''' Takes the same branch as GetAllPuestos_, with the condition inverted: the local database
        ''' is used unless LoadFromDbMinetra is set.
        ''' </summary>
        Public Shared Function GetPuestoById_(ByVal nID As Integer) As CLS_PUESTO
            If (Not [GLOBAL].LoadFromDbMinetra) Then
                Return GetPuestoByIdDbPass(nID)
            Else
                Return GetPuestoByIdDbMinetra(nID)
            End If
        End Function

        Public Shared Function GetPuestoByIdDbPass(Id As Integer) As CLS_PUESTO
            Return GetPuestoDbPass(String.Format("SELECT ID, Clave, Descripcion, Nivel, DIAINI, DIAFIN, HORAINI, HORAFIN, DIAS FROM TPUESTOS WHERE Id = {0}", Id))
        End Function

        Public Shared Function GetPuestoByIdDbMinetra(Id As Integer) As CLS_PUESTO
            Return GetPuestoDbMinetra(String.Format("SELECT ID, Clave, Descripcion, Nivel, DIAINI, DIAFIN, HORAINI, HORAFIN, DIAS FROM TPUESTOS WHERE Id = {0}", Id))
        End Function

        Public Shared Function GetPuestoByClave_(ByVal cCLAVE As String) As CLS_PUESTO
            If (Not [GLOBAL].LoadFromDbMinetra) Then
                Return GetPuestoByClaveDbPass(cCLAVE)
            Else
                Return GetPuestoByClaveDbMinetra(cCLAVE)
            End If
        End Function

        Public Shared Function GetPuestoByClaveDbPass(Clave As String) As CLS_PUESTO
            ' Quotes in the key are doubled, so a key such as O'Neil is sent as 'O''Neil'.
            Return GetPuestoDbPass(String.Format("SELECT ID, Clave, Descripcion, Nivel, DIAINI, DIAFIN, HORAINI, HORAFIN, DIAS FROM TPUESTOS WHERE Clave = '{0}'", Replace(Clave, "'", "''")))
        End Function

        Public Shared Function GetPuestoByClaveDbMinetra(Clave As String) As CLS_PUESTO
            Return GetPuestoDbMinetra(String.Format("SELECT ID, Clave, Descripcion, Nivel, DIAINI, DIAFIN, HORAINI, HORAFIN, DIAS FROM TPUESTOS WHERE Clave = '{0}'", Replace(Clave, "'", "''")))
        End Function

        ''' <summary>
        ''' Returns Nothing when the table is null or empty, or when the query fails; the failure
        ''' also raises a message box. Only the first row is read, so duplicate keys yield whichever
        ''' row the database returns first.
        ''' </summary>
        Private Shared Function GetPuestoDbPass(ByVal sQuery As String) As CLS_PUESTO

            Dim dt As DataTable
            Dim oDt As CLS_PUESTO
            Dim row As DataRow

            Dim Puesto As CLS_PUESTO = Nothing

            Try

                dt = SqlHelper.ExecuteDatatable(sQuery, [GLOBAL].CONFIG.CONN_STRING_PASS)

                ' The object is created before the row check but only handed back once a row fills
                ' it.
                oDt = New CLS_PUESTO

                If Not dt Is Nothing Then

                    If dt.Rows.Count > 0 Then
                        row = dt.Rows(0)

                        With oDt

                            .ID = row.Item("ID")
                            .Clave = row.Item("Clave")
                            .Descripcion = row.Item("Descripcion")
                            ' Null columns fall back to level 99, days 1 to 31 and hours "00:00".
                            .m_NIVEL = IIf(IsDBNull(row.Item("Nivel")), 99, row.Item("Nivel"))
                            .m_DIAINI = IIf(IsDBNull(row.Item("DIAINI")), 1, row.Item("DIAINI"))
                            .m_DIAFIN = IIf(IsDBNull(row.Item("DIAFIN")), 31, row.Item("DIAFIN"))

                            .m_HORAINI = IIf(IsDBNull(row.Item("HORAINI")), "00:00", row.Item("HORAINI"))
                            .m_HORAFIN = IIf(IsDBNull(row.Item("HORAFIN")), "00:00", row.Item("HORAFIN"))


                            ' The default "00000000" has no blank positions, so a null DIAS marks
                            ' all seven weekdays True.
                            .m_DIAS = IIf(IsDBNull(row.Item("DIAS")), "00000000", row.Item("DIAS"))

                            .m_LUNES = IIf(Trim(Mid(.m_DIAS, 1, 1)) = String.Empty, False, True)
                            .m_MARTES = IIf(Trim(Mid(.m_DIAS, 2, 1)) = String.Empty, False, True)
                            .m_MIERCOLES = IIf(Trim(Mid(.m_DIAS, 3, 1)) = String.Empty, False, True)
                            .m_JUEVES = IIf(Trim(Mid(.m_DIAS, 4, 1)) = String.Empty, False, True)
                            .m_VIERNES = IIf(Trim(Mid(.m_DIAS, 5, 1)) = String.Empty, False, True)
                            .m_SABADO = IIf(Trim(Mid(.m_DIAS, 6, 1)) = String.Empty, False, True)
                            .m_DOMINGO = IIf(Trim(Mid(.m_DIAS, 7, 1)) = String.Empty, False, True)

                        End With

                        Puesto = oDt

                    End If

                Else

                    Puesto = Nothing

                End If


            Catch Ex As Exception
                MessageBox.Show("Error al Obtener el Puesto" & Ex.Message)
            End Try

            Return Puesto
        End Function

        ''' <summary>
        ''' Mirrors GetPuestoDbPass exactly, only against the corporate connection string. Edits to
        ''' the column mapping have to be made in both.
        ''' </summary>
        Private Shared Function GetPuestoDbMinetra(ByVal sQuery As String) As CLS_PUESTO

            Dim dt As DataTable
            Dim oDt As CLS_PUESTO
            Dim row As DataRow

            Dim Puesto As CLS_PUESTO = Nothing

            Try

                dt = SqlHelper.ExecuteDatatable(sQuery, [GLOBAL].CONFIG_CORP.DbMinetraConnectionString)

                oDt = New CLS_PUESTO

                If Not dt Is Nothing Then

                    If dt.Rows.Count > 0 Then
                        row = dt.Rows(0)

                        With oDt

                            .ID = row.Item("ID")
                            .Clave = row.Item("Clave")
                            .Descripcion = row.Item("Descripcion")
                            .m_NIVEL = IIf(IsDBNull(row.Item("Nivel")), 99, row.Item("Nivel"))
                            .m_DIAINI = IIf(IsDBNull(row.Item("DIAINI")), 1, row.Item("DIAINI"))
                            .m_DIAFIN = IIf(IsDBNull(row.Item("DIAFIN")), 31, row.Item("DIAFIN"))

                            .m_HORAINI = IIf(IsDBNull(row.Item("HORAINI")), "00:00", row.Item("HORAINI"))
                            .m_HORAFIN = IIf(IsDBNull(row.Item("HORAFIN")), "00:00", row.Item("HORAFIN"))


                            .m_DIAS = IIf(IsDBNull(row.Item("DIAS")), "00000000", row.Item("DIAS"))

                            .m_LUNES = IIf(Trim(Mid(.m_DIAS, 1, 1)) = String.Empty, False, True)
                            .m_MARTES = IIf(Trim(Mid(.m_DIAS, 2, 1)) = String.Empty, False, True)
                            .m_MIERCOLES = IIf(Trim(Mid(.m_DIAS, 3, 1)) = String.Empty, False, True)
                            .m_JUEVES = IIf(Trim(Mid(.m_DIAS, 4, 1)) = String.Empty, False, True)
                            .m_VIERNES = IIf(Trim(Mid(.m_DIAS, 5, 1)) = String.Empty, False, True)
                            .m_SABADO = IIf(Trim(Mid(.m_DIAS, 6, 1)) = String.Empty, False, True)
                            .m_DOMINGO = IIf(Trim(Mid(.m_DIAS, 7, 1)) = String.Empty, False, True)

                        End With

                        Puesto = oDt

                    End If

                Else

                    Puesto = Nothing

                End If


            Catch Ex As Exception
                MessageBox.Show("Error al Obtener el Puesto" & Ex.Message)
            End Try

            Return Puesto
        End Function


#Region "Entity Methods"
        ''' <summary>
        ''' Builds an object from a row that the caller has already fetched. It returns Nothing for
        ''' a null row and rethrows errors with a prefix instead of showing them.
        ''' </summary>
        Public Shared Function GetEntityObject(ByVal row As DataRow) As CLS_PUESTO

            Dim oDt As CLS_PUESTO
            Dim HI, hf As String

            Dim Puesto As CLS_PUESTO = Nothing

            Try

                oDt = New CLS_PUESTO

                If Not row Is Nothing Then

                    With oDt
                        .ID = row.Item("ID")
                        .Clave = row.Item("Clave")
                        .Descripcion = row.Item("Descripcion")

                        .m_NIVEL = IIf(IsDBNull(row.Item("Nivel")), 99, row.Item("Nivel"))
                        .m_DIAINI = IIf(IsDBNull(row.Item("DIAINI")), 1, row.Item("DIAINI"))
                        .m_DIAFIN = IIf(IsDBNull(row.Item("DIAFIN")), 31, row.Item("DIAFIN"))
                        ' The replacement branch runs only when HORAINI contains the full "Not
                        ' defined. Value 00:00:00." text and HORAFIN contains "Not defined". In
                        ' that case the text becomes "00:00:00", so "Not defined. Value 00:00:00."
                        ' turns into "00:00:00".
                        If row.Item("HORAINI").ToString.Contains("Not defined. Value 00:00:00.") And row.Item("HORAFIN").ToString.Contains("Not defined") Then
                            HI = row.Item("HORAINI").ToString.Replace("Not defined. Value 00:00:00.", "00:00:00")
                            ' Only HORAFIN is trimmed before the replacement. Surrounding spaces
                            ' in HORAINI are kept.
                            hf = row.Item("HORAFIN").ToString.Trim.Replace("Not defined. Value 00:00:00.", "00:00:00")
                            .m_HORAINI = IIf(IsDBNull(row.Item("HORAINI")), "00:00", HI)
                            .m_HORAFIN = IIf(IsDBNull(row.Item("HORAFIN")), "00:00", hf)

                        Else
                            .m_HORAINI = IIf(IsDBNull(row.Item("HORAINI")), "00:00", row.Item("HORAINI"))
                            .m_HORAFIN = IIf(IsDBNull(row.Item("HORAFIN")), "00:00", row.Item("HORAFIN"))
                        End If

                        ' Same DIAS defaults and weekday decoding as the database loaders, so all
                        ' three builders give equal flags for equal input.
                        .m_DIAS = IIf(IsDBNull(row.Item("DIAS")), "00000000", row.Item("DIAS"))

                        .m_LUNES = IIf(Trim(Mid(.m_DIAS, 1, 1)) = String.Empty, False, True)
                        .m_MARTES = IIf(Trim(Mid(.m_DIAS, 2, 1)) = String.Empty, False, True)
                        .m_MIERCOLES = IIf(Trim(Mid(.m_DIAS, 3, 1)) = String.Empty, False, True)
                        .m_JUEVES = IIf(Trim(Mid(.m_DIAS, 4, 1)) = String.Empty, False, True)
                        .m_VIERNES = IIf(Trim(Mid(.m_DIAS, 5, 1)) = String.Empty, False, True)
                        .m_SABADO = IIf(Trim(Mid(.m_DIAS, 6, 1)) = String.Empty, False, True)
                        .m_DOMINGO = IIf(Trim(Mid(.m_DIAS, 7, 1)) = String.Empty, False, True)

                    End With

                    Puesto = oDt
                Else
                    Puesto = Nothing
                End If

            Catch ex As Exception
                Throw New Exception(String.Format("Error al Obtener el Puesto. {0}", ex.Message))
            End Try

            Return Puesto
        End Function


#End Region


    End Class

End Namespace
