Imports System.Text

Namespace eBOOK.DataLayer.InternalBooks
    ''' <summary>
    ''' Data-access class for the settings book named by BookName. Every query first asks
    ''' CLS_MAESTRA for the physical table behind the book, and when that name is empty the method
    ''' throws.
    ''' </summary>
    Public Class CLS_IntegradorConfigDAL


#Region "Properties"

        ''' <summary>
        ''' Name of table in database
        ''' </summary>
        ''' <remarks></remarks>
        Public Const BookName As String = "iIntegradorConfig"
        ''' <summary>
        ''' Connection String
        ''' </summary>
        ''' <remarks></remarks>
        Public Property ConnectionString As String

#End Region

#Region "Constructor and destructor"

        ''' <summary>
        ''' Public constructor
        ''' </summary>
        ''' <remarks></remarks>
        Sub New()
            ' If there is no global config, or its system connection string is null or empty,
            ' ConnectionString stays Nothing. The caller must then set the property before calling
            ' any method.
            If LORVAVEX.EVRERA.[GLOBAL].CONFIG IsNot Nothing Then
                If Not String.IsNullOrEmpty(LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString) Then
                    'if .config has default connection at System level, assign it!
                    ConnectionString = LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString
                End If
            End If
        End Sub

#End Region

#Region "Public methods"

#Region "Read"

        ''' <summary>
        ''' Retrieves a entity object of class Integrador de actualizar proyectos. 
        ''' </summary>
        ''' <param name="Id">Id of entity object to retrieve</param>
        ''' <returns>Entity object of Integrador de actualizar proyectos filled with database information</returns>
        ''' <remarks>The id must exists in the database</remarks>
        Function GetEntityObject(ByVal Id As Integer) As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorConfigInfo
            Dim entityobject As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorConfigInfo = Nothing
            Try
                ' First, we must obtaint the name of table of maestro
                Dim TableName As String = (New CLS_MAESTRA() With {.ConnectionString = ConnectionString}).GetHeaderTableName(BookName)
                ' Second, obtain information about Integrador de actualizar proyectos by Id of table 
                If Not String.IsNullOrEmpty(TableName) Then
                    ' Id is an Integer, so the formatted text holds only digits and an optional
                    ' minus sign. Only the first row is mapped. When no row matches, the method
                    ' returns Nothing rather than throwing, so callers must check the result.
                    Dim oDataTable As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Format("SELECT * from {0} WHERE Id = {1}", TableName, Id), ConnectionString)
                    If oDataTable IsNot Nothing AndAlso oDataTable.Rows.Count > 0 Then
                        entityobject = GetEntityObject(oDataTable.Rows(0))
                    End If
                Else
                    ' This throw is caught by the handler below and rethrown with the method
                    ' prefix. Callers therefore see "CLS_IntegradorConfigDAL.GetEntityObject
                    ' Error: No existe ninguna tabla asociada al libro iIntegradorConfig".
                    Throw New Exception(String.Format("No existe ninguna tabla asociada al libro {0}", BookName))
                End If
            Catch ex As Exception
                ' The new Exception keeps only the message text. The original exception type,
                ' inner exception and stack trace do not reach the caller, so searches for the
                ' cause must rely on this prefixed message.
                Dim sMsg As String = String.Format("CLS_IntegradorConfigDAL.GetEntityObject Error: {0}", ex.Message)
                Console.WriteLine(sMsg)
                Throw New Exception(sMsg)
            End Try
            Return entityobject
        End Function


        ''' <summary>
        ''' Retrieves a entity object of class Integrador de actualizar proyectos.
        ''' </summary>
        ''' <param name="Code">Code of entity object to retrieve</param>
        ''' <returns>Entity object of Integrador de actualizar proyectos filled with database information</returns>
        ''' <remarks>The code must exists in the database</remarks>
        Function GetEntityObject(ByVal Code As String) As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorConfigInfo
            Dim entityobject As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorConfigInfo = Nothing
            Try
                ' First, we must obtaint the name of table of maestro
                Dim TableName As String = (New CLS_MAESTRA() With {.ConnectionString = ConnectionString}).GetHeaderTableName(BookName)
                ' Second, obtain information about Integrador de actualizar proyectos by Code
                If Not String.IsNullOrEmpty(TableName) Then
                    ' Single quotes are doubled so the key stays inside the SQL literal, e.g. ab'c
                    ' is sent as 'ab''c'. Only the first matching row is used, and no match
                    ' returns Nothing.
                    Dim oDataTable As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Format("SELECT * from {0} WHERE {1} = '{2}'", TableName, "Clave", Replace(Code, "'", "''")), ConnectionString)
                    If oDataTable IsNot Nothing AndAlso oDataTable.Rows.Count > 0 Then
                        entityobject = GetEntityObject(oDataTable.Rows(0))
                    End If
                Else
                    Throw New Exception(String.Format("No existe ninguna tabla asociada al libro {0}", BookName))
                End If
            Catch ex As Exception
                Dim sMsg As String = String.Format("CLS_IntegradorConfigDAL.GetEntityObject Error: {0}", ex.Message)
                Console.WriteLine(sMsg)
                Throw New Exception(sMsg)
            End Try
            Return entityobject
        End Function

        ''' <summary>
        ''' Retrieves a entity object of class Integrador de actualizar proyectos using a DataRow
        ''' </summary>
        ''' <param name="Row">DataRow with information of Integrador de actualizar proyectos table</param>
        ''' <returns>Entity object of Integrador de actualizar proyectos filled with database information</returns>
        ''' <remarks></remarks>
        Function GetEntityObject(ByVal Row As DataRow) As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorConfigInfo
            Dim entityobject As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorConfigInfo
            Try
                'Firts, check if object Row is not Nothing
                If Row IsNot Nothing Then
                    entityobject = New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorConfigInfo()
                    With entityobject
                        If Not IsDBNull(Row("Iden")) Then .Id = Row("Iden")
                        ' These three columns are read without an IsDBNull check. DBNull.ToString
                        ' gives an empty string, so a null becomes "" instead of raising an error.
                        .Clave = Row("Clave").ToString().Trim()
                        .Nombre = Row("Nombre").ToString().Trim()
                        .Descripcion = Row("Descripcion").ToString().Trim()
                        ' Only a stored value of exactly 1 maps to True, and any other non-null
                        ' number maps to False. A null leaves UsarAgenda at the entity's default.
                        ' Insert and Update write the flag back as 1 or 0.
                        If Not IsDBNull(Row("StageMigrate")) Then .UsarAgenda = IIf(Row("StageMigrate") = 1,
                                                                                  True, False)
                        If Not IsDBNull(Row("BookWork")) Then .BookId = Row("BookWork")
                        If Not IsDBNull(Row("ViewWork")) Then .ViewId = Row("ViewWork")
                        If Not IsDBNull(Row("ScheduleLog")) Then .ScheduleId = Row("ScheduleLog")
                        If Not IsDBNull(Row("ShowEmailButton")) Then .ShowEmailButton = Row("ShowEmailButton")

                        If Not IsDBNull(Row("SysAdd")) Then .SysAdd = Row("SysAdd")
                        If Not IsDBNull(Row("NoAdd")) Then .NoAdd = Row("NoAdd")
                        If Not IsDBNull(Row("SysEdit")) Then .SysEdit = Row("SysEdit")
                        If Not IsDBNull(Row("NoEdit")) Then .NoEdit = Row("NoEdit")
                        If Not IsDBNull(Row("SysDelete")) Then .SysDelete = Row("SysDelete")
                        If Not IsDBNull(Row("NoDelete")) Then .NoDelete = Row("NoDelete")
                        If Not IsDBNull(Row("SysTracing")) Then .SysTracing = Row("SysTracing")
                        If Not IsDBNull(Row("NoTracing")) Then .NoTracing = Row("NoTracing")
                        If Not IsDBNull(Row("SysTools")) Then .SysTools = Row("SysTools")
                        If Not IsDBNull(Row("NoTools")) Then .NoTools = Row("NoTools")

                        If Not IsDBNull(Row("TipoCifra")) Then .AutoSummaryTypeNum = Row("TipoCifra")
                    End With
                Else
                    ' A missing row is an error in this overload. The Id and Code overloads
                    ' instead return Nothing when nothing matches and only call this overload with
                    ' a real row.
                    Throw New Exception("Entity object Integrador de actualizar proyectos could not be retrieved from database")
                End If
            Catch ex As Exception
                Dim sMsg As String = String.Format("CLS_IntegradorConfigDAL.GetEntityObject Error: {0}", ex.Message)
                Console.WriteLine(sMsg)
                Throw New Exception(sMsg)
            End Try
            Return entityobject
        End Function

        ''' <summary>
        ''' Retrieves the Id of table
        ''' </summary>
        ''' <returns>Id of entity object Integrador de actualizar proyectos</returns>
        ''' <remarks></remarks>
        Function GetId(ByVal Code As String) As Integer
            ' First, we must obtaint the name of table of maestro
            Dim TableName As String = (New CLS_MAESTRA() With {.ConnectionString = ConnectionString}).GetHeaderTableName(BookName)
            If Not String.IsNullOrEmpty(TableName) Then
                ' ExecuteScalar gives Nothing when no row has this Clave, and CInt(Nothing) is 0,
                ' so an unknown key returns 0 rather than an error. This method has no Try block,
                ' so its exceptions reach callers without the class prefix.
                Return CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(String.Format("SELECT Iden from {0} WHERE {1} = '{2}'", TableName, "Clave", Replace(Code, "'", "''")), ConnectionString))
            Else
                Throw New Exception(String.Format("No existe ninguna tabla asociada al libro {0}", BookName))
            End If
        End Function

