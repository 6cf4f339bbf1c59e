' What the pieces xEBW100010.vb, .MenuRibbonCopy.vb and .BackgroundResponse.vb call (the wizard that copies the menu and the
' ribbon of this project into the projects chosen): its constructor, the events it joins, and the step names, texts
' and column names that its three pieces share. The step names are those that Response (xEBW100010.BackgroundResponse.vb) answers.
Partial Public Class xEBW100010

    ' Steps that the background work (LoadMenus, DoWork_Sabe) sends to Response.
    Private Const STR_GRIDVIEW As String = "ShowSplash"
    Private Const STR_FINISHED As String = "HideSplash"
    Private Const STR_GRIDVIEW3 As String = "lchkPlans_1"
    Private Const STR_GRIDVIEW4 As String = "lchkGroups_1"
    Private Const STR_INHIBIT_CTRL As String = "lchkPlans_0"
    Private Const STR_RESTORE_CTRL As String = "END-WAY"
    Private Const STR_DEF_CELL2 As String = "END"
    Private Const STR_DEF_CELL_ERROR As String = "failed-identifi"

    ' The state written into the summary's ESTADO column, and the texts of the messages.
    Private Const STR_MENU_OK As String = "Terminado"
    Private Const STR_MENU_ERROR As String = "Terminado con errores"
    Private Const STR_WINDOWCAPTION As String = "Copia de menús y ribbon"
    Private Const msg_ErrorGeneral As String = "Ocurrió un error. Detalle: {0}"
    Private Const msg_ErrorProjectList As String = "Error al cargar la lista de proyectos. Detalle: {0}"

    ' Columns of the project list (cmbListaProyectos), beside ID_PROYECTO.
    Private Const col_ProjectsConfig As String = "PROYECTO"
    Private Const col_ProjectsVersion As String = "VERSION"

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        AddHandler Load, AddressOf OnEBW100010_Load
        AddHandler WizardControl.NextClick, AddressOf OnWizard_CommandButtonClick
        AddHandler WizardControl.PrevClick, AddressOf OnWizard_CommandButtonBack
    End Sub

End Class
