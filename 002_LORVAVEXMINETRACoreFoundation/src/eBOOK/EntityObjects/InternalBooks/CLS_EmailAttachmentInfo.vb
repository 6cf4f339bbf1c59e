' Describes one email attachment record as four properties. Their System.ComponentModel attributes
' affect only designer and binding tools such as a PropertyGrid; they do not stop code from
' setting the values. The nested FieldName class supplies a text key for each item.
Imports System.ComponentModel

Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_EmailAttachmentInfo
    Public Enum eAttachmentType
        None
        Report
    End Enum

#Region "Atributos"
    Private _Id As Integer

    ''' <summary>
    ''' ReadOnly is bracketed because it is a VB keyword. Browsable(False) hides Id from a property
    ''' grid, and neither attribute prevents code from assigning it.
    ''' </summary>
    <[ReadOnly](True)> _
    <Bindable(False)> _
    <Browsable(False)> _
    <DesignOnly(False)> _
    <Category("Datos")> _
    <System.ComponentModel.Description("Indicates the control's id assigned in database.")> _
    Public Property Id() As Integer
        Get
            Return Me._Id
        End Get
        Set(ByVal value As Integer)
            Me._Id = value
        End Set
    End Property
    Private _TemplateId As Integer

    <Bindable(False)> _
    <[ReadOnly](True)> _
    <Browsable(False)> _
    <DesignOnly(False)> _
    <Category("Datos")> _
    <System.ComponentModel.Description("Indicates the number id of the template assigned.")> _
    Public Property TemplateId() As Integer
        Get
            Return _TemplateId
        End Get
        Set(ByVal value As Integer)
            _TemplateId = value
        End Set
    End Property

    Private _ContentId As Integer
    ''' <summary>
    ''' ContentId and FileName are the only properties here marked Browsable(True) with
    ''' ReadOnly(False), so they are the two that a property grid shows as editable.
    ''' </summary>
    <Bindable(False)> _
    <Browsable(True)> _
    <[ReadOnly](False)> _
    <DesignOnly(False)> _
    <Category("Datos")> _
    <System.ComponentModel.Description("Indica el nombre de la pestaña de encabezado.")> _
    Public Property ContentId() As Integer
        Get
            Return Me._ContentId
        End Get
        Set(ByVal value As Integer)
            Me._ContentId = value
        End Set
    End Property

    ''' <summary>
    ''' FileName starts as String.Empty, while the integer fields start at 0.
    ''' </summary>
    Private _FileName As String = String.Empty

    <Bindable(False)> _
    <Browsable(True)> _
    <[ReadOnly](False)> _
    <DesignOnly(False)> _
    <Category("Datos")> _
    <System.ComponentModel.Description("Indica la descripción larga de la página de encabezado.")> _
    Public Property FileName() As String
        Get
            Return Me._FileName
        End Get
        Set(ByVal value As String)
            Me._FileName = value
        End Set
    End Property


#End Region

#Region "Inner Class"
    Public Class FieldName

        Public Const Id As String = "num_doc"
        Public Const TemplateId As String = "TemplateId"
        Public Const AttachmentType As String = "AttachmentType"
        Public Const ContentId As String = "ContentId"
        Public Const FileName As String = "FileName"

    End Class
#End Region

End Class
End Namespace
