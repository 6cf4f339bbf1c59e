' Maps one record of the "eVisit" book to a user id and an IP address, loading it from a DataRow
' or by Id, inserting it, and searching by example. All three operations resolve the book's header
' table through GetHeaderTableName(BookName) and use the shared column-name fields, so the names
' used for reading, writing and filtering stay consistent. GetData(Row) is the single place where
' a row becomes an object, and both the row constructor and FindBy go through it.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema
Imports LORVAVEX.EVRERA.GLOBAL.CONFIG

Namespace eBOOK.DataLayer.DefaultBooks
Public Class Visit
    ''' <summary>
    ''' Book key passed to GetHeaderTableName and InsertinBook.
    ''' </summary>
    Public Const BookName As String = "eVisit"

#Region "Atributos"
    Private _ID As Integer
    Private _UserId07 As Integer
    ''' <summary>
    ''' Column names shared by GetData, Insert and FindBy.
    ''' </summary>
    Public Shared UserField As String = "UserId07"
    Private _ipAddress07 As String = String.Empty
    Public Shared IPField As String = "IpAddress07"

#End Region

#Region "Constructores"

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Fills the object from an already fetched row through GetData(Row).
    ''' </summary>
    Public Sub New(ByVal Row As DataRow)
        MyBase.New()
        GetData(Row)
    End Sub

#End Region

#Region "Propiedades"

    Public Property Id As Integer
        Get
            Return _ID
        End Get
        Set(ByVal value As Integer)
            _ID = value
        End Set
    End Property


    Public Property UserId07 As Integer
        Get
            Return _UserId07
        End Get
        Set(ByVal value As Integer)
            _UserId07 = value
        End Set
    End Property

    Public Property IpAddress07 As String
        Get
            Return _ipAddress07
        End Get
        Set(ByVal value As String)
            _ipAddress07 = value
        End Set
    End Property


#End Region

#Region "Metodos"

    ''' <summary>
    ''' Resolves the header table and loads the first row whose Id matches. If the table name is
    ''' blank or no row matches, the object is left unchanged and no error is raised. Errors are
    ''' logged and rethrown.
    ''' </summary>
    Protected Overridable Sub GetData(ByVal Id As Integer)
        Try
            Dim HdrTBl As String = GetHeaderTableName(BookName)
            If Not HdrTBl Is Nothing AndAlso HdrTBl.Trim <> String.Empty Then
                Dim dt As DataTable = ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE Id = {1}", HdrTBl, Id), LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
                If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                    GetData(dt.Rows(0))
                End If
            End If
        Catch ex As Exception
            Console.WriteLine("Error en Objeto Autor, metodo GetData(Id): " & ex.Message)
            Throw ex
        End Try
    End Sub

    Protected Overridable Sub GetData(ByVal Row As DataRow)
        Try
            If Not Row Is Nothing Then

                ' A DBNull Id keeps the current value, which is 0 on a new object.
                If Not IsDBNull(Row(DefaultFields.IdField.ToString)) Then
                    Id = Row(DefaultFields.IdField.ToString)
                End If

                ' A DBNull IP becomes an empty string through ToString.
                IpAddress07 = Row(Visit.IPField).ToString.Trim
                ' A DBNull user field becomes "", which CInt cannot convert, so the call fails and
                ' is rethrown as a new Exception that carries only the message.
                UserId07 = CInt(Row(Visit.UserField).ToString.Trim)

            Else
                Throw New Exception("No hay datos que exraer.")
            End If
        Catch ex As Exception
            Dim errMsg As String = "Error en el objeto Visita, metodo GetData: " & ex.Message
            Console.WriteLine(errMsg)
            Throw New Exception(errMsg)
        End Try
    End Sub

    ''' <summary>
    ''' Sends the IP as text and the user id as a number to InsertinBook. Id is not sent, and the
    ''' method returns whatever InsertinBook returns.
    ''' </summary>
    Public Overridable Function Insert() As Integer
        Dim Response As Integer
        Try
            Dim Values As New List(Of CLS_FieldValues)

            Values.Add(New CLS_FieldValues(Visit.IPField, Me.IpAddress07, ModEnums.FieldType.Texto))
            Values.Add(New CLS_FieldValues(Visit.UserField, Me.UserId07, ModEnums.FieldType.Numero))
            Response = InsertinBook(BookName, Values, Nothing)
        Catch ex As Exception
            Console.WriteLine(String.Format("Error en el objeto visita, metodo Insert: {0} method:{1}", ex.Message, ex.TargetSite.Name))
            Throw ex
        End Try
        Return Response
    End Function

    ''' <summary>
    ''' Query by example. Each property of the probe that differs from a freshly constructed Visit
    ''' (Id 0, UserId07 0, empty IP) becomes an AND-joined filter. For example, a probe with only
    ''' UserId07 = 5 produces "UserId07 = '5' AND " followed by VigenteWhereCond.
    ''' </summary>
    Public Shared Function FindBy(ByVal Visit As Visit) As List(Of Visit)
        Dim Response As List(Of Visit) = Nothing
        Try
            If Not Visit Is Nothing Then
                Dim Header As String = GetHeaderTableName(BookName)
                Dim Filters As New Text.StringBuilder
                If Not Header Is Nothing AndAlso Header.Trim <> String.Empty Then
                    Dim Buscar As New Visit
                    With Visit
                        If Buscar.Id <> .Id Then
                            If Filters.ToString.Trim() <> String.Empty Then Filters.Append(" AND ")
                            Filters.AppendFormat("Id = {0}", .Id)
                        End If
                        ' The IP is compared after trimming and without regard to case. In the
                        ' filter, single quotes are doubled so the value stays inside its SQL
                        ' literal.
                        If .IpAddress07.Trim.ToUpper <> Buscar.IpAddress07.Trim.ToUpper Then
                            If Filters.ToString.Trim() <> String.Empty Then Filters.Append(" AND ")
                            Filters.AppendFormat("{0} = '{1}'", Visit.IPField, .IpAddress07.Replace("'", "''"))
                        End If
                        If .UserId07 <> Buscar.UserId07 Then
                            If Filters.ToString.Trim() <> String.Empty Then Filters.Append(" AND ")
                            Filters.AppendFormat("{0} = '{1}'", Visit.UserField, .UserId07)
                        End If
                    End With
                    ' VigenteWhereCond is always appended, so an all-default probe returns every
                    ' row that meets only that condition.
                    If Filters.ToString.Trim() <> String.Empty Then Filters.Append(" AND ")
                    Filters.Append(VigenteWhereCond)
                    Dim dt As DataTable = ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE {1}", Header, Filters), LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
                    ' When no rows match, Nothing is returned rather than an empty list.
                    If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                        Dim list As New List(Of Visit)
                        For Each Row As DataRow In dt.Rows
                            ' Rows with a DBNull Id are skipped instead of being built into
                            ' objects.
                            If Not IsDBNull(Row(IdField)) Then
                                list.Add(New Visit(Row))
                            End If
                        Next
                        Response = list
                    End If
                Else
                    Throw New Exception("Header table not found.")
                End If
            Else
                Throw New Exception("Invalid object.")
            End If
        Catch ex As Exception
            Console.WriteLine("Error en objeto Visita, metodo FindBy: " & ex.Message)
            Throw ex
        End Try
        Return Response
    End Function

#End Region
End Class
End Namespace
