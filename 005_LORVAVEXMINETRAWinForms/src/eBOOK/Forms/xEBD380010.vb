' Edits a graphical menu: on load it reads the background image and stored buttons for
' MenuVisualInfo, and draws each button on ClientPanel at its saved coordinates as a hyperlink,
' button or picture. New items are dragged from the ribbon and dropped on the panel. Items can be
' moved with the mouse, edited in a dialog, or hidden to mark them for deletion. Every panel
' control carries its record in Tag, and saving walks ClientPanel.Controls to store or delete
' those records. MenuVisualInfo must be set before the form loads, and a ribbon press must set the
' btn/ctr/lbl flags before a drop can create anything.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports DevExpress.XtraEditors
Imports LORVAVEX.EVRERA.BusinessLayer
Imports DevExpress.XtraBars
Namespace eBook.Forms
Public Class xEBD380010 : Inherits eBookGeneralRibbonForm
#Region " Declaration "
    ''' <summary>
    ''' Created in OnLoad and used to fetch the background image and the button list for
    ''' MenuVisualInfo.Id.
    ''' </summary>
    Private MenuVisualBAL As CLS_MenuVisualBAL
    ''' <summary>
    ''' Created in OnLoad; the save handler uses it to store visible records and delete hidden ones.
    ''' </summary>
    Private MenuVisualButtonBAL As CLS_MenuVisualButtonBAL
    ''' <summary>
    ''' True from a non-right mouse press on a menu control until mouse up; MouseMove moves the
    ''' control only while it is set.
    ''' </summary>
    Private Moviendo As Boolean = False
    ''' <summary>
    ''' btn, ctr and lbl are set by MouseDownBarItem so that at most one is True, and OnDragDrop
    ''' reads them to pick the control kind: btn gives a hyperlink, ctr a button and lbl an image.
    ''' All start False, so a drop before any ribbon press builds a record but creates no control.
    ''' </summary>
    Private btn As Boolean = False
    Private ctr As Boolean = False
    Private lbl As Boolean = False
    ''' <summary>
    ''' Cursor position inside the dragged control, recorded at mouse down; MouseMove measures
    ''' movement from it.
    ''' </summary>
    Dim LastPosition As Point
    ''' <summary>
    ''' Control last right-clicked; the context menu's edit and delete act on it, and both clear it
    ''' once they succeed.
    ''' </summary>
    Private SelectedControl As Control
#End Region

#Region " Properties "
    ''' <summary>
    ''' Must be assigned by the caller before Load; its Id selects what to load and becomes
    ''' IdMenuVisual of dropped items.
    ''' </summary>
    Public Property MenuVisualInfo As CLS_MenuVisualInfo
#End Region

