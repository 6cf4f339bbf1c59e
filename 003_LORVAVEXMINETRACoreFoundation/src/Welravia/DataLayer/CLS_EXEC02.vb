' Reads and writes CLS_OptionTypeInfo records through a connection string held per instance, taken
' from [GLOBAL].CONFIG or given by the caller. Insert, Update and Delete build command text from
' p.a strings and sqlEscape'd field values and run it through
' SQL.SQLDisconectedSchema.ExecuteScalar. The lookups fetch a DataTable and map its rows with
' GetEntityObject(DataRow). FindBy builds a filter only from fields that differ from a freshly
' constructed CLS_OptionTypeInfo, joining the conditions through ConcatenarCampos. Most methods
' catch any failure, write a formatted message to the console and rethrow it as a plain Exception
' carrying only that message.
Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.EVRERA

Namespace Welravia.DataLayer
Public Class CLS_EXEC02

    ''' <summary>
    ''' When [GLOBAL].CONFIG is Nothing the connection string stays Nothing, and it can then be
    ''' assigned through the ConnectionString property.
    ''' </summary>
    Public Sub New()
        If Not [GLOBAL].CONFIG Is Nothing Then
            _ConnectionString = [GLOBAL].CONFIG.WelraviaConnectionString
        End If
    End Sub

    Public Sub New(ConnectionString As String)
        _ConnectionString = ConnectionString
    End Sub

    Private _ConnectionString As String
    Public Property ConnectionString As String
        Get
            Return _ConnectionString
        End Get
        Set(value As String)
            _ConnectionString = value
        End Set
    End Property

    Public Function Insert(ExeConfig As CLS_OptionTypeInfo) As Integer
        Try
            If ExeConfig Is Nothing Then
                ' The null check sits inside Try, so this exception is itself caught below and
                ' rethrown with the formatted message.
                Throw New Exception(p.a(7067264))
            End If
            Dim lId As Integer = SQL.SQLDisconectedSchema.ExecuteScalar(p.a(7055273) + _
                                                                      sqlEscape(ExeConfig.OptionType) + _
                                                                      p.a(7055337) + _
                                                                      sqlEscape(ExeConfig.Path) + _
                                                                      p.a(7055337) + _
                                                                      sqlEscape(ExeConfig.Icon) + _
                                                                      p.a(7055348) _
                                                                      , _ConnectionString)
            ' The scalar result is converted implicitly to Integer; what it holds depends on the
            ' command text.
            Return lId
        Catch ex As Exception
            Dim Mensaje As String = String.Format(p.a(7055323), ex.Message)
            Console.WriteLine(Mensaje)
            ' Only the message survives; the original exception type and stack trace are not
            ' attached as an InnerException.
            Throw New Exception(Mensaje)
        End Try
    End Function

    Public Function Update(ExeConfig As CLS_OptionTypeInfo) As Integer
        Try
            If ExeConfig Is Nothing Then
                Throw New Exception(p.a(7067264))
            End If
            ' The arguments fill the format placeholders in the order OptionType, Path, Icon, Id;
            ' Id is an Integer and is not passed through sqlEscape.
            Dim lId As Integer = SQL.SQLDisconectedSchema.ExecuteScalar(String.Format( _
p.a(7054900) _
, _
sqlEscape(ExeConfig.OptionType), _
sqlEscape(ExeConfig.Path), _
sqlEscape(ExeConfig.Icon), _
ExeConfig.Id _
), _ConnectionString)
            Return lId
        Catch ex As Exception
            Dim Mensaje As String = String.Format(p.a(7055025), ex.Message)
            Console.WriteLine(Mensaje)
            Throw New Exception(Mensaje)
        End Try
    End Function

    Public Function Delete(ExeConfig As CLS_OptionTypeInfo) As Integer
        Try
            If ExeConfig Is Nothing Then
                Throw New Exception(p.a(7067264))
            End If
            Dim lId As Integer = SQL.SQLDisconectedSchema.ExecuteScalar(String.Format(p.a(7054994), ExeConfig.Id), _ConnectionString)
            Return lId
        Catch ex As Exception
            Dim Mensaje As String = String.Format(p.a(7055061), ex.Message)
            Console.WriteLine(Mensaje)
            Throw New Exception(Mensaje)
        End Try
    End Function

    Public Function GetEntityObject(Id As Integer) As CLS_OptionTypeInfo
        Dim DT As DataTable
        Dim OBJ As CLS_OptionTypeInfo = Nothing
        Try
            DT = SQL.SQLDisconectedSchema.ExecuteDatatable(String.Format(p.a(7035190), Id), _ConnectionString)
            ' A missing row yields a new default CLS_OptionTypeInfo rather than Nothing, so
            ' callers detect absence by its default field values; when several rows match, only
            ' the first is used.
            If Not DT Is Nothing AndAlso DT.Rows.Count > 0 Then
                OBJ = GetEntityObject(DT.Rows(0))
            Else
                OBJ = New CLS_OptionTypeInfo()
            End If
        Catch ex As Exception
            Dim Mensaje As String = String.Format(p.a(7035232), ex.Message)
            Console.WriteLine(Mensaje)
            Throw New Exception(Mensaje)
        End Try
        Return OBJ
    End Function

    Public Function GetEntityObject(OptionType As String) As CLS_OptionTypeInfo
        Dim DT As DataTable
        Dim OBJ As CLS_OptionTypeInfo = Nothing
        Try
            DT = SQL.SQLDisconectedSchema.ExecuteDatatable(String.Format(p.a(7035210), sqlEscape(OptionType)), _ConnectionString)
            If Not DT Is Nothing AndAlso DT.Rows.Count > 0 Then
                ' Same rule as the Id overload: only the first matching row is used, and a default
                ' object is returned when none match.
                OBJ = GetEntityObject(DT.Rows(0))
            Else
                OBJ = New CLS_OptionTypeInfo()
            End If
        Catch ex As Exception
            Dim Mensaje As String = String.Format(p.a(7035232), ex.Message)
            Console.WriteLine(Mensaje)
            Throw New Exception(Mensaje)
        End Try
        Return OBJ
    End Function

    Public Function GetEntityObject(Row As DataRow) As CLS_OptionTypeInfo
        Dim tmpObj As CLS_OptionTypeInfo
        Dim OBJ As CLS_OptionTypeInfo
        Try
            If Not Row Is Nothing Then
                tmpObj = New CLS_OptionTypeInfo()
                With tmpObj
                    ' Id keeps its default when the column is DBNull. The text columns need no
                    ' such check because DBNull.ToString gives an empty string, and each value is
                    ' trimmed.
                    If Not IsDBNull(Row(p.a(7055859))) Then
                        .Id = Row(p.a(7055859))
                    End If
                    .OptionType = Row(p.a(7035326)).ToString.Trim
                    .Path = Row(p.a(7035275)).ToString.Trim
                    .Icon = Row(p.a(7035284)).ToString.Trim
                End With
                OBJ = tmpObj
            Else
                ' This throw is caught by the handler below, and the lookup overloads wrap it
                ' again, so a null row reaches their callers with the message formatted twice.
                Throw New Exception(p.a(7035361))
            End If
        Catch ex As Exception
            Dim Mensaje As String = String.Format(p.a(7035232), ex.Message)
            Console.WriteLine(Mensaje)
            Throw New Exception(Mensaje)
        End Try
        Return OBJ
    End Function

    Public Function GetId(OptionType As String) As Integer
        ' Unlike the methods above, GetId and GetOptionTypeTable use EVRERA's SqlHelper and have
        ' no Catch, so exceptions propagate unwrapped; GetId reads the property, which returns the
        ' same field.
        Dim sqltxt As String = p.a(7034923)
        sqltxt = String.Format(sqltxt, sqlEscape(OptionType))
        GetId = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(sqltxt, ConnectionString)
    End Function

    Public Function GetOptionTypeTable() As DataTable
        Dim sSql As String = p.a(7035050)
        GetOptionTypeTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(sSql, _ConnectionString)
    End Function

    Public Function FindBy(Executable As CLS_OptionTypeInfo) As List(Of CLS_OptionTypeInfo)
        Dim tmpDS As DataTable
        Dim FindByObjTmp As CLS_OptionTypeInfo
        Dim FindByStr As StringBuilder
        Dim tmpExecutable As List(Of CLS_OptionTypeInfo) = Nothing
        Dim FindByObj As CLS_OptionTypeInfo = Nothing

        Try
            If Not Executable Is Nothing Then
                ' FindByObj is only a baseline. A field becomes a condition only when its trimmed,
                ' upper-cased value differs from the default instance's, so fields left at their
                ' defaults never filter.
                FindByObj = New CLS_OptionTypeInfo()
                FindByStr = New StringBuilder()
                FindByObjTmp = Executable


                'Busca x ICONO
                If Not (FindByObjTmp.Icon.Trim.ToUpper = FindByObj.Icon.Trim.ToUpper) Then
                    FindByStr.Append(Me.ConcatenarCampos(FindByStr.ToString, p.a(7035284), FindByObjTmp.Icon))
                End If

                'Busca  x ID
                If FindByObjTmp.Id <> FindByObj.Id Then
                    ' Id reaches the String parameter of ConcatenarCampos by implicit conversion;
                    ' for example, 5 becomes "5".
                    FindByStr.Append(Me.ConcatenarCampos(FindByStr.ToString, p.a(7055859), FindByObjTmp.Id))
                End If

                'Busca  x Path
                If Not (FindByObjTmp.Path.Trim.ToUpper = FindByObj.Path.Trim.ToUpper) Then
                    FindByStr.Append(Me.ConcatenarCampos(FindByStr.ToString, p.a(7035275), FindByObjTmp.Path))
                End If

                'Busca  x Tipo
                If Not (FindByObjTmp.OptionType.Trim.ToUpper = FindByObj.OptionType.Trim.ToUpper) Then
                    FindByStr.Append(Me.ConcatenarCampos(FindByStr.ToString, p.a(7035326), FindByObjTmp.OptionType))
                End If

                FindByObjTmp = Nothing
                ' Conditions are appended in the fixed order Icon, Id, Path, OptionType. With Id 5
                ' and a Path set, two pieces are produced, and the second is preceded by the
                ' separator. With no differing field the wrapper is skipped and the outer format
                ' receives an empty string.
                If Not (FindByStr.ToString.Trim = String.Empty) Then
                    FindByStr = New StringBuilder(String.Format(p.a(7035013), FindByStr.ToString))
                End If
                tmpDS = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Format(p.a(7035034), FindByStr), _ConnectionString)

                ' When no rows come back, Nothing is returned rather than an empty list.
                If Not (tmpDS Is Nothing) AndAlso (tmpDS.Rows.Count > 0) Then

                    tmpExecutable = New List(Of CLS_OptionTypeInfo)()

                    For Each lFila As DataRow In tmpDS.Rows
                        tmpExecutable.Add(Me.GetEntityObject(lFila))
                    Next

                End If
                Return tmpExecutable
            Else
                ' A Nothing argument is only logged; execution falls through to the final Return,
                ' which gives Nothing.
                Console.WriteLine(p.a(7035129))
            End If
        Catch ex As Exception
            Dim Mensaje As String = String.Format(p.a(7035651), ex.Message)
            Console.WriteLine(Mensaje)
            Throw New Exception(Mensaje)
        End Try
        Return tmpExecutable
    End Function

    Private Function ConcatenarCampos(a As String, b As String, c As String) As String
        Dim sSqlDue As New StringBuilder

        ' The separator goes in only when text has already accumulated in a, so the first
        ' condition has none before it.
        If Not String.IsNullOrEmpty(a) Then
            sSqlDue.Append(p.a(7065199))
        End If
        ' b is the column text and is inserted as given; only the value c goes through sqlEscape.
        sSqlDue.Append(String.Format(p.a(7062172), b, sqlEscape(c)))

        Return sSqlDue.ToString
    End Function

End Class
End Namespace
