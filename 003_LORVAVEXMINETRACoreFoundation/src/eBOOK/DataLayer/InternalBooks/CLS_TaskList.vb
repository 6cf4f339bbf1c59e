' Holds the constant book name for the task list and a connection string property; it defines no
' data access methods.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA
Namespace eBook.DataLayer.InternalBooks
Public Class CLS_TaskList

    Public Const BookName As String = "iTaskList"

    Public Property ConnectionString As String


End Class
End Namespace
