Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.EVRERA.Funciones
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.DataAccess

Namespace Welravia.DataLayer
Public Class CLS_ProductInfo
    ''' <summary>
    ''' Cadena de conexión
    ''' </summary>
    Private _connectionString As String

    Public Property ConnectionString() As String
        Get
            Return _connectionString
        End Get
        Set(ByVal value As String)
            _connectionString = value
        End Set
    End Property

    Public Sub New()
        ' If CONFIG is missing or empty, the connection string stays Nothing and must be set
        ' through ConnectionString before any query.
        If CONFIG IsNot Nothing Then
            If Not String.IsNullOrEmpty(CONFIG.WelraviaConnectionString) Then
                _connectionString = CONFIG.WelraviaConnectionString
            End If
        End If
    End Sub

    ''' <summary>
    ''' Devuelve un objeto de la entidad CLS_ProductInfo
    ''' </summary>
    Public Function GetEntityObject() As EntityObjects.CLS_ProductInfo
        Dim _Fila As DataTable

        Try
            Const COLUMNS As String = "IP_Pro_Id, IP_Pro_Version"
            Dim _query As String = String.Format("SELECT {0} FROM IN_Product_Information",
                                                  COLUMNS)

            _Fila = SqlHelper.ExecuteDatatable(_query, Me.ConnectionString)

            If Not _Fila Is Nothing Then
                If _Fila.Rows.Count > 0 Then
                    ' Only the first row is read. With no ORDER BY, the database decides which row
                    ' comes first when the table holds several.
                    Return Filler(_Fila.Rows(0))
                End If
            End If
            ' An empty WelraviaVersion with no Id marks that nothing is stored yet. This happens
            ' both when there are no rows and when the result is Nothing.
            Return New EntityObjects.CLS_ProductInfo() With {.WelraviaVersion = String.Empty}
        Catch _Ex As Exception
            Dim _ErrMsg As String = String.Format("No se puede devolver el producto actual: {0}", _Ex.Message)
            Console.WriteLine(_ErrMsg)
            ' Only the original Message is kept; the inner exception and its stack are not passed
            ' on.
            Throw New Exception(_ErrMsg)
        End Try
    End Function

    ''' <summary>
    ''' Devuelve un objeto CLS_ProductInfo desde un DataRow
    ''' </summary>
    ''' <param name="Row">DataRow con la información</param>
    ''' <returns>Objeto CLS_ProductInfo</returns>
    ''' <remarks>Crea una nueva instancia del objeto</remarks>
    Private Function Filler(ByVal Row As DataRow) As EntityObjects.CLS_ProductInfo
        Dim _Entity As EntityObjects.CLS_ProductInfo
        Try
            _Entity = New EntityObjects.CLS_ProductInfo
            If Not Row Is Nothing Then
                With _Entity
                    ' On a NULL Id, Id is left unset rather than converted.
                    If Not IsDBNull(Row("IP_Pro_Id")) Then .Id = CLng(Row("IP_Pro_Id"))
                    ' A NULL version becomes an empty string. Trim drops padding such as trailing
                    ' spaces from fixed-width columns.
                    .WelraviaVersion = Row("IP_Pro_Version").ToString.Trim
                End With
            End If
        Catch _Ex As Exception
            Dim _ErrMsg As String = String.Format("No se puede devolver el producto actual: {0}", _Ex.Message)
            Console.WriteLine(_ErrMsg)
            Throw New Exception(_ErrMsg)
        End Try
        Return _Entity
    End Function

    ''' <summary>
    ''' Inserta un objeto CLS_ProductInfo en la tabla IN_Product_Information
    ''' </summary>
    ''' <param name="ProductInfo">Objeto CLS_ProductInfo con la información a guardar</param>
    ''' <returns>ID generado</returns>
    Public Function Insert(ByVal ProductInfo As EntityObjects.CLS_ProductInfo) As Integer
        Try
            If Not ProductInfo Is Nothing Then
                With ProductInfo
                    Dim _sql As New StringBuilder
                    _sql.Append(String.Format("INSERT INTO IN_Product_Information ({0}) ", "IP_Pro_Version"))
                    _sql.Append(String.Format("VALUES ('{0}') ", sqlEscape(.WelraviaVersion)))
                    ' SCOPE_IDENTITY in the same batch returns the identity made by this INSERT,
                    ' not one made by a trigger. CInt throws if that value is beyond Integer
                    ' range.
                    _sql.Append("SELECT SCOPE_IDENTITY()")
                    Return CInt(SqlHelper.ExecuteScalar(_sql.ToString(), ConnectionString))
                End With
            Else
                ' This is raised inside the Try, so callers receive it wrapped as "No se puede
                ' insertar el producto actual: Información no válida".
                Throw New Exception("Información no válida")
            End If
        Catch _Ex As Exception
            Dim _ErrMsg As String = String.Format("No se puede insertar el producto actual: {0}", _Ex.Message)
            Console.WriteLine(_ErrMsg)
            Throw New Exception(_ErrMsg)
        End Try
    End Function

    ''' <summary>
    ''' Actualiza un objeto CLS_ProductInfo en la tabla IN_Product_Information
    ''' </summary>
    ''' <param name="ProductInfo">Objeto CLS_ProductInfo con la información a guardar</param>
    ''' <returns>Registros modificados</returns>
    Public Function Update(ByVal ProductInfo As EntityObjects.CLS_ProductInfo) As Integer
        Try
            If Not ProductInfo Is Nothing Then
                With ProductInfo
                    Dim _sql As New StringBuilder
                    _sql.Append(String.Format("UPDATE IN_Product_Information SET {0} = '{1}' ", "IP_Pro_Version", sqlEscape(.WelraviaVersion)))
                    _sql.Append(String.Format("WHERE {0} = {1} ", "IP_Pro_Id", .Id))
                    _sql.Append("SELECT @@ROWCOUNT")
                    Return CInt(SqlHelper.ExecuteScalar(_sql.ToString(), ConnectionString))
                End With
            Else
                Throw New Exception("Información no válida")
            End If
        Catch _Ex As Exception
            Dim _ErrMsg As String = String.Format("No se puede actualizar el producto actual: {0}", _Ex.Message)
            Console.WriteLine(_ErrMsg)
            Throw New Exception(_ErrMsg)
        End Try
    End Function
End Class
End Namespace
