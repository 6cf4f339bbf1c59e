Imports LORVAVEX.EVRERA.DataAccess

Public NotInheritable Class ThumbnailControl : Inherits System.Windows.Forms.Control

#Region "Private Variables"
    ''' <summary>
    ''' Set on a non-right mouse press over the image or label and cleared on release or
    ''' double-click; while it is true, mouse moves drag both child controls.
    ''' </summary>
    Private isDragging As Boolean = False
    ''' <summary>
    ''' The panel passed to BuildControls; DeleteMenuItem_Click removes the children from it, so
    ''' BuildControls must run before any delete.
    ''' </summary>
    Private ownerPanel As Panel
    ''' <summary>
    ''' Cursor position, in the pressed child's client coordinates, at the moment the drag began;
    ''' Item_MouseMove measures each move against it.
    ''' </summary>
    Private dragStart As Point
    ''' <summary>
    ''' Right-click menu for both child controls; BuildControls fills it.
    ''' </summary>
    Private optionsMenu As System.Windows.Forms.ContextMenu = New System.Windows.Forms.ContextMenu()

    ''' <summary>
    ''' Multicast list of subscribers raised on double-click or the default menu item; Nothing while
    ''' no one is subscribed.
    ''' </summary>
    Private activatedHandler As ActivatedEventHandler
    ''' <summary>
    ''' Multicast list of subscribers raised on a single click; Nothing while empty.
    ''' </summary>
    Private selectedHandler As SelectedEventHandler
    Private recordId As Integer
    Private titleText As String = String.Empty
    Private description As String = String.Empty
    Private imagePath As String = String.Empty
    Private category As String = String.Empty
    Private subcategory As String = String.Empty
    Private imageId As Integer
    Private orderNumber As Integer
    Private variantNumber As Integer
    ''' <summary>
    ''' Read from the global user once, when the control is constructed; SetUserLogin can replace it
    ''' before a save.
    ''' </summary>
    Private userLogin As String = LORVAVEX.EVRERA.[GLOBAL].gUsuario.Login
    Private titleLabel As Label
    Private imageBox As PictureBox
    Private hintToolTip As ToolTip
#End Region

    ''' <summary>
    ''' Delegate.Combine appends the handler, so adding the same handler twice makes it run twice
    ''' per activation.
    ''' </summary>
    Public Sub AddActivated(ByVal handler As ActivatedEventHandler)
        activatedHandler = CType(System.Delegate.Combine(activatedHandler, handler), ActivatedEventHandler)
    End Sub

    Public Sub RemoveActivated(ByVal handler As ActivatedEventHandler)
        ' Delegate.Remove drops the last matching entry; removing a handler that was never added
        ' leaves the list unchanged, and removing the only one sets the field back to Nothing.
        activatedHandler = CType(System.Delegate.Remove(activatedHandler, handler), ActivatedEventHandler)
    End Sub
    ''' <summary>
    ''' Same combining rules as AddActivated, applied to the single-click list.
    ''' </summary>
    Public Sub AddSelected(ByVal handler As SelectedEventHandler)
        selectedHandler = CType(System.Delegate.Combine(selectedHandler, handler), SelectedEventHandler)
    End Sub

    ''' <summary>
    ''' Same removal rules as RemoveActivated, applied to the single-click list.
    ''' </summary>
    Public Sub RemoveSelected(ByVal handler As SelectedEventHandler)
        selectedHandler = CType(System.Delegate.Remove(selectedHandler, handler), SelectedEventHandler)
    End Sub
