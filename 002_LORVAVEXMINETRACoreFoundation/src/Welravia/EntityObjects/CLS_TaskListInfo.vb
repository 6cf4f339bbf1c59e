' Holds one task list as a plain data object: its code, name, description, enabled flag, creation
' date and user, current step and silent-mode flag. The nested FieldName constants give the column
' name for each value. For Id, Name, EnabledStatus, CreationDate, CreationUser, CurrentStep and
' IsSilenceMode, that column name differs from the property name. Component-model attributes on
' every property describe it to property grids and data binding, under Spanish display names.
Imports System.ComponentModel

Namespace Welravia.EntityObjects

    Public Class CLS_TaskListInfo

        ''' <summary>
        ''' Assigns the auto-property backing fields directly, so the string properties start as
        ''' empty strings rather than Nothing. Id and CurrentStep stay 0, EnabledStatus stays False
        ''' and CreationDate keeps the default Date value.
        ''' </summary>
        Public Sub New()
            Me._Code = String.Empty
            Me._Name = String.Empty
            Me._Description = String.Empty
            Me._CreationUser = String.Empty
            Me._IsSilenceMode = False
        End Sub

        ''' <summary>
        ''' Column-name strings kept separate from the property names, so any mapping of records
        ''' must use these constants rather than reflecting property names. For example, the Name
        ''' property pairs with TaskList_Name and CreationDate with Create_Date.
        ''' </summary>
        Public Class FieldName
            Public Const Id As String = "TaskList_Id"
            Public Const Code As String = "Code"
            Public Const Name As String = "TaskList_Name"
            Public Const Description As String = "Description"
            Public Const EnabledStatus As String = "Enabled_Status"
            Public Const CreationDate As String = "Create_Date"
            Public Const CreationUser As String = "Create_User"
            Public Const CurrentStep As String = "Current_Step"
            Public Const IsSilenceMode As String = "Silence_Mode"
        End Class

        ''' <summary>
        ''' ReadOnly(True), here and on every other property, only makes grids and designers show
        ''' the value as read-only. The setter stays public, and code can still assign it.
        ''' </summary>
        <Browsable(True)> _
        <Description("Indica el id de la lista de tareas")> _
        <Category("Data")> _
        <[ReadOnly](True)> _
        <DisplayName("Id")> _
        <Bindable(True)> _
        <DesignOnly(False)> _
        Public Property Id() As Integer
        <Browsable(True)> _
        <Description("Indica la clave de la tarea")> _
        <Category("Data")> _
         <[ReadOnly](True)> _
         <DisplayName("Clave")> _
         <Bindable(True)> _
         <DesignOnly(False)> _
        Public Property Code() As String
        <Browsable(True)> _
        <Description("Indica el nombre de la lista de tareas")> _
        <Category("Data")> _
         <[ReadOnly](True)> _
         <DisplayName("Nombre")> _
         <Bindable(True)> _
         <DesignOnly(False)> _
         Public Property Name() As String
        <Browsable(True)> _
        <Description("Indica la descripción de la lista de tareas")> _
        <Category("Data")> _
        <[ReadOnly](True)> _
        <DisplayName("Descripcion")> _
        <Bindable(True)> _
        <DesignOnly(False)> _
         Public Property Description() As String
        <Browsable(True)> _
        <Description("Indica si la lista está habilitada o deshabilitada")> _
        <Category("Data")> _
         <[ReadOnly](True)> _
         <DisplayName("Activa")> _
         <Bindable(True)> _
         <DesignOnly(False)> _
         Public Property EnabledStatus() As Boolean
        <Browsable(True)> _
        <Description("Indica la fecha de creación de la lista de tareas")> _
        <Category("Data")> _
        <[ReadOnly](True)> _
        <DisplayName("FechaCreacion")> _
        <Bindable(True)> _
        <DesignOnly(False)> _
         Public Property CreationDate() As Date
        <Browsable(True)> _
        <Description("Indica el usuario que creó la lista de tareas")> _
        <Category("Data")> _
         <[ReadOnly](True)> _
         <DisplayName("UsuarioCreacion")> _
         <Bindable(True)> _
         <DesignOnly(False)> _
         Public Property CreationUser() As String
        ''' <summary>
        ''' Holds a bare step number; this class does not check it against any range.
        ''' </summary>
        <Browsable(True)> _
        <Description("Indica el paso en el cual se encuentra la ejecución de la lista de tareas")> _
        <Category("Data")> _
        <[ReadOnly](True)> _
        <DisplayName("PasoActual")> _
        <Bindable(True)> _
        <DesignOnly(False)> _
         Public Property CurrentStep() As Integer
        ''' <summary>
        ''' DisplayName text is kept exactly as written, because it is the caption that property
        ''' grids and bound views show for this value.
        ''' </summary>
        <Browsable(True)> _
        <Description("Indica si la lista de tareas debe ejecutarse sin la pantalla de interacción con el usuario.")> _
        <Category("Data")> _
         <[ReadOnly](True)> _
         <DisplayName("ModoSilecionso")> _
         <Bindable(True)> _
         <DesignOnly(False)> _
         Public Property IsSilenceMode() As Boolean
    End Class


End Namespace
