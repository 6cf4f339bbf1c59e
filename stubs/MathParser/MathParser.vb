' Stand-in for Bestcode's MathParser .NET, an expression parser with named variables. The library
' can't be had; this one holds what 006's BookTemplateForm uses: variables are created and deleted,
' Parse reads the names that Expression uses, GetVariables lists the variables created and
' IsVariableUsed tells whether the parsed expression names one (names compare without case).

Namespace Bestcode.MathParser

    Public Class MathParser

        Private ReadOnly _variables As New Dictionary(Of String, Double)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly _used As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)

        Public Property Expression As String = String.Empty

        Public Sub CreateVar(ByVal name As String, ByVal value As Double, ByVal tag As Object)
            _variables(name) = value
        End Sub

        Public Sub DeleteAllVars()
            _variables.Clear()
            _used.Clear()
        End Sub

        ''' <summary>Reads the names in Expression: a letter or underscore, then letters, digits or underscores.</summary>
        Public Sub Parse()
            _used.Clear()
            Dim text As String = If(Expression, String.Empty)
            Dim i As Integer = 0
            While i < text.Length
                If Char.IsLetter(text(i)) OrElse text(i) = "_"c Then
                    Dim start As Integer = i
                    While i < text.Length AndAlso (Char.IsLetterOrDigit(text(i)) OrElse text(i) = "_"c)
                        i += 1
                    End While
                    _used.Add(text.Substring(start, i - start))
                ElseIf Char.IsDigit(text(i)) OrElse text(i) = "."c Then
                    While i < text.Length AndAlso (Char.IsLetterOrDigit(text(i)) OrElse text(i) = "."c)
                        i += 1
                    End While
                Else
                    i += 1
                End If
            End While
        End Sub

        Public Function GetVariables() As String()
            Return _variables.Keys.ToArray()
        End Function

        Public Function IsVariableUsed(ByVal name As String) As Boolean
            Return _used.Contains(name)
        End Function

    End Class

End Namespace
