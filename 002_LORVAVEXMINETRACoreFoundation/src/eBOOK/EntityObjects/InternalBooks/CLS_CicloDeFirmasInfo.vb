Namespace eBook.EntityObjects.InternalBooks
    ''' <summary>
    ''' Holds one signing cycle's settings, read and saved through the columns named in FieldName.
    ''' The eTipoDeCiclo members are fixed at 0, 1 and 2, so renumbering them changes which cycle
    ''' type each number means.
    ''' </summary>
    Public Class CLS_CicloDeFirmasInfo
        ''' <summary>
        ''' Define las propiedades del Ciclo, estructura y GUI.
        ''' </summary>
        Public Enum eTipoDeCiclo
            ''' <summary>Todos los involucrados pueden firmar en el mismo orden, no hay jerarquías.</summary>
            Mancomunada = 0

            ''' <summary>El orden de los involucrados para firmar, va de jerarquía más baja a más alta.</summary>
            Jerarquica = 1

            ''' <summary>El orden de los involucrados para firmar está bajo control de un Flujo de Trabajo.</summary>
            FlujoDeTrabajo = 2
            Actas = 3 ' only named by 005 CTRL_BookCapture (acts are signed group by group in order); number inferred

        End Enum ' eTipoDeCiclo

        ' Field Name
        ' ------------------------------------
        Public Class FieldName
            ''' <summary>
            ''' The key is read from the NUM_DOC column, not from a column called Id.
            ''' </summary>
            Public Const Id As String = "NUM_DOC"
            Public Const Clave As String = "Clave"
            Public Const Nombre As String = "Nombre"
            Public Const Descripcion As String = "Descripcion"
            Public Const BookId As String = "BookId"
            Public Const TipoDeCiclo As String = "TipoDeCiclo"
            Public Const PermitirCancelar As String = "PermitirCancelar"
            Public Const PermitirDescartar As String = "PermitirDescartar"
            Public Const ProcesoTerminalCiclo As String = "ProcesoTerminalCiclo"
            Public Const UseSchedule As String = "UseSchedule"
            Public Const ScheduleId As String = "ScheduleId"
            Public Const ActivarFirmaLote As String = "ActivarFirmaLote"
            Public Const AutoFinalizaProceso As String = "AutoFinalizaProceso"
            Public Const ReporteLote As String = "ReporteLote"
            Public Const ActivaDevolucion As String = "ActivaDevolucion"
            Public Const ReporteDevolucion As String = "ReporteDevolucion"
            Public Const CamposValidacionSustitucion As String = "CamposValidacionSustitucion"
        End Class


        Public Property Id() As Integer
        Public Property Clave() As String
        Public Property Nombre() As String
        Public Property Descripcion() As String
        Public Property BookId() As Integer
        ''' <summary>
        ''' The property is spelled TipodeCiclo, while its column constant is TipoDeCiclo.
        ''' </summary>
        Public Property TipodeCiclo As eTipoDeCiclo
        Public Property PermitirCancelar As Integer
        Public Property PermitirDescartar As Integer
        Public Property ProcesoTerminalCiclo As Integer
        Public Property UseSchedule As Boolean
        Public Property ScheduleId As Integer
        Public Property ActivarFirmaLote As Boolean
        Public Property AutoFinalizaProceso As Boolean
        ''' <summary>
        ''' The property is ReporteLotes but its column is ReporteLote, so mapping by property name
        ''' would miss it.
        ''' </summary>
        Public Property ReporteLotes As Integer
        Public Property ActivaDevolucion As Boolean
        Public Property ReporteDevolucion As Integer
        Public Property CamposValidacionSustitucion As String

    End Class
End Namespace
