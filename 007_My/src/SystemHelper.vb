Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Windows.Forms
Imports System.Drawing
Imports System.IO
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.DataAccess
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA.BusinessLayer

''' <summary>
''' Database and icon helpers for the menus. InitializeConnections reads CONFIG, fills its
''' connection-string fields and the system key, and checks two databases by opening them.
''' TestConnectionStrings and SyncUsers then use those filled fields. GetUserIconPath writes a
''' menu's stored file to a local folder and returns the path. AssignProcessIcon and LoadProcessIcon
''' turn a path into a bitmap through the shell32 import, and DestroyIcon releases each extracted
''' handle.
''' </summary>
Module SystemHelper

    ''' <summary>
    ''' The ANSI entry point is bound explicitly, and the path is marshalled as a VB by-reference
    ''' string; lpiIcon is passed by reference as the icon index.
    ''' </summary>
    <DllImport("shell32.dll", EntryPoint:="ExtractAssociatedIconA", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ExtractAssociatedIcon(ByVal hInst As IntPtr, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpIconPath As String, ByRef lpiIcon As Int32) As IntPtr

    End Function
    ''' <summary>
    ''' Icon.FromHandle does not take ownership of a native handle, so every handle from
    ''' ExtractAssociatedIcon has to be released here.
    ''' </summary>
    <DllImport("user32.dll", SetLastError:=True)> _
    Private Function DestroyIcon(ByVal hIcon As IntPtr) As Boolean
    End Function
    ''' <summary>
    ''' Runs one statement per user for menuKey, then repeats for each ancestor. For example, if
    ''' menu 12 has parent 4 and menu 4 has parent 0, it runs for 12, then 4, and stops.
    ''' </summary>
    Public Sub SyncUsers(ByVal menuKey As Integer)
        Dim parentId As Integer
        Dim users As DataTable
        Try
            users = CLS_USUARIO.GetAllUsuario_()
            ' A missing or empty user table skips the statements, but the climb to the parent menu
            ' still happens.
            If Not users Is Nothing Then
                If users.Rows.Count > 0 Then
                    Dim userRow As DataRow
                    For Each userRow In users.Rows
                        ' The user column value is trimmed and placed three times into the
                        ' statement text alongside menuKey, and the statement runs against
                        ' CONN_STRING_SIST.
                        SqlHelper.ExecuteNonQuery(ResourceStrings.GetString(-389345767) + userRow(ResourceStrings.GetString(-389345576)).ToString().Trim() + ResourceStrings.GetString(-389345589) + CStr(menuKey) + ResourceStrings.GetString(-389345564) + userRow(ResourceStrings.GetString(-389345576)).ToString().Trim() + ResourceStrings.GetString(-389345589) + CStr(menuKey) + ResourceStrings.GetString(-389345625) + userRow(ResourceStrings.GetString(-389345576)).ToString().Trim() + ResourceStrings.GetString(-389337479) + CStr(menuKey) + ResourceStrings.GetString(-389346963), CONFIG.CONN_STRING_SIST)
                    Next
                End If
            End If
            parentId = MenuBase.GetParentIdByKey(menuKey)
            ' Zero or a negative value ends the recursion, so only positive parent ids are
            ' visited.
            If parentId > 0 Then
                SyncUsers(parentId)
            End If
        Catch ex As Exception
            ' The recursive call sits inside this Try, so an error at any level ends the climb
            ' there and shows the failing method's name and the message.
            MessageBox.Show(ResourceStrings.GetString(-389347054) + ex.TargetSite.Name + ResourceStrings.GetString(-389338718) + ex.Message, ResourceStrings.GetString(-389337692), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' GetUserIconPath starts as String.Empty, so a menu with no child rows also returns an empty
    ''' string.
    ''' </summary>
    Public Function GetUserIconPath(ByVal menuKey As Integer) As String
        Dim menuRow As DataRow
        GetUserIconPath = String.Empty
        Try
            menuRow = MenuBase.FindMenuRowByName(CStr(menuKey))
            If menuRow Is Nothing Then
                Return String.Empty
            End If
            ' The column is read as a Boolean flag; a False value means the menu has no file to
            ' extract.
            If Not menuRow.Item(ResourceStrings.GetString(-389347015)) Then
                Return String.Empty
            End If
            ' Only the first child row is used. Its stored bytes, file name and date drive the
            ' rest of the method.
            Dim files As DataTable = MenuBase.LoadMenuChildren(CInt(menuRow(ResourceStrings.GetString(-389334618)).ToString().Trim()), True)
            If files.Rows.Count > 0 Then
                If Not IsDBNull(files.Rows(0)(ResourceStrings.GetString(-389333572))) Then
                    Dim fileName As String = Path.GetFileName(files.Rows(0)(ResourceStrings.GetString(-389340080)).ToString().Trim())
                    Dim fileDate As DateTime
                    If Not IsDBNull(files.Rows(0)(ResourceStrings.GetString(-389333604))) Then
                        fileDate = files.Rows(0)(ResourceStrings.GetString(-389333604))
                    Else
                        ' A row with no date falls back to the current time for the date part of
                        ' the name.
                        fileDate = Now
                    End If
                    Dim datePart As String = Format(fileDate, ResourceStrings.GetString(-389337780))
                    Dim fileData As Byte() = files.Rows(0)(ResourceStrings.GetString(-389333572))
                    Dim folderPath As String = Environment.CurrentDirectory + ResourceStrings.GetString(-389347030)
                    Dim folder As New DirectoryInfo(folderPath)
                    If Not folder.Exists Then
                        folder.Create()
                    End If

                    ' The path is folder + formatted date + menu key + file name. With the same
                    ' date, key and name, a later call finds the file already there and returns
                    ' its path without rewriting it.
                    Dim filePath As String = folderPath + datePart + CStr(menuKey) + fileName
                    Dim targetFile As New FileInfo(filePath)
                    Dim fileLength As Integer
                    If targetFile.Exists Then
                        fileLength = targetFile.Length
                    End If
                    If Not targetFile.Exists Then
                        Dim memoryStream As New IO.MemoryStream(fileData)
                        Dim fileStream As New IO.FileStream(filePath, FileMode.Create)
                        ' The whole byte array from the row is copied into a newly created file at
                        ' that path.
                        memoryStream.WriteTo(DirectCast(fileStream, Stream))
                        fileStream.Close()
                    End If
                    Return filePath
                Else
                    Return String.Empty
                End If
            End If
        Catch ex As Exception
            ' On any error the user sees the message, and the caller gets an empty path.
            MessageBox.Show(ResourceStrings.GetString(-389346874) + ex.Message)
            Return String.Empty
        End Try
    End Function
    ''' <summary>
    ''' Sets a property on target through late binding. The property name comes from a resource
    ''' string, and target must expose it as writable.
    ''' </summary>
    Public Sub AssignProcessIcon(ByVal iconPath As String, ByVal target As Object)
        Dim iconIndex As Integer
        Try
            Dim processHandle As IntPtr
            processHandle = System.Diagnostics.Process.GetCurrentProcess.Handle()
            ' Icon index 1 is passed by reference to the shell call.
            iconIndex = 1
            Dim appExtractIcon As IntPtr = ExtractAssociatedIcon(processHandle, iconPath, iconIndex)
            Dim appIcon As System.Drawing.Icon
            'esta la manera de asignar el icon de la ass verdadera
            appIcon = System.Drawing.SystemIcons.WinLogo
            appIcon = System.Drawing.Icon.FromHandle(appExtractIcon)
            Dim iconSource As Bitmap = appIcon.ToBitmap
            ' The target receives a new Bitmap copied from iconSource, so disposing iconSource
            ' afterwards does not affect what was assigned.
            CallByName(target, ResourceStrings.GetString(-389346836), CallType.Let, New System.Drawing.Bitmap(iconSource))
            iconSource.Dispose()
            appIcon.Dispose()
            ' The native handle is released last, after the managed icon built over it has been
            ' disposed.
            DestroyIcon(appExtractIcon)
        Catch ex As Exception
            MessageBox.Show(System.String.Format(ResourceStrings.GetString(-389346927), ex.Message))
        End Try

    End Sub
    ''' <summary>
    ''' Same extraction as AssignProcessIcon, but the copied bitmap is returned. Nothing is returned
    ''' if extraction or conversion fails.
    ''' </summary>
    Public Function LoadProcessIcon(ByVal iconPath As String) As Image
        Dim appExtractIcon As IntPtr
        Dim appIcon As Icon
        Dim iconBitmap As Bitmap
        Dim iconIndex As Integer
        Dim iconImage As Image = Nothing
        Try
            Dim processHandle As IntPtr
            processHandle = System.Diagnostics.Process.GetCurrentProcess.Handle()
            iconIndex = 1
            appExtractIcon = ExtractAssociatedIcon(processHandle, iconPath, iconIndex)
            'esta la manera de asignar el icon de la ass verdadera
            appIcon = System.Drawing.SystemIcons.WinLogo
            appIcon = System.Drawing.Icon.FromHandle(appExtractIcon)
            Dim rawBitmap As Bitmap = appIcon.ToBitmap
            ' The copy keeps the image valid once rawBitmap and the icon handle are released
            ' below.
            iconBitmap = New System.Drawing.Bitmap(rawBitmap)
            iconImage = iconBitmap
            rawBitmap.Dispose()
            appIcon.Dispose()
            DestroyIcon(appExtractIcon)
        Catch ex As Exception
            MessageBox.Show(System.String.Format(ResourceStrings.GetString(-389346927), ex.Message))
        End Try

        Return iconImage
    End Function
    Public Function InitializeConnections() As Boolean
        Dim sqlCN As SqlConnection = Nothing
        Try
            ' Loads settings first; every connection-string field is then filled from them, and
            ' the system key comes from AppConstants.SystemKey.
            CONFIG.Read()
            CONFIG.CONN_STRING_SIST = CONFIG.WelraviaConnectionString
            CONFIG.CONN_STRING_PASS = CONFIG.PassConnectionString
            CONFIG.CONN_STRING_BOOK = CONFIG.SystemConnectionString
            CONFIG.CLAVE_SISTEMA = SystemKey
            CONFIG = CONFIG
            CONFIG.CONN_STRING_SIST = CONFIG.WelraviaConnectionString
            CONFIG.CONN_STRING_PASS = CONFIG.PassConnectionString
            CONFIG.CONN_STRING_BOOK = CONFIG.SystemConnectionString
            CONFIG.CLAVE_SISTEMA = SystemKey
            CONFIG.DbPass = CONFIG.DbPass

            ' Opens and closes the main database connection only to prove it can be reached. A
            ' failure warns the user and returns False, and the Finally block still disposes the
            ' connection.
            Try
                sqlCN = New SqlConnection(CONFIG.WelraviaConnectionString)
                sqlCN.Open()
                sqlCN.Close()
            Catch
                MessageBox.Show(ResourceStrings.GetString(-389346936), ResourceStrings.GetString(-389347297), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Finally
                If sqlCN IsNot Nothing Then
                    sqlCN.Dispose()
                End If
            End Try

            ' The second check does the same for the pass database, so both must open for True.
            Try
                sqlCN = New SqlConnection(CONFIG.PassConnectionString)
                sqlCN.Open()
                sqlCN.Close()
            Catch
                MessageBox.Show(ResourceStrings.GetString(-389347272), ResourceStrings.GetString(-389347297), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Finally
                sqlCN.Close()
            End Try

            Return True

        Catch ex As Exception
            ' An unexpected error reaches here and the function ends without a Return, so a
            ' Boolean function yields its default, False.
            MessageBox.Show(System.String.Format(ResourceStrings.GetString(-389347185), ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' Returns False without connecting unless all seven configuration values are non-blank after
    ''' trimming.
    ''' </summary>
    Public Function TestConnectionStrings() As Boolean
        Dim testConnection As New SqlConnection()
        Try
            If Trim(CONFIG.CONN_STRING_BOOK) <> String.Empty _
                AndAlso Trim(CONFIG.CONN_STRING_PASS) <> String.Empty _
                AndAlso Trim(CONFIG.CONN_STRING_SIST) <> String.Empty _
                AndAlso Trim(CONFIG.Server) <> String.Empty _
                AndAlso Trim(CONFIG.DbWelravia) <> String.Empty _
                AndAlso Trim(CONFIG.DbPass) <> String.Empty _
                AndAlso Trim(CONFIG.DbSystem) <> String.Empty Then
                ' The same resource suffix is appended to each connection string before opening.
                testConnection.ConnectionString = CONFIG.CONN_STRING_BOOK + ResourceStrings.GetString(-389347157)
                testConnection.Open()
                testConnection.Close()
                testConnection.ConnectionString = CONFIG.CONN_STRING_PASS + ResourceStrings.GetString(-389347157)
                testConnection.Open()
                testConnection.Close()
                ' The strings are tried in the order BOOK, PASS, SIST, and the first one that
                ' fails to open sends control to the Catch.
                testConnection.ConnectionString = CONFIG.CONN_STRING_SIST + ResourceStrings.GetString(-389347157)
                testConnection.Open()
                testConnection.Close()
            Else
                Return False
            End If
            Return True

        Catch
            ' Any failure, whatever its cause, is reported only as False.
            Return False
        End Try

    End Function
End Module