#Region " Functions "
    ''' <summary>
    ''' Returns the new control, or Nothing when the record is Nothing or creation throws (the error
    ''' is shown in a message box). The record kept in Tag is what edit, duplicate-key checks and
    ''' save read back.
    ''' </summary>
    Private Function CreateHyperLink(ByVal pCLS_MenuVisualBotonInfo As CLS_MenuVisualBotonInfo) As HyperLinkEdit
        Dim cHyperLinkEdit As HyperLinkEdit = Nothing
        Try
            If Not pCLS_MenuVisualBotonInfo Is Nothing Then
                Dim HyperLinkEdit As New HyperLinkEdit
                With HyperLinkEdit
                    .Location = New Point(pCLS_MenuVisualBotonInfo.CoordenadaX, pCLS_MenuVisualBotonInfo.CoordenadaY)
                    .Font = New Font("Verdana", 18)
                    .Text = pCLS_MenuVisualBotonInfo.Nombre
                    .BackColor = Color.Transparent
                    .Tag = pCLS_MenuVisualBotonInfo
                    .AutoSize = True
                    .CalcBestSize()
                    .BringToFront()
                    ' All three control kinds share the same four handlers, so moving, the context
                    ' menu and double-click editing behave the same for each.
                    AddHandler .MouseDown, AddressOf cPictureEdit_N_MouseDown
                    AddHandler .MouseUp, AddressOf cPictureEdit_N_MouseUp
                    AddHandler .MouseMove, AddressOf cPictureEdit_N_MouseMove
                    AddHandler .DoubleClick, AddressOf cPictureEdit_N_DoubleClick
                    ' Only controls added to ClientPanel are seen by the save loop and by
                    ' ExistControlName.
                    Me.ClientPanel.Controls.Add(HyperLinkEdit)
                    cHyperLinkEdit = HyperLinkEdit
                End With
            End If
        Catch Ex As Exception
            MessageBox.Show(String.Format("Error al intentar crear un hipervínculo para el menú gráfico, descripción: {0}", Ex.Message))
        End Try
        Return cHyperLinkEdit
    End Function
    ''' <summary>
    ''' Same contract as CreateHyperLink; the picture is chosen from ColorFoco and zoomed into a
    ''' 24x24 box, and stays empty if GetImage finds no match.
    ''' </summary>
    Private Function CreateImage(ByVal pCLS_MenuVisualBotonInfo As CLS_MenuVisualBotonInfo) As PictureEdit
        Dim cPictureEdit As PictureEdit = Nothing
        Try
            If Not pCLS_MenuVisualBotonInfo Is Nothing Then
                Dim cPictureEdit_N As New PictureEdit
                With cPictureEdit_N
                    .Image = GetImage(pCLS_MenuVisualBotonInfo.ColorFoco)
                    .Location = New Point(pCLS_MenuVisualBotonInfo.CoordenadaX, pCLS_MenuVisualBotonInfo.CoordenadaY)
                    With cPictureEdit_N.Properties
                        .SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
                        .PictureAlignment = ContentAlignment.MiddleCenter
                    End With
                    cPictureEdit_N.Size = New Size(24, 24)
                    cPictureEdit_N.Tag = pCLS_MenuVisualBotonInfo
                    cPictureEdit_N.BringToFront()
                    AddHandler cPictureEdit_N.MouseDown, New MouseEventHandler(AddressOf cPictureEdit_N_MouseDown)
                    AddHandler cPictureEdit_N.MouseUp, New MouseEventHandler(AddressOf cPictureEdit_N_MouseUp)
                    AddHandler cPictureEdit_N.MouseMove, New MouseEventHandler(AddressOf cPictureEdit_N_MouseMove)
                    AddHandler cPictureEdit_N.DoubleClick, AddressOf cPictureEdit_N_DoubleClick
                    Me.ClientPanel.Controls.Add(cPictureEdit_N)
                    cPictureEdit = cPictureEdit_N
                End With
            End If
        Catch Ex As Exception
            MessageBox.Show(String.Format("Error al intentar crear una imagen para el menú gráfico, descripción: {0}", Ex.Message))
        End Try
        Return cPictureEdit
    End Function
    ''' <summary>
    ''' Same contract as CreateHyperLink; the button autosizes to fit the record's Nombre.
    ''' </summary>
    Private Function CreateButton(ByVal pCLS_MenuVisualBotonInfo As CLS_MenuVisualBotonInfo) As SimpleButton
        Dim cSimpleButton As SimpleButton = Nothing
        Try
            If Not pCLS_MenuVisualBotonInfo Is Nothing Then
                Dim SimpleButton1 As New SimpleButton
                With SimpleButton1
                    .Location = New Point(pCLS_MenuVisualBotonInfo.CoordenadaX, pCLS_MenuVisualBotonInfo.CoordenadaY)
                    .ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
                    .Text = pCLS_MenuVisualBotonInfo.Nombre
                    .AutoSize = True
                    .Tag = pCLS_MenuVisualBotonInfo
                    With SimpleButton1
                        .CalcBestSize()
                        .BringToFront()
                        AddHandler .MouseDown, AddressOf cPictureEdit_N_MouseDown
                        AddHandler .MouseUp, AddressOf cPictureEdit_N_MouseUp
                        AddHandler .MouseMove, AddressOf cPictureEdit_N_MouseMove
                        AddHandler .DoubleClick, AddressOf cPictureEdit_N_DoubleClick
                    End With
                    Me.ClientPanel.Controls.Add(SimpleButton1)
                    cSimpleButton = SimpleButton1
                End With
            End If
        Catch Ex As Exception
            MessageBox.Show(String.Format("Error al intentar crear un botón para el menú gráfico, descripción: {0}", Ex.Message))
        End Try
        Return cSimpleButton
    End Function
    ''' <summary>
    ''' Case-insensitive search for a Clave among panel controls whose Tag is exactly
    ''' CLS_MenuVisualBotonInfo (Type.Equals, so derived types do not match); untagged controls are
    ''' skipped.
    ''' </summary>
    Private Function ExistControlName(ByVal pKey As String) As Boolean
        Dim cControl As Control
        For Each cControl In ClientPanel.Controls
            If cControl.Tag Is Nothing Then
                Continue For
            End If
            If Type.Equals(cControl.Tag.GetType, GetType(CLS_MenuVisualBotonInfo)) Then
                If String.Compare(CType(cControl.Tag, CLS_MenuVisualBotonInfo).Clave, pKey, True) = 0 Then
                    Return True
                End If
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Builds "X" plus the panel control count plus one, padded to four digits, and steps up until
    ''' the key is free. With 3 controls the first try is "X0004"; if that is taken, "X0005" is
    ''' tried. Past 9999 no padding is added, giving "X10000". Hidden controls stay in the panel, so
    ''' their keys are never reused.
    ''' </summary>
    Private Function GetControlName() As String
        Dim iCantidad As Integer = ClientPanel.Controls.Count + 1
        Dim Secuencial As String = iCantidad.ToString
        If Secuencial.Length < 4 Then Secuencial = New String("0", 4 - Secuencial.Length) & Secuencial
        Dim Clave = String.Format("X{0}", Secuencial)
        While ExistControlName(Clave)
            iCantidad += 1
            Secuencial = iCantidad.ToString
            If Secuencial.Length < 4 Then Secuencial = New String("0", 4 - Secuencial.Length) & Secuencial
            Clave = String.Format("X{0}", Secuencial)
        End While
        Return Clave
    End Function
    ''' <summary>
    ''' Opens the xEBD390010 dialog on the record in the control's Tag. The cast throws if the Tag
    ''' is not a menu record. On OK, ChangeName rereads that Tag to refresh the control, and the
    ''' selection is cleared.
    ''' </summary>
    Private Sub ShowUserControlMenuVisualBtn(pControl As Object)
        Dim cCLS_MenuVisualBotonInfo As CLS_MenuVisualBotonInfo = CType(CType(pControl, Control).Tag, CLS_MenuVisualBotonInfo)
        Using userCtrl As New xEBD390010
            userCtrl.MenuVisualBotonInfo = cCLS_MenuVisualBotonInfo
            If userCtrl.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ChangeName(pControl)
                SelectedControl = Nothing
            End If
        End Using
    End Sub
    ''' <summary>
    ''' Uses late binding on Object, so Image and Text are resolved at run time. Image-type records
    ''' get a new arrow for their ColorFoco, and every other type gets Nombre as its text.
    ''' </summary>
    Private Sub ChangeName(pControl As Object)
        If Not pControl Is Nothing Then
            If Not CType(pControl, Control).Tag Is Nothing Then
                Dim cCLS_MenuVisualBotonInfo As CLS_MenuVisualBotonInfo = CType(CType(pControl, Control).Tag, CLS_MenuVisualBotonInfo)
                If cCLS_MenuVisualBotonInfo.TipoBoton = CLS_MenuVisualBotonInfo.eTipoBoton.Imagen Then
                    pControl.Image = GetImage(cCLS_MenuVisualBotonInfo.ColorFoco)
                End If
                If cCLS_MenuVisualBotonInfo.TipoBoton <> CLS_MenuVisualBotonInfo.eTipoBoton.Imagen Then
                    pControl.Text = cCLS_MenuVisualBotonInfo.Nombre
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Maps each ColorFoco value to an arrow resource and returns Nothing for any value not listed.
    ''' </summary>
    Private Function GetImage(pColorFoco As CLS_MenuVisualBotonInfo.eColorFoco) As Image
        Dim BotonImagen As Image = Nothing
        Select Case pColorFoco
            Case CLS_MenuVisualBotonInfo.eColorFoco.BlueXL
                BotonImagen = My.Resources.arrow_BlueXL_32x32
            Case CLS_MenuVisualBotonInfo.eColorFoco.GreenXL
                BotonImagen = My.Resources.arrow_GreenXL_32x32
            Case CLS_MenuVisualBotonInfo.eColorFoco.Black
                BotonImagen = My.Resources.arrow_black_32x32
            Case CLS_MenuVisualBotonInfo.eColorFoco.Green
                BotonImagen = My.Resources.arrow_green_32x32
            Case CLS_MenuVisualBotonInfo.eColorFoco.Yellow
                BotonImagen = My.Resources.arrow_yellow_32x32
            Case CLS_MenuVisualBotonInfo.eColorFoco.Red
                BotonImagen = My.Resources.arrow_red_32x32
            Case CLS_MenuVisualBotonInfo.eColorFoco.Blue
                BotonImagen = My.Resources.arrow_blue_32x32
            Case CLS_MenuVisualBotonInfo.eColorFoco.Orange
                BotonImagen = My.Resources.arrow_orange_32x32
        End Select
        Return BotonImagen
    End Function
#End Region

#Region " Event Handler "
    ''' <summary>
    ''' bStart makes the body run only on the first Load, and clearing bEnableEvents blocks the
    ''' other guarded handlers until the Finally. The background bytes are stored into
    ''' MenuVisualInfo.Imagen before being turned into the panel image, and then the buttons are
    ''' built. Any failure is shown in a message box and the form stays open.
    ''' </summary>
    Private Sub OnLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        If bStart Then
            bStart = False
            If Me.bEnableEvents Then
                bEnableEvents = False
                'Mensaje
                SetProgramMessage("Cargando menú...")
                Me.FormNameBarStaticItem.Caption = Me.Name
                Me.Cursor = Cursors.WaitCursor
                Try
                    MenuVisualBAL = New CLS_MenuVisualBAL
                    MenuVisualButtonBAL = New CLS_MenuVisualButtonBAL
                    With Me.MenuVisualInfo
                        .Imagen = MenuVisualBAL.GetImagenFondo(.Id)
                        Me.ClientPanel.ContentImage = CLS_Image.GetImageFromByteArray(.Imagen)
                    End With
                    LoadTransaction(MenuVisualBAL.GetBotones(MenuVisualInfo.Id))
                Catch Ex As Exception
                    MessageBox.Show(Ex.Message, "Informativo", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Finally
                    bEnableEvents = True
                    SetProgramMessage(String.Empty)
                    Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the editor for the right-clicked control, under the same bEnableEvents guard as the
    ''' other handlers.
    ''' </summary>
    Private Sub cMnsEditar_Click(sender As Object, e As EventArgs) Handles MnsEditar.Click
        If bEnableEvents Then
            Me.bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                If Not SelectedControl Is Nothing Then
                    ShowUserControlMenuVisualBtn(SelectedControl)
                End If
            Catch Ex As Exception
                MessageBox.Show(Ex.Message, "Informativo", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Finally
                bEnableEvents = True
                Me.SetProgramMessage(String.Empty)
                Cursor = Cursors.Default
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Deletion only hides the control and keeps it in the panel. The save handler later deletes
    ''' hidden records whose Id is above 0, so an item dropped and deleted before any save is simply
    ''' left out.
    ''' </summary>
    Private Sub cMnsEliminar_Click(sender As Object, e As EventArgs) Handles MnsEliminar.Click
        If bEnableEvents Then
            Me.bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                If Not SelectedControl Is Nothing Then
                    If MessageBox.Show("¿Estás seguro de eliminar el botón? Confirmar.", "Confirmación", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        SelectedControl.Visible = False
                        SelectedControl = Nothing
                    End If
                End If
            Catch Ex As Exception
                MessageBox.Show(Ex.Message, "Informativo", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Finally
                bEnableEvents = True
                Me.SetProgramMessage(String.Empty)
                Cursor = Cursors.Default
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Visible tagged controls get their current Location copied into the record and are saved;
    ''' hidden ones are deleted if their Id is above 0. After the loop the form closes with
    ''' DialogResult OK. If any call throws, the controls after it are not processed, the message is
    ''' shown and the form stays open.
    ''' </summary>
    Private Sub Click_RbtnSave(sender As Object, e As ItemClickEventArgs) Handles RbtnSave.ItemClick
        If bEnableEvents Then
            Me.bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                Me.SetProgramMessage("Actualizando menú...")
                For Each cControl As Control In Me.ClientPanel.Controls
                    If Not cControl Is Nothing Then
                        If Not cControl.Tag Is Nothing Then
                            ' Every tagged control on ClientPanel is treated as a menu record.
                            Dim cCLS_MenuVisualBotonInfo As CLS_MenuVisualBotonInfo = CType(cControl.Tag, CLS_MenuVisualBotonInfo)
                            If cControl.Visible Then
                                cCLS_MenuVisualBotonInfo.CoordenadaX = cControl.Location.X
                                cCLS_MenuVisualBotonInfo.CoordenadaY = cControl.Location.Y
                                MenuVisualButtonBAL.Save(cCLS_MenuVisualBotonInfo)
                            Else
                                If cCLS_MenuVisualBotonInfo.Id > 0 Then
                                    MenuVisualButtonBAL.Delete(cCLS_MenuVisualBotonInfo.Id)
                                End If
                            End If
                        End If
                    End If
                Next
                MessageBox.Show("Cambios guardados exitosamente", "Informativo", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Catch Ex As Exception
                MessageBox.Show(Ex.Message, "Informativo", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Finally
                bEnableEvents = True
                Me.SetProgramMessage(String.Empty)
                Cursor = Cursors.Default
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Picks the tool from the press's X in ribbon client coordinates: 61–101 gives a hyperlink,
    ''' 102–142 a button and 143–183 an image. For example, X=120 sets ctr and starts a drag.
    ''' Outside these ranges no drag starts and the flags keep their last values.
    ''' </summary>
    Private Sub MouseDownBarItem(sender As Object, e As MouseEventArgs) Handles RibbonControl.MouseDown
        Dim PntClient = Me.RibbonControl.PointToClient(MousePosition)
        If (PntClient.X > 60) And (PntClient.X <= 101) Then
            btn = True
            ctr = False
            lbl = False
            Me.RibbonControl.DoDragDrop(RbtnControlButton, DragDropEffects.Copy)
        ElseIf ((PntClient.X > 101) And (PntClient.X <= 142)) Then
            btn = False
            ctr = True
            lbl = False
            Me.RibbonControl.DoDragDrop(RbtnControlImage, DragDropEffects.Copy)
        ElseIf ((PntClient.X > 142) And (PntClient.X <= 183)) Then
            btn = False
            ctr = False
            lbl = True
            Me.RibbonControl.DoDragDrop(RbtnControlLabel, DragDropEffects.Copy)
        End If
    End Sub
    ''' <summary>
    ''' Accepts any drag as Copy; the drop handler ignores the drag data and relies only on the
    ''' flags.
    ''' </summary>
    Private Sub OnDragEnter(sender As Object, e As DragEventArgs) Handles ClientPanel.DragEnter
        e.Effect = DragDropEffects.Copy
    End Sub
    ''' <summary>
    ''' The drop point is converted to panel client coordinates, and this local LastPosition hides
    ''' the field of the same name. Nombre uses the count before the new control is added, so a
    ''' panel with 5 controls names the new one "Control6".
    ''' </summary>
    Private Sub OnDragDrop(sender As Object, e As DragEventArgs) Handles ClientPanel.DragDrop
        Dim LastPosition As Point = CType(sender.PointToClient(MousePosition), Point)
        Dim cCLS_MenuVisualBotonInfo As New CLS_MenuVisualBotonInfo
        With cCLS_MenuVisualBotonInfo
            .Clave = GetControlName()
            .CoordenadaX = LastPosition.X
            .CoordenadaY = LastPosition.Y
            .Descripcion = "Descripción..."
            .IdMenuVisual = MenuVisualInfo.Id
            .Nombre = String.Format("Control{0}", Me.ClientPanel.Controls.Count + 1)
            If btn Then
                .TipoBoton = CLS_MenuVisualBotonInfo.eTipoBoton.Hyperlink
                CreateHyperLink(cCLS_MenuVisualBotonInfo)
            ElseIf ctr Then
                .TipoBoton = CLS_MenuVisualBotonInfo.eTipoBoton.Click
                CreateButton(cCLS_MenuVisualBotonInfo)
            ElseIf lbl Then
                .TipoBoton = CLS_MenuVisualBotonInfo.eTipoBoton.Imagen
                CreateImage(cCLS_MenuVisualBotonInfo)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Reads the form's MouseButtons property rather than e.Button. A right press selects the
    ''' sender and shows the context menu at the cursor, relative to that control; any other press
    ''' starts a move and records the grab point.
    ''' </summary>
    Private Sub cPictureEdit_N_MouseDown(sender As Object, e As MouseEventArgs)
        If MouseButtons = MouseButtons.Right Then
            Me.SelectedControl = sender
            Me.ContextMenuStrip1.Show(sender, sender.PointToClient(MousePosition))
        Else
            Moviendo = True
            LastPosition = CType(sender.PointToClient(MousePosition), Point)
        End If
    End Sub
    ''' <summary>
    ''' Ends any move, whichever control receives the release.
    ''' </summary>
    Private Sub cPictureEdit_N_MouseUp(sender As Object, e As MouseEventArgs)
        Moviendo = False
    End Sub
    ''' <summary>
    ''' Adds the cursor's offset from the grab point to the control's Location, clamping X and Y at
    ''' 0 so the control cannot leave past the panel's left or top edge; right and bottom are not
    ''' limited. For example, a grab at (5,5) with the cursor now at (12,3) gives a delta of (7,-2),
    ''' so (100,1) becomes (107,-1) and is clamped to (107,0). After the move the cursor is back
    ''' near the grab point, so deltas do not pile up.
    ''' </summary>
    Private Sub cPictureEdit_N_MouseMove(sender As Object, e As MouseEventArgs)
        If Moviendo Then
            Dim cPoint As Point = CType(sender.PointToClient(MousePosition), Point)
            Dim DiferenciaX As Integer = cPoint.X - LastPosition.X
            Dim DiferenciaY As Integer = cPoint.Y - LastPosition.Y
            With sender
                cPoint = CType(sender.Location, Point)
                cPoint.X += DiferenciaX
                If cPoint.X < 0 Then cPoint.X = 0
                cPoint.Y += DiferenciaY
                If cPoint.Y < 0 Then cPoint.Y = 0
                .Location = cPoint
            End With
        End If
    End Sub
    ''' <summary>
    ''' Double-clicking any menu control opens its editor directly, without the bEnableEvents guard.
    ''' </summary>
    Private Sub cPictureEdit_N_DoubleClick(sender As Object, e As EventArgs)
        ShowUserControlMenuVisualBtn(sender)
    End Sub
    ''' <summary>
    ''' Creates one control per record according to TipoBoton and skips any other type. A failure is
    ''' shown in a message box and stops the rest of the list; the function returns True whatever
    ''' happens.
    ''' </summary>
    Private Function LoadTransaction(ByVal pCLS_MenuVisualBotonInfoList As List(Of CLS_MenuVisualBotonInfo)) As Boolean
        Try
            If Not pCLS_MenuVisualBotonInfoList Is Nothing Then
                If pCLS_MenuVisualBotonInfoList.Count > 0 Then
                    For Each cCLS_MenuVisualBotonInfo As CLS_MenuVisualBotonInfo In pCLS_MenuVisualBotonInfoList
                        Select Case cCLS_MenuVisualBotonInfo.TipoBoton
                            Case CLS_MenuVisualBotonInfo.eTipoBoton.Click
                                CreateButton(cCLS_MenuVisualBotonInfo)
                            Case CLS_MenuVisualBotonInfo.eTipoBoton.Imagen
                                CreateImage(cCLS_MenuVisualBotonInfo)
                            Case CLS_MenuVisualBotonInfo.eTipoBoton.Hyperlink
                                CreateHyperLink(cCLS_MenuVisualBotonInfo)
                        End Select
                    Next
                End If
            End If
        Catch Ex As Exception
            MessageBox.Show(String.Format("Error al intentar cargar los botones del menú gráfico, descripción: {0}", Ex.Message))
        End Try
        Return True
    End Function
#End Region
End Class
End Namespace
