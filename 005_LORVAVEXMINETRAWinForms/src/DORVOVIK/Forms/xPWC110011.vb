' Provides a permission editor in which each permission number maps to a check box on the
' tbPHSheet tabs, with 20 check boxes per tab page. On its first loaded event the form labels and
' enables the check boxes for the permissions of m_iFuncionId, then ticks those already set in
' m_Permisos. Every tick or untick writes back into m_Permisos through the box's Tag, so the Tag
' must be assigned before any box is checked.
Namespace DORVOVIK.Forms
Partial Public Class xPWC110011
    Inherits eBookGeneralRibbonForm

    Friend WithEvents tpPermisos As TabPage
    Friend WithEvents prilazaPermiso1 As CheckBox
    Friend WithEvents prilazaPermiso2 As CheckBox
    Friend WithEvents prilazaPermiso3 As CheckBox
    Friend WithEvents prilazaPermiso4 As CheckBox
    Friend WithEvents prilazaPermiso5 As CheckBox
    Friend WithEvents prilazaPermiso6 As CheckBox
    Friend WithEvents prilazaPermiso7 As CheckBox
    Friend WithEvents prilazaPermiso8 As CheckBox
    Friend WithEvents prilazaPermiso9 As CheckBox
    Friend WithEvents prilazaPermiso10 As CheckBox
    Friend WithEvents prilazaPermiso11 As CheckBox
    Friend WithEvents prilazaPermiso12 As CheckBox
    Friend WithEvents prilazaPermiso13 As CheckBox
    Friend WithEvents prilazaPermiso14 As CheckBox
    Friend WithEvents prilazaPermiso15 As CheckBox
    ''' <summary>
    ''' Function id whose permission list CargarPermisos loads.
    ''' </summary>
    Private m_iFuncionId As Integer
    ''' <summary>
    ''' Permission flags indexed by permission number; the check-box handlers write into it and
    ''' MostrarPermisos reads entries 0 to 99.
    ''' </summary>
    Private m_Permisos As LORVAVEX.EVRERA.Classes.CLS_PERMISOS

    Private Sub Form_LoadedData(sender As Object, e As EventArgs)
        ' bStart makes the load run once, and clearing bEnableEvents for the duration keeps other
        ' event logic from reacting while the boxes are filled.
        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                FormNameBarStaticItem.Caption = Name
                Try
                    ' Loading must come first: checking a box in MostrarPermisos raises
                    ' CheckedChanged, which reads the Tag that CargarPermisos assigns.
                    Call CargarPermisos(m_iFuncionId)
                    Call MostrarPermisos()
                Catch ex As Exception
                    MessageBox.Show(String.Format(y.a(183269474), ex.Message))
                Finally
                    ' Runs even after a failure, so the cursor and bEnableEvents are always
                    ' restored.
                    SetProgramMessage(String.Empty)
                    Me.Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End If
    End Sub
    Private Sub Form_KeysShortcut(sender As Object, e As KeyEventArgs)
        ' Passes the key press, the focused control and the global user to the shared shortcut
        ' routine.
        LORVAVEX.EVRERA.Funciones.Teclas_(ActiveControl, e, LORVAVEX.EVRERA.[GLOBAL].gUsuario)
    End Sub
    Private Sub Form_ToolTabNew(sender As Object, e As EventArgs)
        Call Dispose()
    End Sub
    Private Sub Form_ToolTabClose(sender As Object, e As EventArgs)
        Call Dispose()
    End Sub
    Private Sub ActivarTodos_Click(sender As Object, e As EventArgs)
        Call MarcarTodos(tbPHSheet, True)
    End Sub
    Private Sub DesactivarTodos_Click(sender As Object, e As EventArgs)
        Call MarcarTodos(tbPHSheet, False)
    End Sub
    ''' <summary>
    ''' Same write-back as prilazaPermiso_CheckedChanged; the Tag holds the permission number.
    ''' </summary>
    Private Sub prilazaPermisoA_CheckedChanged(sender As Object, e As EventArgs)
        Dim prilaza As CheckBox
        prilaza = CType(sender, CheckBox)
        Try
            m_Permisos(CInt(prilaza.Tag)) = prilaza.Checked
        Catch ex As Exception
            MessageBox.Show(y.a(183269497) & ex.Message)
        End Try
    End Sub
    Private Sub prilazaPermisoB_CheckedChanged(sender As Object, e As EventArgs)
        Dim prilaza As CheckBox
        prilaza = CType(sender, CheckBox)
        Try
            m_Permisos(CInt(prilaza.Tag)) = prilaza.Checked
        Catch ex As Exception
            MessageBox.Show(y.a(183269497) & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Copies the box's new state into m_Permisos at the index stored in its Tag; an error is
    ''' reported and the change is not stored.
    ''' </summary>
    Private Sub prilazaPermiso_CheckedChanged(sender As Object, e As EventArgs) Handles prilazaPermiso1.CheckedChanged, prilazaPermiso2.CheckedChanged, prilazaPermiso3.CheckedChanged, prilazaPermiso4.CheckedChanged, prilazaPermiso5.CheckedChanged, prilazaPermiso6.CheckedChanged, prilazaPermiso7.CheckedChanged, prilazaPermiso8.CheckedChanged, prilazaPermiso9.CheckedChanged, prilazaPermiso10.CheckedChanged, prilazaPermiso11.CheckedChanged, prilazaPermiso12.CheckedChanged, prilazaPermiso13.CheckedChanged, prilazaPermiso14.CheckedChanged, prilazaPermiso15.CheckedChanged
        Dim prilaza As CheckBox
        prilaza = CType(sender, CheckBox)
        Try
            m_Permisos(CInt(prilaza.Tag)) = prilaza.Checked
        Catch ex As Exception
            MessageBox.Show(y.a(183269497) & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Walks every tab page and treats each control on it as a CheckBox.
    ''' </summary>
    Private Sub MarcarTodos(xTabControl As TabControl, ByVal bEstado As Boolean)
        Dim xTabPage As TabPage
        For Each xTabPage In xTabControl.Controls
            Dim m_ctl As CheckBox
            For Each m_ctl In xTabPage.Controls
                ' Disabled boxes have no loaded permission and stay unchanged; each changed box
                ' raises CheckedChanged and so updates m_Permisos.
                If m_ctl.Enabled Then m_ctl.Checked = bEstado
            Next
        Next
    End Sub
    Private Sub CargarPermisos(iFuncionId As Integer)
        Dim tbPermisos As DataTable

        Try
            tbPermisos = LORVAVEX.EVRERA.Classes.CLS_PERMISOS.GetAllPermisosBySystem_(iFuncionId)
            If tbPermisos IsNot Nothing Then
                Dim iCont As Integer = 0
                For Each m_r As DataRow In tbPermisos.Rows
                    Dim iCheckId As Integer = CInt(m_r.Item(y.a(183269452)))
                    ' Permission number 47 gives page 47 \ 20 = 2 and control 47 Mod 20 = 7 on
                    ' that page.
                    Dim m_prilaza As CheckBox = CType(CType(tbPHSheet.Controls.Item(iCheckId \ 20), TabPage).Controls.Item(iCheckId Mod 20), CheckBox)
                    m_prilaza.Text = CType(m_r.Item(y.a(183269470)), String)
                    m_prilaza.Tag = iCheckId
                    ' Enabling marks the box as a real permission, which MarcarTodos depends on.
                    m_prilaza.Enabled = True
                    iCont += 1
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(y.a(183269550) & ex.Message)
        End Try
    End Sub
    Private Sub MostrarPermisos()
        Dim iIndice As Integer
        Try
            If m_Permisos IsNot Nothing Then
                ' The range 0 to 99 covers five pages of 20 boxes.
                For iCont As Integer = 0 To 99
                    ' Only true flags are applied, so boxes for false entries keep their current
                    ' state.
                    If m_Permisos(iCont) Then
                        iIndice = iCont
                        CType(CType(tbPHSheet.Controls.Item(iIndice \ 20), TabPage).Controls.Item(iIndice Mod 20), CheckBox).Checked = m_Permisos(iCont)
                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(y.a(183269565) & ex.Message)
        End Try
    End Sub
    Private Sub Form_LoadedLayout(sender As Object, e As EventArgs)
    End Sub
End Class
End Namespace
