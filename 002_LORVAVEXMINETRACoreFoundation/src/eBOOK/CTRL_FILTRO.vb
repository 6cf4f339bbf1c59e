' Builds one row of a stacked query-filter panel. Each instance holds the metadata of a single
' field and offers a comparison operator, a value box (a text box or a date picker) and a checkbox
' that takes the value from an environment variable instead. A constructor stores the field
' description and fills the operator table, and the caller then runs addControl, which places the
' row below the rows already in the panel and adds it there. The panel is shared by all rows: a
' row's position, and whether its concatenation combo shows, come from its order among the panel's
' children. Closing a row removes it and re-stacks the rest, and F4 in the value box opens a
' lookup, either from a database query or from a help table, depending on which constructor built
' the row.
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA.Funciones
Imports LORVAVEX.EVRERA.[GLOBAL]


Namespace eBook
Public Class CTRL_FILTRO

#Region "DECLARACION DE VARIABLES LOCALES"
    ''' <summary>
    ''' Panel shared by every filter row; addControl adds this row to it, and reorderControls and
    ''' getCount walk its children.
    ''' </summary>
    Private _pnlAreaTrabajo As System.Windows.Forms.Panel
    Private _IdFiltro As Integer
    Private _Cve_bloq As Integer
    Private _Des_Bloq As String = String.Empty
    Private _nomCampo As String = String.Empty
    Private _descCampos As String = String.Empty
    Private _tipoSec As String = String.Empty
    Private _tipoCampo As String = String.Empty
    Private _Tab_Enc As String = String.Empty
    Private _Tab_Det As String = String.Empty
    ''' <summary>
    ''' Help table id, set only by the second constructor; the F4 lookup uses it when no block key
    ''' and header table are set.
    ''' </summary>
    Private _helpId As Integer
    ''' <summary>
    ''' The default operator key is the same constant initOperadores gives its first row, so Load
    ''' selects the "=" entry unless the caller changes OPERATOR.
    ''' </summary>
    Private _OPERATOR As String = ConstantesDefault.OperadorFiltro
    Private _NombreFiltro As String = String.Empty
    ''' <summary>
    ''' By default the ask checkbox is shown and the close button is hidden; the caller must set
    ''' these before addControl, which copies them to the controls.
    ''' </summary>
    Private _DisplaychkPreguntar As Boolean = True
    Private _DisplayBotonCerrar As Boolean = False

#End Region

