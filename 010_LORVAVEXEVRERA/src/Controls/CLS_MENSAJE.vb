' Represents one row of the MENSAJE table as plain properties and writes it back with SQL text
' built by string concatenation. Text values are quoted through EscapeSql, and each statement runs
' through SqlHelper with the shared connection string. Save inserts the current field values.
' Update, UpdateStatus and Delete target the row whose Id equals the Id property, so Id must be
' set first. The shared functions read messages for a destination user: two return DataTables
' filtered by TipoMsg 'M' or 'B', and one builds a new object from a single 'B' row. Every
' database call catches its exception, shows it in a message box and returns normally, so callers
' get Nothing or no change instead of an exception.
Imports LORVAVEX.EVRERA.DataAccess

Namespace Controls
Public Class CLS_MENSAJE
    Private _Id As Integer
    ''' <summary>
    ''' Defaults to "E", so a Save without setting TipoMsg stores 'E'. The shown readers only select
    ''' 'M' or 'B' rows, so such a row appears in neither list.
    ''' </summary>
    Private _TipoMsg As String = "E"
    Private _TipoUsr As String = String.Empty
    Private _Accion As Integer
    Private _Status As String = String.Empty
    Private _Destino As Integer
    Private _ClaveDestino As String = String.Empty
    Private _Origen As Integer
    Private _NombreOrigen As String = String.Empty
    Private _Control As String = String.Empty
    Private _Linea1 As String = String.Empty
    Private _Linea2 As String = String.Empty
    Private _Linea3 As String = String.Empty
    Private _Linea4 As String = String.Empty
    Private _Linea5 As String = String.Empty
    Private _Sender As String = String.Empty
    Private _Fecha As Date = Now
    ''' <summary>
    ''' Defaults to the time the object was created. Save and Update write only the date part of
    ''' FechaInicio and FechaFin, so the time of day is lost.
    ''' </summary>
    Private _FechaInicio As DateTime = Now
    Private _FechaFin As DateTime = Now
    Private _Hora As String = String.Empty
    Private _Confirmacion As Boolean = False


    Public Property Id() As Integer
        Get
            Return Me._Id
        End Get
        Set(ByVal value As Integer)
            Me._Id = value
        End Set
    End Property
    Public Property TipoMsg() As String
        Get
            Return Me._TipoMsg
        End Get
        Set(ByVal value As String)
            Me._TipoMsg = value
        End Set
    End Property
    Public Property TipoUsr() As String
        Get
            Return Me._TipoUsr
        End Get
        Set(ByVal value As String)
            Me._TipoUsr = value
        End Set
    End Property
    Public Property Accion() As Integer
        Get
            Return Me._Accion
        End Get
        Set(ByVal value As Integer)
            Me._Accion = value
        End Set
    End Property
    Public Property Status() As String
        Get
            Return Me._Status
        End Get
        Set(ByVal value As String)
            Me._Status = value
        End Set
    End Property
    Public Property Destino() As Integer
        Get
            Return Me._Destino
        End Get
        Set(ByVal value As Integer)
            Me._Destino = value
        End Set
    End Property
    Public Property ClaveDestino() As String
        Get
            Return Me._ClaveDestino
        End Get
        Set(ByVal value As String)
            Me._ClaveDestino = value
        End Set
    End Property
    Public Property Origen() As Integer
        Get
            Return Me._Origen
        End Get
        Set(ByVal value As Integer)
            Me._Origen = value
        End Set
    End Property
    Public Property NombreOrigen() As String
        Get
            Return Me._NombreOrigen
        End Get
        Set(ByVal value As String)
            Me._NombreOrigen = value
        End Set
    End Property
    Public Property Control() As String
        Get
            Return Me._Control
        End Get
        Set(ByVal value As String)
            Me._Control = value
        End Set
    End Property

    Public Property Linea1() As String
        Get
            Return Me._Linea1
        End Get
        Set(ByVal value As String)
            Me._Linea1 = value
        End Set
    End Property
    Public Property Linea2() As String
        Get
            Return Me._Linea2
        End Get
        Set(ByVal value As String)
            Me._Linea2 = value
        End Set

    End Property
    Public Property Linea3() As String
        Get
            Return Me._Linea3
        End Get
        Set(ByVal value As String)
            Me._Linea3 = value
        End Set
    End Property
    Public Property Linea4() As String
        Get
            Return Me._Linea4
        End Get
        Set(ByVal value As String)
            Me._Linea4 = value
        End Set
    End Property
    Public Property Linea5() As String
        Get
            Return Me._Linea5
        End Get
        Set(ByVal value As String)
            Me._Linea5 = value
        End Set
    End Property
    Public Property Confirmacion() As Boolean
        Get
            Return _Confirmacion
        End Get
        Set(ByVal value As Boolean)
            _Confirmacion = value
        End Set
    End Property
    Public Property Sender As String
        Get
            Return Me._Sender
        End Get

        Set(value As String)
            Me._Sender = value
        End Set
    End Property
    Public Property Fecha As Date
        Get
            Return Me._Fecha
        End Get

        Set(value As Date)
            Me._Fecha = value
        End Set
    End Property
    Public Property FechaInicio As DateTime

        Get
            Return Me._FechaInicio
        End Get
        Set(value As DateTime)
            Me._FechaInicio = value
        End Set

    End Property
    Public Property FechaFin As DateTime
        Get
            Return Me._FechaFin
        End Get
        Set(value As DateTime)
            Me._FechaFin = value
        End Set
    End Property
    Public Property Hora As String
        Get
            Return Me._Hora
        End Get
        Set(ByVal value As String)
            Me._Hora = value
        End Set
    End Property

    ''' <summary>
    ''' Doubles each single quote so the value stays inside its quoted SQL literal, e.g. it's
    ''' becomes it''s. Nothing becomes an empty string, so an unset text value is stored as ''.
    ''' </summary>
    Private Shared Function EscapeSql(ByVal value As String) As String
        If value Is Nothing Then
            Return String.Empty
        End If
        Return value.Replace("'", "''")
    End Function

    Public Sub Save()

        Try

            Dim SQL As String
            SQL = String.Empty
            ' TipoUsr, ClaveDestino, Sender, Control, Linea4 and Linea5 are not in the column
            ' list, so Save never stores them. Confirmacion goes through CInt, where VB turns True
            ' into -1 and False into 0. In the date format, "/" is replaced by the current
            ' culture's date separator, so the literal depends on the machine's regional settings.
            SQL = "INSERT INTO MENSAJE ([TipoMsg]" +
                  ",[Status]" +
                  ",[Destino]" +
                  ",[NombreOrigen], Hora" +
                  ",[Origen], Confirmar" +
                  ",[Linea1]" +
                  ",[Linea2]" +
                  ",[Linea3], FechaInicio, FechaFin)  VALUES (" +
                   "'" & EscapeSql(_TipoMsg) & "'," +
                   "'" & EscapeSql(_Status) & "'," +
                   "" & Me._Destino.ToString() & "," +
                   "'" & EscapeSql(Me._NombreOrigen) & "'," +
                   "'" & "" & EscapeSql(_Hora) & "'," +
                   "" & Me._Origen.ToString() + "," +
                   "" & CInt(_Confirmacion).ToString() & "," +
                   "'" & EscapeSql(Me._Linea1) & "'," +
                   "'" & EscapeSql(Me._Linea2) & "'," +
                   "'" & EscapeSql(Me._Linea3) & "'," +
                   "'" & Format(_FechaInicio, "yyyy/MM/dd") & "'," +
                   "'" & Format(_FechaFin, "yyyy/MM/dd") & "')"

            ' The statement's result is not checked, so the caller cannot tell whether a row was
            ' inserted.
            SqlHelper.ExecuteNonQuery(SQL, [GLOBAL].CONFIG.CONN_STRING_PASS)

        Catch ex As Exception
            ' The error is only displayed and not rethrown, so execution continues after a failed
            ' insert.
            MessageBox.Show("SkyNet.Save: " & ex.Message)
        End Try


    End Sub
    Public Sub Delete()
        Try

            Dim SQL As String = ""
            ' Id is an Integer, so it is written unquoted. With the default Id of 0, only a row
            ' whose Id is 0 would be deleted.
            SQL = String.Format("DELETE FROM MENSAJE WHERE ID = {0}", Me._Id)
            SqlHelper.ExecuteNonQuery(SQL, [GLOBAL].CONFIG.CONN_STRING_PASS)

        Catch ex As Exception
            MessageBox.Show("SkyNet.Save: " & ex.Message)
        End Try
    End Sub
    Public Sub Update()
        Try

            ' Only Destino, NombreOrigen, Hora, the two dates and Linea1 to Linea3 are rewritten.
            ' Status, TipoMsg, Origen and Confirmar keep their stored values, and Status is
            ' changed through UpdateStatus instead.
            Dim sResult As String = SqlHelper.ExecuteNonQuery("UPDATE MENSAJE SET Destino = " + Me._Destino.ToString() +
                                         ",NombreOrigen = '" + EscapeSql(Me._NombreOrigen) +
                                         "',Hora = '" + EscapeSql(Me._Hora) +
                                         "',FechaInicio = '" + Format(Me._FechaInicio, "yyyy/MM/dd") +
                                         "',FechaFin = '" + Format(Me._FechaFin, "yyyy/MM/dd") +
                                         "',Linea1 = '" + EscapeSql(Me._Linea1) +
                                         "',Linea2 = '" + EscapeSql(Me._Linea2) +
                                         "',Linea3 = '" + EscapeSql(Me._Linea3) +
                                         "' WHERE Id = " + Me._Id.ToString() + "", [GLOBAL].CONFIG.CONN_STRING_PASS)

        Catch ex As Exception
            MessageBox.Show("SkyNet.Save: " & ex.Message)
        End Try
    End Sub
    Public Sub UpdateStatus()
        Try


            ' Changes only Status on the row matching Id. Status reads the same field that Save
            ' writes.
            Dim sResult As String = SqlHelper.ExecuteNonQuery("UPDATE MENSAJE SET Status = '" + EscapeSql(Status) + "' WHERE Id = " + Me._Id.ToString() + "", [GLOBAL].CONFIG.CONN_STRING_PASS)

        Catch ex As Exception
            MessageBox.Show("SkyNet.Save: " & ex.Message)
        End Try


    End Sub
    Public Shared Function GetAllMessageByUser_(ByVal IdUser As Integer) As DataTable
        Dim D As DataTable = Nothing
        Try

            ' The join is written in the WHERE clause, so it acts as an inner join. A 'M' message
            ' whose TipoUsr has no TUSUARIO match is left out, unlike the LEFT JOIN used for the
            ' 'B' list.
            Dim sData As DataTable = SqlHelper.ExecuteDatatable("SELECT MSG.Id,TU.Descripcion as TipoUsuario,Msg.Tipomsg, Status, Destino, NombreOrigen, Origen, Confirmar, Control, Linea1, Linea2, Linea3, Linea4, Linea5 " +
            "FROM MENSAJE AS MSG,TUSUARIO AS TU  " +
            "WHERE MSG.Destino = " + IdUser.ToString() +
            " AND MSG.TipoMsg = 'M' " +
            " AND MSG.TipoUsr = TU.Id ", [GLOBAL].CONFIG.CONN_STRING_PASS)
            ' D stays Nothing when the query fails, so callers must test for Nothing before
            ' reading rows.
            If Not sData Is Nothing Then
                D = sData
            End If

        Catch ex As Exception
            MessageBox.Show("SkyNet.Deliver: " & ex.Message)
        End Try
        Return D
    End Function

    Public Shared Function GetBanderasById_(ByVal IdBandera As Integer) As CLS_MENSAJE
        Dim d As CLS_MENSAJE = Nothing
        Dim Row As DataRow = Nothing


        Try

            ' The TipoMsg = 'B' filter means an Id that belongs to another message type returns
            ' Nothing. Only the first returned row is used.
            Dim sData As DataTable = SqlHelper.ExecuteDatatable("SELECT Id,Destino ,ClaveDestino , NombreOrigen,Sender, Linea4, Linea1, Linea2,Linea3,FechaInicio, Hora FROM MENSAJE WHERE Id = " + IdBandera.ToString() + " AND TipoMsg = 'B'", [GLOBAL].CONFIG.CONN_STRING_PASS)

            If sData IsNot Nothing Then
                If sData.Rows.Count > 0 Then
                    d = New CLS_MENSAJE
                    Row = sData.Rows(0)

                    ' Id is taken from the argument, and TipoMsg and Status are set to "B" and "E"
                    ' no matter what is stored. Linea4 is selected but not copied. Each column is
                    ' converted implicitly to its property type, so a DBNull in any of them throws
                    ' and the function ends up returning Nothing after the message.
                    With d
                        .Id = IdBandera
                        .Destino = Row("Destino")
                        .ClaveDestino = Row("ClaveDestino")
                        .NombreOrigen = Row("NombreOrigen")
                        .Sender = Row("Sender")
                        .TipoMsg = "B"
                        .Status = "E"
                        .Linea1 = Row("Linea1")
                        .Linea2 = Row("Linea2")
                        .Linea3 = Row("Linea3")
                        .FechaInicio = Row("FechaInicio")
                        .Hora = Row("Hora")

                    End With
                End If
            End If

            ' This return is inside the Try. It gives Nothing when no row matched.
            Return d

        Catch ex As Exception
            MessageBox.Show("SkyNet.Deliver: " & ex.Message)
        End Try

        ' Reached only after an exception.
        Return Nothing
    End Function
    Public Shared Function GetAllBanderasByUser_(ByVal IdUser As Integer) As DataTable
        Dim D As DataTable = Nothing
        Try

            ' The LEFT JOIN keeps 'B' messages whose TipoUsr has no TUSUARIO row, and TipoUsuario
            ' is then null. Unlike the 'M' list, this also returns ClaveDestino, Hora and
            ' FechaInicio.
            Dim sData As DataTable = SqlHelper.ExecuteDatatable("SELECT MSG.Id,TU.Descripcion as TipoUsuario,Msg.Tipomsg, Status, Destino, ClaveDestino, NombreOrigen, Origen, Confirmar, Control, Hora, Linea1, Linea2, Linea3, Linea4, FechaInicio " +
            "FROM MENSAJE AS MSG LEFT JOIN TUSUARIO AS TU ON MSG.TipoUsr = TU.Id " +
            "WHERE MSG.Destino = " + IdUser.ToString() +
            " AND MSG.TipoMsg = 'B' ", [GLOBAL].CONFIG.CONN_STRING_PASS)
            ' As in the message list, the result stays Nothing if the query throws.
            If Not sData Is Nothing Then
                D = sData
            End If

        Catch ex As Exception
            MessageBox.Show("SkyNet.Deliver: " & ex.Message)
        End Try
        Return D
    End Function


End Class
End Namespace
