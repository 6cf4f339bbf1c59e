Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms.Welravia
Imports LORVAVEX.EVRERA.Forms.Generic

Namespace Welravia
''' <summary>
''' Viewer for one scheduled task's log. Each entry becomes one text line in LstVisor.
''' </summary>
Public Class SC280020
    Inherits FRM_EBook_Grl1


#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

#Region " Constructor de Clases "

#End Region

#Region " Atributos de Propiedades "

    ''' <summary>
    ''' Stays 0 if never set, and that 0 is what gets passed to GetLogMain.
    ''' </summary>
    Private m_TaskList_Id As Integer

#End Region

#Region " Definición de Propiedades "

    ''' <summary>
    ''' Set this before the form is shown. The Load handler reads it only once, so a later change
    ''' does not refresh the list.
    ''' </summary>
    Public Property TaskList_Id() As Integer
        Get
            Return m_TaskList_Id
        End Get
        Set(ByVal Value As Integer)
            m_TaskList_Id = Value
        End Set
    End Property

#End Region

#Region " Manejo de Eventos "
    '******************************************************************
    ' Fecha        : 20/10/2006
    ' Modificación : 29/11/2010
    ' Procedimiento: Private Sub SC280020_Load
    ' Descripción  : Este procedimiento se carga al momento de que inicia la forma.
    '******************************************************************
    Private Sub SC280020_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Inicializamos los componentes del formulario
        InicializarForma()
    End Sub
#End Region

#Region " Manejo de Procedimientos y Funciones "
    '******************************************************************
    ' Fecha        : 20/10/2006
    ' Modificación : 29/11/2010
    ' Procedimiento: Private Sub InicializarForma
    ' Descripción  : Este procedimiento inicializa los componestes del formulario.
    '******************************************************************
    Private Sub InicializarForma()
        'Definimos las variables a utilizar
        Dim Logs As DataTable
        ' Select uses no filter and takes current rows only, sorted by the event date (id) descending so the
        ' newest entry is listed first. A Nothing table leaves the list empty.
        Dim Registro As DataRow

        'Obtenemos los log de la tarea programada 
        Logs = CLS_TaskList.GetLogMain(m_TaskList_Id)

        'Verificamos si existe algun log de la tarea programada 
        If Not Logs Is Nothing Then
            'Asignamos a la variable la selección de los registros
            For Each Registro In Logs.Select(String.Empty, "id DESC", DataViewRowState.CurrentRows)
                'Obtenemos el Msg del log 
                Dim Msg As String = Registro("st1").ToString().Trim()
                'Obtenemos la fecha en la que se genero el log 
                Dim Fch As String = Format$(Registro("id"), "dd-MM-yyyy HH:mm:ss")
                'Obtenemos el tipo de log 
                Dim Observ As String = "Fecha: " + Registro("st2").ToString().Trim()

                'Agregamos a lista donde se visualizan los Logs
                LstVisor.Items.Add(String.Format("{0} {1} {2}", Fch, Msg, Observ))
            Next
        End If

    End Sub
#End Region

End Class
End Namespace
