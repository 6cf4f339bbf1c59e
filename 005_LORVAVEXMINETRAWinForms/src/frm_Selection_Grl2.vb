' The base of EC550010 (the import tables list, which inherits it and lays out its
' parts): the general form frm_eBook_Grl2 whose screen panel holds a header strip (pnlHeader, where the derived form
' puts its tool bar) over a tool-strip container whose content is a selection grid of objects (dgvObjects). The
' grid is read-only and selects whole rows; the derived form fills it and acts on its current row.
Public Class frm_Selection_Grl2
    Inherits frm_eBook_Grl2

    Public WithEvents pnlHeader As System.Windows.Forms.Panel
    Public WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Public WithEvents dgvObjects As System.Windows.Forms.DataGridView

    Public Sub New()
        MyBase.New()
        pnlHeader = New System.Windows.Forms.Panel With {.Name = "pnlHeader", .Dock = DockStyle.Top, .Height = 34}
        ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer With {.Name = "ToolStripContainer1", .Dock = DockStyle.Fill}
        dgvObjects = New System.Windows.Forms.DataGridView With {.Name = "dgvObjects", .Dock = DockStyle.Fill, .ReadOnly = True,
                                                                 .AllowUserToAddRows = False, .AllowUserToDeleteRows = False,
                                                                 .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .MultiSelect = False}
        ToolStripContainer1.ContentPanel.Controls.Add(dgvObjects)
        pnlPantalla.Controls.Add(ToolStripContainer1)
        pnlPantalla.Controls.Add(pnlHeader)
    End Sub
End Class