#Region "Get-Set Properties"
    ''' <summary>
    ''' Zero until InsertRecord returns an id through HashCalculator, or until a caller sets one;
    ''' the update, delete and menu-delete paths only touch the database while it is positive.
    ''' </summary>
    Public Function GetRecordId() As Integer
        Return recordId
    End Function
    Public Sub SetRecordId(ByVal value As Integer)
        recordId = value
    End Sub

    Public Function GetTitle() As String
        Return titleText
    End Function
    Public Sub SetTitle(ByVal value As String)
        titleText = value
    End Sub

    Public Function GetDescription() As String
        Return description
    End Function
    Public Sub SetDescription(ByVal value As String)
        description = value
    End Sub

    Public Function GetImagePath() As String
        Return imagePath
    End Function
    Public Sub SetImagePath(ByVal value As String)
        imagePath = value
    End Sub

    Public Function GetCategory() As String
        Return category
    End Function
    Public Sub SetCategory(ByVal value As String)
        category = value
    End Sub

    Public Function GetSubcategory() As String
        Return subcategory
    End Function
    Public Sub SetSubcategory(ByVal value As String)
        subcategory = value
    End Sub

    Public Function GetImageId() As Integer
        Return imageId
    End Function
    Public Sub SetImageId(ByVal value As Integer)
        imageId = value
    End Sub

    Public Function GetOrderNumber() As Integer
        Return orderNumber
    End Function
    Public Sub SetOrderNumber(ByVal value As Integer)
        orderNumber = value
    End Sub

    Public Function GetVariant() As Integer
        Return variantNumber
    End Function
    Public Sub SetVariant(ByVal value As Integer)
        variantNumber = value
    End Sub

    Public Function GetUserLogin() As String
        Return userLogin
    End Function
    Public Sub SetUserLogin(ByVal value As String)
        userLogin = value
    End Sub