#End Region

#Region "Write"

        ''' <summary>
        ''' Insert a new register of table Integrador de actualizar proyectos
        ''' </summary>
        ''' <returns>Id of the new record</returns>
        ''' <remarks></remarks>
        Function Insert(ByVal Additional As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorConfigInfo) As Integer

            Try
                If Additional IsNot Nothing Then
                    With Additional
                        Dim fields As New List(Of Common.DataLayer.CLS_FieldValues)
                        fields.Add(New Common.DataLayer.CLS_FieldValues("Clave", .Clave, FieldType.Texto))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("Nombre", .Nombre, FieldType.Texto))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("Descripcion", .Descripcion, FieldType.Texto))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("BookWork", .BookId, FieldType.Numero))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("ViewWork", .ViewId, FieldType.Numero))
                        ' UsarAgenda is stored as the number 1 or 0. This matches the read side,
                        ' which treats only 1 as True.
                        fields.Add(New Common.DataLayer.CLS_FieldValues("StageMigrate", IIf(.UsarAgenda, 1, 0), FieldType.Numero))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("ScheduleLog", .ScheduleId, FieldType.Numero))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("ShowEmailButton", .ShowEmailButton, FieldType.SiNo))

                        fields.Add(New Common.DataLayer.CLS_FieldValues("SysAdd", .SysAdd, FieldType.Numero))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("NoAdd", .NoAdd, FieldType.Numero))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("SysEdit", .SysEdit, FieldType.Numero))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("NoEdit", .NoEdit, FieldType.Numero))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("SysDelete", .SysDelete, FieldType.Numero))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("NoDelete", .NoDelete, FieldType.Numero))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("SysTracing", .SysTracing, FieldType.Numero))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("NoTracing", .NoTracing, FieldType.Numero))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("SysTools", .SysTools, FieldType.Numero))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("NoTools", .NoTools, FieldType.Numero))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("TipoCifra", .AutoSummaryTypeNum, FieldType.SiNo))
                        ' The book name is passed here, not a resolved table name, and the
                        ' returned value is the new record's id.
                        Return InsertinBook(BookName, fields, Nothing, ConnectionString)
                    End With
                Else
                    Throw New Exception("Entity object Integrador de actualizar proyectos could not be inserted to database")
                End If
            Catch ex As Exception
                Dim sMsg As String = String.Format("CLS_IntegradorConfigDAL.Insert Error: {0}", ex.Message)
                Console.WriteLine(sMsg)
                Throw New Exception(sMsg)
            End Try
        End Function

        ''' <summary>
        ''' Update register of table Integrador de actualizar proyectos
        ''' </summary>
        ''' <returns>-1 if failed</returns>
        ''' <remarks></remarks>
        Function Update(ByVal Additional As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorConfigInfo) As Integer

            Try
                If Additional IsNot Nothing Then
                    With Additional
                        Dim fields As New List(Of Common.DataLayer.CLS_FieldValues)
                        ' Iden appears in the field list and is also passed on its own to
                        ' UpdateinBook as the id of the record to change.
                        fields.Add(New Common.DataLayer.CLS_FieldValues("Iden", .Id, FieldType.Numero))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("Clave", .Clave, FieldType.Texto))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("Nombre", .Nombre, FieldType.Texto))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("Descripcion", .Descripcion, FieldType.Texto))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("BookWork", .BookId, FieldType.Numero))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("ViewWork", .ViewId, FieldType.Numero))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("StageMigrate", IIf(.UsarAgenda, 1, 0), FieldType.Numero))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("ScheduleLog", .ScheduleId, FieldType.Numero))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("ShowEmailButton", .ShowEmailButton, FieldType.SiNo))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("SysAdd", .SysAdd, FieldType.Numero))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("NoAdd", .NoAdd, FieldType.Numero))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("SysEdit", .SysEdit, FieldType.Numero))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("NoEdit", .NoEdit, FieldType.Numero))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("SysDelete", .SysDelete, FieldType.Numero))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("NoDelete", .NoDelete, FieldType.Numero))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("SysTracing", .SysTracing, FieldType.Numero))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("NoTracing", .NoTracing, FieldType.Numero))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("SysTools", .SysTools, FieldType.Numero))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("NoTools", .NoTools, FieldType.Numero))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("TipoCifra", .AutoSummaryTypeNum, FieldType.SiNo))
                        Return UpdateinBook(BookName, fields, Nothing, .Id, ConnectionString)
                    End With
                Else
                    Throw New Exception("Entity object Integrador de actualizar proyectos could not be inserted to database")
                End If
            Catch ex As Exception
                Dim sMsg As String = String.Format("CLS_IntegradorConfigDAL.Update Error: {0}", ex.Message)
                Console.WriteLine(sMsg)
                Throw New Exception(sMsg)
            End Try
        End Function

