' Holds a pair of strings, a field name and its description, set either through the two-argument
' constructor or through the read/write properties.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors.Controls
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia
Imports LORVAVEX.EVRERA
Namespace eBook
Public Class CLS_SELECTFIELDS
    ''' <summary>
    ''' Both backing fields start as empty strings, so an instance built with the parameterless
    ''' constructor returns empty text rather than Nothing.
    ''' </summary>
    Private _FieldName As String = String.Empty
    Private _FieldDescription As String = String.Empty

    Public Sub New(ByVal FieldName As String, ByVal FieldDescription As String)
        Me._FieldName = FieldName
        Me._FieldDescription = FieldDescription
    End Sub
    Public Sub New()
    End Sub


    Public Property FieldName() As String
        Get
            Return _FieldName
        End Get
        Set(ByVal Value As String)
            _FieldName = Value
        End Set
    End Property


    Public Property FieldDescription() As String
        Get
            Return _FieldDescription
        End Get
        Set(ByVal Value As String)
            _FieldDescription = Value
        End Set
    End Property

End Class

End Namespace
