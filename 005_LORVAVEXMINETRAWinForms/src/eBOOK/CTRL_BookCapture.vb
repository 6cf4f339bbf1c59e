Namespace eBOOK
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
    Partial Public Class CTRL_BookCapture
        Inherits DevExpress.XtraEditors.XtraUserControl

        'Requerido por el Diseñador de Windows Forms
        Private components As System.ComponentModel.IContainer
        ''' <summary>
        ''' Height and minimum height are both 25 with no scroll bars. Users cannot edit, add or
        ''' delete rows, so only code changes its contents.
        ''' </summary>
        Friend WithEvents dgvDetailGrid As System.Windows.Forms.DataGridView
        ''' <summary>
        ''' Docked at the top at height 31. The layout area fills the remaining 548 of the 579
        ''' height only because this panel is added to Controls after it, so the panel is docked
        ''' first.
        ''' </summary>
        Friend WithEvents pnlTitles As DevExpress.XtraEditors.PanelControl
        ''' <summary>
        ''' Starts with no text and a zero width from AutoSize, so it takes no room in the header
        ''' until code assigns it text.
        ''' </summary>
        Friend WithEvents lbl_titulo_general As System.Windows.Forms.Label
        ''' <summary>
        ''' Hidden at start. At x 210 it sits just right of txtNumDoc, which ends at 148 + 56 = 204.
        ''' </summary>
        Friend WithEvents pic_exhaustive As System.Windows.Forms.PictureBox
        ''' <summary>Shown while the open document has notes; ClearCapture hides it.</summary>
        Friend WithEvents NotesIndicator As System.Windows.Forms.PictureBox
        ''' <summary>
        ''' Public, unlike the other header controls, so a host can read the document number or
        ''' handle its events.
        ''' </summary>
        Public WithEvents txtNumDoc As System.Windows.Forms.TextBox
        ''' <summary>
        ''' Bold label at x 12 with a width of 137, so it ends at 149. That is where txtNumDoc
        ''' begins at x 148.
        ''' </summary>
        Friend WithEvents lbl_num_doc As System.Windows.Forms.Label
        ''' <summary>
        ''' Root has no borders, no padding and no caption, so the items placed in it sit flush
        ''' against this control's edges.
        ''' </summary>
        Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
        Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
        ''' <summary>
        ''' Not created in InitializeComponent, so it stays Nothing until other code assigns it.
        ''' </summary>
        Friend WithEvents dgvCapture As CLS_EBOOKCAPTURA_DATAGRIDVIEW

        ''' <summary>
        ''' Both flags start True through their initializers, which run before the constructor body.
        ''' </summary>
        Private m_FirstLoad As Boolean = True
        Private m_FirstShow As Boolean = True

        ''' <summary>
        ''' The book, template and detail-field fields are Nothing after construction because
        ''' nothing in InitializeComponent assigns them.
        ''' </summary>
        Protected m_objBook As CoreFoundation.eBook.EntityObjects.CLS_BookInfo
        Protected m_Template As CoreFoundation.eBook.BusinessLayer.CLS_Template
        Protected FieldsDET As CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection

#Region "FORMULARIOS"
        ''' <summary>
        ''' The notes and advanced-search forms are not created here, so each is Nothing until it is
        ''' assigned.
        ''' </summary>
        Protected frmNotes As Forms.xEBN180021
        Protected frmAdvancedSearch As Forms.xEBC140015
#End Region

#Region "Controles Principal"
        ''' <summary>
        ''' Public like txtNumDoc, but neither this tab control nor its page is built by
        ''' InitializeComponent.
        ''' </summary>
        Public tbcEncabezado As DevExpress.XtraTab.XtraTabControl
        Protected tbpPrincipal As DevExpress.XtraTab.XtraTabPage

        Protected objCRM As CoreFoundation.eBook.BusinessLayer.CLS_CRM
        ''' <summary>
        ''' Starts as an empty string rather than Nothing, so string operations on it need no null
        ''' check before it is set.
        ''' </summary>
        Protected PredefinedFilter As String = String.Empty

        ''' <summary>
        ''' The value ends with a dot.
        ''' </summary>
        Protected Const ModuleName As String = "BOOK."
        Protected BookSpecialEvents As List(Of CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo)

        ''' <summary>
        ''' Starts empty rather than Nothing.
        ''' </summary>
        Protected TempDetailFileName As String = String.Empty

        Protected XtraMinetraToolBar1 As XtraMinetraToolBar

        Protected BitacoraBAL As CoreFoundation.Welravia.BusinessLayer.CLS_Bitacora
#End Region

        ''' <summary>
        ''' The group list and the current group start as Nothing and must be created before any
        ''' group is added or selected.
        ''' </summary>
        Private m_LayoutGroups As List(Of DevExpress.XtraLayout.LayoutControlGroup)
        Private m_CurrentGroup As DevExpress.XtraLayout.LayoutControlGroup
        ''' <summary>
        ''' Created at declaration, which runs before the constructor calls InitializeComponent, so
        ''' it already exists while the control is built.
        ''' </summary>
        Public HeaderControls As CLS_Book_Document.FakePanel = New CLS_Book_Document.FakePanel()
        Private m_TabbedGroup As DevExpress.XtraLayout.TabbedControlGroup
        Private m_CurrentRow As Integer
        Private m_CurrentColumn As Integer
        Private m_LastRow As Integer
        Private m_LastColumn As Integer
        ''' <summary>
        ''' Starts False, while the other row, column and index counters start at zero by default.
        ''' </summary>
        Private m_Loading As Boolean = False
        Private m_LastValue As String = String.Empty
        Private m_DocumentId As Integer
        ''' <summary>
        ''' The modified-row list and the field table are untyped collections that are Nothing until
        ''' created, so callers must create them before adding to them.
        ''' </summary>
        Private m_ModifiedRows As System.Collections.ArrayList
        Private m_RowIndex As Integer
        Private m_FieldTable As System.Collections.Hashtable
        Private m_FieldIndex As Integer
        Private m_DetailFields As CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection
        Private m_BookDataset As CoreFoundation.eBook.BusinessLayer.CLS_BookDataset
        Private m_IsDirty As Boolean
        Private m_Progress As Integer
        ''' <summary>
        ''' The progress item, cancel button and progress repository are not built here, so each is
        ''' Nothing until assigned.
        ''' </summary>
        Private m_ProgressItem As DevExpress.XtraBars.BarEditItem
        Private m_CancelButton As DevExpress.XtraBars.BarButtonItem
        Private m_ProgressRepository As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
        Private m_OwnerForm As System.Windows.Forms.Form
        Private m_Message As String
        Private m_Cancelled As Boolean

        ''' <summary>
        ''' Raising it with no subscribers does nothing.
        ''' </summary>
        Public Event OnSetProgramMessage As EventHandler(Of String)

        ''' <summary>
        ''' Builds only the designer controls. Every field not given an initializer keeps its
        ''' default value of Nothing, zero or False.
        ''' </summary>
        Public Sub New()
            InitializeComponent()
        End Sub

        'UserControl reemplaza a Dispose para limpiar la lista de componentes.
        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            ' components is never assigned in InitializeComponent, so it can be Nothing here. It
            ' is disposed only on the Dispose path, not from the finalizer.
            If disposing AndAlso components IsNot Nothing Then
                ' Releases only what was added to components. Child controls in Controls are
                ' released by the base Dispose call that follows.
                components.Dispose()
            End If
            ' Runs on both paths so the base control always releases its own resources.
            MyBase.Dispose(disposing)
        End Sub

        'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
        'Se puede modificar usando el Diseñador de Windows Forms.  
        'No lo modifique con el editor de código.
        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Me.dgvDetailGrid = New System.Windows.Forms.DataGridView()
            Me.pnlTitles = New DevExpress.XtraEditors.PanelControl()
            Me.lbl_titulo_general = New System.Windows.Forms.Label()
            Me.pic_exhaustive = New System.Windows.Forms.PictureBox()
            Me.NotesIndicator = New System.Windows.Forms.PictureBox() With {.Name = "NotesIndicator", .Location = New System.Drawing.Point(240, 5), .Size = New System.Drawing.Size(25, 25), .Visible = False}
            Me.txtNumDoc = New System.Windows.Forms.TextBox()
            Me.lbl_num_doc = New System.Windows.Forms.Label()
            Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
            Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
            CType(Me.dgvDetailGrid, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.pnlTitles, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.pnlTitles.SuspendLayout()
            CType(Me.pic_exhaustive, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'dgvDetailGrid
            '
            Me.dgvDetailGrid.AllowUserToAddRows = False
            Me.dgvDetailGrid.AllowUserToDeleteRows = False
            Me.dgvDetailGrid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(239, Byte), Integer))
            Me.dgvDetailGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
            DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
            DataGridViewCellStyle1.Font = New System.Drawing.Font("", 8.25!)
            DataGridViewCellStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
            DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
            DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
            DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
            Me.dgvDetailGrid.DefaultCellStyle = DataGridViewCellStyle1
            Me.dgvDetailGrid.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.dgvDetailGrid.Location = New System.Drawing.Point(0, 133)
            Me.dgvDetailGrid.MinimumSize = New System.Drawing.Size(0, 25)
            Me.dgvDetailGrid.MultiSelect = False
            Me.dgvDetailGrid.Name = "dgvDetailGrid"
            Me.dgvDetailGrid.ReadOnly = True
            Me.dgvDetailGrid.ScrollBars = System.Windows.Forms.ScrollBars.None
            Me.dgvDetailGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
            Me.dgvDetailGrid.ShowEditingIcon = False
            Me.dgvDetailGrid.Size = New System.Drawing.Size(745, 25)
            Me.dgvDetailGrid.TabIndex = 3
            '
            'pnlTitles
            '
            Me.pnlTitles.Controls.Add(Me.lbl_titulo_general)
            Me.pnlTitles.Controls.Add(Me.pic_exhaustive)
            Me.pnlTitles.Controls.Add(Me.NotesIndicator)
            Me.pnlTitles.Controls.Add(Me.txtNumDoc)
            Me.pnlTitles.Controls.Add(Me.lbl_num_doc)
            Me.pnlTitles.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlTitles.Location = New System.Drawing.Point(0, 0)
            Me.pnlTitles.Name = "Titles44820"
            Me.pnlTitles.Size = New System.Drawing.Size(792, 31)
            Me.pnlTitles.TabIndex = 0
            '
            'lbl_titulo_general
            '
            Me.lbl_titulo_general.AutoSize = True
            Me.lbl_titulo_general.Location = New System.Drawing.Point(243, 3)
            Me.lbl_titulo_general.Name = "lbl_titulo_general"
            Me.lbl_titulo_general.Size = New System.Drawing.Size(0, 13)
            Me.lbl_titulo_general.TabIndex = 7
            '
            'pic_exhaustive
            '
            Me.pic_exhaustive.Image = My.Resources.pri_img_exaustivo
            Me.pic_exhaustive.Location = New System.Drawing.Point(210, 5)
            Me.pic_exhaustive.Name = "pic_exhaustive"
            Me.pic_exhaustive.Size = New System.Drawing.Size(27, 25)
            Me.pic_exhaustive.TabIndex = 6
            Me.pic_exhaustive.TabStop = False
            Me.pic_exhaustive.Visible = False
            '
            'txtNumDoc
            '
            Me.txtNumDoc.Location = New System.Drawing.Point(148, 7)
            Me.txtNumDoc.Name = "txtNumDoc"
            Me.txtNumDoc.Size = New System.Drawing.Size(56, 21)
            Me.txtNumDoc.TabIndex = 4
            '
            'lbl_num_doc
            '
            Me.lbl_num_doc.AutoSize = True
            Me.lbl_num_doc.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.lbl_num_doc.Location = New System.Drawing.Point(12, 10)
            Me.lbl_num_doc.Name = "lbl_num_doc"
            Me.lbl_num_doc.Size = New System.Drawing.Size(137, 14)
            Me.lbl_num_doc.TabIndex = 5
            Me.lbl_num_doc.Text = "Número de documento:"
            '
            'LayoutControl1
            '
            Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.LayoutControl1.Location = New System.Drawing.Point(0, 31)
            Me.LayoutControl1.Name = "LayoutControl1"
            Me.LayoutControl1.OptionsView.UseDefaultDragAndDropRendering = False
            Me.LayoutControl1.Root = Me.Root
            Me.LayoutControl1.Size = New System.Drawing.Size(792, 548)
            Me.LayoutControl1.TabIndex = 6
            Me.LayoutControl1.Text = "LayoutControl1"
            '
            'Root
            '
            Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
            Me.Root.GroupBordersVisible = False
            Me.Root.Name = "Root"
            Me.Root.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
            Me.Root.Size = New System.Drawing.Size(792, 548)
            Me.Root.TextVisible = False
            '
            'CTRL_BookCapture
            '
            Me.Controls.Add(Me.LayoutControl1)
            Me.Controls.Add(Me.pnlTitles)
            Me.Name = "CTRL_BookCapture"
            Me.Size = New System.Drawing.Size(792, 579)
            CType(Me.dgvDetailGrid, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.pnlTitles, System.ComponentModel.ISupportInitialize).EndInit()
            Me.pnlTitles.ResumeLayout(False)
            Me.pnlTitles.PerformLayout()
            CType(Me.pic_exhaustive, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)

        End Sub

    End Class
End Namespace
