' Builds, in memory, a numbered list of entries as a DataTable with four text columns, for a
' caller that passes a project string. Every column name and almost every cell value comes from
' StringTable.Lookup, so this code fixes only the order, the numbering and which fragments are
' joined into each cell. The project string is tested once, at the start: it decides whether two
' leading entries go in before the fixed run that every call adds. Long cell texts are built
' either by joining lookup fragments with &= or line by line in a StringBuilder. Any exception is
' shown in a modal error box (hence the Windows.Forms import) and not rethrown, so a failed call
' returns Nothing instead of a table.
#Region " Imports "

Imports System.Text
Imports System.Windows.Forms

#End Region

Partial Public Class xBook

#Region " Consultas "

    ''' <summary>
    ''' Returns a newly created DataTable on each call, so callers never share rows between calls.
    ''' Proyecto only chooses whether entries 1 and 2 are included. Everything after the Select Case
    ''' is added the same way whatever value is passed. When any step throws, the Catch block shows
    ''' the error and the function ends without assigning its return value, so the caller gets
    ''' Nothing and must check for it before reading Rows.
    ''' </summary>
    Public Shared Function Get_Validacion_Avanzada_(ByVal Proyecto As String) As DataTable

        ' One row variable is reused for every entry. Each NewRow call gives a fresh detached row
        ' with the table's four columns. It joins the table only through Rows.Add, so Add must run
        ' before the variable is pointed at the next NewRow, or that entry is silently lost.
        Dim Reporte As DataRow
        ' The table grows only by Rows.Add calls in this method. Rows keep the order in which they
        ' are added, which is the order of the numbers written into the first column.
        Dim Reportes As New DataTable
        ' Stays Nothing until just before entry 7 is built, where it is created and filled. It is
        ' read only there.
        Dim SQL As StringBuilder = Nothing

        ' The whole build sits inside one Try. A failure in any lookup, column add or row
        ' assignment stops all later rows from being added, and the partly filled table is thrown
        ' away.
        Try

            ' Columns added by name only get the default String data type. The four names returned
            ' here are the keys that every later indexer uses through the same four lookup ids. If
            ' a later lookup id differs from these, the DataRow indexer cannot find the column and
            ' throws, which ends in the Catch block. If two of these four lookups returned the
            ' same name, the second Add would throw a duplicate-name error.
            Reportes.Columns.Add(StringTable.Lookup(-351880659))
            Reportes.Columns.Add(StringTable.Lookup(-351880652))
            Reportes.Columns.Add(StringTable.Lookup(-351880701))
            Reportes.Columns.Add(StringTable.Lookup(-351880683))

            ' Only one Case is listed and there is no Case Else. Any Proyecto value that does not
            ' equal the looked-up string skips straight to entry 3, and the table then starts at 3
            ' instead of 1.
            Select Case Proyecto

                ' Matched by Select Case string equality against a single string-table entry.
                ' Entries 1 and 2 are added only on this branch.
                Case StringTable.Lookup(-351880608)

                    ' Entry 1: its number, a label-like value and a second value each come from
                    ' one lookup. The fourth column is assembled from two fragments.
                    Reporte = Reportes.NewRow
                    ' The integer 1 is stored through the String column, so the cell holds the
                    ' text "1". Any sort or comparison on this column is textual: "10" orders
                    ' before "2", and "2" before "3".
                    Reporte(StringTable.Lookup(-351880659)) = 1
                    Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351882986)
                    Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351880593)
                    Reporte(StringTable.Lookup(-351880683)) = StringTable.Lookup(-351880557)
                    ' &= reads the cell back as an Object, joins the next fragment to it with
                    ' string concatenation and writes the result back. The fragments therefore end
                    ' up end to end with no separator added by this code. The first fragment must
                    ' be set with = so the cell starts from that text.
                    Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351880496)
                    Reportes.Rows.Add(Reporte)

                    ' Entry 2 follows the same pattern as entry 1. Its fourth column is six
                    ' fragments joined in the order listed.
                    Reporte = Reportes.NewRow
                    Reporte(StringTable.Lookup(-351880659)) = 2
                    Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351882900)
                    Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351880921)
                    Reporte(StringTable.Lookup(-351880683)) = StringTable.Lookup(-351880776)
                    Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351880735)
                    Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351880714)
                    Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351880763)
                    Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351881158)
                    Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351881198)
                    ' After this Add, both project-specific entries are in the table ahead of
                    ' every shared entry. That keeps the numbers in ascending order when the
                    ' branch runs.
                    Reportes.Rows.Add(Reporte)

            End Select

            ' From here on, every entry is added for every Proyecto value. The run from entry 3
            ' onward is identical whether or not entries 1 and 2 were added.
            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 3
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351882942)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351881117)
            ' Entries 3, 4 and 6 build their fourth column from mostly shared fragments. All three
            ' use the same third fragment and the same last four fragments. Editing one of those
            ' shared string-table entries changes the text of all three rows at once.
            Reporte(StringTable.Lookup(-351880683)) = StringTable.Lookup(-351880980)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351885464)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351885384)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351885334)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351885345)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351885724)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351885758)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351885738)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351885658)
            Reportes.Rows.Add(Reporte)

            ' Entry 4 differs from entry 6 only in its third-column lookup and in the first and
            ' fifth fragments of its fourth column. The other seven fragments use the same ids.
            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 4
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351882922)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351885638)
            Reporte(StringTable.Lookup(-351880683)) = StringTable.Lookup(-351885603)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351885983)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351885384)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351885914)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351885936)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351885724)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351885758)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351885738)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351885658)
            Reportes.Rows.Add(Reporte)

            ' Entry 5 has by far the longest fourth-column text, joined from dozens of fragments
            ' in the exact order listed. Moving, dropping or repeating a line changes the
            ' resulting text directly, because nothing in this code adds separators between
            ' fragments.
            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 5
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351882849)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351886303)
            Reporte(StringTable.Lookup(-351880683)) = StringTable.Lookup(-351886227)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351886184)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351886144)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351886492)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351886527)
            ' This fragment id recurs several times through entry 5's text. It is the only link
            ' between the groups of fragments around it, so removing one of them joins two groups
            ' end to end.
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351869978)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351886352)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351886818)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351886717)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351869978)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351886644)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351886632)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351887039)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351887331)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351887210)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351883416)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351883369)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351883751)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351883600)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351883546)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351883559)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351883927)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351884244)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351884180)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351884058)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351884075)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351884477)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351869978)
            ' The five-fragment shape here starts with one fixed id, then a varying id, a second
            ' fixed id, another varying id and a third fixed id. It repeats with the same fixed
            ' ids at this point and in the next two groups, and each group is followed by the
            ' recurring fragment. Adding another group of the same shape means copying all five
            ' lines plus that fragment.
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351884416)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351884301)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351884058)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351884689)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351884477)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351869978)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351884416)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351884617)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351884058)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351885005)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351884477)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351869978)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351884416)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351884911)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351884058)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351885301)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351884477)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351869978)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351884416)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351885131)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351885087)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351885115)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351869978)
            ' The fragments from here to the end of entry 5 are all different from the grouped
            ' pattern above. Some ids reused from entries 3, 4 and 6 appear further down, so
            ' shared string-table edits also reach this row.
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351889629)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351889517)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351889735)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351890113)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351889990)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351890525)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351890895)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351890864)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351891170)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351891120)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351885087)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351891016)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351891048)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351890956)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351890996)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351890978)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351885758)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351891348)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351891334)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351885738)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351869978)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351891244)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351887573)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351887608)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351887376)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351887413)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351887398)
            ' Entry 5 is added only after its last fragment is joined. A failure in any of the
            ' fragment lookups above leaves the entry out and ends the whole build.
            Reportes.Rows.Add(Reporte)

            ' Entry 6 uses the same third-column lookup as entry 7 below. Its fourth column
            ' follows the nine-fragment layout shared with entries 3 and 4.
            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 6
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351882840)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351887823)
            Reporte(StringTable.Lookup(-351880683)) = StringTable.Lookup(-351887710)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351885983)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351885384)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351885914)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351887639)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351885724)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351885758)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351885738)
            Reporte(StringTable.Lookup(-351880683)) &= StringTable.Lookup(-351885658)
            Reportes.Rows.Add(Reporte)

            ' The builder starts with one looked-up fragment. The bare AppendLine right after it
            ' adds only a line break, so the first fragment stands on its own line.
            SQL = New StringBuilder(StringTable.Lookup(-351888074))
            SQL.AppendLine()
            ' Each AppendLine(fragment) writes the fragment and then Environment.NewLine. With
            ' fragments A and B after a starting text S, the result is S, newline, A, newline, B,
            ' newline. The fourteen calls here therefore give fifteen lines of content after the
            ' start, and the text ends with a line break, unlike the &=-joined cells above.
            SQL.AppendLine(StringTable.Lookup(-351887967))
            SQL.AppendLine(StringTable.Lookup(-351887956))
            SQL.AppendLine(StringTable.Lookup(-351887880))
            SQL.AppendLine(StringTable.Lookup(-351888369))
            SQL.AppendLine(StringTable.Lookup(-351888308))
            SQL.AppendLine(StringTable.Lookup(-351888198))
            SQL.AppendLine(StringTable.Lookup(-351888180))
            SQL.AppendLine(StringTable.Lookup(-351888594))
            SQL.AppendLine(StringTable.Lookup(-351888634))
            SQL.AppendLine(StringTable.Lookup(-351888614))
            SQL.AppendLine(StringTable.Lookup(-351888523))
            SQL.AppendLine(StringTable.Lookup(-351888558))
            SQL.AppendLine(StringTable.Lookup(-351888861))
            SQL.AppendLine(StringTable.Lookup(-351888846))

            ' Entry 7 shares its third-column value with entry 6. Its fourth column is the
            ' builder's text rather than a concatenation of lookups.
            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 7
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351882880)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351887823)
            ' ToString copies the builder's current contents into the cell. Appends made to the
            ' builder after this point would not reach the row.
            Reporte(StringTable.Lookup(-351880683)) = SQL.ToString
            Reportes.Rows.Add(Reporte)

            ' From entry 8 to the end, each entry has only a number and two looked-up values. The
            ' fourth column is set explicitly to an empty string.
            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 8
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351882759)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351888889)
            ' Setting String.Empty means readers of this column get "" instead of DBNull for these
            ' rows. Code that reads the column as a string does not need a DBNull check for them.
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 9
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351882798)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351888825)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            ' The first column carries no unique constraint, so entries with equal numbers are
            ' both kept. This one and the next both hold "10", and two later entries both hold
            ' "12". A lookup by number can therefore return more than one row.
            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 10
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351883248)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351888741)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            ' Differs from the previous entry only in its second- and third-column lookups. Both
            ' rows stay in the table in this order.
            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 10
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351883147)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351888676)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 11
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351883216)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351889130)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            ' Like the pair at 10, this and the next entry share the number 12 but use different
            ' second- and third-column lookups.
            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 12
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351883178)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351889076)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 12
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351883077)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351888923)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 13
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351883039)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351889347)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            ' Entry 14 reuses the third-column lookup of entry 9. Changing that string-table entry
            ' changes both rows.
            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 14
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351879305)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351888825)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            ' Entries 15, 16 and 17 all use the same third-column lookup and differ only in their
            ' number and second column.
            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 15
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351883066)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351889333)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 16
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351879384)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351889333)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 17
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351879410)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351889333)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 18
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351879182)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351889179)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            ' Entries 19 and 20 share one third-column lookup. Each following entry up to 44 has
            ' its own.
            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 19
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351879214)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351893712)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 20
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351879632)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351893712)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 21
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351879657)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351893638)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 22
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351879330)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351893626)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 23
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351879285)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351893548)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            ' The remaining entries keep the same three-assignment shape. A new entry can be added
            ' by copying one block, giving it the next number and calling Rows.Add before the row
            ' variable is reused.
            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 24
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351879558)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351893919)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 25
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351879590)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351893841)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 26
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351879498)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351893872)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 27
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351879522)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351893816)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 28
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351879481)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351894167)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 29
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351879820)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351894198)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 30
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351879877)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351894127)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 31
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351879903)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351894064)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 32
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351879913)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351894467)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 33
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351879851)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351894408)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 34
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351879757)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351894337)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 35
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351879789)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351894279)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 36
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351879698)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351894745)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 37
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351879736)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351894671)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 38
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351880154)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351894650)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 39
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351880186)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351894999)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 40
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351880096)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351895037)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 41
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351880124)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351894941)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 42
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351880021)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351894967)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 43
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351880051)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351894856)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 44
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351879957)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351894809)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            ' From entry 45 to 52, the second and third columns are filled from the same lookup
            ' id. For these rows both cells always hold identical text.
            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 45
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351879983)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351879983)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 46
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351880403)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351880403)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 47
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351880340)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351880340)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 48
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351880365)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351880365)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 49
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351880264)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351880264)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 50
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351880438)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351880438)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 51
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351880290)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351880290)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            ' Entry 52 is the last row added on every path. When the project branch ran, the table
            ' also holds entries 1 and 2 at the top.
            Reporte = Reportes.NewRow
            Reporte(StringTable.Lookup(-351880659)) = 52
            Reporte(StringTable.Lookup(-351880652)) = StringTable.Lookup(-351880247)
            Reporte(StringTable.Lookup(-351880701)) = StringTable.Lookup(-351880247)
            Reporte(StringTable.Lookup(-351880683)) = String.Empty
            Reportes.Rows.Add(Reporte)

            ' Assigning to the function name sets the return value. This line is reached only when
            ' every lookup, column add and row add above has succeeded.
            Get_Validacion_Avanzada_ = Reportes

        Catch ex As Exception

            ' The message is built from two looked-up fragments, the name of the method where the
            ' exception arose and the exception text, and the title comes from a third lookup. The
            ' box is modal with an OK button and an error icon. After it closes, execution leaves
            ' the function with no table assigned.
            MessageBox.Show(StringTable.Lookup(-351894828) & ex.TargetSite.Name & StringTable.Lookup(-351895287) & ex.Message,
                            StringTable.Lookup(-351881363),
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Error)

        End Try

    End Function

#End Region


End Class
