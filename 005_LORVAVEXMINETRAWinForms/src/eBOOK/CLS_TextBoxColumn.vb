' Defines a text column for a DataGrid that keeps its settings as string flags ("SI", "NO",
' "VALOR_DEFECTO") and offers a context menu to hide, delete or edit it. addColumn must run first:
' it stores the grid and header panel that the later menu actions use, and sets MappingName to ID,
' the key that the properties and delete code look up. ShowMenu records the click point so the
' Propiedades item opens the modal properties form there. When the form closes, its header text
' and width are copied back into the grid. In view mode, deletion is not offered and the form's
' fields are disabled.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook

Namespace eBook
Public Class CLS_TextBoxColumn : Inherits CLS_GridColumnBase

  Public Sub New(ByVal esVista As Boolean)
    MyBase.New()
    Me.m_esVista = esVista
    Obligatorio = "VALOR_DEFECTO"
    Me.Width = 110
    Oculto = "NO"
    SoloLectura = "NO"
    Relacional = "VALOR_DEFECTO"
    Longitud = 50
    WebService = String.Empty
    Duplicado = "VALOR_DEFECTO"
    Multiple = "VALOR_DEFECTO"
    Formula = String.Empty
    Documentacion = String.Empty
    ValidacionEspecial = String.Empty
    FuncionEspecial = String.Empty
    FuncionAutomatica = "NO"
    LinkaVista = 0
    CambiaLongitud = False
    DefValue = String.Empty
    ' Ocultar is added first, so MenuItems(0) on the next line always refers to it.
    Me.mnuContexto.MenuItems.Add("Ocultar", AddressOf Me.OcultaColumnas)
    Me.mnuContexto.MenuItems(0).DefaultItem = True
    ' In view mode the menu is just Ocultar, a separator and Propiedades.
    If Not (Me.m_esVista) Then Me.mnuContexto.MenuItems.Add("Borrar", AddressOf Me.BorrarElemento)
    Me.mnuContexto.MenuItems.Add("-")
    Me.mnuContexto.MenuItems.Add("Propiedades", AddressOf Me.MenuClick_Propiedades)
  End Sub

  ''' <summary>
  ''' Raised only after the column has been removed from the data source, so handlers see it gone.
  ''' </summary>
  Public Event BorrarClick(ByVal Sender As Object, ByVal E As EventArgs)

  Private dgGrid As System.Windows.Forms.DataGrid
  Private pnlEncabezado As System.Windows.Forms.Control
  Private mnuContexto As New ContextMenu()
  ''' <summary>
  ''' Set by ShowMenu and read by MenuClick_Propiedades, so the properties form opens near where the
  ''' menu was shown.
  ''' </summary>
  Private ubicacionMenu As Point
#Region "Asignar ID"
  ''' <summary>
  ''' When True, the Borrar item is left out and every properties-form field is disabled.
  ''' </summary>
  Private m_esVista As Boolean

  Private panelNumero As Windows.Forms.Control
  Public WriteOnly Property PnlNumero() As System.Windows.Forms.Control
    Set(ByVal Value As System.Windows.Forms.Control)
      panelNumero = Value
    End Set
  End Property


  Private m_idMaximo As Integer
  Public Property idMaximo() As Integer
    Get
      Return m_idMaximo
    End Get
    Set(ByVal Value As Integer)
      m_idMaximo = Value
    End Set
  End Property


  Private m_fromToolbar As Boolean
  Public Property FromToolbar() As Boolean
    Get
      Return m_fromToolbar
    End Get
    Set(ByVal Value As Boolean)
      m_fromToolbar = Value
    End Set
  End Property


  Private m_cambiaLongitud As Boolean
  Public Property CambiaLongitud() As Boolean
    Get
      Return m_cambiaLongitud
    End Get
    Set(ByVal Value As Boolean)
      m_cambiaLongitud = Value
    End Set
  End Property

#End Region

