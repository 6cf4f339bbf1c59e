' Reads and writes the schedule configuration records of the iScheduleConfig book, turning table
' rows into CLS_ScheduleConfigInfo objects and turning those objects back into field lists. Every
' query first gets the physical table name from CLS_MAESTRA.GetHeaderTableName and then runs plain
' SQL through SqlHelper. All reads that build objects go through GetScheduleConfig(DataRow), while
' Insert and Update hand CLS_FieldValues lists to Functions.InsertinBook and
' Functions.UpdateinBook. Insert calls GetId first to turn away a code that is already stored.
' Most methods use the instance ConnectionString filled in by the constructor, but Delete and
' GetSchedulesConfig use the global system connection string directly.
Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBook.DataLayer.InternalBooks

    Public Class CLS_ScheduleConfigDAL

#Region "Members"

        ''' <summary>
        ''' Public so callers can name the same book that this class passes to GetHeaderTableName,
        ''' InsertinBook and UpdateinBook.
        ''' </summary>
        Public Const BookName As String = "iScheduleConfig"
        ''' <summary>The name the queries below look the book up by: the same book.</summary>
        Private Const ObjectName As String = BookName

#End Region

#Region "Properties"

        ''' <summary>
        ''' Starts empty and stays empty unless the constructor finds a global connection string or
        ''' a caller sets the property.
        ''' </summary>
        Private _ConnectionString As String = String.Empty
        ''' <summary>
        ''' Set this before calling the query methods when a database other than the global system
        ''' one is wanted, because each of them reads this value at call time.
        ''' </summary>
        Public Property ConnectionString() As String
            Get
                Return Me._ConnectionString
            End Get
            Set(ByVal value As String)
                Me._ConnectionString = value
            End Set
        End Property

#End Region

#Region "Constructor"

        ''' <summary>
        ''' Crear una instancia de la clase CLS_ScheduleConfigDal.
        ''' </summary>
        Public Sub New()
            ' Both checks are needed: with no global config, or an empty connection string in it,
            ' the instance keeps String.Empty and the caller must supply ConnectionString.
            If Not LORVAVEX.EVRERA.GLOBAL.CONFIG Is Nothing Then
                If Not String.IsNullOrEmpty(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString) Then
                    Me._ConnectionString = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
                End If
            End If
        End Sub

#End Region

