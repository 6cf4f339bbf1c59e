' Holds one email template: name, sender, display name, subject, body, program section and its id,
' a send-via-web-service flag, and lists of file paths and recipients. The designer attributes
' give each property a Spanish label and a category for a PropertyGrid, and mark most of them
' ReadOnly there; they do not block assignment from code. MailTypes numbers the template kinds
' starting at 1. Both lists start as Nothing and must be assigned before items are added.
Imports System.ComponentModel

Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_EmailTemplateInfo
    ''' <summary>
    ''' Values start at 1, so an unset Integer 0 cast to MailTypes matches none of the named
    ''' members.
    ''' </summary>
    Public Enum MailTypes
        Minetra = 1
        Integrador = 2
        ValidaNET = 3
        ReciboNET = 4
        ' The program sections 005's mail screens name (xEBC570011, xEBC820010, xEBC820020).
        Commercial = 5
        IntegradorConfig = 6
        TrackeingInformation = 7
        Header = 8 ' named by 005 xEBC850010 (the integrator capture screen's header templates)
    End Enum

#Region "Atributos"

    Private _Id As Integer

    Public Property Id() As Integer
        Get
            Return Me._Id
        End Get
        Set(ByVal value As Integer)
            Me._Id = value
        End Set
    End Property


    Private _Name As String = String.Empty

    ''' <summary>
    ''' Name, EmailSender, DisplayName, Subject and SendViaMinetraWebService are marked
    ''' Browsable(True), so a property grid shows them under their DisplayName labels.
    ''' ReadOnly(True) keeps them uneditable in the grid.
    ''' </summary>
    <Bindable(True)> _
    <Browsable(True)> _
    <DesignOnly(False)> _
    <[ReadOnly](True)> _
    <Category("Datos")> _
    <System.ComponentModel.Description("Nombre")> _
    <System.ComponentModel.DisplayName("Nombre")> _
    Public Property Name() As String
        Get
            Return Me._Name
        End Get
        Set(ByVal value As String)
            Me._Name = value
        End Set
    End Property

    Private _EmailSender As String = String.Empty
    <Bindable(True)> _
    <Browsable(True)> _
    <DesignOnly(False)> _
    <[ReadOnly](True)> _
    <Category("Datos")> _
    <System.ComponentModel.Description("Remitente")> _
    <System.ComponentModel.DisplayName("Remitente")> _
    Public Property EmailSender() As String
        Get
            Return Me._EmailSender
        End Get
        Set(ByVal value As String)
            Me._EmailSender = value
        End Set
    End Property

    ''' <summary>
    ''' This DisplayName property is a data value. It is separate from the DisplayNameAttribute
    ''' applied to the properties in this class.
    ''' </summary>
    Private _DisplayName As String = String.Empty
    <Bindable(True)> _
    <Browsable(True)> _
    <DesignOnly(False)> _
    <[ReadOnly](True)> _
    <Category("Datos")> _
    <System.ComponentModel.Description("Nombre a Mostrar")> _
    <System.ComponentModel.DisplayName("Nombre a Mostrar")> _
    Public Property DisplayName() As String
        Get
            Return Me._DisplayName
        End Get
        Set(ByVal value As String)
            Me._DisplayName = value
        End Set
    End Property

    Private _Subject As String = String.Empty


    <Bindable(True)> _
    <Browsable(True)> _
    <DesignOnly(False)> _
    <[ReadOnly](True)> _
    <Category("Datos")> _
    <System.ComponentModel.Description("Asunto")> _
    <System.ComponentModel.DisplayName("Asunto")> _
    Public Property Subject() As String
        Get
            Return Me._Subject
        End Get
        Set(ByVal value As String)
            Me._Subject = value
        End Set
    End Property

    Private _Body As String = String.Empty

    ''' <summary>
    ''' Browsable(False) means a property grid does not show the body, even though it is marked
    ''' bindable.
    ''' </summary>
    <Bindable(True)> _
    <Browsable(False)> _
    <DesignOnly(False)> _
    <[ReadOnly](True)> _
    <Category("Datos")> _
    <System.ComponentModel.Description("Cuerpo")> _
    <System.ComponentModel.DisplayName("Cuerpo del correo")> _
    Public Property Body() As String
        Get
            Return _Body
        End Get
        Set(ByVal value As String)
            _Body = value
        End Set
    End Property

    ''' <summary>
    ''' The field and property names differ here (ProgramSec) and for _seccionId below (IdSec), so
    ''' search for both names when tracing them.
    ''' </summary>
    Private _ProgramSection As String

    ''' <summary>
    ''' DesignOnly(True) only informs design-time tooling; code can still set ProgramSec and IdSec
    ''' at run time.
    ''' </summary>
    <Bindable(True)> _
    <Browsable(False)> _
    <DesignOnly(True)> _
    <[ReadOnly](True)> _
    <Category("Datos")> _
    <System.ComponentModel.Description("Seccion del programa")> _
    <System.ComponentModel.DisplayName("Seccion del programa")> _
    Public Property ProgramSec() As String
        Get
            Return _ProgramSection
        End Get
        Set(ByVal value As String)
            _ProgramSection = value
        End Set
    End Property

    Private _seccionId As Integer

    <Bindable(True)> _
    <Browsable(False)> _
    <DesignOnly(True)> _
    <[ReadOnly](True)> _
    <Category("Datos")> _
    <System.ComponentModel.Description("Id de la seccion")> _
    <System.ComponentModel.DisplayName("Id de la seccion")> _
    Public Property IdSec() As Integer
        Get
            Return _seccionId
        End Get
        Set(ByVal value As Integer)
            _seccionId = value
        End Set
    End Property

    ''' <summary>
    ''' This flag is False until assigned. Nothing in this class acts on it; the class only carries
    ''' it.
    ''' </summary>
    Private _sendviaminetra As Boolean

    <Bindable(True)> _
    <DesignOnly(False)> _
    <[ReadOnly](True)> _
    <Browsable(True)> _
    <Category("Datos")> _
    <System.ComponentModel.Description("Indica si el correo debe usarse mediante el webservice de minetra.")> _
    <System.ComponentModel.DisplayName("Enviar x WebService")> _
    Public Property SendViaMinetraWebService() As Boolean
        Get
            Return _sendviaminetra
        End Get
        Set(ByVal value As Boolean)
            _sendviaminetra = value
        End Set
    End Property

    ''' <summary>
    ''' FilesPath starts as Nothing, not an empty list, so calling FilesPath.Add on a new template
    ''' throws NullReferenceException until a list is assigned.
    ''' </summary>
    Private _filespath As List(Of String)
    Public Property FilesPath() As List(Of String)
        Get
            Return _filespath
        End Get
        Set(ByVal value As List(Of String))
            ' The setter stores the caller's list reference, so later changes to that list show
            ' through FilesPath and the other way round. Destinatarios works the same way.
            _filespath = value
        End Set
    End Property

    ''' <summary>
    ''' Destinatarios is also Nothing until set. Neither list property has designer attributes, so a
    ''' property grid handles both with default settings.
    ''' </summary>
    Private _destinatarios As List(Of String)
    Public Property Destinatarios() As List(Of String)
        Get
            Return Me._destinatarios
        End Get
        Set(ByVal value As List(Of String))
            Me._destinatarios = value
        End Set
    End Property

#End Region


End Class
End Namespace
