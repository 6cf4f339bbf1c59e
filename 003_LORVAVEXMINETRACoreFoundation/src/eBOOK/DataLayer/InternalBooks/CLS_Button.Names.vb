Namespace eBOOK

    ''' <summary>
    ''' Columns of the buttons book (iProcess) as the buttons' data layer (CLS_Button) reads and writes them:
    ''' CLS_ButtonInfo.FieldName's, joined by meaning.
    ''' </summary>
    Public NotInheritable Class enumeradores
        Public NotInheritable Class CamposGenerales
            Public Const Id As String = EntityObjects.InternalBooks.CLS_ButtonInfo.FieldName.Id
            Public Const Orden As String = EntityObjects.InternalBooks.CLS_ButtonInfo.FieldName.Order
            ' Read back as Enabled (1 or NULL is enabled), written from Enabled.
            Public Const Bloqueado As String = EntityObjects.InternalBooks.CLS_ButtonInfo.FieldName.Enabled
        End Class

        Public NotInheritable Class Minetra_FieldNames
            Public Const Codigo As String = EntityObjects.InternalBooks.CLS_ButtonInfo.FieldName.Code
            Public Const Clase_Estructura As String = EntityObjects.InternalBooks.CLS_ButtonInfo.FieldName.GroupKey
            Public Const Clase_Programa As String = EntityObjects.InternalBooks.CLS_ButtonInfo.FieldName.ProgramName
            Public Const Clase_SeccionPrograma As String = EntityObjects.InternalBooks.CLS_ButtonInfo.FieldName.ProgramSectionName
            Public Const TipoProceso As String = EntityObjects.InternalBooks.CLS_ButtonInfo.FieldName.ProcessType
            Public Const RutaCompleta As String = EntityObjects.InternalBooks.CLS_ButtonInfo.FieldName.ExeFullPath
            Public Const Procedimiento_Almacenado As String = EntityObjects.InternalBooks.CLS_ButtonInfo.FieldName.StoredProcedure
            Public Const Etiqueta As String = EntityObjects.InternalBooks.CLS_ButtonInfo.FieldName.Prompt
            Public Const Descripcion As String = EntityObjects.InternalBooks.CLS_ButtonInfo.FieldName.Description
            Public Const RutaIcono As String = EntityObjects.InternalBooks.CLS_ButtonInfo.FieldName.IconPath
            Public Const Parametros As String = EntityObjects.InternalBooks.CLS_ButtonInfo.FieldName.ExeParameters
            Public Const TipoOpcion As String = EntityObjects.InternalBooks.CLS_ButtonInfo.FieldName.OptionType
            Public Const IdTipoOpcion As String = EntityObjects.InternalBooks.CLS_ButtonInfo.FieldName.IdOptionType
            Public Const Id_Configuraciones As String = EntityObjects.InternalBooks.CLS_ButtonInfo.FieldName.IdConfiguracion
            Public Const Parametros_Procesos As String = EntityObjects.InternalBooks.CLS_ButtonInfo.FieldName.MinetraParameters
            Public Const ActualizarDespuesEjecucion As String = EntityObjects.InternalBooks.CLS_ButtonInfo.FieldName.UpdateAfterExecution
            Public Const Bloqueado As String = CamposGenerales.Bloqueado
        End Class
    End Class

End Namespace

Namespace eBOOK.DataLayer.InternalBooks
    Partial Public Class CLS_Button
        ' Statements of the buttons' look-ups ({0} the table), in the forms their String.Format calls fill.
        Private Const FIND_ENTITYOBJECT_BY_CLAUSE As String = "SELECT * FROM {0} WHERE {1} = {2}"
        ' The buttons in force: a deleted one keeps its row under its Id negated (xEBC750010 saves it so).
        Private Const FIND_ALL_ENTITYOBJECTS_BY As String = "SELECT * FROM {0} WHERE " & EntityObjects.InternalBooks.CLS_ButtonInfo.FieldName.Id & " > 0"
        Private Const FIND_ALL_ENTITYOBJECTS_BY_FIELDLIKE As String = "{0} LIKE '%{1}%'"
        Private Const FIND_ALL_ENTITYOBJECTS_BY_FIELDEQUAL As String = "{0} = {1}"
        Private Const FIND_ID_BY_CLAUSE As String = "SELECT " & EntityObjects.InternalBooks.CLS_ButtonInfo.FieldName.Id & " FROM {0} WHERE " &
                                                    EntityObjects.InternalBooks.CLS_ButtonInfo.FieldName.Code & " = '{1}'"
        ' Another button of the same configuration and section under the same prompt ({1} configuration, {2} section,
        ' {3} the button's own Id, {4} prompt); 0 when none: inferred from the name and its arguments.
        Private Const FIND_ID_IN_PROGRAM_AND_SECTION_GROUPED As String = "SELECT ISNULL(MAX(" & EntityObjects.InternalBooks.CLS_ButtonInfo.FieldName.Id & "), 0) FROM {0} WHERE " &
                                                    EntityObjects.InternalBooks.CLS_ButtonInfo.FieldName.IdConfiguracion & " = {1} AND " &
                                                    EntityObjects.InternalBooks.CLS_ButtonInfo.FieldName.ProgramSectionName & " = '{2}' AND " &
                                                    EntityObjects.InternalBooks.CLS_ButtonInfo.FieldName.Id & " <> {3} AND " &
                                                    EntityObjects.InternalBooks.CLS_ButtonInfo.FieldName.Prompt & " = '{4}'"
        Private Const ERROR_OBJETOS_NULOS As String = "No se han definido los criterios de búsqueda de los botones."
    End Class
End Namespace
