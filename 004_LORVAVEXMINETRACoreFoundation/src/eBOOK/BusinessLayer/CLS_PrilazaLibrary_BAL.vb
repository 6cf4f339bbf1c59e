Imports Microsoft.VisualBasic
Imports System
Imports System.ServiceModel
Imports System.Data
Imports System.Data.SqlClient
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Prilaza_Net.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Prilaza_Net.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.EVRERA.BusinessLayer
Imports [GLOBAL] = LORVAVEX.EVRERA.[GLOBAL]

Namespace eBook.BusinessLayer
Partial Public Class CLS_PrilazaLibrary_BAL
    ''' <summary>
    ''' DataLayer para manter cnexión no servidor
    ''' </summary>
    Public Property ConnectionString() As String
        Get
            ' Reads and writes the data layer's own connection string, so the property works as
            ' soon as the class is created. Reports read by CopyReport and UpdateReport come from
            ' this connection, and ExecuteQuery and the table-name helpers use the data layer with
            ' whatever default it holds.
            Return _eBookDAL.ConnectionString
        End Get
        Set(ByVal value As String)
            _eBookDAL.ConnectionString = value
        End Set
    End Property
    ''' <summary>
    ''' Created at field initialisation, so ConnectionString and the table-name helpers can be used
    ''' without any setup call.
    ''' </summary>
    Private _eBookDAL As New CLS_PrilazaLibrary_DAL

    ''' <summary>
    ''' Lista para Ordenamiento de paginas y grupos de un menu
    ''' </summary>
    Public Property ListPageSort() As List(Of String)
        Get
            Return _listPagesSort
        End Get
        Set(ByVal value As List(Of String))
            _listPagesSort = value
        End Set
    End Property
    Private _listPagesSort As List(Of String)
    Private _listConfig As New Dictionary(Of Integer, Dictionary(Of Integer, String))
    ''' <summary>
    ''' Source menu catalog read by GetCodeMenu through its RibbonParentId, IdMenu and MenuCode
    ''' columns; it must be assigned before SaveMenu runs, because SaveMenu calls GetCodeMenu with
    ''' no check for Nothing.
    ''' </summary>
    Private _Menu As DataTable
    ''' <summary>
    ''' Source ribbon catalog read by OrderGroup and both OrderPage overloads through the
    ''' RibbonParentId, RibbonFather, Id, ItemType, ColumnOrder and Descripcion columns. When it is
    ''' Nothing or has no rows, every order comes back as 0.
    ''' </summary>
    Private _Ribbon As DataTable

    ''' <summary>
    ''' Tabla de Menus
    ''' </summary>
    Public Property Menus() As DataTable
        Get
            Return _Menu
        End Get
        Set(ByVal value As DataTable)
            _Menu = value
        End Set
    End Property

    ''' <summary>
    ''' Tabla de Opciones de ventana principal( Pagina, Grupo, Opcion)
    ''' </summary>
    Public Property Ribbon() As DataTable
        Get
            Return _Ribbon
        End Get
        Set(ByVal value As DataTable)
            _Ribbon = value
        End Set
    End Property
    ''' <summary>
    ''' Diccionario Con Las opciones para actualizar el catalogo de menus
    ''' </summary>
    Public Property MenuParentId As New Dictionary(Of String, List(Of Integer))
    ''' <summary>
    ''' Diccionario Con Las opciones para actualizar el catalogo de paginas de la ventana principal
    ''' </summary>
    Public Property RibbonParentId As New Dictionary(Of String, List(Of Integer))
    ''' <summary>
    ''' Lista Global de Menu
    ''' </summary>
    Public ListMenuId As New List(Of Integer)
    ''' <summary>
    ''' Lista Global de la Ventana principal
    ''' </summary>
    Public ListRibbonId As New List(Of Integer)

    ''' <summary>
    ''' Indica Si existe una tabla o una vista en la base de datos
    ''' </summary>
    Public Function ExistTableName(ByVal TableName As String, Optional ByVal NewConnectionString As String = "") As Boolean
        Try
            Dim IExist As Boolean
            ' The optional connection string is handed to the data layer unchanged, empty value
            ' included. Any error is rethrown as a new exception that keeps only the message,
            ' prefixed with the method name.
            IExist = _eBookDAL.ExistTableName(TableName, NewConnectionString)
            Return IExist
        Catch ex As Exception
            Throw New Exception(String.Format("ExistTableName. {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Obtiene el nombre de la tabla principal de una consulta
    ''' </summary>
    ''' <param name="SQL">Una consulta a verificar</param>
    ''' <returns>Nombre de la tabla principal</returns>
    Public Function ExecuteQuery(ByVal SQL As String) As String
        Try
            ' Despite its name, this runs no query. It resolves the main table name of the given
            ' SQL through the data layer, passing an empty connection string.
            Dim TableName As String = _eBookDAL.GetHeaderTableName(SQL, String.Empty)
            Return TableName
        Catch ex As Exception
            Throw New Exception(String.Format("ExecuteQuery. {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Obteiene el Nombre de la tabla relacionada a un libro o plantilla. La Consulta deve ser Campo 
    ''' a Campo de la Tabla Principal.
    ''' </summary>
    ''' <param name="SQL">Consulta de Libro</param>
    ''' <param name="NewConnectionString">Cadena de Conexion de libro</param>
    ''' <returns>Nombre de la tabla</returns>
    Public Function GetHeaderTableName(ByVal SQL As String, Optional ByVal NewConnectionString As String = "")
        Try
            ' The function has no As clause, so the resolved name is returned as Object.
            ' ReplaceSQLBooks calls it with an empty connection string, and GetOrCreateHelp calls
            ' it once that way and once with the target connection to map a table name across
            ' databases.
            Dim HeaderName As String = Me._eBookDAL.GetHeaderTableName(SQL, NewConnectionString)
            Return HeaderName
        Catch ex As Exception
            Throw New Exception(String.Format("Error al Obtener el nombre de la tabla principal del libro. {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Obteiene el Nombre de la tabla relacionada a un libro o plantilla. La Consulta deve ser Campo 
    ''' a Campo de la Tabla Detalle.
    ''' </summary>
    ''' <param name="SQL">Consulta de Libro</param>
    ''' <param name="NewConnectionString">Cadena de Conexion de libro</param>
    ''' <returns>Nombre de la tabla</returns>
    Public Function GetDetailtableName(ByVal SQL As String, Optional ByVal NewConnectionString As String = "")
        Try
            ' Same pattern as GetHeaderTableName but asks the data layer for the detail table. Its
            ' error text is identical to the header variant's, so the message alone does not tell
            ' the two apart.
            Dim DetailName As String = Me._eBookDAL.GetDetailtableName(SQL, NewConnectionString)
            Return DetailName
        Catch ex As Exception
            Throw New Exception(String.Format("Error al Obtener el nombre de la tabla principal del libro. {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Copia un reporte a otra base de datos
    ''' </summary>
    Public Function CopyReport(ByVal ReportId As Integer, ByVal NewReportName As String, ByVal NewConnectionString As String, ByVal SQL As String, ByVal overwrite As Boolean) As Integer
        ' An empty target connection makes the copy land in the same database as the source.
        If String.IsNullOrEmpty(NewConnectionString) Then NewConnectionString = ConnectionString
        Dim ReportBAL As New CLS_ReportBAL With {.ConnectionString = ConnectionString}
        ' The report and its question variables are always read from this instance's
        ' ConnectionString, which acts as the source.
        Dim oReportInfo As CLS_ReportInfo = ReportBAL.GetReport(ReportId)
        Dim ListReportVariables As List(Of CLS_ReportQuestionInfo) = ReportBAL.GetReportVariables(ReportId)

        ' Help references are remapped before the report is saved, so each variable points at a
        ' help id that exists in the target database.
        If ListReportVariables IsNot Nothing AndAlso ListReportVariables.Count > 0 Then
            Dim helpdbbal As New CLS_HELP With {.ConnectionString = ConnectionString}
            Dim helpipdbbal As New CLS_HELP With {.ConnectionString = NewConnectionString}
            For Each ReportVariable As CLS_ReportQuestionInfo In ListReportVariables
                If ReportVariable.HelpId > 0 Then
                    'OBTENER Y CREAR AYUDA DE VARIABLE
                    Dim helpdb As CLS_TabEstInfo = helpdbbal.GetHelp(ReportVariable.HelpId)
                    ' The target help is matched by Description. A result of zero or less means no
                    ' such help exists there, and it is created from the source record.
                    ReportVariable.HelpId = helpipdbbal.GetHelpId(helpdb.Description)
                    If ReportVariable.HelpId <= 0 Then
                        ' The source help's Id is cleared so the record is saved as a new row in
                        ' the target, the same way every create path in this class prepares a
                        ' record.
                        helpdb.Id = 0
                        ReportVariable.HelpId = helpipdbbal.Save(helpdb)
                    End If
                End If
            Next
        End If

        ' A missing report, or one with a non-positive Id, ends the copy with an exception. The
        ' help remapping above has already run by then, so any helps it created in the target
        ' remain.
        If oReportInfo IsNot Nothing AndAlso oReportInfo.Id > 0 Then
            Dim SaveReportBAL As New CLS_ReportBAL()
            SaveReportBAL.ConnectionString = NewConnectionString
            ' With overwrite the caller's SQL replaces the stored statement as is. Without it, the
            ' stored statement goes through ReplaceSQLBooks so the table placeholders declared in
            ' its header comment are resolved.
            If overwrite = True Then
                oReportInfo.SQLStatement = SQL
            Else
                oReportInfo.SQLStatement = ReplaceSQLBooks(oReportInfo.SQLStatement)
            End If
            ' Resetting Id makes the target save a new report, named NewReportName, instead of
            ' touching an existing one.
            oReportInfo.Id = 0
            Return SaveReportBAL.CopyReport(oReportInfo, ListReportVariables, NewReportName)
        Else
            Throw New Exception("No existe el Reporte")
        End If
    End Function

    ''' <summary>
    ''' Actualiza un reporte 
    ''' </summary>
    Public Function UpdateReport(ByVal ReportId As Integer, ByVal NewReportId As Integer, ByVal SQL As String, ByVal NewConnectionString As String) As Integer
        Try
            ' Unlike CopyReport, this saves onto the caller-supplied NewReportId and always takes
            ' the caller's SQL, and every error is rewrapped with a single message.
            If String.IsNullOrEmpty(NewConnectionString) Then NewConnectionString = ConnectionString
            Dim ReportBAL As New CLS_ReportBAL With {.ConnectionString = ConnectionString}
            Dim oReportInfo As CLS_ReportInfo = ReportBAL.GetReport(ReportId)
            Dim ListReportVariables As List(Of CLS_ReportQuestionInfo) = ReportBAL.GetReportVariables(ReportId)

            If ListReportVariables IsNot Nothing Then
                If ListReportVariables.Count > 0 Then
                    'For each Report Variable if help > 0 Then Copy and save Help
                    'and return new id
                    Dim helpdbbal As New CLS_HELP With {.ConnectionString = ConnectionString}
                    Dim helpipdbbal As New CLS_HELP With {.ConnectionString = NewConnectionString}
                    For Each ReportVariable As CLS_ReportQuestionInfo In ListReportVariables
                        If ReportVariable.HelpId > 0 Then
                            'OBTENER Y CREAR AYUDA DE VARIABLE
                            Dim helpdb As CLS_TabEstInfo = helpdbbal.GetHelp(ReportVariable.HelpId)
                            ReportVariable.HelpId = helpipdbbal.GetHelpId(helpdb.Description)
                            If ReportVariable.HelpId <= 0 Then
                                helpdb.Id = 0
                                ReportVariable.HelpId = helpipdbbal.Save(helpdb)
                            End If
                        End If
                    Next
                End If
            End If

            If oReportInfo IsNot Nothing AndAlso oReportInfo.Id > 0 Then
                Dim SaveReportBAL As New CLS_ReportBAL()
                SaveReportBAL.ConnectionString = NewConnectionString
                ' The target id comes from the caller; the source id is used only to read the
                ' report and its variables.
                oReportInfo.Id = NewReportId
                oReportInfo.SQLStatement = SQL
                ' The remapped variable list is saved together with the report, so the HelpIds
                ' changed in the loop above are the ones stored.
                Return SaveReportBAL.Save(oReportInfo, ListReportVariables)
            Else
                Throw New Exception("No existe el Reporte")
            End If

        Catch ex As Exception
            Throw New Exception(String.Format("Error al Guardar El Reporte. {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Funcion que reemplaza parametros de modulos por codigo y nombre de tablas
    ''' en archivos de consultas de modulos
    ''' </summary>
    Public Function ReplaceSQLBooks(ByVal SQLFileText As String) As String
        Try
            Dim SQLTextAUX As String = SQLFileText
            If SQLFileText.Contains("/*@Header") AndAlso SQLFileText.Contains("*/") Then
                Dim iIndex As Integer = SQLFileText.IndexOf("/*@Header") + 9
                Dim iEndIndex As Integer = SQLFileText.IndexOf("*/")
                Dim shead As String = SQLFileText.Substring(SQLFileText.IndexOf("/*@Header"), iEndIndex + 2 - SQLFileText.IndexOf("/*@Header")).Trim()
                SQLFileText = SQLFileText.Substring(iIndex, iEndIndex - iIndex).Trim()
                SQLTextAUX = SQLTextAUX.Replace(shead, String.Empty)
                Dim sArgs() As String = SQLFileText.Split(CChar(","))
                Dim CorrectName As String
                Dim sNombre As String
                Dim sTipo As String
                For Each CorrectName In sArgs
                    If Not String.IsNullOrEmpty(CorrectName.Trim) Then
                        sNombre = String.Empty
                        sTipo = String.Empty
                        ' An entry holding two consecutive spaces is split on "|" into a name and
                        ' a type. The type is uppercased, and the table is looked up as header or
                        ' detail depending on which word it contains.
                        If CorrectName.Contains("  ") Then
                            Dim campos As String() = CorrectName.Trim().Split(CChar("|"))
                            If campos.Count = 2 Then
                                sTipo = campos(1).Trim().ToUpper
                                If sTipo.Contains("HEADER") Then
                                    ' Square brackets are stripped from the name before the
                                    ' lookup, so "[Orders]" and "Orders" resolve the same way.
                                    sNombre = GetHeaderTableName(campos(0).Trim.Replace("[", String.Empty).Replace("]", String.Empty), String.Empty)
                                End If
                                If sTipo.Contains("DETAIL") Then
                                    sNombre = GetDetailtableName(campos(0).Trim.Replace("[", String.Empty).Replace("]", String.Empty), String.Empty)
                                End If
                            End If
                        Else
                            ' For a plain entry the whole trimmed entry is both the lookup key and
                            ' the text replaced in the query. An entry naming neither HEADER nor
                            ' DETAIL is still resolved as a header table.
                            sTipo = CorrectName.Trim
                            If sTipo.Contains("HEADER") Then
                                sNombre = GetHeaderTableName(CorrectName.Trim.Replace("[", String.Empty).Replace("]", String.Empty), String.Empty)
                            Else
                                If sTipo.Contains("DETAIL") Then
                                    sNombre = GetDetailtableName(CorrectName.Trim.Replace("[", String.Empty).Replace("]", String.Empty), String.Empty)
                                Else
                                    ' The default lookup treats any other entry as a header table
                                    ' name.
                                    sNombre = GetHeaderTableName(CorrectName.Trim.Replace("[", String.Empty).Replace("]", String.Empty), String.Empty)
                                End If
                            End If

                        End If
                        If Not String.IsNullOrEmpty(sNombre) Then
                            ' String.Replace swaps every occurrence of the placeholder, including
                            ' ones inside longer identifiers that contain it.
                            SQLTextAUX = SQLTextAUX.Replace(sTipo, sNombre)
                        Else
                            ' An entry that cannot be resolved stops the whole rewrite, and the
                            ' entry's text appears in the message.
                            Throw New Exception(String.Format("no se ha encontrado la tabla {0}", CorrectName))
                        End If
                    End If
                Next
                ' The header comment is re-attached unchanged at the start, so its placeholders
                ' are still declared in the rewritten text.
                Return shead & SQLTextAUX
            Else
                Return SQLFileText
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("Error al reemplazar datos en la consulta del modulo. {0}", ex.Message))
        End Try
    End Function

#Region "Configuración de menues"

    ''' <summary>
    ''' Crea o Actualiza la opcion de menu MenuId del menu anterior al nuevo, sub elos submenus y su opcion 
    ''' </summary>
    Public Function SaveMenu(ByVal MenuId As Integer, _
                             ByVal OldConfig99Info As CLS_Config99, _
                             ByVal NewConfig99Info As CLS_Config99, _
                             ByVal Overwrite As Boolean, Optional ByVal VerifyMenu As Boolean = True)
        Try
            'Obtencion de Menu y opciones del sistema a exportar
            Dim MenuBal As New CLS_MENU With {.ConnectionString = OldConfig99Info.WelraviaConnectionString}
            ' The menu and its ancestors are always read from the source Welravia database; only
            ' CreateOrUpdateMenuItem writes to the target.
            Dim oMenuInfo As CLS_MenuInfo = MenuBal.GetEntityObject(MenuId)
            Dim OlistMenuItems As New List(Of CLS_MenuInfo)
            Dim ProgramCode As String = String.Empty
            ' With VerifyMenu the whole ancestor chain up to the root is rebuilt; without it only
            ' the direct parent is carried over.
            If VerifyMenu = True Then
                'Verificar el sistema
                If oMenuInfo IsNot Nothing Then
                    Dim oMenuParentInfo As CLS_MenuInfo = oMenuInfo
                    'obtiene la lista de menus a actualizar
                    Do While oMenuParentInfo.Id > 0
                        oMenuParentInfo = MenuBal.GetEntityObject(oMenuParentInfo.ParentId)
                        If oMenuParentInfo.Id > 0 Then
                            OlistMenuItems.Add(oMenuParentInfo)
                            ' The program code is inherited only when the menu has none of its
                            ' own. Because the walk goes upward, a later hit overwrites an earlier
                            ' one, so the topmost ancestor with a code wins. Example: menu (no
                            ' code) under "A" under "B" gives "B".
                            If String.IsNullOrEmpty(oMenuInfo.ProgramCode) Then
                                If Not String.IsNullOrEmpty(oMenuParentInfo.ProgramCode) Then
                                    ProgramCode = oMenuParentInfo.ProgramCode
                                End If
                            End If
                        End If
                    Loop
                End If
                ' Reversed so the root comes first. Each parent must exist in the target before
                ' its children can point at it.
                OlistMenuItems.Reverse()
            Else
                ' Only the immediate parent is looked up here. oMenuInfo is used without a Nothing
                ' check in this branch.
                Dim ItemsMenuCitaMedica As CLS_MenuInfo = MenuBal.GetEntityObject(oMenuInfo.ParentId)
                If ItemsMenuCitaMedica IsNot Nothing Then
                    If ItemsMenuCitaMedica.Id > 0 Then
                        OlistMenuItems.Add(ItemsMenuCitaMedica)
                        If String.IsNullOrEmpty(oMenuInfo.ProgramCode) Then
                            If Not String.IsNullOrEmpty(ItemsMenuCitaMedica.ProgramCode) Then
                                ProgramCode = ItemsMenuCitaMedica.ProgramCode
                            End If
                        End If
                    End If
                End If
            End If

            'Verificar la lista de items

            If Not String.IsNullOrEmpty(ProgramCode) Then
                ' A program code with no satellite or menu entry in the target returns 0 and
                ' nothing is written. When the menu carries its own code, ProgramCode stays empty
                ' and the check falls through to the parent lookup below.
                If VerifySatellite(ProgramCode, NewConfig99Info) = False Then
                    Return 0
                End If
            Else
                ' A top-level menu (ParentId 0) with no inherited code skips verification
                ' entirely.
                If oMenuInfo.ParentId > 0 Then
                    Dim sprogramCodeExistItem As String = MenuBal.FindProgramCodeItem(oMenuInfo.ParentId)
                    If Not String.IsNullOrEmpty(sprogramCodeExistItem) Then
                        If VerifySatellite(sprogramCodeExistItem, NewConfig99Info) = False Then
                            Return 0
                        End If
                    End If
                End If
            End If
            ' Starts at 0 so the root ancestor is saved as a top-level entry in the target.
            Dim iParent As Integer = 0

            'Actuliza o crear los menus anteriores
            For Each item As CLS_MenuInfo In OlistMenuItems
                ' The source ParentId is overwritten with the target id returned for the previous
                ' ancestor, which chains the hierarchy. Example: root saved as 40, the next level
                ' saved under 40 as 41, and so on.
                item.ParentId = iParent
                'Siempre van actualizar los items del menu 
                iParent = CreateOrUpdateMenuItem(item, OldConfig99Info, NewConfig99Info, Overwrite)
                ' Every created or reused id is recorded in ListMenuId, which DeleteMenu later
                ' uses as the list of items to keep.
                MenusItemsUpdate(iParent)
            Next
            'Asigna el padre obtener el menu
            oMenuInfo.Code = Me.GetCodeMenu(oMenuInfo.ParentId, oMenuInfo.Id, oMenuInfo.ProgramCode)
            ' The code is computed first because GetCodeMenu needs the source ParentId and Id,
            ' which are only then replaced with target values.
            oMenuInfo.ParentId = iParent
            If Not String.IsNullOrEmpty(ProgramCode) Then oMenuInfo.ProgramCode = ProgramCode

            'Crear o actualizar el menu
            Dim istring As Integer = CreateOrUpdateMenuItem(oMenuInfo, OldConfig99Info, NewConfig99Info, Overwrite)
            ' The returned value is the menu's id in the target, or whatever
            ' CreateOrUpdateMenuItem returns when it does not save.
            MenusItemsUpdate(istring)
            Return istring
        Catch ex As Exception
            Throw New Exception(String.Format("Error al actualizar el menú. {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Función para crear o Actualizar un item de menu
    ''' </summary>
    Public Function CreateOrUpdateMenuItem(ByVal MenuInfo As CLS_MenuInfo, _
                                           ByVal OldConfig99Info As CLS_Config99, _
                                           ByVal NewConfig99Info As CLS_Config99, _
                                           ByVal OverWrite As Boolean) As Integer
        If MenuInfo Is Nothing AndAlso MenuInfo.Id <= 0 Then Return 0
        ' Writes go to the target Welravia database; the lookup below finds an existing target
        ' menu matching the source record.
        Dim MenuBal As New CLS_MENU With {.ConnectionString = NewConfig99Info.WelraviaConnectionString}
        'Verificar si existe el menu
        Dim MenuId = MenuBal.GetEntityObject(MenuInfo)
        ' Without OverWrite, an existing target menu is reused untouched, and its options and
        ' resources are not migrated again.
        If OverWrite = False AndAlso MenuId > 0 Then
            Return MenuId
        Else
            Dim sMenubal As New CLS_MENU_FILE With {.ConnectionString = OldConfig99Info.WelraviaConnectionString}
            ' Options are read from the source using the source menu Id, which must happen before
            ' MenuInfo.Id is replaced by the target id below.
            Dim OlistMenuOptions As List(Of CLS_MenuOptionInfo) = sMenubal.FindBy(New CLS_MenuOptionInfo With {.MenuId = MenuInfo.Id}, True)
            sMenubal = New CLS_MENU_FILE With {.ConnectionString = NewConfig99Info.WelraviaConnectionString}
            Dim OMenuOptionCurrent As CLS_MenuOptionInfo = Nothing

            ' The target's current option is read with the target menu id so its Id can be reused
            ' on save. When no target menu exists this asks for id 0.
            If MenuInfo.Id > 0 Then
                OMenuOptionCurrent = sMenubal.GetMenuOption(MenuId)
            End If
            ' From here on MenuInfo carries the target id, or 0 when no target menu exists.
            MenuInfo.Id = MenuId
            Dim OMenuOptionNew As CLS_MenuOptionInfo = Nothing
            ' Inactive menus and menus without options are saved with no option at all.
            If MenuInfo.IsActive Then
                'OBTENER LOS DATOS DEL MENU A CREAR
                Dim MenuOptionInfoBal As New CLS_MENU_FILE With {.ConnectionString = NewConfig99Info.WelraviaConnectionString}
                If OlistMenuOptions IsNot Nothing AndAlso OlistMenuOptions.Count > 0 Then
                    Dim iProjectCode, iprogramCode As Integer

                    ' Only the first option returned for the menu is migrated.
                    OMenuOptionNew = OlistMenuOptions(0)
                    ' Lowercase "projectCode=" is replaced by the target project code and moved to
                    ' the end. The 12 is the length of "projectCode=". Example: "x
                    ' projectCode=OLD' y" becomes "x yprojectCode=NEW'", since the removal takes
                    ' the value, its quote and the next character.
                    If OMenuOptionNew.Parameters.Contains("projectCode") Then
                        iProjectCode = OMenuOptionNew.Parameters.IndexOf("projectCode=")
                        Dim iProjectCodeEnd As Integer = OMenuOptionNew.Parameters.IndexOf("'", iProjectCode + 12)
                        OMenuOptionNew.Parameters = OMenuOptionNew.Parameters.Remove(iProjectCode, (iProjectCodeEnd + 2) - iProjectCode)
                        OMenuOptionNew.Parameters &= "projectCode=" & NewConfig99Info.ProjectCode & "'"
                    ElseIf OMenuOptionNew.Parameters.Contains("ProjectCode=") Then
                        ' The capitalised form is matched with a leading quote and ends at the
                        ' next double quote; 11 skips past most of "'ProjectCode=". The whole
                        ' quoted segment is removed and a new one built from the target project
                        ' code is appended.
                        iprogramCode = OMenuOptionNew.Parameters.IndexOf("'ProjectCode=")
                        Dim iprogramCodeEnd As Integer = OMenuOptionNew.Parameters.IndexOf(""""c, iprogramCode + 11)
                        OMenuOptionNew.Parameters = OMenuOptionNew.Parameters.Remove(iprogramCode, (iprogramCodeEnd + 1) - iprogramCode)
                        'Se necesita para dejar el parámetro como un string
                        OMenuOptionNew.Parameters &= "'ProjectCode=" & NewConfig99Info.ProjectCode & "' """
                    End If
                    'Se necesita el Id para todos en el caso de SubMenu
                    OMenuOptionNew.Id = 0
                    ' Reusing the target option's Id keeps an update from inserting a second
                    ' option row for the same menu.
                    If OMenuOptionCurrent IsNot Nothing Then
                        OMenuOptionNew.Id = OMenuOptionCurrent.Id
                    End If
                    ' The resource behind the option is migrated, and its target id (an Integer)
                    ' is stored as text. Example: a report that becomes id 57 in the target leaves
                    ' LongDescription as "57".
                    OMenuOptionNew.LongDescription = GetFileDirectory(OMenuOptionNew, OldConfig99Info, NewConfig99Info, OverWrite)
                    ' Must run after the line above: for option types outside GetParameters' list,
                    ' Parameters becomes the new LongDescription, such as "57".
                    OMenuOptionNew.Parameters = GetParameters(OMenuOptionNew)
                End If
            End If

            ' Saves the menu and its option (or Nothing) together in the target and returns the
            ' saved menu id.
            Return MenuBal.SaveItem(MenuInfo, OMenuOptionNew)
        End If
    End Function

    ''' <summary>
    ''' Elimina Items del menu
    ''' </summary>
    ''' <param name="ListItems">Items a Dejar, los demas seran eliminados</param>
    Public Sub RemoveMissingItemMenu(ByVal ListItems As List(Of Integer), ByVal NewConfig99Info As CLS_Config99)
        Try
            Dim OMenuBal As New CLS_MENU With {.ConnectionString = NewConfig99Info.WelraviaConnectionString}
            ' A Nothing or empty list skips the call, so nothing is removed.
            If ListItems IsNot Nothing AndAlso ListItems.Count <> 0 Then
                OMenuBal.RemoveMissingItem(ListItems)
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("Error al eliminar la lista de menú. {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Obtiene los parametros para crar o registro en menu
    ''' </summary>
    Public Function GetParameters(ByVal MenuOptionInfo As CLS_MenuOptionInfo) As String
        Try
            Dim oTipoOpcionBAL As New CLS_OptionType()
            ' The option type name is trimmed and uppercased before matching. The type is looked
            ' up with no connection string set on CLS_OptionType.
            Dim TipoBooks As String = oTipoOpcionBAL.GetEntityObject(MenuOptionInfo.ItemType).OptionType.Trim.ToUpper
            ' These five types keep their own parameter text; every other type uses
            ' LongDescription, which CreateOrUpdateMenuItem has just set to the migrated resource
            ' id.
            Select Case TipoBooks
                Case "REPORTITEM", "EVENTTABLEITEM", "LINKITEM", "SEARCHDB", "QUERYITEM"
                    Return MenuOptionInfo.Parameters
                Case Else
                    Return MenuOptionInfo.LongDescription
            End Select
        Catch ex As Exception
            Throw New Exception(String.Format("Error al Obtener los parametros del menú. {0}", ex.Message))
        End Try
    End Function

#End Region

#Region "Ribbon"

    ''' <summary>
    ''' Crea o actualiza un item de la ventana principal en el sistema 
    ''' </summary>
    Public Function SaveRibbon(ByVal OptionId As Integer, _
                              ByVal OldConfig99Info As CLS_Config99, _
                              ByVal NewConfig99Info As CLS_Config99, _
                              ByVal Overwrite As Boolean) As Integer
        Try
            'Obtencion de Menu y opciones del sistema a exportar
            [GLOBAL].CONFIG.WelraviaConnectionString = OldConfig99Info.WelraviaConnectionString
            ' CLS_RibbonConfiguration gets no connection string here; the global Welravia
            ' connection is pointed at the source just before it is created, and the ribbon
            ' methods in this class switch that global before each new instance.
            Dim RibbonBAL As New CLS_RibbonConfiguration
            Dim oRibbonConfigurationInfo As CLS_RibbonConfigurationInfo = RibbonBAL.RibbonGetElementById(OptionId)
            ' An id missing from the source ribbon returns 0 without writing anything.
            If oRibbonConfigurationInfo Is Nothing Then Return 0
            ' A page (ItemType 0) with its own program code is verified and saved directly, with
            ' no ancestor walk. A page without a code goes through the walk and falls out at the
            ' final Return 0.
            If oRibbonConfigurationInfo.ItemType = 0 Then
                ' Page order comes from the in-memory Ribbon table, not from the database.
                oRibbonConfigurationInfo.Order = OrderPage(oRibbonConfigurationInfo.Id)
                If Not String.IsNullOrEmpty(oRibbonConfigurationInfo.ProgramCode) Then
                    If Me.VerifySatellite(oRibbonConfigurationInfo.ProgramCode, NewConfig99Info) = False Then
                        Return 0
                    End If
                    ' Returns the target page id straight away; it is not recorded in
                    ' ListRibbonId.
                    Return RibbonAddPagesGroup(oRibbonConfigurationInfo, NewConfig99Info.WelraviaConnectionString, Overwrite)
                End If
            End If

            'Obtener la lista de todos los parra para formar la jerarquia
            Dim llistItemsParents As New List(Of CLS_RibbonConfigurationInfo)
            ' Collects every ancestor until the lookup returns Nothing, nearest first. The whole
            ' walk finishes before any target save switches the global connection.
            Dim oRibbonParent As CLS_RibbonConfigurationInfo = oRibbonConfigurationInfo
            Do While oRibbonParent IsNot Nothing
                oRibbonParent = RibbonBAL.RibbonGetElementById(oRibbonParent.ParentId)
                If oRibbonParent IsNot Nothing Then
                    llistItemsParents.Add(oRibbonParent)
                    ' A missing or blank program code is filled from the ancestors. The last
                    ' non-blank hit is the topmost one, as in SaveMenu.
                    If String.IsNullOrEmpty(oRibbonConfigurationInfo.ProgramCode) OrElse String.IsNullOrWhiteSpace(oRibbonConfigurationInfo.ProgramCode) Then
                        If Not String.IsNullOrEmpty(oRibbonParent.ProgramCode) AndAlso Not String.IsNullOrWhiteSpace(oRibbonParent.ProgramCode) Then
                            oRibbonConfigurationInfo.ProgramCode = oRibbonParent.ProgramCode
                        End If
                    End If
                End If
            Loop
            ' Root first, so each saved parent id can be fed to the next level.
            llistItemsParents.Reverse()
            If Not String.IsNullOrEmpty(oRibbonConfigurationInfo.ProgramCode) Then
                If Me.VerifySatellite(oRibbonConfigurationInfo.ProgramCode, NewConfig99Info) = False Then
                    Return 0
                End If
            Else
                If oRibbonConfigurationInfo.ParentId > 0 Then
                    ' With no program code anywhere in the chain, the parent is asked for one.
                    ' Only a non-blank result is verified, and a failed check returns 0.
                    Dim sprogramCodeExistItem As String = RibbonBAL.FindProgramCodeItem(oRibbonConfigurationInfo.ParentId)
                    If Not String.IsNullOrEmpty(sprogramCodeExistItem) AndAlso Not String.IsNullOrWhiteSpace(sprogramCodeExistItem) Then
                        If Me.VerifySatellite(sprogramCodeExistItem, NewConfig99Info) = False Then
                            Return 0
                        End If
                    End If
                End If
            End If

            'Crear (llistItemsParents)
            Dim iParent As Integer = 0
            ' Ancestors are saved in order, each under the target id of the one before, starting
            ' from 0 at the top.
            For Each itemRibbon As CLS_RibbonConfigurationInfo In llistItemsParents
                If itemRibbon.ItemType = 0 Then
                    itemRibbon.Order = OrderPage(itemRibbon.Id)
                End If
                If itemRibbon.ItemType = 1 Then
                    itemRibbon.Order = OrderGroup(itemRibbon.ParentId, itemRibbon.Id)
                End If
                ' Order is computed before this line because OrderPage and OrderGroup look rows up
                ' by the source Id and ParentId.
                itemRibbon.ParentId = iParent
                'Siempre van actualizar los items del menu 
                iParent = RibbonAddPagesGroup(itemRibbon, NewConfig99Info.WelraviaConnectionString, Overwrite)
                ' Each ancestor's target id goes into ListRibbonId, which DeleteRibbon uses as the
                ' set to keep.
                RibbonItemsUpdate(iParent)
            Next

            'Crear (oRibbonConfigurationInfo)
            If oRibbonConfigurationInfo.ItemType = 1 Then
                ' A group's position comes from its source parent and id; only then is ParentId
                ' switched to the target parent.
                oRibbonConfigurationInfo.Order = OrderGroup(oRibbonConfigurationInfo.ParentId, oRibbonConfigurationInfo.Id)
                oRibbonConfigurationInfo.ParentId = iParent
                Dim istring As Integer = RibbonAddPagesGroup(oRibbonConfigurationInfo, NewConfig99Info.WelraviaConnectionString, Overwrite)
                RibbonItemsUpdate(istring)
                Return istring
            ElseIf oRibbonConfigurationInfo.ItemType = 2 Then
                'Modificar el orden 
                Dim istring As Integer = RibbonAddItem(oRibbonConfigurationInfo, iParent, OldConfig99Info, NewConfig99Info, Overwrite)
                ' Items are also grouped by program code in RibbonParentId, which
                ' RemoveRibbonItems uses per code.
                SaveRibbonUpdateId(istring, oRibbonConfigurationInfo.ProgramCode)
                RibbonItemsUpdate(istring)
                Return istring
            End If
            ' Reached for pages without a program code and for any ItemType other than 1 or 2.
            Return 0
        Catch ex As Exception
            Throw New Exception(String.Format("Error al actualizar el menú. {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Guarda paginas o grupos de la ventana principal
    ''' </summary>
    Public Function RibbonAddPagesGroup(ByVal RibbonConfigurationInfo As CLS_RibbonConfigurationInfo, ByVal NewConnectionString As String, ByVal OverWrite As Boolean) As Integer
        Try
            ' Switches the global Welravia connection to the target and leaves it there for
            ' whatever runs next.
            [GLOBAL].CONFIG.WelraviaConnectionString = NewConnectionString
            Dim RibbonNewBal As New CLS_RibbonConfiguration
            ' Looks up whether the page or group already exists in the target and stores that id
            ' (0 when absent) on the record.
            RibbonConfigurationInfo.Id = RibbonNewBal.RibbonGetElementId(RibbonConfigurationInfo)
            ' OverWrite saves the record with the id found above. Otherwise a page is added by
            ' description and program code, and a group also by its target parent and order.
            If OverWrite = True Then
                Return RibbonNewBal.SaveParents(RibbonConfigurationInfo)
            End If
            'Metodo para Crear llamar de Acuerdo Al Tipo de Item 
            If RibbonConfigurationInfo.ItemType = 0 Then
                'Llamar a Salvar Página 
                Return RibbonNewBal.RibbonAddPage(RibbonConfigurationInfo.Descripcion, RibbonConfigurationInfo.ProgramCode)
            Else
                'Llamar a Salvar Grupo 
                Return RibbonNewBal.RibbonAddGroup(RibbonConfigurationInfo.ParentId, RibbonConfigurationInfo.Order, RibbonConfigurationInfo.Descripcion, RibbonConfigurationInfo.ProgramCode)
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("Error al almacenar un grupo o nombre de pagina. {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Crear o actualz aun itm del ribbon
    ''' </summary>
    Public Function RibbonAddItem(ByVal RibbonConfigurationInfo As CLS_RibbonConfigurationInfo, _
                                   ByVal ParentId As Integer, _
                                   ByVal OldConfig99Info As CLS_Config99, _
                                   ByVal NewConfig99Info As CLS_Config99, _
                                   ByVal OverWrite As Boolean)
        Try
            ' The source connection is set here, but the order below comes from the in-memory
            ' Ribbon table.
            [GLOBAL].CONFIG.WelraviaConnectionString = OldConfig99Info.WelraviaConnectionString
            Dim RibbonBal As New CLS_RibbonConfiguration
            ' Computed before ParentId is replaced, because OrderGroup matches the source parent
            ' and id.
            RibbonConfigurationInfo.Order = OrderGroup(RibbonConfigurationInfo.ParentId, RibbonConfigurationInfo.Id)
            ' From here on, ribbon reads and writes go to the target.
            [GLOBAL].CONFIG.WelraviaConnectionString = NewConfig99Info.WelraviaConnectionString
            RibbonBal = New CLS_RibbonConfiguration
            ' The item is moved under the target parent before its existing id is looked up, so
            ' the lookup matches on the target hierarchy.
            RibbonConfigurationInfo.ParentId = ParentId
            RibbonConfigurationInfo.Id = RibbonBal.RibbonGetElementId(RibbonConfigurationInfo)
            'Actualizar el Menu Generando el codigo 
            Dim iMenuOptionId As Integer = SaveMenu(RibbonConfigurationInfo.MenuOptionId, OldConfig99Info, NewConfig99Info, False, True)
            ' The linked menu option is migrated first through SaveMenu, without overwrite and
            ' with full ancestor verification. If its program code is not in the target, SaveMenu
            ' returns 0 and the item is linked to 0.
            RibbonConfigurationInfo.MenuOptionId = iMenuOptionId
            ' With OverWrite the item is saved on the id found above; otherwise an existing target
            ' item is returned as is and only a missing one is inserted.
            If OverWrite = True Then
                Return RibbonBal.SaveChild(RibbonConfigurationInfo)
            End If
            ' This second lookup runs after MenuOptionId has been replaced, so it checks the
            ' record as it will be stored.
            Dim iChildId As Integer = RibbonBal.RibbonGetElementId(RibbonConfigurationInfo)
            If iChildId > 0 Then
                Return iChildId
            End If
            Return RibbonBal.InsertChild(RibbonConfigurationInfo)
        Catch ex As Exception
            Throw New Exception(String.Format("Error al actualizar la configuración de la ventana principal. {0}", ex.Message))
        End Try

    End Function

    ''' <summary>
    ''' Elimna Items del ribbon
    ''' </summary>
    Public Sub RemoveMissingItems(ByVal ListItems As List(Of Integer), ByVal NewConfig99Info As CLS_Config99)
        Try
            ' The removal runs on the target; a Nothing or empty list skips it.
            [GLOBAL].CONFIG.WelraviaConnectionString = NewConfig99Info.WelraviaConnectionString
            Dim RibbonBal As New CLS_RibbonConfiguration
            If ListItems IsNot Nothing AndAlso ListItems.Count <> 0 Then
                RibbonBal.RibbonRemoveItems(ListItems)
            End If

        Catch ex As Exception
            Throw New Exception(String.Format("Error al eliminar la lista de menú. {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Ordena los grupos de los menus
    ''' </summary>
    Public Function OrderGroup(ByVal ParentId As Integer, ByVal GroupId As Integer) As Integer
        Try
            'pages and groups
            If Ribbon Is Nothing OrElse Ribbon.Rows.Count <= 0 Then Return 0
            ' Groups are siblings under ParentId, sorted by RibbonFather, and the result is the
            ' 1-based position of GroupId. Example: sorted Ids 12, 9, 30 under parent 5 give
            ' GroupId 9 the order 2.
            Dim ListGroups() As DataRow = Ribbon.Select(String.Format("RibbonParentId='{0}'", ParentId), "RibbonFather ASC")
            If ListGroups IsNot Nothing Then
                If ListGroups.Length > 0 Then
                    Dim Last As Integer = ListGroups.Length - 1
                    For index As Integer = 0 To Last
                        ' The cell is compared as Object with late binding, so a numeric Id column
                        ' matches the Integer argument.
                        If ListGroups(index)("Id") = GroupId Then
                            Return index + 1
                        End If
                    Next
                End If
            End If
            ' An id that is not among the parent's rows gets order 0.
            Return 0
        Catch ex As Exception
            Throw New Exception(String.Format("Error al definir el grupo. {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Obtiene la lista ordenada de paginas y grupos de la ventana principal
    ''' </summary>
    Public Function OrderPage() As List(Of String)
        Try
            Dim listItems As DataTable
            ' Pages sorted by ColumnOrder come first and all group rows follow unsorted, so the
            ' list mixes page and group descriptions. Nothing is returned when Ribbon is empty.
            If Ribbon IsNot Nothing AndAlso Ribbon.Rows.Count > 0 Then
                If Ribbon.Select("ItemType='PAGE'").Count > 0 Then
                    ' CopyToDataTable throws on an empty sequence, which is why the count is
                    ' checked before each copy.
                    listItems = Ribbon.Select("ItemType='PAGE'").OrderBy(Function(item) item("ColumnOrder")).CopyToDataTable
                Else
                    listItems = (New DataTable)
                End If
                Dim listGroups As DataTable
                If Ribbon.Select("ItemType='GROUP'").Count > 0 Then
                    listGroups = Ribbon.Select("ItemType='GROUP'").CopyToDataTable
                Else
                    listGroups = New DataTable
                End If
                ' Merge appends the group rows after the page rows; when one side is an empty new
                ' table, the other's schema is taken.
                listItems.Merge(listGroups)
                Dim ListPages As New List(Of String)
                If listItems IsNot Nothing AndAlso listItems.Rows.Count > 0 Then
                    For Each itemRow As DataRow In listItems.Rows
                        ListPages.Add(CStr(itemRow("Descripcion")))
                    Next
                End If
                Return ListPages
            End If
            ' Callers get Nothing, not an empty list, when no ribbon table is loaded.
            Return Nothing
        Catch ex As Exception
            Throw New Exception(String.Format("Error al definir páginas. {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Obtiene el orden para las paginas 
    ''' </summary>
    Public Function OrderPage(ByVal PageId As Integer) As Integer
        Try
            Dim listItems As DataTable
            If Ribbon IsNot Nothing AndAlso Ribbon.Rows.Count > 0 Then
                If Ribbon.Select("ItemType='PAGE'").Count > 0 Then
                    listItems = Ribbon.Select("ItemType='PAGE'").OrderBy(Function(item) item("ColumnOrder")).CopyToDataTable
                Else
                    listItems = (New DataTable)
                End If
                Dim listGroups As DataTable
                If Ribbon.Select("ItemType='GROUP'").Count > 0 Then
                    listGroups = Ribbon.Select("ItemType='GROUP'").CopyToDataTable
                Else
                    listGroups = New DataTable
                End If
                ' Builds the same page-then-group list as the overload above, so a page's order is
                ' its rank by ColumnOrder. Example: pages with ColumnOrder 3 (Id 7) and 1 (Id 4)
                ' give Id 4 the order 1 and Id 7 the order 2.
                listItems.Merge(listGroups)
                If listItems IsNot Nothing AndAlso listItems.Rows.Count > 0 Then
                    Dim Last As Integer = listItems.Rows.Count - 1
                    For index As Integer = 0 To Last
                        ' Returns the 1-based position of the first row whose Id equals PageId, or
                        ' 0 when none does.
                        If listItems.Rows(index)("Id") = PageId Then
                            Return index + 1
                        End If
                    Next
                End If
            End If
            Return 0
        Catch ex As Exception
            Throw New Exception(String.Format("Error al definir páginas. {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Obtner el codigo de menu de acuerdo al padre y nombre de dicha opcion 
    ''' el nombre de la opcion es NameOption
    ''' </summary>
    ''' <param name="ParentId">Id Padre</param>
    ''' <returns>Codigo de menu</returns>
    Public Function GetCodeMenu(ByVal ParentId As Integer, ByVal IdItem As Integer, ByVal ProgramCode As String) As String
        Try
            ' Siblings are sorted by MenuCode as text, and codes are renumbered by position rather
            ' than copied. Example: under the root, "100" (Id 3), "101" (Id 8) and "10X" (Id 5)
            ' become "100", "101" and, in the second pass, "102", so asking for Id 5 returns
            ' "102".
            Dim ListMenuBrothers() As DataRow = Menus.Select(String.Format("RibbonParentId='{0}'", ParentId), "MenuCode ASC")
            Dim Codes As New Dictionary(Of Integer, String)
            Dim OCode As Object = Nothing
            ' The pattern matches exactly one digit and is applied to the last character of each
            ' code.
            Dim MenuRegex As New Text.RegularExpressions.Regex("^[0-9]$")
            Dim ultimo_crencter As String
            ' First pass covers only siblings whose code ends in a digit. The first one becomes
            ' "100" under the root, or the parent's code plus "00" under a parent; each later one
            ' bumps the last two digits.
            For Each Brother As DataRow In ListMenuBrothers
                ' An empty MenuCode makes Substring throw, and the error is rewrapped with this
                ' method's message.
                ultimo_crencter = Brother("MenuCode").ToString.Substring(Brother("MenuCode").ToString.Length - 1, 1)
                If MenuRegex.IsMatch(ultimo_crencter) Then

                    If OCode IsNot Nothing AndAlso Not IsDBNull(OCode) AndAlso CStr(OCode).Length > 0 Then
                        ' The last two digits are increased by one, with carry. "100" becomes
                        ' "101", "10500" becomes "10501", and after "109" comes "110".
                        OCode = CStr(OCode).Substring(0, CStr(OCode).Length - 2) & (CInt(CStr(OCode).Substring(CStr(OCode).Length - 2)) + 1).ToString("00")
                        If Not Codes.Keys.Contains(Brother("IdMenu")) Then
                            Codes.Add(Brother("IdMenu"), CStr(OCode))
                        End If
                    Else
                        ' The first digit-ending sibling is assigned a fresh base code, whatever
                        ' its stored code was.
                        If ParentId = 0 Then
                            OCode = "100"
                        Else
                            ' The parent's code is read from the same Menus table by IdMenu. When
                            ' no row or no code is found, OCode stays unset and the next sibling
                            ' starts the base again.
                            Dim ParentCodeSearch As DataRow() = Menus.Select(String.Format("IdMenu='{0}'", ParentId))
                            Dim ParentCode As Object = Nothing
                            If ParentCodeSearch IsNot Nothing AndAlso ParentCodeSearch.Count > 0 Then
                                ParentCode = ParentCodeSearch(0)("MenuCode")
                            End If
                            If ParentCode IsNot Nothing AndAlso Not IsDBNull(ParentCode) AndAlso CStr(ParentCode).Length > 0 Then
                                OCode = String.Format("{0}00", ParentCode)
                            End If
                        End If
                        If Not Codes.Keys.Contains(Brother("IdMenu")) Then
                            Codes.Add(Brother("IdMenu"), CStr(OCode))
                        End If
                    End If
                End If
            Next
            ' Siblings whose code ends in a non-digit are numbered after the digit-ending ones and
            ' continue from the last code. If no digit-ending sibling set a code, they get none.
            For Each Brother As DataRow In ListMenuBrothers
                ultimo_crencter = Brother("MenuCode").ToString.Substring(Brother("MenuCode").ToString.Length - 1, 1)
                If Not MenuRegex.IsMatch(ultimo_crencter) Then
                    If OCode IsNot Nothing AndAlso Not IsDBNull(OCode) AndAlso CStr(OCode).Length > 0 Then
                        ' The carry can add a digit: "199" becomes "1100".
                        OCode = CStr(OCode).Substring(0, CStr(OCode).Length - 2) & (CInt(CStr(OCode).Substring(CStr(OCode).Length - 2)) + 1).ToString("00")
                        If Not Codes.Keys.Contains(Brother("IdMenu")) Then
                            Codes.Add(Brother("IdMenu"), CStr(OCode))
                        End If
                    End If
                End If
            Next
            ' IdItem must be one of the coded siblings under ParentId; otherwise the lookup throws
            ' and the error is rewrapped.
            Return Codes.Item(IdItem)
        Catch ex As Exception
            Throw New Exception(String.Format("Error al obtener la secuencia del menú. {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Obtiene la ruta relativa del archivo y la ajusta a la nueva instancia si es necesario 
    ''' </summary>
    Private Function GetFileDirectory(ByVal MenuOptionInfo As CLS_MenuOptionInfo, ByVal OldConfig99Info As CLS_Config99, _
                                      ByVal NewConfig99Info As CLS_Config99, ByVal OverWrite As Boolean) As Integer
        Try
            Dim oTipoOpcionBAL As New CLS_OptionType
            ' Dispatches on the option type name. LongDescription holds the source resource id and
            ' is parsed as Integer, so non-numeric text throws for every type except procedures
            ' and integrators.
            Dim TipoBooks As String = oTipoOpcionBAL.GetEntityObject(MenuOptionInfo.ItemType).OptionType.Trim.ToUpper
            Select Case TipoBooks
                Case "SCHEMITEM"
                    ' Templates and views are never overwritten from here; subsets, reports, cubes
                    ' and procedures follow the caller's OverWrite.
                    Return Me.GetOrAddInternalBook(Integer.Parse(MenuOptionInfo.LongDescription), OldConfig99Info.SystemConnectionString, NewConfig99Info.SystemConnectionString, False)
                Case "FORMITEM"
                    Return GetOrCreateView(CStr(Integer.Parse(MenuOptionInfo.LongDescription)), OldConfig99Info.SystemConnectionString, NewConfig99Info.SystemConnectionString, False)
                Case "SUBSETITEM"
                    Return GetOrCreateDefaultSubset(Integer.Parse(MenuOptionInfo.LongDescription), OldConfig99Info.SystemConnectionString, NewConfig99Info.SystemConnectionString, OverWrite)
                Case "REPORTITEM"
                    Return Me.GetOrCreateReport(Integer.Parse(MenuOptionInfo.LongDescription), OldConfig99Info.SystemConnectionString, NewConfig99Info.SystemConnectionString, OverWrite)
                Case "CUBOITEM"
                    Return CInt(GetOrCreateCube(Integer.Parse(MenuOptionInfo.LongDescription), OldConfig99Info.SystemConnectionString, NewConfig99Info.SystemConnectionString, OverWrite))
                Case "PROCEDUREITEM"
                    ' A numeric LongDescription is treated as the procedure id; anything else
                    ' falls back to finding the procedure by ShortDescription.
                    If Not String.IsNullOrEmpty(MenuOptionInfo.LongDescription) AndAlso IsNumeric(MenuOptionInfo.LongDescription) Then
                        Return GetOrCreateProcedure(Integer.Parse(MenuOptionInfo.LongDescription), OldConfig99Info.SystemConnectionString, NewConfig99Info.SystemConnectionString, OverWrite)
                    End If
                    Return GetOrCreateProcedure(MenuOptionInfo.ShortDescription, OldConfig99Info.SystemConnectionString, NewConfig99Info.SystemConnectionString, OverWrite)
                Case "INTEGRATORITEM"
                    If Not String.IsNullOrEmpty(MenuOptionInfo.LongDescription) AndAlso IsNumeric(MenuOptionInfo.LongDescription) Then
                        Return CInt(GetOrCreateIntegrator(Integer.Parse(MenuOptionInfo.LongDescription), OldConfig99Info.SystemConnectionString, NewConfig99Info.SystemConnectionString, False))
                    End If
                    ' A non-numeric LongDescription means the integrator is found by its file path
                    ' instead of by id.
                    Return CInt(GetOrCreateIntegrator(MenuOptionInfo.FileFullPath, OldConfig99Info.SystemConnectionString, NewConfig99Info.SystemConnectionString, False))
                Case "CICLOFIRMASITEM"
                    Return GetOrCreateCicloFirmas(Integer.Parse(MenuOptionInfo.LongDescription), OldConfig99Info.SystemConnectionString, NewConfig99Info.SystemConnectionString, False)
                ' Task lists live in the Welravia database; every other resource here uses the
                ' System connection.
                Case "TASKLISTITEM"
                    Return CInt(GetOrCreateTaskList(Integer.Parse(MenuOptionInfo.LongDescription), OldConfig99Info.WelraviaConnectionString, NewConfig99Info.WelraviaConnectionString, False))
                Case Else

            End Select
            ' Unknown option types migrate nothing and yield 0.
            Return 0
        Catch ex As Exception
            Throw New Exception(String.Format("Error al Actualizar los datos del archivo. {0}", ex.Message))
        End Try
    End Function

#End Region

#Region "Recursos"

    ''' <summary>
    ''' Obtiene o crea el recurso de origen de acuerdo a su tipo de opcion
    ''' </summary>
    ''' <param name="SourceType">Tipo de opcion</param>
    ''' <param name="SourceId">Id del recurso</param>
    Private Function GetOrCreateSourceTypeId(ByVal SourceType As Integer, ByVal SourceId As Integer, ByVal OldConnectionString As String, ByVal NewConnectionString As String, ByVal OverWrite As Boolean) As Integer
        Try
            Dim oTipoOpcionBAL As New CLS_OptionType
            ' Same dispatch as GetFileDirectory but on a raw source id, used when a subset's
            ' source must be created in the target. Task lists here receive the same connection
            ' strings as every other type.
            Dim TipoBooks As String = oTipoOpcionBAL.GetEntityObject(SourceType).OptionType.Trim.ToUpper
            Select Case TipoBooks
                Case "SCHEMITEM"
                    Return GetOrAddInternalBook(SourceId, OldConnectionString, NewConnectionString, False)
                Case "FORMITEM"
                    Return GetOrCreateView(CStr(SourceId), OldConnectionString, NewConnectionString, False)
                Case "SUBSETITEM"
                    Return GetOrCreateDefaultSubset(SourceId, OldConnectionString, NewConnectionString, OverWrite)
                Case "REPORTITEM"
                    Return GetOrCreateReport(SourceId, OldConnectionString, NewConnectionString, OverWrite)
                Case "CUBOITEM"
                    Return CInt(GetOrCreateCube(SourceId, OldConnectionString, NewConnectionString, OverWrite))
                Case "PROCEDUREITEM"
                    Return GetOrCreateProcedure(SourceId, OldConnectionString, NewConnectionString, False)
                Case "INTEGRATORITEM"
                    ' Integrators are always overwritten from this path, while procedures,
                    ' templates, views and signature cycles are never overwritten.
                    Return CInt(GetOrCreateIntegrator(SourceId, OldConnectionString, NewConnectionString, True))
                Case "CICLOFIRMASITEM"
                    Return GetOrCreateCicloFirmas(SourceId, OldConnectionString, NewConnectionString, False)
                Case "TASKLISTITEM"
                    Return CInt(GetOrCreateTaskList(SourceId, OldConnectionString, NewConnectionString, OverWrite))
                Case Else

            End Select
            Return 0
        Catch ex As Exception
            Throw New Exception(String.Format("Error al Actualizar los datos del archivo. {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Obtiene o crea la configuración de un integrador por Id
    ''' </summary>
    Private Function GetOrCreateIntegrator(ByVal Id As Integer, ByVal OldConnectionString As String, ByVal NewConnectionString As String, ByVal OverWrite As Boolean) As Object
        Try
            ' For Id 0 or less nothing runs and the function ends without a Return, giving
            ' Nothing, which the callers' CInt turns into 0.
            If Id > 0 Then
                Dim IntegradorBal As New CLS_IntegradorConfigBAL
                IntegradorBal.ConnectionString = OldConnectionString
                Dim oIntegradorInfo As CLS_IntegradorConfigInfo = IntegradorBal.GetEntityObject(Id)
                If oIntegradorInfo Is Nothing Then
                    Throw New Exception(String.Format("No se encontro la configuración del integrador {0}. ", Id))
                End If
                IntegradorBal = New CLS_IntegradorConfigBAL
                IntegradorBal.ConnectionString = NewConnectionString
                ' The target integrator is matched by Clave.
                Dim iIdOld As Integer = IntegradorBal.GetId(oIntegradorInfo.Clave)
                ' The integrator's template is migrated before the overwrite check, so the
                ' template is created in the target even when an existing integrator is returned
                ' unchanged.
                oIntegradorInfo.BookId = GetOrAddInternalBook(oIntegradorInfo.BookId, OldConnectionString, NewConnectionString, False)
                ' Three outcomes: without OverWrite an existing target id is returned, with
                ' OverWrite the record is saved onto that id, and with no match it is saved as
                ' new.
                If OverWrite = False AndAlso iIdOld > 0 Then
                    Return iIdOld
                End If
                If OverWrite = True AndAlso iIdOld > 0 Then
                    oIntegradorInfo.Id = iIdOld
                    Return IntegradorBal.Save(oIntegradorInfo)
                End If
                oIntegradorInfo.Id = 0
                Return IntegradorBal.Save(oIntegradorInfo)
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("Error al obtener o crear la configuración del integrador. {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Obtiene o crea la configuración de un integrador por su archivo
    ''' </summary>
    Private Function GetOrCreateIntegrator(ByVal FilePath As String, ByVal OldConnectionString As String, ByVal NewConnectionString As String, ByVal OverWrite As Boolean) As Object
        Try
            ' Same flow as the id overload, but the source integrator is found by file path; an
            ' empty path returns Nothing.
            If Not String.IsNullOrEmpty(FilePath) Then
                Dim IntegradorBal As New CLS_IntegradorConfigBAL
                IntegradorBal.ConnectionString = OldConnectionString
                Dim oIntegradorInfo As CLS_IntegradorConfigInfo = IntegradorBal.GetEntityObject(FilePath)
                If oIntegradorInfo Is Nothing Then
                    Throw New Exception(String.Format("No se encontro la configuración del integrador {0}. ", FilePath))
                End If
                IntegradorBal = New CLS_IntegradorConfigBAL
                IntegradorBal.ConnectionString = NewConnectionString
                Dim iIdOld As Integer = IntegradorBal.GetId(oIntegradorInfo.Clave)
                oIntegradorInfo.BookId = GetOrAddInternalBook(oIntegradorInfo.BookId, OldConnectionString, NewConnectionString, False)
                If OverWrite = False AndAlso iIdOld > 0 Then
                    Return iIdOld
                End If
                If OverWrite = True AndAlso iIdOld > 0 Then
                    oIntegradorInfo.Id = iIdOld
                    Return IntegradorBal.Save(oIntegradorInfo)
                End If
                oIntegradorInfo.Id = 0
                Return IntegradorBal.Save(oIntegradorInfo)
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("Error al obtener o crear la configuración del integrador. {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Obtener o crear Plantilla
    ''' </summary>
    ''' <param name="OldConnectionString">Cadena de conexion Anterior</param>
    ''' <param name="NewConnectionString">Cadena de conexion Nueva</param>
    ''' <param name="OverWrite">Si existe la plantilla sobreescribir o no</param>
    Private Function GetOrAddInternalBook(Id As Integer, OldConnectionString As String, NewConnectionString As String, OverWrite As Boolean) As Integer
        Try
            ' A non-positive id means no template is referenced, and 0 is returned so callers
            ' store 0.
            If Id <= 0 Then Return 0
            Dim EBookBAL As New CLS_Book With {.ConnectionString = OldConnectionString}
            Dim EBookInfo As CLS_BookInfo = EBookBAL.GetBook(Id)
            ' A positive id that is missing in the source throws rather than returning 0.
            If EBookInfo Is Nothing OrElse EBookInfo.Id <= 0 Then
                Throw New Exception(String.Format("No se Encontro la Plantilla con id {0}. ", Id))
            End If
            ' The template structure is loaded by the source book id, and a structure without a
            ' positive Id stops the migration.
            Dim BookStruct = New CLS_Template(EBookInfo.Id)
            If BookStruct Is Nothing OrElse BookStruct.Id <= 0 Then
                Throw New Exception(String.Format("No se encontro Estructura de Plantilla con id {0}. ", EBookInfo.Id))
            Else
                Dim iPastBookId As Integer
                Dim EBookNewBAL As New CLS_Book With {.ConnectionString = NewConnectionString}
                Dim CreateParameterTables As Boolean
                ' The target book is matched by name, not by id.
                iPastBookId = EBookNewBAL.GetId(EBookInfo.Name)
                If OverWrite = False AndAlso iPastBookId > 0 Then
                    Return iPastBookId
                End If
                ' The book is saved onto the matched target id, or as new when the name lookup
                ' returned 0; the structure's Id is cleared so it is written out again.
                EBookInfo.Id = iPastBookId
                BookStruct.Id = 0
                ' If the target already has a structure for that book id, its Id becomes the
                ' book's TemplateId so the existing structure is reused.
                Dim ParameterBookStruct As New CLS_Template(iPastBookId)
                If ParameterBookStruct IsNot Nothing AndAlso ParameterBookStruct.Id > 0 Then
                    EBookInfo.TemplateId = ParameterBookStruct.Id
                End If
                ' CreateParameterTables is never assigned before this call, so it starts as False.
                ' The returned value is the book id in the target.
                iPastBookId = EBookNewBAL.VerifyBookStruct(EBookInfo, BookStruct, CreateParameterTables)
                Return iPastBookId
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("Error al obtener o crear plantilla por Id. {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Obtener o crear Plantilla
    ''' </summary>
    ''' <param name="OldConnectionString">Cadena de conexion Anterior</param>
    ''' <param name="NewConnectionString">Cadena de conexion Nueva</param>
    ''' <param name="OverWrite">Si existe el reporte sobreescribir o no</param>
    Private Function GetOrAddInternalBook(ByVal Name As String, ByVal OldConnectionString As String, ByVal NewConnectionString As String, ByVal OverWrite As Boolean) As Integer
        Try
            ' Same steps as the id overload, except that the source book is found by name and an
            ' empty name returns 0.
            If String.IsNullOrEmpty(Name) Then Return 0
            Dim EBookBAL As New CLS_Book With {.ConnectionString = OldConnectionString}
            Dim EBookInfo As CLS_BookInfo = EBookBAL.GetBook(Name)
            If EBookInfo Is Nothing OrElse EBookInfo.Id <= 0 Then
                Throw New Exception(String.Format("No se Encontro la Plantilla con id {0}. ", Name))
            End If
            Dim BookStruct = New CLS_Template(EBookInfo.Id)
            If BookStruct Is Nothing OrElse BookStruct.Id <= 0 Then
                Throw New Exception(String.Format("No se encontro Estructura de Plantilla con id {0}. ", EBookInfo.Id))
            Else
                Dim iPastBookId As Integer
                Dim EBookNewBAL As New CLS_Book With {.ConnectionString = NewConnectionString}
                Dim CreateParameterTables As Boolean
                iPastBookId = EBookNewBAL.GetId(Name)
                If OverWrite = False AndAlso iPastBookId > 0 Then
                    Return iPastBookId
                End If
                EBookInfo.Id = iPastBookId
                BookStruct.Id = 0
                Dim ParameterBookStruct As New CLS_Template(iPastBookId)
                If ParameterBookStruct IsNot Nothing AndAlso ParameterBookStruct.Id > 0 Then
                    EBookInfo.TemplateId = ParameterBookStruct.Id
                End If
                Return EBookNewBAL.VerifyBookStruct(EBookInfo, BookStruct, CreateParameterTables)
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("Error al obtener o crear plantilla por Id. {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' obtener o crear una vista
    ''' </summary>
    ''' <param name="OldConnectionString">Cadena de conexion anterior</param>
    ''' <param name="NewConnectionString">Cadena de conexion nueva</param>
    ''' <param name="OverWrite">Si existe la vista sobreescribir o no</param>
    Private Function GetOrCreateView(ByVal Id As String, ByVal OldConnectionString As String, ByVal NewConnectionString As String, ByVal OverWrite As Boolean) As Integer
        Try
            ' The id arrives as text; a value that does not convert to a number throws and is
            ' rewrapped, and 0 or less returns 0.
            If CType(Id, Double) <= 0 Then Return 0
            ' The global System connection points at the source while the view and its parent
            ' template are loaded.
            [GLOBAL].CONFIG.SystemConnectionString = OldConnectionString
            Dim oView As New CLS_View(CType(Id, Integer)) With {.ConnectionString = OldConnectionString}
            ' The parent view is loaded by the ParentTemplate value before oView is checked.
            Dim oParentView As New CLS_View((oView.ParentTemplate)) With {.ConnectionString = OldConnectionString}
            If oView Is Nothing OrElse oView.Id <= 0 Then
                Throw New Exception(String.Format("No se ha encontrado la vista {0}", Id))
            End If
            Dim iSourceBookId As Integer = oView.BookId
            ' The view's template is migrated while the global connection still points at the
            ' source.
            oView.BookId = GetOrAddInternalBook(oView.BookId, OldConnectionString, NewConnectionString, False)
            ' From here on the global System connection points at the target, and it stays there
            ' after the method returns.
            [GLOBAL].CONFIG.SystemConnectionString = NewConnectionString
            Dim oNewView As New CLS_View With {.ConnectionString = NewConnectionString}
            ' Both the parent and the view are matched in the target by Description.
            Dim iParentView As Integer = oNewView.GetId(oParentView.Description)
            Dim iView As Integer = oNewView.GetId(oView.Description)
            If OverWrite = False AndAlso iView > 0 Then
                Return iView
            End If
            ' The view is saved onto the matched target id, or as new when iView is 0.
            oView.Id = iView
            If oView.ParentTemplate > 0 Then
                If iParentView > 0 Then
                    oView.ParentTemplate = iParentView
                Else
                    ' A parent view missing in the target is saved there as new, with its own
                    ' template migrated, and is then found again by Description to get its target
                    ' id.
                    oParentView.Id = 0
                    oParentView.ConnectionString = NewConnectionString
                    oParentView.BookId = GetOrAddInternalBook(oParentView.BookId, OldConnectionString, NewConnectionString, False)
                    oParentView.Save()
                    oView.ParentTemplate = oNewView.GetId(oParentView.Description)
                End If
            End If
            ' The book mapping is redone from the saved source book id, because oView.BookId
            ' already holds the target id from the earlier call.
            If iSourceBookId > 0 Then
                oView.BookId = GetOrAddInternalBook(iSourceBookId, OldConnectionString, NewConnectionString, False)
            End If
            oView.ConnectionString = NewConnectionString
            ' The returned value is whatever Id the view object holds after Save.
            oView.Save()
            Return oView.Id
        Catch ex As Exception
            Throw New Exception(String.Format("Error al obtener o crear vista. {0}", ex.Message))
        End Try
    End Function

    'Archivos 
    Private Function GetOrCreateReport(ByVal Id As Integer, ByVal OldConnectionString As String, ByVal NewConnectionString As String, ByVal OverWrite As Boolean) As Integer
        Try
            ' A non-positive id means no report is referenced and yields 0; a positive id missing
            ' in the source throws.
            If Id <= 0 Then Return 0
            Dim ReportBal As New CLS_ReportBAL
            ReportBal.ConnectionString = OldConnectionString
            Dim OReportInfo As CLS_ReportInfo = ReportBal.GetReport(Id)
            If OReportInfo Is Nothing OrElse OReportInfo.Id <= 0 Then
                Throw New Exception(String.Format("No se ha encontrado el Reporte {0}. ", Id))
            End If
            Dim ReportBalFolioIP As New CLS_ReportBAL
            ReportBalFolioIP.ConnectionString = NewConnectionString
            Dim OFolioInfo As Object
            ' The target report object is held as Object, so GetReport(String) and Save below are
            ' bound at run time.
            OFolioInfo = ReportBalFolioIP
            ' The target report is matched by name; without OverWrite an existing one is returned
            ' unchanged.
            Dim ipastReportId As Integer = OFolioInfo.GetReport(OReportInfo.Name)
            If OverWrite = False AndAlso ipastReportId > 0 Then
                Return ipastReportId
            End If
            ' Question variables are read from the source, and each positive HelpId is replaced by
            ' the help's id in the target.
            Dim ListReportVariable = ReportBal.GetReportVariables(OReportInfo.Id)
            If ListReportVariable IsNot Nothing AndAlso ListReportVariable.Count > 0 Then
                For Each FolioParameter As CLS_ReportQuestionInfo In ListReportVariable
                    If FolioParameter.HelpId > 0 Then
                        FolioParameter.HelpId = GetOrCreateHelp(FolioParameter.HelpId, OldConnectionString, NewConnectionString, OverWrite)
                    End If
                Next
            End If
            ' The report is saved onto the matched target id, or as new when none was found.
            OReportInfo.Id = ipastReportId
            ' The SQL text is adapted to the target by GetReportString before saving.
            OReportInfo.SQLStatement = GetReportString(OReportInfo.SQLStatement, OldConnectionString, NewConnectionString, True)
            OFolioInfo.ConnectionString = NewConnectionString
            Return OFolioInfo.Save(OReportInfo, ListReportVariable)
        Catch ex As Exception
            Throw New Exception(String.Format("Error al Obtener o crear Reporte. {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Obtiene o crea ciclos de firmas 
    ''' </summary>
    ''' <param name="Id">Id del ciclo</param>
    ''' <param name="OldConnectionString">Conexion de la Bd oendete de migrar</param>
    ''' <param name="NewConnectionString">NUEVA Conexion de la Bd oendete de migrar</param>
    Public Function GetOrCreateCicloFirmas(ByVal Id As Integer, ByVal OldConnectionString As String, ByVal NewConnectionString As String, ByVal OverWrite As Boolean) As Integer
        Try
            ' A non-positive id yields 0.
            If Id <= 0 Then Return 0
            Dim CicloFirmaBal As New CLS_CicloDeFirmasBAL With {.ConnectionString = OldConnectionString}
            Dim oCicloFirmaInfo = CicloFirmaBal.GetEntityObject(Id)
            CicloFirmaBal = New CLS_CicloDeFirmasBAL With {.ConnectionString = NewConnectionString}
            ' The target cycle is matched by Clave, and an existing one is returned whatever
            ' OverWrite says.
            Dim ExistoCicloFirmaInfo = CicloFirmaBal.GetEntityObject(oCicloFirmaInfo.Clave)

            If ExistoCicloFirmaInfo IsNot Nothing Then
                If ExistoCicloFirmaInfo.Id > 0 Then Return ExistoCicloFirmaInfo.Id
            End If
            ' A new cycle is prepared; its two report references are migrated without overwriting
            ' reports that already exist in the target.
            oCicloFirmaInfo.Id = 0
            oCicloFirmaInfo.ReporteDevolucion = GetOrCreateReport(oCicloFirmaInfo.ReporteDevolucion, OldConnectionString, NewConnectionString, False)
            oCicloFirmaInfo.ReporteLotes = GetOrCreateReport(oCicloFirmaInfo.ReporteLotes, OldConnectionString, NewConnectionString, False)

            Return CicloFirmaBal.Save(oCicloFirmaInfo)
        Catch ex As Exception
            Throw New Exception(String.Format("Error al obtener o crear los ciclos de firmas. {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Obtiene o crea Ayudas 
    ''' </summary>
    ''' <param name="Id">Id de la ayuda</param>
    ''' <param name="OldConnectionString">Conexion de la Bd oendete de migrar</param>
    ''' <param name="NewConnectionString">NUEVA Conexion de la Bd oendete de migrar</param>
    Public Function GetOrCreateHelp(ByVal Id As Integer, ByVal OldConnectionString As String, ByVal NewConnectionString As String, ByVal OverWrite As Boolean) As Integer
        Try
            ' A non-positive id yields 0, and a positive id missing in the source throws.
            If Id <= 0 Then Return 0
            Dim HelpBal As New CLS_HELP
            HelpBal.ConnectionString = OldConnectionString
            Dim oHelpInfo As CLS_TabEstInfo = HelpBal.GetHelp(Id)
            If oHelpInfo Is Nothing OrElse oHelpInfo.Id <= 0 Then
                Throw New Exception(String.Format("No se encontro la ayuda con id {0}. ", Id))
            End If
            HelpBal = New CLS_HELP
            HelpBal.ConnectionString = NewConnectionString
            ' The target help is matched by Description; without OverWrite an existing id is
            ' returned.
            Dim ipastReportId As Integer = HelpBal.GetHelpId(oHelpInfo.Description)
            If OverWrite = False AndAlso ipastReportId > 0 Then
                Return ipastReportId
            End If
            oHelpInfo.Id = ipastReportId
            Dim bookBal As New CLS_Book With {.ConnectionString = OldConnectionString}
            Dim TableName As String
            ' A table name containing HEADER or DETAIL is taken to hold a book id once those words
            ' are removed. Example: "HEADER25" gives 25, whose book name is read from the source.
            ' Any other name is resolved as a header table through the data layer.
            If oHelpInfo.TableName.ToUpper.Contains("HEADER") Or oHelpInfo.TableName.ToUpper.Contains("DETAIL") Then
                TableName = bookBal.GetBookName(Convert.ToInt32(oHelpInfo.TableName.ToUpper.Replace("HEADER", String.Empty).Replace("DETAIL", String.Empty)))
            Else
                TableName = GetHeaderTableName(oHelpInfo.TableName, String.Empty)
            End If

            ' When a name was found, it is resolved again against the target connection, and the
            ' help stores the target's table name.
            If Not String.IsNullOrEmpty(TableName) Then
                oHelpInfo.TableName = GetHeaderTableName(TableName, NewConnectionString)
            End If
            ' The help's filter is always migrated with overwrite.
            oHelpInfo.FilterId = GetOrCreateFilter(oHelpInfo.FilterId, OldConnectionString, NewConnectionString, True)
            ' A new help takes the id returned by Save; an existing one keeps its matched id.
            If oHelpInfo.Id = 0 Then oHelpInfo.Id = HelpBal.Save(oHelpInfo) Else HelpBal.Save(oHelpInfo)
            Return oHelpInfo.Id
        Catch ex As Exception
            Throw New Exception(String.Format("Error al obtener o crear la ayuda. {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Loads the cube from the source and matches it in the target by Name. Without OverWrite an
    ''' existing target id is returned; otherwise the cube's source report is migrated without
    ''' overwrite and the cube is saved onto the matched id, or as new when none exists.
    ''' </summary>
    Private Function GetOrCreateCube(ByVal Id As Int32, ByVal OldConnectionString As String, ByVal NewConnectionString As String, ByVal OverWrite As Boolean) As Object
        Try
            Dim oBookBAL As New CLS_OLAPCube With {.ConnectionString = OldConnectionString}
            Dim oCubeInfo As CLS_OLAPCubeInfo = oBookBAL.GetEntityObject(Id, True)
            Dim oBookNewBAL As New CLS_OLAPCube With {.ConnectionString = NewConnectionString}
            Dim iIdOld As Integer = oBookNewBAL.GetId(oCubeInfo.Name)
            If OverWrite = False AndAlso iIdOld > 0 Then
                Return iIdOld
            End If
            oCubeInfo.Id = iIdOld
            oCubeInfo.ReportSourceId = GetOrCreateReport(oCubeInfo.ReportSourceId, OldConnectionString, NewConnectionString, False)
            Return oBookNewBAL.Save(oCubeInfo)
        Catch ex As Exception
            Throw New Exception(String.Format("Error al obtener o crear los libros dinámicos. {0}", ex.Message))
        End Try
    End Function

#End Region

#Region "Procedimientos"

    ''' <summary>
    ''' A non-positive id yields 0. The procedure and its parameter list are read from the source,
    ''' and the procedure is matched in the target by Code.
    ''' </summary>
    Public Function GetOrCreateProcedure(ByVal Id As Integer, ByVal OldConnectionString As String, ByVal NewConnectionString As String, ByVal OverWrite As Boolean) As Integer
        Try
            If Id <= 0 Then Return 0
            Dim ProcedureDBBAL As New CLS_ProceduresDbBAL
            ProcedureDBBAL.ConnectionString = OldConnectionString
            Dim oProcedureDBInfo As CLS_ProceduresDbInfo = ProcedureDBBAL.GetEntityObjects(Id)
            Dim oProgramParametersInfo As List(Of CLS_ProgramParametersInfo) = (New CLS_ProgramParametersBAL With {.ConnectionString = OldConnectionString}).GetEntityObjectsList(oProcedureDBInfo.Id)
            ProcedureDBBAL = New CLS_ProceduresDbBAL With {.ConnectionString = NewConnectionString}
            Dim oProcedureNewDBInfo As CLS_ProceduresDbInfo = ProcedureDBBAL.GetEntityObjects(oProcedureDBInfo.Code)
            Dim iIdOld As Integer = 0
            If oProcedureNewDBInfo IsNot Nothing Then
                ' iIdOld gets the target id only when a target procedure was found, and stays 0
                ' otherwise.
                If oProcedureDBInfo.Id > 0 Then
                    iIdOld = oProcedureNewDBInfo.Id
                End If
            End If
            ' Without OverWrite an existing procedure is returned, and its parameters are not
            ' migrated.
            If OverWrite = False AndAlso oProcedureNewDBInfo IsNot Nothing AndAlso oProcedureNewDBInfo.Id > 0 Then
                Return oProcedureNewDBInfo.Id
            End If
            ' The procedure is saved onto the target id, or as new, and Save's result becomes the
            ' id the parameters point to.
            oProcedureDBInfo.Id = iIdOld
            iIdOld = ProcedureDBBAL.Save(oProcedureDBInfo)
            Dim ProgramParametersBAL As New CLS_ProgramParametersBAL With {.ConnectionString = OldConnectionString}
            If oProgramParametersInfo IsNot Nothing AndAlso oProgramParametersInfo.Count > 0 Then
                For Each ProgramParameter As CLS_ProgramParametersInfo In oProgramParametersInfo
                    ' Each parameter is re-pointed at the target procedure before the lookup,
                    ' because GetOrCreateParametesProcedure matches parameters by name and
                    ' procedure id in the target.
                    ProgramParameter.ProcedureId = iIdOld
                    ProgramParameter.Id = GetOrCreateParametesProcedure(ProgramParameter, OldConnectionString, NewConnectionString, True)
                Next
            End If
            Return iIdOld
        Catch ex As Exception
            Throw New Exception(String.Format("Error al Obtener o crear Procedimientos. {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Obtener o crear procedimiento por nombre
    ''' </summary>
    Public Function GetOrCreateProcedure(ByVal Name As String, ByVal OldConnectionString As String, ByVal NewConnectionString As String, ByVal OverWrite As Boolean) As Integer
        Try
            Dim ProcedureDBBAL As New CLS_ProceduresDbBAL
            ProcedureDBBAL.ConnectionString = OldConnectionString
            Dim oProcedureDBInfo As CLS_ProceduresDbInfo = ProcedureDBBAL.GetEntityObjectsByName(Name)
            Dim oProgramParametersInfo As List(Of CLS_ProgramParametersInfo) = (New CLS_ProgramParametersBAL With {.ConnectionString = OldConnectionString}).GetEntityObjectsList(oProcedureDBInfo.Id)
            ProcedureDBBAL = New CLS_ProceduresDbBAL With {.ConnectionString = NewConnectionString}
            Dim oProcedureNewDBInfo As CLS_ProceduresDbInfo = ProcedureDBBAL.GetEntityObjects(oProcedureDBInfo.Code)
            Dim iIdOld As Integer = 0
            If oProcedureNewDBInfo IsNot Nothing Then
                If oProcedureDBInfo.Id > 0 Then
                    iIdOld = oProcedureNewDBInfo.Id
                End If
            End If

            If OverWrite = False AndAlso oProcedureNewDBInfo IsNot Nothing AndAlso oProcedureNewDBInfo.Id > 0 Then
                Return oProcedureNewDBInfo.Id
            End If
            oProcedureDBInfo.Id = iIdOld
            iIdOld = ProcedureDBBAL.Save(oProcedureDBInfo)
            If oProgramParametersInfo IsNot Nothing AndAlso oProgramParametersInfo.Count > 0 Then
                For Each ProgramParameter As CLS_ProgramParametersInfo In oProgramParametersInfo
                    ProgramParameter.ProcedureId = iIdOld
                    ProgramParameter.Id = GetOrCreateParametesProcedure(ProgramParameter, OldConnectionString, NewConnectionString, True)
                Next
            End If
            Return iIdOld
        Catch ex As Exception
            Throw New Exception(String.Format("Error al Obtener o crear Procedimientos. {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Obtiene o crear los parametros de los procedimientos
    ''' </summary>
    Public Function GetOrCreateParametesProcedure(ByVal ProgramParametersInfo As CLS_ProgramParametersInfo, _
                                                  ByVal OldConnectionString As String, _
                                                  ByVal NewConnectionString As String, _
                                                  ByVal OverWrite As Boolean) As Integer
        Try
            Dim ProgramParametersBAL As New CLS_ProgramParametersBAL
            ProgramParametersBAL.ConnectionString = NewConnectionString
            ' ProcedureId must already be the target procedure id, since the lookup runs on the
            ' target by name and procedure.
            Dim oProgramParameterInfo As CLS_ProgramParametersInfo = ProgramParametersBAL.GetEntityObjects(ProgramParametersInfo.Name, ProgramParametersInfo.ProcedureId)
            ' The Id is cleared and then set to the matched target parameter, so Save either
            ' updates that row or inserts a new one.
            ProgramParametersInfo.Id = 0
            If oProgramParameterInfo IsNot Nothing Then
                If oProgramParameterInfo.Id > 0 Then
                    ProgramParametersInfo.Id = oProgramParameterInfo.Id
                End If
            End If
            If OverWrite = False AndAlso oProgramParameterInfo IsNot Nothing AndAlso oProgramParameterInfo.Id > 0 Then
                Return oProgramParameterInfo.Id
            End If
            ' The parameter's help is migrated with overwrite before saving.
            If ProgramParametersInfo.IdHelp > 0 Then
                ProgramParametersInfo.IdHelp = GetOrCreateHelp(ProgramParametersInfo.IdHelp, OldConnectionString, NewConnectionString, True)
            End If
            Return ProgramParametersBAL.Save(ProgramParametersInfo)
        Catch ex As Exception
            Throw New Exception(String.Format("Error al Obtener o crear parametro de Procedimientos. {0}", ex.Message))
        End Try
    End Function

#End Region

#Region "Subsets"

    ''' <summary>
    ''' A non-positive id yields 0. Both subset objects are held as Object, so their methods are
    ''' bound at run time.
    ''' </summary>
    Public Function GetOrCreateDefaultSubset(ByVal Id As Integer, ByVal OldConnectionString As String, ByVal NewConnectionString As String, ByVal OverWrite As Boolean) As Integer
        Try
            If Id <= 0 Then Return 0
            Dim SubSet As Object = New InternalBooks.CLS_SubSet With {.ConnectionString = OldConnectionString}
            Dim oSubsetInfo As CLS_SubsetInfo = SubSet.GetEntityObjects(Id)
            Dim SubSetNew As Object = New InternalBooks.CLS_SubSet With {.ConnectionString = NewConnectionString}
            ' An existing default subset with the same Code in the target is returned whatever
            ' OverWrite says.
            Dim olddefaultOldId As Object = SubSetNew.ExistDefaultSubset(oSubsetInfo.Code)
            If olddefaultOldId IsNot Nothing AndAlso olddefaultOldId.Id > 0 Then Return olddefaultOldId.Id
            ' The source table names behind the subset's main and detail sources are read while
            ' the global System connection points at the source.
            [GLOBAL].CONFIG.SystemConnectionString = OldConnectionString
            Dim TableNameSourcetype As String = SubSet.GetBookName(oSubsetInfo.SourceType, oSubsetInfo.SourceId)
            Dim TableNameSourceDetail As String = SubSet.GetDetailBookName(oSubsetInfo.SourceTypeDetail, oSubsetInfo.SourceIdDetail)
            If oSubsetInfo.FilterId > 0 Then
                ' When called, GetOrCreateFilter leaves the global System connection pointing at
                ' the target.
                oSubsetInfo.FilterId = GetOrCreateFilter(oSubsetInfo.FilterId, OldConnectionString, NewConnectionString, False)
            End If
            If oSubsetInfo.EmailTemplate > 0 Then
                ' The email template is matched in the target by Name and created there when
                ' missing.
                Dim oEmailTemplate As CLS_EmailTemplateInfo = (New CLS_EmailTemplate With {.ConnectionString = OldConnectionString}).GetEmailTemplate(oSubsetInfo.EmailTemplate)
                Dim oEmailTemplateNewBal As New CLS_EmailTemplate With {.ConnectionString = NewConnectionString}
                Dim oEmailTemplateNew As CLS_EmailTemplateInfo = oEmailTemplateNewBal.GetEmailTemplate(oEmailTemplate.Name)
                If oEmailTemplateNew IsNot Nothing AndAlso oEmailTemplateNew.Id > 0 Then
                    oSubsetInfo.EmailTemplate = oEmailTemplateNew.Id
                Else
                    oEmailTemplate.Id = 0
                    oSubsetInfo.EmailTemplate = oEmailTemplateNewBal.Save(oEmailTemplate)
                End If
            End If
            ' The source is first matched in the target by its table name; only when that fails is
            ' the source resource itself migrated through GetOrCreateSourceTypeId.
            Dim SourceNewId As Integer = SubSetNew.GetBookId(oSubsetInfo.SourceType, TableNameSourcetype)
            If SourceNewId <= 0 Then SourceNewId = GetOrCreateSourceTypeId(oSubsetInfo.SourceType, oSubsetInfo.SourceId, OldConnectionString, NewConnectionString, False)
            oSubsetInfo.SourceId = SourceNewId
            ' The detail source is remapped the same way, but only when SourceDetail is True.
            If oSubsetInfo.SourceDetail = True Then
                Dim SourceDetailNewId As Integer = SubSetNew.GetDetailBookId(oSubsetInfo.SourceTypeDetail, TableNameSourceDetail)
                If SourceDetailNewId <= 0 Then SourceDetailNewId = GetOrCreateSourceTypeId(oSubsetInfo.SourceTypeDetail, oSubsetInfo.SourceIdDetail, OldConnectionString, NewConnectionString, False)
                oSubsetInfo.SourceIdDetail = SourceDetailNewId
            End If
            oSubsetInfo.Id = 0
            Return SubSetNew.Save(oSubsetInfo)
        Catch ex As Exception
            Throw New Exception(String.Format("Error al obtener o crear subconjuntos. {0}", ex.Message))
        End Try
    End Function

#End Region

#Region "Filtros"

    ''' <summary>
    ''' Obtiner o Crear Filtros
    ''' </summary>
    Public Function GetOrCreateFilter(ByVal Id As Integer, ByVal OldConnectionString As String, ByVal NewConnectionString As String, ByVal OverWrite As Boolean) As Integer
        Try
            ' A non-positive id yields 0, and an id missing in the source throws.
            If Id <= 0 Then Return 0
            ' The filter class reads the global System connection, so the global is switched to
            ' the source before loading and to the target before the lookup and save.
            [GLOBAL].CONFIG.SystemConnectionString = OldConnectionString
            Dim TemplateFilter As New InternalBooks.CLS_TemplateFilters

            TemplateFilter = New InternalBooks.CLS_TemplateFilters(Id)

            If TemplateFilter Is Nothing OrElse TemplateFilter.FilterId <= 0 Then
                Throw New Exception(String.Format("No se encontro el filtro con Id {0}", Id))
            End If
            [GLOBAL].CONFIG.SystemConnectionString = NewConnectionString
            ' The target filter is matched by FilterDescription; without OverWrite an existing id
            ' is returned.
            Dim FilterIdLocal As Integer = InternalBooks.CLS_TemplateFilters.GetFilterId(TemplateFilter.FilterDescription)
            If OverWrite = False AndAlso FilterIdLocal > 0 Then
                Return FilterIdLocal
            End If
            'New Id For Template Id
            TemplateFilter.TemplateId = GetOrCreateView(TemplateFilter.TemplateId, OldConnectionString, NewConnectionString, False)
            ' The filter's view is migrated before this line, and FilterId becomes the matched
            ' target id, or 0 for a new filter.
            TemplateFilter.FilterId = FilterIdLocal
            [GLOBAL].CONFIG.SystemConnectionString = NewConnectionString
            Return TemplateFilter.Save()
        Catch ex As Exception
            Throw New Exception(String.Format("Error al obtener o crear filtros. {0}", ex.Message))
        End Try
    End Function

#End Region

#Region "Tareas"

    Public Function GetOrCreateTaskList(ByVal Id As Integer, ByVal OldConnectionString As String, ByVal NewConnectionString As String, ByVal OverWrite As Boolean)
        Try
            ' Task lists are read and written through the global Welravia connection, switched to
            ' the source to load and to the target afterwards.
            [GLOBAL].CONFIG.WelraviaConnectionString = OldConnectionString
            Dim OTaskList As New Welravia.BusinessLayer.CLS_TaskList(Id)
            If OTaskList Is Nothing OrElse OTaskList.Id <= 0 Then
                Throw New Exception(String.Format("No se encontro la tarea con id {0}. ", Id))
            End If
            [GLOBAL].CONFIG.WelraviaConnectionString = NewConnectionString
            ' Task lists are matched by Name while the global Welravia connection points at the
            ' target.
            Dim TaskListLocalId As Integer = OTaskList.GetTaskListId(OTaskList.Name)
            ' Without OverWrite an existing target task list is returned.
            If OverWrite = False AndAlso TaskListLocalId > 0 Then Return TaskListLocalId
            Dim TaskBal = New Welravia.BusinessLayer.CLS_TaskList
            ' The loaded list takes the target's id for its name, or 0 when none exists, before it
            ' is saved, and that id is what the method returns.
            OTaskList.Id = TaskBal.GetTaskListId(OTaskList.Name)
            [GLOBAL].gUsuario = [GLOBAL].gUsuario
            OTaskList.SaveTaskList()
            Return OTaskList.Id
        Catch ex As Exception
            Throw New Exception(String.Format("Error al Obtener o crear tareas. {0}", ex.Message))
        End Try
    End Function

#End Region

#Region "Eliminar Menu y subMenus"

    ''' <summary>
    ''' Guarda LA lista de menus 
    ''' </summary>
    Public Sub MenusItemsUpdate(ByVal ItemId As Integer)
        Try
            ' Ids are recorded once each; the list is never cleared in this class, so it grows
            ' across every SaveMenu call on the same instance.
            If ListMenuId.Contains(ItemId) = False Then
                ListMenuId.Add(ItemId)
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("Error al actualizar la lista de menús. {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Guarda la lista de paginas o grupos 
    ''' </summary>
    Public Sub RibbonItemsUpdate(ByVal ItemId As Integer)
        Try
            ' Same de-duplicated accumulation for ribbon ids, consumed later by DeleteRibbon.
            If ListRibbonId.Contains(ItemId) = False Then
                ListRibbonId.Add(ItemId)
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("Error al actualizar la lista de menús. {0}", ex.Message))
        End Try

    End Sub

    ''' <summary>
    ''' Se encarga de barrer y dejar los items que tienen todas las dependecias 
    ''' </summary>
    ''' <param name="NewConfig99Info">Nueva conexion  de la db</param>
    Public Sub DeleteRibbon(ByVal NewConfig99Info As CLS_Config99)
        Try
            [GLOBAL].CONFIG.WelraviaConnectionString = NewConfig99Info.WelraviaConnectionString
            Dim MenuBAL As New CLS_RibbonConfiguration
            ' Passes every ribbon id recorded during this instance's saves to the target removal
            ' call.
            MenuBAL.RibbonRemoveItems(ListRibbonId)
        Catch ex As Exception
            Throw New Exception(String.Format("Error al eliminar ribbon. {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Se encarga de barrer y dejar los items que tienen todas las dependecias 
    ''' </summary>
    ''' <param name="NewConfig99Info">Nueva conexion  de la db</param>
    Public Sub DeleteMenu(ByVal NewConfig99Info As CLS_Config99)
        Try
            [GLOBAL].CONFIG.WelraviaConnectionString = NewConfig99Info.WelraviaConnectionString
            Dim MenuBAL As New CLS_MENU
            ' The global Welravia connection is set, but CLS_MENU is created here without a
            ' ConnectionString, unlike the other menu calls in this class.
            MenuBAL.RemoveMissingItem(ListMenuId)
        Catch ex As Exception
            Throw New Exception(String.Format("Error al eliminar ribbon. {0}", ex.Message))
        End Try
    End Sub


    ''' <summary>
    ''' Guarda los Id de los menus en un diccionario para ser eliminados de forma directa
    ''' </summary>
    Public Sub SaveMenuUpdateId(ByVal ItemId As Integer, ByVal ProgramCode As String)
        Dim OitemId As Integer = ItemId
        Try
            ' An empty program code becomes the key "0", because the Integer 0 is converted to the
            ' String key.
            If String.IsNullOrEmpty(ProgramCode) Then ProgramCode = 0
            If Me.MenuParentId.ContainsKey(ProgramCode) Then
                ' FindAll(...).Count serves as a contains test, so each id is stored once per
                ' program code.
                If Me.MenuParentId(ProgramCode).FindAll(Function(x) x = OitemId).Count <= 0 Then
                    Me.MenuParentId(ProgramCode).Add(OitemId)
                End If
            Else
                Dim ilistIditems As New List(Of Integer)
                ilistIditems.Add(OitemId)
                Me.MenuParentId.Add(ProgramCode, ilistIditems)
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("Error al almacenar el ID del menú. {0}", ex.Message))
        End Try

    End Sub

    ''' <summary>
    ''' Guarda los Id de la ventana principal en un diccionario para ser eliminados de forma directa
    ''' </summary>
    Public Sub SaveRibbonUpdateId(ByVal ItemId As Integer, ByVal Programcode As String)
        Dim OitemId As Integer = ItemId
        Try
            ' Same keying as SaveMenuUpdateId: an empty code becomes "0".
            If String.IsNullOrEmpty(Programcode) Then Programcode = 0
            If Me.RibbonParentId.ContainsKey(Programcode) Then
                If Me.RibbonParentId(Programcode).FindAll(Function(x) x = OitemId).Count <= 0 Then
                    Me.RibbonParentId(Programcode).Add(OitemId)
                End If
            Else
                Dim ilistIditems As New List(Of Integer)
                ilistIditems.Add(OitemId)
                Me.RibbonParentId.Add(Programcode, ilistIditems)
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("Error al almacenar el ID del ribbon. {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Values match the ItemType literals tested in SaveRibbon: 0 page, 1 group, 2 item.
    ''' </summary>
    Public Enum TypeRibbon
        Page = 0
        Group = 1
        Item = 2
    End Enum

    ''' <summary>
    ''' Elimina miebros del menu que no se migraron
    ''' </summary>
    Public Sub RemoveMenuItems(ByVal NewConfig99Info As CLS_Config99)
        Try
            Dim MenuBal As New CLS_MENU With {.ConnectionString = NewConfig99Info.WelraviaConnectionString}
            ' Each program code key is passed to the target with its recorded ids, one removal
            ' call per code.
            If MenuParentId IsNot Nothing AndAlso MenuParentId.Count <> 0 Then
                For Each itemId As String In MenuParentId.Keys
                    MenuBal.RemoveMissingItem(itemId, MenuParentId(itemId))
                Next
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("Error al eliminar la lista de menú. {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Elimina items de la ventan Principal que no se migraron 
    ''' </summary>
    Public Sub RemoveRibbonItems(ByVal NewConfig99Info As CLS_Config99)
        Try
            [GLOBAL].CONFIG.WelraviaConnectionString = NewConfig99Info.WelraviaConnectionString
            Dim MenuBal As New CLS_RibbonConfiguration
            If RibbonParentId IsNot Nothing AndAlso RibbonParentId.Count <> 0 Then
                For Each itemId As String In RibbonParentId.Keys
                    ' Removal runs per program code on the target, and the cleanup of empty pages
                    ' and groups runs only when at least one code was recorded.
                    MenuBal.RibbonRemoveItems(itemId, RibbonParentId(itemId))
                Next
                MenuBal.RibbonRemoveEmtyPagesAndGroups()
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("Error al eliminar la lista de menú. {0}", ex.Message))
        End Try

    End Sub

    ''' <summary>
    ''' Verifica SI EXISTE EL CODIGO DE PROGRAMA y COINCIDE EL ID 
    ''' </summary>
    Public Function VerifySatellite(ByVal ProgramCode As String, ByVal NewConnectionString As CLS_Config99) As Boolean
        Dim ProgramCodeLocal As String = ProgramCode
        Try
            ' Satellites are read from the target System database; a Nothing or empty list goes
            ' straight to the menu check.
            Dim SatelliteBalLocal As New CLS_SatelliteBAL With {.ConnectionString = NewConnectionString.SystemConnectionString}
            Dim listSatellites As List(Of CLS_SatelliteInfo) = SatelliteBalLocal.GetSatellites
            If listSatellites IsNot Nothing AndAlso listSatellites.Count > 0 Then
                ' Compared trimmed and case-insensitive. Satellites in the target System database
                ' are checked first, then program codes in the target Welravia menus.
                If listSatellites.FindAll(Function(x) x.ProgramCode.ToUpper.Trim = ProgramCodeLocal.ToUpper.Trim).Count > 0 Then
                    Return True
                End If
            End If
            'VERify Welravia
            Dim MenuBAL As New CLS_MENU With {.ConnectionString = NewConnectionString.WelraviaConnectionString}
            ' A positive result from the target Welravia menus also counts as present.
            If MenuBAL.ExistProgramCode(ProgramCodeLocal) > 0 Then
                Return True
            End If
            ' False makes SaveMenu and SaveRibbon return 0 without writing anything.
            Return False
        Catch ex As Exception
            Throw New Exception(String.Format("Error al verificar dependencia. {0}", ex.Message))
        End Try
    End Function

#End Region

End Class
End Namespace
