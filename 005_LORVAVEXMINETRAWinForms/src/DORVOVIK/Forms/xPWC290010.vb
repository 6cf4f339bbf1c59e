Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.EVRERA.Classes

Namespace DORVOVIK.Forms
Public Class xPWC290010

#Region "Constructor"

  ''' <summary>
  ''' Contructor de la clase
  ''' </summary>
  Public Sub New()

    ' This call is required by the designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.

  End Sub


#End Region

#Region "Eventos"
  ''' <summary>
  ''' Evento de carga del formulario
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Private Sub xPWC290010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    If Not bStart Then Exit Sub

    ' Cleared before loading so that a Load raised while this one runs exits at the check above.
    ' Finally sets it back.
    bStart = False
    ' Comprobamos los permisos
    If Not bEnableEvents Then Exit Sub

    bEnableEvents = False

    ' Cambiamos el puntero del mouse
    Cursor = Cursors.WaitCursor

    ' Obtenemos el Nombre del formulario para mostrarlo en la barra de estado
    FormNameBarStaticItem.Caption = Me.Name

    ' Mensaje de programa
    SetProgramMessage("Cargando Grupos...")

    ' Mostramos el panel de búsqueda
    GridView1.ShowFindPanel()

    ' A failure in LoadGrid is shown as a message and does not close the form. Finally restores
    ' the flags, the status message and the cursor either way.
    Try

      '' Cargamos el resultado de la consulta
      LoadGrid()

    Catch ex As Exception
      MessageBox.Show(ex.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
    Finally
      bEnableEvents = True
      bStart = True

      ' Cambia el mensaje a nada
      SetProgramMessage(String.Empty)

      ' Regresamos el mouse a la normalidad
      Cursor = Cursors.Default
    End Try

  End Sub
#End Region

#Region "Botones"


#Region "Botones de Atención"

  ''' <summary>
  ''' Botón para agregar una nueva Grupo
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Private Sub btnNew_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnNew.ItemClick
    Dim FormToOpen As New xPWC170011

    FormToOpen.ShowDialog()
    FormToOpen.Dispose()

    ' Reloads after the modal dialog closes, whatever its result, so a new group appears without a
    ' manual refresh.
    LoadGrid()
  End Sub

  ''' <summary>
  ''' Botón para editar el Grupo seleccionado
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Private Sub btnEdit_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnEdit.ItemClick

    Dim FormToOpen As New xPWC170011
    Dim intCurrentId As Integer

    ' Se obtiene el Id del registro actual
    If GridView1.GetFocusedRow IsNot Nothing Then

      intCurrentId = GridView1.GetFocusedRowCellValue(TipoConvocatoria_Id)

      ' Passing the focused Id makes the dialog work on that group. btnNew leaves GroupCodeParm
      ' unset.
      FormToOpen.GroupCodeParm = intCurrentId
      FormToOpen.ShowDialog()
      FormToOpen.Dispose()

      LoadGrid()
    End If

  End Sub


  ''' <summary>
  ''' Botón para eliminar el Grupo Seleccionado
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Private Sub btnDelete_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnDelete.ItemClick
    Try
      '' Se obtiene la Clave del registro actual
      If GridView1.GetFocusedRow IsNot Nothing AndAlso
        MessageBox.Show("¿Está seguro de que desea eliminar este Grupo?", "Aviso", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
        Dim bAllowToDelete As String = GridView1.GetFocusedRowCellValue(TipoConvocatoria_Clave)
        Select Case bAllowToDelete
          Case "TODOS"
            ' Caught below and shown as a message, so the default group is never deleted.
            Throw New Exception(String.Format("El Grupo {0}, no puede ser eliminado debido a que es un registro especial por defecto.", bAllowToDelete.ToUpper))

          Case Else
            Dim intGroupIdToDelete As Integer = GridView1.GetFocusedRowCellValue(TipoConvocatoria_Id)
            ' The grid reloads only after Delete returns. If it throws, the message is shown and
            ' the grid keeps the old rows.
            CLS_GROUP.GetGroupById_(intGroupIdToDelete).Delete(intGroupIdToDelete)
            LoadGrid()
        End Select

      End If

    Catch ex As Exception
      MessageBox.Show(ex.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Try

  End Sub

#End Region

#Region "Botones de Herramientas"

  ''' <summary>
  ''' Evento para poder generar la exportación de esta consulta
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Private Sub btnExport_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnExport.ItemClick
    ' Opens the grid's print preview, where the user can print or export.
    GridView1.ShowPrintPreview()
  End Sub


  ''' <summary>
  ''' Evento para poder generar la exportación de esta consulta a Excel
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Private Sub btnExportToExcel_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnPrint.ItemClick
    Dim result As String = CLS_Excel.ExportAndOpenExcelFile(GridControl1)

  End Sub


  ''' <summary>
  ''' Evento que muestra el panel de búsqueda
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Private Sub btnPrint_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnExportToExcel.ItemClick
    GridView1.ShowFindPanel()
  End Sub

#End Region

#End Region

#Region "Grid Events"

  ''' <summary>
  ''' Evento de doble click sobre el Grid, para poder modificar o editar un Grupo
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Private Sub GridControl1_DoubleClick(sender As Object, e As EventArgs) Handles GridControl1.DoubleClick

    'Se crea el nuevo formulario
    Dim FormToOpen As New xPWC170011
    Dim intCurrentId As Integer

    ' Se obtiene el Id del registro actual
    If GridView1.GetFocusedRow IsNot Nothing Then

      intCurrentId = GridView1.GetFocusedRowCellValue(TipoConvocatoria_Id)

      FormToOpen.GroupCodeParm = intCurrentId
      FormToOpen.ShowDialog()
      FormToOpen.Dispose()

      LoadGrid()
    End If


  End Sub

#End Region

#Region "Procesos"

  ''' <summary>
  ''' Opens xESC140011 only for a stored group (Id &gt; 0) with a non-empty Clave, and passes that
  ''' Clave as suggestedUser.
  ''' </summary>
  Private Sub btnChangeGroupType_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnResolutionsGroup.ItemClick
        Cursor = Cursors.WaitCursor
        If GridView1.GetFocusedRow IsNot Nothing Then
      Dim GroupId As Integer = GridView1.GetFocusedRowCellValue(TipoConvocatoria_Id)
      If GroupId > 0 Then
        Dim oGroup As New CLS_GROUP
        oGroup = CLS_GROUP.GetGroupById_(GroupId)

        If oGroup IsNot Nothing AndAlso
           Not String.IsNullOrEmpty(oGroup.Clave) Then

          Using F = New MINETRA.WinForms.Welravia.Forms.xESC140011 With {
          .suggestedUser = oGroup.Clave
        }
                F.ShowDialog()
            End Using
        End If
      End If
        End If

    Cursor = Cursors.Default
    End Sub

  Private Sub btnSearch_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnChangeGroupType.ItemClick
    If GridView1.GetFocusedRow IsNot Nothing Then
      Dim GroupId As Integer = GridView1.GetFocusedRowCellValue(TipoConvocatoria_Id)
      If GroupId > 0 Then
        Dim oGroup As New CLS_GROUP
        oGroup = CLS_GROUP.GetGroupById_(GroupId)

        If oGroup IsNot Nothing AndAlso
           Not String.IsNullOrEmpty(oGroup.Clave) Then

          ' The dialog receives the Id, Clave and Descripcion read from the stored group, not from
          ' the grid cells.
          Using F = New xPWC200011 With {
            .GroupId = oGroup.ID,
            .GroupName = oGroup.Clave,
            .GroupDesc = oGroup.Descripcion
          }
            F.ShowDialog()
          End Using
        End If
      End If
    End If
  End Sub

#End Region

#Region "Funciones"

  ''' <summary>
  ''' Carga la consulta base para la consulta de los grupos
  ''' </summary>
  ''' <remarks></remarks>
  Private Sub LoadGrid()

    Dim dt As DataTable = CLS_GROUP.GetAllGroups_()


    ' Rebinding replaces the whole data source, so rows deleted elsewhere disappear too.
    GridControl1.DataSource = dt
    ' Runs after binding so column widths fit the new rows.
    GridView1.BestFitColumns()


  End Sub

#End Region

    Private Sub btnResolutionsGroup_ItemClick_1(sender As Object, e As ItemClickEventArgs) Handles btnSearch.ItemClick
        ' Open Resolutions Matrix
        Try
            If GridView1.GetFocusedRow IsNot Nothing Then
                Dim GroupId As Integer = GridView1.GetFocusedRowCellValue(TipoConvocatoria_Id)
                If GroupId > 0 Then
                    Dim oGroup As New CLS_GROUP
                    Dim GroupsList As New List(Of Integer)
                    ' xPWC330010 takes a list of groups. Here it always holds only the focused
                    ' group.
                    GroupsList.Add(GroupId)
                    Using F = New xPWC330010 With {
                    .GroupsIds = GroupsList,
                    .VisibleColumnResolutivo = False
                    }
                        F.ShowDialog()
                    End Using
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Mensaje del Error {0}", ex.Message))
        End Try
    End Sub
End Class
End Namespace
