' The properties panel of a header field that the field-properties dialog (xEBC190012) holds:
' the field's settings in a property grid; ValidateConfiguration refuses a field without a name
' or with the name of another field of the same header (Fields).
Namespace eBook.Controls
    Public Class EditTextPropertiesXtraUserControl
        Inherits DevExpress.XtraEditors.XtraUserControl

        Friend WithEvents FieldPropertyGrid As New PropertyGrid With {.Dock = DockStyle.Fill, .Name = "FieldPropertyGrid"}
        Private _Field As CoreFoundation.eBook.Interfaces.iField

        Public Sub New()
            Me.Controls.Add(Me.FieldPropertyGrid)
        End Sub

        ''' <summary>The field whose properties are edited.</summary>
        Public Property Field As CoreFoundation.eBook.Interfaces.iField
            Get
                Return _Field
            End Get
            Set(value As CoreFoundation.eBook.Interfaces.iField)
                _Field = value
                Me.FieldPropertyGrid.SelectedObject = value
            End Set
        End Property

        ''' <summary>Every field of the header, the edited one among them.</summary>
        Public Property Fields As List(Of CoreFoundation.eBook.Interfaces.iField)
        Public Property IsView As Boolean
        Public Property IsVirtual As Boolean

        Public Sub ValidateConfiguration()
            If Me.Field Is Nothing Then Return
            If String.IsNullOrWhiteSpace(Me.Field.FieldName) Then
                Throw New Exception("El campo debe tener un nombre.")
            End If
            If Me.Fields IsNot Nothing AndAlso Me.Fields.Any(Function(f) f IsNot Me.Field AndAlso String.Equals(f.FieldName, Me.Field.FieldName, StringComparison.OrdinalIgnoreCase)) Then
                Throw New Exception(String.Format("Ya existe otro campo con el nombre {0}.", Me.Field.FieldName))
            End If
        End Sub
    End Class
End Namespace
