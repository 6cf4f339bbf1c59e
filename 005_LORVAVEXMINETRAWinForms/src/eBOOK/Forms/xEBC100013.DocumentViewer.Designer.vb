Namespace eBook.Forms
Partial Class xEBC100013
    Inherits eBookGeneralRibbonForm

    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents pnlTrees As System.Windows.Forms.Panel
    Friend WithEvents dgContenido As ECsoft.Windows.Forms.DataGridEx
    Friend WithEvents lvwDocs As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents imgDocuments As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tcLibros As System.Windows.Forms.TabControl
    Friend WithEvents tcMyBooks As System.Windows.Forms.TabPage
    Friend WithEvents ctxLibros As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuRemoverLibro As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPropiedades As System.Windows.Forms.MenuItem
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents grbControl As System.Windows.Forms.Panel
    Friend WithEvents btnUP As System.Windows.Forms.Button
    Friend WithEvents btnDOWN As System.Windows.Forms.Button
    Friend WithEvents pnlAvance As System.Windows.Forms.Panel
    Friend WithEvents toolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents btnImprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblAvance As System.Windows.Forms.Label
    Friend WithEvents avance As System.Windows.Forms.ProgressBar
    Friend WithEvents toolbxTool As System.Windows.Forms.ToolBar
    Friend WithEvents btnDetener As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnReproducir As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnSiguiente As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnAnterior As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCopiar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImageList1 As System.Windows.Forms.TabPage
    Friend WithEvents tbActivarEscritura As System.Windows.Forms.TextBox
    Friend WithEvents lblInicio As System.Windows.Forms.Label
    Friend WithEvents txtNumPaginaActual As System.Windows.Forms.TextBox
    Friend WithEvents lblSeparador As System.Windows.Forms.Label
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents btnActualizarVista As System.Windows.Forms.Button
    Friend WithEvents lsbAjusteImagen As System.Windows.Forms.ListBox
    Friend WithEvents tmrAjuste As System.Windows.Forms.Timer
End Class
End Namespace
