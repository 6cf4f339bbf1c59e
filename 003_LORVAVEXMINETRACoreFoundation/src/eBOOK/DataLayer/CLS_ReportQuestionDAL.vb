' Reads and writes EBS_FilterCatalog rows as CLS_ReportQuestionInfo objects. The constructor
' copies the system connection string from the global configuration, and every query passes
' ConnectionString to SqlHelper or SQLDisconectedSchema, so it must be set before any call. Each
' method builds its SQL as one concatenated string. The row-to-object mapping in GetVariable(Row)
' is shared by the Id lookup and by FindBy. Insert and Update write the same columns, and the
' CompareOperator property is stored in the CompareType column.
#If Not NETCF Then
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.Funciones
Imports LORVAVEX.EVRERA
Imports System.Security.Cryptography
Imports System.Data.SqlClient
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL
#End If

Namespace eBOOK.DataLayer
Public Class CLS_ReportQuestionDAL
#Region "Attributes"
#Region "Connection String Propertie"

    ''' <summary>
    ''' Filled by the constructor when configuration provides a value, and otherwise left for the
    ''' caller to assign before any query runs.
    ''' </summary>
    Public Property ConnectionString As [String]

#End Region
#End Region

#Region "Implementation of ICrud Interface"

    Public Sub New()
        ' If the configuration object is missing or its system connection string is empty,
        ' ConnectionString stays Nothing and the instance is not usable until it is set.
        If [GLOBAL].CONFIG IsNot Nothing Then
            If Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
            End If
        End If
    End Sub

    ''' <summary>
    ''' Gets the ReportQuestionInfo corresponding to the given id.
    ''' </summary>
    ''' <param name="Id">Id of the wanted ReportQuestionInfo.</param>
    ''' <returns>ReportQuestionInfo.</returns>
    Public Function GetVariable(Id As Int32) As CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo
        Dim ReportQuestionInfo As CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo = Nothing
        ' A zero or negative Id skips the database and returns Nothing, while a positive Id with
        ' no matching row throws instead. Callers therefore see two different outcomes for "not
        ' found".
        If Id > 0 Then
            ' Id is an Int32, so the concatenated text holds only digits.
            Dim DT As DataTable = (SqlHelper.ExecuteDatatable("Select * From EBS_FilterCatalog Where Id = " & Id, ConnectionString))
            If DT IsNot Nothing AndAlso DT.Rows.Count > 0 Then
                Dim Row As DataRow = DT.Rows(0)
                ' Only the first returned row is mapped, even if several rows match.
                ReportQuestionInfo = GetVariable(Row)
            Else
                Throw New Exception("No se pudo obtener la instancia de CLS_ReportQuestionInfo.")
            End If
        End If
        Return ReportQuestionInfo
    End Function

    ''' <summary>
    ''' Builds the ReportQuestionInfo from the given DataRow.
    ''' </summary>
    ''' <param name="Row">DataRow.</param>
    ''' <returns>ReportQuestionInfo.</returns>
    Public Function GetVariable(Row As DataRow) As CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo
        Dim ReportQuestionInfo As New CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo
        With ReportQuestionInfo
            ' DBNull.ToString gives an empty string, so the four text columns read here come out
            ' as "" rather than failing when the column is null.
            .FieldName = Row(EbBook.Variables.FieldName).ToString.Trim
            .CompareOperator = Row(EbBook.Variables.CompareOperator).ToString.Trim
            .FilterPrompt = Row(EbBook.Variables.FilterPrompt).ToString.Trim
            .DefaultValue = Row(EbBook.Variables.DefaultValue).ToString.Trim
            ' The numeric and flag columns are guarded with IsDBNull, so a null column leaves the
            ' property at whatever value a new instance starts with.
            If Not IsDBNull(Row("Id")) Then
                .Id = Row("Id")
            End If
            If Not IsDBNull(Row(EbBook.Variables.ReportIdField)) Then
                .ReportId = Row(EbBook.Variables.ReportIdField)
            End If
            If Not IsDBNull(Row(EbBook.Variables.HelpId)) Then
                .HelpId = Row(EbBook.Variables.HelpId)
            End If
            ' Unlike the neighbouring columns, these three are copied as they are, with no DBNull
            ' check and no trimming.
            .FieldTable = Row(EbBook.Variables.FieldTable)
            .FieldType = Row(EbBook.Variables.FieldType)
            .FilterName = Row(EbBook.Variables.FilterName)
            If (Not IsDBNull(Row(EbBook.Variables.SoloLectura))) Then
                .SoloLectura = Row(EbBook.Variables.SoloLectura)
            End If
            If Not IsDBNull(Row(EbBook.Variables.Obligatorio)) Then
                .Obligatorio = Row(EbBook.Variables.Obligatorio)
            End If
            ' The column EnvironmentVariableId feeds the EnvironmentVariable property, and Insert
            ' and Update write that property back to the same column.
            If Not IsDBNull(Row(eBook.Variables.EnvironmentVariableId)) Then
                .EnvironmentVariable = Row(eBook.Variables.EnvironmentVariableId)
            End If
            ' Read by its literal column name rather than through the Variables constants, and
            ' trimmed like the other text fields.
            .FiltroPadre = Row("FiltroPadre").ToString.Trim
            If Not IsDBNull(Row(EbBook.Variables.AyudaMultiple)) Then
                .AyudaMultiple = Row(EbBook.Variables.AyudaMultiple)
            End If
        End With
        Return ReportQuestionInfo
    End Function

    ''' <summary>
    ''' Inserts the given ReportQuestionInfo to the database.
    ''' </summary>
    ''' <param name="ReportQuestionInfo">ReportQuestionInfo to insert.</param>
    ''' <returns>Id of the inserted row.</returns>
    Public Function Insert(ReportQuestionInfo As CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo) As Int32

        ' Text values are wrapped in quotes after Funciones.sqlEscape, numbers are concatenated as
        ' they are, and each Boolean becomes 1 or 0 through IIf. For example, Obligatorio True and
        ' SoloLectura False give ",1,0,". The trailing SELECT SCOPE_IDENTITY() runs in the same
        ' batch, so the scalar returned is the identity of the row just inserted.
        Return SqlHelper.ExecuteScalar("INSERT INTO ebs_FilterCatalog (filtername, filterprompt," &
                     "fieldtype,  fieldtable, fieldname,comparetype," &
                     "defaultvalue, reportid,HelpId,environmentvariableid,obligatorio,sololectura,Filtropadre,AyudaMultiple)" &
   "VALUES('" & Funciones.sqlEscape(ReportQuestionInfo.FilterName) & "', '" & Funciones.sqlEscape(ReportQuestionInfo.FilterPrompt) & "', '" & Funciones.sqlEscape(ReportQuestionInfo.FieldType) & "', '" & Funciones.sqlEscape(ReportQuestionInfo.FieldTable) & "', '" &
   Funciones.sqlEscape(ReportQuestionInfo.FieldName) & "', '" & Funciones.sqlEscape(ReportQuestionInfo.CompareOperator) & "', '" & Funciones.sqlEscape(ReportQuestionInfo.DefaultValue) &
                     "'," & ReportQuestionInfo.ReportId & "," & ReportQuestionInfo.HelpId & "," & ReportQuestionInfo.EnvironmentVariable & "," & IIf(ReportQuestionInfo.Obligatorio, 1, 0) & "," & IIf(ReportQuestionInfo.SoloLectura, 1, 0) & ",'" + sqlEscape(ReportQuestionInfo.FiltroPadre) & "'," & IIf(ReportQuestionInfo.AyudaMultiple, 1, 0) & ")" & "select SCOPE_IDENTITY()", ConnectionString)
    End Function

    ''' <summary>
    ''' Updates the given ReportQuestionInfo information in the data base.
    ''' </summary>
    ''' <param name="ReportQuestionInfo">ReportQuestionInfo to update.</param>
    ''' <returns>Scalar result of the command.</returns>
    Public Function Update(ReportQuestionInfo As CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo) As Int32

        ' Every column is overwritten from the object, including properties still at their default
        ' values, and the row is chosen by the object's Id, so Id must already hold the stored
        ' key. AyudaMultiple is emitted as the text "1" or "0", which yields the same SQL as the
        ' numeric IIf used for the other flags.
        Return SQLDisconectedSchema.ExecuteScalar("UPDATE EBS_FilterCatalog SET FilterName='" & Funciones.sqlEscape(ReportQuestionInfo.FilterName) & "', FilterPrompt='" & Funciones.sqlEscape(ReportQuestionInfo.FilterPrompt) & "',FieldType='" & Funciones.sqlEscape(ReportQuestionInfo.FieldType) & "', FieldTable='" & Funciones.sqlEscape(ReportQuestionInfo.FieldTable) &
       "', FieldName='" & Funciones.sqlEscape(ReportQuestionInfo.FieldName) & "',CompareType='" & Funciones.sqlEscape(ReportQuestionInfo.CompareOperator) & "', DefaultValue='" & Funciones.sqlEscape(ReportQuestionInfo.DefaultValue) &
       "', ReportId=" & ReportQuestionInfo.ReportId & ", HelpId=" & ReportQuestionInfo.HelpId & ",environmentvariableid=" & ReportQuestionInfo.EnvironmentVariable & ",Obligatorio=" & IIf(ReportQuestionInfo.Obligatorio, 1, 0) & ",SoloLectura= " & IIf(ReportQuestionInfo.SoloLectura, 1, 0) & ",FiltroPadre='" & Funciones.sqlEscape(ReportQuestionInfo.FiltroPadre) & "',AyudaMultiple=" & IIf(ReportQuestionInfo.AyudaMultiple, "1", "0") & "  WHERE Id=" & ReportQuestionInfo.Id & "", ConnectionString)
    End Function

    ''' <summary>
    ''' Returns the raw rows whose HelpId is not null, without mapping them through GetVariable.
    ''' </summary>
    Public Function GetSimpleHelpQuestionTable() As DataTable

        Return SqlHelper.ExecuteDatatable("SELECT * FROM EBS_FILTERCATALOG WHERE Helpid IS NOT NULL", ConnectionString)

    End Function

    ''' <summary>
    ''' Deletes the ReportQuestionInfo corresponding to the given id.
    ''' </summary>
    ''' <param name="Id">Id of the ReportQuestionInfo to delete.</param>
    ''' <returns>Scalar result of the command.</returns>
    Public Function Delete(Id As Int32) As Int32
        ' The Id is formatted as an integer, so a non-existent Id simply deletes nothing.
        Dim str As String = String.Format("delete from ebs_FilterCatalog where Id={0}", Id)

        Return SQLDisconectedSchema.ExecuteScalar(str, ConnectionString)
    End Function

    ''' <summary>
    ''' Builds a WHERE clause from every property that differs from a freshly constructed instance,
    ''' so a property left at its default value is never searched on. Text properties match as LIKE
    ''' '%value%' and numeric ones as exact equality. For example, FieldName "cli" and ReportId 5
    ''' give " where  FieldName like '%cli%'  AND ReportId = 5".
    ''' </summary>
    Public Function FindBy(Variable As CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo) As List(Of CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo)
        Dim StringConditions As String
        Dim DataBaseReportQuestionInfo, InstanceReportQuestionInfo As CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo

        Try
            If Variable IsNot Nothing Then
                StringConditions = String.Empty
                ' A fresh instance is the baseline: a property is searched on only when the
                ' argument's value differs from this default.
                DataBaseReportQuestionInfo = New CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo
                InstanceReportQuestionInfo = Variable

                ' String.Compare is called with ignoreCase True, so a value that differs from the
                ' default only in letter case counts as unchanged and adds no condition.
                If String.Compare(InstanceReportQuestionInfo.FieldName, DataBaseReportQuestionInfo.FieldName, True) <> 0 Then
                    If StringConditions = String.Empty Then
                        ' Single quotes are doubled before the value is placed between the LIKE
                        ' wildcards, so O'Hara becomes O''Hara inside '%...%'.
                        StringConditions = StringConditions & " FieldName like '%" & Replace(InstanceReportQuestionInfo.FieldName, "'", "''") & "%' "
                    Else
                        StringConditions = StringConditions & " AND FieldName like '%" & Replace(InstanceReportQuestionInfo.FieldName, "'", "''") & "%' "
                    End If
                End If
                If String.Compare(InstanceReportQuestionInfo.CompareOperator, DataBaseReportQuestionInfo.CompareOperator, True) <> 0 Then
                    If StringConditions = String.Empty Then
                        StringConditions = StringConditions & " CompareType like '%" & Replace(InstanceReportQuestionInfo.CompareOperator, "'", "''") & "%' "
                    Else
                        StringConditions = StringConditions & " AND CompareType like '%" & Replace(InstanceReportQuestionInfo.CompareOperator, "'", "''") & "%' "
                    End If
                End If
                If String.Compare(InstanceReportQuestionInfo.DefaultValue, DataBaseReportQuestionInfo.DefaultValue, True) <> 0 Then
                    If StringConditions = String.Empty Then
                        StringConditions = StringConditions & " DefaultValue like '%" & Replace(InstanceReportQuestionInfo.DefaultValue, "'", "''") & "%' "
                    Else
                        StringConditions = StringConditions & " AND DefaultValue like '%" & Replace(InstanceReportQuestionInfo.DefaultValue, "'", "''") & "%' "
                    End If
                End If
                If String.Compare(InstanceReportQuestionInfo.FilterPrompt, DataBaseReportQuestionInfo.FilterPrompt, True) <> 0 Then
                    If StringConditions = String.Empty Then
                        StringConditions = StringConditions & " FilterPrompt like '%" & Replace(InstanceReportQuestionInfo.FilterPrompt, "'", "''") & "%' "
                    Else
                        StringConditions = StringConditions & " AND FilterPrompt like '%" & Replace(InstanceReportQuestionInfo.FilterPrompt, "'", "''") & "%' "
                    End If
                End If
                ' Numeric properties use exact equality, so a search for a HelpId equal to the
                ' default value cannot be expressed and that property is ignored.
                If InstanceReportQuestionInfo.HelpId <> DataBaseReportQuestionInfo.HelpId Then
                    If StringConditions = String.Empty Then
                        StringConditions = StringConditions & " HelpId = " & InstanceReportQuestionInfo.HelpId
                    Else
                        StringConditions = StringConditions & " AND HelpId = " & InstanceReportQuestionInfo.HelpId
                    End If
                End If
                If InstanceReportQuestionInfo.Id <> DataBaseReportQuestionInfo.Id Then
                    If StringConditions = String.Empty Then
                        StringConditions = StringConditions & " Id = " & InstanceReportQuestionInfo.Id
                    Else
                        StringConditions = StringConditions & " AND id = " & InstanceReportQuestionInfo.Id
                    End If
                End If
                If InstanceReportQuestionInfo.ReportId <> DataBaseReportQuestionInfo.ReportId Then
                    ' This check trims before testing for emptiness while most others do not. Each
                    ' appended fragment is non-empty, so both forms decide the same way.
                    If StringConditions.Trim = String.Empty Then
                        StringConditions = StringConditions & " ReportId = " & InstanceReportQuestionInfo.ReportId
                    Else
                        StringConditions = StringConditions & " AND ReportId = " & InstanceReportQuestionInfo.ReportId
                    End If
                End If
                If String.Compare(InstanceReportQuestionInfo.FieldTable, DataBaseReportQuestionInfo.FieldTable, True) <> 0 Then
                    If StringConditions = String.Empty Then
                        StringConditions = StringConditions & " FieldTable like '%" & Replace(InstanceReportQuestionInfo.FieldTable, "'", "''") & "%' "
                    Else
                        StringConditions = StringConditions & " AND FieldTable like '%" & Replace(InstanceReportQuestionInfo.FieldTable, "'", "''") & "%' "
                    End If
                End If
                If String.Compare(InstanceReportQuestionInfo.FieldType, DataBaseReportQuestionInfo.FieldType, True) <> 0 Then
                    If StringConditions = String.Empty Then
                        StringConditions = StringConditions & " FieldType like '%" & Replace(InstanceReportQuestionInfo.FieldType, "'", "''") & "%' "
                    Else
                        StringConditions = StringConditions & " AND FieldType like '%" & Replace(InstanceReportQuestionInfo.FieldType, "'", "''") & "%' "
                    End If
                End If
                If String.Compare(InstanceReportQuestionInfo.FilterName, DataBaseReportQuestionInfo.FilterName, True) <> 0 Then
                    If StringConditions.Trim = String.Empty Then
                        StringConditions = StringConditions & " FilterName like '%" & Replace(InstanceReportQuestionInfo.FilterName, "'", "''") & "%' "
                    Else
                        StringConditions = StringConditions & " AND FilterName like '%" & Replace(InstanceReportQuestionInfo.FilterName, "'", "''") & "%' "
                    End If
                End If

                ' When no property differs from the default, no query is run, and the method falls
                ' through to return Nothing rather than an empty list.
                If StringConditions.Trim <> String.Empty Then
                    StringConditions = " where " & StringConditions
                    Dim DT As DataTable = (SqlHelper.ExecuteDatatable("Select * From EBS_FILTERCATALOG" & StringConditions, ConnectionString))
                    Dim ReportQuestionInfoList As New List(Of CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo)
                    If DT IsNot Nothing Then
                        If DT.Rows.Count > 0 Then
                            For Each Row As DataRow In DT.Rows
                                ' Rows with a null Id are skipped, so the list can be shorter than
                                ' the table returned.
                                If Not IsDBNull(Row("Id")) Then
                                    ReportQuestionInfoList.Add(GetVariable(Row))
                                End If
                            Next
                        End If
                    End If
                    Return ReportQuestionInfoList
                Else
                    ' Clearing the local reference has no effect on the caller's object.
                    InstanceReportQuestionInfo = Nothing
                End If
            Else
                ' A null argument lands in the Catch below, where the message is written to the
                ' console and the exception is thrown again to the caller.
                Throw New Exception("Error, invalid argument was received.")
            End If
        Catch ex As Exception
            Console.WriteLine("Error: " + ex.Message)
            Throw ex
        End Try

        ' Reached only when no search condition was built, so callers must handle Nothing as well
        ' as a possibly empty list.
        Return Nothing
    End Function

#End Region

End Class
End Namespace
