' Holds one hotel company record, mostly text fields normalised on assignment. CveCia and NomCia
' are required: their setters throw on Nothing, empty or too-long input. Every other string setter
' quietly ignores Nothing or empty input, keeping the previous value, and otherwise trims,
' upper-cases and cuts the text to that field's width with Mid. TypTab and OriEmp carry non-zero
' defaults and take any value.
Namespace CRM.EntityObjects

    Public Class CLS_HotelCompanyInfo

#Region "  Atributos Privados  "

        Private _CveCia As String = String.Empty
        Private _NomCia As String = String.Empty
        ''' <summary>
        ''' Defaults to the character F until set; the setter accepts any Char.
        ''' </summary>
        Private _TypTab As Char = "F"c
        Private _Direcc As String = String.Empty
        Private _Coloni As String = String.Empty
        Private _Ciudad As String = String.Empty
        Private _Estado As String = String.Empty
        Private _Pais As String = String.Empty
        Private _CodPos As String = String.Empty
        Private _Telefo As String = String.Empty
        Private _Fax As String = String.Empty
        Private _Email As String = String.Empty
        Private _RFC As String = String.Empty
        Private _RazonS As String = String.Empty
        Private _Conta1 As String = String.Empty
        Private _Conta2 As String = String.Empty
        Private _Conta3 As String = String.Empty
        Private _PuesC1 As String = String.Empty
        Private _PuesC2 As String = String.Empty
        Private _PuesC3 As String = String.Empty
        Private _Email1 As String = String.Empty
        Private _Email2 As String = String.Empty
        Private _Email3 As String = String.Empty
        Private _TelC1 As String = String.Empty
        Private _TelC2 As String = String.Empty
        Private _TelC3 As String = String.Empty
        Private _ExtC1 As String = String.Empty
        Private _ExtC2 As String = String.Empty
        Private _ExtC3 As String = String.Empty
        Private _CvSeme As String = String.Empty
        ''' <summary>
        ''' Unlike the other string fields this one has no initializer, so FolCed returns Nothing
        ''' until a non-empty value is assigned.
        ''' </summary>
        Private _FolCed As String
        ''' <summary>
        ''' Defaults to 1, not 0, so a new instance already carries that value for OriEmp.
        ''' </summary>
        Private _OriEmp As Integer = 1
        Private _Otro19 As String = String.Empty
        Private _Otro20 As String = String.Empty

#End Region

#Region "  Propiedades  "


