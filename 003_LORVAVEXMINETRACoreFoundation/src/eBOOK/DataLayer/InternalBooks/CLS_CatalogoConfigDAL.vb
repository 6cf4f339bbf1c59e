Imports LORVAVEX.MINETRA.CoreFoundation.Common.Entity
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CatalogoConfigInfo
Imports LORVAVEX.EVRERA.[Global]
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBook.DataLayer.InternalBooks
Public Class CLS_CatalogoConfigDAL
#Region "Variables"

    ''' <summary>
    ''' Insert and Update pass the literal "iCatalogoConfig" rather than this constant, so both must
    ''' be changed together.
    ''' </summary>
    Public Const BookName As String = "iCatalogoConfig"
    Dim HeaderTableName As String = String.Empty
    Dim mConnectionString As String


#End Region

#Region "Constructor"

    ''' <summary>
    ''' The table name is resolved only when CONFIG and its SystemConnectionString are set.
    ''' Otherwise HeaderTableName stays empty and every query built from it lacks a table name.
    ''' </summary>
    Sub New()
        'Aqui vamos considerar que la conexin es a Maestra, ya que siempre lo es
        If CONFIG IsNot Nothing Then
            If Not String.IsNullOrEmpty(CONFIG.SystemConnectionString) Then
                mConnectionString = CONFIG.SystemConnectionString
                Dim oMaestraDAL As New CLS_MAESTRA
                HeaderTableName = oMaestraDAL.GetHeaderTableName("iCatalogoConfig")
            End If
        End If
    End Sub

#End Region

#Region "Propiedades"

    Public Property ConnectionString() As String
        Get
            Return mConnectionString
        End Get
        Set(ByVal value As String)
            ' Setting a new connection string does not look up the table name again. The name
            ' resolved in the constructor is kept.
            mConnectionString = value
        End Set
    End Property

#End Region

