' Manages option-type records through a CLS_EXEC02 instance: lookup by numeric Id or by
' option-type text, id resolution, the full table, searches and saving. Save is the only method
' with logic of its own. It rejects Nothing, chooses insert or update from Id, and logs and
' rewraps any failure. The ConnectionString setter keeps a local copy and forwards it to the
' instance.
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects

Namespace Welravia.BusinessLayer
Public Class CLS_OptionType
    Dim _OptiontypeDAL As CLS_EXEC02
    Dim _ConnectionString As String
    Public Sub New()
        _OptiontypeDAL = New CLS_EXEC02
    End Sub
    Public Sub New(ConnectionString As String)
        ' The string goes only to CLS_EXEC02, so the ConnectionString getter returns Nothing until
        ' the setter is used.
        _OptiontypeDAL = New CLS_EXEC02(ConnectionString)
    End Sub
    Public Property ConnectionString() As String
        Get
            Return _ConnectionString
        End Get
        Set(value As String)
            _ConnectionString = value
            If _OptiontypeDAL IsNot Nothing Then
                _OptiontypeDAL.ConnectionString = _ConnectionString
            End If
        End Set
    End Property
    Public Function GetEntityObject(ByVal Id As Integer) As CLS_OptionTypeInfo
        Return _OptiontypeDAL.GetEntityObject(Id)
    End Function
    Public Function GetEntityObject(ByVal OptionType As String) As CLS_OptionTypeInfo
        ' This overload looks a record up by its option-type text instead of its number. GetId
        ' below returns just the integer for the same text.
        Return _OptiontypeDAL.GetEntityObject(OptionType)
    End Function
    Public Function GetId(ByVal OptionType As String) As Integer
        Return _OptiontypeDAL.GetId(OptionType)
    End Function
    Public Function GetOptionTypeTable() As DataTable
        Return _OptiontypeDAL.GetOptionTypeTable
    End Function
    Public Function Save(ByVal ExeConfig As CLS_OptionTypeInfo) As Integer
        Try
            ' A Nothing argument is turned into an explicit exception here instead of a
            ' NullReferenceException on the Id check.
            If ExeConfig IsNot Nothing Then
                ' Id 0 is inserted as a new record, while for example Id 5 updates the existing
                ' record 5. The data layer's integer result is returned unchanged.
                If ExeConfig.Id = 0 Then
                    Return _OptiontypeDAL.Insert(ExeConfig)
                Else
                    Return _OptiontypeDAL.Update(ExeConfig)
                End If
            Else
                Throw New Exception("Los datos no pueden estar vacios")
            End If
        Catch ex As Exception
            ' The empty-data exception thrown above is caught here as well, so every error reaches
            ' the caller as a plain Exception with this prefix, after being written to the
            ' console.
            Dim Message As String = String.Format("Error almacenando Opciones: {0}", ex.Message)
            Console.WriteLine(Message)
            Throw New Exception(Message)
        End Try
    End Function
    Public Function FindBy(ByVal ExeConfig As CLS_OptionTypeInfo) As List(Of CLS_OptionTypeInfo)
        Return _OptiontypeDAL.FindBy(ExeConfig)
    End Function

End Class
End Namespace
