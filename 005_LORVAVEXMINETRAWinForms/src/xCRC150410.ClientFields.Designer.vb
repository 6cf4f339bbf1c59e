Partial Class xCRC150410
    Inherits MinetraGeneralXtraForm

    Friend WithEvents txtName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtCustNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Group_properties As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents layout_company_name As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents layout_rfc As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents newLayout_account_name As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents new_layout_number As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents mLayoutAddress1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents mLayoutAddress2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents layout_status As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents layoutLookup As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents toolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents btnNewCrMt As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNewCrAcc As System.Windows.Forms.ToolStripButton
    Friend WithEvents group_business As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents txtFiscal As DevExpress.XtraEditors.TextEdit
    Friend WithEvents layout_fiscal As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents luMarketSegment As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lupRates As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents txtTaxRegistry As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lup_maduray As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents layout_segment As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents layout_rate As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents layout_maduray As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents layout_lookuprates As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lupCountry As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents layout_contry As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents prilaza_visible As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents CheckEdit_is_visible As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents lupExecutives As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents layout_user As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnClient As DevExpress.XtraBars.BarLargeButtonItem

    Private _clientId As Integer
    Private _dtCoreBusiness As System.Data.DataTable
    Private _dtCountry As System.Data.DataTable
    Private _dtState As System.Data.DataTable
    Private _dtExecutives As System.Data.DataTable
    Private _dtMarketSegment As System.Data.DataTable
    Private _dtStatus As System.Data.DataTable
    Private _additionalBooks As System.Collections.Generic.List(Of Global.LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects.CLS_CustomerAdditionalInfo)

    Public Property ClientId As Integer
        Get
            Return _clientId
        End Get
        Set(value As Integer)
            _clientId = value
        End Set
    End Property

    Public Property dtCoreBusiness As System.Data.DataTable
        Get
            Return _dtCoreBusiness
        End Get
        Set(value As System.Data.DataTable)
            _dtCoreBusiness = value
        End Set
    End Property

    Public Property dtCountry As System.Data.DataTable
        Get
            Return _dtCountry
        End Get
        Set(value As System.Data.DataTable)
            _dtCountry = value
        End Set
    End Property

    Public Property dtState As System.Data.DataTable
        Get
            Return _dtState
        End Get
        Set(value As System.Data.DataTable)
            _dtState = value
        End Set
    End Property

    Public Property dtExecutives As System.Data.DataTable
        Get
            Return _dtExecutives
        End Get
        Set(value As System.Data.DataTable)
            _dtExecutives = value
        End Set
    End Property

    Public Property dtMarketSegment As System.Data.DataTable
        Get
            Return _dtMarketSegment
        End Get
        Set(value As System.Data.DataTable)
            _dtMarketSegment = value
        End Set
    End Property

    Public Property dtStatus As System.Data.DataTable
        Get
            Return _dtStatus
        End Get
        Set(value As System.Data.DataTable)
            _dtStatus = value
        End Set
    End Property

    Public Property AdditionalBooks As System.Collections.Generic.List(Of Global.LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects.CLS_CustomerAdditionalInfo)
        Get
            Return _additionalBooks
        End Get
        Set(value As System.Collections.Generic.List(Of Global.LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects.CLS_CustomerAdditionalInfo))
            _additionalBooks = value
        End Set
    End Property
End Class
