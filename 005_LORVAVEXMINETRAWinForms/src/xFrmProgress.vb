''' <summary>
''' A progress window whose message label and progress bar are bound to the Message and Value
''' columns of a progress table, so changes to that table appear on screen. The constructor stores
''' the table, and the Load handler then creates the bindings.
''' </summary>
Public Class xFrmProgress

    Protected m_ProgressTable As LORVAVEX.EVRERA.Data.GeneralTables.ProgressTableDataTable

    'El Diseñador de Windows Forms requiere este método.
    Public Sub New(pProgressTable As LORVAVEX.EVRERA.Data.GeneralTables.ProgressTableDataTable)
        MyBase.New()

        'Llamada necesaria para el Diseñador.
        InitializeComponent()

        'Agregue cualquier inicialización después de la llamada a InitializeComponent().
        m_ProgressTable = pProgressTable
        ' A Nothing argument is replaced with an empty table, so the Load bindings always have a
        ' data source.
        If (ProgressTable Is Nothing) Then ProgressTable = New LORVAVEX.EVRERA.Data.GeneralTables.ProgressTableDataTable

    End Sub

    Public Property ProgressTable As LORVAVEX.EVRERA.Data.GeneralTables.ProgressTableDataTable
        Get
            Return m_ProgressTable
        End Get
        Set(value As LORVAVEX.EVRERA.Data.GeneralTables.ProgressTableDataTable)
            m_ProgressTable = value
        End Set
    End Property

    Private Sub xFrmProgress_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Bindings are added once, to the table held at Load; assigning ProgressTable afterwards
        ' leaves both controls bound to the earlier table.
        lblMessage.DataBindings.Add("Text", ProgressTable, "Message")
        ProgressBarControl1.DataBindings.Add("EditValue", ProgressTable, "Value")

    End Sub
End Class
