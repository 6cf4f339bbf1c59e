' Fills a field-properties dialog and runs the same routine again when the dialog closes: Load
' adds list items and data sources, and Closing skips that and only passes leer = False to the
' per-type methods. The handler works from either csv or csw, whichever csv is not Nothing, and
' its TipoCampo picks one navigation group to show, a height adjustment and one helper method. It
' collects the CLS_Controles children of Qf or PnlParaNumero, plus the grid columns of Rf on the
' csw path, into one table that backs three combos. The same descriptions go into
' NavBarGroupItem1o, in the same order.
Imports System.Windows.Forms
Imports System.Drawing
Imports LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects.CLS_EnvironmentVariables

Namespace eBook
Partial Public Class FrmPropiedades
    Inherits System.Windows.Forms.Form

#Region "PROPIEDADES"

    ''' <summary>
    ''' Only its type is checked below: an exact Panel has its direct children scanned, an exact
    ''' TabControl has the children of each page scanned, and anything else adds no rows.
    ''' </summary>
    Friend WithEvents Qf As Windows.Forms.Control
    ''' <summary>
    ''' On the csw path its first table style must exist and hold only CLS_TextBoxColumn entries, or
    ''' the For Each in the handler throws.
    ''' </summary>
    Friend WithEvents Rf As System.Windows.Forms.DataGrid
    ''' <summary>
    ''' Takes the place of Qf on the csw path and is scanned the same way, with the same exact-type
    ''' checks.
    ''' </summary>
    Public PnlParaNumero As Windows.Forms.Control
    ''' <summary>
    ''' Reset to False every time the Load/Closing handler starts.
    ''' </summary>
    Dim Xf As Boolean

    ''' <summary>
    ''' Rebuilt on every run of the handler, so on Closing it is left empty because the scan that
    ''' fills it runs only on Load.
    ''' </summary>
    Dim Yf As DataTable

    ''' <summary>
    ''' Backing field for esVista.
    ''' </summary>
    Private ag As Boolean
    Public Property esVista() As Boolean
        Get
            Return ag
        End Get
        Set(ByVal value As Boolean)
            ag = value
        End Set
    End Property

    ''' <summary>
    ''' Backing field for esVirtual.
    ''' </summary>
    Private bg As Boolean
    Public Property esVirtual() As Boolean
        Get
            Return bg
        End Get
        Set(ByVal value As Boolean)
            bg = value
        End Set
    End Property

#End Region

#Region "CODIGO OK"

    ''' <summary>
    ''' Also runs on Closing, which writes the editors back to the field; the lists are filled only
    ''' when the form loads.
    ''' </summary>
    Private Sub FrmPropiedades_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load, Me.Closing
        Try
            ' Read again from the current size on each run, so on Closing the height offsets below
            ' are applied to the size already set at Load (Entero: 500 becomes 390 at Load, then
            ' 280 at Closing).
            Dim sizeDefault As Size = MyBase.Size
            ' Load reads the field into the editors; Closing writes the editors back to it.
            Dim leer As Boolean = Not TypeOf e Is System.ComponentModel.CancelEventArgs
            ' Cleared on both Load and Closing.
            Me.Xf = False

            ' Both columns are added without a type, so they default to String. OrdenDeCampo
            ' stores the text of esCampoBase, not a number.
            Me.Yf = New DataTable("ParaIndices")
            Yf.Columns.Add("Nombre")
            Yf.Columns.Add("OrdenDeCampo")

            ' Rows here line up one-to-one with NavBarGroupItem1o items, because each row added is
            ' paired with an Add of the same Descripcion.
            Dim dt As New DataTable("EnNavBar")
            dt.Columns.Add("Nombre", GetType(String))
            dt.Columns.Add("Descripcion", GetType(String))

            ' Blank first row, which lets the three bound combos offer "no field". It matches the
            ' String.Empty added first to NavBarGroupItem1o.
            Dim dr As DataRow = dt.NewRow
            dr("Nombre") = String.Empty
            dr("Descripcion") = String.Empty
            dt.Rows.Add(dr)

            ' Runs only on Load. Adding these names again on Closing would duplicate them in the
            ' four lists.
            If leer Then
                For Each varEnvVar As String In [Enum].GetNames(GetType(eVariable))
                    Me.NavBarGroupItem1.Properties.Items.Add(varEnvVar)
                    Me.NavBarGroupItem1g.Properties.Items.Add(varEnvVar)
                    Me.NavBarGroupItem1g1.Properties.Items.Add(varEnvVar)
                    Me.NavBarGroupItem1g2.Properties.Items.Add(varEnvVar)
                Next
            End If

            If Not Me.csv Is Nothing Then
                Me.Text = String.Format("Propiedades de '{0}'", Me.csv.TipoCampo)
                If leer Then
                    ' Keeps index 0 of NavBarGroupItem1o aligned with the blank first row of dt.
                    Me.NavBarGroupItem1o.Items.Add(String.Empty)

                    'ESTO ES PARA PANEL(IS)
                    If GetType(Panel).Equals(Me.Qf.GetType) Then
                        Dim ctrl As Windows.Forms.Control
                        ' Only direct children are visited. A CLS_Controles nested inside another
                        ' container is not found.
                        For Each ctrl In Me.Qf.Controls
                            ' Exact type match, so classes derived from CLS_Controles are skipped.
                            If GetType(CLS_Controles).Equals(ctrl.GetType) Then
                                dr = dt.NewRow
                                dr("Nombre") = CType(ctrl, CLS_Controles).Nombre
                                dr("Descripcion") = CType(ctrl, CLS_Controles).Descripcion
                                dt.Rows.Add(dr)
                                Me.NavBarGroupItem1o.Items.Add(CType(ctrl, CLS_Controles).Descripcion)

                                ' Only numeric esCampoBase values in 1..5 reach Yf. "3" is added
                                ' with OrdenDeCampo "3", while 0, 6, DBNull or "abc" are skipped.
                                ' The control still gets its row in dt either way.
                                If Not IsDBNull(CType(ctrl, CLS_Controles).esCampoBase) AndAlso IsNumeric(CType(ctrl, CLS_Controles).esCampoBase) Then
                                    If CInt(CType(ctrl, CLS_Controles).esCampoBase) > 0 AndAlso CInt(CType(ctrl, CLS_Controles).esCampoBase) < 6 Then
                                        dr = Me.Yf.NewRow
                                        dr("Nombre") = Trim(CType(ctrl, CLS_Controles).Nombre)
                                        dr("OrdenDeCampo") = CType(ctrl, CLS_Controles).esCampoBase
                                        Me.Yf.Rows.Add(dr)
                                    End If
                                End If

                            End If
                        Next
                    ElseIf GetType(TabControl).Equals(Me.Qf.GetType) Then
                        Dim o As System.Windows.Forms.TabPage
                        Dim ctrl As Windows.Forms.Control
                        ' Same handling as the Panel case, applied to the children of every tab
                        ' page in page order.
                        For Each o In CType(Me.Qf, System.Windows.Forms.TabControl).TabPages
                            For Each ctrl In o.Controls
                                If GetType(CLS_Controles).Equals(ctrl.GetType) Then
                                    dr = dt.NewRow
                                    dr("Nombre") = CType(ctrl, CLS_Controles).Nombre
                                    dr("Descripcion") = CType(ctrl, CLS_Controles).Descripcion
                                    dt.Rows.Add(dr)
                                    Me.NavBarGroupItem1o.Items.Add(CType(ctrl, CLS_Controles).Descripcion)

                                    If Not IsDBNull(CType(ctrl, CLS_Controles).esCampoBase) AndAlso IsNumeric(CType(ctrl, CLS_Controles).esCampoBase) Then
                                        If CInt(CType(ctrl, CLS_Controles).esCampoBase) > 0 AndAlso CInt(CType(ctrl, CLS_Controles).esCampoBase) < 6 Then
                                            dr = Me.Yf.NewRow
                                            dr("Nombre") = Trim(CType(ctrl, CLS_Controles).Nombre)
                                            dr("OrdenDeCampo") = CType(ctrl, CLS_Controles).esCampoBase
                                            Me.Yf.Rows.Add(dr)
                                        End If
                                    End If
                                End If
                            Next
                        Next
                    End If
                    ' The same dt instance is bound to all three combos.
                    Me.NPCombo1m.DataSource = dt
                    Me.NPCombo1m.DisplayMember = "Descripcion"
                    Me.NPCombo1m.ValueMember = "Nombre"

                    Me.NPCombo1g1.DataSource = dt
                    Me.NPCombo1g1.DisplayMember = "Descripcion"
                    Me.NPCombo1g1.ValueMember = "Nombre"

                    Me.NPCombo1g2.DataSource = dt
                    Me.NPCombo1g2.DisplayMember = "Descripcion"
                    Me.NPCombo1g2.ValueMember = "Nombre"


                    ' Locked on this path. The csw path below enables it instead.
                    Me.NPCombo1CD.Enabled = False   'ESTO A SOLICITUD DEL USUARIO
                    Dim i As Integer
                    ' Adds the seven values "0" to "5" to each list, on Load only.
                    For i = 0 To 5
                        Me.NPCombo1l.Properties.Items.Add(i.ToString)
                        Me.NPCombo1t.Properties.Items.Add(i.ToString)
                        Me.NPCombo1i.Items.Add(i.ToString)
                        Me.NPCombo1rb.Properties.Items.Add(i.ToString)
                        Me.NPCombo1r.Properties.Items.Add(i.ToString)
                    Next
                End If

                ' The TipoCampo chain picks one branch. A value that matches none of them shows no
                ' group and calls no helper. The helper receives leer, so it runs on both Load and
                ' Closing.
                If Me.csv.TipoCampo = CLS_Controles.eTipoCampo.Texto Then
                    Me.NavBarGroup1k.Visible = True
                    Me.Size = sizeDefault
                    Me.CargaValoresObjeto(leer)
                ElseIf Me.csv.TipoCampo = CLS_Controles.eTipoCampo.Fecha OrElse Me.csv.TipoCampo = CLS_Controles.eTipoCampo.FechaHora Then
                    Me.NavBarGroup1f.Visible = True
                    Me.Size = sizeDefault
                    Me.LoadValuesBNG(leer)
                ElseIf Me.csv.TipoCampo = CLS_Controles.eTipoCampo.Entero Then
                    Me.NavBarGroup1n.Visible = True
                    ' The Entero and CampoTemporal layouts are 110 pixels shorter than the
                    ' designed size. Lista is 50 taller, and Texto and Fecha keep it.
                    sizeDefault.Height -= 110
                    Me.Size = sizeDefault
                    Me.SincronizarPropiedades(leer)
                ElseIf Me.csv.TipoCampo = CLS_Controles.eTipoCampo.Lista Then   'CR-EP-12**********
                    Me.NavBarGroup1l.Visible = True
                    sizeDefault.Height += 50     'TEMPORAL
                    Me.Size = sizeDefault
                    Me.ConfiguraControles(leer)

                    ' Runs after ConfiguraControles, so it sees the Tag and Text that call left.
                    ' When the text is set but the Tag is not strOpcionEncadenada, NPCombo1l4 is
                    ' forced to strOpcionEncadenada and locked. `And` evaluates both comparisons.
                    If Me.StaticTextWithHistory1l2.Tag <> strOpcionEncadenada And Me.StaticTextWithHistory1l2.Text <> String.Empty Then
                        Me.NPCombo1l4.Text = strOpcionEncadenada
                        Me.NPCombo1l4.Enabled = False
                    Else
                        Me.NPCombo1l4.Enabled = True
                    End If

                ElseIf Me.csv.TipoCampo = CLS_Controles.eTipoCampo.CampoTemporal Then  'ESPECIAL PARA REG. EVENTUAL
                    Me.NavBarGroup1V.Visible = True
                    sizeDefault.Height -= 110
                    Me.Size = sizeDefault
                    Me.LoadAllInfo(leer)
                End If

            Else
                ' csw path: reached only when csv is Nothing.
                Me.Text = String.Format("Propiedades de '{0}'", Me.csw.TipoCampo)
                If leer Then
                    Me.NavBarGroupItem1o.Items.Add(String.Empty)
                    ' Here these five lists get only strOpcionEncadenada instead of "0".."5", and
                    ' they are then locked.
                    Me.NPCombo1rb.Properties.Items.Add(strOpcionEncadenada)
                    Me.NPCombo1t.Properties.Items.Add(strOpcionEncadenada)
                    Me.NPCombo1i.Items.Add(strOpcionEncadenada)
                    Me.NPCombo1l.Properties.Items.Add(strOpcionEncadenada)
                    Me.NPCombo1r.Properties.Items.Add(strOpcionEncadenada)
                    Me.NPCombo1rb.Enabled = False
                    Me.NPCombo1t.Enabled = False
                    Me.NPCombo1i.Enabled = False
                    Me.NPCombo1l.Enabled = False
                    Me.NPCombo1r.Enabled = False
                    Me.NPCombo1lo.Enabled = False
                    Me.NPCombo1lr.Enabled = False
                    Me.NPCombo1b.Enabled = False
                    Me.NPCombo1CD.Enabled = True
                    ' Selecting index 0 needs NPCombo1CD to already hold at least one item, since
                    ' none are added here. With an empty list this throws and the Catch ends the
                    ' setup.
                    Me.NPCombo1CD.SelectedIndex = 0

                    Me.NavBarItem1tx.Visible = True
                    ' Same scan as the csv path, except no rows go to Yf.
                    If GetType(Panel).Equals(Me.PnlParaNumero.GetType) Then
                        Dim ctrl As Windows.Forms.Control
                        For Each ctrl In Me.PnlParaNumero.Controls
                            If GetType(CLS_Controles).Equals(ctrl.GetType) Then
                                dr = dt.NewRow
                                dr("Nombre") = CType(ctrl, CLS_Controles).Nombre
                                dr("Descripcion") = CType(ctrl, CLS_Controles).Descripcion
                                dt.Rows.Add(dr)
                                Me.NavBarGroupItem1o.Items.Add(CType(ctrl, CLS_Controles).Descripcion)
                            End If
                        Next
                    ElseIf GetType(TabControl).Equals(Me.PnlParaNumero.GetType) Then
                        Dim o As System.Windows.Forms.TabPage
                        Dim ctrl As Windows.Forms.Control
                        For Each o In CType(Me.PnlParaNumero, System.Windows.Forms.TabControl).TabPages
                            For Each ctrl In o.Controls
                                If GetType(CLS_Controles).Equals(ctrl.GetType) Then
                                    dr = dt.NewRow
                                    dr("Nombre") = CType(ctrl, CLS_Controles).Nombre
                                    dr("Descripcion") = CType(ctrl, CLS_Controles).Descripcion
                                    dt.Rows.Add(dr)
                                    Me.NavBarGroupItem1o.Items.Add(CType(ctrl, CLS_Controles).Descripcion)
                                End If
                            Next
                        Next
                    End If

                    ' Grid columns are added after the panel controls, so they follow them in dt
                    ' and in NavBarGroupItem1o. Each column style is cast to CLS_TextBoxColumn by
                    ' the loop.
                    For Each cse As CLS_TextBoxColumn In Me.Rf.TableStyles(0).GridColumnStyles
                        dr = dt.NewRow
                        dr("Nombre") = cse.Nombre
                        dr("Descripcion") = cse.Descripcion
                        dt.Rows.Add(dr)
                        Me.NavBarGroupItem1o.Items.Add(cse.Descripcion)
                    Next
                    ' Bound only after both sources have been added, so the combos list every
                    ' collected field.
                    Me.NPCombo1m.DataSource = dt
                    Me.NPCombo1m.DisplayMember = "Descripcion"
                    Me.NPCombo1m.ValueMember = "Nombre"

                    Me.NPCombo1g1.DataSource = dt
                    Me.NPCombo1g1.DisplayMember = "Descripcion"
                    Me.NPCombo1g1.ValueMember = "Nombre"

                    Me.NPCombo1g2.DataSource = dt
                    Me.NPCombo1g2.DisplayMember = "Descripcion"
                    Me.NPCombo1g2.ValueMember = "Nombre"
                End If

                ' Same layout choices as the csv chain, with different helpers. Here CampoTemporal
                ' is tested before Lista.
                If Me.csw.TipoCampo = CLS_Controles.eTipoCampo.Texto Then
                    Me.NavBarGroup1k.Visible = True
                    Me.Size = sizeDefault
                    Me.CargaDatosColumn(leer)
                ElseIf Me.csw.TipoCampo = CLS_Controles.eTipoCampo.Fecha OrElse Me.csw.TipoCampo = CLS_Controles.eTipoCampo.FechaHora Then
                    Me.NavBarGroup1f.Visible = True
                    Me.Size = sizeDefault
                    Me.sDespliegaPropiedades_BNG(leer)
                ElseIf Me.csw.TipoCampo = CLS_Controles.eTipoCampo.Entero Then
                    Me.NavBarGroup1n.Visible = True
                    sizeDefault.Height -= 110
                    Me.Size = sizeDefault
                    Me.ProcesaDatos(leer)
                ElseIf Me.csw.TipoCampo = CLS_Controles.eTipoCampo.CampoTemporal Then   'ESPECIAL PARA REG. EVENTUAL
                    Me.NavBarGroup1V.Visible = True
                    sizeDefault.Height -= 110
                    Me.Size = sizeDefault
                    Me.GuardaCamposPropiedades(leer)
                ElseIf Me.csw.TipoCampo = CLS_Controles.eTipoCampo.Lista Then   'CR-EP-12**********
                    Me.NavBarGroup1l.Visible = True
                    sizeDefault.Height += 50     'TEMPORAL
                    Me.Size = sizeDefault
                    Me.CargaValoresDefault(leer)

                    ' Unlike the csv branch, NPCombo1l4 is locked without its text being replaced.
                    If Me.StaticTextWithHistory1l2.Tag <> strOpcionEncadenada And Me.StaticTextWithHistory1l2.Text <> String.Empty Then
                        Me.NPCombo1l4.Enabled = False
                    Else
                        Me.NPCombo1l4.Enabled = True
                    End If
                End If
            End If

        Catch ex As System.Exception
            ' Any exception ends the rest of the setup and shows the name of the method that
            ' threw, taken from TargetSite. It is not rethrown, so the form still opens, or still
            ' closes on Closing because Cancel is never set.
            MessageBox.Show(String.Format("Error {0}" & vbCrLf & "Descripción: {1}", ex.TargetSite.Name, ex.Message), "MineTra", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

End Class
End Namespace
