Imports System.Collections.ObjectModel
Namespace BusinessLayer
Public Class CLS_ExecutableArguments
  Public Class ArgumentNames
    Public Const USR As String = "USR"
    Public Const PASS As String = "PASS"
    Public Const URLDOC As String = "URLDOC"
  End Class
#Region "Methods"
  'Build the hastable with arguments   
  Public Function GetArgumentHashtable() As Hashtable
    Dim arg_hastable As New Hashtable
    arg_hastable.Add(ArgumentNames.USR, Nothing)
    arg_hastable.Add(ArgumentNames.PASS, Nothing)
    arg_hastable.Add(ArgumentNames.URLDOC, Nothing)
    Return arg_hastable
  End Function
#End Region

#Region "Static Methods"
  ''' <summary>
  ''' Return the requested argument value (Gets the executable arguments and compare for the desired argument) 
  ''' </summary>
  ''' <param name="CommandLine">Receive the string array with the command line arguments</param>
  ''' <param name="DesiredArgument">Receive the name of argument requested</param>
  ''' <returns></returns>
  ''' <remarks>Ejem. http://X.asmx?URLDOCUMENTO=UpdImpactoTecForProtecNotificacion&amp;IDREQUERIM=655</remarks>
  Public Shared Function ArgumentRequest(CommandLine As ReadOnlyCollection(Of String), DesiredArgument As String) As String
    Dim ArgLine, LineParameter As String
    Dim ArrCurrentArg() As String
    Dim indice As Integer
    Dim ValArg As String = String.Empty

    If Not CommandLine Is Nothing Then 'Alguna linea de comando ?
      If CommandLine.Count > 0 Then 'Algun parametro recibido ?...
        For Each ArgLine In CommandLine 'Leer la linea de comandos... 
          ' Only arguments whose first character after trimming is "?" are parsed. An empty or
          ' all-space argument is skipped.
          LineParameter = ArgLine
          'Es un parametro pasado por linea de comandos ? 
          If LineParameter.Trim().StartsWith("?") Then 'Es parametro 
            ' The text after "?" is split on "&". A piece matches when it starts with the name and
            ' its "=" comes after the name. The first matching piece wins.
            ArrCurrentArg = LineParameter.Substring(1).Split("&"c)
            If Not ArrCurrentArg Is Nothing AndAlso ArrCurrentArg.Count > 0 Then
              'obtener los argumentos
              For Each LineParameter In ArrCurrentArg
                'Existe el argumento??  
                If InStr(LineParameter, DesiredArgument) = 1 AndAlso InStr(LineParameter, ("=")) > Len(DesiredArgument) Then
                  ' InStr is 1-based, so it equals the 0-based index just after "=". "USR=abc"
                  ' gives 4, and Substring(4) returns "abc".
                  indice = InStr(LineParameter, ("="))
                  ValArg = LineParameter.Substring(indice) 'obtener el valor del parametro Desired
                  Return ValArg '3 Salir ya se obtuvo
                End If
              Next
            End If
          End If
        Next
      End If
    End If
    ' Empty string when no argument matches.
    Return ValArg
  End Function
#End Region
End Class
End Namespace
