' Shows a dialog that lists template fields (one letter and one description each) as a reference
' grid and lets the user type a formula. The caller assigns Fields before the form loads, and the
' Load handler builds a DataTable, styles the DataGrid and fills one row per field. Accept copies
' the text box into Formula and closes the form. Cancel and Escape close it without touching
' Formula, which keeps its earlier value, so the caller reads Formula after the dialog closes.
Namespace eBook
Public Class FrmFormula
    Private _dtLista As DataTable
    Private _Formula As String
    ''' <summary>
    ''' Fields is the only way to set this. It is read only in the Load handler, so assigning it
    ''' after the form has loaded does not refresh the grid.
    ''' </summary>
    Private _lista As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields()

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregue cualquier inicialización después de la llamada a InitializeComponent()

    End Sub
#Region "Propiedades"
    Public Property Formula As String
        Get
            Return _Formula
        End Get
        Set(ByVal Value As String)
            _Formula = Value
        End Set
    End Property

    Public WriteOnly Property Fields() As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields()
        Set(ByVal Value As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields())
            _lista = Value
        End Set
    End Property
#End Region

    Private Sub Load_Fields(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        _dtLista = New DataTable("Campos")
        _dtLista.Columns.Add("Caracter", GetType(System.String))
        _dtLista.Columns.Add("Descripcion", GetType(System.String))
        Grilla.DataSource = _dtLista

        Dim ts1 As New DataGridTableStyle
        ' The style applies only while this matches the table name "Campos". If it does not match,
        ' the grid falls back to its default look.
        ts1.MappingName = _dtLista.TableName
        ts1.AlternatingBackColor = Color.GhostWhite
        ts1.BackColor = Color.GhostWhite
        ts1.ForeColor = Color.MidnightBlue
        ts1.GridLineColor = Color.RoyalBlue
        ts1.HeaderBackColor = Color.MidnightBlue
        ts1.HeaderFont = New Font("Verdana", 8, FontStyle.Bold)
        ts1.HeaderForeColor = Color.Lavender
        ts1.LinkColor = Color.Teal

        ts1.SelectionBackColor = Color.MediumSlateBlue
        ts1.SelectionForeColor = Color.White

        Dim col1 As New DataGridTextBoxColumn
        col1.MappingName = "Caracter"
        col1.Width = 40
        col1.HeaderText = "Caracter"
        ' An empty NullText shows missing letters or descriptions as blank cells instead of the
        ' grid's default "(null)" text.
        col1.NullText = String.Empty
        ts1.GridColumnStyles.Add(col1)

        Dim col2 As New DataGridTextBoxColumn
        col2.MappingName = "Descripcion"
        col2.Width = 200
        col2.HeaderText = "Descripcion"
        col2.NullText = String.Empty
        ts1.GridColumnStyles.Add(col2)

        Grilla.TableStyles.Add(ts1)

        ' With no array or an empty one, the grid shows only its two headers.
        If Not _lista Is Nothing Then
            If _lista.Length > 0 Then
                Dim dw As DataRow
                For Each obj As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields In _lista
                    dw = _dtLista.NewRow
                    With dw
                        .Item("Caracter") = obj.Letter
                        .Item("Descripcion") = obj.Description
                    End With
                    _dtLista.Rows.Add(dw)
                Next
            End If
        End If
    End Sub

    Private Sub Apply(ByVal sender As Object, ByVal e As System.EventArgs) Handles Boton_Aceptar.Click
        ' Formula changes only here, so a cancelled dialog leaves it as it was.
        Formula = txtformula.Text
        Close()
    End Sub

    Private Sub Cancel(ByVal sender As Object, ByVal e As System.EventArgs) Handles Boton_Cancelar.Click
        Close()
    End Sub

    Private Sub Form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.Escape) Then
            ' Escape goes through the same handler as the Cancel button, so both ways out behave
            ' alike.
            Cancel(Me.Boton_Cancelar, New System.EventArgs())
        End If
    End Sub
End Class
End Namespace
