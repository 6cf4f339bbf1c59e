' A form that passes a field and a field list straight through to its EditText member, and keeps
' the user on the form while that member's configuration fails to validate. Loading runs once,
' under start and event flags, with a wait cursor that is always restored.
Imports System.ComponentModel
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.WinForms.eBook.Controls

Namespace eBook.Forms
Public Class xEBC190012

#Region "Definiciones"

#End Region

#Region "Propiedades"

    ''' <summary>
    ''' Stores nothing itself, so reads and writes act directly on EditText's values.
    ''' </summary>
    Public Property Field As CoreFoundation.eBook.Interfaces.iField
        Get
            Return EditText.Field
        End Get
        Set(ByVal value As CoreFoundation.eBook.Interfaces.iField)
            EditText.Field = value
        End Set
    End Property
    Public Property Fields As List(Of CoreFoundation.eBook.Interfaces.iField)
        Get
            Return EditText.Fields
        End Get
        Set(ByVal value As List(Of CoreFoundation.eBook.Interfaces.iField))
            EditText.Fields = value
        End Set
    End Property

#End Region

#Region "Metodos"

#End Region

#Region "Manejadores de Eventos"

    Private Sub xProceso_Load(ByVal sender As Object,
                              ByVal e As System.EventArgs) _
        Handles MyBase.Load
        ' bStart is cleared first so later Load events skip this block, and bEnableEvents is
        ' restored in Finally even if Show throws.
        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Me.FormNameBarStaticItem.Caption = Me.Name
                Me.UserNameBarStaticItem.Caption = String.Empty
                Try
                    Me.Show()
                Catch ex As Exception
                    MessageBox.Show(String.Format("Error al cargar el formulario {0}", ex.Message))
                Finally
                    SetProgramMessage(String.Empty)
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub
    Private Sub xEditFormExtendedControl_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Validating

        Try
            EditText.ValidateConfiguration()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            ' Cancelling Validating keeps focus here until ValidateConfiguration stops throwing.
            e.Cancel = True
            Exit Sub
        End Try
    End Sub

#End Region

#Region "Componentes"

#End Region

End Class
End Namespace