#End Region

    ''' <summary>
    ''' Creates the picture box and label, lays them out from position, wires their mouse events,
    ''' adds both children and this control to container, and fills the right-click menu. The
    ''' container must be a Panel: the cast fails otherwise and the Catch shows the error. Run this
    ''' once per instance, after the fields are set, because the image and label text are read here.
    ''' </summary>
    Public Sub BuildControls(ByVal container As Object, ByVal position As Point)
        Try
            ' Kept so that a later delete can remove the children from the same panel.
            ownerPanel = CType(container, Panel)
            Me.Tag = ResourceStrings.GetString(-389337933)
            titleLabel = New Label()
            imageBox = New PictureBox()
            hintToolTip = New ToolTip()
            ' Every handler is attached to both the image and the label, so either one drives the
            ' same click, drag, menu and tooltip behaviour.
            AddHandler imageBox.DoubleClick, AddressOf Item_DoubleClick
            AddHandler titleLabel.DoubleClick, AddressOf Item_DoubleClick
            AddHandler imageBox.MouseDown, AddressOf Item_MouseDown
            AddHandler titleLabel.MouseDown, AddressOf Item_MouseDown
            AddHandler imageBox.MouseUp, AddressOf Item_MouseUp
            AddHandler titleLabel.MouseUp, AddressOf Item_MouseUp
            AddHandler imageBox.MouseMove, AddressOf Item_MouseMove
            AddHandler titleLabel.MouseMove, AddressOf Item_MouseMove
            AddHandler imageBox.Click, AddressOf Item_Click
            AddHandler titleLabel.Click, AddressOf Item_Click
            AddHandler imageBox.MouseHover, AddressOf Item_MouseHover
            AddHandler titleLabel.MouseHover, AddressOf Item_MouseHover
            ' Only this control is placed at position; the visible image and label are positioned
            ' separately below.
            Me.Location = position
            With Me.imageBox
                ' The 30-pixel shift centres the 40-wide image over the 100-wide label, since (100
                ' - 40) / 2 = 30. For position (100, 50) the image lands at (130, 50).
                .Location = New Point(position.X + 30, position.Y)
                .BackColor = Color.White
                .BorderStyle = BorderStyle.FixedSingle
                ' LoadImage reads imageId and imagePath, so those must be set before this call; if
                ' it returns Nothing the box is empty.
                .Image = LoadImage()
                .Size = New Drawing.Size(40, 40)
                .SizeMode = PictureBoxSizeMode.StretchImage
                ' Size was set two lines above, so Height is already 40. The local position moves
                ' down by 40 + 4 = 44, from (100, 50) to (100, 94), where the label goes.
                position.Y = position.Y + Me.imageBox.Height + 4
            End With
            With Me.titleLabel
                .Location = position
                .ForeColor = Color.White
                .BackColor = Drawing.Color.FromKnownColor(KnownColor.Transparent)
                .Text = titleText
                .TextAlign = ContentAlignment.TopCenter
                .Size = New Drawing.Size(100, 32)
                .Font = New Drawing.Font(ResourceStrings.GetString(-389337938), 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                ' Unqualified inside the With block, so this sets the cursor of this control, not
                ' of the label.
                Cursor = System.Windows.Forms.Cursors.Hand
                ' container is typed Object, so Controls is resolved late-bound at run time.
                container.Controls.Add(Me.titleLabel)
                container.Controls.Add(Me.imageBox)
                container.Controls.Add(Me)
            End With

            'DEFINIENDO EL MENU DE OPCIONES
            optionsMenu.MenuItems.Add(ResourceStrings.GetString(-389337248), AddressOf Item_DoubleClick)
            ' Item 0 is the one that routes to Item_DoubleClick, so the default entry raises the
            ' same activation as a double-click.
            optionsMenu.MenuItems(0).DefaultItem = True
            optionsMenu.MenuItems.Add(ResourceStrings.GetString(-389337325), AddressOf DeleteMenuItem_Click)
            ' Added with text only and no click handler.
            optionsMenu.MenuItems.Add(ResourceStrings.GetString(-389337341))
            optionsMenu.MenuItems.Add(ResourceStrings.GetString(-389337333), AddressOf PermissionsMenuItem_Click)

        Catch ex As Exception
            MessageBox.Show(String.Format(ResourceStrings.GetString(-389337288), ex.TargetSite.Name, ex.Message), ResourceStrings.GetString(-389337692), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Builds one statement by joining resource fragments with the current field values, runs it on
    ''' the system connection, and returns the scalar result as the new id. On an exception it shows
    ''' a message, and the function returns 0 by default.
    ''' </summary>
    Public Function InsertRecord() As Integer
        'INSERTAR UN NUEVO REGISTRO EN LA BASE DE DATOS
        Try
            ' ExecuteScalar's object result is converted implicitly to Integer.
            Dim newId As Integer = SqlHelper.ExecuteScalar(ResourceStrings.GetString(-389337143) & titleText & ResourceStrings.GetString(-389337484) & description & ResourceStrings.GetString(-389337484) & imagePath & ResourceStrings.GetString(-389337484) & category & ResourceStrings.GetString(-389337484) & subcategory & ResourceStrings.GetString(-389337479) & imageId & ResourceStrings.GetString(-389337489) & orderNumber & ResourceStrings.GetString(-389337489) & variantNumber & ResourceStrings.GetString(-389337578) & userLogin & ResourceStrings.GetString(-389337572), LORVAVEX.EVRERA.[GLOBAL].CONFIG.CONN_STRING_SIST)
            Return newId
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-389337566) & ex.Message, ResourceStrings.GetString(-389337692), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Runs an update keyed on recordId with every current field and returns the scalar result.
    ''' When recordId is not positive no query runs, and on an exception the message is shown; in
    ''' both cases the function returns 0.
    ''' </summary>
    Public Function UpdateRecord() As Integer
        'ACTUALIZAR UN REGISTRO EN LA BASE DE DATOS
        Try
            If recordId > 0 Then
                Dim affected As Integer = SqlHelper.ExecuteScalar(ResourceStrings.GetString(-389337408) & titleText & ResourceStrings.GetString(-389337455) & description & ResourceStrings.GetString(-389337464) & imagePath & ResourceStrings.GetString(-389337437) & category & ResourceStrings.GetString(-389338787) & subcategory & ResourceStrings.GetString(-389338763) & imageId & ResourceStrings.GetString(-389338782) & orderNumber & ResourceStrings.GetString(-389338864) & variantNumber & ResourceStrings.GetString(-389338866) & userLogin & ResourceStrings.GetString(-389338822) & recordId, LORVAVEX.EVRERA.[GLOBAL].CONFIG.CONN_STRING_SIST)
                Return affected
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format(ResourceStrings.GetString(-389338666), ex.Message), ResourceStrings.GetString(-389337692), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Runs a delete keyed on recordId. Returns the scalar result, returns 0 when recordId is not
    ''' positive, and returns -1 after an exception; DeleteMenuItem_Click relies on that -1 to keep
    ''' the control on screen.
    ''' </summary>
    Public Function DeleteRecord() As Integer
        'ELIMINAR EL REGISTRO DE LA BASE DE DATOS
        Try
            If recordId > 0 Then
                Dim affected As Integer = SqlHelper.ExecuteScalar(ResourceStrings.GetString(-389338639) & recordId, LORVAVEX.EVRERA.[GLOBAL].CONFIG.CONN_STRING_SIST)
                Return affected
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format(ResourceStrings.GetString(-389338666), ex.Message), ResourceStrings.GetString(-389337692), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Saves the current fields, choosing update or insert by whether recordId is already positive.
    ''' The id returned by an insert is kept in recordId, so a second call updates that row. If the
    ''' insert failed, recordId is 0 and the next call inserts again.
    ''' </summary>
    Public Function HashCalculator() As Integer
        Try
            If recordId > 0 Then
                ' The value UpdateRecord returns is ignored; the method returns the id either way.
                UpdateRecord()
            Else
                recordId = InsertRecord()
            End If
            Return recordId
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-389338747) & ex.TargetSite.Name & ResourceStrings.GetString(-389338718) & ex.Message, ResourceStrings.GetString(-389337692), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Only the image and label are disabled, which stops their click, drag and menu handlers; this
    ''' control itself stays enabled.
    ''' </summary>
    Public Sub DisableControls()
        Try
            imageBox.Enabled = False
            titleLabel.Enabled = False

        Catch ex As Exception
            MessageBox.Show(String.Format(ResourceStrings.GetString(-389338712), ex.TargetSite.Name, ex.Message), ResourceStrings.GetString(-389337692), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Item_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Ends any drag the first press of the double-click may have started.
        isDragging = False

        ' The list is copied to a local first, so a subscriber that removes itself during the call
        ' does not affect this invocation.
        Dim handler As ActivatedEventHandler = activatedHandler
        If handler IsNot Nothing Then handler.Invoke(Me, e)
    End Sub

    Private Sub Item_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' Reads the global button state rather than e.Button. A right press opens the menu at the
        ' cursor relative to the pressed child; any other press starts a drag.
        If Control.MouseButtons = MouseButtons.Right Then
            optionsMenu.Show(CType(sender, Control), sender.PointToClient(Control.MousePosition))
        Else
            isDragging = True
            ' sender is Object, so PointToClient is a late-bound call on whichever child was
            ' pressed.
            dragStart = sender.PointToClient(Control.MousePosition)
        End If
    End Sub

    Private Sub Item_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
        isDragging = False
    End Sub

    ''' <summary>
    ''' Moves the image and label by the cursor's offset from dragStart. For example, with dragStart
    ''' (10, 10) and the cursor now at (15, 12), both children shift by (5, 2). The pressed child
    ''' moves under the cursor, so the cursor is back at (10, 10) in its client coordinates and
    ''' dragStart never needs updating. This control's own Location is not changed.
    ''' </summary>
    Private Sub Item_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
        If isDragging Then
            Dim p1 As Point = sender.PointToClient(Control.MousePosition)
            Dim dx As Integer = p1.X - dragStart.X
            Dim dy As Integer = p1.Y - dragStart.Y
            p1 = Me.imageBox.Location
            p1.X += dx
            p1.Y += dy
            Me.imageBox.Location = p1
            p1 = Me.titleLabel.Location
            p1.X += dx
            p1.Y += dy
            Me.titleLabel.Location = p1
        End If
    End Sub

    ''' <summary>
    ''' Only acts for a saved record, and only after the user answers Yes.
    ''' </summary>
    Private Sub DeleteMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If recordId > 0 Then
                If MessageBox.Show(ResourceStrings.GetString(-389339117), ResourceStrings.GetString(-389339094), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' Anything but the -1 failure value counts as success. The children are taken
                    ' out of the panel before they are disposed, and this control is disposed
                    ' last; nothing on this instance should be used after that.
                    If DeleteRecord() >= 0 Then
                        ownerPanel.Controls.Remove(Me.titleLabel)
                        ownerPanel.Controls.Remove(Me.imageBox)
                        ownerPanel.Controls.Remove(Me)
                        Me.hintToolTip.Dispose()
                        Me.titleLabel.Dispose()
                        Me.imageBox.Dispose()
                        Me.Dispose()
                    End If
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-389338917) & ex.TargetSite.Name & ResourceStrings.GetString(-389338718) & ex.Message, ResourceStrings.GetString(-389337692), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Selects the image and then the label, so the label is the one left selected, then raises the
    ''' single-click subscribers using the same copy-then-invoke pattern as activation.
    ''' </summary>
    Private Sub Item_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Me.imageBox.Select()
            Me.titleLabel.Select()
            Dim handler As SelectedEventHandler = selectedHandler
            If handler IsNot Nothing Then handler.Invoke(Me, e)
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-389338909) & ex.TargetSite.Name & ResourceStrings.GetString(-389338718) & ex.Message, ResourceStrings.GetString(-389337692), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Repeats BuildControls' layout for the image and label: the image at (X + 30, Y) and the
    ''' label at Y plus the image height plus 4. This control's own Location is left where it was.
    ''' </summary>
    Public Sub MoveTo(ByVal position As Point)
        'ESTABLECIENDO LA UBICACION
        Try
            Me.imageBox.Location = New Point(position.X + 30, position.Y)
            Me.titleLabel.Location() = New Drawing.Point(position.X, position.Y + Me.imageBox.Height + 4)
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-389338996) & ex.TargetSite.Name & ResourceStrings.GetString(-389338718) & ex.Message, ResourceStrings.GetString(-389337692), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub PermissionsMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' The form is shown modally and disposed by Using when it closes; this control is
            ' passed to it first.
            Using frm As New MenuPermissionForm()
                frm.SetCurrentItem(Me)
                frm.ShowDialog()
            End Using
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-389338286) & ex.TargetSite.Name & ResourceStrings.GetString(-389338718) & ex.Message, ResourceStrings.GetString(-389337692), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    Private Sub Item_MouseHover(ByVal sender As Object, ByVal e As EventArgs)
        Try

            ' The description is read at hover time, so a later SetDescription shows up on the
            ' next hover.
            hintToolTip.ShowAlways = True
            hintToolTip.SetToolTip(CType(sender, Control), Me.description)
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-389338271) & ex.TargetSite.Name & ResourceStrings.GetString(-389338718) & ex.Message, ResourceStrings.GetString(-389337692), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Shared helper that trims filter, inserts it into a query template, and runs it on the other
    ''' configured connection string. Returns the table, or Nothing after showing an error. A
    ''' Nothing filter fails at Trim inside the Try and also gives Nothing.
    ''' </summary>
    Public Shared Function QueryDataTable(ByVal filter As String) As DataTable
        Dim result As DataTable = Nothing
        Try
            Dim table As DataTable = SqlHelper.ExecuteDatatable(String.Format(ResourceStrings.GetString(-389338314), filter.Trim()), LORVAVEX.EVRERA.[GLOBAL].CONFIG.WelraviaConnectionString)
            Return table
        Catch ex As Exception
            MessageBox.Show(String.Format(ResourceStrings.GetString(-389338121), ex.TargetSite.Name, ex.Message))
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Picks the thumbnail image. A positive imageId wins and is resolved through the menu tables;
    ''' otherwise a non-blank imagePath is passed to SystemHelper.LoadProcessIcon; if neither
    ''' applies, or a lookup gives nothing, the default embedded resource is used. Any exception
    ''' shows a message and returns Nothing.
    ''' </summary>
    Public Function LoadImage() As Drawing.Image
        Dim result As Drawing.Image = Nothing
        Dim table As DataTable
        Try
            'la existencia de un archivo en la BD
            If (Me.imageId > 0) Then
                ' Only the first returned row is used; a Nothing table, no rows, or a null in the
                ' looked-up column all fall back to the default resource.
                table = MenuItem2.LoadItemsByParent(Me.imageId)
                If (table IsNot Nothing) Then
                    If (table.Rows.Count > 0 AndAlso Not IsDBNull(table.Rows(0)(ResourceStrings.GetString(-389338213)))) Then

                        ' The name is trimmed and upper-cased before matching, so a name matches a
                        ' case only if it equals that case's string after this normalization.
                        Dim menuName As String = MenuBase.GetMenuName(CType(table.Rows(0)(ResourceStrings.GetString(-389338213)), Integer)).Trim().ToUpper()
                        Select Case menuName
                            Case ResourceStrings.GetString(-389338198)
                                ' Each matched case only assigns result and falls through to the
                                ' final Return. Some cases load the same embedded resource as
                                ' another case.
                                result = Drawing.Image.FromStream(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(ResourceStrings.GetString(-389338490)))
                            Case ResourceStrings.GetString(-389338203)
                                result = Drawing.Image.FromStream(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(ResourceStrings.GetString(-389338386)))
                            Case ResourceStrings.GetString(-389338530)
                                result = Drawing.Image.FromStream(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(ResourceStrings.GetString(-389338447)))
                            Case ResourceStrings.GetString(-389338560)
                                result = Drawing.Image.FromStream(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(ResourceStrings.GetString(-389338455)))
                            Case ResourceStrings.GetString(-389338580)
                                result = Drawing.Image.FromStream(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(ResourceStrings.GetString(-389339655)))
                            Case ResourceStrings.GetString(-389338521)
                                result = Drawing.Image.FromStream(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(ResourceStrings.GetString(-389339781)))
                            Case ResourceStrings.GetString(-389338506)
                                result = Drawing.Image.FromStream(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(ResourceStrings.GetString(-389339839)))
                            Case ResourceStrings.GetString(-389338517)
                                result = Drawing.Image.FromStream(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(ResourceStrings.GetString(-389339781)))
                            Case ResourceStrings.GetString(-389338594)
                                result = Drawing.Image.FromStream(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(ResourceStrings.GetString(-389339887)))
                            Case ResourceStrings.GetString(-389338622)
                                result = Drawing.Image.FromStream(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(ResourceStrings.GetString(-389339895)))
                            Case ResourceStrings.GetString(-389338571)
                                result = Drawing.Image.FromStream(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(ResourceStrings.GetString(-389339872)))
                            Case ResourceStrings.GetString(-389338568)
                                result = Drawing.Image.FromStream(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(ResourceStrings.GetString(-389339708)))
                            Case ResourceStrings.GetString(-389338401)
                                result = Drawing.Image.FromStream(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(ResourceStrings.GetString(-389339748)))
                            Case ResourceStrings.GetString(-389338430)
                                result = Drawing.Image.FromStream(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(ResourceStrings.GetString(-389339726)))
                            Case ResourceStrings.GetString(-389338226)
                                result = Drawing.Image.FromStream(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(ResourceStrings.GetString(-389338379)))

                            Case ResourceStrings.GetString(-389338189)
                                result = Drawing.Image.FromStream(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(ResourceStrings.GetString(-389338386)))
                            Case Else
                                ' For a name with no specific case, another column of the same row
                                ' is treated as a path and passed to LoadProcessIcon. A blank
                                ' value, or a Nothing icon, gives the default resource.
                                If table.Rows(0)(ResourceStrings.GetString(-389340080)).ToString().Trim() <> String.Empty Then
                                    Dim icon As Drawing.Image = SystemHelper.LoadProcessIcon(table.Rows(0)(ResourceStrings.GetString(-389340080)).ToString().Trim())
                                    If (icon IsNot Nothing) Then
                                        Return icon
                                    End If
                                    Return Drawing.Image.FromStream(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(ResourceStrings.GetString(-389340096)))
                                Else
                                    Return Drawing.Image.FromStream(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(ResourceStrings.GetString(-389340096)))
                                End If
                        End Select
                    Else
                        Return Drawing.Image.FromStream(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(ResourceStrings.GetString(-389340096)))
                    End If
                Else
                    Return Drawing.Image.FromStream(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(ResourceStrings.GetString(-389340096)))
                End If
            ElseIf (imagePath.Trim() <> String.Empty) Then
                Dim icon As Drawing.Image = SystemHelper.LoadProcessIcon(imagePath)
                If (icon IsNot Nothing) Then
                    Return icon
                End If
                Return Drawing.Image.FromStream(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(ResourceStrings.GetString(-389340096)))
            Else
                Return Drawing.Image.FromStream(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(ResourceStrings.GetString(-389340096)))
            End If

        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-389340039) & ex.TargetSite.Name & ResourceStrings.GetString(-389338718) & ex.Message, ResourceStrings.GetString(-389337692), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Holds the image from a matched case, or Nothing when the Catch ran.
        Return result
    End Function

    ''' <summary>
    ''' Signature the activation subscribers must match; this control is passed as sender.
    ''' </summary>
    Public Delegate Sub ActivatedEventHandler(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' Signature the single-click subscribers must match; this control is passed as sender.
    ''' </summary>
    Public Delegate Sub SelectedEventHandler(ByVal sender As Object, ByVal e As EventArgs)
End Class
