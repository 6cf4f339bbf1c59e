' The alerts panel of the console's main window (007 MainMenuForm). The
' window hands it the active alerts of the "eAviso" book (Alertas), shows it when the status bar's
' alert item is clicked (controlIsVisible, Visible), asks it to reload them (GetActiveAlerts) and
' sets its alert item again when the panel is closed (ActionComplited).
Namespace eBook.Controls

    Public Class CTRL_Alertas
        Inherits System.Windows.Forms.UserControl

        Private _Alertas As List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_AlertasConfigInfo)
        Private _controlIsVisible As Boolean
        Private WithEvents AlertasListBox As System.Windows.Forms.ListBox
        Private WithEvents CerrarButton As System.Windows.Forms.Button
        Private TituloLabel As System.Windows.Forms.Label

        ''' <summary>Raised when the panel is closed, or its alerts were reloaded.</summary>
        Public Event ActionComplited(ByVal sender As Object, ByVal e As System.EventArgs)

        Public Sub New()
            Me.AlertasListBox = New System.Windows.Forms.ListBox With {.Dock = DockStyle.Fill, .IntegralHeight = False}
            Me.CerrarButton = New System.Windows.Forms.Button With {.Dock = DockStyle.Bottom, .Text = "Cerrar"}
            Me.TituloLabel = New System.Windows.Forms.Label With {.Dock = DockStyle.Top, .Height = 20, .Text = "Alertas"}
            Me.Controls.Add(Me.AlertasListBox)
            Me.Controls.Add(Me.CerrarButton)
            Me.Controls.Add(Me.TituloLabel)
            Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        End Sub

        ''' <summary>The alerts shown, one line each ("Titulo: Valor").</summary>
        <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
        Public Property Alertas As List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_AlertasConfigInfo)
            Get
                Return _Alertas
            End Get
            Set(value As List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_AlertasConfigInfo))
                _Alertas = value
                Me.AlertasListBox.Items.Clear()
                If value Is Nothing Then Exit Property
                For Each Alerta In value
                    Me.AlertasListBox.Items.Add(String.Format("{0}: {1}", Alerta.Titulo, Alerta.Valor))
                Next
            End Set
        End Property

        ''' <summary>Whether the user asked to see the panel (set by the window before it shows it).</summary>
        Public Property controlIsVisible As Boolean
            Get
                Return _controlIsVisible
            End Get
            Set(value As Boolean)
                _controlIsVisible = value
            End Set
        End Property

        ''' <summary>
        ''' Reloads the active alerts; the panel stays visible only while the user has it open and
        ''' there are alerts.
        ''' </summary>
        Public Sub GetActiveAlerts()
            Me.Alertas = (New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_AlertasConfigBAL).VerifyNewAlerts()
            Me.Visible = _controlIsVisible AndAlso _Alertas IsNot Nothing AndAlso _Alertas.Count > 0
            RaiseEvent ActionComplited(Me, System.EventArgs.Empty)
        End Sub

        Private Sub CerrarButton_Click(sender As Object, e As System.EventArgs) Handles CerrarButton.Click
            _controlIsVisible = False
            Me.Visible = False
            RaiseEvent ActionComplited(Me, System.EventArgs.Empty)
        End Sub

    End Class

End Namespace
