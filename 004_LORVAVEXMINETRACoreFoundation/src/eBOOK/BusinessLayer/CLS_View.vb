' Wraps data-layer view records (DataLayer.CLS_VIEW) as business objects and runs searches against
' them. The constructor copies a record's fields into this object's properties. FindBy and
' SimpleHelp_FindBy build a data-layer query template by copying only the fields whose values
' differ from a freshly constructed CLS_View. They run the data-layer search and wrap each
' non-null result. The remaining shared functions hand their work straight to the data layer.
' SetValues and FindBy log a failure to the console and rethrow it with a formatted message, while
' SimpleHelp_FindBy only logs it and returns Nothing.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Namespace eBook.BusinessLayer
Partial Public Class CLS_View
    Inherits CLS_Template
    Public Sub New(ByVal Template As DataLayer.CLS_VIEW)
        SetValues(Template)
    End Sub
    Public Property ConnectionString As String
    ''' <summary>
    ''' When view is Nothing, no property is assigned and the object keeps its defaults; every field
    ''' copied here, including Version and LastModification, comes from the record.
    ''' </summary>
    Private Sub SetValues(ByVal view As DataLayer.CLS_VIEW)
        Dim b As DataLayer.CLS_VIEW
        Try
            If Not view Is Nothing Then
                b = view
                With Me
                    BookId = b.Cve_Bloq
                    CommonTemplate = b.Common_Template
                    Description = b.Desc_Doc
                    Id = b.Cve_Doc
                    LastModification = b.Ult_Acc
                    LastPassword = b.Ult_Pasw
                    ParentTemplate = b.PlantillaPadre
                    PnlHeight = b.Alto_Pnlenc
                    Status = b.Estatus
                    Version = b.Version
                End With
            End If
        Catch ex As Exception
            Dim mensaje = String.Format(ResourceStrings2.Lookup(889441687), ex.Message)
            Console.WriteLine(mensaje)
            Throw New Exception(mensaje)
        End Try
    End Sub
    ''' <summary>
    ''' Returns Nothing, not an empty list, when Template is Nothing or the search yields no
    ''' records.
    ''' </summary>
    Public Shared Function FindBy(ByVal Template As CLS_View) As List(Of CLS_View)
        Dim result As List(Of CLS_View) = Nothing
        Dim s As CLS_View
        Dim d As CLS_View
        Dim templateC As DataLayer.CLS_VIEW
        Dim index As Integer
        Dim reses() As DataLayer.CLS_VIEW
        Try
            If Not Template Is Nothing Then
                ' The default instance supplies the baseline values, and only fields that differ
                ' from it become filters; for example, a template whose sole non-default value is
                ' BookId = 5 produces a query template with just Cve_Bloq = 5. LastModification,
                ' LastPassword and Version are never used as filters here.
                s = New CLS_View
                templateC = New DataLayer.CLS_VIEW
                d = Template
                With d
                    If .BookId <> s.BookId Then
                        templateC.Cve_Bloq = .BookId
                    End If
                    If .CommonTemplate <> s.CommonTemplate Then
                        templateC.Common_Template = .CommonTemplate
                    End If
                    ' Trim and ToUpper make a description that differs from the default only in
                    ' case or surrounding spaces count as unset. A Nothing Description or Status
                    ' would make Trim throw, and that exception reaches the caller wrapped by the
                    ' Catch below.
                    If .Description.Trim.ToUpper <> s.Description.Trim.ToUpper Then
                        templateC.Desc_Doc = .Description
                    End If
                    If .Id <> s.Id Then
                        templateC.Cve_Doc = .Id
                    End If
                    If .ParentTemplate <> s.ParentTemplate Then
                        templateC.PlantillaPadre = .ParentTemplate
                    End If
                    If .PnlHeight <> s.PnlHeight Then
                        templateC.Alto_Pnlenc = .PnlHeight
                    End If
                    If .Status.Trim.ToUpper <> s.Status.Trim.ToUpper Then
                        templateC.Estatus = .Status
                    End If
                End With
                ' The search runs through an instance call on the query template, which is also
                ' passed in as the criteria.
                reses = templateC.FindBy(templateC)
                If Not reses Is Nothing AndAlso reses.Length > 0 Then
                    Dim tr As New List(Of CLS_View)
                    For index = 0 To reses.Length - 1
                        templateC = reses(index)
                        ' Null entries in the returned array are skipped, so the list can be
                        ' shorter than reses.
                        If Not templateC Is Nothing Then
                            tr.Add(New CLS_View(templateC))
                        End If
                    Next
                    result = tr
                End If
                d = Nothing
            End If
        Catch ex As Exception
            Dim p = String.Format(ResourceStrings2.Lookup(889443373), ex.Message)
            Console.WriteLine(p)
            Throw New Exception(p)
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Unlike FindBy, this compares fields exactly, also filters on LastPassword, and fills only Id
    ''' and Description in each result.
    ''' </summary>
    Public Shared Function SimpleHelp_FindBy(ByVal View As CLS_View) As CLS_View()
        Dim result As CLS_View() = Nothing
        Dim s As CLS_View
        Dim templateC As DataLayer.CLS_VIEW
        Dim index As Integer
        Dim reses() As DataLayer.CLS_VIEW
        Try
            If Not View Is Nothing Then
                s = New CLS_View
                templateC = New DataLayer.CLS_VIEW
                With View
                    If .BookId <> s.BookId Then
                        templateC.Cve_Bloq = .BookId
                    End If
                    If .CommonTemplate <> s.CommonTemplate Then
                        templateC.Common_Template = .CommonTemplate
                    End If
                    If .Description <> s.Description Then
                        templateC.Desc_Doc = .Description
                    End If
                    If .Id <> s.Id Then
                        templateC.Cve_Doc = .Id
                    End If
                    If .LastPassword <> s.LastPassword Then
                        templateC.Ult_Pasw = .LastPassword
                    End If
                    If .ParentTemplate <> s.ParentTemplate Then
                        templateC.PlantillaPadre = .ParentTemplate
                    End If
                    If .PnlHeight <> s.PnlHeight Then
                        templateC.Alto_Pnlenc = .PnlHeight
                    End If
                    If .Status <> s.Status Then
                        templateC.Estatus = .Status
                    End If
                End With
                reses = DataLayer.CLS_VIEW.SimpleHelp_FindBy(templateC)
                If Not reses Is Nothing Then
                    ' Starting from a zero-length array means a non-null but empty search result
                    ' returns an empty array instead of Nothing.
                    ReDim result(-1)
                    For index = 0 To reses.Length - 1
                        If Not reses(index) Is Nothing Then
                            ' The array grows by one slot for each non-null record, so three
                            ' non-null records in reses give a result of length 3.
                            ReDim Preserve result(result.Length)
                            result(result.Length - 1) = New CLS_View
                            With result(result.Length - 1)
                                .Id = reses(index).Cve_Doc
                                .Description = reses(index).Desc_Doc
                            End With
                        End If
                    Next
                End If
                ' Assigning to the function name sets the return value, so when View is Nothing or
                ' an exception occurs the function returns Nothing.
                SimpleHelp_FindBy = result
            End If
        Catch ex As Exception
            ' The exception is not rethrown, and callers see only a Nothing result.
            Console.WriteLine(ResourceStrings2.Lookup(889443742) & ex.TargetSite.Name & ResourceStrings2.Lookup(889366693) & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' This overload and the ones below forward their calls unchanged to the data layer.
    ''' </summary>
    Public Shared Function GetSimpleHelpTable() As DataTable
        Return DataLayer.CLS_VIEW.GetSimpleHelpTable()
    End Function
    Public Shared Function GetSimpleHelpTable(ByVal BookId As Integer) As DataTable
        Return DataLayer.CLS_VIEW.GetSimpleHelpTable(BookId)
    End Function
    Public Shared Function GetSimpleHelpTableExternalBook(ByVal BookId As Integer) As DataTable
        Return DataLayer.CLS_VIEW.GetSimpleHelpTableExternalBook(BookId)
    End Function
    ''' <summary>
    ''' Although declared as an instance method, it uses no instance state and resolves the name
    ''' through the data layer.
    ''' </summary>
    Public Function GetId(ByVal ViewName As String) As Integer
        Return DataLayer.CLS_VIEW.GetViewId(ViewName)
    End Function
    Public Shared Function GetSimpleHelpTableActualizarProyectobyBiblioteca() As DataTable
        Return DataLayer.CLS_VIEW.GetSimpleHelpTableActualizarProyectobyBiblioteca()
    End Function
End Class
End Namespace
