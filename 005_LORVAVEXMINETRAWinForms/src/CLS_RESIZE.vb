''' <summary>
''' Lets the user resize a control by dragging a marker at its bottom-right corner. DrawVertices
''' adds four picture-box markers at the target control's corners inside its parent, and wires mouse
''' handlers to the bottom-right marker only. Pressing the mouse on that marker sets two flags;
''' moving while they are set resizes the control from the cursor position and moves the markers to
''' the new corners; releasing the mouse clears the flags. DrawVertices must run before any drag,
''' because ParentSizeChanged uses all four markers, and ClearVertices removes them.
''' </summary>
Public Class CLS_RESIZE
    Implements IDisposable
    ''' <summary>
    ''' Taken once from the target's Parent in the constructor; the SizeControl setter does not
    ''' change it, and the markers are added to this container.
    ''' </summary>
    Private ParentControl As Windows.Forms.Control
    Private SizeGripControl As Windows.Forms.Control

    Public Sub New(ByVal MyControl As Windows.Forms.Control)
        SizeGripControl = MyControl
        ParentControl = SizeGripControl.Parent
    End Sub

    Public Property SizeControl() As Windows.Forms.Control
        Get
            Return SizeGripControl
        End Get
        Set(ByVal Value As Windows.Forms.Control)
            SizeGripControl = Value
        End Set
    End Property
    Public Sub DrawVertices()
        Try
            ' Example: a control at (100,50) of size 200x80 gets markers at (95,45), (300,45),
            ' (300,130) and (95,130); the left and top markers are shifted 5 pixels out, while the
            ' right and bottom ones start exactly at Width and Height.
            Dim Pt As Point = SizeGripControl.Location
            ImageLocation = My.Resources.nodo
            NodoPIC = New PictureBox

            NodoPIC.Image = ImageLocation
            NodoPIC.SizeMode = PictureBoxSizeMode.AutoSize
            NodoPIC.Location = New Point(Pt.X - 5, Pt.Y - 5)
            ParentControl.Controls.Add(NodoPIC)
            ' Brings the marker in front of the target control and its siblings so it stays
            ' visible and can receive the mouse.
            NodoPIC.BringToFront()

            NodoPIC1 = New PictureBox

            NodoPIC1.Image = ImageLocation
            NodoPIC1.SizeMode = PictureBoxSizeMode.AutoSize
            NodoPIC1.Location = New Point(Pt.X + SizeGripControl.Width, Pt.Y - 5)
            ParentControl.Controls.Add(NodoPIC1)
            NodoPIC1.BringToFront()

            NodoPIC2 = New PictureBox

            NodoPIC2.Image = ImageLocation
            NodoPIC2.SizeMode = PictureBoxSizeMode.AutoSize
            NodoPIC2.Location = New Point(Pt.X + SizeGripControl.Width, Pt.Y + SizeGripControl.Height)
            ParentControl.Controls.Add(NodoPIC2)
            NodoPIC2.BringToFront()

            NodoPIC3 = New PictureBox
            NodoPIC3.Image = ImageLocation
            NodoPIC3.SizeMode = PictureBoxSizeMode.AutoSize
            NodoPIC3.Location = New Point(Pt.X - 5, Pt.Y + SizeGripControl.Height)
            ParentControl.Controls.Add(NodoPIC3)
            NodoPIC3.BringToFront()

            ' Only NodoPIC2, the bottom-right marker, gets handlers, so it is the only marker that
            ' resizes; the other three are just drawn.
            AddHandler NodoPIC2.MouseEnter, AddressOf Me.MouseEnterme
            AddHandler NodoPIC2.MouseDown, AddressOf Me.MouseDownme
            AddHandler NodoPIC2.MouseUp, AddressOf Me.MouseUpme
            AddHandler NodoPIC2.MouseMove, AddressOf Me.MouseMoveme

        Catch ex As Exception
            ' The name of the method that threw is shown before the message.
            MessageBox.Show(ex.TargetSite.Name & My.Resources.Messages.MSG_ERROR & ex.Message)
        End Try
    End Sub
    Public Sub ClearVertices()
        ' Each marker is checked for Nothing, so a second call, or a call before DrawVertices,
        ' does nothing for that marker.
        If Not NodoPIC Is Nothing Then
            NodoPIC.Dispose()
            NodoPIC = Nothing
        End If
        If Not NodoPIC1 Is Nothing Then
            NodoPIC1.Dispose()
            NodoPIC1 = Nothing
        End If
        If Not NodoPIC2 Is Nothing Then
            NodoPIC2.Dispose()
            NodoPIC2 = Nothing
        End If
        If Not NodoPIC3 Is Nothing Then
            NodoPIC3.Dispose()
            NodoPIC3 = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Uses the same corner formulas as DrawVertices; it fails with a null reference if
    ''' ClearVertices ran or DrawVertices never did.
    ''' </summary>
    Private Sub ParentSizeChanged()
        Dim Pt As Point = SizeGripControl.Location
        NodoPIC.Location = New Point(Pt.X - 5, Pt.Y - 5)
        NodoPIC1.Location = New Point(Pt.X + SizeGripControl.Width, Pt.Y - 5)
        NodoPIC2.Location = New Point(Pt.X + SizeGripControl.Width, Pt.Y + SizeGripControl.Height)
        NodoPIC3.Location = New Point(Pt.X - 5, Pt.Y + SizeGripControl.Height)
    End Sub

    Private Sub MouseEnterme(ByVal sender As Object, ByVal e As System.EventArgs)
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.SizeNWSE
    End Sub

    Dim NodoPIC As PictureBox
    Dim NodoPIC1 As PictureBox
    Dim NodoPIC2 As PictureBox
    Dim NodoPIC3 As PictureBox
    Dim ImageLocation As Image
    Dim clicked As Boolean

    Private Sub MouseDownme(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.SizeNWSE
        ' Both flags are set together here and cleared together in MouseUpme, so a move resizes
        ' only between a press and a release.
        clicked = True 'set to active/mouse is down.
        MouseisDown = True
    End Sub

    Dim MouseisDown As Boolean

    Private Sub MouseUpme(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
        clicked = False 'set to not active/mouse is up.
        MouseisDown = False
    End Sub

    Private Sub MouseMoveme(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' While the button is held, the pressed marker keeps getting MouseMove, so dragging past
        ' its edge still resizes.
        If clicked = True And MouseisDown = True Then
            ResizeMe()
        End If
    End Sub

    Private Sub ResizeMe()
        ' The pointer is converted to parent client coordinates. Example: a pointer at client
        ' (310,140) on a control at (100,50) gives width 205 and height 85.
        Dim NewClientMousePos As Point = SizeGripControl.Parent.PointToClient(New Point(Cursor.Position.X, _
                                    Cursor.Position.Y))

        ' The 5-pixel margin keeps the corner just short of the pointer.
        SizeGripControl.Height = NewClientMousePos.Y - SizeGripControl.Top - 5
        SizeGripControl.Width = NewClientMousePos.X - SizeGripControl.Left - 5
        ' The markers have to follow the new corners, or the grip would be left behind after the
        ' resize.
        ParentSizeChanged()

    End Sub


#Region "IDisposable Support"
    Private disposedValue As Boolean = False
    ''' <summary>
    ''' Only records the flag; it does not remove or dispose the markers, which is left to
    ''' ClearVertices.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)

        disposedValue = True
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
