' Business-layer front end for menu items: it reads, creates, updates and deletes them, and
' filters the menu down to what a given user may see. Nearly every call is forwarded to the shared
' CLS_NIVMEN00 instance held in hs, whose connection string is set through the constructor or the
' ConnectionString property. The creation overloads fill a CLS_MenuInfo, and optionally a
' CLS_MenuOptionInfo whose item type is looked up by name through CLS_OptionType, then pass both
' to hs.CreateMenuItem. Save and SaveItem use Id = 0 to choose between creating and updating, and
' send option updates through CLS_FILE01. Many wrappers catch errors and rethrow a new Exception
' whose message has a context prefix.
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.EVRERA.Classes

Namespace Welravia.BusinessLayer
Public Class CLS_MENU

#Region "Constructores"

    ''' <summary>
    ''' Leaves hs as the default CLS_NIVMEN00 created by the field initializer, so the connection
    ''' string must be set afterwards through the property.
    ''' </summary>
    Public Sub New()

    End Sub

    Public Sub New(ConnectionString As String)
        ' Replaces the default instance from the field initializer with one built from the given
        ' connection string.
        hs = New CLS_NIVMEN00(ConnectionString)
    End Sub

#End Region

#Region "Propiedades"

    ''' <summary>
    ''' The getter reads straight from hs. The setter does nothing when hs is Nothing, so the value
    ''' is lost in that case.
    ''' </summary>
    Property ConnectionString As String
        Get
            Return hs.ConnectionString
        End Get
        Set(value As String)
            If hs Is Nothing Then : Return : End If

            hs.ConnectionString = value
        End Set
    End Property

    ''' <summary>
    ''' Shared by every method of this class. Because it is initialized here, it is already set when
    ''' either constructor runs.
    ''' </summary>
    Private hs As CLS_NIVMEN00 = New CLS_NIVMEN00

#End Region