#Region "  Mapping=""1""  "

        Public Property CveCia() As String
            Get
                Return Me._CveCia
            End Get
            Set(ByVal value As String)
                ' The length test runs on the untrimmed input and allows 1 to 4 characters.
                ' Example: "ab" is stored as "AB", "abcde" throws, and " ab " (4 characters)
                ' passes and becomes "AB". A value of only spaces also passes and is stored as
                ' empty text.
                If Not String.IsNullOrEmpty(value) AndAlso value.Length > 0 AndAlso value.Length < 5 Then
                    ' ToUpper without arguments uses the current culture, so the stored text can
                    ' depend on the thread's culture for some letters; the same holds for every
                    ' setter below.
                    Me._CveCia = value.Trim.ToUpper
                Else
                    ' Throws a plain System.Exception, so the previous value is kept and callers
                    ' cannot tell this failure apart by exception type.
                    Throw New Exception("Exceso de Caracteres, Longitud Máxima Dos Caracteres")
                End If
            End Set
        End Property

        Public Property NomCia() As String
            Get
                Return Me._NomCia
            End Get
            Set(ByVal value As String)
                ' Same pattern as CveCia with a ceiling of 100 characters on the untrimmed input:
                ' 101 characters throw even if trimming would shorten them, and the stored value
                ' is trimmed and upper-cased.
                If Not String.IsNullOrEmpty(value) AndAlso value.Length > 0 AndAlso value.Length <= 100 Then
                    Me._NomCia = value.Trim.ToUpper
                Else
                    Throw New Exception("Exceso de Caracteres, Longitud Máxima Doscientos Caracteres")
                End If
            End Set
        End Property

        Public Property TypTab() As Char
            Get
                Return Me._TypTab
            End Get
            Set(ByVal value As Char)
                Me._TypTab = value
            End Set
        End Property

        Public Property Direcc() As String
            Get
                Return Me._Direcc
            End Get
            Set(ByVal value As String)
                ' Nothing or empty input is skipped, leaving the old value, so this setter cannot
                ' clear the field with ""; whitespace-only input does clear it, since trimming
                ' leaves empty text. Trimming comes before the cut, so the 100-character limit
                ' applies to the trimmed text, and Mid returns the whole string when it is
                ' shorter. Example: "  av. centro 12  " is stored as "AV. CENTRO 12".
                If Not String.IsNullOrEmpty(value) Then Me._Direcc = Mid(value.Trim.ToUpper, 1, 100)
            End Set
        End Property

        Public Property Coloni() As String
            Get
                Return Me._Coloni
            End Get
            Set(ByVal value As String)
                ' Same trim, upper-case and cut as Direcc, here to 50 characters; Ciudad, Estado
                ' and Pais below use the same width.
                If Not String.IsNullOrEmpty(value) Then Me._Coloni = Mid(value.Trim.ToUpper, 1, 50)
            End Set
        End Property

        Public Property Ciudad() As String
            Get
                Return Me._Ciudad
            End Get
            Set(ByVal value As String)
                If Not String.IsNullOrEmpty(value) Then Me._Ciudad = Mid(value.Trim.ToUpper, 1, 50)
            End Set
        End Property

        Public Property Estado() As String
            Get
                Return Me._Estado
            End Get
            Set(ByVal value As String)
                If Not String.IsNullOrEmpty(value) Then Me._Estado = Mid(value.Trim.ToUpper, 1, 50)
            End Set
        End Property

        Public Property Pais() As String
            Get
                Return Me._Pais
            End Get
            Set(ByVal value As String)
                If Not String.IsNullOrEmpty(value) Then Me._Pais = Mid(value.Trim.ToUpper, 1, 50)
            End Set
        End Property

        Public Property CodPos() As String
            Get
                Return Me._CodPos
            End Get
            Set(ByVal value As String)
                ' Cut to 10 characters after trimming; a 12-character input keeps its first 10.
                If Not String.IsNullOrEmpty(value) Then Me._CodPos = Mid(value.Trim.ToUpper, 1, 10)
            End Set
        End Property

        Public Property Telefo() As String
            Get
                Return Me._Telefo
            End Get
            Set(ByVal value As String)
                ' Cut to 20 characters, the width also used by Fax, RFC and the TelC and ExtC
                ' fields.
                If Not String.IsNullOrEmpty(value) Then Me._Telefo = Mid(value.Trim.ToUpper, 1, 20)
            End Set
        End Property

        Public Property Fax() As String
            Get
                Return Me._Fax
            End Get
            Set(ByVal value As String)
                If Not String.IsNullOrEmpty(value) Then Me._Fax = Mid(value.Trim.ToUpper, 1, 20)
            End Set
        End Property

        Public Property Email() As String
            Get
                Return Me._Email
            End Get
            Set(ByVal value As String)
                ' Upper-casing applies to e-mail text too, so a mixed-case address is stored all
                ' in capitals; the width is 100.
                If Not String.IsNullOrEmpty(value) Then Me._Email = Mid(value.Trim.ToUpper, 1, 100)
            End Set
        End Property

        Public Property RFC() As String
            Get
                Return Me._RFC
            End Get
            Set(ByVal value As String)
                If Not String.IsNullOrEmpty(value) Then Me._RFC = Mid(value.Trim.ToUpper, 1, 20)
            End Set
        End Property

        Public Property RazonS() As String
            Get
                Return Me._RazonS
            End Get
            Set(ByVal value As String)
                ' RazonS has the widest cut, 200 characters.
                If Not String.IsNullOrEmpty(value) Then Me._RazonS = Mid(value.Trim.ToUpper, 1, 200)
            End Set
        End Property

        Public Property Conta1() As String
            Get
                Return Me._Conta1
            End Get
            Set(ByVal value As String)
                ' The three numbered groups (Conta, PuesC, Email 1 to 3) are independent fields
                ' each cut to 100 characters; setting one never touches the others.
                If Not String.IsNullOrEmpty(value) Then Me._Conta1 = Mid(value.Trim.ToUpper, 1, 100)
            End Set
        End Property

        Public Property Conta2() As String
            Get
                Return Me._Conta2
            End Get
            Set(ByVal value As String)
                If Not String.IsNullOrEmpty(value) Then Me._Conta2 = Mid(value.Trim.ToUpper, 1, 100)
            End Set
        End Property

        Public Property Conta3() As String
            Get
                Return Me._Conta3
            End Get
            Set(ByVal value As String)
                If Not String.IsNullOrEmpty(value) Then Me._Conta3 = Mid(value.Trim.ToUpper, 1, 100)
            End Set
        End Property

        Public Property PuesC1() As String
            Get
                Return Me._PuesC1
            End Get
            Set(ByVal value As String)
                If Not String.IsNullOrEmpty(value) Then Me._PuesC1 = Mid(value.Trim.ToUpper, 1, 100)
            End Set
        End Property

        Public Property PuesC2() As String
            Get
                Return Me._PuesC2
            End Get
            Set(ByVal value As String)
                If Not String.IsNullOrEmpty(value) Then Me._PuesC2 = Mid(value.Trim.ToUpper, 1, 100)
            End Set
        End Property

        Public Property PuesC3() As String
            Get
                Return Me._PuesC3
            End Get
            Set(ByVal value As String)
                If Not String.IsNullOrEmpty(value) Then Me._PuesC3 = Mid(value.Trim.ToUpper, 1, 100)
            End Set
        End Property

        Public Property Email1() As String
            Get
                Return Me._Email1
            End Get
            Set(ByVal value As String)
                If Not String.IsNullOrEmpty(value) Then Me._Email1 = Mid(value.Trim.ToUpper, 1, 100)
            End Set
        End Property

        Public Property Email2() As String
            Get
                Return Me._Email2
            End Get
            Set(ByVal value As String)
                If Not String.IsNullOrEmpty(value) Then Me._Email2 = Mid(value.Trim.ToUpper, 1, 100)
            End Set
        End Property

        Public Property Email3() As String
            Get
                Return Me._Email3
            End Get
            Set(ByVal value As String)
                If Not String.IsNullOrEmpty(value) Then Me._Email3 = Mid(value.Trim.ToUpper, 1, 100)
            End Set
        End Property

        Public Property TelC1() As String
            Get
                Return Me._TelC1
            End Get
            Set(ByVal value As String)
                ' TelC1 to TelC3 and ExtC1 to ExtC3 are cut to 20 characters; they are kept as
                ' text, so leading zeros survive.
                If Not String.IsNullOrEmpty(value) Then Me._TelC1 = Mid(value.Trim.ToUpper, 1, 20)
            End Set
        End Property

        Public Property TelC2() As String
            Get
                Return Me._TelC2
            End Get
            Set(ByVal value As String)
                If Not String.IsNullOrEmpty(value) Then Me._TelC2 = Mid(value.Trim.ToUpper, 1, 20)
            End Set
        End Property

        Public Property TelC3() As String
            Get
                Return Me._TelC3
            End Get
            Set(ByVal value As String)
                If Not String.IsNullOrEmpty(value) Then Me._TelC3 = Mid(value.Trim.ToUpper, 1, 20)
            End Set
        End Property

        Public Property ExtC1() As String
            Get
                Return Me._ExtC1
            End Get
            Set(ByVal value As String)
                If Not String.IsNullOrEmpty(value) Then Me._ExtC1 = Mid(value.Trim.ToUpper, 1, 20)
            End Set
        End Property

        Public Property ExtC2() As String
            Get
                Return Me._ExtC2
            End Get
            Set(ByVal value As String)
                If Not String.IsNullOrEmpty(value) Then Me._ExtC2 = Mid(value.Trim.ToUpper, 1, 20)
            End Set
        End Property

        Public Property ExtC3() As String
            Get
                Return Me._ExtC3
            End Get
            Set(ByVal value As String)
                If Not String.IsNullOrEmpty(value) Then Me._ExtC3 = Mid(value.Trim.ToUpper, 1, 20)
            End Set
        End Property

        Public Property CvSeme() As String
            Get
                Return Me._CvSeme
            End Get
            Set(ByVal value As String)
                ' Cut to 4 characters, the narrowest width here, shared with Otro19 and Otro20.
                If Not String.IsNullOrEmpty(value) Then Me._CvSeme = Mid(value.Trim.ToUpper, 1, 4)
            End Set
        End Property

        Public Property FolCed() As String
            Get
                Return Me._FolCed
            End Get
            Set(ByVal value As String)
                ' Because empty input is skipped, assigning "" leaves FolCed at Nothing on a fresh
                ' instance.
                If Not String.IsNullOrEmpty(value) Then Me._FolCed = Mid(value.Trim.ToUpper, 1, 20)
            End Set
        End Property

        Public Property OriEmp() As Integer
            Get
                Return Me._OriEmp
            End Get
            Set(ByVal value As Integer)
                ' No range check; any Integer replaces the default of 1.
                Me._OriEmp = value
            End Set
        End Property

        Public Property Otro19() As String
            Get
                Return Me._Otro19
            End Get
            Set(ByVal value As String)
                ' Otro19 and Otro20 behave like CvSeme: skip empty input, then trim, upper-case
                ' and keep at most 4 characters.
                If Not String.IsNullOrEmpty(value) Then Me._Otro19 = Mid(value.Trim.ToUpper, 1, 4)
            End Set
        End Property

        Public Property Otro20() As String
            Get
                Return Me._Otro20
            End Get
            Set(ByVal value As String)
                If Not String.IsNullOrEmpty(value) Then Me._Otro20 = Mid(value.Trim.ToUpper, 1, 4)
            End Set
        End Property

#End Region

#End Region


    End Class

End Namespace
