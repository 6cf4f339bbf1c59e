Imports LORVAVEX.EVRERA.BusinessLayer
Imports System.Data
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.DataAccess

''' <summary>
''' Module-wide shared values: an enabled flag, two empty-text defaults, and a system key read from
''' resource strings that InitializeConnections copies into CONFIG.
''' </summary>
Module AppConstants
    Public IsEnabled As Boolean = False
    Public SystemKey As String = ResourceStrings.GetString(-389345771)
    Public EmptyText As String = String.Empty
    Public DefaultText As String = String.Empty
End Module
