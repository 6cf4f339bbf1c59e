' Shows a read-only grid of detailed movements for one account key and reference up to a cut-off
' date. The caller sets the account key, reference, cut-off date and balance through properties
' before the form loads. The Load handler then runs a stored procedure with those values, binds
' the result to the grid, formats its columns and fills two header labels. If asked to, the form
' closes itself when the query returns no rows. Escape and either button simply close and dispose
' the form.
Namespace Forms
Public Class frmPagosAfactura

#Region "Atributos "

    Private _vsCveCtaContable As String
    Private _vsReferencia As String
    ''' <summary>
    ''' Must hold text that Convert.ToDecimal can parse before Load runs; the empty default makes
    ''' that conversion throw, which the Load handler catches and reports.
    ''' </summary>
    Private _vsSaldo As String = String.Empty
    Private _vdtFhaCorte As Date
    Private _vlEsconderVentanaVacia As Boolean

#End Region

#Region "Construtors"

    Public Sub New()
        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()
    End Sub

    Public Sub New(ByVal Source As DataTable)
        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()
    End Sub

#End Region

#Region "Propiedades Publicas"

    Public Property CveCtaContable() As String
        Get
            Return _vsCveCtaContable
        End Get
        Set(ByVal Value As String)
            _vsCveCtaContable = Value
        End Set
    End Property

    Public Property Referencia() As String
        Get
            Return _vsReferencia
        End Get
        Set(ByVal Value As String)
            _vsReferencia = Value
        End Set
    End Property

    Public Property Saldo() As String
        Get
            Return _vsSaldo
        End Get
        Set(ByVal Value As String)
            _vsSaldo = Value
        End Set
    End Property

    Public Property FhaCorte() As Date
        Get
            Return _vdtFhaCorte
        End Get
        Set(ByVal Value As Date)
            _vdtFhaCorte = Value
        End Set
    End Property

    Public Property lEsconderVentanaVacia() As Boolean
        Get
            Return _vlEsconderVentanaVacia
        End Get
        Set(ByVal value As Boolean)
            _vlEsconderVentanaVacia = value
        End Set
    End Property


#End Region

#Region "Metodos y Funciones"

    ''' <summary>
    ''' Every property is read here, so they must all be set before the form is shown.
    ''' </summary>
    Private Sub Load_Consulta(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try


            Dim vsSQLCommand As String = String.Empty
            Dim dtResultado As DataTable = Nothing

            vsSQLCommand = "sp_sel_ConsultarMovtosDetallados"
            ' Single quotes are doubled so that a reference such as O'Hara becomes 'O''Hara' and
            ' stays one string literal in the command text.
            vsSQLCommand += " '" & Replace(CveCtaContable, "'", "''") & "' ,'" & Replace(Referencia, "'", "''") & "'"
            ' The date goes in as yyyyMMdd, so 5 March 2024 is sent as '20240305'.
            vsSQLCommand += " ,'" & Format(FhaCorte, "yyyyMMdd") & "'"

            dtResultado = DataAccess.SqlHelper.ExecuteDatatable(vsSQLCommand, [GLOBAL].CONFIG.SystemConnectionString)

            GridControl1.DataSource = dtResultado

            ' Runs after the DataSource is assigned because it reads the columns back from the
            ' grid's bound table.
            SetFieldsEnabled()
            lblInfo.Text = "Referencia: " & Referencia.ToString.Trim & ", Fecha de Corte [" & FhaCorte.ToShortDateString
            lblInfo2.Text = "Nombre de Banco: " & String.Format("{0:C}", Convert.ToDecimal(Saldo)) & "]"

            If lEsconderVentanaVacia Then
                If (dtResultado.Rows.Count = 0) Then
                    ' BeginInvoke queues the close until the Load handler has returned, so the
                    ' form is not closed from inside its own Load event.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Error al cargar el documento." & ex.Message)
        End Try
    End Sub

    Private Sub SetFieldsEnabled()

        Try

            ' Assumes the DataSource is a DataTable; any other bound type fails the cast and is
            ' reported by the catch below.
            Dim DtFuente As DataTable = CType(GridControl1.DataSource, DataTable)

            If Not DtFuente Is Nothing Then
                If (DtFuente.Columns.Count > 0) Then

                    For Each Column As DataColumn In DtFuente.Columns

                        ' Every column is made non-focusable, so cells cannot be entered for
                        ' editing.
                        GridView1.Columns(Column.ColumnName).OptionsColumn.AllowFocus = False

                        If Column.ColumnName = "Descripcion" Then GridView1.Columns(Column.ColumnName).Width = 220

                        ' Only Double, Integer and Long columns get a footer sum and currency
                        ' display; Decimal or other numeric types keep the default format.
                        If GetType(Double).Equals(Column.DataType) OrElse GetType(Integer).Equals(Column.DataType) OrElse GetType(Long).Equals(Column.DataType) Then
                            GridView1.Columns(Column.ColumnName).Summary.Add(DevExpress.Data.SummaryItemType.Sum, Column.ColumnName, "{0:N}")
                            GridView1.Columns(Column.ColumnName).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                            GridView1.Columns(Column.ColumnName).DisplayFormat.FormatString = "C2"
                        End If

                    Next

                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Error al ajustar columnas." & ex.Message)
        End Try

    End Sub

#End Region

#Region "Eventos"

    Private Sub frmConsultaDetallada_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Only Escape is handled; every other key is ignored.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnConsultar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnConsultar.Click
        Me.Close()
        Me.Dispose()
    End Sub

#End Region


End Class

End Namespace
