' Dialog that collects a dashboard name and description, validates them on confirm, and then
' closes. The caller reads SELECCIONOK afterwards to learn whether the input was accepted.
Imports System
Imports System.Windows.Forms
Imports System.Data.SqlClient

Namespace eBook
Public Class frmCopiarTablero
    Inherits LORVAVEX.EVRERA.Forms.Generic.FRM_EBook_Grl1

#Region " Windows Form Designer generated code "

	Public Sub New()
        MyBase.New()
        'Llamada necesaria para el Diseñador de Windows Forms.
		InitializeComponent()
        'Agregar código de inicialización después de la llamada a InitializeComponent
    End Sub

#End Region

    ''' <summary>
    ''' Stays False unless every check in btnConfirmar_Click passes, so a dialog closed any other
    ''' way reports no selection.
    ''' </summary>
    Private _bSeleccionOK As Boolean = False
    Public ReadOnly Property SELECCIONOK() As Boolean
        Get
            Return _bSeleccionOK
        End Get
    End Property

    ''' <summary>
    ''' Checks run in order, and the first failure returns focus to the box it tested without
    ''' closing the form.
    ''' </summary>
    Private Sub btnConfirmar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfirmar.Click

        If txtNombreTablero.Text.Trim = String.Empty Then
            MessageBox.Show("Específíque un Nombre válido para el tablero!", "Crear tablero", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtNombreTablero.Focus()
            Exit Sub
        End If

        If txtDescripcion.Text.Trim = String.Empty Then
            MessageBox.Show("Específíque una Descripción válida!", "Crear tablero", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtDescripcion.Focus()
            Exit Sub
        End If

        ' The trimmed description text is what goes to validateDashBoardName here.
        If Not CLS_TABLEROCONTROL.validateDashBoardName(txtDescripcion.Text.Trim) Then
            MessageBox.Show("El nombre específicado no es un nombre válido para el tablero!", "Crear tablero", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtDescripcion.Focus()
            Exit Sub
        End If

        ' Unlike the earlier checks, a failure here lets the user choose No, which closes the form
        ' with SELECCIONOK still False.
        If Not CLS_TABLEROCONTROL.validateDashBoardConfigFileName(txtNombreTablero.Text.Trim) Then
            If MessageBox.Show("El nombre específicado no es un nombre válido para el tablero!" & ControlChars.NewLine & _
                                "Desea intentar nuevamente?", "Crear tablero", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                txtNombreTablero.Focus()
                Exit Sub
            End If
            Me.Close()
            Exit Sub
        End If

        _bSeleccionOK = True
        Me.Close()

    End Sub

End Class
End Namespace
