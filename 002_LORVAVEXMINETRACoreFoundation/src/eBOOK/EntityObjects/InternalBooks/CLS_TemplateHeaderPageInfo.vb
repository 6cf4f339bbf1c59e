' Holds one header page of a template, with a nested FieldName class giving the column identifiers
' to read it by. The System.ComponentModel attributes only decide how each property shows and can
' be edited in a property grid; they do not change the stored values.
Imports System.ComponentModel

Namespace eBook.EntityObjects.InternalBooks
    ''' <summary>
    ''' Class that describes a header page of a template.
    ''' </summary>
    Public Class CLS_TemplateHeaderPageInfo

        ''' <summary>
        ''' Class that represents the identifiers of the published object in the data dictionary.
        ''' </summary>
        Public Class FieldName

            ''' <summary>
            ''' Identifier of the property that represents the Id
            ''' </summary>
            Public Const Id As String = "num_doc"
            ''' <summary>
            ''' Several keys differ from their property names: PageName, PageDescription and
            ''' PageOrder feed Name, Description and Order.
            ''' </summary>
            Public Const TemplateId As String = "TemplateId"
            Public Const PageName As String = "PageName"
            Public Const PageDescription As String = "PageDescription"
            Public Const PageOrder As String = "PageOrder"

        End Class

#Region "Properties"

        ''' <summary>
        ''' Id and TemplateId are hidden from the grid and marked read-only, so only code sets them.
        ''' </summary>
        <Browsable(False)>
        <Category("Datos")>
        <Description("Indicates the control's id assigned in database.")>
        <Bindable(False)>
        <DesignOnly(False)>
        <[ReadOnly](True)>
        Public Property Id() As Integer

        <Browsable(False)>
        <Category("Datos")>
        <Description("Indicates the number id of the template assigned.")>
        <Bindable(False)>
        <DesignOnly(False)>
        <[ReadOnly](True)>
        Public Property TemplateId() As Integer

        ''' <summary>
        ''' DefaultValue("Nombre") does not set the value; the initializer leaves it empty, so the
        ''' grid treats it as changed from the default.
        ''' </summary>
        <Browsable(True)>
        <Category("Datos")>
        <Description("Indica el nombre de la pestaña de encabezado.")>
        <Bindable(False)>
        <DesignOnly(False)>
        <[ReadOnly](False)>
        <DefaultValue("Nombre")>
        Public Property Name() As String = String.Empty

        <Browsable(True)>
        <Category("Datos")>
        <Description("Indica la descripción larga de la página de encabezado.")>
        <Bindable(False)>
        <DesignOnly(False)>
        <[ReadOnly](False)>
        <DefaultValue("Descripción")>
        Public Property Description() As String = String.Empty

        ''' <summary>
        ''' Order shows in the grid but is read-only there.
        ''' </summary>
        <Browsable(True)>
        <Category("Datos")>
        <Description("Indica el orden asignado a la página.")>
        <Bindable(False)>
        <DesignOnly(False)>
        <[ReadOnly](True)>
        <DefaultValue(0)>
        Public Property Order() As Integer


#End Region

    End Class
End Namespace
