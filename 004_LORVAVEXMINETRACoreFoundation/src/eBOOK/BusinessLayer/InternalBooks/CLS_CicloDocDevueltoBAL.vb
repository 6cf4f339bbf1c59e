Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.BusinessLayer.InternalBooks

    ''' <summary>
    ''' Clase de la capa de negocios de CicloDocDevueltoBAL 
    ''' </summary>
    ''' <remarks>Esta clase se comporta como libro interno debido a que cada libro 
    ''' construido en la base de datos terminará implementando las siguientes propiedades y 
    ''' métodos junto con otros específicos para cada propósito.</remarks>
    Public Class CLS_CicloDocDevueltoBAL
        Inherits CLS_InternalBook
        Implements IInternalBook

#Region "Variables"

        Public Const m_BookName As String = "iCicloDocDevuelto"

        ''' <summary>
        ''' Objeto de acceso a datos del libro.
        ''' </summary>
        Private _oCicloDocDevuelto As New CLS_CicloDocDevueltoDAL

        Public Const m_BookDescription As String = "Documentos Devueltos."
        Public Const m_Version As String = "4.4.7.7"
        ''' <summary>
        ''' Returned by FixedHeaderTable; True means the book's table keeps the same name.
        ''' </summary>
        Public Const m_FixedTableName As Boolean = True

#End Region

