
Namespace Forms
    ''' <summary>
    ''' The handlers that Mensajes attaches and its child panels raise: a new message to the
    ''' administration office, the destination-office tray, and the way back from a child panel.
    ''' </summary>
    Partial Class Mensajes

        Private Sub btnAdmin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Dim nMensaje As New CTRL_MENSAJES(vUSR, False)
            btnGeneral.Enabled = False
            btnAdmin.Enabled = False
            btnRegresar.Enabled = False
            nMensaje.Location = New Point(8, 136)
            AddHandler nMensaje.RegresarClick, AddressOf btnIDPANEL_Click
            Me.Controls.Add(nMensaje)
            nMensaje.BringToFront()
            Me.Height = 470
            Me.Width = 664
        End Sub

        Private Sub btnOtro3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Dim nFORM As New CTRL_LISTA(vUSR, 2)
            btnOtro3.Enabled = False
            btnAdmin3.Enabled = False
            btnOtro2.Enabled = False
            btnGeneral3.Enabled = False
            nFORM.Location = New Point(8, 136)
            AddHandler nFORM.RegresarClick, AddressOf btnIDPANEL_Click
            AddHandler nFORM.SelectedClicked, AddressOf btnOtro3_SelectedClick
            Me.Controls.Add(nFORM)
            nFORM.BringToFront()
            Me.Height = 448
            Me.Width = 664
        End Sub

        ''' <summary>
        ''' A child panel went back (or was closed with Escape): the option buttons come back and
        ''' the window shrinks to the option panels.
        ''' </summary>
        Private Sub btnIDPANEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            btnGeneral.Enabled = True
            btnAdmin.Enabled = True
            btnRegresar.Enabled = True
            btnOtro3.Enabled = True
            btnAdmin3.Enabled = True
            btnOtro2.Enabled = True
            btnGeneral3.Enabled = True
            Me.Height = 180
            Me.Width = 440
        End Sub

        ''' <summary>
        ''' A row was chosen in a tray; the tray closes itself, so the options come back.
        ''' </summary>
        Private Sub btnOtro3_SelectedClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
            btnIDPANEL_Click(sender, e)
        End Sub

    End Class
End Namespace