#End Region

#Region "Queries"

        ''' <summary>
        ''' Generates a simple report with the essential fields of the register Integrador de actualizar proyectos
        ''' </summary>
        ''' <returns>DataTable with the fileds Id, Clave, Nombre and Descripcion</returns>
        ''' <remarks></remarks>
        Function GetSimpleReport() As DataTable
            Try
                ' First, we must obtaint the name of table of maestro
                Dim TableName As String = (New CLS_MAESTRA() With {.ConnectionString = ConnectionString}).GetHeaderTableName(BookName)
                ' Second, obtain information about Integrador de actualizar proyectos
                If Not String.IsNullOrEmpty(TableName) Then
                    Dim sQuery As New StringBuilder
                    ' Id comes back as text, not as an integer, so consumers must not treat the
                    ' column as numeric. Clave is limited to 50 characters and Nombre to 75.
                    sQuery.AppendLine(String.Format("SELECT CONVERT(nvarchar(10),{0}) AS Id,", "Iden"))
                    sQuery.AppendLine(String.Format("CONVERT(nvarchar(50),{0}) as Clave, CONVERT(nvarchar(75),{1}) as Nombre, {2} as Descripcion", "Clave", "Nombre", "Descripcion"))
                    sQuery.AppendLine(String.Format("FROM {0}", TableName))
                    ' A deleted configuration keeps its row under its Iden negated (xEBC820010 saves it so).
                    sQuery.AppendLine(String.Format("WHERE {0} > 0", "Iden"))
                    ' The sort uses the raw Iden column, not the text alias, so record 10 follows
                    ' record 9 instead of record 1.
                    sQuery.AppendLine(String.Format("ORDER BY {0}", "Iden"))
                    Return LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(sQuery.ToString(), ConnectionString)
                Else
                    Throw New Exception(String.Format("No existe ninguna tabla asociada al libro {0}", BookName))
                End If
            Catch ex As Exception
                Dim sMsg As String = String.Format("CLS_IntegradorConfigDAL.GetSimpleReport Error: {0}", ex.Message)
                Console.WriteLine(sMsg)
                Throw New Exception(sMsg)
            End Try
        End Function

        ''' <summary>
        ''' Retrieves the registers of the book selected.
        ''' </summary>
        ''' <param name="IntegradorBookId">The id of book selected in integrador</param>
        ''' <returns>DataTable with the registers of the book</returns>
        ''' <remarks></remarks>
        Public Function GetViewTableIntegradorBook(IntegradorBookId As Integer) As DataTable
            Dim _dtViews As DataTable = Nothing
            Try
                'Get table name for book selected.
                Dim tableName As String = (New CLS_MAESTRA() With {.ConnectionString = ConnectionString}).GetHeaderTableName(IntegradorBookId)
                If Not String.IsNullOrEmpty(tableName) Then
                    'If table name is valid obtains the records of this table
                    _dtViews = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0}", tableName), ConnectionString)
                Else
                    'TableName must be valid
                    Throw New Exception(String.Format("No existe ninguna tabla asociada al libro {0}", BookName))
                End If
            Catch ex As Exception
                Dim sMsg As String = String.Format("CLS_IntegradorConfigDAL.GetViewTableIntegradorBook Error: {0}", ex.Message)
                Console.WriteLine(sMsg)
                Throw New Exception(sMsg)
            End Try
            Return _dtViews
        End Function


        ''' <summary>
        ''' Generates a simple report with the essential fields of the register Integrador de actualizar proyectos
        ''' </summary>
        ''' <returns>DataTable with the fileds Id and Codigo</returns>
        ''' <remarks></remarks>
        Function GetSimpleIntegradorActualizarProyectobyBiblioteca() As DataTable
            Try
                ' First, we must obtaint the name of table of maestro
                Dim TableName As String = (New CLS_MAESTRA() With {.ConnectionString = ConnectionString}).GetHeaderTableName(BookName)
                ' Second, obtain information about Integrador de actualizar proyectos
                If Not String.IsNullOrEmpty(TableName) Then
                    Dim sQuery As New StringBuilder
                    Dim sQueryAux As StringBuilder = sQuery
                    sQueryAux.AppendLine(String.Format("SELECT CONVERT(nvarchar(10),{0}) AS Id,", "Iden"))
                    ' The text is built with +, so under SQL Server's default
                    ' CONCAT_NULL_YIELDS_NULL setting a null Clave, Nombre or Descripcion, or a
                    ' BookWork with no row in ilibros, makes the whole Codigo NULL. The subquery
                    ' must return at most one row per Iden or the query fails. The result is cut
                    ' to 50 characters, e.g. 'K1', 'Name', 'Desc' and book 'Main' give "K1: Name -
                    ' Desc,  Libro: Main".
                    sQueryAux.AppendLine(String.Format("CONVERT(nvarchar(50),{0} + ': ' + {1} + ' - ' + {2} + ',  Libro: ' + (Select Nombre from ilibros where Iden = {3})) as Codigo", "Clave", "Nombre", "Descripcion", "BookWork"))
                    sQueryAux.AppendLine(String.Format("FROM {0}", TableName))
                    sQueryAux.AppendLine(String.Format("ORDER BY {0}", "Iden"))
                    sQueryAux = Nothing
                    Return LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(sQuery.ToString(), ConnectionString)
                Else
                    Throw New Exception(String.Format("No existe ninguna tabla asociada al libro {0}", BookName))
                End If
            Catch ex As Exception
                Dim sMsg As String = String.Format("CLS_IntegradorConfigDAL.GetSimpleIntegradorActualizarProyectobyBiblioteca Error: {0}", ex.Message)
                Console.WriteLine(sMsg)
                Throw New Exception(sMsg)
            End Try
        End Function

#End Region

#End Region

    End Class
End Namespace
