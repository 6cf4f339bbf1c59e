
Namespace eBook.DataLayer.InternalBooks
    ''' <summary>
    ''' Data access of the book iGruposFirmantes (the signer groups of a signature cycle), called by
    ''' CLS_GruposFirmantesBAL; columns are CLS_GruposFirmantesInfo.FieldName, the key the header
    ''' table's CVE_ENC (as UpdateinBook finds a row), and Iniciales the signer's initials field of the
    ''' book's template (CLS_GruposFirmantesBAL.GetTemplateFieldStruct).
    ''' </summary>
    Public Class CLS_GruposFirmantesDAL
        Public Const BookName As String = "iGruposFirmantes"
        Private ReadOnly _Book As New CLS_BookTableAccess(BookName, HeaderTable.ID.Name)

        Public Property ConnectionString As String
            Get
                Return _Book.ConnectionString
            End Get
            Set(ByVal value As String)
                _Book.ConnectionString = value
            End Set
        End Property

        Public Function GetEntityObject(ByVal Row As DataRow) As CLS_GruposFirmantesInfo
            If Row Is Nothing Then Return Nothing
            Dim N = Function(c As String) CInt(CLS_BookTableAccess.Number(Row, c))
            Dim T = Function(c As String) CLS_BookTableAccess.Text(Row, c)
            Return New CLS_GruposFirmantesInfo With {
                .Id = N(HeaderTable.ID.Name),
                .Clave = T(CLS_GruposFirmantesInfo.FieldName.Clave),
                .Nombre = T(CLS_GruposFirmantesInfo.FieldName.Nombre),
                .Descripcion = T(CLS_GruposFirmantesInfo.FieldName.Descripcion),
                .OrdenJerarquico = N(CLS_GruposFirmantesInfo.FieldName.OrdenJerarquico),
                .CicloId = N(CLS_GruposFirmantesInfo.FieldName.CicloId),
                .PasoFlujoTrabajo = N(CLS_GruposFirmantesInfo.FieldName.PasoFlujoTrabajo),
                .FiltroId = N(CLS_GruposFirmantesInfo.FieldName.FiltroId),
                .DirDigitalizador = T(CLS_GruposFirmantesInfo.FieldName.DirDigitalizador),
                .ActivarFirma = N(CLS_GruposFirmantesInfo.FieldName.ActivarFirma) <> 0,
                .ActivarCancelar = N(CLS_GruposFirmantesInfo.FieldName.ActivarCancelar) <> 0,
                .ActivarDescartar = N(CLS_GruposFirmantesInfo.FieldName.ActivarDescartar) <> 0,
                .ActivarAnticipar = N(CLS_GruposFirmantesInfo.FieldName.ActivarAnticipar) <> 0,
                .ActivarSustitucion = N(CLS_GruposFirmantesInfo.FieldName.ActivarSustitucion) <> 0,
                .DeleteDigiFile = N(CLS_GruposFirmantesInfo.FieldName.DeleteDigiFile) <> 0}
        End Function

        ''' <summary>All rows of the book.</summary>
        Public Function GetEntityObject() As DataTable
            Return _Book.Rows()
        End Function

        Public Function GetEntityObject(ByVal Id As Integer) As CLS_GruposFirmantesInfo
            Return GetEntityObject(_Book.FirstRow(HeaderTable.ID.Name, Id))
        End Function

        Public Function GetEntityObject(ByVal Code As String) As CLS_GruposFirmantesInfo
            Return GetEntityObject(_Book.FirstRow(CLS_GruposFirmantesInfo.FieldName.Clave, If(Code, String.Empty)))
        End Function

        ''' <summary>The groups of one signature cycle.</summary>
        Public Function GetEntityOjects(ByVal CicloId As Integer) As DataTable
            Return _Book.Rows(CLS_GruposFirmantesInfo.FieldName.CicloId, CicloId)
        End Function

        ''' <summary>The groups of one signature cycle that the signer with these initials belongs to.</summary>
        Public Function GetEntityObjects(ByVal CicloId As Integer, ByVal Iniciales As String) As DataTable
            Return _Book.Rows(CLS_GruposFirmantesInfo.FieldName.CicloId, CicloId, "Iniciales", If(Iniciales, String.Empty))
        End Function

        Private Shared Function Fields(ByVal Info As CLS_GruposFirmantesInfo) As List(Of CLS_FieldValues)
            With Info
                Return New List(Of CLS_FieldValues) From {
                    New CLS_FieldValues(CLS_GruposFirmantesInfo.FieldName.Clave, .Clave, FieldType.Clave),
                    New CLS_FieldValues(CLS_GruposFirmantesInfo.FieldName.Nombre, .Nombre, FieldType.Texto),
                    New CLS_FieldValues(CLS_GruposFirmantesInfo.FieldName.Descripcion, .Descripcion, FieldType.Texto),
                    New CLS_FieldValues(CLS_GruposFirmantesInfo.FieldName.OrdenJerarquico, .OrdenJerarquico, FieldType.Numero),
                    New CLS_FieldValues(CLS_GruposFirmantesInfo.FieldName.CicloId, .CicloId, FieldType.Numero),
                    New CLS_FieldValues(CLS_GruposFirmantesInfo.FieldName.PasoFlujoTrabajo, .PasoFlujoTrabajo, FieldType.Numero),
                    New CLS_FieldValues(CLS_GruposFirmantesInfo.FieldName.FiltroId, .FiltroId, FieldType.Numero),
                    New CLS_FieldValues(CLS_GruposFirmantesInfo.FieldName.DirDigitalizador, .DirDigitalizador, FieldType.Texto),
                    New CLS_FieldValues(CLS_GruposFirmantesInfo.FieldName.ActivarFirma, .ActivarFirma, FieldType.SiNo),
                    New CLS_FieldValues(CLS_GruposFirmantesInfo.FieldName.ActivarCancelar, .ActivarCancelar, FieldType.SiNo),
                    New CLS_FieldValues(CLS_GruposFirmantesInfo.FieldName.ActivarDescartar, .ActivarDescartar, FieldType.SiNo),
                    New CLS_FieldValues(CLS_GruposFirmantesInfo.FieldName.ActivarAnticipar, .ActivarAnticipar, FieldType.SiNo),
                    New CLS_FieldValues(CLS_GruposFirmantesInfo.FieldName.ActivarSustitucion, .ActivarSustitucion, FieldType.SiNo),
                    New CLS_FieldValues(CLS_GruposFirmantesInfo.FieldName.DeleteDigiFile, .DeleteDigiFile, FieldType.SiNo)}
            End With
        End Function

        Public Function Insert(ByVal Info As CLS_GruposFirmantesInfo) As Integer
            If Info Is Nothing Then Return 0
            Return _Book.Insert(Fields(Info))
        End Function

        Public Function Update(ByVal Info As CLS_GruposFirmantesInfo) As Integer
            If Info Is Nothing Then Return 0
            Return _Book.Update(Fields(Info), Info.Id)
        End Function

        Public Function Delete(ByVal Id As Integer) As Integer
            Return _Book.Delete(Id)
        End Function
    End Class
End Namespace
