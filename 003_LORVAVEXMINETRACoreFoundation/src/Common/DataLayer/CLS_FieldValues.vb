Namespace Common.DataLayer
    ''' <summary>
    ''' One column value of a book row: the column name, the value and how it is written.
    ''' Functions.InsertinBook and Functions.UpdateinBook take lists of these.
    ''' </summary>
    Public Class CLS_FieldValues
        Public Property FieldName As String
        Public Property Value As Object
        Public Property Type As eBOOK.DataLayer.ModEnums.FieldType

        Public Sub New(ByVal FieldName As String, ByVal Value As Object, ByVal Type As eBOOK.DataLayer.ModEnums.FieldType)
            Me.FieldName = FieldName
            Me.Value = Value
            Me.Type = Type
        End Sub

        ''' <summary>
        ''' The value converted for a SQL parameter by its FieldType; Nothing becomes DBNull.
        ''' </summary>
        Public Function ParameterValue() As Object
            If Value Is Nothing OrElse IsDBNull(Value) Then Return DBNull.Value
            Select Case Type
                Case eBOOK.DataLayer.ModEnums.FieldType.Numero
                    If TypeOf Value Is String AndAlso String.IsNullOrWhiteSpace(CStr(Value)) Then Return DBNull.Value
                    ' A text that is no number (the agenda's "ND" codes) goes as given; the column decides.
                    If TypeOf Value Is String AndAlso Not IsNumeric(Value) Then Return CStr(Value)
                    Return CDec(Value)
                Case eBOOK.DataLayer.ModEnums.FieldType.Fecha
                    If TypeOf Value Is String AndAlso String.IsNullOrWhiteSpace(CStr(Value)) Then Return DBNull.Value
                    Return CDate(Value)
                Case eBOOK.DataLayer.ModEnums.FieldType.SiNo
                    If TypeOf Value Is Boolean Then Return CBool(Value)
                    Return CInt(Value) <> 0
                Case Else
                    Return CStr(Value)
            End Select
        End Function
    End Class
End Namespace
