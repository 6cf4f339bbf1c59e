''' <summary>
''' Splits a text into words on a delimiter and returns them one at a time. SetText must run before
''' NextToken, and SetDelimiter splits the current text again and starts over from the first word.
''' </summary>
Public NotInheritable Class StringTokenizer

#Region "Variables privadas"

    Private cadena As String
    Private _posicion As Integer
    Private separador As String = " "
    Dim palabras() As String
#End Region

#Region "Métodos que no regresan nada"

    Public Sub SetText(ByVal Cadena_ As String)

        cadena = Cadena_

        SetDelimiter(separador)
    End Sub

    Public Sub SetDelimiter(ByVal Separador_ As String)
        separador = Separador_
        palabras = Split(cadena, separador)
        _posicion = -1
    End Sub

#End Region

#Region "Métodos especiales"

    Public Function NextToken() As String

        ' For "a b" the words are {"a","b"} and UBound is 1, so the calls return "a", then "b",
        ' then String.Empty from then on; an empty word between two delimiters looks the same.
        If _posicion < UBound(palabras) Then
            _posicion += 1

            Return (palabras(_posicion))

        End If
        Return (String.Empty)

    End Function
#End Region

End Class