#Region "addColumn"
  ''' <summary>
  ''' Agrega una columna a un Datagrid
  ''' </summary>
  ''' <param name="DataGrid">Datagrid donde es necesario crear la columna</param>
  ''' <param name="PanelEncabezado">Panel donde es necesario escribir el nombre de la columna</param>
  ''' <remarks>Asigna un ID consecutivo dependiendo del tablestyle</remarks>
  ''' <history>25.Jul.2007 Para que asigne correctamente los ids.</history>
  Public Sub addColumn(ByVal DataGrid As DataGrid, ByVal PanelEncabezado As Windows.Forms.Control)
    Try
      Dim tabla As New System.Windows.Forms.DataGridTableStyle()
      dgGrid = DataGrid
      pnlEncabezado = PanelEncabezado
      ' An unnamed column gets default names from idMaximo, and TabIndex is derived from ID; for
      ' example, idMaximo 3 and ID 2 give "Columna_3" and TabIndex 8.
      If Descripcion = String.Empty Then
        Descripcion = "Columna_" & m_idMaximo
        TabIndex = ID * 4
        Nombre = "Columna_" & m_idMaximo
      End If
      ' GridColumnStyles(ID.ToString) and Columns.Remove(ID.ToString) rely on this mapping name
      ' matching the ID.
      MappingName = ID
      ' The width default is applied before the hidden check, so a hidden column still ends up at
      ' width 0.
      If Me.Width = 0 Then Me.Width = 110

      If Descripcion = String.Empty Then
        HeaderText = "Columna_" & ID
      Else
        HeaderText = Descripcion.Trim
      End If

      NullText = String.Empty
      If Oculto = "SI" Then Me.Width = 0
      dgGrid.Refresh()
    Catch ex As Exception
      MessageBox.Show("Error en " & ex.TargetSite.Name & " : " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub

#End Region
#Region "showMenu"
  ''' <summary>
  ''' Muestra el menú de propiedades del textbox
  ''' </summary>
  ''' <param name="Datagrid">DataGrid al que pertenece la columna</param>
  ''' <param name="Location">Ubicación a la cual se quiere desplegar el menú del textbox</param>
  Public Sub ShowMenu(ByVal Datagrid As DataGrid, ByVal Location As Point)
    ubicacionMenu = Location
    mnuContexto.Show(Datagrid, Location)
  End Sub

#End Region

#Region "MuestraPropiedades"
  ''' <summary>
  ''' Permite mostrar la ventana de propiedades del textBox
  ''' </summary>
  Public Sub MuestraPropiedades(ByVal Location As Point)
    Try
      Using frmPropiedades As New FrmPropiedades(Me, pnlEncabezado, dgGrid)
      ' Moves the form 250 pixels above the click point, which is then converted from grid
      ' coordinates to screen coordinates.
      Location.Y = Location.Y - 250
      With frmPropiedades
        .esVista = Me.m_esVista
        .Location = dgGrid.PointToScreen(Location)
        .PnlParaNumero = Me.panelNumero
        If (Me.m_esVista) Then
          .deshabilitaTodoslosCampos()
        End If
        .ShowDialog()
        ' Assumes the column lives in the grid's first table style. A missing style or a dgGrid
        ' never set by addColumn throws, and the Catch reports it.
        dgGrid.TableStyles(0).GridColumnStyles(ID.ToString).HeaderText = Descripcion
        dgGrid.TableStyles(0).GridColumnStyles(ID.ToString).Width = Width
        dgGrid.Refresh()
      End With
      End Using
    Catch ex As Exception
      MessageBox.Show("Error en " & ex.TargetSite.Name & " : " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub
#End Region
  ''' <summary>
  ''' Oculta una columna
  ''' </summary>
  ''' <history>Jul.19.2007 Creado</history>
  Public Sub OcultaColumna()
    Me.Width = 0
    Oculto = "SI"
  End Sub

  ''' <summary>
  ''' Muestra una columna
  ''' </summary>
  ''' <history>Jul.19.2007 Creado</history>
  Public Sub MuestraColumna()
    ' Only a zero width is reset to 110, so a column that still has a width keeps it.
    If Me.Width = 0 Then Me.Width = 110
    Oculto = "NO"
  End Sub

#Region "Eventos MenuClicks"
  ''' <summary>Elimina la columna</summary>
  Private Sub BorrarElemento(ByVal sender As System.Object, ByVal e As System.EventArgs)
    ' Columns with a nonzero ID_Datos ask for confirmation; columns with ID_Datos 0 are removed
    ' without asking.
    If ID_Datos <> 0 Then
      If MessageBox.Show("Está seguro que desea eliminar la columna?", "Eliminar columna", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
        ' DataSource is used late-bound, so it must expose a Columns collection that removes by
        ' name, as a DataTable does.
        Me.dgGrid.DataSource.Columns.Remove(ID.ToString)
        RaiseEvent BorrarClick(Me, e)
      End If
    Else
      Me.dgGrid.DataSource.Columns.Remove(ID.ToString)
      RaiseEvent BorrarClick(Me, e)
    End If
  End Sub
  ''' <summary>Despliega el menú de propiedades del textbox</summary>
  Private Sub MenuClick_Propiedades(ByVal sender As System.Object, ByVal e As System.EventArgs)
    MuestraPropiedades(ubicacionMenu)
  End Sub


  ''' <summary>
  ''' Oculta la columna actualmente seleccionada
  ''' </summary>
  Private Sub OcultaColumnas(ByVal sender As System.Object, ByVal e As System.EventArgs)
    OcultaColumna()
  End Sub

#End Region

End Class
End Namespace
