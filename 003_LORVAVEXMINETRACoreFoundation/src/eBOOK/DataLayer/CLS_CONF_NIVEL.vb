' Reads column configuration rows from the NIVELED_CONFIG table into objects, either a single row
' by ID or a filtered list. The ID constructor calls Load, which copies one row into the public
' properties. FindBy builds a WHERE clause from the properties of a sample object that differ from
' a newly built default, gets the matching rows ordered by ORDEN, and rebuilds each one through
' the ID constructor. That means each match runs its own second query. Both paths write errors to
' the console and then rethrow them.
Imports LORVAVEX.EVRERA.Funciones
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL
Imports LORVAVEX.EVRERA.GLOBAL.CONFIG
Namespace eBOOK.DataLayer
    Public Class CLS_CONF_NIVEL
        Public Sub New()

        End Sub
        ''' <summary>
        ''' If no row has this ID, no error is raised and the properties keep their defaults: empty
        ''' strings, zero and False.
        ''' </summary>
        Public Sub New(ByVal Id As Integer)
            Load(Id)
        End Sub


        ''' <summary>
        ''' Filled from the ID column. Despite its name it is the row key, not the board number,
        ''' which goes in Tablero.
        ''' </summary>
        Public Property IdTablero As Integer
        Public Property Columna As String = String.Empty
        Public Property Col_Descri As String = String.Empty
        Public Property Tipo As String = String.Empty
        Public Property Orden As Integer
        Public Property Tablero As Integer
        Public Property Estatus As String = String.Empty
        Public Property Ocultar As Boolean
        Public Property ShowPercentage As Boolean

        ''' <summary>
        ''' Builds its query by concatenating the integer ID and reads only the first row returned.
        ''' Integer and Boolean columns are guarded against DBNull. String columns are not guarded,
        ''' because a DBNull turns into an empty string through ToString.
        ''' </summary>
        Private Sub Load(ByVal Id As Integer)
            Dim DT_CONFIG As DataTable
            Dim dr As DataRow
            Try
                DT_CONFIG = SQLDisconectedSchema.ExecuteDatatable("Select * from NIVELED_CONFIG where ID = " & Id & "", LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
                If Not DT_CONFIG Is Nothing Then
                    If DT_CONFIG.Rows.Count() > 0 Then
                        dr = DT_CONFIG.Rows(0)
                        If Not IsDBNull(dr("ID")) Then Me.IdTablero = CInt(dr("ID"))
                        Me.Columna = dr("COLNAME").ToString.Trim
                        Me.Col_Descri = dr("COL_DESCRI").ToString().Trim
                        ' The type is upper-cased but not trimmed, unlike the other text columns.
                        Me.Tipo = dr("COL_TYPE").ToString.ToUpper
                        If Not IsDBNull(dr("ORDEN")) Then Me.Orden = CInt(dr("ORDEN"))
                        If Not IsDBNull(dr("Tablero")) Then Me.Tablero = CInt(dr("Tablero"))
                        Me.Estatus = dr("ESTADO").ToString.Trim

                        If Not IsDBNull(dr("Ocultar")) Then Me.Ocultar = CBool(dr("Ocultar"))
                        If Not IsDBNull(dr("ShowPercentage")) Then Me.ShowPercentage = CBool(dr("ShowPercentage"))
                    End If
                End If
            Catch ex As Exception
                ' Any failure, including a missing column name, is rethrown as a new Exception
                ' that carries only this message text.
                Dim msg As String = "Error al Obtener la configuración de la columna " & ex.Message
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Sub

        ''' <summary>
        ''' Returns Nothing, not an empty list, when no rows match. A Nothing filter raises an error
        ''' that is logged and rethrown.
        ''' </summary>
        Public Shared Function FindBy(ByVal ColumnCfg As CLS_CONF_NIVEL) As List(Of CLS_CONF_NIVEL)
            Dim where As String = String.Empty
            Dim DT_DOCUMENTOS As DataTable
            Dim LstCol_Conf As List(Of CLS_CONF_NIVEL) = Nothing
            Try
                If Not ColumnCfg Is Nothing Then
                    ' A property counts as a filter only when it differs from this default
                    ' instance. So empty strings and zero values can never be searched for; for
                    ' example, ORDEN = 0 cannot be requested.
                    Dim FiltroIni As CLS_CONF_NIVEL = New CLS_CONF_NIVEL
                    With ColumnCfg
                        ' Text filters are compared trimmed and upper-cased, and become
                        ' case-insensitive substring matches, LIKE '%value%'. For example, Columna
                        ' " abc" plus Tablero 3 gives "WHERE UPPER(COLNAME) LIKE '%ABC%' AND
                        ' TABLERO = 3".
                        If .Col_Descri.Trim().ToUpper <> FiltroIni.Col_Descri.Trim().ToUpper Then
                            If where.Trim = String.Empty Then
                                where = where & " UPPER(COL_DESCRI) LIKE '%" & sqlEscape(.Col_Descri.Trim().ToUpper()) & "%'"
                            Else
                                where = where & " AND UPPER(COL_DESCRI) LIKE '%" & sqlEscape(.Col_Descri.Trim().ToUpper()) & "%'"
                            End If
                        End If
                        If .Columna.Trim().ToUpper <> FiltroIni.Columna.Trim().ToUpper Then
                            If where.Trim = String.Empty Then
                                where = where & " UPPER(COLNAME) LIKE '%" & sqlEscape(.Columna.Trim().ToUpper()) & "%'"
                            Else
                                where = where & " AND UPPER(COLNAME) LIKE '%" & sqlEscape(.Columna.Trim().ToUpper()) & "%'"
                            End If
                        End If
                        If .Estatus.Trim().ToUpper <> FiltroIni.Estatus.Trim().ToUpper Then
                            If where.Trim = String.Empty Then
                                where = where & " UPPER(ESTADO) LIKE '%" & sqlEscape(.Estatus.Trim().ToUpper()) & "%'"
                            Else
                                where = where & " AND UPPER(ESTADO) LIKE '%" & sqlEscape(.Estatus.Trim().ToUpper()) & "%'"
                            End If
                        End If
                        ' Numeric filters are exact equality tests on the row ID, ORDEN and
                        ' TABLERO.
                        If .IdTablero <> FiltroIni.IdTablero Then
                            If where.Trim = String.Empty Then
                                where = where & " ID = " & .IdTablero
                            Else
                                where = where & " AND ID = " & .IdTablero
                            End If
                        End If
                        If .Orden <> FiltroIni.Orden Then
                            If where.Trim = String.Empty Then
                                where = where & " ORDEN = " & .Orden
                            Else
                                where = where & " AND ORDEN = " & .Orden
                            End If
                        End If
                        If .Tablero <> FiltroIni.Tablero Then
                            If where.Trim = String.Empty Then
                                where = where & " TABLERO = " & .Tablero
                            Else
                                where = where & " AND TABLERO = " & .Tablero
                            End If
                        End If
                        If .Tipo.Trim.ToUpper <> FiltroIni.Tipo.Trim.ToUpper Then
                            If where.Trim = String.Empty Then
                                where = where & " UPPER(COL_TYPE) LIKE '%" & sqlEscape(.Tipo.Trim().ToUpper()) & "%'"
                            Else
                                where = where & " AND UPPER(COL_TYPE) LIKE '%" & sqlEscape(.Tipo.Trim().ToUpper()) & "%'"
                            End If

                        End If

                        ' With no filters set, no WHERE is added and every row in the table is
                        ' returned.
                        If where.Trim <> String.Empty Then
                            where = "WHERE " & where
                        End If

                        DT_DOCUMENTOS = SQLDisconectedSchema.ExecuteDatatable("Select *  from NIVELED_CONFIG " & where & " order by ORDEN", LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
                        If Not DT_DOCUMENTOS Is Nothing AndAlso DT_DOCUMENTOS.Rows.Count > 0 Then
                            Dim LSTCol As List(Of CLS_CONF_NIVEL) = New List(Of CLS_CONF_NIVEL)
                            ' Rows with a null ID are skipped. Because each entry is reloaded
                            ' separately, a row changed between the two queries shows its newer
                            ' values.
                            For Each FILA As DataRow In DT_DOCUMENTOS.Rows
                                If Not IsDBNull(FILA("ID")) Then
                                    LSTCol.Add(New CLS_CONF_NIVEL(CInt(FILA("ID"))))
                                End If
                            Next
                            LstCol_Conf = LSTCol
                            ' Leaves the Try block with the filled list and skips straight to the
                            ' Return below.
                            Exit Try
                        End If
                    End With
                Else
                    ' This error is caught by the handler below, logged, and thrown again to the
                    ' caller.
                    Throw New Exception("No se Proporciono un objeto valido de CLS_CONF_NIVEL para realizar la busqueda")
                End If

            Catch ex As Exception
                Console.WriteLine("Error al Obtener la configuración de las columnas " & ex.Message)
                Throw ex
            End Try
            ' Still Nothing here if the query returned no table or no rows.
            Return LstCol_Conf
        End Function

    End Class
End Namespace
