' Holds plain data records for OLAP cube definitions, the per-field layout settings of those
' cubes, workflow steps, and visual menus with their buttons. Each class keeps its values in
' private fields behind simple get/set properties, with no validation or logic in between. Each
' class also nests a class of string constants that pairs most properties with a key text, so
' other code can refer to a value by a fixed name. A menu record carries its buttons as a list of
' button records, and each button also holds an IdMenuVisual value.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.Basic

Namespace eBook.EntityObjects.InternalBooks

    ''' <summary>
    ''' Record for one OLAP cube: its identity, display texts, a layout file name, a report source
    ''' number and two permission flags.
    ''' </summary>
    Public Class CLS_OLAPCubeInfo

        ''' <summary>
        ''' The string fields start as empty strings, so Name, Description and LayoutFileName read
        ''' as "" rather than Nothing until assigned. Id and ReportSourceId start at 0 and both
        ''' flags start False.
        ''' </summary>
        Public Sub New()
            Me._NAME = String.Empty
            Me._DESCRIPTION = String.Empty
            Me._LAYOUTFILENAME = String.Empty
        End Sub

        ''' <summary>
        ''' Keys for this record's properties; LayoutFileName has no key here, so any code that
        ''' walks these constants to read or write values will not reach it.
        ''' </summary>
        Public Class FieldName
            ''' <summary>
            ''' Id is keyed as num_doc, not as "id"; the same text is used in
            ''' CLS_OLAPCubeFieldsCfgInfo.
            ''' </summary>
            Public Const Id As String = "num_doc"
            Public Const Name As String = "name"
            Public Const Description As String = "description"
            Public Const ReportSourceId As String = "reportsourceid"
            Public Const AllowPrintPreview As String = "AllowPrintPreview"
            Public Const AllowExportExcel As String = "AllowExportExcel"
        End Class

        Public Property Id() As Integer
            Get
                Return Me._NUM_DOC
            End Get
            Set(ByVal Value As Integer)
                Me._NUM_DOC = Value
            End Set
        End Property
        Public Property Name() As String
            Get
                Return Me._NAME
            End Get
            Set(ByVal Value As String)
                Me._NAME = Value
            End Set
        End Property
        Public Property Description() As String
            Get
                Return Me._DESCRIPTION
            End Get
            Set(ByVal Value As String)
                Me._DESCRIPTION = Value
            End Set
        End Property
        Public Property ReportSourceId() As Integer
            Get
                Return Me._REPORTSOURCEID
            End Get
            Set(ByVal Value As Integer)
                Me._REPORTSOURCEID = Value
            End Set
        End Property
        Public Property LayoutFileName() As String
            Get
                Return Me._LAYOUTFILENAME
            End Get
            Set(ByVal Value As String)
                Me._LAYOUTFILENAME = Value
            End Set
        End Property
        Public Property AllowPrintPreview() As Boolean
            Get
                Return Me._ALLOWPRINTPREVIEW
            End Get
            Set(ByVal Value As Boolean)
                Me._ALLOWPRINTPREVIEW = Value
            End Set
        End Property
        Public Property AllowExportExcel() As Boolean
            Get
                Return Me._ALLOWEXPORTEXCEL
            End Get
            Set(ByVal Value As Boolean)
                Me._ALLOWEXPORTEXCEL = Value
            End Set
        End Property

        ''' <summary>
        ''' An Id that was never assigned reads as 0.
        ''' </summary>
        Private _NUM_DOC As Integer
        Private _NAME As String
        Private _DESCRIPTION As String
        Private _REPORTSOURCEID As Integer
        Private _LAYOUTFILENAME As String
        Private _ALLOWPRINTPREVIEW As Boolean
        Private _ALLOWEXPORTEXCEL As Boolean

    End Class

    ''' <summary>
    ''' Record for one field shown in an OLAP cube: its field name, caption, column width, format
    ''' settings and area, plus the OLAPCubeId value it carries.
    ''' </summary>
    Public Class CLS_OLAPCubeFieldsCfgInfo

        ''' <summary>
        ''' FieldName, Caption and formatString start as "", so they are never Nothing unless a
        ''' caller assigns Nothing.
        ''' </summary>
        Public Sub New()
            Me._FIELDNAME = String.Empty
            Me._CAPTION = String.Empty
            ' Width defaults to 112, so a new instance that never sets Width reports 112, while
            ' formatType and area report 0.
            Me._WIDTH = 112
            Me._FORMATSTRING = String.Empty
        End Sub

        ''' <summary>
        ''' This nested class is named FieldNames, while CLS_OLAPCubeInfo's is FieldName, so code
        ''' using both must spell each one as declared.
        ''' </summary>
        Public Class FieldNames

            Public Const Id As String = "num_doc"
            Public Const OLAPCubeId As String = "OLAPCubeId"
            Public Const FieldName As String = "fieldname"
            Public Const Caption As String = "caption"
            Public Const Width As String = "width"
            Public Const formatString As String = "formatString"
            Public Const formatType As String = "formatType"
            Public Const area As String = "area"

        End Class

        Public Property Id() As Integer
            Get
                Return Me._NUM_DOC
            End Get
            Set(ByVal Value As Integer)
                Me._NUM_DOC = Value
            End Set
        End Property
        Public Property OLAPCubeId() As Integer
            Get
                Return Me._OLAPCUBEID
            End Get
            Set(ByVal Value As Integer)
                Me._OLAPCUBEID = Value
            End Set
        End Property
        Public Property FieldName() As String
            Get
                Return Me._FIELDNAME
            End Get
            Set(ByVal Value As String)
                Me._FIELDNAME = Value
            End Set
        End Property
        Public Property Caption() As String
            Get
                Return Me._CAPTION
            End Get
            Set(ByVal Value As String)
                Me._CAPTION = Value
            End Set
        End Property
        Public Property Width() As Integer
            Get
                Return Me._WIDTH
            End Get
            Set(ByVal Value As Integer)
                Me._WIDTH = Value
            End Set
        End Property
        Public Property formatString() As String
            Get
                Return Me._FORMATSTRING
            End Get
            Set(ByVal Value As String)
                Me._FORMATSTRING = Value
            End Set
        End Property
        ''' <summary>
        ''' formatType and area are plain Integers with no enum or range check here; any value,
        ''' including negatives, is stored as given.
        ''' </summary>
        Public Property formatType() As Integer
            Get
                Return Me._FORMATTYPE
            End Get
            Set(ByVal Value As Integer)
                Me._FORMATTYPE = Value
            End Set
        End Property
        Public Property area() As Integer
            Get
                Return Me._AREA
            End Get
            Set(ByVal Value As Integer)
                Me._AREA = Value
            End Set
        End Property

        Private _NUM_DOC As Integer
        Private _OLAPCUBEID As Integer
        Private _FIELDNAME As String
        Private _CAPTION As String
        Private _WIDTH As Integer
        Private _FORMATSTRING As String
        Private _FORMATTYPE As Integer
        Private _AREA As Integer

    End Class

    ''' <summary>
    ''' Record for one step of a workflow cycle. There is no constructor, so every String property
    ''' reads as Nothing until it is assigned, and the Integer and Boolean ones read as 0 and False.
    ''' </summary>
    Public Class CLS_PasosFlujoDeTrabajoInfo

        Public Class FieldNames
            ''' <summary>
            ''' The Id key is written Num_Doc here, while the other classes use num_doc or NUM_DOC;
            ''' any comparison of these keys that is case-sensitive will treat them as different.
            ''' </summary>
            Public Const Id As String = "Num_Doc"
            Public Const IdCiclo As String = "IdCiclo"
            Public Const ClavePaso As String = "ClavePaso"
            Public Const Nombre As String = "Nombre"
            Public Const Descripcion As String = "Descripcion"
            Public Const OrdenDelPaso As String = "OrdenDelPaso"
            Public Const PermiteImportarDocto As String = "PermiteImportarDocto"
            Public Const DigitalizaParaFirmar As String = "DigitalizaParaFirmar"
            Public Const ReglasPaso As String = "ReglasPaso"
        End Class

        Public Property Id() As Integer
            Get
                Return Me._NUM_DOC
            End Get
            Set(ByVal Value As Integer)
                Me._NUM_DOC = Value
            End Set
        End Property


        ''' <summary>
        ''' IdCiclo is a String, while every other Id-like property in this file is an Integer, so
        ''' matching it against an Integer Id needs an explicit conversion.
        ''' </summary>
        Public Property IdCiclo() As String
            Get
                Return Me._IDCICLO
            End Get
            Set(ByVal Value As String)
                Me._IDCICLO = Value
            End Set
        End Property

        Public Property ClavePaso() As String
            Get
                Return Me._CLAVEPASO
            End Get
            Set(ByVal Value As String)
                Me._CLAVEPASO = Value
            End Set
        End Property

        Public Property Nombre() As String
            Get
                Return Me._NOMBRE
            End Get
            Set(ByVal Value As String)
                Me._NOMBRE = Value
            End Set
        End Property


        Public Property Descripcion() As String
            Get
                Return Me._DESCRIPCION
            End Get
            Set(ByVal Value As String)
                Me._DESCRIPCION = Value
            End Set
        End Property

        ''' <summary>
        ''' Nothing here checks OrdenDelPaso for duplicates, gaps or range; two steps can hold the
        ''' same order value.
        ''' </summary>
        Public Property OrdenDelPaso() As Integer
            Get
                Return Me._ORDENDELPASO
            End Get
            Set(ByVal Value As Integer)
                Me._ORDENDELPASO = Value
            End Set
        End Property

        Public Property PermiteImportarDocto() As Boolean
            Get
                Return Me._PERMITEIMPORTARDOCTO
            End Get
            Set(ByVal Value As Boolean)
                Me._PERMITEIMPORTARDOCTO = Value
            End Set
        End Property

        Public Property DigitalizaParaFirmar() As Boolean
            Get
                Return Me._DIGITALIZAPARAFIRMAR
            End Get
            Set(ByVal value As Boolean)
                Me._DIGITALIZAPARAFIRMAR = value
            End Set
        End Property

        ''' <summary>
        ''' ReglasPaso is free text with no structure enforced by this class.
        ''' </summary>
        Public Property ReglasPaso() As String
            Get
                Return Me._REGLASPASO
            End Get
            Set(ByVal value As String)
                Me._REGLASPASO = value
            End Set
        End Property

        Private _NUM_DOC As Integer
        Private _IDCICLO As String
        Private _CLAVEPASO As String
        Private _NOMBRE As String
        Private _DESCRIPCION As String
        Private _ORDENDELPASO As Integer
        Private _PERMITEIMPORTARDOCTO As Boolean
        Private _DIGITALIZAPARAFIRMAR As Boolean
        Private _REGLASPASO As String

    End Class

    ''' <summary>
    ''' Record for one button placed on a visual menu: its menu number, key, texts, kind, color,
    ''' position and an IdOpcion value.
    ''' </summary>
    Public Class CLS_MenuVisualBotonInfo

        Public Class FieldName
            Public Const Id As String = "NUM_DOC"
            Public Const IdMenuVisual As String = "IdMenuVisual"
            Public Const Clave As String = "Clave"
            Public Const Nombre As String = "Nombre"
            Public Const Descripcion As String = "Descricion"
            Public Const TipoBoton As String = "TipoBoton"
            Public Const ColorFoco As String = "ColorFoco"
            Public Const CoordenadaX As String = "CoordenadaX"
            Public Const CoordenadaY As String = "CoordenadaY"
            Public Const IdOpcion As String = "IdOpcion"
        End Class

        ''' <summary>
        ''' The first three members take implicit values Boton = 0, Foco = 1, Link = 2, so inserting
        ''' a member before Link or reordering them changes the numbers behind every later member
        ''' and its aliases.
        ''' </summary>
        Public Enum eTipoBoton
            Boton
            Foco
            Link
            ' The names the visual-menu forms use: xEBD380010 (Click, Imagen, Hyperlink), xEBD370010 (Icono, Texto).
            Click = Boton
            Imagen = Foco
            Icono = Foco
            Hyperlink = Link
            Texto = Link
        End Enum

        ''' <summary>
        ''' Implicit values run Morado = 0 through Naranja = 7 in declaration order.
        ''' </summary>
        Public Enum eColorFoco
            Morado
            Rosa
            Amarillo
            Azul
            Gris
            Verde
            Rojo
            Naranja
            ' The names the visual-menu forms use: xEBD380010's arrows (three have no match above), xEBD370010's.
            BlueXL
            GreenXL
            Black
            ''' <summary>
            ''' From here on every member is an explicit alias of 0 to 7. A new member added after
            ''' Orange with no value would take Orange + 1 = 8 and so equal BlueXL.
            ''' </summary>
            Violeta = Morado
            Rosado = Rosa
            Plomo = Gris
            Yellow = Amarillo
            Blue = Azul
            Green = Verde
            Red = Rojo
            Orange = Naranja
        End Enum

        Public Property Id() As Integer
            Get
                Return Me._NUM_DOC
            End Get
            Set(ByVal value As Integer)
                Me._NUM_DOC = value
            End Set
        End Property

        Public Property IdMenuVisual() As Integer
            Get
                Return Me._IDMENUVISUAL
            End Get
            Set(ByVal value As Integer)
                Me._IDMENUVISUAL = value
            End Set
        End Property

        Public Property Clave() As String
            Get
                Return Me._CLAVE
            End Get
            Set(ByVal value As String)
                Me._CLAVE = value
            End Set
        End Property

        Public Property Nombre() As String
            Get
                Return Me._NOMBRE
            End Get
            Set(ByVal value As String)
                Me._NOMBRE = value
            End Set
        End Property

        Public Property Descripcion() As String
            Get
                Return Me._DESCRIPCION
            End Get
            Set(ByVal value As String)
                Me._DESCRIPCION = value
            End Set
        End Property

        ''' <summary>
        ''' An unassigned button reads as 0, which is Boton, also reachable as Click.
        ''' </summary>
        Public Property TipoBoton() As eTipoBoton
            Get
                Return Me._TIPOBOTON
            End Get
            Set(ByVal value As eTipoBoton)
                Me._TIPOBOTON = value
            End Set
        End Property

        ''' <summary>
        ''' An unassigned button reads as 0, which is Morado, also reachable as Violeta. Any Integer
        ''' can be cast into this type, so a value such as 42 is stored without a matching name.
        ''' </summary>
        Public Property ColorFoco() As eColorFoco
            Get
                Return Me._COLORFOCO
            End Get
            Set(ByVal value As eColorFoco)
                Me._COLORFOCO = value
            End Set
        End Property

        ''' <summary>
        ''' CoordenadaX and CoordenadaY are plain Integers with no bounds check; negative or very
        ''' large positions are kept as given.
        ''' </summary>
        Public Property CoordenadaX() As Integer
            Get
                Return Me._COORDENADAX
            End Get
            Set(ByVal value As Integer)
                Me._COORDENADAX = value
            End Set
        End Property

        Public Property CoordenadaY() As Integer
            Get
                Return Me._COORDENADAY
            End Get
            Set(ByVal value As Integer)
                Me._COORDENADAY = value
            End Set
        End Property

        Public Property IdOpcion() As Integer
            Get
                Return Me._IDOPCION
            End Get
            Set(ByVal value As Integer)
                Me._IDOPCION = value
            End Set
        End Property

        Private _NUM_DOC As Integer
        Private _IDMENUVISUAL As Integer
        Private _CLAVE As String
        Private _NOMBRE As String
        Private _DESCRIPCION As String
        Private _TIPOBOTON As eTipoBoton
        Private _COLORFOCO As eColorFoco
        Private _COORDENADAX As Integer
        Private _COORDENADAY As Integer
        Private _IDOPCION As Integer

    End Class

    ''' <summary>
    ''' Record for one visual menu: key, texts, an image name, the image bytes themselves and the
    ''' buttons placed on it.
    ''' </summary>
    Public Class CLS_MenuVisualInfo

        ''' <summary>
        ''' Imagen and Botones have no keys here, so code that works only from these constants will
        ''' not reach the image bytes or the button list.
        ''' </summary>
        Public Class FieldName
            Public Const Id As String = "NUM_DOC"
            Public Const Clave As String = "Clave"
            Public Const Nombre As String = "Nombre"
            Public Const Descripcion As String = "Descripcion"
            Public Const NombreImagen As String = "NombreImagen"
        End Class

        Public Property Id() As Integer
            Get
                Return Me._NUM_DOC
            End Get
            Set(ByVal value As Integer)
                Me._NUM_DOC = value
            End Set
        End Property

        Public Property Clave() As String
            Get
                Return Me._CLAVE
            End Get
            Set(ByVal value As String)
                Me._CLAVE = value
            End Set
        End Property

        Public Property Nombre() As String
            Get
                Return Me._NOMBRE
            End Get
            Set(ByVal value As String)
                Me._NOMBRE = value
            End Set
        End Property

        Public Property Descripcion() As String
            Get
                Return Me._DESCRIPCION
            End Get
            Set(ByVal value As String)
                Me._DESCRIPCION = value
            End Set
        End Property

        Public Property NombreImagen() As String
            Get
                Return Me._NOMBREIMAGEN
            End Get
            Set(ByVal value As String)
                Me._NOMBREIMAGEN = value
            End Set
        End Property

        ''' <summary>
        ''' The getter returns the same array that was stored, not a copy, so changing its bytes
        ''' through any reference changes this record's image.
        ''' </summary>
        Public Property Imagen() As Byte()
            Get
                Return Me._IMAGEN
            End Get
            Set(ByVal value As Byte())
                Me._IMAGEN = value
            End Set
        End Property

        ''' <summary>
        ''' Botones reads as Nothing until a list is assigned, so callers must check it before
        ''' iterating or adding. The getter returns the stored list itself, so items added or
        ''' removed through it change this menu's buttons directly.
        ''' </summary>
        Public Property Botones() As List(Of CLS_MenuVisualBotonInfo)
            Get
                Return Me._LISTA_BOTONES
            End Get
            Set(ByVal value As List(Of CLS_MenuVisualBotonInfo))
                Me._LISTA_BOTONES = value
            End Set
        End Property

        Private _NUM_DOC As Integer
        Private _CLAVE As String
        Private _NOMBRE As String
        Private _DESCRIPCION As String
        Private _NOMBREIMAGEN As String
        Private _IMAGEN As Byte()

        ''' <summary>
        ''' Holds the list reference passed to the Botones setter; a list shared between two menus
        ''' stays one list.
        ''' </summary>
        Private _LISTA_BOTONES As List(Of CLS_MenuVisualBotonInfo)

    End Class

End Namespace
