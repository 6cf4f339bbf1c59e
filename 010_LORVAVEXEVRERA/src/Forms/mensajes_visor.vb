' Shows a CTRL_BANDERAS control for one user and flag id, and turns its buttons into a result for
' whoever opened the form. Each button handler, and the Escape key, sets ReturnRequested and
' sometimes action, then disposes the form. The caller reads those fields afterwards to decide
' whether to return or move to another record.
Imports LORVAVEX.EVRERA.Classes

Namespace Forms
Public Class mensajes_visor


    Private U As CLS_USUARIO
    Private _IdBandera As Integer


    ''' <summary>
    ''' True means go back; False means move to the record chosen by action.
    ''' </summary>
    Public ReturnRequested As Boolean = False
    ''' <summary>
    ''' 1 means next and 2 means previous; it starts at 1.
    ''' </summary>
    Public action As Integer = 1
    ''' <summary>
    ''' Copied into the control only during Load, so set these before showing the form.
    ''' </summary>
    Public firstRecord As Boolean = False
    Public lastRecord As Boolean = False



#Region "constructores"


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub New(ByVal Usuario As CLS_USUARIO, ByVal IdBandera As Integer)
        InitializeComponent()
        U = Usuario
        _IdBandera = IdBandera
    End Sub

#End Region

    Private Sub mensajes_visor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The parameterless constructor passes U as Nothing and _IdBandera as 0.
            Dim bc As New LORVAVEX.EVRERA.Controls.CTRL_BANDERAS(U, _IdBandera, True)


            bc.Location = New Point(8, 8)

            bc.lastRecord = lastRecord
            bc.firstRecord = firstRecord

            AddHandler bc.RegresarClick, AddressOf BClick
            AddHandler bc.NextClick, AddressOf NextClick
            AddHandler bc.PrevClick, AddressOf PrevClick

            Controls.Add(bc)
            bc.BringToFront()
        Catch ex As Exception
            MessageBox.Show("Error al cargar el visor de mensajes: " + ex.Message)
        End Try
    End Sub


#Region " Procedimientos Adicionales "

#End Region

#Region " CONTROLES "

#Region " Forma "

    Private Sub mensajes_visor_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ReturnRequested = True
            ' Escape works like the return button and leaves action unchanged.
            Me.Dispose()
        End If
    End Sub


    Private Sub mensajes_visor_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        'Se cierra desde el control
    End Sub

#End Region

#Region " Barra de comandos "


    Private Sub BClick(ByVal sender As Object, ByVal e As EventArgs)
        ReturnRequested = True
        Me.Dispose(True)
    End Sub

    Private Sub NextClick(ByVal sender As Object, ByVal e As EventArgs)
        ReturnRequested = False
        action = 1
        Me.Dispose(True)
    End Sub

    Private Sub PrevClick(ByVal sender As Object, ByVal args As EventArgs)
        ReturnRequested = False
        action = 2
        Me.Dispose(True)
    End Sub

#End Region


#End Region

End Class
End Namespace
