' Shows, read-only, which permissions each selected user group holds in every system, with one
' "Si"/"No" column per group. The caller sets GroupsIds, and optionally VisibleColumnResolutivo,
' before the form loads. The Load handler resolves those IDs into CLS_GROUP objects in the Groups
' field, then calls LoadData. LoadData builds a DataTable row by row, adds summary rows for level
' and weekdays, and binds the table to a grid grouped by system. The grid's contents can then be
' exported to Excel.
Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.EVRERA.Classes

Namespace DORVOVIK.Forms
Public Class xPWC330010
    Inherits eBookGeneralRibbonForm

    ''' <summary>
    ''' Must be assigned before Load; if it is Nothing, the Count check throws and the load error
    ''' message box is shown. Its order fixes the order of the group columns and of the per-group
    ''' permission lookups.
    ''' </summary>
    Public Property GroupsIds As List(Of Integer)
    ''' <summary>
    ''' Sets whether the grid shows the "Resolutivo" column; the column is filled either way.
    ''' </summary>
    Public Property VisibleColumnResolutivo As Boolean = True

#Region "Events"

    Private Sub xPWC330010_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The body runs only on the first Load; clearing bStart makes later Load events return
        ' here.
        If Not bStart Then Exit Sub
        bStart = False

        If Not bEnableEvents Then Exit Sub
        ' Events stay disabled while data loads and are re-enabled in Finally, so a failure cannot
        ' leave them off.
        bEnableEvents = False

        Me.Cursor = Cursors.WaitCursor
        FormNameBarStaticItem.Caption = Me.Name

        Try
            If GroupsIds.Count > 0 Then
                ' Groups is filled in GroupsIds order, which LoadData relies on when it matches
                ' groups to permission lookups by position.
                GroupsIds.ForEach(Sub(id) Groups.Add(CLS_GROUP.GetGroupById_(id)))
            End If
            ' LoadData catches its own errors, so this Catch mainly reports failures while
            ' resolving group IDs.
            LoadData()
        Catch ex As Exception
            MessageBox.Show(String.Format("No se pudo cargar la siguiente informacion: {0}", ex.Message))
        Finally
            SetProgramMessage(String.Empty)
            Me.Cursor = Cursors.Default
            bEnableEvents = True
        End Try

    End Sub

    Private Sub btnExportarDataExcel_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnExportarDataExcel.ItemClick
        ' Hands GridControl1 to the shared Excel helper.
        Dim ruta = CLS_Excel.ExportAndOpenExcelFile(GridControl1)
    End Sub

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Group objects resolved from GroupsIds; each one supplies a column key (ID), a caption
    ''' (Descripcion) and the level and weekday flags for the summary rows.
    ''' </summary>
    Private Groups As New List(Of CLS_GROUP)

    ''' <summary>
    ''' Builds one row per permission of every system, then eight summary rows, then binds the table
    ''' and sets up the grid view.
    ''' </summary>
    Private Sub LoadData()

        Dim dtComplete As New DataTable
        Dim row As DataRow
        Dim columnHash As New DataColumn() With {
            .ColumnName = "Sistema",
            .Caption = "Sistema"
        }
        dtComplete.Columns.Add(columnHash)

        columnHash = New DataColumn() With {
            .ColumnName = "IdSistema",
            .Caption = "IdSistema"
        }
        dtComplete.Columns.Add(columnHash)

        ' Group columns are named after the group ID and captioned with its description; rows
        ' later address them through g.ID.ToString().
        Groups.ForEach(Sub(g)
                           columnHash = New DataColumn() With {
                               .ColumnName = g.ID,
                               .Caption = g.Descripcion
                           }
                           dtComplete.Columns.Add(columnHash)
                       End Sub)

        columnHash = New DataColumn() With {
            .ColumnName = "Resolutivo",
            .Caption = "Resolutivo"
        }
        dtComplete.Columns.Add(columnHash)

        Try

            Dim dataSis As DataTable = CLS_SISTEMA.GetAllSistemas_()
            Dim totalRegs As Integer = dataSis.Rows.Count
            ' Indexes run from 1 and are shifted down by one, so a system table with zero rows
            ' adds no permission rows.
            For i As Integer = 1 To totalRegs
                Dim sistema As String
                Dim permisos As List(Of CLS_PERMISOS)
                Dim permiso As CLS_PERMISOS
                Dim idPermiso As Integer

                sistema = dataSis.Rows(i - 1).Item("ID")
                permisos = New List(Of CLS_PERMISOS)()

                ' One permission object per group ID, in GroupsIds order, so permisos(k) belongs
                ' to the k-th group in Groups.
                GroupsIds.ForEach(Sub(gId)
                                      permiso = CLS_PERMISOS.GetPermByGroupAndSystem_(CInt(sistema), gId)
                                      permisos.Add(permiso)
                                  End Sub)

                Dim dataPermisos As DataTable = CLS_PERMISOS.GetAllPermisosBySystem_(CInt(sistema))
                Dim methodsName As New List(Of String)
                Dim contPermisos As Integer = dataPermisos.Rows.Count
                For j As Integer = 1 To contPermisos
                    Dim indexPermiso As Integer
                    row = dtComplete.NewRow()
                    ' These two siglas get a trailing " *" in the Sistema column, which also sets
                    ' the grid group they fall under.
                    If dataSis.Rows(i - 1).Item("Sigla") = "SIGLA1" Or dataSis.Rows(i - 1).Item("Sigla") = "SIGLA2" Then
                        row("Sistema") = String.Format("{0} *", dataSis.Rows(i - 1).Item("Sigla"))
                    Else
                        row("Sistema") = dataSis.Rows(i - 1).Item("Sigla")
                    End If
                    ' IdSistema holds the permission ID here, but the label text in the summary
                    ' rows below, so the column mixes both kinds of value.
                    row("IdSistema") = dataPermisos.Rows(j - 1).Item("IdPermisoSistema")
                    idPermiso = CInt(dataPermisos.Rows(j - 1).Item("IdPermisoSistema"))

                    indexPermiso = 0
                    Groups.ForEach(Sub(g)
                                       ' The k-th group's permission object is indexed by the
                                       ' permission ID; a True result writes "Si", otherwise "No".
                                       ' indexPermiso moves forward in step with the Groups order.
                                       row(g.ID.ToString()) = If(permisos(indexPermiso)(idPermiso), "Si", "No")
                                       indexPermiso += 1
                                   End Sub)

                    methodsName.Clear()
                    If Groups.Count > 0 Then
                        For Each g As CLS_GROUP In Groups
                            methodsName.Add(row(g.ID.ToString()))
                        Next
                        ' Resolutivo is "Si" when any group holds the permission. For example,
                        ' with groups 5 and 8 showing "No" and "Si", the row gets "Si". With no
                        ' groups the cell is left unset.
                        row("Resolutivo") = If(methodsName.Contains("Si"), "Si", "No")
                    End If

                    dtComplete.Rows.Add(row)
                Next
            Next

            Dim methodsName2 As New List(Of String)

            ' The summary rows have an empty Sistema, so the grid shows them together under one
            ' group with an empty key.
            row = dtComplete.NewRow()
            row("Sistema") = String.Empty
            row("IdSistema") = "Nivel"
            ' A group counts as "Si" for Nivel only when its Nivel equals 1 exactly.
            Groups.ForEach(Sub(g) row(g.ID.ToString()) = If(g.Nivel = 1, "Si", "No"))
            methodsName2.Clear()
            If Groups.Count > 0 Then
                For Each g As CLS_GROUP In Groups
                    methodsName2.Add(row(g.ID.ToString()))
                Next
                row("Resolutivo") = If(methodsName2.Contains("Si"), "Si", "No")
            End If
            dtComplete.Rows.Add(row)

            row = dtComplete.NewRow()
            row("Sistema") = String.Empty
            row("IdSistema") = "Lunes"
            ' Each weekday row follows the same pattern: the group's Boolean flag becomes
            ' "Si"/"No", and Resolutivo is "Si" if any group has the flag set.
            Groups.ForEach(Sub(g) row(g.ID.ToString()) = If(g.Lunes, "Si", "No"))
            methodsName2.Clear()
            If Groups.Count > 0 Then
                For Each g As CLS_GROUP In Groups
                    methodsName2.Add(row(g.ID.ToString()))
                Next
                row("Resolutivo") = If(methodsName2.Contains("Si"), "Si", "No")
            End If
            dtComplete.Rows.Add(row)

            row = dtComplete.NewRow()
            row("Sistema") = String.Empty
            row("IdSistema") = "Martes"
            Groups.ForEach(Sub(g) row(g.ID.ToString()) = If(g.Martes, "Si", "No"))
            methodsName2.Clear()
            If Groups.Count > 0 Then
                For Each g As CLS_GROUP In Groups
                    methodsName2.Add(row(g.ID.ToString()))
                Next
                row("Resolutivo") = If(methodsName2.Contains("Si"), "Si", "No")
            End If
            dtComplete.Rows.Add(row)

            row = dtComplete.NewRow()
            row("Sistema") = String.Empty
            row("IdSistema") = "Miercoles"
            Groups.ForEach(Sub(g) row(g.ID.ToString()) = If(g.Miercoles, "Si", "No"))
            methodsName2.Clear()
            If Groups.Count > 0 Then
                For Each g As CLS_GROUP In Groups
                    methodsName2.Add(row(g.ID.ToString()))
                Next
                row("Resolutivo") = If(methodsName2.Contains("Si"), "Si", "No")
            End If
            dtComplete.Rows.Add(row)

            row = dtComplete.NewRow()
            row("Sistema") = String.Empty
            row("IdSistema") = "Jueves"
            Groups.ForEach(Sub(g) row(g.ID.ToString()) = If(g.Jueves, "Si", "No"))
            methodsName2.Clear()
            If Groups.Count > 0 Then
                For Each g As CLS_GROUP In Groups
                    methodsName2.Add(row(g.ID.ToString()))
                Next
                row("Resolutivo") = If(methodsName2.Contains("Si"), "Si", "No")
            End If
            dtComplete.Rows.Add(row)

            row = dtComplete.NewRow()
            row("Sistema") = String.Empty
            row("IdSistema") = "Viernes"
            Groups.ForEach(Sub(g) row(g.ID.ToString()) = If(g.Viernes, "Si", "No"))
            methodsName2.Clear()
            If Groups.Count > 0 Then
                For Each g As CLS_GROUP In Groups
                    methodsName2.Add(row(g.ID.ToString()))
                Next
                row("Resolutivo") = If(methodsName2.Contains("Si"), "Si", "No")
            End If
            dtComplete.Rows.Add(row)

            row = dtComplete.NewRow()
            row("Sistema") = String.Empty
            row("IdSistema") = "Sabado"
            Groups.ForEach(Sub(g) row(g.ID.ToString()) = If(g.Sabado, "Si", "No"))
            methodsName2.Clear()
            If Groups.Count > 0 Then
                For Each g As CLS_GROUP In Groups
                    methodsName2.Add(row(g.ID.ToString()))
                Next
                row("Resolutivo") = If(methodsName2.Contains("Si"), "Si", "No")
            End If
            dtComplete.Rows.Add(row)

            row = dtComplete.NewRow()
            row("Sistema") = String.Empty
            row("IdSistema") = "Domingo"
            Groups.ForEach(Sub(g) row(g.ID.ToString()) = If(g.Domingo, "Si", "No"))
            methodsName2.Clear()
            If Groups.Count > 0 Then
                For Each g As CLS_GROUP In Groups
                    methodsName2.Add(row(g.ID.ToString()))
                Next
                row("Resolutivo") = If(methodsName2.Contains("Si"), "Si", "No")
            End If
            dtComplete.Rows.Add(row)

            ' The table is bound only after every row exists; the DefaultView flags then block
            ' deleting, adding and editing through the grid.
            GridControl1.DataSource = dtComplete
            dtComplete.DefaultView.AllowDelete = False
            dtComplete.DefaultView.AllowNew = False
            dtComplete.DefaultView.AllowEdit = False

            GridView1.Columns("Resolutivo").Visible = VisibleColumnResolutivo
            GridView1.OptionsView.ShowGroupPanel = False
            ' Grouping by Sistema gathers each system's permissions under one header.
            ' ExpandAllGroups opens them all, and BestFitColumns sizes the columns to the loaded
            ' text.
            GridView1.Columns("Sistema").GroupIndex = 1
            GridView1.ExpandAllGroups()

            GridView1.BestFitColumns()

        Catch ex As Exception
            ' Errors from the data calls or the grid setup end up here, and the grid may be left
            ' without data.
            MessageBox.Show("No se pudo cargar la informacion: " & ex.Message)
        End Try

    End Sub

#End Region

End Class
End Namespace
