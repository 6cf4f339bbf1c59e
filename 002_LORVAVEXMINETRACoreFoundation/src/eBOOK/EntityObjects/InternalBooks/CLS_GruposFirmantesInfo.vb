' Describes a signing group by its key, names, hierarchical order, cycle, workflow step, filter
' and DirDigitalizador string, plus Boolean switches for the actions the group may take. FieldName
' names each column, and sNombresDeColumnas gives a few of them second names.
Namespace eBook.EntityObjects.InternalBooks

    Public Class CLS_GruposFirmantesInfo

        Public Class FieldName
            Public Const Id = "NUM_DOC"
            Public Const Clave = "Clave"
            Public Const Nombre = "Nombre"
            Public Const Descripcion = "Descripcion"
            Public Const OrdenJerarquico = "OrdenJerarquico"
            Public Const CicloId = "CicloId"
            Public Const PasoFlujoTrabajo = "PasoFlujoTrabajo"
            Public Const FiltroId = "FiltroId"
            Public Const DirDigitalizador = "DirDigitalizador"
            Public Const ActivarFirma = "ActivarFirma"
            Public Const ActivarCancelar = "ActivarCancelar"
            Public Const ActivarDescartar = "ActivarDescartar"
            Public Const ActivarAnticipar = "ActivarAnticipar"
            Public Const ActivarSustitucion = "ActivarSustitucion"
            ''' <summary>
            ''' The property is DeleteDigiFile but the column is DigiFileDelete, so the word order
            ''' differs between the two.
            ''' </summary>
            Public Const DeleteDigiFile = "DigiFileDelete"
        End Class

        ''' <summary>The column names under the names 005 CTRL_BookCapture's signing reads them by (inferred from FieldName).</summary>
        Public Class sNombresDeColumnas
            Public Const sId As String = FieldName.Id
            ''' <summary>
            ''' sId and sIdGrupo both resolve to NUM_DOC, so either alias reads the group's key
            ''' column. sOrden reads OrdenJerarquico.
            ''' </summary>
            Public Const sIdGrupo As String = FieldName.Id
            Public Const sOrden As String = FieldName.OrdenJerarquico
        End Class


        Public Property Id As Integer
        Public Property Clave As String
        Public Property Nombre As String
        Public Property Descripcion As String
        Public Property OrdenJerarquico As Integer
        Public Property CicloId As Integer
        Public Property PasoFlujoTrabajo As Integer
        Public Property FiltroId As Integer
        Public Property DirDigitalizador As String
        Public Property ActivarFirma As Boolean
        Public Property ActivarCancelar As Boolean
        Public Property ActivarDescartar As Boolean
        Public Property ActivarAnticipar As Boolean
        Public Property ActivarSustitucion As Boolean
        ''' <summary>
        ''' Like the Activar switches, this flag holds False until it is set, because Boolean
        ''' properties start False.
        ''' </summary>
        Public Property DeleteDigiFile As Boolean

    End Class

End Namespace
