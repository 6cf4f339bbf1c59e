Imports LORVAVEX.EVRERA.DataLayer
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA.EntityObjects

Namespace BusinessLayer

    Partial Public Class DM_CATALOG_DAO

    End Class

End Namespace
