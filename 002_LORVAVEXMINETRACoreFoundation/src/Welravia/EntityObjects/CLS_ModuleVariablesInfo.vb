Imports LORVAVEX.EVRERA.Framework.Infrastructure.Enums
Namespace Welravia.EntityObjects

    ''' <summary>
    ''' The attributes set what a property grid shows. DisplayName, Category and Description are the
    ''' Spanish texts users see, and Browsable(True) keeps each property visible.
    ''' </summary>
    Public Class CLS_ModuleVariablesInfo
        ''' <summary>
        ''' ModuleName is an auto-implemented String, so it is Nothing until assigned, and it pairs
        ''' with FieldName.ModuleName, the MODULE_NAME column. Bindable(False) and DesignOnly(False)
        ''' leave it unmarked for designer data binding but present at run time, and ReadOnly(False)
        ''' lets the grid edit it. The same attribute set repeats on every property below.
        ''' </summary>
        <System.ComponentModel.Browsable(True)> _
        <System.ComponentModel.Bindable(False)> _
        <System.ComponentModel.DesignOnly(False)> _
        <System.ComponentModel.DisplayName("Nombre del Modulo")> _
        <System.ComponentModel.Category("Datos")> _
        <System.ComponentModel.Description("Indica el nombre del modulo de minetra.")> _
        <System.ComponentModel.ReadOnly(False)> _
        Public Property ModuleName() As String

        ''' <summary>
        ''' VariableName pairs with the VAR_NAME column. Because the grid allows edits and the
        ''' setter has no check, it can be changed to empty text or Nothing.
        ''' </summary>
        <System.ComponentModel.Browsable(True)> _
        <System.ComponentModel.Bindable(False)> _
        <System.ComponentModel.DesignOnly(False)> _
        <System.ComponentModel.DisplayName("Nombre de Variable")> _
        <System.ComponentModel.Category("Datos")> _
        <System.ComponentModel.Description("Indica el nombre de la variable para minetra.")> _
        <System.ComponentModel.ReadOnly(False)> _
        Public Property VariableName() As String

        ''' <summary>
        ''' Description maps to VAR_DESC and shares the Datos category with the other text fields. A
        ''' categorized grid therefore lists it beside them, while CreateDate sits alone under
        ''' Fecha.
        ''' </summary>
        <System.ComponentModel.Browsable(True)> _
        <System.ComponentModel.Bindable(False)> _
        <System.ComponentModel.DesignOnly(False)> _
        <System.ComponentModel.DisplayName("Descripcion")> _
        <System.ComponentModel.Category("Datos")> _
        <System.ComponentModel.Description("Indica la descripcion de la variable.")> _
        <System.ComponentModel.ReadOnly(False)> _
        Public Property Description() As String

        ''' <summary>
        ''' Type holds the data type as plain text under VAR_TYPE, not as a System.Type. The grid
        ''' edits it as a free string, and no value is checked against any list of types.
        ''' </summary>
        <System.ComponentModel.Browsable(True)> _
        <System.ComponentModel.Bindable(False)> _
        <System.ComponentModel.DesignOnly(False)> _
        <System.ComponentModel.DisplayName("Tipo de dato")> _
        <System.ComponentModel.Category("Datos")> _
        <System.ComponentModel.Description("Indica el tipo de dato de la variable de minetra.")> _
        <System.ComponentModel.ReadOnly(False)> _
        Public Property Type() As String

        ''' <summary>
        ''' This has no default, so it stays DateTime.MinValue until set.
        ''' </summary>
        <System.ComponentModel.Browsable(True)> _
        <System.ComponentModel.Bindable(False)> _
        <System.ComponentModel.DesignOnly(False)> _
        <System.ComponentModel.DisplayName("Fecha de creacion")> _
        <System.ComponentModel.Category("Fecha")> _
        <System.ComponentModel.Description("indica la fecha de creacion del regitro.")> _
        <System.ComponentModel.ReadOnly(False)> _
        Public Property CreateDate() As DateTime

        ''' <summary>
        ''' Mode maps to VAR_MODE and is also a free String. The grid text speaks of input or
        ''' output, but the property accepts any text, so code reading it must handle other values
        ''' and Nothing.
        ''' </summary>
        <System.ComponentModel.Browsable(True)> _
        <System.ComponentModel.Bindable(False)> _
        <System.ComponentModel.DesignOnly(False)> _
        <System.ComponentModel.DisplayName("Modalidad")> _
        <System.ComponentModel.Category("Datos")> _
        <System.ComponentModel.Description("Indica si l a variable es de entrada o salida")> _
        <System.ComponentModel.ReadOnly(False)> _
        Public Property Mode() As String

        ''' <summary>
        ''' These are the upper-case column names used to load and save the record.
        ''' </summary>
        Class FieldName : Public Const ModuleName As String = "MODULE_NAME" : Public Const VariableName As String = "VAR_NAME" : Public Const Description As String = "VAR_DESC" : Public Const Type As String = "VAR_TYPE" : Public Const CreateDate As String = "CREATE_DATE" : Public Const Mode As String = "VAR_MODE" : End Class
    End Class

End Namespace
