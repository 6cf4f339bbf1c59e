' Builds a panel of filter selector controls, either from the checked CTRL_FILTRO controls on a
' source panel or from the rows of a filter DataTable, and stacks it into a host container below
' whatever that container already holds. Each constructor sets one source, either _pnlFiltros or
' dtVariables. addControl then reads whichever source is set, creates one CTRL_SELFILTRO per
' filter against pnlAreaTrabajo, sizes this control and adds it to pnlShows. Once the selectors
' exist, ValidaFiltros checks their input, ModifyTable moves selectors from one block's table to
' another, and llLoadValues writes the entered values back into dtVariables.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.DatabaseAdapters.DatabaseObjs
Imports LORVAVEX.MINETRA.CoreFoundation.DatabaseAdapters.Dictionary 

Namespace eBook
Public Class CTRL_PNLFILTROS
    ''' <summary>
    ''' Filter definitions with columns NOM_FILTRO, DAT_FILTRO, TIP_CMP, TIP_DAT, CAD_TABAY and
    ''' DES_FILTRO; addControl reads them only when _pnlFiltros is Nothing.
    ''' </summary>
    Private dtVariables As DataTable
    Private _pnlFiltros As Panel
    ''' <summary>
    ''' Outer container that receives this control; the heights of its existing children decide
    ''' where this control is placed.
    ''' </summary>
    Private pnlShows As Panel

    Sub New(pnlFiltros As Panel, pnlContainer As Panel)
        InitializeComponent()
        _pnlFiltros = pnlFiltros
        pnlShows = pnlContainer
    End Sub

    Sub New(dtFiltros As DataTable, pnlContainer As Panel)
        InitializeComponent()
        dtVariables = dtFiltros
        pnlShows = pnlContainer
    End Sub

    Public Property pnlFiltros As Panel
        Get
            Return _pnlFiltros
        End Get
        Set(ByVal value As Panel)
            _pnlFiltros = value
        End Set
    End Property

    Public Property Variables() As DataTable
        Get
            Return dtVariables
        End Get
        Set(ByVal value As DataTable)
            dtVariables = value
        End Set
    End Property

    ''' <summary>
    ''' Exposes pnlShows, the outer container, not the inner pnlAreaTrabajo that holds the
    ''' selectors.
    ''' </summary>
    Public Property grpAreaTrabajo() As Panel
        Get
            Return pnlShows
        End Get
        Set(ByVal value As Panel)
            pnlShows = value
        End Set
    End Property

    Public Sub addControl()
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim lngTamano As Integer
            ' The panel source takes priority when both are set; with neither, no selectors are
            ' built but the control is still sized and added.
            If Not _pnlFiltros Is Nothing Then

                For Each cFiltro As CTRL_FILTRO In _pnlFiltros.Controls
                    ' Only filters whose prilazaPreguntar box is checked get a selector.
                    If cFiltro.prilazaPreguntar.CheckState = CheckState.Checked Then
                        ' The host form is reached late-bound, so the form containing pnlShows
                        ' must expose stbStatnarPrinc, or the call throws and the error box is
                        ' shown.
                        Dim ctrlSel As New CTRL_SELFILTRO(Me.pnlAreaTrabajo, cFiltro, CObj(pnlShows.FindForm()).stbStatnarPrinc)
                        ctrlSel.addControl()
                        ' Keeps only the last selector's height; the sizing below multiplies it by
                        ' the selector count, so every selector is treated as this tall.
                        lngTamano = CType(ctrlSel.Height, Integer)
                        Continue For
                    End If
                Next

            ElseIf Not dtVariables Is Nothing Then
                For Each drwVariable As DataRow In dtVariables.Rows
                    Dim ctrlSel As New CTRL_SELFILTRO(Me.pnlAreaTrabajo, drwVariable.Item("NOM_FILTRO").ToString.Trim(),
                                                 drwVariable.Item("DAT_FILTRO").ToString.Trim(),
                                                 drwVariable.Item("TIP_CMP").ToString.Trim(),
                                                 drwVariable.Item("TIP_DAT").ToString.Trim(),
                                                 drwVariable.Item("CAD_TABAY").ToString.Trim(),
                                                 drwVariable.Item("DES_FILTRO").ToString.Trim(), CObj(pnlShows.FindForm()).stbStatnarPrinc)
                    ctrlSel.addControl()
                    lngTamano = CType(ctrlSel.Height, Integer)
                Next
            End If

            ' Example: three selectors 30 high give 3*30+50 = 140; with no selectors lngTamano
            ' stays 0 and the height is 50.
            Me.Size = New Size(pnlShows.Width, numFiltros() * lngTamano + 50)
            ' Computed before this control is added, so the sum covers only earlier children:
            ' siblings 100 and 60 high place it at y = 160, directly beneath them.
            Me.Location = New Point(0, llSumaHeight())
            pnlShows.Controls.Add(Me)
        Catch ex As Exception
            MessageBox.Show(String.Format("Function addControl() - Class CTRL_PNLFILTROS, Modulo LORVAVEX.MINETRA.CoreFoundation.eBook.Eevent rthe following error occurred:{0} - {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Public Sub ModifyTable(ByVal objBookOri As CLS_BLOQUE, ByVal objBookDes As CLS_BLOQUE)
        Try
            For Each ctrlFiltro As Control In pnlAreaTrabajo.Controls
                If Not GetType(CTRL_SELFILTRO).Equals(ctrlFiltro.GetType) Then Continue For
                With CType(ctrlFiltro, CTRL_SELFILTRO)
                    ' The comparison ignores case and surrounding spaces, so "TabA " matches
                    ' "taba".
                    If .TablaAyuda.Trim.ToUpper = objBookOri.TAB_ENC.Trim.ToUpper Then
                        .TablaAyuda = objBookDes.TAB_ENC.Trim
                        ' Keeps the old text from "| Query" onward and replaces everything before
                        ' it, e.g. "Old text | Query q" becomes the destination's detail
                        ' description followed by "| Query q".
                        .descFiltro = objBookDes.getDetailDescription & Mid(.descFiltro, InStr(.descFiltro, "| Query"))
                    Else
                        If .TablaAyuda.Trim.ToUpper = objBookOri.TAB_ENC.Trim.ToUpper Then
                            .TablaAyuda = objBookDes.TAB_ENC.Trim
                            .descFiltro = objBookDes.getDetailDescription & Mid(.descFiltro, InStr(.descFiltro, "| Query"))
                        End If
                    End If
                End With
            Next
        Catch ex As Exception
            MessageBox.Show("Function ModifyTable(ByVal objBookOri As CLS_BLOQUE, ByVal objBookDes As CLS_BLOQUE) - Class CTRL_PNLFILTROS, Modulo LORVAVEX.MINETRA.CoreFoundation.eBook." & vbCrLf & " The following error occurred:{0} - {1}" & ex.TargetSite.Name & ": " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns False as soon as a non-date selector has blank text; date selectors always pass.
    ''' After an exception the message is shown and the function returns its default, False.
    ''' </summary>
    Public Function ValidaFiltros() As Boolean
        Try
            For Each ctrlFiltro As CTRL_SELFILTRO In pnlAreaTrabajo.Controls
                ' For a selector built from a CTRL_FILTRO, the field type comes from that source
                ' control; otherwise it comes from the selector's own tipoCampo.
                If Not ctrlFiltro.ctrlFiltro Is Nothing Then
                    If ctrlFiltro.ctrlFiltro.tipoCampo = SQL_DATETIME OrElse ctrlFiltro.txtFiltro.Text.Trim <> String.Empty Then
                        Continue For
                    Else
                        Return False
                    End If
                Else
                    If ctrlFiltro.tipoCampo <> SQL_DATETIME Then
                        If ctrlFiltro.txtFiltro.Text.Trim = String.Empty Then
                            Return False
                        End If
                    End If
                End If
            Next
            Return True
        Catch ex As Exception
            MessageBox.Show("Function ValidaFiltros() - Class CTRL_PNLFILTROS, Modulo LORVAVEX.MINETRA.CoreFoundation.eBook. " + vbCrLf + " The following error occurred:{0} - {1}" & ex.TargetSite.Name & ": " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Sums the heights of every child of pnlShows to give the y offset below them; it returns 0
    ''' after showing an error.
    ''' </summary>
    Private Function llSumaHeight() As Integer
        Dim lngSuma As Integer = 0
        Try
            For Each ctrlFiltro As Control In pnlShows.Controls
                lngSuma = lngSuma + CType(ctrlFiltro.Height, Integer)
            Next
            Return lngSuma
        Catch ex As Exception
            MessageBox.Show("Function llSumaHeight() - Class CTRL_PNLFILTROS, Modulo LORVAVEX.MINETRA.CoreFoundation.eBook. " + vbCrLf + " The following error occurred:{0} - {1}" & ex.TargetSite.Name & ": " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Counts the selectors in pnlAreaTrabajo for the height calculation in addControl; it returns
    ''' 0 after showing an error.
    ''' </summary>
    Private Function numFiltros() As Integer
        Try
            Dim intNumero As Integer = 0
            For Each ctrlFiltro As CTRL_SELFILTRO In pnlAreaTrabajo.Controls
                intNumero += 1
            Next
            Return intNumero
        Catch ex As Exception
            MessageBox.Show("Function numFiltros() - Class CTRL_PNLFILTROS, Modulo LORVAVEX.MINETRA.CoreFoundation.eBook. " + vbCrLf + " The following error occurred:{0} - {1}" & ex.TargetSite.Name & ": " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub llLoadValues()
        Try
            If Not dtVariables Is Nothing Then
                If dtVariables.Rows.Count > 0 Then
                    For Each ctrlFiltro As CTRL_SELFILTRO In pnlAreaTrabajo.Controls
                        ' Quotes in the name are doubled so the Select expression stays valid,
                        ' e.g. A'B becomes 'A''B'.
                        Dim drwFiltros() As DataRow = dtVariables.Select("NOM_FILTRO = '" & ctrlFiltro.nomFiltro.Trim.Replace("'", "''") & "'", String.Empty, DataViewRowState.CurrentRows)
                        If ctrlFiltro.tipoCampo = SQL_DATETIME Then
                            For llcont As Integer = 0 To drwFiltros.Length - 1 Step 1
                                ' Dates are stored as short date strings, which use the current
                                ' culture's format.
                                drwFiltros(llcont).Item("DAT_FILTRO") = CType(ctrlFiltro.dtpFiltro.Value.ToShortDateString, String)
                            Next
                        Else
                            For llcont As Integer = 0 To drwFiltros.Length - 1 Step 1
                                ' Every row with the matching name gets the same value; when no
                                ' row matches, nothing is written.
                                drwFiltros(llcont).Item("DAT_FILTRO") = ctrlFiltro.txtFiltro.Text.Trim
                            Next
                        End If
                    Next

                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Function llLoadValues() - Class CTRL_PNLFILTROS, Modulo LORVAVEX.MINETRA.CoreFoundation.eBook. " + vbCrLf + " The following error occurred:{0} - {1}" & ex.TargetSite.Name & ": " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
End Namespace