#Region "Metodos Read"

    ''' <summary>
    ''' Devuelve el objeto Entidad de una fila especifica del DataTable de Catalogo
    ''' </summary>
    ''' <param name="Row">Fila a convertir en objeto</param>
    ''' <returns>Un objeto Entidad con la informacion del DataRow contenido en el DataTable</returns>
    ''' <remarks>Requiere un DataRow (Fila) de un DataTable con la informacion de Libro</remarks>
    Public Function GetEntityObject(ByVal Row As DataRow) As CLS_CatalogoConfigInfo
        Try
            Dim obj As New CLS_CatalogoConfigInfo
            ' A Nothing row returns an empty entity, never Nothing.
            If Row IsNot Nothing Then

                With obj
                    ' Columns holding DBNull leave the entity's default value in place.
                    If Not IsDBNull(Row(DataBaseFieldName.Id)) Then : .Id = Row(DataBaseFieldName.Id) : End If
                    If Not IsDBNull(Row(DataBaseFieldName.Code)) Then : .Code = Row(DataBaseFieldName.Code) : End If
                    If Not IsDBNull(Row(DataBaseFieldName.Name)) Then : .Name = Row(DataBaseFieldName.Name) : End If
                    If Not IsDBNull(Row(DataBaseFieldName.Description)) Then : .Description = Row(DataBaseFieldName.Description) : End If
                    If Not IsDBNull(Row(DataBaseFieldName.IdCatalog)) Then : .IdCatalog = Row(DataBaseFieldName.IdCatalog) : End If
                    If Not IsDBNull(Row(DataBaseFieldName.IdTreeConfig)) Then : .IdTreeConfig = Row(DataBaseFieldName.IdTreeConfig) : End If
                End With

            End If
            Return obj
        Catch ex As Exception
            Console.WriteLine(ex.Message)
            ' Callers receive a plain Exception carrying only the message text.
            Throw New Exception(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Devuelve un DataTable de los Catalogos conectados
    ''' </summary>
    ''' <returns>Un DataTable (Tabla) con los Catalogos</returns>
    ''' <remarks>Requiere una conexin de tipo SystemConnection</remarks>
    Public Function GetEntityObject() As DataTable
        Try
            Dim dt As DataTable = SqlHelper.ExecuteDatatable(String.Format("select * from {0}", HeaderTableName), ConnectionString)
            Return dt
        Catch ex As Exception
            Console.WriteLine(ex.Message)
            Throw New Exception(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Devuelve el objeto Entidad de un Catalogo enviando el Cdigo como parmetro
    ''' </summary>
    ''' <param name="Code">Cdigo del Catalogo a buscar</param>
    ''' <returns>Un objeto Entidad con la informacion del primer registro que coincida con la busqueda</returns>
    ''' <remarks>Requiere una conexin de tipo BookConnection</remarks>
    Public Function GetEntityObject(ByVal Code As String) As CLS_CatalogoConfigInfo
        Try
            Dim obj As CLS_CatalogoConfigInfo = Nothing
            Dim dt As DataTable

            ' Apostrophes are doubled so the code stays inside the SQL literal, e.g. O'Neil
            ' becomes 'O''Neil'. A Nothing code is searched as an empty string.
            dt = SqlHelper.ExecuteDatatable(String.Format("select * from {0} where {1} = '{2}'", HeaderTableName, DataBaseFieldName.Code, If(Code, String.Empty).Replace("'", "''")), ConnectionString)
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    ' Only the first row is used. If a code is duplicated, the row returned
                    ' depends on the order the database gives.
                    obj = GetEntityObject(dt.Rows(0))
                End If
            End If
            Return obj
        Catch ex As Exception
            Console.WriteLine(ex.Message)
            Throw New Exception(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Devuelve el objeto Entidad de un Catalogo enviando el Id como parmetro
    ''' </summary>
    ''' <param name="Id">Id del Catalogo a buscar</param>
    ''' <returns>Un objeto Entidad con la informacion del primer registro que coincida con la busqueda</returns>
    ''' <remarks>Requiere una conexin de tipo BookConnection</remarks>
    Public Function GetEntityObject(ByVal Id As Integer) As CLS_CatalogoConfigInfo
        ' This overload has no Try block, so exceptions reach the caller with their original type.
        Dim obj As CLS_CatalogoConfigInfo = Nothing
        Dim dt As DataTable


        ' Id is an Integer, so it is formatted without quotes.
        dt = SqlHelper.ExecuteDatatable(String.Format("select * from {0} where Id = {1}", HeaderTableName, Id), ConnectionString)
        If dt IsNot Nothing Then
            If dt.Rows.Count > 0 Then
                obj = GetEntityObject(dt.Rows(0))
            End If
        End If
        Return obj

    End Function

#End Region

#Region "Metodos Write"

    ''' <summary>
    ''' Inserta en la base de datos un registro nuevo
    ''' </summary>
    ''' <param name="CatalogoConfigInfo">Objeto a insertar</param>
    ''' <returns>Numero entero que representa el identificador del registro insertado</returns>
    ''' <remarks>Requiere una conexin de tipo JournalConnection</remarks>
    Public Function Insert(ByVal CatalogoConfigInfo As CLS_CatalogoConfigInfo) As Integer
        Try
            ' A Nothing argument skips the insert and returns 0, the Integer default.
            If CatalogoConfigInfo IsNot Nothing Then
                With CatalogoConfigInfo
                    Dim fieldValues As New List(Of CLS_FieldValues)
                    fieldValues.Add(New CLS_FieldValues(DataBaseFieldName.Code, .Code, FieldType.Texto))
                    fieldValues.Add(New CLS_FieldValues(DataBaseFieldName.Description, .Description, FieldType.Texto))
                    fieldValues.Add(New CLS_FieldValues(DataBaseFieldName.Name, .Name, FieldType.Texto))
                    ' Numeric fields are passed as text and marked Numero.
                    fieldValues.Add(New CLS_FieldValues(DataBaseFieldName.IdCatalog, CStr(.IdCatalog), FieldType.Numero))
                    fieldValues.Add(New CLS_FieldValues(DataBaseFieldName.IdTreeConfig, CStr(.IdTreeConfig), FieldType.Numero))
                    Dim newid As Integer = InsertinBook("iCatalogoConfig", fieldValues, Nothing, ConnectionString)
                    Return newid
                End With
            End If
        Catch ex As Exception
            Dim message As String = ex.Message
            Console.WriteLine(message)
            Throw New Exception(message)

        End Try
    End Function

    ''' <summary>
    ''' Actualiza el registro en la base de datos tomando como base el identificador de la entidad que se esta recibiendo
    ''' </summary>
    ''' <param name="CatalogoConfigInfo">Objeto a actualizar</param>
    ''' <returns>Numero entero que representa al identificador del registro actualizado</returns>
    ''' <remarks>Requiere de una conexin tipo JournalConnection</remarks>
    Public Function Update(ByVal CatalogoConfigInfo As CLS_CatalogoConfigInfo) As Integer
        Try
            ' A Nothing argument skips the update and returns 0.
            If CatalogoConfigInfo IsNot Nothing Then
                With CatalogoConfigInfo
                    Dim fieldValues As New List(Of CLS_FieldValues)
                    fieldValues.Add(New CLS_FieldValues(DataBaseFieldName.Code, .Code, FieldType.Texto))
                    fieldValues.Add(New CLS_FieldValues(DataBaseFieldName.Description, .Description, FieldType.Texto))
                    fieldValues.Add(New CLS_FieldValues(DataBaseFieldName.Name, .Name, FieldType.Texto))
                    fieldValues.Add(New CLS_FieldValues(DataBaseFieldName.IdCatalog, CStr(.IdCatalog), FieldType.Numero))
                    fieldValues.Add(New CLS_FieldValues(DataBaseFieldName.IdTreeConfig, CStr(.IdTreeConfig), FieldType.Numero))
                    ' The entity Id is widened to Long for the update call.
                    Dim newid As Integer = UpdateinBook("iCatalogoConfig", fieldValues, Nothing, CLng(.Id), ConnectionString)
                    Return newid
                End With
            End If
        Catch ex As Exception
            Dim message As String = ex.Message
            Console.WriteLine(message)
            Throw New Exception(message)

        End Try
    End Function

    ''' <summary>
    ''' Elimina un registro del Catalogo
    ''' </summary>
    ''' <param name="Id">Identificador del registro a eliminar</param>
    ''' <returns>Regresa el identificador del registro eliminado de la Base de Datos</returns>
    ''' <remarks>Requiere una conexin de tipo JournalConnection</remarks>
    Public Function Delete(ByVal Id As Integer) As Integer
        Try
            Dim newid As Integer = SqlHelper.ExecuteScalar(String.Format("delete from {0} where Id = {1}", HeaderTableName, Id), ConnectionString)
            Return Id
        Catch ex As Exception
            Console.WriteLine(ex.Message)
            Throw New Exception(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Verifica que el codigo dado sea unico en la tabla iCatalogoConfig
    ''' </summary>
    ''' <param name="Code">Codigo a verificar</param>
    ''' <returns>True si al buscarlo se encuentra otro registro con el mismo codigo,
    ''' False si el codigo es unico</returns>
    ''' <remarks>Requiere de una conexion tipo SystemConnection</remarks>
    Public Function VerifyCodeField(ByVal Code As String) As Boolean
        Dim Result As String
        Try
            ' If the constructor could not resolve the table name, no query runs and the result is
            ' False.
            If Not String.IsNullOrWhiteSpace(HeaderTableName) Then
                ' Apostrophes are doubled as in the lookup by code, and a Nothing code is searched
                ' as an empty string.
                Result = SqlHelper.ExecuteScalar(String.Format("select top 1 Code from {0} where Code = '{1}'", HeaderTableName, If(Code, String.Empty).Replace("'", "''")), ConnectionString)
                ' When no row is found, no Return is reached and the function yields False, the
                ' Boolean default.
                If Not String.IsNullOrEmpty(Result) Then
                    ' Comparison ignores letter case, so "abc" matches a stored "ABC". True
                    ' therefore means an existing row already uses this code.
                    If String.Compare(Result.ToUpper, Code.ToUpper) = 0 Then
                        Return True
                    Else
                        Return False
                    End If
                End If

            End If

        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

#End Region


End Class
End Namespace
