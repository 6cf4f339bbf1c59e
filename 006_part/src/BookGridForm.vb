' Displays a DataTable in a grid. SetBookTable must be called before the form is first activated,
' because the table is bound only once, in the Activated handler.
Imports System.Runtime.Remoting
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.EVRERA.Forms.Generic
Imports LORVAVEX.MINETRA.Data.CommunicationManager.Classes
Imports LORVAVEX.MINETRA.Data.CommunicationManager.Constants

Public NotInheritable Class BookGridForm
    Inherits FRM_EBook_Grl1

    Private dtb As DataTable

#Region "Constructor"

    Public Sub New()
        InitializeComponent()
    End Sub

#End Region

#Region "Properties"
    Public Sub SetBookTable(dt As DataTable)

        dtb = dt
    End Sub

#End Region

#Region "Control Events"

    Private Sub FRM_EBook_UOM_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If bInicio = True Then

            ' Cleared before binding so that later activations, such as the form regaining focus,
            ' leave the grid alone.
            bInicio = False
            grd.DataSource = dtb

        End If
    End Sub

#End Region


End Class
