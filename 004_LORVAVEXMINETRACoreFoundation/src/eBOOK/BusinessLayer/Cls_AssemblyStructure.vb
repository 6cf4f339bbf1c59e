Imports System.Drawing

Namespace eBook.BusinessLayer
''' <summary>
''' Base for an add-on module. Subclasses supply the module's identity and its default books, and
''' this class registers those books and reports progress while doing so.
''' </summary>
Public MustInherit Class CLS_AssemblyStructure
    Implements IDefaultBooks

    Protected m_ProgressTable As EVRERA.Data.GeneralTables.ProgressTableDataTable

    Public Event ProgressPercent(ByVal percent As Integer)

    Sub New()
        If ProgressTable Is Nothing Then
            ProgressTable = New EVRERA.Data.GeneralTables.ProgressTableDataTable
        End If
    End Sub

    ''' <summary>
    ''' Permite obtener el Nombre del Assembly que se utiliza como punto de inicio
    ''' </summary>
    ''' <returns>Nombre del Assembly donde es creado el framework</returns>
    Public MustOverride Function GetAssemblyName() As String

    Public MustOverride Function GetAssemblyDescription() As String

    Public MustOverride Function GetAssemblyIcon() As Image

    Public MustOverride Function GetAssemblyUrl() As String

    ''' <summary>
    ''' Es necesario sobreescribir este metodo para que registre los libros del sistema.
    ''' </summary>
    ''' <returns>Lista de libros</returns>
    Public MustOverride Function GetDefaultBookStruct() As List(Of CLS_BookStructure) Implements IDefaultBooks.GetDefaultBookStruct

    ''' <summary>
    ''' Permite obtener el progreso que va tomando esta transacción, se utiliza para mostrar en cualquier dispositivo de retorno el progreso actual.
    ''' </summary>
    ''' <returns>Tabla de progreso</returns>
    Public Property ProgressTable() As EVRERA.Data.GeneralTables.ProgressTableDataTable
        Get
            Return m_ProgressTable
        End Get
        Set(ByVal value As EVRERA.Data.GeneralTables.ProgressTableDataTable)
            m_ProgressTable = value
        End Set
    End Property

    ''' <summary>
    ''' Permite ejecutar la estructura de libros de este Assembly
    ''' </summary>
    ''' <returns>A Integer number, 0 is fail, n is count books created or updated</returns>
    Public Overridable Function ExecuteAssemblyBookStructure() As Integer
        ExecuteAssemblyBookStructure = 0
        Dim BookList As List(Of CLS_BookStructure) = Me.GetDefaultBookStruct()
        If BookList IsNot Nothing Then
            If BookList.Count > 0 Then

                ' ProgressTable is public and can be set to Nothing after construction, so it is
                ' checked again before use.
                If ProgressTable Is Nothing Then
                    ProgressTable = New EVRERA.Data.GeneralTables.ProgressTableDataTable
                End If
                If ProgressTable IsNot Nothing Then
                    ' Progress is always written to row 0, and a row is added only when the table
                    ' is empty.
                    If ProgressTable.Rows.Count <= 0 Then
                        ProgressTable.Rows.Add(ProgressTable.NewRow)
                    End If
                End If
                Dim ProgressRow As EVRERA.Data.GeneralTables.ProgressTableRow = CType(ProgressTable.Rows(0), EVRERA.Data.GeneralTables.ProgressTableRow)
                With ProgressRow
                    .Value = 0
                    .Maximum = 100
                    ' Lets the form repaint the reset bar before the first book is processed. This
                    ' is only meaningful when called on the UI thread.
                    Application.DoEvents()
                    Dim BookBO As New CLS_Book
                    For Each ItemBookStruct As CLS_BookStructure In BookList
                        With ItemBookStruct
                            ' IIf evaluates both arguments. The description is shown when present
                            ' and the name otherwise.
                            ProgressRow.Message = String.Format(MessageLanguages.Msg_CreateBookSystem, IIf(String.IsNullOrEmpty(.Book.Description), .Book.Name, .Book.Description))

                            ' Existing books are matched by name only. The Book setter guarantees
                            ' a non-empty name.
                            Dim ExistingBook As eBook.EntityObjects.CLS_BookInfo = BookBO.GetBook(.Book.Name)
                            ' This copy must be taken before .Book may be replaced below, so the
                            ' module's mandatory parameters and process survive onto the stored
                            ' book.
                            Dim ModuleBook As eBook.EntityObjects.CLS_BookInfo = EVRERA.BusinessLayer.CLS_Reflection.CopyPropertyValues(.Book)
                            If ExistingBook IsNot Nothing Then
                                ' This assignment goes through the Book setter, which throws if
                                ' the stored book has an empty name.
                                .Book = ExistingBook
                            End If

                            'Actualiza la información del libro obligatoria
                            Dim TemplateOnly As Boolean = False
                            ' These values are forced on every run, whether the book is new or
                            ' already exists. .Template must not be Nothing here.
                            .Book.IsForModule = True
                            .Template.TemplateType = EntityObjects.CLS_TemplateInfo.eType.DeModulo
                            .Book.ModuleName = GetAssemblyName()
                            .Book.MandatoryParameters = ModuleBook.MandatoryParameters
                            .Book.MandatoryProcess = ModuleBook.MandatoryProcess

                            'Crea o Actualiza el libro
                            Dim BookId As Integer = BookBO.VerifyBookStruct(.Book, .Template, TemplateOnly)

                            'Push de Book Id to Memory
                            eBook.BusinessLayer.InternalBooks.CLS_AppExtAssemblyBookConfig.RegisterBookStruct(Me.GetAssemblyName, BookId, ItemBookStruct)
                            ' The result counts processed books. It stays 0 when
                            ' GetDefaultBookStruct returns Nothing or an empty list.
                            ExecuteAssemblyBookStructure += 1
                            ProgressRow.Value = CInt(ExecuteAssemblyBookStructure * 100 / BookList.Count)
                            Application.DoEvents()
                            RaiseEvent ProgressPercent(ProgressRow.Value)
                        End With
                    Next
                End With
            End If
        End If
    End Function

    ''' <returns>True if is ok or false if is the problem</returns>
    Public Overridable Function UnInstallSatellite(ProjectId As Integer) As Boolean

        'FASE 1 : Eliminar el menu creado por ese satellite
        Dim MenuBO As New Welravia.BusinessLayer.CLS_MENU
        ' Phases 1 to 3 are not guarded. An exception in any of them propagates and skips the
        ' later phases.
        MenuBO.DeleteSatelliteMenu(GetAssemblyName)

        'FASE 2 : Eliminar la configuracion de documentacion y patrones
        Dim BO_SatelliteBook As New eBook.BusinessLayer.InternalBooks.CLS_AppExtAssemblyBookConfig
        BO_SatelliteBook.DeleteAssemblyInformation(GetAssemblyName)

        'FASE 3: Deshabilitar el satelite en el servicio local
        Dim BO_Satellite As New Prilaza_Net.BusinessLayer.CLS_SatelliteBAL
        BO_Satellite.UnregisterSatellite(GetAssemblyName)

        'FASE 4: Deshabilitar el satelite en el servicio remoto
        Try
            ' Any exception from the licence service is caught and ignored, so phase 4 never
            ' changes the result.
            Dim LicenseServiceProxy As New Prilaza_Net.BusinessLayer.CLS_LicenseServiceProxy
            LicenseServiceProxy.LicenseServiceActive()
            LicenseServiceProxy.UnregisterSatellite(ProjectId, GetAssemblyName)
        Catch ex As Exception
        End Try

        ' Reached only when phases 1 to 3 complete. ProjectId is used only by the remote call.
        Return True
    End Function

End Class
End Namespace
