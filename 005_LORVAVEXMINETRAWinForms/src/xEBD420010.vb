' A DevExpress ribbon form that lists a caller-supplied DataTable in a grid and hands back the
' chosen row's group id through m_IdGrupoSelect. The caller sets dtWFS, TipoCiclo and Iniciales
' before showing the form, because Load reads them to bind the grid and pick which columns are
' visible and how rows are sorted. The selection button, the Enter key and a double-click all lead
' to btnSeleccionar_ItemClick, which stores the focused row's id and closes the form.
Imports DevExpress.XtraBars

Public Class xEBD420010

    Private m_Subset As New eBOOK.CLS_Subset
    Private m_CicloBAL As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_CicloDeFirmasBAL

    ''' <summary>
    ''' Must be assigned before Load; if it is Nothing or has no rows, the grid is left without a
    ''' data source.
    ''' </summary>
    Public dtWFS As DataTable = Nothing

    Private m_IdGrupo As Integer

    Sub New()

        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub
    Public Property CicloDeFirmas() As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo

    Public Property Iniciales() As String

    Public Property CicloId() As Integer


    Public Property TipoFirma() As Integer

    Public Property TipoCiclo() As Integer


    Public Property GrupoId() As Integer

    ''' <summary>
    ''' The caller reads this after the form closes; if nothing was selected it keeps its previous
    ''' value, which is 0 unless the caller set it.
    ''' </summary>
    Public Property m_IdGrupoSelect As Integer


    Private Sub xEBOOKDC_ModificacionFirmasRibbon_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UserNameBarStaticItem.Caption = Iniciales
        FormNameBarStaticItem.Caption = Me.Name

        ' Columns are addressed by index, so their designer order matters: cycle type 2 shows
        ' column 3 sorted by NomGrupo, and any other type shows columns 2 and 3 sorted by
        ' DesTipoFirma.
        If TipoCiclo = 2 Then
            Me.GridView_DifusionConfiguracion.Columns(1).Visible = False
            Me.GridView_DifusionConfiguracion.Columns(3).Visible = True
            Me.GridView_DifusionConfiguracion.Columns("NomGrupo").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
        Else
            Me.RibbonPage1.Text = "Firmar"
            Me.GridView_DifusionConfiguracion.Columns(0).Visible = False
            Me.GridView_DifusionConfiguracion.Columns(1).Visible = False
            Me.GridView_DifusionConfiguracion.Columns(2).Visible = True
            Me.GridView_DifusionConfiguracion.Columns(3).Visible = True
            Me.GridView_DifusionConfiguracion.Columns("DesTipoFirma").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending

        End If


        If Not dtWFS Is Nothing Then
            If dtWFS.Rows.Count > 0 Then

                Me.GridControl_DifusionConfiguracion.DataSource = dtWFS


            End If

        End If


    End Sub

    Private Sub btnSeleccionar_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSeleccionar.ItemClick

        Try

            ' If the cell holds DBNull, CInt throws, the Catch shows the message, and the form
            ' stays open.
            Dim IdTmp As Integer = CInt(Me.GridView_DifusionConfiguracion.GetFocusedRowCellValue(Me.GridColumn13))

            Me.m_IdGrupoSelect = IdTmp

            Me.Close()
        Catch ex As Exception
            MessageBox.Show(String.Format("No se ha podido Seleccionar el Grupo. {0}", ex.Message), "eBook", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Try
    End Sub

    Private Sub GridControl_DifusionConfiguracion_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridControl_DifusionConfiguracion.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            ' Reuses the button's handler so that Enter selects exactly as the button does.
            Me.btnSeleccionar.PerformClick()
        End If

    End Sub

    Private Sub GridControl_DifusionConfiguracion_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GridControl_DifusionConfiguracion.MouseDoubleClick
        ' Fires for any double-click on the grid control and selects whichever row currently has
        ' focus.
        Me.btnSeleccionar.PerformClick()

    End Sub
End Class
