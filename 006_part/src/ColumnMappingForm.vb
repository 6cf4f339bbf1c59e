''' <summary>
''' Lets the user edit a formula whose operands are key values from a source table, showing each key
''' as a single letter. On load, DatiTabella creates and styles a two-column letter/key grid.
''' RiempiTabella then fills it from the source rows in key order and writes the incoming formula,
''' rewritten with letters, into the text box. On confirm, the letters in the edited text are turned
''' back into key values and the result is kept in m_Formula, which GetResultText reads after the
''' form closes. DatiTabella must run first because it creates the columns RiempiTabella writes to.
''' </summary>
Public NotInheritable Class ColumnMappingForm

	''' <summary>
	''' Working table of letter/key pairs shown in the grid; its name "Tabella" is also used as the
	''' grid style's MappingName.
	''' </summary>
	Private tabella As New System.Data.DataTable("Tabella")
	Private TabellaRiferimento As System.Data.DataTable
    Private m_CampoChiave As String
    ''' <summary>
    ''' Holds the formula passed in, and after a confirmed edit, the rebuilt formula with key values
    ''' in upper case.
    ''' </summary>
    Private m_Formula As String

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The table, key column name and formula given here are only read when the form loads.
    ''' </summary>
    Public Sub New(ByVal OBJMODIFICARIF As System.Data.DataTable, ByVal CAMPOCHIAVE As String, ByVal FORMULA As String)
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        TabellaRiferimento = OBJMODIFICARIF
        m_CampoChiave = CAMPOCHIAVE
        m_Formula = FORMULA
    End Sub

    ''' <summary>
    ''' Setters only change the fields; the grid and text box are built from them on Load, so values
    ''' set later do not change what is shown.
    ''' </summary>
    Public Function GetSourceTable() As System.Data.DataTable
        Return TabellaRiferimento
    End Function

    Public Sub SetSourceTable(ByVal Value As System.Data.DataTable)
        TabellaRiferimento = Value
    End Sub

    Public Function GetKeyColumn() As String
        Return m_CampoChiave
    End Function

    Public Sub SetKeyColumn(ByVal Value As String)
        m_CampoChiave = Value
    End Sub

    Public Function GetResultText() As String
        Return m_Formula
    End Function

    Public Sub SetResultText(ByVal Value As String)
        m_Formula = Value
    End Sub

    Private Sub svv_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'stile data grid
            Call DatiTabella()
            'riempimento tabella
            Call RiempiTabella()

        Catch sErr As Exception
            ' TargetSite.Name gives the method in which the exception was thrown.
            MessageBox.Show("Error " & sErr.TargetSite.Name & "." & vbCrLf & sErr.Message, PRO_KEY, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConferma.Click
        Try
            ' Blank text leaves m_Formula unchanged and keeps the form open.
            If txtEspressione.Text.Trim() <> String.Empty Then
                Dim sEspressione As String = txtEspressione.Text.Trim
                Dim rValore As DataRow
                ' Letters are replaced in grid order (A, B, ...). Each key is inserted in lower
                ' case so a later upper-case letter cannot match characters inside a key already
                ' inserted; the final ToUpper restores case. Example: "B+A" with A=X1 and B=X10
                ' becomes "B+x1", then "x10+x1", stored as "X10+X1".
                For Each rValore In Me.tabella.Rows()
                    'sostituzione della lettera
                    sEspressione = Replace(sEspressione, rValore("Lettere").ToString.Trim, rValore("ID").ToString.Trim.ToLower())
                Next
                m_Formula = sEspressione.ToUpper
                Me.Close()
            Else
                MessageBox.Show("Impostare una formula valida!", "eBOOK", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch sErr As Exception
            MessageBox.Show("Error " & sErr.TargetSite.Name & "." & vbCrLf & sErr.Message, PRO_KEY, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub DatiTabella()
        Try
            tabella.Columns.Add("Lettere", GetType(String))
            tabella.Columns.Add("ID", GetType(String))
            dgVariazione.DataSource = tabella

            'STILE DATA GRID

            Dim DayColumns As New DataGridTableStyle
            DayColumns.MappingName = tabella.TableName
            DayColumns.AlternatingBackColor = Color.GhostWhite
            DayColumns.BackColor = Color.GhostWhite
            DayColumns.ForeColor = Color.MidnightBlue
            DayColumns.GridLineColor = Color.RoyalBlue
            DayColumns.HeaderBackColor = Color.MidnightBlue
            DayColumns.HeaderFont = New Font("Arial", 8, FontStyle.Bold)
            DayColumns.HeaderForeColor = Color.Lavender
            DayColumns.LinkColor = Color.Teal
            DayColumns.SelectionBackColor = Color.MediumSlateBlue
            DayColumns.SelectionForeColor = Color.White

            'Selection of the columns
            Dim DayColumn As New DataGridTextBoxColumn
            DayColumn.MappingName = "Lettere"
            DayColumn.Width = 40
            DayColumn.HeaderText = "Lettere"
            DayColumn.NullText = ""
            DayColumns.GridColumnStyles.Add(DayColumn)

            Dim TempColumn As New DataGridTextBoxColumn
            TempColumn.MappingName = "ID"
            TempColumn.Width = 195
            TempColumn.HeaderText = "Codice campo"
            TempColumn.NullText = ""
            DayColumns.GridColumnStyles.Add(TempColumn)

            dgVariazione.TableStyles.Add(DayColumns)

        Catch ex As Exception
            MessageBox.Show("Error " & ex.TargetSite.Name & "." & vbCrLf & ex.Message, PRO_KEY, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub RiempiTabella()
        Try
            Dim iCont As Integer = 0
            Dim dr As DataRow
			Dim blnErr As Boolean = False
			Dim lstSost As New System.Collections.Generic.List(Of String())
			Dim sEspressione As String = m_Formula.Trim.ToUpper

            ' An empty filter takes all current, non-deleted rows, sorted by key ascending; this
            ' order decides which letter each key gets.
            Dim r() As DataRow = Me.TabellaRiferimento.Select(String.Empty, Me.GetKeyColumn() + " ASC", DataViewRowState.CurrentRows)
			Dim i As Integer
			For i = 0 To r.Length - 1
				dr = r(i)
				' Rows with a blank key are skipped and use up no letter, since iCont only
				' advances inside this branch.
				If dr(m_CampoChiave).ToString().Trim() <> String.Empty Then
                    Dim stmpDes As DataRow = tabella.NewRow()
                    ' Letters follow character codes from 65 ("A") by position among the non-blank
                    ' keys.
                    stmpDes("Lettere") = Chr(65 + iCont)
                    stmpDes("ID") = dr(Me.GetKeyColumn()).ToString().Trim()
                    tabella.Rows.Add(stmpDes)
                    If m_Formula.Trim() <> String.Empty Then
                        ' Single quotes in the key are doubled for the filter expression. A count
                        ' other than 1 means the key occurs more than once; that sets blnErr, so
                        ' the text box is left empty, though the grid still lists every row.
                        If Me.TabellaRiferimento.Select(Me.GetKeyColumn() + "='" + dr(Me.GetKeyColumn()).ToString.Trim.Replace("'", "''") + "'", String.Empty, DataViewRowState.CurrentRows).Length = 1 Then
                            lstSost.Add(New String() {dr(Me.GetKeyColumn()).ToString.Trim().ToUpper(), Chr(65 + iCont).ToString().Trim})
                        Else : blnErr = True
                        End If
                    End If
                    iCont = iCont + 1
                End If
            Next

            ' Longer codes are replaced first, so a shorter code never matches inside a longer one.
            lstSost.Sort(AddressOf ConfrontaLunghezza)
            For Each sSost As String() In lstSost
                ' The binary compare is case-sensitive, but both the formula and the keys were
                ' upper-cased, so original case does not matter. Example: keys X1=A and X10=B turn
                ' "X10+X1" into "B+X1", then "B+A".
                sEspressione = Replace(sEspressione, sSost(0), sSost(1), 1, -1, CompareMethod.Binary)
            Next

            If blnErr = False Then txtEspressione.Text = sEspressione.Trim()

        Catch ex As Exception 'Genera errore
            MessageBox.Show("Error " & ex.TargetSite.Name & "." & vbCrLf & ex.Message, PRO_KEY, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Shared Function ConfrontaLunghezza(ByVal x As String(), ByVal y As String()) As Integer
        ' Compares y to x so longer keys sort first; keys of equal length get no guaranteed order.
        Return y(0).Length.CompareTo(x(0).Length)
    End Function

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click

    End Sub

    Private Sub svv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape disposes the form directly without going through the confirm handler, so
        ' m_Formula keeps its incoming value.
        If e.KeyCode = Keys.Escape Then Me.Dispose()
    End Sub
End Class