#Region "Methods"

        ''' <summary>
        ''' Obtiene la configuracion de un libro en base a un DataRow dado.
        ''' </summary>
        Public Function GetScheduleConfig(ByVal Row As DataRow) As CLS_ScheduleConfigInfo
            ' A Nothing row does not give back Nothing; it goes to the Else branch and throws.
            If Not Row Is Nothing Then
                Dim ConfigurationInfo As New CLS_ScheduleConfigInfo
                ' Each nullable column is copied only when it holds a value, so a DBNull column
                ' leaves the property at whatever default CLS_ScheduleConfigInfo gives it.
                If Not IsDBNull(Row(iScheduleConfig.BookId)) Then
                    ConfigurationInfo.BookId = Row(iScheduleConfig.BookId)
                End If
                ' No DBNull check is needed here, because DBNull.ToString gives an empty string; a
                ' stored "  ABC  " comes back as "ABC".
                ConfigurationInfo.Code = Row(iScheduleConfig.Code).ToString.Trim
                ConfigurationInfo.Description = Row(iScheduleConfig.Description).ToString.Trim
                If Not IsDBNull(Row(iScheduleConfig.Help1Id)) Then
                    ConfigurationInfo.Help1Id = Row(iScheduleConfig.Help1Id)
                End If
                If Not IsDBNull(Row(iScheduleConfig.Help2Id)) Then
                    ConfigurationInfo.Help2Id = Row(iScheduleConfig.Help2Id)
                End If
                If Not IsDBNull(Row(iScheduleConfig.Help3Id)) Then
                    ConfigurationInfo.Help3Id = Row(iScheduleConfig.Help3Id)
                End If
                If Not IsDBNull(Row(iScheduleConfig.Id)) Then
                    ConfigurationInfo.Id = Row(iScheduleConfig.Id)
                End If
                ' Name is trimmed like Code and Description, so a DBNull name becomes an empty
                ' string and not a null.
                ConfigurationInfo.Name = Row(iScheduleConfig.Name).ToString.Trim
                If Not IsDBNull(Row(iScheduleConfig.IsPublic)) Then
                    ' Only a stored value of 1 turns IsPublic on; 0, any other number, or DBNull
                    ' leave the property at its default.
                    If Row(iScheduleConfig.IsPublic) = 1 Then
                        ConfigurationInfo.IsPublic = True
                    End If
                End If
                If Not IsDBNull(Row(iScheduleConfig.ViewName)) Then
                    ConfigurationInfo.ViewName = Row(iScheduleConfig.ViewName)
                End If
                If Not IsDBNull(Row(iScheduleConfig.SeguimientoAlTerminar)) Then
                    ConfigurationInfo.SeguimientoAlTerminar = Row(iScheduleConfig.SeguimientoAlTerminar)
                End If
                If Not IsDBNull(Row(iScheduleConfig.Notificar)) Then
                    ConfigurationInfo.Notificar = Row(iScheduleConfig.Notificar)
                End If
                If Not IsDBNull(Row(iScheduleConfig.CampoFiltroHelp2)) Then
                    ConfigurationInfo.CampoFiltroHelp2 = Row(iScheduleConfig.CampoFiltroHelp2)
                End If
                If Not IsDBNull(Row(iScheduleConfig.ValorFiltroHelp2)) Then
                    ConfigurationInfo.ValorFiltroHelp2 = Row(iScheduleConfig.ValorFiltroHelp2)
                End If
                If Not IsDBNull(Row(iScheduleConfig.FiltroCadenaHelp2)) Then
                    ConfigurationInfo.FiltroCadenaHelp2 = Row(iScheduleConfig.FiltroCadenaHelp2)
                End If
                If Not IsDBNull(Row(iScheduleConfig.ReportId1)) Then
                    ConfigurationInfo.ReportId1 = Row(iScheduleConfig.ReportId1)
                End If
                If Not IsDBNull(Row(iScheduleConfig.ReportId2)) Then
                    ConfigurationInfo.ReportId2 = Row(iScheduleConfig.ReportId2)
                End If
                If Not IsDBNull(Row(iScheduleConfig.ReportId3)) Then
                    ConfigurationInfo.ReportId3 = Row(iScheduleConfig.ReportId3)
                End If
                If Not IsDBNull(Row(iScheduleConfig.MailTemplateId1)) Then
                    ConfigurationInfo.MailTemplateId1 = Row(iScheduleConfig.MailTemplateId1)
                End If
                If Not IsDBNull(Row(iScheduleConfig.MailTemplateId2)) Then
                    ConfigurationInfo.MailTemplateId2 = Row(iScheduleConfig.MailTemplateId2)
                End If
                If Not IsDBNull(Row(iScheduleConfig.MailTemplateId3)) Then
                    ConfigurationInfo.MailTemplateId3 = Row(iScheduleConfig.MailTemplateId3)
                End If
                If Not IsDBNull(Row(iScheduleConfig.EsAvanzada)) Then
                    ConfigurationInfo.EsAvanzada = Row(iScheduleConfig.EsAvanzada)
                End If
                Return ConfigurationInfo
            Else
                ' Callers that pass rows from a DataTable never reach this branch; it guards
                ' direct calls with Nothing.
                Throw New Exception("Mtd: GetScheduleConofig(DataRow)" & vbCrLf & _
                    "No se pudo obtener la informacion, datos no validos.")
            End If
        End Function

        ''' <summary>
        ''' Obtiene la config de un libro en base a su Primary Key.
        ''' </summary>
        Public Function GetScheduleConfig(ByVal Id As Integer) As CLS_ScheduleConfigInfo
            ' Stays Nothing when the query returns no table or no rows, so callers must test the
            ' result for Nothing.
            Dim rConfigurationInfo As CLS_ScheduleConfigInfo = Nothing
            Dim ConfigurationTable As String = New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}.GetHeaderTableName(ObjectName)
            With ConfigurationTable
                ' The integer Id goes into the SQL unquoted; Id 7 gives "SELECT * FROM [table]
                ' WHERE <Id column> = 7".
                Dim SQL As String = String.Format("SELECT * FROM [{0}] WHERE {1} = {2}", ConfigurationTable, iScheduleConfig.Id, Id)
                Dim ConfigurationDataTable As DataTable = SqlHelper.ExecuteDatatable(SQL, Me.ConnectionString)
                If Not ConfigurationDataTable Is Nothing Then
                    If ConfigurationDataTable.Rows.Count > 0 Then
                        ' Only the first row is used; if several rows matched, the rest are
                        ' ignored.
                        rConfigurationInfo = Me.GetScheduleConfig(ConfigurationDataTable.Rows(0))
                    End If
                End If
            End With
            Return rConfigurationInfo
        End Function

        ''' <summary>
        ''' Obtiene la config de un libro en base a un criterio dado.
        ''' </summary>
        Public Function GetScheduleConfig(ByVal Code As String) As CLS_ScheduleConfigInfo
            ' Returns Nothing when no row has this code, the same as the Id overload.
            Dim rConfigurationInfo As CLS_ScheduleConfigInfo = Nothing
            Dim ConfigurationTable As String = New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}.GetHeaderTableName(ObjectName)
            With ConfigurationTable
                ' A Nothing code is searched as an empty string, and each single quote is doubled
                ' so it stays inside the literal: O'Neil becomes 'O''Neil'.
                Dim SQL As String = String.Format("SELECT * FROM [{0}] WHERE {1} = '{2}'", ConfigurationTable, iScheduleConfig.Code, If(Code, String.Empty).Replace("'", "''"))
                Dim ConfigurationDataTable As DataTable = SqlHelper.ExecuteDatatable(SQL, Me.ConnectionString)
                If Not ConfigurationDataTable Is Nothing Then
                    If ConfigurationDataTable.Rows.Count > 0 Then
                        ' The row is turned into an object by the DataRow overload, so the
                        ' trimming and DBNull rules there apply here too.
                        rConfigurationInfo = Me.GetScheduleConfig(ConfigurationDataTable.Rows(0))
                    End If
                End If
            End With
            Return rConfigurationInfo
        End Function

        ''' <summary>
        ''' Valida una configuracion.
        ''' </summary>
        Public Function ConfigurationIsValid(ByVal ConfigurationInfo As CLS_ScheduleConfigInfo) As Boolean
            ' The checks run in order, and the first empty field stops them, so the user only ever
            ' sees one missing-field message at a time.
            Try
                ' A Nothing argument is reported the same way as a missing field and not thrown to
                ' the caller.
                If ConfigurationInfo Is Nothing Then Throw New Exception("Usted debe proporcionar la informacion de la configuracion.")
                ' Each value is tested with String.IsNullOrEmpty; a value counts as present
                ' whenever its string form is not empty.
                If String.IsNullOrEmpty(ConfigurationInfo.BookId) Then Throw New Exception("Usted debe proporcionar el Libro.")
                If String.IsNullOrEmpty(ConfigurationInfo.Code) Then Throw New Exception("Usted debe proporcionar la Clave.")
                If String.IsNullOrEmpty(ConfigurationInfo.Description) Then Throw New Exception("Usted debe proporcionar el Campo de Descripcion del Libro.")
                If String.IsNullOrEmpty(ConfigurationInfo.Help1Id) Then Throw New Exception("Usted debe proporcionar el Primer Campo de Ayuda")
                If String.IsNullOrEmpty(ConfigurationInfo.Help2Id) Then Throw New Exception("Usted debe proporcionar el Segundo Campo de Ayuda")
                If String.IsNullOrEmpty(ConfigurationInfo.Help3Id) Then Throw New Exception("Usted debe proporcionar el Tercer Campo de Ayuda")
                If String.IsNullOrEmpty(ConfigurationInfo.Id) Then Throw New Exception("Usted debe proporcionar el Identificador.")
                If String.IsNullOrEmpty(ConfigurationInfo.Name) Then Throw New Exception("Usted debe proporcionar el nombre.")
                ' ViewName is required, so a configuration normally needs CreateView to fill it in
                ' before it can pass.
                If String.IsNullOrEmpty(ConfigurationInfo.ViewName) Then Throw New Exception("Usted debe proporcionar la vista.")
                ' The only path that returns True; every failed check goes to the Catch.
                Return True
            Catch ex As Exception
                ' After the message box the function ends without a Return, so it gives back
                ' False, the default Boolean; the exception does not reach the caller.
                MessageBox.Show("Mtd: IsConfigurationValid()" & vbCrLf & ex.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
        End Function

        ''' <summary>
        ''' Elimina un registro de la tabla de configuracion de los libros.
        ''' </summary>
        Public Function Delete(ByVal ConfigurationID As Integer) As Integer
            ' Stays 0 when the table name cannot be resolved, because then no DELETE is run.
            Dim rResult As Integer

            Dim ConfigurationTable As String = New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}.GetHeaderTableName(ObjectName)
            With ConfigurationTable
                If Not String.IsNullOrEmpty(ConfigurationTable) Then
                    ' The table name comes from CLS_MAESTRA through the instance ConnectionString,
                    ' but the DELETE itself runs on the global SystemConnectionString, so both
                    ' must point at the same database for the row to be found.
                    rResult = SqlHelper.ExecuteNonQuery(String.Format("DELETE [{0}] WHERE {1} = {2}", ConfigurationTable, iScheduleConfig.Id, ConfigurationID), LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                End If
            End With

            Return rResult
        End Function

        ''' <summary>
        ''' Actualiza un registro en la base de datos.
        ''' </summary>
        Public Function Update(ByVal ScheduleConfigInfo As CLS_ScheduleConfigInfo) As Integer
            ' Each entry pairs a column with a value and a field type for Functions.UpdateinBook;
            ' the order and types match the list that Insert builds.
            Dim FieldsValues As New List(Of CLS_FieldValues)
            With ScheduleConfigInfo
                FieldsValues.Add(New CLS_FieldValues(iScheduleConfig.BookId, .BookId, ModEnums.FieldType.Numero))
                FieldsValues.Add(New CLS_FieldValues(iScheduleConfig.Code, .Code, ModEnums.FieldType.Clave))
                FieldsValues.Add(New CLS_FieldValues(iScheduleConfig.Description, .Description, ModEnums.FieldType.Texto))
                FieldsValues.Add(New CLS_FieldValues(iScheduleConfig.Help1Id, .Help1Id, ModEnums.FieldType.Numero))
                FieldsValues.Add(New CLS_FieldValues(iScheduleConfig.Help2Id, .Help2Id, ModEnums.FieldType.Numero))
                FieldsValues.Add(New CLS_FieldValues(iScheduleConfig.Help3Id, .Help3Id, ModEnums.FieldType.Numero))
                FieldsValues.Add(New CLS_FieldValues(iScheduleConfig.Name, .Name, ModEnums.FieldType.Texto))
                ' Booleans are stored as 1 or 0; IsPublic is sent as a number, while
                ' SeguimientoAlTerminar and Notificar below use the SiNo type.
                FieldsValues.Add(New CLS_FieldValues(iScheduleConfig.IsPublic, IIf(.IsPublic, 1, 0), ModEnums.FieldType.Numero))
                FieldsValues.Add(New CLS_FieldValues(iScheduleConfig.ViewName, .ViewName, ModEnums.FieldType.Texto))
                FieldsValues.Add(New CLS_FieldValues(iScheduleConfig.SeguimientoAlTerminar, IIf(.SeguimientoAlTerminar, 1, 0), ModEnums.FieldType.SiNo))
                FieldsValues.Add(New CLS_FieldValues(iScheduleConfig.Notificar, IIf(.Notificar, 1, 0), ModEnums.FieldType.SiNo))
                FieldsValues.Add(New CLS_FieldValues(iScheduleConfig.CampoFiltroHelp2, .CampoFiltroHelp2, ModEnums.FieldType.Texto))
                FieldsValues.Add(New CLS_FieldValues(iScheduleConfig.ValorFiltroHelp2, .ValorFiltroHelp2, ModEnums.FieldType.Texto))
                FieldsValues.Add(New CLS_FieldValues(iScheduleConfig.FiltroCadenaHelp2, .FiltroCadenaHelp2, ModEnums.FieldType.Texto))
                FieldsValues.Add(New CLS_FieldValues(iScheduleConfig.ReportId1, .ReportId1, ModEnums.FieldType.Numero))
                FieldsValues.Add(New CLS_FieldValues(iScheduleConfig.ReportId2, .ReportId2, ModEnums.FieldType.Numero))
                FieldsValues.Add(New CLS_FieldValues(iScheduleConfig.ReportId3, .ReportId3, ModEnums.FieldType.Numero))
                FieldsValues.Add(New CLS_FieldValues(iScheduleConfig.MailTemplateId1, .MailTemplateId1, ModEnums.FieldType.Numero))
                FieldsValues.Add(New CLS_FieldValues(iScheduleConfig.MailTemplateId2, .MailTemplateId2, ModEnums.FieldType.Numero))
                FieldsValues.Add(New CLS_FieldValues(iScheduleConfig.MailTemplateId3, .MailTemplateId3, ModEnums.FieldType.Numero))
                ' EsAvanzada is sent as text, unlike the other flags, matching how FindBy compares
                ' it as a string.
                FieldsValues.Add(New CLS_FieldValues(iScheduleConfig.EsAvanzada, .EsAvanzada, ModEnums.FieldType.Texto))

                ' The record to change is chosen by .Id; the Nothing argument is passed in the
                ' same position as in InsertinBook, and the result is whatever UpdateinBook
                ' returns.
                Return Functions.UpdateinBook(ObjectName, FieldsValues, Nothing, .Id, Me._ConnectionString)
            End With
        End Function

        ''' <summary>
        ''' Inserta un registro en la base de datos.
        ''' </summary>
        Public Function Insert(ByVal ScheduleConfigInfo As CLS_ScheduleConfigInfo) As Integer
            Try
                ' GetId returns 0 when no row has this code, so a value above 0 means the code is
                ' already taken and the insert is refused.
                If Me.GetId(ScheduleConfigInfo.Code) <= 0 Then
                    Dim FieldsValues As New List(Of CLS_FieldValues)
                    With ScheduleConfigInfo
                        FieldsValues.Add(New CLS_FieldValues(iScheduleConfig.BookId, .BookId, ModEnums.FieldType.Numero))
                        FieldsValues.Add(New CLS_FieldValues(iScheduleConfig.Code, .Code, ModEnums.FieldType.Clave))
                        FieldsValues.Add(New CLS_FieldValues(iScheduleConfig.Description, .Description, ModEnums.FieldType.Texto))
                        FieldsValues.Add(New CLS_FieldValues(iScheduleConfig.Help1Id, .Help1Id, ModEnums.FieldType.Numero))
                        FieldsValues.Add(New CLS_FieldValues(iScheduleConfig.Help2Id, .Help2Id, ModEnums.FieldType.Numero))
                        FieldsValues.Add(New CLS_FieldValues(iScheduleConfig.Help3Id, .Help3Id, ModEnums.FieldType.Numero))
                        FieldsValues.Add(New CLS_FieldValues(iScheduleConfig.Name, .Name, ModEnums.FieldType.Texto))
                        FieldsValues.Add(New CLS_FieldValues(iScheduleConfig.IsPublic, IIf(.IsPublic, 1, 0), ModEnums.FieldType.Numero))
                        FieldsValues.Add(New CLS_FieldValues(iScheduleConfig.ViewName, .ViewName, ModEnums.FieldType.Texto))
                        FieldsValues.Add(New CLS_FieldValues(iScheduleConfig.SeguimientoAlTerminar, IIf(.SeguimientoAlTerminar, 1, 0), ModEnums.FieldType.SiNo))
                        FieldsValues.Add(New CLS_FieldValues(iScheduleConfig.Notificar, IIf(.Notificar, 1, 0), ModEnums.FieldType.SiNo))
                        FieldsValues.Add(New CLS_FieldValues(iScheduleConfig.CampoFiltroHelp2, .CampoFiltroHelp2, ModEnums.FieldType.Texto))
                        FieldsValues.Add(New CLS_FieldValues(iScheduleConfig.ValorFiltroHelp2, .ValorFiltroHelp2, ModEnums.FieldType.Texto))
                        FieldsValues.Add(New CLS_FieldValues(iScheduleConfig.FiltroCadenaHelp2, .FiltroCadenaHelp2, ModEnums.FieldType.Texto))
                        FieldsValues.Add(New CLS_FieldValues(iScheduleConfig.ReportId1, .ReportId1, ModEnums.FieldType.Numero))
                        FieldsValues.Add(New CLS_FieldValues(iScheduleConfig.ReportId2, .ReportId2, ModEnums.FieldType.Numero))
                        FieldsValues.Add(New CLS_FieldValues(iScheduleConfig.ReportId3, .ReportId3, ModEnums.FieldType.Numero))
                        FieldsValues.Add(New CLS_FieldValues(iScheduleConfig.MailTemplateId1, .MailTemplateId1, ModEnums.FieldType.Numero))
                        FieldsValues.Add(New CLS_FieldValues(iScheduleConfig.MailTemplateId2, .MailTemplateId2, ModEnums.FieldType.Numero))
                        FieldsValues.Add(New CLS_FieldValues(iScheduleConfig.MailTemplateId3, .MailTemplateId3, ModEnums.FieldType.Numero))
                        FieldsValues.Add(New CLS_FieldValues(iScheduleConfig.EsAvanzada, .EsAvanzada, ModEnums.FieldType.Texto))
                        ' The field list is the same as the one in Update, without Id, and the
                        ' result is whatever InsertinBook returns.
                        Return Functions.InsertinBook(ObjectName, FieldsValues, Nothing, Me._ConnectionString)
                    End With
                Else
                    ' This duplicate-code exception goes through the Catch below like any other
                    ' error, so it is logged and then thrown to the caller.
                    Throw New Exception("La configuracion ya existe, escoja otra clave.")
                End If
            Catch ex As Exception
                ' Every failure, including ones from GetId or InsertinBook, is written to the
                ' console before it is rethrown, so callers still have to handle it.
                Console.WriteLine(String.Format("Mtd: Insert()" & vbCrLf & _
                                           "La configuración no pudo ser insertada... Revise los siguientes puntos: {0}", ex.Message))
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Obtiene un objecto lista de objectos ScheduleConfigInfo a partir de un ScheduleConfigInfo.
        ''' </summary>
        ''' <param name="ScheduleConfigInfo">Criterios con los que debe realizar la busqueda.</param>
        ''' <returns>Objeto ScheduleConfigInfo.</returns>
        Public Function FindBy(ByVal ScheduleConfigInfo As CLS_ScheduleConfigInfo) As List(Of CLS_ScheduleConfigInfo)
            ' Unlike GetScheduleConfig(DataRow), a Nothing criteria object is rejected before any
            ' SQL is built.
            If ScheduleConfigInfo Is Nothing Then Throw New Exception("Debe proporcionar la informacion del objeto a buscar.")
            ' Starting with an always-true condition lets every filter below begin with AND,
            ' whether or not any filter is added before it.
            Dim SQL_Select_Where As String = "WHERE (1=1) "      '1 = cierto, 0 = falso.
            ' A newly built object gives the default value of each property; only properties that
            ' differ from these defaults become filters.
            Dim ComparationInfo As New CLS_ScheduleConfigInfo
            With ScheduleConfigInfo
                If .BookId <> ComparationInfo.BookId Then SQL_Select_Where &= String.Format("AND [{0}] = {1}", iScheduleConfig.BookId, .BookId)
                ' Text fields are matched as substrings after Funciones.sqlEscape; Code "AB" adds
                ' a LIKE '%AB%' test on the Code column, and the compare ignores case.
                If String.Compare(.Code, ComparationInfo.Code, True) <> 0 Then SQL_Select_Where &= String.Format("AND [{0}] LIKE '%{1}%' ", iScheduleConfig.Code, Funciones.sqlEscape(.Code))
                If String.Compare(.Description, ComparationInfo.Description, True) <> 0 Then SQL_Select_Where &= String.Format("AND [{0}] LIKE '%{1}%' ", iScheduleConfig.Description, Funciones.sqlEscape(.Description))
                ' Numeric fields are matched exactly, so criteria with Help1Id 3 and everything
                ' else at defaults returns only rows whose Help1Id is 3.
                If .Help1Id <> ComparationInfo.Help1Id Then SQL_Select_Where &= String.Format("AND [{0}] = {1}", iScheduleConfig.Help1Id, .Help1Id)
                If .Help2Id <> ComparationInfo.Help2Id Then SQL_Select_Where &= String.Format("AND [{0}] = {1}", iScheduleConfig.Help2Id, .Help2Id)
                If .Help3Id <> ComparationInfo.Help3Id Then SQL_Select_Where &= String.Format("AND [{0}] = {1}", iScheduleConfig.Help3Id, .Help3Id)
                If .Id <> ComparationInfo.Id Then SQL_Select_Where &= String.Format("AND [{0}] = {1}", iScheduleConfig.Id, .Id)
                If String.Compare(.Name, ComparationInfo.Name, True) <> 0 Then SQL_Select_Where &= String.Format("AND [{0}] LIKE '%{1}%' ", iScheduleConfig.Name, Funciones.sqlEscape(.Name))
                If String.Compare(.ViewName, ComparationInfo.ViewName, True) <> 0 Then SQL_Select_Where &= String.Format("AND [{0}] LIKE '%{1}%' ", iScheduleConfig.ViewName, Funciones.sqlEscape(.ViewName))
                ' The flag, report, mail template and Help2 filter properties never become
                ' conditions, so setting them on the criteria has no effect on the search.
                If String.Compare(.EsAvanzada, ComparationInfo.EsAvanzada, True) <> 0 Then SQL_Select_Where &= String.Format("AND [{0}] LIKE '%{1}%' ", iScheduleConfig.EsAvanzada, Funciones.sqlEscape(.EsAvanzada))
            End With
            ' An empty list, not Nothing, comes back when nothing matches.
            Dim rScheduleConfigInfoList As New List(Of CLS_ScheduleConfigInfo)
            Dim ScheduleConfigTable As String = New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}.GetHeaderTableName(ObjectName)
            ' Unlike GetScheduleConfig, a missing table raises an error here instead of giving an
            ' empty result.
            If String.IsNullOrEmpty(ScheduleConfigTable) Then Throw New Exception("No se encontro la tabla [" & ObjectName & "].")
            ' The rows come back sorted by Code, and each one is turned into an object by
            ' GetScheduleConfig(DataRow).
            Dim ScheduleConfigDatatable As DataTable = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM [{0}] {1} ORDER BY [{2}]", ScheduleConfigTable, SQL_Select_Where, iScheduleConfig.Code), Me.ConnectionString)
            If Not ScheduleConfigDatatable Is Nothing Then
                If ScheduleConfigDatatable.Rows.Count > 0 Then
                    For Each ScheduleConfigRow As DataRow In ScheduleConfigDatatable.Rows
                        rScheduleConfigInfoList.Add(GetScheduleConfig(ScheduleConfigRow))
                    Next
                End If
            End If
            Return rScheduleConfigInfoList
        End Function

        ''' <summary>
        ''' Recupera la Primary Key de un objeto ScheduleConfigInfo en base a un criterio dado.
        ''' </summary>
        ''' <returns>Primary Key del objeto ScheduleConfigInfo.</returns>
        Public Function GetId(ByVal ScheduleCode As String) As Integer
            ' Stays 0 when no row has the code, which Insert reads as "code is free".
            Dim rResult As Integer
            Dim ScheduleConfigTable As String = New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}.GetHeaderTableName(ObjectName)
            If Not String.IsNullOrEmpty(ScheduleConfigTable) Then
                ' The code is quoted and escaped as in GetScheduleConfig(String), and the Id
                ' column is named literally as [Id] instead of through iScheduleConfig.
                Dim ObjectResult As Object = SqlHelper.ExecuteScalar(String.Format("SELECT [Id] FROM [{0}] WHERE {1} = '{2}'", ScheduleConfigTable, iScheduleConfig.Code, If(ScheduleCode, String.Empty).Replace("'", "''")), Me.ConnectionString)
                If Not ObjectResult Is Nothing Then
                    ' When more than one row matches, only the first value returned by
                    ' ExecuteScalar is used.
                    rResult = CInt(ObjectResult)
                End If
            Else
                ' A table name that cannot be resolved is an error here, while GetScheduleConfig
                ' and Delete just return Nothing or 0 in that case.
                Throw New Exception(String.Format("Mtd: GetId()" & vbCrLf & _
                                                "No se encontró la tabla [{0}].", ObjectName))
            End If
            Return rResult
        End Function

        ''' <summary>
        ''' Obtiene el simple datatable del libro
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetSimpleHelpTable() As DataTable
            Dim tableName As String = New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}.GetHeaderTableName(ObjectName)
            With tableName
                ' Only the Id, Code and Name columns are returned, sorted by Id, for use as a
                ' short lookup list.
                Dim HelpDataTable As DataTable = SqlHelper.ExecuteDatatable(String.Format("SELECT [{0}], [{1}], [{2}] FROM [{3}] ORDER BY [Id]",
                                                                                          iScheduleConfig.Id,
                                                                                          iScheduleConfig.Code,
                                                                                          iScheduleConfig.Name,
                                                                                          tableName), Me.ConnectionString)
                Return HelpDataTable
            End With
        End Function

        ''' <summary>
        ''' Cree la vista del programa
        ''' </summary>
        ''' <param name="ScheduleConfigInfo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function CreateView(ByVal ScheduleConfigInfo As CLS_ScheduleConfigInfo) As Integer
            ' Nothing changes this value, so the method returns 0 whenever it does not throw.
            Dim resultado As Integer = 0
            Try
                ' The detail table is resolved from the configuration's BookId, not from this
                ' class's own book name.
                Dim tableName As String = New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}.GetHeaderTableName(ScheduleConfigInfo.BookId)
                Dim viewString As New System.Text.StringBuilder
                viewString.Append(String.Format("SELECT * FROM [{0}] t, ", tableName))
                ' The second table is named by the configuration's Code, and each "]" is doubled
                ' so the name stays inside its brackets: a]b becomes [a]]b]. The join pairs each
                ' detail row's REF column with that table's Id.
                viewString.Append(String.Format("[{1}] h WHERE t.[{0}] = h.[Id] ", "REF", If(ScheduleConfigInfo.Code, String.Empty).Replace("]", "]]")))
                ' The view name is "t_" followed by the code, so code ABC gives view t_ABC.
                Dim dropView As String = String.Format("t_{0}", ScheduleConfigInfo.Code)
                ' Dropping first lets CreateView run again for the same code and replace the old
                ' view instead of clashing with it.
                SqlHelper.DropView(dropView)
                SqlHelper.CreateView(dropView, viewString.ToString)
                ' The view name is written only into the passed object; it reaches the database
                ' once that object is saved with Insert or Update.
                ScheduleConfigInfo.ViewName = dropView
            Catch ex As Exception
                ' Any error from name lookup, drop or create comes out as one exception with the
                ' original message appended.
                Throw New Exception(String.Format("No se ha podido crear la vista. {0}", ex.Message))
            End Try
            Return resultado
        End Function

        Public Function GetSchedulesConfig() As DataTable
            Try
                ' This CLS_MAESTRA is built without setting ConnectionString, and the query below
                ' runs on the global SystemConnectionString instead of the instance one.
                Dim scheduleConfigView As String = New CLS_MAESTRA().GetHeaderTableName(ObjectName)
                ' Returns every row and column of the configuration table as a raw DataTable,
                ' without turning rows into CLS_ScheduleConfigInfo objects.
                Dim dTable As DataTable = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM [{0}]", scheduleConfigView), LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                Return dTable
            Catch ex As Exception
                ' Errors are rethrown with a message added in front of the original text, so
                ' callers still see the underlying cause.
                Throw New Exception(String.Format("No se pudieron obtener las configuraciones de programas. {0}", ex.Message))
            End Try
        End Function

#End Region

    End Class

End Namespace
