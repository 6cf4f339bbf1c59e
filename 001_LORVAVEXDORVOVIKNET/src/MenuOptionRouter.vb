' Maps an option key to one action. PerformOption normalizes the key held by the base class and
' calls one private handler, and most handlers open a form. When the inherited ParentForm is set,
' the form becomes an MDI child shown without blocking; otherwise it is shown modally. The
' CAPITULO1 key runs three data updates instead, and an unknown key only shows a message.
Imports LORVAVEX.MINETRA.WinForms.Common
Imports csWinForms = LORVAVEX.MINETRA.WinForms

Public NotInheritable Class MenuOptionRouter
    Inherits BaseMenuOptions

    ''' <summary>
    ''' Passes the key straight to the base constructor, which keeps it for PerformOption, so each
    ''' router instance serves a single key.
    ''' </summary>
    Public Sub New(ByVal MenuOptionKeys As String)
        MyBase.New(MenuOptionKeys)
    End Sub

#Region " Implementación de la interface "
    Public Overrides Sub PerformOption()
        ' Trimming and upper-casing let a key such as " pwc100011 " match the PWC100011 case;
        ' apart from that, matching is exact.
        Select Case m_OptionKeys.Trim.ToUpper
            Case "PWC100011"
                m_PWC100011()
            Case "PWC100012"
                m_PWC100012()
            Case "PWC100013"
                m_PWC100013()
            Case "PWC120011"
                m_PWC120011()
            Case "PWC170011"
                m_PWC170011()
            Case "ESC140011"
                m_ESC140011()
            Case "ESC150011"
                m_ESC150011()
            Case "ESC120011"
                m_ESC120011()
            Case "CAPITULO1"
                m_Capitulo1()
            ' Any key without a case, including an empty one, ends here with a message and opens
            ' nothing.
            Case Else
                MessageBox.Show("Opcion no disponible")
        End Select
    End Sub
#End Region 'Implementación de la interface

#Region " Implementación de métodos específicos para cada opción "

    Private Sub m_PWC100011()
        Dim dfPersonas As New csWinForms.DORVOVIK.Forms.xPWC100011
        ' With a parent, Show returns at once and the MDI parent keeps the child; without one,
        ' ShowDialog blocks until the form closes.
        If Not Me.ParentForm Is Nothing Then
            dfPersonas.MdiParent = Me.ParentForm
            dfPersonas.Show()
        Else
            dfPersonas.ShowDialog()
        End If
    End Sub
    Private Sub m_PWC100012()

        Dim dfPersonas As New RecordEditorForm

        If Not Me.ParentForm Is Nothing Then
            dfPersonas.MdiParent = Me.ParentForm
            dfPersonas.Show()
        Else
            dfPersonas.ShowDialog()
        End If


    End Sub
    Private Sub m_PWC100013()

        Dim dfPersonas As New SystemMaintenanceForm

        If Not Me.ParentForm Is Nothing Then
            dfPersonas.MdiParent = Me.ParentForm
            dfPersonas.Show()
        Else
            dfPersonas.ShowDialog()
        End If


    End Sub
    Private Sub m_PWC120011()
        Dim dfConceptos As New csWinForms.DORVOVIK.Forms.xPWC120011
        If Not Me.ParentForm Is Nothing Then
            dfConceptos.MdiParent = Me.ParentForm
            dfConceptos.Show()
        Else
            dfConceptos.ShowDialog()
        End If

    End Sub
    Private Sub m_PWC170011()

        Dim dfConceptos As New csWinForms.DORVOVIK.Forms.xPWC170011
        ' Unlike the other handlers, this one ignores ParentForm and always blocks, then disposes
        ' the form once it has closed.
        dfConceptos.ShowDialog()
        dfConceptos.Dispose()

    End Sub
    Private Sub m_ESC140011()

        Dim dfConceptos As New csWinForms.Welravia.Forms.xESC140011
        If Not Me.ParentForm Is Nothing Then
            dfConceptos.MdiParent = Me.ParentForm
            dfConceptos.Show()
        Else
            dfConceptos.ShowDialog()
        End If

    End Sub
    Private Sub m_ESC150011()

        Dim dfConceptos As New csWinForms.Welravia.Forms.xESC150011
        If Not Me.ParentForm Is Nothing Then
            dfConceptos.MdiParent = Me.ParentForm
            dfConceptos.Show()
        Else
            dfConceptos.ShowDialog()
        End If

    End Sub
    Private Sub m_ESC120011()

        Dim dfConceptos As New csWinForms.Welravia.Forms.xESC120011
        If Not Me.ParentForm Is Nothing Then
            dfConceptos.MdiParent = Me.ParentForm
            dfConceptos.Show()
        Else
            dfConceptos.ShowDialog()
        End If

    End Sub
    ''' <summary>
    ''' Runs the three updates in sequence with no error handling, so an exception in one skips the
    ''' later updates and the success message and passes to the caller.
    ''' </summary>
    Private Sub m_Capitulo1()
        Dim CLS_USUARIO As New CLS_USUARIO
        Dim CLS_POSITION As New CLS_POSITION
        Dim CLS_GROUP As New CLS_GROUP


        CLS_USUARIO.UpdateBookPassBook()
        CLS_POSITION.SyncBookTable()
        CLS_GROUP.RefreshBookGroup()

        MessageBox.Show("Capitulo 3 Culminado satisfactoriamente", "DORVOVIK", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
#End Region 'Implementación de métodos específicos para cada opción

End Class