#Region "Metodos"

    Function GetEntityObject(Id As Integer) As CLS_MenuInfo
        Return hs.GetEntityObject(Id)
    End Function

    ''' <param name="MenuInfo">Object that represent the data of the Menu that is required</param>
    Function GetEntityObject(MenuInfo As CLS_MenuInfo) As Integer
        ' Returns an Integer from the data layer rather than a menu object, so this overload maps
        ' an info object to a number.
        Return hs.GetEntityObject(MenuInfo)
    End Function

    Function GetMenu() As DataTable
        Return hs.GetSimpleMenuTable()
    End Function

    Public Function Delete(Id As Integer) As Boolean
        hs.Delete(Id)
        ' True only means hs.Delete did not throw; any exception propagates to the caller
        ' unchanged.
        Return True
    End Function

    Function CreateMenuItem(MenuConfig As CLS_MenuInfo, OptionConfig As CLS_MenuOptionInfo) As Integer
        Return hs.CreateMenuItem(MenuConfig, OptionConfig)
    End Function

    ''' <summary>
    ''' Creates a bare menu entry with no option attached, since Nothing is passed as OptionConfig,
    ''' and always uses SystemId 1.
    ''' </summary>
    Function CreateMenuItem(ParentId As Integer, Caption As String, Description As String, ProgramCode As String) As Integer
        Try
            Dim MenuConfig As New CLS_MenuInfo

            ' Items from this overload start inactive, while both CreateMenuOption overloads
            ' create active items.
            MenuConfig.IsActive = False
            MenuConfig.ParentId = ParentId
            MenuConfig.OptionName = Caption
            MenuConfig.Description = Description
            MenuConfig.SystemId = 1
            MenuConfig.ProgramCode = ProgramCode
            Return CreateMenuItem(MenuConfig, Nothing)
        Catch ex As Exception
            Dim msg As String = String.Format("Option Type(OptionType): {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Create a menu option by a RDLC report or document
    ''' </summary>
    ''' <param name="ParentId">Id of the parent</param>
    ''' <param name="Caption">Short name or caption in the menu</param>
    ''' <param name="Description">Long description</param>
    ''' <param name="OptionType">Option type REPORTE | DOCUMENTO</param>
    ''' <param name="OptionId">Id of the file</param>
    ''' <param name="Icon">Icon</param>
    ''' <param name="UrlDocumentation">Url documentation</param>
    ''' <param name="ProgramCode">Program code</param>
    Function CreateMenuOption(ParentId As Integer, Caption As String, Description As String, OptionType As String, OptionId As Integer, Icon As Byte(), UrlDocumentation As String, ProgramCode As String, Optional ByVal Clave As String = "") As Integer
        ' If OptionType is empty, or the lookup finds no matching type, no branch returns, so the
        ' function yields the Integer default 0 and nothing is created.
        If String.IsNullOrEmpty(OptionType) = False Then
            Dim toDataBase = New CLS_OptionTypeInfo
            toDataBase.OptionType = OptionType
            Dim oDataBase As New CLS_OptionType
            Dim dtto As List(Of CLS_OptionTypeInfo) = oDataBase.FindBy(toDataBase)

            If dtto IsNot Nothing Then
                If dtto.Count > 0 Then

                    Dim MenuConfig As New CLS_MenuInfo
                    MenuConfig.IsActive = True
                    MenuConfig.ParentId = ParentId
                    MenuConfig.OptionName = Caption
                    MenuConfig.Description = Description
                    MenuConfig.SystemId = 1
                    MenuConfig.ProgramCode = ProgramCode

                    Dim DefaultOption As New CLS_MenuOptionInfo
                    DefaultOption.FileFullPath = String.Empty
                    ' The match ignores case and surrounding spaces. Example: " formulario " with
                    ' OptionId 42 gives "DOCUMENTO:42". Any other type, including "REPORTE" or an
                    ' unknown name that still matched in the lookup, gives "REPORTE:42".
                    Select Case OptionType.Trim().ToUpper()
                        Case "FORMULARIO", "DOCUMENTO"
                            DefaultOption.Parameters = String.Format("DOCUMENTO:{0}", OptionId)
                        Case Else
                            DefaultOption.Parameters = String.Format("REPORTE:{0}", OptionId)
                    End Select
                    ' Only the first row returned by FindBy is used, so duplicate type names
                    ' resolve to whichever row comes first.
                    DefaultOption.ItemType = dtto(0).Id
                    ' The numeric file id is also stored as the long description, in addition to
                    ' being encoded in Parameters.
                    DefaultOption.LongDescription = OptionId
                    DefaultOption.ShortDescription = Caption
                    DefaultOption.ProgramCode = ProgramCode
                    DefaultOption.Icon = Icon
                    DefaultOption.UrlDocumentation = UrlDocumentation
                    DefaultOption.Clave = Clave
                    Return CreateMenuItem(MenuConfig, DefaultOption)
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Crea un menu de tipo asistente
    ''' </summary>
    ''' <param name="ParentId">Id del menu</param>
    ''' <param name="Caption">Nombre corto de la opcion</param>
    ''' <param name="Description">Descripcion</param>
    ''' <param name="OptionType">Tipo de menu</param>
    ''' <param name="AssemblyPath">Path DLL</param>
    Function CreateMenuOption(ParentId As Integer, Caption As String, Description As String, OptionType As String, AssemblyPath As String, Parameters As String, Icon As Byte(), UrlDocumentacion As String, ProgramCode As String, Optional ByVal Clave As String = "") As Integer
        ' This overload follows the same lookup-and-return-0 rules as the report/document
        ' overload, but it wraps any failure in an exception prefixed with the option-type
        ' context.
        Try
            If String.IsNullOrEmpty(OptionType) = False Then
                Dim toDataBase = New CLS_OptionTypeInfo
                toDataBase.OptionType = OptionType
                Dim oDataBase As New CLS_OptionType
                Dim dtto As List(Of CLS_OptionTypeInfo) = oDataBase.FindBy(toDataBase)

                If dtto IsNot Nothing Then
                    If dtto.Count > 0 Then

                        Dim MenuConfig As New CLS_MenuInfo
                        MenuConfig.IsActive = True
                        MenuConfig.ParentId = ParentId
                        MenuConfig.OptionName = Caption
                        MenuConfig.Description = Description
                        MenuConfig.SystemId = 1
                        MenuConfig.ProgramCode = ProgramCode

                        Dim DefaultOption As New CLS_MenuOptionInfo
                        ' For assistant-type items, the assembly path and the caller's Parameters
                        ' string are stored verbatim, with no DOCUMENTO/REPORTE prefix.
                        DefaultOption.FileFullPath = AssemblyPath
                        DefaultOption.Parameters = Parameters
                        DefaultOption.ItemType = dtto(0).Id
                        DefaultOption.ProgramCode = ProgramCode
                        DefaultOption.Icon = Icon
                        DefaultOption.UrlDocumentation = UrlDocumentacion
                        DefaultOption.Clave = Clave
                        Return CreateMenuItem(MenuConfig, DefaultOption)
                    End If
                End If
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("Option Type(OptionType): {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Create or update a menu item
    ''' </summary>
    Public Function Save(MenuInfo As CLS_MenuInfo, OptionInfo As CLS_MenuOptionInfo) As Integer
        ' An Id of 0 marks a new item, and the id returned by hs.CreateMenuItem is passed back to
        ' the caller. Any other Id triggers an update, and the existing Id is returned.
        If MenuInfo.Id = 0 Then
            Return Me.hs.CreateMenuItem(MenuInfo, OptionInfo)
        Else
            Me.hs.Update(MenuInfo)

            If OptionInfo IsNot Nothing Then
                ' Save only updates options that already have a positive Id; a new option passed
                ' with an existing menu is ignored. SaveItem creates it instead.
                If OptionInfo.Id > 0 Then
                    Dim fileDataLayer As New CLS_FILE01
                    fileDataLayer.Update(OptionInfo)
                End If
            End If

            Return MenuInfo.Id
        End If
    End Function

    Public Function SaveItem(MenuInfo As CLS_MenuInfo, OptionInfo As CLS_MenuOptionInfo) As Integer
        If MenuInfo.Id = 0 Then
            Return Me.hs.CreateMenuItem(MenuInfo, OptionInfo)
        Else
            Dim fileDataLayer As New CLS_FILE01
            Me.hs.Update(MenuInfo)

            If OptionInfo IsNot Nothing Then
                ' Links the option to its menu before it is written, so both updated and newly
                ' created options point at MenuInfo.Id.
                OptionInfo.MenuId = MenuInfo.Id
                If OptionInfo.Id > 0 Then
                    fileDataLayer.Update(OptionInfo)
                Else
                    ' Options without a positive Id are inserted here, which lets a caller attach
                    ' a new option to an existing menu.
                    fileDataLayer.CreateMenuOption(OptionInfo)
                End If
            End If

            Return MenuInfo.Id
        End If
    End Function

    Function GetMenuForUser(Usuario As CLS_USUARIO) As DataTable
        Return GetMenuForUser(Usuario.Iniciales, Usuario.PositionCode, Usuario.GroupCode)
    End Function

    Function GetMenuForUserMenu(Usuario As CLS_USUARIO) As DataTable
        Return GetMenuForUserMenu(Usuario.Iniciales, Usuario.PositionCode, Usuario.GroupCode)
    End Function

    Function GetMenuForUser(Initials As String, PositionCode As String, GroupCode As String) As DataTable
        Try
            ' The permissions reader reuses this object's connection string. The getter reads hs,
            ' so hs must exist.
            Dim hsPermitions As New CLS_MenuPermitions With {
                    .ConnectionString = ConnectionString
                    }
            Dim UserPermitions As DataTable = hsPermitions.GetAllUserPermitions(Initials, PositionCode, GroupCode)
            Dim UserMenu As DataTable = GetMenu()
            ' Clone copies only the schema. Rows are then copied one by one, so the user's table
            ' contains only the permitted menu rows.
            Dim ValidMenu As DataTable = UserMenu.Clone()
            Dim Row As DataRow

            For Each Row In UserMenu.Rows
                ' A menu row is kept when its OPC_ID value appears in any of the three permission
                ' columns checked by ExistOptionType.
                If ExistOptionType(Row(CLS_NIVMEN00.Columns.OPC_ID), UserPermitions) Then ValidMenu.ImportRow(Row)
            Next

            Return ValidMenu
        Catch ex As Exception
            Dim msg As String = String.Format("Menu : {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    Function GetMenuForUserMenu(Initials As String, PositionCode As String, GroupCode As String) As DataTable
        Try
            Dim hsPermitions As New CLS_MenuPermitions With {
                    .ConnectionString = ConnectionString
                    }
            ' Unlike GetMenuForUser, this returns the permission table as-is, without filtering it
            ' against the full menu.
            Dim UserPermitions As DataTable = hsPermitions.GetAllUserPermitionsMenu(Initials, PositionCode, GroupCode)
            Return UserPermitions
        Catch ex As Exception
            Dim msg As String = String.Format("Menu : {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Tries three filters in order and returns True on the first hit: OPC_ID, then
    ''' OPC_NIVEL_ACTUALIZA, then NIV_ID, each compared to OptionId. Example: OptionId 15 builds
    ''' "&lt;OPC_ID column&gt; = 15". If that finds no rows, the same value is tried against the
    ''' other two columns.
    ''' </summary>
    Private Function ExistOptionType(OptionId As Integer, Permitions As DataTable) As Boolean
        Try
            Dim filter As String = String.Format(CLS_NIVMEN00.Columns.OPC_ID & " = {0}", OptionId)
            ' Only current rows are searched, so rows deleted in the DataTable but not yet
            ' accepted are not counted as permissions.
            Dim ValidMenu As DataRow() = Permitions.Select(filter, String.Empty, DataViewRowState.CurrentRows)
            If ValidMenu IsNot Nothing Then
                If ValidMenu.Length > 0 Then Return True
            End If

            filter = String.Format(CLS_NIVMEN00.Columns.OPC_NIVEL_ACTUALIZA & " = {0}", OptionId)
            ValidMenu = Permitions.Select(filter, String.Empty, DataViewRowState.CurrentRows)
            If ValidMenu IsNot Nothing Then
                If ValidMenu.Length > 0 Then Return True
            End If

            filter = String.Format(CLS_NIVMEN00.Columns.NIV_ID & " = {0}", OptionId)
            ValidMenu = Permitions.Select(filter, String.Empty, DataViewRowState.CurrentRows)
            If ValidMenu IsNot Nothing Then
                If ValidMenu.Length > 0 Then Return True
            End If

        Catch ex As Exception
            ' On failure, the error is shown in a message box and the method returns False, so
            ' that menu row is dropped for the user rather than the whole call failing.
            System.Windows.Forms.MessageBox.Show(String.Format("Error: {0}", ex.Message))
        End Try

        Return False
    End Function

    Function GetTreeMenuTable() As DataTable
        Return hs.GetTreeMenuTable()
    End Function

    Function DeleteSatelliteMenu(ProgramCode As String) As Boolean
        Return hs.DeleteSatelliteMenu(ProgramCode)
    End Function

    Public Function FindBy(Menu As CLS_MenuInfo) As List(Of CLS_MenuInfo)
        Return hs.FindBy(Menu)
    End Function

    ''' <summary>
    ''' Obtiene la lista de parametros para la opcion que puede ejecutar en el menu
    ''' </summary>
    Public Function GetParameterOptions() As Hashtable
        ' Keys are the Spanish labels shown to users, and values are the tokens the option
        ' parameters use. Hashtable does not keep insertion order when enumerated.
        Dim colleccion As New Hashtable
        colleccion.Add("Colección", "COLLECTION")
        colleccion.Add("Sentencia", "SELECT")
        colleccion.Add("Identificador", "ReporteId")

        Return colleccion
    End Function

    Public Function GetIdNIVMEN00(OptionTypeId) As Integer
        ' The id is passed through unchanged, and the data layer's result is returned as an
        ' Integer.
        Return hs.GetIdNIVMEN00(OptionTypeId)
    End Function

    Public Function FindProgramCodeItem(ItemId As Integer) As String
        Try
            Return hs.FindProgramCodeItem(ItemId)
        Catch ex As Exception
            ' Only the message survives into the new exception, prefixed with "Menu:".
            Throw New Exception(String.Format("Menu: {0}", ex.Message))
        End Try
    End Function

    Public Function ExistProgramCode(ProgramCode As String) As Integer
        Try
            ' Returns whatever Integer the data layer reports for the program code. Failures are
            ' rethrown with a validation prefix.
            Return hs.ExistProgramCode(ProgramCode)
        Catch ex As Exception
            Throw New Exception(String.Format("Menu Validation: {0}", ex.Message))
        End Try
    End Function

    Public Sub RemoveMissingItem(ListMenu As List(Of Integer))
        Try
            ' Forwards the list of menu ids to the data layer, which decides what counts as
            ' missing. Errors are rethrown with a deletion prefix.
            hs.RemoveMissingItem(ListMenu)
        Catch ex As Exception
            Throw New Exception(String.Format("Eliminar Menu: {0}", ex.Message))
        End Try
    End Sub

    Public Sub RemoveMissingItem(PogramCode As String, ListMenu As List(Of Integer))
        Try
            ' Same as the single-argument overload, but the data layer also receives the program
            ' code to narrow the removal.
            hs.RemoveMissingItem(PogramCode, ListMenu)
        Catch ex As Exception
            Throw New Exception(String.Format("Eliminar Menu: {0}", ex.Message))
        End Try
    End Sub

    Function GetMenuInfo(row As DataRow) As CLS_MenuInfo
        ' Converts a row from the menu tables returned above back into an info object via the data
        ' layer.
        Return hs.GetMenuInfo(row)
    End Function

#End Region

End Class
End Namespace