#Region "DECLARACION DE METODOS OBREJOS"

    ''' <summary>
    ''' Nothing happens unless nomCampo, descCampos, tipoSec and tipoCampo are all non-empty, so the
    ''' properties or a constructor must fill them first. The caption is built as block, section and
    ''' description joined with dashes.
    ''' </summary>
    Public Sub addControl()

        Dim top As Integer = 0

        Try
            If nomCampo <> String.Empty _
                And descCampos <> String.Empty _
                And tipoSec <> String.Empty _
                And tipoCampo <> String.Empty Then

                txtCampo.Text = Des_Bloq & "-" & tipoSec & "-" & descCampos
                ' Fields whose type equals SQL_DATETIME get the date picker, and every other type
                ' gets the free text box.
                If Me.tipoCampo = SQL_DATETIME Then
                    txtFiltro.Visible = False
                    dtpFiltro.Visible = True
                Else
                    txtFiltro.Visible = True
                    dtpFiltro.Visible = False
                End If

                ' getCount runs before this row is added, so it returns this row's zero-based
                ' index. With a height of 30, the first row lands at y 20 and the third at 2 * 30
                ' + 20 = 80.
                top = Me.getCount

                Me.Location = New System.Drawing.Point(0, top * Me.Height + 20)


                prilazaPreguntar.Visible = Me.DisplaychkPreguntar
                btnCerrar.Visible = Me.DisplayBotonCerrar


                ' The first row has no earlier row to join with, so its concatenation combo is
                ' hidden.
                If top <= 0 Then
                    Me.cboConcatena.Visible = False
                End If
                ' Makes sure a concatenation choice is selected, so a row never has none.
                If cboConcatena.SelectedIndex < 0 Then
                    Me.cboConcatena.SelectedIndex = 0
                End If
                Me.pnlAreaTrabajo.Controls.Add(Me)

            End If
        Catch ex As Exception
            ' Errors are shown with a message code and the name of the failing method, and the row
            ' is not added.
            MessageBox.Show("MSG0560 " & ex.TargetSite.Name & " - " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

    Private Sub txtFiltro_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFiltro.KeyPress
        ' Only the exact type text "int" restricts typing.
        If Me.tipoCampo = "int" Then
            ' Control characters such as backspace pass through; any other non-digit keystroke is
            ' dropped by marking it handled.
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtFiltro_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFiltro.KeyDown
        ' Any exception during the lookup is caught and ignored, so a failed query or help call
        ' leaves the text unchanged.
        Try
            If e.KeyCode = Keys.F4 Then
                Dim dt As New Data.DataTable("Result")
                ' The database lookup runs only when the block key is positive and a header table
                ' is named, which is the case for rows built by the first constructor.
                If Me.Cve_bloq > 0 AndAlso Me.Tab_Enc.Trim <> String.Empty Then
                    ' A section of "Enc" reads from the header table, and any other section reads
                    ' from the detail table.
                    Dim sSql As String = "SELECT " & Me.nomCampo & " FROM " & IIf(Me.tipoSec = "Enc", Me.Tab_Enc, Me.Tab_Det) & "." & Me.nomCampo
                    Using cnt As New SqlConnection(CONFIG.CONN_STRING_BOOK)
                        cnt.Open()
                        Using cmd As New SqlCommand
                            cmd.Connection = cnt
                            cmd.CommandType = CommandType.Text
                            cmd.CommandText = sSql
                            Using da As New SqlDataAdapter(cmd)
                                Call da.Fill(dt)
                            End Using
                        End Using
                    End Using
                    ' An empty result opens no dialog.
                    If dt.Rows.Count > 0 Then
                        Dim dtRow As DataRow = ayudaF4x_(dt, String.Empty, "Mantenimiento:" & Me.descCampos _
                                                    , Me.nomCampo, Me.descCampos, String.Empty, String.Empty _
                                                    , String.Empty, String.Empty, String.Empty, String.Empty)

                        If dtRow IsNot Nothing Then
                            ' Copies the picked row's value from the column named after the field,
                            ' trimmed.
                            Me.txtFiltro.Text = dtRow(Me.nomCampo).ToString.Trim
                        End If
                    End If
                Else
                    ' Rows built by the second constructor land here, and a help id of zero or
                    ' less gives no lookup at all.
                    If Me._helpId > 0 Then
                        Dim fHelp As New CLS_TAB_EST(Me._helpId)
                        Dim dtRow = fHelp.showSimpleHelp
                        If dtRow IsNot Nothing Then
                            Me.txtFiltro.Text = dtRow(fHelp.CAMPO1.Trim).ToString.Trim
                        End If
                    End If
                End If
            End If
        Catch
        End Try

    End Sub

    Private Sub btnCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCerrar.Click
        ' The row is removed first and the rest are re-stacked afterwards, so the remaining rows
        ' close the gap and the new first row loses its concatenation combo.
        Me.pnlAreaTrabajo.Controls.Remove(Me)
        Me.reorderControls()
    End Sub

    Private Sub prilazaPreguntar_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles prilazaPreguntar.CheckStateChanged
        ' When checked, the value comes from an environment variable, so typed and date input are
        ' disabled and the variable list is shown on top of them.
        If Me.prilazaPreguntar.CheckState = CheckState.Checked Then
            Me.txtFiltro.Enabled = False
            Me.dtpFiltro.Enabled = False
            Me.EnvironmentVariablesComboBoxEdit.Visible = True
            Me.EnvironmentVariablesComboBoxEdit.BringToFront()
        Else
            Me.txtFiltro.Enabled = True
            Me.dtpFiltro.Enabled = True
            Me.EnvironmentVariablesComboBoxEdit.Visible = False
            Me.EnvironmentVariablesComboBoxEdit.SendToBack()
        End If
    End Sub

    Private Sub CTRL_FILTRO_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The stored operator is applied only when the operator combo is bound and has items.
        If (Me.cboOperador.DataSource IsNot Nothing) AndAlso (Me.cboOperador.Items.Count > 0) Then
            Me.cboOperador.SelectedValue = Me._OPERATOR
        End If
        fillOperatorEnvironmentVariable()
    End Sub

    ''' <summary>
    ''' Re-stacks every row with the same formula as addControl, using this row's height for all of
    ''' them; it only hides the combo of the row now first and never shows any combo again.
    ''' </summary>
    Private Sub reorderControls()
        Dim top As Integer = 0

        Try

            For Each ctrl As CTRL_FILTRO In pnlAreaTrabajo.Controls
                ctrl.Location = New System.Drawing.Point(0, top * Me.Height + 20)
                If top = 0 Then
                    ctrl.cboConcatena.Visible = False
                End If
                top += 1
            Next

        Catch ex As Exception
            MessageBox.Show("MSG0831 " + ex.TargetSite.Name + " - " + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Counts children whose exact type is CTRL_FILTRO, so derived types are not counted. If an
    ''' error occurs, the message is shown and the count stays 0.
    ''' </summary>
    Private Function getCount() As Integer
        Dim allControles As Integer

        Try
            Dim indice As Integer = 0

            For Each ctrl As Control In pnlAreaTrabajo.Controls
                If GetType(CTRL_FILTRO).Equals(ctrl.GetType) Then
                    indice += 1
                End If
            Next

            allControles = indice

        Catch ex As Exception
            MessageBox.Show("MSG0559 " + ex.TargetSite.Name + " - " + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return allControles

    End Function

    ''' <summary>
    ''' Fills the operator table, where oper_Clave is the key and oper_Descripcion is the text
    ''' shown. The six comparisons are always added, and a seventh is added for some types.
    ''' </summary>
    Private Sub initOperadores()

        Try
            Dim dr As DataRow

            dr = dtOperadores.NewRow
            dr("oper_Clave") = ConstantesDefault.OperadorFiltro
            dr("oper_Descripcion") = "="
            dtOperadores.Rows.Add(dr)

            dr = dtOperadores.NewRow
            dr("oper_Clave") = "<>"
            dr("oper_Descripcion") = "<>"
            dtOperadores.Rows.Add(dr)

            dr = dtOperadores.NewRow
            dr("oper_Clave") = ">"
            dr("oper_Descripcion") = ">"
            dtOperadores.Rows.Add(dr)

            dr = dtOperadores.NewRow
            dr("oper_Clave") = "<"
            dr("oper_Descripcion") = "<"
            dtOperadores.Rows.Add(dr)

            dr = dtOperadores.NewRow
            dr("oper_Clave") = ">="
            dr("oper_Descripcion") = ">="
            dtOperadores.Rows.Add(dr)

            dr = dtOperadores.NewRow
            dr("oper_Clave") = "<="
            dr("oper_Descripcion") = "<="
            dtOperadores.Rows.Add(dr)

            ' Contiene is offered only for the string type or the VariableFechaHoy type, so other
            ' field types get the six comparison operators only.
            If Me._tipoCampo = ConstantesDefault.StringTipoCampo Or Me.tipoCampo = ConstantesDefault.VariableFechaHoy Then
                dr = dtOperadores.NewRow
                dr("oper_Clave") = "Contiene"
                dr("oper_Descripcion") = "Contiene"
                dtOperadores.Rows.Add(dr)
            End If

        Catch ex As Exception
            MessageBox.Show("MSG0834 " + ex.TargetSite.Name + " - " + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub fillOperatorEnvironmentVariable()
        ' The names of the eVariable enum are listed as plain text, one item per member.
        Dim EnvironmentVariables = [Enum].GetNames(GetType(LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects.CLS_EnvironmentVariables.eVariable))

        For Each val As String In EnvironmentVariables
            Me.EnvironmentVariablesComboBoxEdit.Properties.Items.Add(val)
        Next
    End Sub


#End Region

#Region "DECLARACION DE PROPIEDADES"

    Public Property Cve_bloq() As Integer
        Get
            Return Me._Cve_bloq
        End Get
        Set(ByVal Value As Integer)
            Me._Cve_bloq = Value
        End Set
    End Property

    Public Property Des_Bloq() As String
        Get
            Return Me._Des_Bloq
        End Get
        Set(ByVal Value As String)
            Me._Des_Bloq = Value
        End Set
    End Property

    Public Property nomCampo() As String
        Get
            Return Me._nomCampo
        End Get
        Set(ByVal Value As String)
            Me._nomCampo = Value
        End Set
    End Property

    Public Property descCampos() As String
        Get
            Return Me._descCampos
        End Get
        Set(ByVal Value As String)
            Me._descCampos = Value
        End Set
    End Property

    Public Property tipoSec() As String
        Get
            Return Me._tipoSec
        End Get
        Set(ByVal Value As String)
            Me._tipoSec = Value
        End Set
    End Property

    Public Property tipoCampo() As String
        Get
            Return Me._tipoCampo
        End Get
        Set(ByVal Value As String)
            Me._tipoCampo = Value
        End Set
    End Property

    Public Property [OPERATOR]() As String
        Get
            Return Me._OPERATOR
        End Get
        Set(ByVal Value As String)
            Me._OPERATOR = Value
        End Set
    End Property

    Public Property Tab_Enc() As String
        Get
            Return Me._Tab_Enc
        End Get
        Set(ByVal Value As String)
            Me._Tab_Enc = Value
        End Set
    End Property

    Public Property Tab_Det() As String
        Get
            Return Me._Tab_Det
        End Get
        Set(ByVal Value As String)
            Me._Tab_Det = Value
        End Set
    End Property

    ''' <summary>
    ''' Derived from the id at construction; for example, id 7 gives "Filtro_7".
    ''' </summary>
    Public ReadOnly Property NombreFiltro() As String
        Get
            Return Me._NombreFiltro
        End Get
    End Property

    Public ReadOnly Property IdFiltro() As Integer
        Get
            Return Me._IdFiltro
        End Get
    End Property

    Public Property DisplaychkPreguntar() As Boolean
        Get
            Return Me._DisplaychkPreguntar
        End Get
        Set(ByVal value As Boolean)
            Me._DisplaychkPreguntar = value
        End Set
    End Property

    Public Property DisplayBotonCerrar() As Boolean
        Get
            Return Me._DisplayBotonCerrar
        End Get
        Set(ByVal value As Boolean)
            Me._DisplayBotonCerrar = value
        End Set
    End Property

    Public Property pnlAreaTrabajo() As System.Windows.Forms.Panel
        Get
            Return Me._pnlAreaTrabajo
        End Get
        Set(ByVal value As System.Windows.Forms.Panel)
            Me._pnlAreaTrabajo = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Constructor for block-based fields: it sets the block key and the header and detail tables,
    ''' which enable the database F4 lookup.
    ''' </summary>
    Public Sub New(ByVal pnlAreaTrabajo As Panel, ByVal Cve_bloq As Integer, ByVal DescBloq As String, ByVal nomCampo As String, ByVal descCampo As String, ByVal TipoSec As String, ByVal TipoCampo As String, ByVal Tab_Enc As String, ByVal Tab_Det As String, ByVal id As Integer)
        MyBase.New()
        Me.InitializeComponent()
        Me._pnlAreaTrabajo = pnlAreaTrabajo
        Me._Cve_bloq = Cve_bloq
        Me._Des_Bloq = DescBloq
        Me._nomCampo = nomCampo
        Me._descCampos = descCampo
        Me._tipoSec = TipoSec
        Me._tipoCampo = TipoCampo
        Me._Tab_Enc = Tab_Enc
        Me._Tab_Det = Tab_Det
        Me._IdFiltro = id
        Me._NombreFiltro = "Filtro_" & CStr(id)
        ' initOperadores runs last because its optional Contiene row depends on tipoCampo, which
        ' must already be set.
        Me.initOperadores()
    End Sub


    ''' <summary>
    ''' Constructor for help-based fields: the block key stays 0 and the table names stay empty, so
    ''' F4 uses the help table given by helpId.
    ''' </summary>
    Public Sub New(ByVal pnlAreaTrabajo As Panel, ByVal nomCampo As String, ByVal descCampo As String, ByVal TipoSec As String, ByVal TipoCampo As String, ByVal helpId As Integer, ByVal id As Integer)
        MyBase.New()
        Me.InitializeComponent()
        Me._pnlAreaTrabajo = pnlAreaTrabajo
        Me._nomCampo = nomCampo
        Me._descCampos = descCampo
        Me._tipoSec = TipoSec
        Me._tipoCampo = TipoCampo
        Me._helpId = helpId
        Me._IdFiltro = id
        Me._NombreFiltro = "Filtro_" & CStr(id)
        Me.initOperadores()
    End Sub
End Class
End Namespace
