Imports LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.EntityObjects
Namespace DORVOVIK.BusinessLayer
Public Class CLS_System
    Private m_DataLayer As DataLayer.CLS_System

    Public Sub New()
        m_DataLayer = New DataLayer.CLS_System()
    End Sub

    ''' <summary>
    ''' The two overloads fetch one record, either by numeric Id or by Code.
    ''' </summary>
    Public Function GetEntityObject(ByVal Id As Integer) As CLS_SystemInfo
        Return m_DataLayer.GetEntityObject(Id)
    End Function

    Public Function GetEntityObject(ByVal Code As String) As CLS_SystemInfo
        Return m_DataLayer.GetEntityObject(Code)
    End Function

    ''' <summary>
    ''' An Id of 0 means insert and any other Id means update, and either way the data layer's
    ''' return value is passed back. Any exception, including the one raised for a Nothing argument,
    ''' is formatted with the SAg0002 resource, written to the console and rethrown as a plain
    ''' Exception carrying that message.
    ''' </summary>
    Public Function Save(ByVal SystemInfo As CLS_SystemInfo) As Integer
        Try
            If SystemInfo IsNot Nothing Then
                If SystemInfo.Id = 0 Then
                    Return m_DataLayer.Insert(SystemInfo)
                Else
                    Return m_DataLayer.Update(SystemInfo)
                End If
            Else
                Throw New Exception("La información del usuario no puede estar vacia")
            End If

        Catch ex As Exception
            Dim msg As String
            msg = String.Format(LORVAVEX.MINETRA.Properties.Resources.SAg0002, ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

End Class
End Namespace
