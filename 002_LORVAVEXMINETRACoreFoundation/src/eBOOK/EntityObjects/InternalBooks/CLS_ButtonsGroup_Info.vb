' Holds one group of buttons as a plain data object: a numeric Id plus a key, a name and a
' description. FieldName gives the field name each of these is kept under, and each property only
' reads and writes its own private field.
Imports System.ComponentModel
Namespace eBOOK.EntityObjects.InternalBooks
#Region "Info"
    Public Class CLS_ButtonsGroup_Info

        Public Class FieldName
            ''' <summary>
            ''' This is NUM_DOC here but num_doc in CLS_ButtonInfo.FieldName. A lookup that compares
            ''' names case-sensitively treats the two as different.
            ''' </summary>
            Public Const Id As String = "NUM_DOC"
            Public Const Clave As String = "Clave"
            Public Const Nombre As String = "Nombre"
            Public Const Descripcion As String = "Descripcion"
        End Class

        Private mId As Integer
        ''' <summary>
        ''' ReadOnly(True) only limits property grids; the setter still stores any Integer.
        ''' </summary>
        <Category("Datos"), Description("Identificador único del grupo"), Browsable(True), [ReadOnly](True), Bindable(True), DesignOnly(False), DisplayName("Id")>
        Public Property Id As Integer
            Get
                Return mId
            End Get
            Set(ByVal value As Integer)
                mId = value
            End Set
        End Property
        ''' <summary>
        ''' None of the String fields has an initialiser, so Clave, Nombre and Descripcion read
        ''' Nothing on a new instance. CLS_ButtonInfo's fields, by contrast, start as empty strings.
        ''' </summary>
        Private mClave As String
        <Category("Datos"), Description("Clave única del grupo"), Browsable(True), [ReadOnly](True), Bindable(True), DesignOnly(False), DisplayName("Clave")>
        Public Property Clave As String
            Get
                Return mClave
            End Get
            Set(ByVal value As String)
                ' No check is made that Clave is unique or non-empty; any string, or Nothing, is
                ' stored as given.
                mClave = value
            End Set
        End Property
        Private mNombre As String
        <Category("Datos"), Description("Nombre del grupo"), Browsable(True), [ReadOnly](True), Bindable(True), DesignOnly(False), DisplayName("Nombre")>
        Public Property Nombre As String
            Get
                Return mNombre
            End Get
            Set(ByVal value As String)
                mNombre = value
            End Set
        End Property
        Private mDescripcion As String
        <Category("Datos"), Description("Descripción del grupo"), Browsable(True), [ReadOnly](True), Bindable(True), DesignOnly(False), DisplayName("Descripción")>
        Public Property Descripcion As String
            Get
                Return mDescripcion
            End Get
            Set(ByVal value As String)
                mDescripcion = value
            End Set
        End Property

    End Class
#End Region
End Namespace
