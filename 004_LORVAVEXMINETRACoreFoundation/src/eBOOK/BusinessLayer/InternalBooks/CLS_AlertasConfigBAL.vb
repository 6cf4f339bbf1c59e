
Namespace eBook.BusinessLayer.InternalBooks
    ''' <summary>
    ''' Business layer of the alerts book ("eAviso") over CLS_AlertasConfigDAL; its
    ''' callers are 005 xEBC970010 and xEBD220010, and CLS_ProjectVariableBAL.
    ''' </summary>
    Public Class CLS_AlertasConfigBAL
        Private ReadOnly _dal As New CLS_AlertasConfigDAL

        Public Property ConnectionString As String
            Get
                Return _dal.ConnectionString
            End Get
            Set(value As String)
                _dal.ConnectionString = value
            End Set
        End Property

        Public Function GetEntityObject(ByVal Id As Integer) As CLS_AlertasConfigInfo
            Return _dal.GetEntityObject(Id)
        End Function

        Public Function GetEntityObject(ByVal Titulo As String) As CLS_AlertasConfigInfo
            Return _dal.GetEntityObject(Titulo)
        End Function

        Public Function GetSimpleHelpTable() As DataTable
            Return _dal.GetSimpleHelpTable()
        End Function

        ''' <summary>The active alerts (Activo = 1); Nothing when there are none.</summary>
        Public Function VerifyNewAlerts() As List(Of CLS_AlertasConfigInfo)
            Return _dal.VerifyNewAlerts()
        End Function

        Public Function Delete(ByVal Id As Integer) As Integer
            Return _dal.Delete(Id)
        End Function

        ''' <summary>An alert without an id is inserted; one with an id is updated.</summary>
        Public Function Save(ByVal Alert As CLS_AlertasConfigInfo) As Integer
            If Alert.Id > 0 Then Return _dal.Update(Alert)
            Alert.Id = _dal.Insert(Alert)
            ' The book reads an alert by its ID, which Update writes and Insert does not.
            _dal.Update(Alert)
            Return Alert.Id
        End Function

        ''' <summary>
        ''' Writes the process period of a program and section (its project variables Mes_Proceso
        ''' and Anio_Proceso, as CLS_ProjectVariableBAL keeps them) as the value of the alert with
        ''' that title, "month/year"; the alert is created when there is none. Nothing is written
        ''' while either variable is missing.
        ''' </summary>
        Public Sub UpdateProcessMonth(ByVal Titulo As String, ByVal ProgramName As String, ByVal SectionName As String)
            Dim variables As New CLS_ProjectVariableDAL With {.ConnectionString = ConnectionString}
            Dim month As CLS_ProjectVariableInfo = variables.GetProjectVariable(ProgramName, SectionName, "Mes_Proceso")
            Dim year As CLS_ProjectVariableInfo = variables.GetProjectVariable(ProgramName, SectionName, "Anio_Proceso")
            If month Is Nothing OrElse year Is Nothing Then Return
            Dim alert As CLS_AlertasConfigInfo = _dal.GetEntityObject(Titulo)
            If alert Is Nothing Then alert = New CLS_AlertasConfigInfo With {.Titulo = Titulo, .Activo = 1}
            alert.Valor = String.Format("{0:00}/{1}", CInt(month.NumeroValue), CInt(year.NumeroValue))
            Save(alert)
        End Sub
    End Class
End Namespace
