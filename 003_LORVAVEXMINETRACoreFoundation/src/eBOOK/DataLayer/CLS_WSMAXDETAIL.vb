Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports LORVAVEX.EVRERA.DataAccess
Imports System.Data.SqlClient

Namespace eBOOK.DataLayer


    ''' <summary>
    ''' Reads and writes one detail header row for a workspace, kept in an "_Enc" table whose name
    ''' comes from the database at run time. Insert and update write to eBookName_Initials_Enc,
    ''' while Load and getWSMaxDetailEnc read from eBookName_Enc. Every method logs failures to the
    ''' console and returns a default (0, empty string or Nothing) instead of throwing.
    ''' </summary>
    Public Class CLS_WSMAXDETAIL

#Region "ATRIBUTOS DE LA CLASE"

        Public Const BookName As String = "WSMaxDetail_Sist"

#End Region

#Region "PROPIEDADES DE LA CLASE"

        ''' <summary>
        ''' Browsable(False) hides these properties from property grids. ReadOnly(True) applies only
        ''' at design time; the setters stay public and Load assigns them.
        ''' </summary>
        <ComponentModel.Category("Datos")> _
        <ComponentModel.Browsable(False)> _
        <ComponentModel.DesignOnly(False)> _
        <ComponentModel.Description("Indicates the id of the Detail object.")> _
        <ComponentModel.ReadOnly(True)> _
        <ComponentModel.Bindable(False)> _
        Public Property Id() As Integer

        <ComponentModel.Category("Datos")> _
        <ComponentModel.Browsable(False)> _
        <ComponentModel.DesignOnly(False)> _
        <ComponentModel.Description("Indicates the id of the Workspace.")> _
        <ComponentModel.ReadOnly(True)> _
        <ComponentModel.Bindable(False)> _
        Public Property WS_Id() As Integer

        <ComponentModel.Category("Datos")> _
        <ComponentModel.Browsable(False)> _
        <ComponentModel.DesignOnly(False)> _
        <ComponentModel.Description("Indicates the id of the book to be detailed.")> _
        <ComponentModel.ReadOnly(True)> _
        <ComponentModel.Bindable(False)> _
        Public Property DetailBookId() As Integer

        <ComponentModel.Category("Datos")> _
        <ComponentModel.Browsable(False)> _
        <ComponentModel.DesignOnly(False)> _
        <ComponentModel.Description("Indicates the book view id to be detailed.")> _
        <ComponentModel.ReadOnly(False)> _
        <ComponentModel.Bindable(False)> _
        <ComponentModel.DefaultValue("Nombre")> _
        Public Property DetailViewId() As Integer

        ''' <summary>
        ''' Starts as an empty string, so insert and update never send a null for this column.
        ''' </summary>
        <ComponentModel.Category("Datos")> _
        <ComponentModel.Browsable(False)> _
        <ComponentModel.DesignOnly(False)> _
        <ComponentModel.Description("Indicates the column name that contains the document number of the detailed book.")> _
        <ComponentModel.ReadOnly(False)> _
        <ComponentModel.Bindable(False)> _
        <ComponentModel.DefaultValue("Descripción")> _
        Public Property NumDocColumn() As String = String.Empty

#End Region

#Region "METODOS DE LA CLASE"

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Only Load sets the properties, from the row whose WS_Id matches the argument. If no row
        ''' exists, every property keeps its default, so WS_Id stays 0 rather than taking the value
        ''' passed in.
        ''' </summary>
        Public Sub New(ByVal WS_Id As Integer)
            MyBase.New()
            Load(WS_Id)
        End Sub

        ''' <summary>
        ''' Returns the new row's identity, or 0 when the configuration, the book lookup or the
        ''' user's initials are missing, or when the call throws.
        ''' </summary>
        Public Function insert() As Integer
            Dim result As Integer
            Dim sSql As String
            Dim myTable As DataTable
            Dim eBookName As String = String.Empty
            Dim UserBook As String = String.Empty
            Dim UserIni As String = String.Empty
            Try
                If Not CONFIG Is Nothing AndAlso CONFIG.SystemConnectionString.Trim <> String.Empty Then

                    ' There is no WHERE or ORDER BY, so only the first row of the join is used,
                    ' and SQL does not fix which row that is when several match.
                    sSql = " SELECT wg.eBookName, wg.UserBook" & vbCrLf & " FROM WSGroup wg" & vbCrLf & " INNER JOIN Sistema.WSDetailBookGroup wdg" & vbCrLf & " ON wg.BookId = wdg.BookId" & vbCrLf

                    myTable = SqlHelper.ExecuteDatatable(sSql, CONFIG.SystemConnectionString)
                    If Not myTable Is Nothing AndAlso myTable.Rows.Count > 0 Then
                        eBookName = myTable.Rows(0)("eBookName").ToString.Trim

                        UserBook = myTable.Rows(0)("UserBook").ToString.Trim

                        ' Initials are read only when the global user exists and has a non-blank
                        ' login; otherwise UserIni stays empty and the insert is skipped.
                        If Not gUsuario Is Nothing Then
                            If gUsuario.Login.Trim <> String.Empty Then
                                UserIni = gUsuario.Iniciales
                            End If
                        End If


                        ' UserBook is only checked for being non-blank; it does not appear in the
                        ' generated statement.
                        If eBookName.Trim <> String.Empty AndAlso UserBook.Trim <> String.Empty AndAlso Not String.IsNullOrWhiteSpace(UserIni) Then

                            sSql = " INSERT" & vbCrLf
                            ' The target table is built from the book name and the user's
                            ' initials, so eBookName "Ventas" with initials "JP" gives
                            ' Ventas_JP_Enc. The integer properties are concatenated directly, and
                            ' only NumDocColumn goes through Funciones.sqlEscape.
                            sSql = sSql & " INTO " & eBookName & "_" & UserIni & "_Enc(WS_Id" & vbCrLf & ", DetailBookId, DetailViewId, NumDocColumn)" & vbCrLf & " VALUES (" & Me.WS_Id & ", " & Me.DetailBookId & ", " & Me.DetailViewId & ", '" & Funciones.sqlEscape(Me.NumDocColumn) & "')" & vbCrLf

                            sSql &= " DECLARE @iid integer" & vbCrLf

                            ' SCOPE_IDENTITY has to run in the same batch as the INSERT to see the
                            ' identity it generated, which is why both live in one string.
                            sSql &= " SET @iid = SCOPE_IDENTITY()" & vbCrLf & " SELECT @iid" & vbCrLf

                            ' Every single quote is doubled so the whole batch can be passed as
                            ' one string literal to EXEC. For example, '...' inside becomes
                            ' ''...'', which EXEC turns back into '...' before running it.
                            sSql = " EXEC('" & sSql.Replace("'", "''") & "')"

                            result = SqlHelper.ExecuteScalar(sSql, CONFIG.SystemConnectionString)
                        Else

                            Console.WriteLine("cant locate a valid table for currentuser perhaps the inicials field havent been fill up.")
                        End If
                    Else
                        Console.WriteLine("cant locate a valid table for currentuser perhaps the inicials field havent been fill up.")
                    End If
                Else
                    Console.WriteLine("the system connection has never been estabilished, there cant be loaded any GLOBAL var")
                End If
            Catch ex As Exception
                ' Exceptions from the lookup, the SQL or the conversion of the scalar end up here,
                ' and result stays at its default of 0.
                Console.WriteLine("error executing " & ex.TargetSite.Name & " msg: " & ex.Message)
            End Try
            Return result
        End Function

        Public Function update() As Integer
            Dim sSql As String
            Dim result As Integer
            Dim myTable As DataTable
            Dim eBookName As String
            Dim UserBook As String
            Dim UserIni As String = Nothing
            Try
                If Not CONFIG Is Nothing AndAlso CONFIG.SystemConnectionString.Trim <> String.Empty Then

                    sSql = " SELECT wg.eBookName, wg.UserBook" & vbCrLf & " FROM WSGroup wg" & vbCrLf & " INNER JOIN Sistema.WSDetailBookGroup wdg" & vbCrLf & " ON wg.BookId = wdg.BookId" & vbCrLf

                    myTable = SqlHelper.ExecuteDatatable(sSql, CONFIG.SystemConnectionString)
                    If Not myTable Is Nothing AndAlso myTable.Rows.Count > 0 Then
                        eBookName = myTable.Rows(0)("eBookName").ToString.Trim

                        UserBook = myTable.Rows(0)("UserBook").ToString.Trim

                        If Not gUsuario Is Nothing Then
                            If gUsuario.Login.Trim <> String.Empty Then
                                UserIni = gUsuario.Iniciales
                            End If
                        End If


                        If eBookName.Trim <> String.Empty AndAlso UserBook.Trim <> String.Empty AndAlso Not String.IsNullOrWhiteSpace(UserIni) Then

                            ' @iid is first set from an existing row whose Id equals Me.Id; if
                            ' none matches, it stays NULL.
                            sSql = " DECLARE @iid integer" & vbCrLf & " SELECT @iid = Id FROM " & eBookName & "_" & UserIni & "_Enc WHERE Id = " & Me.Id & vbCrLf
                            ' The WHERE clause uses the absolute value of Id, and SET @iid assigns
                            ' Me.Id only when a row is updated. With Id = -5, the SELECT above
                            ' finds nothing, the UPDATE changes row 5, and the batch returns -5.
                            sSql = sSql & " UPDATE " & eBookName & "_" & UserIni & "_Enc" & vbCrLf & " SET @iid = " & Me.Id & ", WS_Id = " & Me.WS_Id & ", DetailBookId = " & Me.DetailBookId & ", DetailViewId = " & Me.DetailViewId & vbCrLf & " , NumDocColumn = '" & Funciones.sqlEscape(Me.NumDocColumn) & "' WHERE Id = " & Math.Abs(Me.Id) & vbCrLf
                            sSql &= " SELECT @iid" & vbCrLf

                            ' The quotes are wrapped the same way as in insert, so the dynamic
                            ' table name and the values run as a single EXEC batch.
                            sSql = " EXEC('" & sSql.Replace("'", "''") & "')"

                            result = SqlHelper.ExecuteScalar(sSql, CONFIG.SystemConnectionString)
                        Else
                            Console.WriteLine("cant locate a valid table for currentuser perhaps the inicials field havent been fill up.")
                        End If
                    Else
                        Console.WriteLine("cant locate a valid table for currentuser perhaps the inicials field havent been fill up.")
                    End If
                Else
                    Console.WriteLine("the system connection has never been estabilished, there cant be loaded any GLOBAL var")
                End If
            Catch ex As Exception
                Console.WriteLine("error executing " & ex.TargetSite.Name & " msg: " & ex.Message)
            End Try
            Return result
        End Function


        ''' <summary>
        ''' Fills the properties from the first row returned for the workspace. Any extra rows are
        ''' ignored.
        ''' </summary>
        Private Sub Load(ByVal wsId As Integer)
            Dim myTable As DataTable
            Try
                myTable = getWSMaxDetailEnc(wsId)
                If Not myTable Is Nothing AndAlso myTable.Rows.Count > 0 Then
                    ' Each integer column is guarded against DBNull; a null leaves the property at
                    ' its current value, which is 0 after the parameterless constructor.
                    If Not IsDBNull(myTable.Rows(0)("Id")) Then
                        Id = CInt(myTable.Rows(0)("Id"))
                    End If
                    If Not IsDBNull(myTable.Rows(0)("WS_Id")) Then
                        WS_Id = CInt(myTable.Rows(0)("WS_Id"))
                    End If
                    If Not IsDBNull(myTable.Rows(0)("DetailBookId")) Then
                        DetailBookId = CInt(myTable.Rows(0)("DetailBookId"))
                    End If
                    If Not IsDBNull(myTable.Rows(0)("DetailViewId")) Then
                        DetailViewId = CInt(myTable.Rows(0)("DetailViewId"))
                    End If
                    ' This column has no DBNull check because DBNull.ToString gives an empty
                    ' string.
                    NumDocColumn = myTable.Rows(0)("NumDocColumn").ToString.Trim

                Else
                    Console.WriteLine("the datatable has returned no data")
                End If
            Catch ex As Exception
                Console.WriteLine("error executing " & ex.TargetSite.Name & " msg: " & ex.Message)
            End Try
        End Sub

        ''' <summary>
        ''' ExecuteScalar returns the first column of the first joined row, so this is wg.id of that
        ''' row. It returns 0 when the configuration is missing or the query fails.
        ''' </summary>
        Public Shared Function getInternalBookId() As Integer
            Dim result As Integer
            Try
                If Not CONFIG Is Nothing AndAlso CONFIG.SystemConnectionString <> String.Empty Then
                    Dim iResult As Integer = SqlHelper.ExecuteScalar(" SELECT wg.id" & vbCrLf & " FROM WSGroup wg" & vbCrLf & " INNER JOIN Sistema.WSDetailBookGroup wdg" & vbCrLf & " ON wg.BookId = wdg.BookId" & vbCrLf, CONFIG.SystemConnectionString)
                    result = iResult
                Else
                    Dim mgs As String = "cant locate a valid table for currentuser perhaps the inicials field havent been fill up."
                    Console.WriteLine(mgs)
                End If
            Catch ex As Exception
                Console.WriteLine("error executing " & ex.TargetSite.Name & " msg: " & ex.Message)
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Returns the base book name without the user's initials. Both "no matching row" and
        ''' "configuration missing" give an empty string.
        ''' </summary>
        Public Shared Function getEncTableName() As String
            Dim TableName As String
            Dim myTable As DataTable
            TableName = String.Empty
            Try
                If Not CONFIG Is Nothing AndAlso CONFIG.SystemConnectionString <> String.Empty Then
                    ' This is the same join as insert and update, so all of them resolve the same
                    ' first row of WSGroup.
                    myTable = SqlHelper.ExecuteDatatable(" SELECT wg.eBookName" & vbCrLf & " FROM WSGroup wg" & vbCrLf & " INNER JOIN Sistema.WSDetailBookGroup wdg" & vbCrLf & " ON wg.BookId = wdg.BookId" & vbCrLf, CONFIG.SystemConnectionString)

                    If Not myTable Is Nothing AndAlso myTable.Rows.Count > 0 Then
                        TableName = myTable.Rows(0)("eBookName").ToString.Trim

                    Else
                        TableName = String.Empty
                    End If

                Else
                    Dim mgs As String = "ERROR cant locate a valid value for id from Catfolder"
                    Console.WriteLine(mgs)
                End If
            Catch ex As Exception
                Console.WriteLine("error executing " & ex.TargetSite.Name & " msg: " & ex.Message)
            End Try
            Return TableName
        End Function

        ''' <summary>
        ''' Returns Nothing when an exception is caught. This includes the case where CONFIG is
        ''' Nothing, because this method reads CONFIG.SystemConnectionString without checking it
        ''' first.
        ''' </summary>
        Public Shared Function getWSMaxDetailEnc(ByVal Ws_id As Integer) As DataTable
            Dim myTable As DataTable = Nothing
            Dim TableName As String
            Try

                ' Only "_Enc" is appended to this name, so the table read here differs from the
                ' initials-based table that insert and update write to. If the name is empty, the
                ' query names a table called just _Enc.
                TableName = getEncTableName()

                ' The workspace id is concatenated as an integer, and SELECT * makes Load depend
                ' on the column names Id, WS_Id, DetailBookId, DetailViewId and NumDocColumn being
                ' present.
                myTable = SqlHelper.ExecuteDatatable(" SELECT *" & vbCrLf & " FROM " & TableName & _
                                                          "_Enc" & vbCrLf & " WHERE WS_Id = " & Ws_id & vbCrLf, CONFIG.SystemConnectionString)
            Catch ex As Exception
                Console.WriteLine("error executing " & ex.TargetSite.Name & " msg: " & ex.Message)
            End Try
            Return myTable
        End Function

#End Region

    End Class

End Namespace
