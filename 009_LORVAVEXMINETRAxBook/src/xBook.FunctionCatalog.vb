' Builds a fixed catalog of 34 numbered entries as a four-column DataTable, and supplies
' validators that read nested properties of a passed object and report failures in message boxes.
' All column names, property names and displayed text come from StringTable.a lookups keyed by
' negative integers, so a key that is reused always yields the same text. The validators reach
' their data through chains of CallByName property reads, which need Option Strict Off for late
' binding. Each validator returns True when its check passes. It returns False after showing a
' message, both when the check fails and when an exception is caught. Nothing is cached: each call
' rebuilds the table or re-reads the properties.
Option Strict Off
Option Explicit On

Imports System.Text.RegularExpressions
Imports System.Text
Imports LORVAVEX.EVRERA.BusinessLayer

Partial Public Class xBook

#Region "Funciones VDN"

    ''' <summary>
    ''' Funciones avanzadas
    ''' </summary>
    Public Shared Function Get_Funcion_Avanzada_(ByVal Proyecto As String) As DataTable

        ' The table has no primary key or constraints, so nothing stops two rows from carrying the
        ' same number or text. The caller gets the rows exactly in the order they are added below.
        Dim FuncionesTable As New DataTable
        With FuncionesTable
            ' Columns.Add with only a name creates a String column, so the integer IDs assigned
            ' later are stored as text. These four keys are repeated as .Item indexers in every
            ' row below, so renaming a column means changing every one of those lookups too.
            .Columns.Add(StringTable.a(-351880659))
            .Columns.Add(StringTable.a(-351880652))
            .Columns.Add(StringTable.a(-351880701))
            .Columns.Add(StringTable.a(-351880683))

            ' NewRow gives a detached row that already has the table's schema. Its fields can be
            ' filled before Rows.Add attaches it.
            Dim NewRowFuncionesTable As DataRow = .NewRow
            With NewRowFuncionesTable
                ' IDs run 1 to 34 in insertion order. Nothing checks them, so a new entry has to
                ' take the next free number by hand.
                .Item(StringTable.a(-351880659)) = 1
                .Item(StringTable.a(-351880652)) = StringTable.a(-351895277)
                .Item(StringTable.a(-351880701)) = StringTable.a(-351892092)
                .Item(StringTable.a(-351880683)) = StringTable.a(-351891992)
            End With
            ' The fourth column is built in two steps: it is first assigned, then the new fragment
            ' is concatenated onto the current cell value. With Option Strict Off, & on the Object
            ' returned by .Item is late-bound string concatenation.
            With NewRowFuncionesTable
                .Item(StringTable.a(-351880683)) = .Item(StringTable.a(-351880683)) & StringTable.a(-351880496)
            End With
            ' A row that is never passed to Rows.Add is simply discarded, so every block below
            ' ends with this call.
            .Rows.Add(NewRowFuncionesTable)

            ' Pointing the variable at a new row does not affect the row already added. The table
            ' keeps its own reference.
            NewRowFuncionesTable = .NewRow
            With NewRowFuncionesTable
                .Item(StringTable.a(-351880659)) = 2
                .Item(StringTable.a(-351880652)) = StringTable.a(-351895186)
                .Item(StringTable.a(-351880701)) = StringTable.a(-351892005)
                .Item(StringTable.a(-351880683)) = StringTable.a(-351892457)
            End With
            With NewRowFuncionesTable
                .Item(StringTable.a(-351880683)) = .Item(StringTable.a(-351880683)) & StringTable.a(-351892303)
            End With
            With NewRowFuncionesTable
                .Item(StringTable.a(-351880683)) = .Item(StringTable.a(-351880683)) & StringTable.a(-351892253)
            End With
            With NewRowFuncionesTable
                .Item(StringTable.a(-351880683)) = .Item(StringTable.a(-351880683)) & StringTable.a(-351892277)
            End With
            With NewRowFuncionesTable
                .Item(StringTable.a(-351880683)) = .Item(StringTable.a(-351880683)) & StringTable.a(-351887398)
            End With
            .Rows.Add(NewRowFuncionesTable)

            NewRowFuncionesTable = .NewRow
            With NewRowFuncionesTable
                .Item(StringTable.a(-351880659)) = 3
                .Item(StringTable.a(-351880652)) = StringTable.a(-351895117)
                .Item(StringTable.a(-351880701)) = StringTable.a(-351892703)
                ' Entries with no extra text store String.Empty rather than leaving the cell as
                ' DBNull, so readers of this column get a string for every row.
                .Item(StringTable.a(-351880683)) = String.Empty
            End With
            .Rows.Add(NewRowFuncionesTable)

            NewRowFuncionesTable = .NewRow
            With NewRowFuncionesTable
                .Item(StringTable.a(-351880659)) = 4
                .Item(StringTable.a(-351880652)) = StringTable.a(-351895157)
                .Item(StringTable.a(-351880701)) = StringTable.a(-351892615)
                .Item(StringTable.a(-351880683)) = String.Empty
            End With
            .Rows.Add(NewRowFuncionesTable)

            NewRowFuncionesTable = .NewRow
            With NewRowFuncionesTable
                .Item(StringTable.a(-351880659)) = 5
                .Item(StringTable.a(-351880652)) = StringTable.a(-351895065)
                .Item(StringTable.a(-351880701)) = StringTable.a(-351892582)
                .Item(StringTable.a(-351880683)) = String.Empty
            End With
            .Rows.Add(NewRowFuncionesTable)

            NewRowFuncionesTable = .NewRow
            With NewRowFuncionesTable
                .Item(StringTable.a(-351880659)) = 6
                .Item(StringTable.a(-351880652)) = StringTable.a(-351895100)
                .Item(StringTable.a(-351880701)) = StringTable.a(-351892932)
                .Item(StringTable.a(-351880683)) = String.Empty
            End With
            .Rows.Add(NewRowFuncionesTable)

            ' The builder starts with a header line. AppendLine() with no argument then ends that
            ' header with a newline, and each later AppendLine adds its text plus
            ' Environment.NewLine. The result therefore ends with a trailing line break.
            Dim sBuild02 As New StringBuilder(StringTable.a(-351892897))

            sBuild02.AppendLine()
            ' Key -351887967 also appears in the builders for rows 10 and 11, so one change in
            ' StringTable alters the text of all three entries.
            sBuild02.AppendLine(StringTable.a(-351887967))
            sBuild02.AppendLine(StringTable.a(-351892747))
            sBuild02.AppendLine(StringTable.a(-351892769))
            sBuild02.AppendLine(StringTable.a(-351893224))
            sBuild02.AppendLine(StringTable.a(-351888634))
            sBuild02.AppendLine(StringTable.a(-351888523))
            sBuild02.AppendLine(StringTable.a(-351893158))
            sBuild02.AppendLine(StringTable.a(-351888861))
            ' Rows 7, 10 and 11 all close with the same two keys, -351888861 and -351888846, and
            ' each has key -351888523 two lines before them.
            sBuild02.AppendLine(StringTable.a(-351888846))

            NewRowFuncionesTable = .NewRow
            With NewRowFuncionesTable
                .Item(StringTable.a(-351880659)) = 7
                .Item(StringTable.a(-351880652)) = StringTable.a(-351895516)
                .Item(StringTable.a(-351880701)) = StringTable.a(-351893090)
                .Item(StringTable.a(-351880683)) = sBuild02
            End With
            .Rows.Add(NewRowFuncionesTable)

            NewRowFuncionesTable = .NewRow
            With NewRowFuncionesTable
                .Item(StringTable.a(-351880659)) = 8
                .Item(StringTable.a(-351880652)) = StringTable.a(-351895537)
                .Item(StringTable.a(-351880701)) = StringTable.a(-351893470)
                .Item(StringTable.a(-351880683)) = String.Empty
            End With
            .Rows.Add(NewRowFuncionesTable)

            NewRowFuncionesTable = .NewRow
            With NewRowFuncionesTable
                .Item(StringTable.a(-351880659)) = 9
                .Item(StringTable.a(-351880652)) = StringTable.a(-351895447)
                .Item(StringTable.a(-351880701)) = StringTable.a(-351897814)
                .Item(StringTable.a(-351880683)) = String.Empty
            End With
            .Rows.Add(NewRowFuncionesTable)

            ' Assigning a new StringBuilder leaves the earlier builder object untouched, so row
            ' 7's value is not disturbed by this reuse of the variable.
            sBuild02 = New StringBuilder(StringTable.a(-351897830))
            sBuild02.AppendLine()
            sBuild02.AppendLine(StringTable.a(-351897746))
            sBuild02.AppendLine(StringTable.a(-351897623))
            sBuild02.AppendLine(StringTable.a(-351897604))
            sBuild02.AppendLine(StringTable.a(-351898056))
            sBuild02.AppendLine(StringTable.a(-351898021))
            sBuild02.AppendLine(StringTable.a(-351897908))
            sBuild02.AppendLine(StringTable.a(-351898326))
            ' This repeats key -351887967 from row 7's builder inside row 10's longer text.
            sBuild02.AppendLine(StringTable.a(-351887967))
            sBuild02.AppendLine(StringTable.a(-351898286))
            sBuild02.AppendLine(StringTable.a(-351898153))
            sBuild02.AppendLine(StringTable.a(-351898614))
            sBuild02.AppendLine(StringTable.a(-351898445))
            sBuild02.AppendLine(StringTable.a(-351898845))
            sBuild02.AppendLine(StringTable.a(-351898871))
            sBuild02.AppendLine(StringTable.a(-351898800))
            sBuild02.AppendLine(StringTable.a(-351898649))
            sBuild02.AppendLine(StringTable.a(-351899128))
            sBuild02.AppendLine(StringTable.a(-351899072))
            sBuild02.AppendLine(StringTable.a(-351899347))
            sBuild02.AppendLine(StringTable.a(-351899363))
            sBuild02.AppendLine(StringTable.a(-351899297))
            sBuild02.AppendLine(StringTable.a(-351899140))
            sBuild02.AppendLine(StringTable.a(-351899169))
            ' Rows 10 and 11 share this three-line run (-351899169, -351899594, -351899636) just
            ' before the common closing lines.
            sBuild02.AppendLine(StringTable.a(-351899594))
            sBuild02.AppendLine(StringTable.a(-351899636))
            sBuild02.AppendLine(StringTable.a(-351888523))
            sBuild02.AppendLine(StringTable.a(-351899551))
            sBuild02.AppendLine(StringTable.a(-351888861))
            sBuild02.AppendLine(StringTable.a(-351888846))
            NewRowFuncionesTable = .NewRow
            With NewRowFuncionesTable
                .Item(StringTable.a(-351880659)) = 10
                .Item(StringTable.a(-351880652)) = StringTable.a(-351895431)
                .Item(StringTable.a(-351880701)) = StringTable.a(-351899472)
                ' ToString copies the builder's current text into the cell. Later appends or a new
                ' builder cannot change what this row holds.
                .Item(StringTable.a(-351880683)) = sBuild02.ToString
            End With
            .Rows.Add(NewRowFuncionesTable)

            sBuild02 = New StringBuilder(StringTable.a(-351895762))
            sBuild02.AppendLine()
            ' Row 11's second line uses -351897830, the same key that seeds row 10's builder. It
            ' also shares -351897623, -351897908 and -351887967 with row 10.
            sBuild02.AppendLine(StringTable.a(-351897830))
            sBuild02.AppendLine(StringTable.a(-351895794))
            sBuild02.AppendLine(StringTable.a(-351897623))
            sBuild02.AppendLine(StringTable.a(-351895553))
            sBuild02.AppendLine(StringTable.a(-351896039))
            sBuild02.AppendLine(StringTable.a(-351895889))
            sBuild02.AppendLine(StringTable.a(-351897908))
            sBuild02.AppendLine(StringTable.a(-351895864))
            sBuild02.AppendLine(StringTable.a(-351887967))
            sBuild02.AppendLine(StringTable.a(-351896198))
            sBuild02.AppendLine(StringTable.a(-351896139))
            sBuild02.AppendLine(StringTable.a(-351896070))
            sBuild02.AppendLine(StringTable.a(-351896477))
            sBuild02.AppendLine(StringTable.a(-351896394))
            sBuild02.AppendLine(StringTable.a(-351896719))
            sBuild02.AppendLine(StringTable.a(-351896589))
            sBuild02.AppendLine(StringTable.a(-351897044))
            sBuild02.AppendLine(StringTable.a(-351896944))
            sBuild02.AppendLine(StringTable.a(-351897324))
            sBuild02.AppendLine(StringTable.a(-351897253))
            sBuild02.AppendLine(StringTable.a(-351897187))
            sBuild02.AppendLine(StringTable.a(-351897572))
            sBuild02.AppendLine(StringTable.a(-351899169))
            sBuild02.AppendLine(StringTable.a(-351899594))
            sBuild02.AppendLine(StringTable.a(-351899636))
            sBuild02.AppendLine(StringTable.a(-351888523))
            sBuild02.AppendLine(StringTable.a(-351897479))
            sBuild02.AppendLine(StringTable.a(-351888861))
            sBuild02.AppendLine(StringTable.a(-351888846))
            NewRowFuncionesTable = .NewRow
            With NewRowFuncionesTable
                .Item(StringTable.a(-351880659)) = 11
                .Item(StringTable.a(-351880652)) = StringTable.a(-351895390)
                .Item(StringTable.a(-351880701)) = StringTable.a(-351897453)
                ' Like row 10, this cell gets a text snapshot of the builder.
                .Item(StringTable.a(-351880683)) = sBuild02.ToString
            End With
            .Rows.Add(NewRowFuncionesTable)

            NewRowFuncionesTable = .NewRow
            With NewRowFuncionesTable
                .Item(StringTable.a(-351880659)) = 12
                .Item(StringTable.a(-351880652)) = StringTable.a(-351895408)
                .Item(StringTable.a(-351880701)) = StringTable.a(-351901896)
                .Item(StringTable.a(-351880683)) = String.Empty
            End With
            .Rows.Add(NewRowFuncionesTable)

            NewRowFuncionesTable = .NewRow
            With NewRowFuncionesTable
                .Item(StringTable.a(-351880659)) = 13
                .Item(StringTable.a(-351880652)) = StringTable.a(-351895310)
                .Item(StringTable.a(-351880701)) = StringTable.a(-351901888)
                .Item(StringTable.a(-351880683)) = String.Empty
            End With
            .Rows.Add(NewRowFuncionesTable)

            NewRowFuncionesTable = .NewRow
            With NewRowFuncionesTable
                .Item(StringTable.a(-351880659)) = 14
                .Item(StringTable.a(-351880652)) = StringTable.a(-351895339)
                .Item(StringTable.a(-351880701)) = StringTable.a(-351901805)
                .Item(StringTable.a(-351880683)) = String.Empty
            End With
            .Rows.Add(NewRowFuncionesTable)

            NewRowFuncionesTable = .NewRow
            With NewRowFuncionesTable
                .Item(StringTable.a(-351880659)) = 15
                .Item(StringTable.a(-351880652)) = StringTable.a(-351891658)
                .Item(StringTable.a(-351880701)) = StringTable.a(-351901745)
                .Item(StringTable.a(-351880683)) = String.Empty
            End With
            .Rows.Add(NewRowFuncionesTable)

            NewRowFuncionesTable = .NewRow
            With NewRowFuncionesTable
                .Item(StringTable.a(-351880659)) = 16
                .Item(StringTable.a(-351880652)) = StringTable.a(-351895471)
                .Item(StringTable.a(-351880701)) = StringTable.a(-351902107)
                sBuild02 = New StringBuilder(StringTable.a(-351902389))
                sBuild02.AppendLine()
                sBuild02.AppendLine(StringTable.a(-351902277))
                sBuild02.AppendLine(StringTable.a(-351902215))
                sBuild02.AppendLine(StringTable.a(-351902658))
                sBuild02.AppendLine(StringTable.a(-351902539))
                sBuild02.AppendLine(StringTable.a(-351902586))
                sBuild02.AppendLine(StringTable.a(-351902571))
                sBuild02.AppendLine(StringTable.a(-351902521))
                sBuild02.AppendLine(StringTable.a(-351902969))
                sBuild02.AppendLine(StringTable.a(-351902846))
                sBuild02.AppendLine(StringTable.a(-351902733))
                sBuild02.AppendLine(StringTable.a(-351903225))
                sBuild02.AppendLine(StringTable.a(-351902586))
                .Item(StringTable.a(-351880683)) = sBuild02.ToString
            End With
            .Rows.Add(NewRowFuncionesTable)

            NewRowFuncionesTable = .NewRow
            With NewRowFuncionesTable
                .Item(StringTable.a(-351880659)) = 17
                .Item(StringTable.a(-351880652)) = StringTable.a(-351891697)
                .Item(StringTable.a(-351880701)) = StringTable.a(-351903207)
                .Item(StringTable.a(-351880683)) = String.Empty
            End With
            .Rows.Add(NewRowFuncionesTable)

            NewRowFuncionesTable = .NewRow
            With NewRowFuncionesTable
                .Item(StringTable.a(-351880659)) = 18
                .Item(StringTable.a(-351880652)) = StringTable.a(-351891593)
                .Item(StringTable.a(-351880701)) = StringTable.a(-351903069)
                .Item(StringTable.a(-351880683)) = String.Empty
            End With
            .Rows.Add(NewRowFuncionesTable)

            NewRowFuncionesTable = .NewRow
            With NewRowFuncionesTable
                .Item(StringTable.a(-351880659)) = 19
                .Item(StringTable.a(-351880652)) = StringTable.a(-351891632)
                .Item(StringTable.a(-351880701)) = StringTable.a(-351902990)
                .Item(StringTable.a(-351880683)) = String.Empty
            End With
            .Rows.Add(NewRowFuncionesTable)

            NewRowFuncionesTable = .NewRow
            With NewRowFuncionesTable
                .Item(StringTable.a(-351880659)) = 20
                .Item(StringTable.a(-351880652)) = StringTable.a(-351891544)
                .Item(StringTable.a(-351880701)) = StringTable.a(-351903481)
                .Item(StringTable.a(-351880683)) = String.Empty
            End With
            .Rows.Add(NewRowFuncionesTable)

            NewRowFuncionesTable = .NewRow
            With NewRowFuncionesTable
                .Item(StringTable.a(-351880659)) = 21
                .Item(StringTable.a(-351880652)) = StringTable.a(-351891573)
                .Item(StringTable.a(-351880701)) = StringTable.a(-351903403)
                .Item(StringTable.a(-351880683)) = String.Empty
            End With
            .Rows.Add(NewRowFuncionesTable)

            NewRowFuncionesTable = .NewRow
            With NewRowFuncionesTable
                .Item(StringTable.a(-351880659)) = 22
                .Item(StringTable.a(-351880652)) = StringTable.a(-351891509)
                .Item(StringTable.a(-351880701)) = StringTable.a(-351903339)
                .Item(StringTable.a(-351880683)) = String.Empty
            End With
            .Rows.Add(NewRowFuncionesTable)

            NewRowFuncionesTable = .NewRow
            With NewRowFuncionesTable
                .Item(StringTable.a(-351880659)) = 23
                .Item(StringTable.a(-351880652)) = StringTable.a(-351891919)
                .Item(StringTable.a(-351880701)) = StringTable.a(-351903743)
                .Item(StringTable.a(-351880683)) = String.Empty
            End With
            .Rows.Add(NewRowFuncionesTable)

            NewRowFuncionesTable = .NewRow
            With NewRowFuncionesTable
                .Item(StringTable.a(-351880659)) = 24
                .Item(StringTable.a(-351880652)) = StringTable.a(-351891958)
                .Item(StringTable.a(-351880701)) = StringTable.a(-351903618)
                .Item(StringTable.a(-351880683)) = String.Empty
            End With
            .Rows.Add(NewRowFuncionesTable)

            NewRowFuncionesTable = .NewRow
            With NewRowFuncionesTable
                .Item(StringTable.a(-351880659)) = 25
                .Item(StringTable.a(-351880652)) = StringTable.a(-351891481)
                ' Row 25 uses the same third-column key as row 21, -351903403, so both entries
                ' show the same text in that column.
                .Item(StringTable.a(-351880701)) = StringTable.a(-351903403)
                .Item(StringTable.a(-351880683)) = String.Empty
            End With
            .Rows.Add(NewRowFuncionesTable)

            NewRowFuncionesTable = .NewRow
            With NewRowFuncionesTable
                .Item(StringTable.a(-351880659)) = 26
                .Item(StringTable.a(-351880652)) = StringTable.a(-351891847)
                .Item(StringTable.a(-351880701)) = StringTable.a(-351903607)
                .Item(StringTable.a(-351880683)) = String.Empty
            End With
            .Rows.Add(NewRowFuncionesTable)

            NewRowFuncionesTable = .NewRow
            With NewRowFuncionesTable
                .Item(StringTable.a(-351880659)) = 27
                .Item(StringTable.a(-351880652)) = StringTable.a(-351891788)
                ' From row 27 through row 32 the second and third columns use the same key, so
                ' both cells hold identical text.
                .Item(StringTable.a(-351880701)) = StringTable.a(-351891788)
                .Item(StringTable.a(-351880683)) = String.Empty
            End With
            .Rows.Add(NewRowFuncionesTable)

            NewRowFuncionesTable = .NewRow
            With NewRowFuncionesTable
                .Item(StringTable.a(-351880659)) = 28
                .Item(StringTable.a(-351880652)) = StringTable.a(-351891818)
                .Item(StringTable.a(-351880701)) = StringTable.a(-351891818)
                .Item(StringTable.a(-351880683)) = String.Empty
            End With
            .Rows.Add(NewRowFuncionesTable)

            NewRowFuncionesTable = .NewRow
            With NewRowFuncionesTable
                .Item(StringTable.a(-351880659)) = 29
                .Item(StringTable.a(-351880652)) = StringTable.a(-351891714)
                .Item(StringTable.a(-351880701)) = StringTable.a(-351891714)
                .Item(StringTable.a(-351880683)) = String.Empty
            End With
            .Rows.Add(NewRowFuncionesTable)

            NewRowFuncionesTable = .NewRow
            With NewRowFuncionesTable
                .Item(StringTable.a(-351880659)) = 30
                .Item(StringTable.a(-351880652)) = StringTable.a(-351892223)
                .Item(StringTable.a(-351880701)) = StringTable.a(-351892223)
                .Item(StringTable.a(-351880683)) = String.Empty
            End With
            .Rows.Add(NewRowFuncionesTable)

            NewRowFuncionesTable = .NewRow
            With NewRowFuncionesTable
                .Item(StringTable.a(-351880659)) = 31
                .Item(StringTable.a(-351880652)) = StringTable.a(-351892191)
                .Item(StringTable.a(-351880701)) = StringTable.a(-351892191)
                .Item(StringTable.a(-351880683)) = String.Empty
            End With
            .Rows.Add(NewRowFuncionesTable)

            NewRowFuncionesTable = .NewRow
            With NewRowFuncionesTable
                .Item(StringTable.a(-351880659)) = 32
                .Item(StringTable.a(-351880652)) = StringTable.a(-351892120)
                .Item(StringTable.a(-351880701)) = StringTable.a(-351892120)
                .Item(StringTable.a(-351880683)) = String.Empty
            End With
            .Rows.Add(NewRowFuncionesTable)

            NewRowFuncionesTable = .NewRow
            With NewRowFuncionesTable
                .Item(StringTable.a(-351880659)) = 33
                .Item(StringTable.a(-351880652)) = StringTable.a(-351892140)
                ' Rows 33 and 34 go back to using different keys for the second and third columns.
                .Item(StringTable.a(-351880701)) = StringTable.a(-351899842)
                .Item(StringTable.a(-351880683)) = String.Empty
            End With
            .Rows.Add(NewRowFuncionesTable)

            NewRowFuncionesTable = .NewRow
            With NewRowFuncionesTable
                .Item(StringTable.a(-351880659)) = 34
                .Item(StringTable.a(-351880652)) = StringTable.a(-351892040)
                .Item(StringTable.a(-351880701)) = StringTable.a(-351900134)
                .Item(StringTable.a(-351880683)) = String.Empty
            End With
            .Rows.Add(NewRowFuncionesTable)

        End With

        ' Each call returns a new, fully populated table. Callers may modify it without affecting
        ' later calls.
        Return FuncionesTable

    End Function

#End Region

    ''' <summary>
    ''' MsgBox is modal, so this returns only after the user dismisses the dialog. It always returns
    ''' True, which lets callers use it as a passing check.
    ''' </summary>
    Private Shared Function ShowInfoMessage() As Boolean
        MsgBox(StringTable.a(-351900392))
        Return True
    End Function

    ''' <summary>
    ''' Checks a numeric property three levels deep on target. The same first two hops (-351870501
    ''' then -351866806) are also used by PersonaFisica_RFC.
    ''' </summary>
    Private Shared Function ValidateNestedCount(ByVal target As Object) As Boolean
        Try
            ' Each CallByName reads one property by name at run time, and the comparison with 5 is
            ' late-bound. For example, a value of 4 returns True, while 5 or more shows the
            ' message and returns False. A misspelled member name raises an exception that the
            ' Catch below handles.
            If CallByName(CallByName(CallByName(target, StringTable.a(-351870501), CallType.Get), StringTable.a(-351866806), CallType.Get), StringTable.a(-351900339), CallType.Get) < 5 Then
                Return True
            Else
                MsgBox(StringTable.a(-351900328))
                Return False
            End If
        Catch ex As Exception
            ' No Return follows the error box, so the function ends with the Boolean default and
            ' the caller sees False.
            MessageBox.Show(StringTable.a(-351900288) & ex.Message, StringTable.a(-351881363), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Checks a text property against a regular expression. An empty value is accepted. On a
    ''' mismatch the function calls a method on target and returns False.
    ''' </summary>
    Private Shared Function ValidateMatchesPattern(ByVal target As Object) As Boolean
        Try
            ' The pattern is fetched from StringTable, so changing the accepted format means
            ' changing that entry, not this code.
            Dim patern As String = StringTable.a(-351900180)
            ' The path is target, then -351870501, -351864124 and -351863270. PersonaFisica_RFC
            ' validates that same path. The match is computed before the emptiness test, so the
            ' property chain is read twice on every call.
            Dim Var1 As Match = Regex.Match(CStr(CallByName(CallByName(CallByName(target, StringTable.a(-351870501), CallType.Get), StringTable.a(-351864124), CallType.Get), StringTable.a(-351863270), CallType.Get)), patern)
            ' Only a non-empty value is tested against the pattern, which makes the field
            ' optional. A blank value goes straight to Return True.
            If CallByName(CallByName(CallByName(target, StringTable.a(-351870501), CallType.Get), StringTable.a(-351864124), CallType.Get), StringTable.a(-351863270), CallType.Get) <> String.Empty Then
                If Var1.Success = False Then
                    MsgBox(StringTable.a(-351900660))
                    ' Before reporting failure, a parameterless method is called on target by
                    ' name. If that member does not exist, the exception goes to the Catch, and
                    ' the result is still False.
                    CallByName(target, StringTable.a(-351900546), CallType.Method)
                    Return False
                End If
            End If
            Return True
        Catch ex As Exception
            ' The message comes from String.Format with ex.Message as argument {0}. Unlike the
            ' other handlers, it shows no caption or icon. The function then falls through and
            ' returns False.
            MessageBox.Show(String.Format(StringTable.a(-351900598), ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Validates two properties reached through sender: a length check on one value, then a format
    ''' check on another. ClientForm is accepted but not read.
    ''' </summary>
    Public Shared Function PersonaFisica_RFC(ByVal ClientForm As Object, ByVal sender As Object) As Boolean

        Try
            ' The length comes from the -351866793 property under -351866806, not from the value
            ' whose format is checked next. Only lengths 12 and 13 pass. For example, a length of
            ' 11 shows the message and returns False. Len of Nothing is 0, so a missing value
            ' fails here too.
            If Len(CallByName(CallByName(CallByName(sender, StringTable.a(-351870501), CallType.Get), StringTable.a(-351866806), CallType.Get), StringTable.a(-351866793), CallType.Get)) = 13 OrElse Len(CallByName(CallByName(CallByName(sender, StringTable.a(-351870501), CallType.Get), StringTable.a(-351866806), CallType.Get), StringTable.a(-351866793), CallType.Get)) = 12 Then
                ' An empty value passes with no format check. Otherwise
                ' CLS_RegEx.IsRFCValidPersonaFisica decides, and OrElse ensures that helper is
                ' only called for a non-empty value. With a length of 13 and an empty value, the
                ' result is True.
                If CallByName(CallByName(CallByName(sender, StringTable.a(-351870501), CallType.Get), StringTable.a(-351864124), CallType.Get), StringTable.a(-351863270), CallType.Get) = String.Empty OrElse CLS_RegEx.IsRFCValidPersonaFisica(CStr(CallByName(CallByName(CallByName(sender, StringTable.a(-351870501), CallType.Get), StringTable.a(-351864124), CallType.Get), StringTable.a(-351863270), CallType.Get))) Then
                    Return True
                Else
                    ' Both failure branches show the same message (key -351900501), so the user
                    ' cannot tell whether the length or the format was rejected.
                    MsgBox(StringTable.a(-351900501))
                    Return False
                End If
            Else
                MsgBox(StringTable.a(-351900501))
                Return False
            End If
        Catch ex As Exception
            ' After the error box the function returns the Boolean default, False, so an exception
            ' is treated as a failed validation.
            MessageBox.Show(StringTable.a(-351900443) & ex.Message, StringTable.a(-351881363), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function

End Class
