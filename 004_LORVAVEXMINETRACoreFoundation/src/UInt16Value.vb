''' <summary>
''' Holds one UShort and converts other values into it. SetBoxedValue masks integral inputs to their
''' low 16 bits, so a Short of -1 becomes 65535 and an Integer of 70000 becomes 4464. It truncates
''' Single and Double with Fix and sends any other type to Convert.ToUInt16. Clone copies the value
''' and passes d() to a() on the copy. CopyFrom first passes source.d() to its own a(), then picks a
''' conversion by the code that source.b() returns and casts source to the matching class. An
''' unlisted code throws ArgumentOutOfRangeException after a() has already run.
''' </summary>
Friend NotInheritable Class UInt16Value
    Inherits ValueBase

    Private m_value As UShort

    Public Function GetValue() As UShort
        Return Me.m_value
    End Function

    Public Sub SetValue(ByVal newValue As UShort)
        Me.m_value = newValue
    End Sub

    Public Overrides Function GetBoxedValue() As Object
        Return Me.GetValue()
    End Function

    Public Overrides Sub SetBoxedValue(ByVal value As Object)
        If TypeOf value Is Short Then
            Me.SetValue(CUShort(CShort(value) And &HFFFF))
            Return
        End If
        If TypeOf value Is Integer Then
            Me.SetValue(CUShort(CInt(value) And &HFFFF))
            Return
        End If
        If TypeOf value Is Long Then
            Me.SetValue(CUShort(CLng(value) And &HFFFFL))
            Return
        End If
        If TypeOf value Is UInteger Then
            Me.SetValue(CUShort(CUInt(value) And &HFFFFUI))
            Return
        End If
        If TypeOf value Is ULong Then
            Me.SetValue(CUShort(CULng(value) And &HFFFFUL))
            Return
        End If
        If TypeOf value Is Single Then
            Me.SetValue(CUShort(Fix(CSng(value))))
            Return
        End If
        If TypeOf value Is Double Then
            Me.SetValue(CUShort(Fix(CDbl(value))))
            Return
        End If
        Me.SetValue(Convert.ToUInt16(value))
    End Sub

    Public Overrides Function Clone() As ValueBase
        Dim copy As New UInt16Value()
        copy.SetValue(Me.m_value)
        copy.a(Me.d())
        Return copy
    End Function

    Public Overrides Function CopyFrom(ByVal source As ValueBase) As ValueBase
        Me.a(source.d())
        Select Case source.b()
            Case 25
                Me.SetValue(CUShort(Convert.ToByte(DirectCast(source, ByteValue2).a())))
            Case 4
                Me.SetValue(CUShort(DirectCast(source, ByteValue).a()))
            Case 26
                Me.SetValue(CUShort(Fix(DirectCast(source, DecimalSource).a())))
            Case 1
                Me.SetValue(CUShort(DirectCast(source, ByteVariant).a()))
            Case 19
                Me.SetValue(CUShort(CInt(DirectCast(source, SByteValue).GetValue()) And &HFFFF))
            Case 9
                Me.SetValue(DirectCast(source, UInt16Value).GetValue())
            Case 2
                Me.SetValue(CUShort(DirectCast(source, BooleanValue).a()))
            Case 10
                Me.SetValue(CUShort(CLng(DirectCast(source, Int64Value).a()) And &HFFFFL))
            Case 20
                Me.SetValue(CUShort(DirectCast(source, DateVariant).a()))
            Case 12
                Me.SetValue(Convert.ToUInt16(CObj(DirectCast(source, EnumValue).GetValue())))
            Case 21
                Me.SetValue(Convert.ToUInt16(DirectCast(source, ObjectValueNode).ReadValue()))
            Case 8
                Me.SetValue(CUShort(DirectCast(source, NativeIntVariant).GetValue().ToInt32() And &HFFFF))
            Case 0
                Me.SetValue(CUShort(DirectCast(source, NativeUIntVariant).GetValue().ToUInt32() And &HFFFFUI))
            Case 11
                Me.SetValue(CUShort(Fix(DirectCast(source, FloatVariant).GetValue())))
            Case 16
                Me.SetValue(CUShort(Fix(DirectCast(source, DoubleValue).GetValue())))
            Case Else
                Throw New ArgumentOutOfRangeException()
        End Select
        Return Me
    End Function
End Class
