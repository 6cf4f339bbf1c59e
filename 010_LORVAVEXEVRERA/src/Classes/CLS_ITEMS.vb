' Maps rows of SIT_ITEMS, a tree of items in which IDPADRE00 holds the ID of the parent row, onto
' an object, and wraps the SQL that reads and writes them. Insert and Update write the current
' property values through SQLHelper on the CONN_STRING_SIST connection. Deleted removes an item
' together with its subtree and the file rows of its leaf items. The shared functions return
' menus, option lists, single rows and file types. Each database call is wrapped in a Try/Catch
' that shows a MessageBox and does not rethrow, so callers get the function's default value when a
' call fails.
Imports LORVAVEX.EVRERA.DataAccess

Namespace Classes


    Public Class CLS_ITEMS

        ''' <summary>
        ''' Primary key of the row; Update and the parameterless Deleted use it in their WHERE
        ''' clause, and Insert neither writes nor sets it.
        ''' </summary>
        Protected m_ID As Integer
        Property ID As Integer
            Get
                Return m_ID
            End Get
            Set(value As Integer)
                m_ID = value
            End Set
        End Property

        ''' <summary>
        ''' Protected so the derived file class can read the parent ID directly when it builds its
        ''' own rows.
        ''' </summary>
        Protected IDPADRE00 As Integer
        Property Parent As Integer
            Get
                Return IDPADRE00
            End Get
            Set(value As Integer)
                IDPADRE00 = value
            End Set
        End Property

        ''' <summary>
        ''' Stored in CVEITEM00; GetItemByClave_ looks rows up by it, and GetMenu and
        ''' GetItemOptions_ sort by it.
        ''' </summary>
        Property Clave As String

        Protected OPCITEM00 As String
        Property Opcion As String
            Get
                Return OPCITEM00
            End Get
            Set(value As String)
                OPCITEM00 = value
            End Set
        End Property


        Protected DESITEM00 As String
        Property Descripcion As String
            Get
                Return DESITEM00
            End Get
            Set(value As String)
                DESITEM00 = value
            End Set
        End Property

        Property Activo As Boolean
        Property Acceso As Boolean

        Property Permiso As Integer
        Property Sistema As Integer

        ''' <summary>
        ''' The INSERT and a SELECT SCOPE_IDENTITY() are sent as one batch, so ExecuteScalar yields
        ''' the new row's identity as the return value. On failure the function returns 0. Single
        ''' quotes in the text values are doubled, so "O'Neil" is written as 'O''Neil'. Booleans
        ''' become 1 or 0, and the parent ID is quoted like the text values.
        ''' </summary>
        Function Insert() As Integer
            Try
                Insert = SQLHelper.ExecuteScalar("INSERT INTO SIT_ITEMS (" _
                        & "IDPADRE00, " _
                        & "CVEITEM00, " _
                        & "OPCITEM00, " _
                        & "DESITEM00, " _
                        & "ACTIVO000, " _
                        & "ACCESO000, " _
                        & "PERMISO00, " _
                        & "SISTEMA00" _
                        & ")" _
                        & "VALUES " _
                        & "(" _
                             & "'" & IDPADRE00.ToString() & "'," _
                             & "'" & Replace(Clave, "'", "''") & "','" & Replace(OPCITEM00, "'", "''") & "','" & Replace(DESITEM00, "'", "''") & "'," _
                             & IIf(Activo, "1", "0") & "," _
                             & IIf(Acceso, "1", "0") & "," _
                             & Permiso.ToString() & "," _
                             & Sistema.ToString() _
                        & ")" _
                          & " SELECT SCOPE_IDENTITY();",
                        [GLOBAL].CONFIG.CONN_STRING_SIST)
            Catch ex As Exception
                MessageBox.Show("Error Insert data: " & ex.Message)
            End Try
        End Function


        ''' <summary>
        ''' Overwrites every column of the row whose ID equals m_ID, escaping text the same way as
        ''' Insert, and returns ExecuteNonQuery's result, or 0 after an error.
        ''' </summary>
        Function Update() As Integer
            Try
                Update = SQLHelper.ExecuteNonQuery(
                        "UPDATE SIT_ITEMS SET " _
                         & "IDPADRE00='" & IDPADRE00.ToString() & "'," _
                        & "CVEITEM00='" & Replace(Clave, "'", "''") & "'," _
                        & "OPCITEM00='" & Replace(OPCITEM00, "'", "''") & "'," _
                        & "DESITEM00='" & Replace(DESITEM00, "'", "''") & "'," _
                        & "ACTIVO000=" & IIf(Activo, "1", "0") & "," _
                        & "ACCESO000=" & IIf(Acceso, "1", "0") & "," _
                        & "PERMISO00=" & Permiso.ToString() & "," _
                        & "SISTEMA00=" & Sistema.ToString() _
                        & " WHERE ID=" & m_ID & " " _
                        , [GLOBAL].CONFIG.CONN_STRING_SIST)
            Catch ex As Exception
                MessageBox.Show("Error Update data: " & ex.Message)
            End Try
        End Function


        ''' <summary>
        ''' Deletes the item this object was loaded or set with, through m_ID.
        ''' </summary>
        Public Sub Deleted()
            Deleted(m_ID)
        End Sub
        ''' <summary>
        ''' RemoveItems catches its own errors, so this handler only sees failures that escape it.
        ''' </summary>
        Public Sub Deleted(Id As Integer)
            Try
                RemoveItems(Id)
            Catch ex As Exception
                MessageBox.Show(String.Concat("Error Deleted data: " & Err.Description))
            End Try

        End Sub

        ''' <summary>
        ''' Works depth first. It loads the children of Id, removes each child recursively, then
        ''' deletes the row itself. Only when an item has no children does it first delete the
        ''' SIT_ITEMS_FILES rows pointing to it. For example, if item 5 has leaf children 8 and 9,
        ''' the order is files of 8, row 8, files of 9, row 9, then row 5. Each recursive call has
        ''' its own Try, so an error in one branch shows a message and the remaining siblings are
        ''' still processed.
        ''' </summary>
        Private Sub RemoveItems(Id As Integer)
            Dim dtList As DataTable
            Dim oneItem As DataRow
            Try
                dtList = SQLHelper.ExecuteDatatable("select * from SIT_ITEMS where IDPADRE00=" & Id.ToString() & " ", [GLOBAL].CONFIG.CONN_STRING_SIST)

                ' If the child query returns Nothing, neither the files nor the item itself are
                ' deleted.
                If Not dtList Is Nothing Then

                    If dtList.Rows.Count > 0 Then

                        For Each oneItem In dtList.Rows
                            RemoveItems(CInt(oneItem("ID")))
                        Next
                    Else
                        SQLHelper.ExecuteNonQuery("delete from SIT_ITEMS_FILES where IDPADRE00=" & Id.ToString() & " ", [GLOBAL].CONFIG.CONN_STRING_SIST)
                    End If

                    SQLHelper.ExecuteNonQuery("delete from SIT_ITEMS where ID=" & Id.ToString() & " ", [GLOBAL].CONFIG.CONN_STRING_SIST)
                End If
            Catch ex As Exception
                MessageBox.Show("Error RemoveItems data: " & ex.Message)
            End Try
        End Sub


        ''' <summary>
        ''' Returns only the active direct children of Id, in ID order. Unlike GetItemOptions_, it
        ''' does not sort by key. It returns Nothing if the query fails.
        ''' </summary>
        Public Shared Function GetMenu_(Id As Integer) As DataTable
            GetMenu_ = Nothing
            Try
                GetMenu_ = SQLHelper.ExecuteDatatable("select ID,IDPADRE00,CVEITEM00,OPCITEM00,DESITEM00 " _
                               & "from sit_items  where idpadre00=" & Id.ToString() & " and ACTIVO000=1 ORDER BY ID", [GLOBAL].CONFIG.CONN_STRING_SIST)
            Catch ex As Exception
                MessageBox.Show("Error GetMenu_ : " & ex.Message)
            End Try
        End Function

        ''' <summary>
        ''' Returns the first row whose key matches and whose SISTEMA00 is 3. It returns Nothing
        ''' when there is no match. A Nothing argument fails on ToString and also ends in the catch,
        ''' again returning Nothing.
        ''' </summary>
        Public Shared Function GetItemByClave_(cClave As String) As DataRow
            Dim dt As DataTable
            GetItemByClave_ = Nothing
            Try
                dt = SQLHelper.ExecuteDatatable("select *  from sit_items  where CVEITEM00='" & Replace(cClave.ToString(), "'", "''") & "' and sistema00=3 ", [GLOBAL].CONFIG.CONN_STRING_SIST)

                If Not dt Is Nothing Then
                    If dt.Rows.Count > 0 Then
                        GetItemByClave_ = dt.Rows(0)
                    Else
                        GetItemByClave_ = Nothing
                    End If
                Else
                    GetItemByClave_ = Nothing
                End If
            Catch ex As Exception
                MessageBox.Show("Error GetItemByClave_ : " & ex.Message)
            End Try
        End Function

        Public Shared Function GetTiposArchivo_() As DataTable
            GetTiposArchivo_ = Nothing
            Try
                GetTiposArchivo_ = SQLHelper.ExecuteDatatable("select *  from sit_tipos_files ", [GLOBAL].CONFIG.CONN_STRING_SIST)
            Catch ex As Exception
                MessageBox.Show("Error GetTiposArchivo_ : " & ex.Message)
            End Try
        End Function

        ''' <summary>
        ''' Returns the trimmed DESCRIP of the file type. It returns String.Empty when no row
        ''' matches, but Nothing when the query throws, so callers can tell these two cases apart.
        ''' </summary>
        Public Shared Function GetTipoArchivobyId_(idTipo As Integer) As String
            Dim dt As DataTable
            GetTipoArchivobyId_ = Nothing
            Try
                dt = SQLHelper.ExecuteDatatable("select * from sit_tipos_files where ID=" & idTipo & " ", [GLOBAL].CONFIG.CONN_STRING_SIST)
                If Not dt Is Nothing Then
                    If dt.Rows.Count > 0 Then
                        GetTipoArchivobyId_ = dt.Rows(0)("DESCRIP").ToString().Trim()
                    Else
                        GetTipoArchivobyId_ = String.Empty
                    End If
                Else
                    GetTipoArchivobyId_ = String.Empty
                End If
            Catch ex As Exception
                MessageBox.Show("Error GetTiposArchivo_ : " & ex.Message)
            End Try
        End Function

        ''' <summary>
        ''' Builds the column list in steps. With Id=4 and includeFile True, the query becomes
        ''' "SELECT ID,...,DESITEM00,ARCHIVO00  FROM SIT_ITEMS WHERE IDPADRE00=4 AND ACTIVO000=1
        ''' ORDER BY CVEITEM00". The leading space before FROM keeps the SQL valid when ARCHIVO00 is
        ''' not appended.
        ''' </summary>
        Public Shared Function GetItemOptions_(Id As Integer, includeFile As Boolean) As DataTable
            Dim cSql As String
            GetItemOptions_ = Nothing
            Try
                cSql = "SELECT ID,IDPADRE00,CVEITEM00,OPCITEM00,DESITEM00"

                If includeFile Then
                    cSql += ",ARCHIVO00 "
                End If

                cSql += " FROM SIT_ITEMS WHERE IDPADRE00=" & Id.ToString() & " AND ACTIVO000=1 ORDER BY CVEITEM00"
                GetItemOptions_ = SQLHelper.ExecuteDatatable(cSql, [GLOBAL].CONFIG.CONN_STRING_SIST)

            Catch ex As Exception
                MessageBox.Show("Error GetTiposArchivo_ : " & ex.Message)
            End Try
        End Function

        ''' <summary>
        ''' Returns 0 both when no row has this ID and when the query fails. In the failure case the
        ''' catch falls through to the end of the function, which returns the Integer default. A
        ''' Nothing table is not checked for and ends in the catch.
        ''' </summary>
        Public Shared Function GetPadre_(Id As Integer) As Integer
            Dim dp As DataTable
            Try
                dp = SQLHelper.ExecuteDatatable("select * from sit_items where ID=" & Id.ToString(), [GLOBAL].CONFIG.CONN_STRING_SIST)
                If dp.Rows.Count > 0 Then
                    Return CInt(dp.Rows(0)("idpadre00"))
                Else
                    Return 0
                End If
            Catch ex As Exception
                MessageBox.Show("Error GetPadre_ : " & ex.Message)
            End Try

        End Function

        ''' <summary>
        ''' Returns every item, including inactive ones, sorted by key, so the whole tree can be
        ''' rebuilt in memory.
        ''' </summary>
        Public Shared Function GetMenu() As DataTable
            GetMenu = Nothing
            Try
                GetMenu = SQLHelper.ExecuteDatatable("select * from SIT_ITEMS ORDER BY CVEITEM00", [GLOBAL].CONFIG.CONN_STRING_SIST)
            Catch ex As Exception
                MessageBox.Show(String.Concat("Error GetMenu data: " & ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' The ID arrives as a string and is compared as a quoted literal, with any single quotes
        ''' doubled first.
        ''' </summary>
        Public Shared Function GetItemById_(id As String) As DataRow
            Dim dt As DataTable
            GetItemById_ = Nothing
            Try
                dt = SQLHelper.ExecuteDatatable("select *  from SIT_ITEMS  where ID='" & Replace(id, "'", "''") & "' ", [GLOBAL].CONFIG.CONN_STRING_SIST)
                If Not dt Is Nothing Then

                    If dt.Rows.Count > 0 Then
                        Return dt.Rows(0)
                    Else
                        Return Nothing
                    End If

                Else
                    GetItemById_ = Nothing
                End If
            Catch ex As Exception
                MessageBox.Show("Error GetItemById_ : " & ex.Message)
            End Try
        End Function

    End Class

End Namespace
