' Holds one element's settings for forms and derived classes: a security level, a day range, start
' and end times, e-mail, phone, weekday flags, a permissions object and three further level
' values, all in protected fields that a subclass can reach directly. Most properties are plain
' accessors. The time properties keep only hour and minute inside a Date, and each setter rebuilds
' it from the other half. The weekday setters keep a seven-character "1"/"0" string in step with
' their Boolean flags. The default Permiso property reads and writes entries of the Permisos
' object by index, using the numbers named by the two nested index enums.
Imports System.Data.SqlClient


Namespace Classes
Public Class CLS_ELEMENTO

    ''' <summary>Values of Nivel; level 1 is the one the forms let edit help and use the administrator keys.</summary>
    Public Enum NivelSeguridad
        Administrador = 1
    End Enum

    ''' <summary>
    ''' Indexes into Permisos for the document lists. Without the first and with the second, a list
    ''' shows only this login's documents. The values are those of the same test in 005
    ''' eBOOK/xEBC110014.DocumentOperations.vb (Permisos(0), Permisos(8)), which 005 eBOOK/ModCaptura.vb also names
    ''' eAllCentros = 0 and eWithFilterByCentroGestor = 8. The name hides the class
    ''' Classes.CLS_PERMISOS in this class and those derived from it, so they name that one in full.
    ''' </summary>
    Public Enum CLS_PERMISOS
        LISTAR_DOCUMENTOS_EN_BORRADOR = 0
        LISTAR_DOCUMENTOS_DE_OTROS_USUARIOS = 8
    End Enum

    Protected m_NIVEL As Integer
    Protected m_DIAINI As Integer
    Protected m_DIAFIN As Integer
    ''' <summary>
    ''' Only the Hour and Minute of this Date are used. The setters parse a time-only string, so the
    ''' date part becomes the current date, while the default value is midnight of Date.MinValue.
    ''' </summary>
    Protected m_HORAINI As Date
    Protected m_HORAFIN As Date
    Protected m_EMAIL As String
    Protected m_TELEFONO As String
    Protected m_LUNES As Boolean
    Protected m_MARTES As Boolean
    Protected m_MIERCOLES As Boolean
    Protected m_JUEVES As Boolean
    Protected m_VIERNES As Boolean
    Protected m_SABADO As Boolean
    Protected m_DOMINGO As Boolean
    ''' <summary>
    ''' Seven characters, Monday first, with "1" for a selected day and "0" otherwise, e.g.
    ''' "1111100" for Monday to Friday. It is Nothing until a weekday setter runs, and in this class
    ''' only those setters write it.
    ''' </summary>
    Protected m_DIAS As String
    Protected m_existe As Boolean

    Protected m_UseEmail As Integer
    Property UseEmail As Integer
        Get
            Return Me.m_UseEmail
        End Get
        Set(ByVal Value As Integer)
            Me.m_UseEmail = Value
        End Set
    End Property
    Protected m_CreateDate As Date
    ''' <summary>
    ''' Nothing in this class creates this object, so Permisos must be assigned before the default
    ''' Permiso property is used, or that access fails on Nothing.
    ''' </summary>
    Protected m_PERMISOS As Classes.CLS_PERMISOS
    Protected row As DataRow

    Protected m_NIVELUSER As Integer
    Protected m_NIVELPOS As Integer
    Protected m_NIVELGROUP As Integer

    Property Correo() As String
        Get
            Return Me.m_EMAIL
        End Get
        Set(ByVal Value As String)
            Me.m_EMAIL = Value
        End Set
    End Property
    Property Nivel() As Integer
        Get
            Return Me.m_NIVEL
        End Get
        Set(ByVal Value As Integer)
            Me.m_NIVEL = Value
        End Set
    End Property
    Property DiaInicio() As Integer
        Get
            Return Me.m_DIAINI
        End Get
        Set(ByVal Value As Integer)
            Me.m_DIAINI = Value
        End Set
    End Property
    Property DiaFin() As Integer
        Get
            Return Me.m_DIAFIN
        End Get
        Set(ByVal Value As Integer)
            Me.m_DIAFIN = Value
        End Set
    End Property
    Property HoraInicial() As Integer
        Get
            Return Me.m_HORAINI.Hour
        End Get
        Set(ByVal Value As Integer)
            ' Combines the new hour with the current minute, e.g. MinutoInicial 30 and HoraInicial
            ' = 8 give "08:30:00". An hour outside 0 to 23 makes Convert.ToDateTime throw
            ' FormatException, leaving m_HORAINI unchanged.
            Dim sHora As String = Format(Value, "00") & ":" & Format(Me.MinutoInicial, "00") & ":00"
            Me.m_HORAINI = Convert.ToDateTime(sHora)
        End Set
    End Property
    Property MinutoInicial() As Integer
        Get
            Return Me.m_HORAINI.Minute
        End Get
        Set(ByVal Value As Integer)
            ' Reads the hour back through HoraInicial, so hour and minute can be set in either
            ' order. A minute outside 0 to 59 throws FormatException in the same way.
            Dim sHora As String = Format(Me.HoraInicial, "00") & ":" & Format(Value, "00") & ":00"
            Me.m_HORAINI = Convert.ToDateTime(sHora)
        End Set
    End Property
    Property HoraFinal() As Integer
        Get
            Return Me.m_HORAFIN.Hour
        End Get
        Set(ByVal Value As Integer)
            ' Same rebuild as HoraInicial, for the end time: MinutoFinal 45 and HoraFinal = 17
            ' give 17:45 today. No order between the start and end times is enforced here.
            Dim sHora As String = Format(Value, "00") & ":" & Format(Me.MinutoFinal, "00") & ":00"
            Me.m_HORAFIN = Convert.ToDateTime(sHora)
        End Set
    End Property
    Property MinutoFinal() As Integer
        Get
            Return Me.m_HORAFIN.Minute
        End Get
        Set(ByVal Value As Integer)
            Dim sHora As String = Format(Me.HoraFinal, "00") & ":" & Format(Value, "00") & ":00"
            Me.m_HORAFIN = Convert.ToDateTime(sHora)
        End Set
    End Property
    Property Lunes() As Boolean
        Get
            Return Me.m_LUNES
        End Get
        Set(ByVal Value As Boolean)
            ' Each weekday setter rewrites one position of m_DIAS with Mid. Missing earlier
            ' positions are filled with "0", so setting only Miercoles = True on an empty m_DIAS
            ' gives "001".
            Me.m_DIAS = IIf(Value, "1", "0") + Mid(Me.m_DIAS, 2)
            Me.m_LUNES = Value
        End Set
    End Property
    Property Martes() As Boolean
        Get
            Return Me.m_MARTES
        End Get
        Set(ByVal Value As Boolean)
            ' The padded copy supplies the Monday character, and Mid from position 3 keeps
            ' everything after Tuesday, e.g. "1010101" with Martes = True becomes "1" + "1" +
            ' "10101" = "1110101".
            Me.m_DIAS = Mid(Me.m_DIAS & "0000000", 1, 1) + IIf(Value, "1", "0") + Mid(Me.m_DIAS, 3)
            Me.m_MARTES = Value
        End Set
    End Property
    Property Miercoles() As Boolean
        Get
            Return Me.m_MIERCOLES
        End Get
        Set(ByVal Value As Boolean)
            Me.m_DIAS = Mid(Me.m_DIAS & "0000000", 1, 2) + IIf(Value, "1", "0") + Mid(Me.m_DIAS, 4)
            Me.m_MIERCOLES = Value
        End Set
    End Property
    Property Jueves() As Boolean
        Get
            Return Me.m_JUEVES
        End Get
        Set(ByVal Value As Boolean)
            Me.m_DIAS = Mid(Me.m_DIAS & "0000000", 1, 3) + IIf(Value, "1", "0") + Mid(Me.m_DIAS, 5)
            Me.m_JUEVES = Value
        End Set
    End Property
    Property Viernes() As Boolean
        Get
            Return Me.m_VIERNES
        End Get
        Set(ByVal Value As Boolean)
            Me.m_DIAS = Mid(Me.m_DIAS & "0000000", 1, 4) + IIf(Value, "1", "0") + Mid(Me.m_DIAS, 6)
            Me.m_VIERNES = Value
        End Set
    End Property
    Property Sabado() As Boolean
        Get
            Return Me.m_SABADO
        End Get
        Set(ByVal Value As Boolean)
            Me.m_DIAS = Mid(Me.m_DIAS & "0000000", 1, 5) + IIf(Value, "1", "0") + Mid(Me.m_DIAS, 7)
            Me.m_SABADO = Value
        End Set
    End Property
    Property Domingo() As Boolean
        Get
            Return Me.m_DOMINGO
        End Get
        Set(ByVal Value As Boolean)
            ' Only the first six padded characters are kept before the Sunday flag, so the result
            ' is always exactly seven characters and anything beyond the seventh is dropped, e.g.
            ' "11" with Domingo = True gives "1100001".
            Me.m_DIAS = Mid(Me.m_DIAS & "0000000", 1, 6) + IIf(Value, "1", "0")
            Me.m_DOMINGO = Value
        End Set
    End Property
    Property Existe() As Boolean
        Get
            Return Me.m_existe
        End Get
        Set(ByVal Value As Boolean)
            Me.m_existe = Value
        End Set
    End Property

    Property Permisos() As Classes.CLS_PERMISOS
        Get
            Return Me.m_PERMISOS
        End Get
        Set(ByVal Value As Classes.CLS_PERMISOS)
            Me.m_PERMISOS = Value
        End Set
    End Property

    Property CreateDate() As Date
        Get
            Return Me.m_CreateDate
        End Get
        Set(ByVal Value As Date)
            Me.m_CreateDate = Value
        End Set
    End Property

    ''' <summary>
    ''' Default indexed property, so an instance read as elemento(8) means Permisos(8). The index
    ''' values in use are named by the nested CLS_PERMISOS and PERMISOS_MODULOS enums.
    ''' </summary>
    Default Property Permiso(Index As Integer) As Boolean
        Get
            Return Me.m_PERMISOS(Index)
        End Get
        Set(ByVal Value As Boolean)
            Me.m_PERMISOS(Index) = Value
        End Set
    End Property

    Public ReadOnly Property Dias As String
        Get
            Return Me.m_DIAS
        End Get
    End Property

    ''' <summary>
    ''' Declared without a type, so it takes and returns Object; the setter converts the value into
    ''' the String field through late binding.
    ''' </summary>
    Property Telefono()
        Get
            Return Me.m_TELEFONO
        End Get
        Set(ByVal Value)
            Me.m_TELEFONO = Value
        End Set
    End Property
    Property NivelUser() As Integer
        Get
            Return Me.m_NIVELUSER
        End Get
        Set(ByVal Value As Integer)
            Me.m_NIVELUSER = Value
        End Set
    End Property
    Property NivelPos() As Integer
        Get
            Return Me.m_NIVELPOS
        End Get
        Set(ByVal Value As Integer)
            Me.m_NIVELPOS = Value
        End Set
    End Property
    Property NivelGroup() As Integer
        Get
            Return Me.m_NIVELGROUP
        End Get
        Set(ByVal Value As Integer)
            Me.m_NIVELGROUP = Value
        End Set
    End Property
    ' Indexes of gUsuario.Permisos that CTRL_BookCapture's document help reads (not administrator but QA: own
    ' documents only); the numbers are those of the same rule in 005 xEBC110014.DocumentOperations and ModCaptura.
    Public Enum PERMISOS_MODULOS
        ''' <summary>
        ''' These are the same numbers as the nested CLS_PERMISOS enum, 0 and 8, so both enums index
        ''' the same Permisos entries under different names.
        ''' </summary>
        ADMINISTRADOR = 0
        ADM_QA = 8
    End Enum
End Class
End Namespace
