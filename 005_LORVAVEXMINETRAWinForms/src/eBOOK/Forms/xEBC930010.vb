Imports System.Data
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Namespace eBook.Forms
''' <summary>
''' Formulario que contiene el detalle de las tablas simples.
''' </summary>
''' <remarks>
''' 2011 11 01
''' </remarks>
Public Class xEBC930010
    '-----------------------------------------------------------------------------------------------
    '                                   Propiedaddes miembro
    '-----------------------------------------------------------------------------------------------
#Region "Propiedades miembro"
    ''' <summary>
    ''' Entidad de configuracion del directorio.
    ''' </summary>
    ''' <remarks></remarks>
    Private ContactDirectoryConfigInfo As CLS_ContactDirectoryConfigInfo
    ''' <summary>
    ''' Logia del formulario
    ''' </summary>
    ''' <remarks></remarks>
    Private ContactDirectoryConfigBal As New CLS_ContactDirectoryConfigBAL
    ''' <summary>
    ''' Datatable de la fuente de datos
    ''' </summary>
    ''' <remarks></remarks>
    Dim dt As DataTable
#End Region
    '-----------------------------------------------------------------------------------------------
    '                                       METODOS
    '-----------------------------------------------------------------------------------------------
#Region "Metodos de eventos"
    ''' <summary>
    ''' Metodo usado para cargar los valores del formulario.
    ''' </summary>
    ''' <param name="sender">Objeto que envia el evento load</param>
    ''' <param name="e">Argumentos del evento load</param>
    ''' <remarks></remarks>
    Private Sub xEBC930010_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        If bStart Then
            bStart = False
            ' bEnableEvents acts as a re-entry guard for every handler on this form. It is cleared
            ' on entry and restored in Finally, so a click that arrives while another action is
            ' running is ignored.
            If bEnableEvents Then
                Try
                    bEnableEvents = False
                    '-------------------------------------------------------------------------------------------------------------------------------------
                    Me.GridView1.ShowFindPanel()
                    '-------------------------------------------------------------------------------------------------------------------------------------
                    SetProgramMessage("Cargando datos...")
                    Cursor = Cursors.WaitCursor
                    ' The status bar shows the form's Name, which the designer sets to
                    ' "xEBC930010".
                    FormNameBarStaticItem.Caption = Name
                    LoadSourceData()
                    '-------------------------------------------------------------------------------------------------------------------------------------
                Catch ex As Exception
                    ' A load failure is reported with resource 80012 as the caption. The grid then
                    ' stays unbound and the form remains open.
                    MessageBox.Show(ex.Message, 
                                    GetResourceString(80012), 
                                    MessageBoxButtons.OK, 
                                    MessageBoxIcon.Information)
                Finally
                    ' Both flags are restored here even when loading fails. Without this, every
                    ' button on the form would stay inert after one exception.
                    bStart = True
                    bEnableEvents = True
                    SetProgramMessage(String.Empty)
                    Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Metodo usado para habilitar la ejecucion del boton Crear del formulario.
    ''' </summary>
    ''' <param name="sender">Objeto que envia el evento al presionar el boton Crear</param>
    ''' <param name="e">Argumentos del evento</param>
    ''' <remarks></remarks>
    Private Sub New_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles NewBarButtonItem.ItemClick
        ' Same guard pattern as Load: while this action runs, other ribbon clicks are ignored.
        If bEnableEvents Then
            Try
                bEnableEvents = False
                '-------------------------------------------------------------------------------------------------------------------------------------
                SetProgramMessage(GetResourceString(90080))
                Cursor = Cursors.WaitCursor

                ' Using disposes the dialog once ShowDialog returns. The grid is then reloaded
                ' whatever the dialog result was, so anything it saved appears in the list.
                Using FrmEBC93011 As New xEBC930110
                    FrmEBC93011.ShowDialog()
                End Using
                '-------------------------------------------------------------------------------------------------------------------------------------
                LoadSourceData()
            Catch ex As Exception
                MessageBox.Show(ex.Message, 
                                GetResourceString(80012), 
                                MessageBoxButtons.OK, 
                                MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
                SetProgramMessage(String.Empty)
                Cursor = Cursors.Default
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Metodo usado para habilitar la ejecucion del boton Cambiar del formulario.
    ''' </summary>
    ''' <param name="sender">Objeto que envia el evento al presionar el boton Cambiar</param>
    ''' <param name="e">Argumentos del evento</param>
    ''' <remarks></remarks>
    Private Sub Change_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ChangeBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                '-------------------------------------------------------------------------------------------------------------------------------------
                SetProgramMessage(String.Empty)
                ' With no focused row (an empty grid, or a find-panel search that matches
                ' nothing), the click does nothing and shows no message.
                If Not Me.GridView1.GetFocusedRow() Is Nothing Then
                    '---------------------------------------------------------------------------------------------------------------------------
                    Dim CONFIG As Integer = CInt(GridView1.GetFocusedRowCellValue("Id"))
                    ' CInt throws InvalidCastException if the "Id" cell holds DBNull. The
                    ' Catch below turns that into a message box instead of opening the dialog.
                    ContactDirectoryConfigInfo = ContactDirectoryConfigBal.GetDirectoryConfig(CONFIG)
                    '---------------------------------------------------------------------------------------------------------------------------
                    Using FrmEBC93011 As New xEBC930110
                        ' This is the same dialog class the New handler opens, but here it is
                        ' handed the entity loaded for the focused CONFIG.
                        FrmEBC93011.ContactDirectoryConfigInfo = ContactDirectoryConfigInfo
                        FrmEBC93011.ShowDialog()
                        '-----------------------------------------------------------------------------------------------------------------------
                        LoadSourceData()
                    End Using
                End If
                Cursor = Cursors.WaitCursor
            Catch ex As Exception
                MessageBox.Show(ex.Message, 
                                GetResourceString(80012), 
                                MessageBoxButtons.OK, 
                                MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
                SetProgramMessage(String.Empty)
                Cursor = Cursors.Default
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Metodo usado para imprimir el contenido de la grilla.
    ''' </summary>
    ''' <param name="sender">Objeto que envia el evento</param>
    ''' <param name="e">Argumentos del evento</param>
    ''' <remarks></remarks>
    Private Sub PreviewBarButtonItem_ItemClick(sender As Object, 
                                               e As DevExpress.XtraBars.ItemClickEventArgs) Handles PreviewBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                SetProgramMessage(GetResourceString(98021))
                ' Opens the preview for the grid. The Finally block restores the guard and cursor
                ' once the preview is closed or fails.
                GridControl1.ShowPrintPreview()
            Catch ex As Exception
                ' Unlike the other handlers, this one formats the error text into resource 98022
                ' and shows it without a caption or icon.
                MessageBox.Show(String.Format(GetResourceString(98022), ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Metodo usado para exportar a Archvo Excel los datos en pantalla.
    ''' </summary>
    ''' <param name="sender">Objeto que envia el evento</param>
    ''' <param name="e">Argumentos del evento</param>
    ''' <remarks></remarks>
    Private Sub ExcelBarButtonItem_ItemClick(sender As Object, 
                                             e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExcelBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                '-----------------------------------------------------------------------------------
                SetProgramMessage(GetResourceString(95528))
                '-----------------------------------------------------------------------------------
                Using DialogoArchivo As New SaveFileDialog
                    With DialogoArchivo
                        ' The default extension, file name, filter and title all come from
                        ' resources, so changing the export format means changing those strings.
                        .DefaultExt = GetResourceString(95529)
                        .FileName = GetResourceString(90066)
                        .Filter = GetResourceString(90067)
                        .Title = GetResourceString(90068)
                        ' The export runs only on OK with a non-empty file name. A cancelled
                        ' dialog leaves no file and shows no message.
                        If .ShowDialog = System.Windows.Forms.DialogResult.OK AndAlso Not String.IsNullOrEmpty(.FileName) Then
                            Try
                                Me.GridView1.ExportToXls(.FileName)
                            Catch ex As Exception
                                'Ocurrió un error en el archivo
                                MessageBox.Show(String.Format(GetResourceString(95534), ex.Message))
                            End Try
                        End If
                    End With
                End Using
            Catch ex As Exception
                MessageBox.Show(String.Format(GetResourceString(95534), ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Metodo usado para habilitar la ejecucion del Boton Borrar del formulario.
    ''' </summary>
    ''' <param name="sender">Objeto que envia el evento</param>
    ''' <param name="e">Argumentos del evento</param>
    ''' <remarks></remarks>
    Private Sub Delete_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles DeleteBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                '-------------------------------------------------------------------------------------------------------------------------------------
                SetProgramMessage(String.Empty)
                Cursor = Cursors.WaitCursor
                '-------------------------------------------------------------------------------------------------------------------------------------
                If Not Me.GridView1.GetFocusedRow Is Nothing Then
                    Dim CONFIG As Integer = CInt(GridView1.GetFocusedRowCellValue("Id"))
                    ' Resource 98023 is used as a format string, and the CONFIG number is inserted
                    ' into it so the user sees which record will be deleted.
                    If MessageBox.Show(String.Format(GetResourceString(98023), CONFIG), 
                                       GetResourceString(90038), 
                                       MessageBoxButtons.YesNo, 
                                       MessageBoxIcon.Information) = System.Windows.Forms.DialogResult.Yes Then
                        ' The grid is reloaded only when Delete reports at least one affected row.
                        ' On 0, the row stays on screen and no message is shown.
                        If ContactDirectoryConfigBal.Delete(CONFIG) >= 1 Then
                            LoadSourceData()
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, 
                                GetResourceString(80012), 
                                MessageBoxButtons.OK, 
                                MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
                SetProgramMessage(String.Empty)
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Metodo usado para habilitar la ejecucion del boton Abrir del formulario.
    ''' </summary>
    ''' <param name="sender">Objeto que envia el evento al presionar el boton Open</param>
    ''' <param name="e">Argumentos del evento Click</param>
    ''' <remarks></remarks>
    Private Sub Open_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles OpenBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            '-------------------------------------------------------------------------------------------------------------------------------------
            SetProgramMessage(GetResourceString(90123))
            Cursor = Cursors.WaitCursor
            Try
                '---------------------------------------------------------------------------------------------------------------------------------
                If Not Me.GridView1.GetFocusedRow() Is Nothing Then
                    '-----------------------------------------------------------------------------------------------------------------------------
                    Dim CONFIG As Integer = CInt(GridView1.GetFocusedRowCellValue("Id"))
                    ' The entity is fetched while the grid row is still focused and readable,
                    ' before this form is asked to close.
                    ContactDirectoryConfigInfo = ContactDirectoryConfigBal.GetDirectoryConfig(CONFIG)
                    '-----------------------------------------------------------------------------------------------------------------------------
                    Using FrmEBC95001 As New xEBC950010
                        With FrmEBC95001
                            Me.Close()
                            '-------------------------------------------------------------------------------------------------------------------
                            .ContactDirectoryInfo = ContactDirectoryConfigInfo
                            .ShowDialog()
                        End With
                    End Using
                    '-----------------------------------------------------------------------------------------------------------------------------
                End If
                '---------------------------------------------------------------------------------------------------------------------------------
            Catch ex As Exception
                MessageBox.Show(ex.Message, 
                                GetResourceString(80012), 
                                MessageBoxButtons.OK, 
                                MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
                SetProgramMessage(String.Empty)
                Cursor = Cursors.Default
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Metoodo usado para Buscar
    ''' </summary>
    ''' <param name="sender">Objeto que envia el evento</param>
    ''' <param name="e">Argumentos del evento</param>
    ''' <remarks></remarks>
    Private Sub FindBarButtonItem_ItemClick(sender As Object, 
                                            e As DevExpress.XtraBars.ItemClickEventArgs) Handles FindBarButtonItem.ItemClick
        ' The find panel is already shown on load. This only brings it back after the user has
        ' closed it, and it needs no guard because it changes no data.
        Me.GridView1.ShowFindPanel()
    End Sub

#End Region
#Region "Metodos de operacion"
    ''' <summary>
    ''' Metodo usado para cargar los valores a la grilla.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadSourceData()
        ' Every handler reads the focused row's "Id" cell (the configuration's key, the first column
        ' of this table) by name.
        dt = ContactDirectoryConfigBal.GetSimpleHelpTable
        GridControl1.DataSource = dt
        ' Column widths are fitted after binding, so they match the rows just loaded. This runs
        ' again on every reload.
        GridView1.BestFitColumns()
    End Sub
#End Region

End Class
End Namespace