#Region "Propiedades"

        ''' <summary>
        ''' Obtiene o establece una instrucción de conexión que usa una cadena de conexión de proveedor
        ''' </summary>
        Public Property ConnectionString() As String
            Get
                Return Me._oCicloDocDevuelto.ConnectionString
            End Get
            Set(value As String)
                ' The connection string lives only in the data-access object and is used by every
                ' query and script below.
                Me._oCicloDocDevuelto.ConnectionString = value
            End Set
        End Property

#End Region

#Region "Métodos"

        ''' <summary>
        ''' Devuelve un objeto CicloDocDevuelto basado en los datos de la base de datos
        ''' </summary>
        ''' <param name="Id">Identificador de la acción</param>
        ''' <returns>Objeto CicloDocDevueltoInfo con los datos del objeto</returns>
        Public Function GetEntityObject(ByVal Id As Integer) As CLS_CicloDocDevueltoInfo
            Try
                ' A failure comes back as a plain Exception whose message is the prefix followed
                ' directly by the original message. Callers therefore cannot catch by data-layer
                ' exception type.
                Dim info As CLS_CicloDocDevueltoInfo = _oCicloDocDevuelto.GetEntityObject(Id)
                Return info
            Catch ex As Exception
                Dim msg = String.Format("Error al obtener la informacion del CicloDocDevuelto.{0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        ''' <summary>
        ''' Guarda un nuevo registro sobre la tabla de base de datos
        ''' </summary>
        ''' <param name="CicloDocDevueltoInfo">Objeto con los datos que desea almacenar</param>
        Public Function Save(ByVal CicloDocDevueltoInfo As CLS_CicloDocDevueltoInfo) As Integer
            Try
                Dim Id As Integer = 0

                If Not (CicloDocDevueltoInfo Is Nothing) Then
                    ' A zero Id means the record is not stored yet, so it is inserted and the new
                    ' Id from Insert is returned. Otherwise it is updated and its existing Id is
                    ' returned.
                    If (CicloDocDevueltoInfo.Id = 0) Then
                        Dim ID_value As Integer = Me._oCicloDocDevuelto.Insert(CicloDocDevueltoInfo)
                        Id = ID_value
                        Return Id
                    Else
                        Me._oCicloDocDevuelto.Update(CicloDocDevueltoInfo)
                        Id = CicloDocDevueltoInfo.Id
                        Return Id
                    End If
                Else
                    ' The catch below wraps this one too, so the caller sees "Error al guardar la
                    ' información." followed by this text.
                    Throw New Exception("No hay información que guardar.")
                End If
            Catch ex As Exception
                Dim msg = String.Format("Error al guardar la información.{0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        ''' <summary>
        ''' Borra el contenido de un registro
        ''' </summary>
        ''' <param name="Id">Identificador del registro</param>
        Public Function Delete(ByVal Id As Integer) As Integer
            Return Me._oCicloDocDevuelto.Delete(Id)
        End Function

        ''' <summary>
        ''' Verifica si el disparador existe o no en la base de datos para el libro.
        ''' </summary>
        ''' <param name="triggerName_p">Nombre del disparador</param>
        ''' <remarks>Busca el texto indicado en el código de los objetos de la base de datos.</remarks>
        Private Function ExistsTrigger(ByVal triggerName_p As String) As Boolean
            Try
                ' Required variables declaration
                Dim sb As New System.Text.StringBuilder

                ' A null name becomes empty, and single quotes are doubled so the name stays
                ' inside the LIKE literal. The name is matched anywhere in the stored text of any
                ' database object, not only triggers.
                sb.AppendLine(String.Format("if exists ( select * from syscomments where text like '%{0}%'", If(triggerName_p, String.Empty).Replace("'", "''")))
                ' Stored code that itself contains this existence query is skipped, so a procedure
                ' holding the same check is not counted.
                sb.AppendLine("and text not like '%exists ( select * from syscomments%'")
                ' This line is not passed through String.Format, so {3} reaches SQL as literal
                ' text.
                sb.AppendLine("and text not like '%like ''%{3}%'')%'")
                sb.AppendLine(")")
                sb.AppendLine("select 1 else select 0")

                Dim result As Boolean
                ' The batch returns 1 or 0, which CBool turns into True or False. Any error is
                ' rethrown as a plain Exception carrying only its message.
                result = CBool(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(sb.ToString, Me.ConnectionString))

                Return result
            Catch ex As Exception
                Throw New Exception(ex.Message)
            End Try
        End Function


        '''<summary>
        ''' Crea los triggers(insert, update, delete) y los instala en la base de datos.
        ''' </summary>
        ''' <remarks>Cuando se presente un error, este método no lanza ningún mensaje.</remarks>
        Public Sub VerifyDefaultTrigger()
            Try
                Dim strScript As String = String.Empty

                'Obtiene el prefijo de la compañia actual
                Dim cls As New DataLayer.CLS_MAESTRA With {.ConnectionString = ConnectionString}

                ' The trigger name comes from the data layer's header table name, and the book
                ' placeholder from its detail table name.
                Dim Trigger_Name As String = Me._oCicloDocDevuelto.HeaderTableName
                Dim Book_Name As String = Me._oCicloDocDevuelto.DetailTableName

                'Declaración de variables de tipo tabla
                Dim tb_docPermisos, tblDocPermisos, tblDocUsuarioCargo, tblDocUsuarioCargoDetalle As String

                ' Each base table name is resolved for the current company through CLS_MAESTRA
                ' before it is written into the script.
                tb_docPermisos = cls.GetHeaderTableName("tb_docPermisos")
                tblDocPermisos = cls.GetHeaderTableName("tblDocPermisos")
                tblDocUsuarioCargo = cls.GetHeaderTableName("tbDocUsuarioCargos")
                tblDocUsuarioCargoDetalle = cls.GetDetailTableName("tbDocUsuarioCargos")

                strScript = ResourceStrings.GetStringPa().ToString()

                ' This check runs before any placeholder is filled. When stored code already
                ' mentions iCicloDocDevuelto, every quoted 'TRIGGER_UPDATE' literal in the script
                ' becomes 'TRIGGER_INSERT'.
                If ExistsTrigger("iCicloDocDevuelto") Then
                    strScript = strScript.Replace("'TRIGGER_UPDATE'", "'TRIGGER_INSERT'")
                End If

                strScript = strScript.Replace("<<TRIGGER_NAME>>", Trigger_Name)
                strScript = strScript.Replace("<<BOOK_NAME>>", Book_Name)

                ' These replacements run in this order and are case-sensitive. A resolved name
                ' that contains a later search text is rewritten again by the following Replace.
                strScript = strScript.Replace("tb_docPermisos", tb_docPermisos)
                strScript = strScript.Replace("tblDocPermisos", tblDocPermisos)
                ' The bare name is replaced everywhere, including inside longer identifiers that
                ' contain it. The detail table uses its own placeholder instead.
                strScript = strScript.Replace("tbDocUsuarioCargos", tblDocUsuarioCargo)
                strScript = strScript.Replace("<<TB_DOC_USUARIO_CARGOS_DET>>", tblDocUsuarioCargoDetalle)

                ' The whole adapted script runs as one batch on the book's connection.
                LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(strScript, Me.ConnectionString)

            Catch ex As Exception
            End Try
        End Sub


        ''' <summary>
        ''' Elimina los campos del libro iCicloDocDevuelto si existen
        ''' </summary>
        Public Sub DeleteFieldsIfExists()
            Me._oCicloDocDevuelto.DeleteFieldIfExists()
        End Sub

        ''' <summary>
        ''' Crea por defecto el trigger para el insert para libro iCicloDocDevuelto
        ''' </summary>
        Public Function CreateDefaultTrigger_A() As Integer
            Try
                ' This runs only when no default trigger configuration exists. Otherwise the
                ' function ends without Return and yields 0, the Integer default, just as it does
                ' after any error.
                If Not Me._oCicloDocDevuelto.ExistsDefaultTrigger_Config Then

                    Dim objTriggers_BE As New CLS_TriggersSQL_BAL
                    Dim IsNewTrigger As Boolean
                    Dim Entity_TriggersSQL_Info As New CLS_TriggersSQL_Info

                    ' When ExistsBookTrigger is True, the script is read back through
                    ' getTriggerData. When it is False, the resource script is used and, once
                    ' saved, installed by UpdateSQLBDD_Trigger.
                    IsNewTrigger = Me._oCicloDocDevuelto.ExistsBookTrigger()

                    With Entity_TriggersSQL_Info
                        .Name = "iCicloDocDevuelto"
                        .Description = "Crea las condiciones necesaria para guardar un documento previo a su aplicación"
                        ' Produces "trigger_insert_iCicloDocDevuelto". Name must be assigned first
                        ' because it feeds this value.
                        .Code = String.Format("trigger_insert_{0}", .Name)
                        .TriggerScript = If(IsNewTrigger, Me._oCicloDocDevuelto.getTriggerData(.Name), ResourceStrings.GetStringS().ToString())
                    End With

                    Entity_TriggersSQL_Info.BookNameTrigger = Me._oCicloDocDevuelto.DetailTableName
                    ' Registered as an insert-only trigger on the detail table.
                    Entity_TriggersSQL_Info.IsTriggerInserted = 1
                    Entity_TriggersSQL_Info.IsTriggerUpdated = 0
                    Entity_TriggersSQL_Info.IsTriggerDeleted = 0

                    Dim IdTrigger As Integer = objTriggers_BE.Save(Entity_TriggersSQL_Info)
                    If IdTrigger > 0 Then
                        ' The saved record is reloaded by its new Id, so installation works from
                        ' what Save stored. A zero Id skips both the reload and the installation.
                        Entity_TriggersSQL_Info = objTriggers_BE.GetEntityObjects(IdTrigger)
                        If Not IsNewTrigger Then
                            objTriggers_BE.UpdateSQLBDD_Trigger(Entity_TriggersSQL_Info)
                        End If
                    End If

                    Return IdTrigger
                End If
            Catch ex As Exception
                Return 0
            End Try
        End Function

        ''' <summary>
        ''' Actualiza el campo que contiene el script del disparador del libro.
        ''' </summary>
        Public Sub ActualizaCampoTriggerString()
            _oCicloDocDevuelto.ActualizaCampoTriggerScript()
        End Sub
#End Region

#Region "IInternalBook"

        ''' <summary>
        ''' Obtiene el nombre del libro
        ''' </summary>
        Public ReadOnly Property BookName() As String Implements BusinessLayer.InternalBooks.IInternalBook.BookName
            Get
                Return m_BookName
            End Get
        End Property

        ''' <summary>
        ''' Obtiene la descripción del libro
        ''' </summary>
        Public ReadOnly Property BookDescription() As String Implements BusinessLayer.InternalBooks.IInternalBook.BookDescription
            Get
                Return m_BookDescription
            End Get
        End Property

        ''' <summary>
        ''' Obtiene la versión del libro
        ''' </summary>
        Public ReadOnly Property Version() As String Implements BusinessLayer.InternalBooks.IInternalBook.Version
            Get
                Return m_Version
            End Get
        End Property

        ''' <summary>
        ''' Obtiene la instruccion de que si la tabla del libro tendrà el mismo nombre o no
        ''' </summary>
        Public ReadOnly Property FixedHeaderTable() As Boolean Implements BusinessLayer.InternalBooks.IInternalBook.FixedHeaderTable
            Get
                Return m_FixedTableName
            End Get
        End Property

        ''' <summary>
        ''' Obtiene la estructura que tendrán los campos de las plantillas o documentos
        ''' creados con este tipo de objeto.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements BusinessLayer.InternalBooks.IInternalBook.GetTemplateFieldStruct
            'Lista con los valores de cada uno de los campos de la sección
            Dim fields As New List(Of String)

            'Construimos una lista que contiene todos los campos con sus respectivos
            'valores a incluir en el documento
            fields.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", {"TD_IdMotivoDevDocumento", "TD_IdMotivoDevDocumento", "TEXT", "", "", "F", "E"}))
            fields.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", {"TD_MotivoDevDocumento", "TD_MotivoDevDocumento", "TEXT", "", "", "F", "E"}))
            fields.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", {"TD_Nombre", "TD_Nombre", "DATE", "", "", "F", "E"}))
            fields.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", {"TD_IdEtapaFutura", "TD_IdEtapaFutura", "CHAR", "50", "", "F", "E"}))
            fields.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", {"TD_prilazaTipoNR", "TD_prilazaTipoNR", "CHAR", "1", "", "F", "E"}))
            fields.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", {"TD_CicloCalidad", "TD_CicloCalidad", "TEXT", "", "", "F", "E"}))
            fields.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", {"TD_IdTareaEspColec", "TD_IdTareaEspColec", "TEXT", "", "", "F", "E"}))
            fields.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", {"TD_prilazaTareasVigentes", "TD_prilazaTareasVigentes", "CHAR", "50", "", "F", "E"}))
            fields.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", {"TD_prilazaTareasHistoricas", "TD_prilazaTareasHistoricas", "TEXT", "", "", "F", "E"}))
            fields.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", {"TD_TareasEspecificas", "TD_TareasEspecificas", "CHAR", "10", "", "F", "E"}))
            fields.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", {"TD_Comentarios", "TD_Comentarios", "TEXT", "", "", "F", "D"}))
            fields.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", {"TD_Observaciones", "TD_Observaciones", "TEXT", "", "", "F", "D"}))
            fields.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", {"TD_Valor", "TD_Valor", "MONEDA", "", "", "F", "D"}))
            fields.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", {"TD_Referencia", "TD_Referencia", "TEXT", "", "", "F", "D"}))

            'Inicializamos la colección
            Dim objItems As New CLS_Template_Field_Collection

            ' Y grows before each field is placed, so the first lands at 25 and the fourteenth at
            ' 5 + 14 × 20 = 285. Tab order runs 5, 10, … 70.
            Dim item_Coord_Y As Double = 5 'Coordenada del campo
            Dim item_Length As Double = 20 'Separación entre campos
            Dim item_TabIndex As Double = 0 'Posición del tabulador 
            Dim item_TabStep As Double = 5 'Incremento del tabulador

            'Inicializamos el objeto que contiene informaciòn de cada campo
            Dim objItem As CLS_Template_Fields

            ' Each entry is "name,description,type,length,base field,mandatory,section". Values
            ' must contain no commas, since splitting on "," would shift every later index.
            ' Mandatory is True only for "T", so every field listed here is optional.
            For Each item As String In fields

                objItem = New CLS_Template_Fields

                'Obtenemos cada valor del campo separado por comas
                Dim item_1 As String() = item.Split(CChar(","))

                'Incrementamos la coordenada y la posición del tabulador
                item_Coord_Y = item_Coord_Y + item_Length
                item_TabIndex = item_TabIndex + item_TabStep
                objItem.Coord_X = 5
                objItem.Coord_Y = CInt(item_Coord_Y)
                objItem.TabIndex = CInt(item_TabIndex)
                objItem.Hide = False


                'Determinamos si el campo es o no obligatorio
                'Devuelve true si la posiciòn 5 del array es igual a "T" de lo contrario devolverà false
                objItem.isMandatory = item_1(5) = "T"

                'Asignamos los valores correspondientes a sus propiedades
                'el nombre al campo
                objItem.FieldName = item_1(0)
                'La descripciòn del campo
                objItem.Description = item_1(1)
                'El tipo de campo segùn lo establecido
                Dim _fieldType As String = item_1(2)
                'Segùn el tipo de campo se le asigna un valor a la propiedad FieldType
                Select Case _fieldType
                    ' Types not listed here leave FieldType unset. Only TEXT clears Letter.
                    Case "CHAR"
                        objItem.FieldType = "TEXTBOX"
                    Case "INT"
                        objItem.FieldType = "NUMERICO"
                    Case "TEXT"
                        objItem.FieldType = "TEXTO"
                        objItem.Letter = String.Empty
                    Case "DATE"
                        objItem.FieldType = "FECHA"
                    Case "PRINTER"
                        objItem.FieldType = "IMPRESORA"
                    Case "MONEDA"
                        objItem.FieldType = "MONEDA"
                End Select

                'Si el valor en la posiciòn 3 es diferente a "" se asigna la longitud
                If item_1(3) <> "" Then objItem.Length = CInt(item_1(3))
                'Si el valor en la posición 4 es diferente a "" se asigna el campo base
                If item_1(4) <> "" Then objItem.BaseField = CInt(item_1(4))


                'Si la longitud es mayor que 112 se usa como ancho, de lo contrario el ancho es 112
                objItem.Width = If(item_1(3) <> "" AndAlso CInt(item_1(3)) > 112, CInt(item_1(3)), 112)
                ' Length and Width come from position 3. An empty value leaves Length unset and
                ' Width at 112, and any value up to 112, such as "50", still gives Width 112. A
                ' non-numeric length or base field makes CInt throw.
                objItem.Read_Only = False

                objItem.DefaultValue = String.Empty

                'Si el valor de item_1 en la posición 6 es igual a "E" asigna al tipo de sección "E"
                If item_1(6) = "E" Then
                    ' Sections other than "E" or "D" leave SectionType and ActualizaChecka at
                    ' their defaults. Here the last four fields go to "D".
                    objItem.SectionType = "E"c
                    objItem.ActualizaChecka = True
                ElseIf item_1(6) = "D" Then
                    objItem.SectionType = "D"c
                    objItem.ActualizaChecka = True
                End If


                'Agrega el registro a la colecciòn
                objItems.Add(objItem)

            Next

            'Devuelve objItems con cada uno de los objetos con sus respectivas propiedades asignadas 
            Return objItems


        End Function

#End Region
    End Class

End Namespace
