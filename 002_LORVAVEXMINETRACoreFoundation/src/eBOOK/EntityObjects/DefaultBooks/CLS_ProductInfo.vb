Namespace eBOOK.EntityObjects.DefaultBooks
  ''' <summary>
  ''' Sales representative record. Every value is kept as given, with no checks.
  ''' </summary>
  Public Class CLS_EjecutivoVentasInfo

    Public Property EjecutivoVentas() As String
    Public Property eMail() As String
    Public Property ParticipaEnLand() As String
    Public Property Lider() As String
    Public Property cveEjecutivo() As String
    Public Property Equipo() As String
    Public Property UltimoCorreoLan() As Integer

    ''' <summary>
    ''' Each column name here matches its property name, so renaming a property does not rename its
    ''' column. The matching constant has to change as well.
    ''' </summary>
    Public Class DataBaseFieldname
      Public Const EjecutivoVentas = "EjecutivoVentas"
      Public Const eMail = "eMail"
      Public Const ParticipaEnLand = "ParticipaEnLand"
      Public Const Lider = "Lider"
      Public Const cveEjecutivo = "cveEjecutivo"
      Public Const Equipo = "Equipo"
      Public Const UltimoCorreoLan = "UltimoCorreoLan"
    End Class


  End Class

  ''' <summary>
  ''' Catalogue product. Most values are auto-properties; the first few keep Protected backing
  ''' fields, so a subclass can read or write them without going through the property.
  ''' </summary>
  Public Class CLS_ProductInfo

    Public Property RFCProveedor As String

    Public Property RazonSocialProveedor() As String


    Protected m_Id As Long
    ''' <summary>
    ''' Obtiene o establece el identificador del producto.
    ''' </summary>
    Public Property Id() As Long
      Get
        Return Me.m_Id
      End Get
      Set(ByVal Value As Long)
        Me.m_Id = Value
      End Set
    End Property

    ''' <summary>
    ''' Starts as String.Empty, so Code, Name and Description are never Nothing until a caller sets
    ''' them. The auto-properties such as BarCode start as Nothing.
    ''' </summary>
    Protected m_Code As String = String.Empty
    ''' <summary>
    ''' Obtiene o establece el codigo del producto.
    ''' </summary>
    Public Property Code() As String
      Get
        Return Me.m_Code
      End Get
      Set(ByVal Value As String)
        Me.m_Code = Value
      End Set
    End Property

    Protected m_Name As String = String.Empty
    ''' <summary>
    ''' Obtiene o establece el nombre del producto.
    ''' </summary>
    Public Property Name() As String
      Get
        Return Me.m_Name
      End Get
      Set(ByVal Value As String)
        Me.m_Name = Value
      End Set
    End Property

    Protected m_Description As String = String.Empty
    ''' <summary>
    ''' Obtiene o establece la descripción del producto.
    ''' </summary>
    Public Property Description() As String
      Get
        Return Me.m_Description
      End Get
      Set(ByVal Value As String)
        Me.m_Description = Value
      End Set
    End Property

    ''' <summary>
    ''' A new instance starts at -1 rather than 0, so code that checks whether a category has been
    ''' set must compare with -1.
    ''' </summary>
    Protected m_CategoryId As Integer = -1
    ''' <summary>
    ''' Obtiene o establece el Id de la categoria del producto.
    ''' </summary>
    Public Property CategoryId() As Integer
      Get
        Return Me.m_CategoryId
      End Get
      Set(ByVal Value As Integer)
        Me.m_CategoryId = Value
      End Set
    End Property

    Protected m_Price As Decimal = 0
    ''' <summary>
    ''' Obtiene o establece el precio del producto.
    ''' </summary>
    Public Property Price() As Decimal
      Get
        Return Me.m_Price
      End Get
      Set(ByVal Value As Decimal)
        Me.m_Price = Value
      End Set
    End Property

    Protected m_Tax As Decimal
    ''' <summary>
    ''' Obtiene o establece el impuesto del producto.
    ''' </summary>
    Public Property Tax() As Decimal
      Get
        Return Me.m_Tax
      End Get
      Set(ByVal Value As Decimal)
        Me.m_Tax = Value
      End Set
    End Property

    ''' <summary>
    ''' Obtiene o establece el identificador de la moneda.
    ''' </summary>
    Public Property CurrencyId() As Integer = 1

    ''' <summary>
    ''' Obtiene o establece el Código de barras del producto
    ''' </summary>
    Public Property BarCode As String

    ''' <summary>
    ''' Obtiene o establece la Unidad de medida del producto
    ''' </summary>
    Public Property MeasureUnit As String

    ''' <summary>
    ''' Obtiene o establece la cuenta contable que se utilizará por default en la ventas que se hagan con este producto
    ''' </summary>
    Public Property AccountNumber As String

    ''' <summary>
    ''' Obtiene o establece la Unidad de empaque del producto
    ''' </summary>
    Public Property PackingUnit As String


    ''' <summary>
    ''' Obtiene o establece la Agrupación 1 del producto
    ''' </summary>
    Public Property Group1 As String


    ''' <summary>
    ''' Obtiene o establece la Agrupación 2 del producto
    ''' </summary>
    Public Property Group2 As String

    ''' <summary>
    ''' Obtiene o establece la cantidad de piezas que pueden ser empacadas en la unidad de empaque
    ''' </summary>
    Public Property PackingQuantity As Double


    ''' <summary>
    ''' Obtiene o establece la cantidad de producto que se agrupa en una unidad de medida
    ''' </summary>
    Public Property MeasureUnitQuantity As Double

    ''' <summary>
    ''' Obtiene o establece la cantidad mínima
    ''' </summary>
    Public Property MinimumQuantity As Double


    ''' <summary>
    ''' Obtiene o establece la cantidad máxima
    ''' </summary>
    Public Property MaximumQuantity As Double


    ''' <summary>
    ''' Obtiene o establece el precio de venta 2 del producto.
    ''' </summary>
    Public Property Price2 As Decimal

    ''' <summary>
    ''' Obtiene o establece el precio de venta 3 del producto.
    ''' </summary>
    Public Property Price3 As Decimal

    ''' <summary>
    ''' Obtiene o establece el precio de venta 4 del producto.
    ''' </summary>
    Public Property Price4 As Decimal

    ''' <summary>
    ''' Obtiene o establece el Peso del producto referenciado
    ''' </summary>
    Public Property Weight As Double

    ''' <summary>
    ''' Impuestos aplicables separados por una "," Ejemplo: IVA,IEPS
    ''' </summary>
    Public Property ApplicableTaxes As String

    ''' <summary>
    ''' Obtiene o establece el identificador de el Multid de la tabla impuestos donde se encuentran los impuestos
    ''' </summary>
    Public Property ApplicableTaxesMultId As Integer


    ''' <summary>
    ''' Obtiene o establece el Costo del stock
    ''' </summary>
    Public Property MonetaryStock As Decimal

    ''' <summary>
    ''' Obtiene o establece la Cantidad del stock
    ''' </summary>
    Public Property QuantityStock As Double


    ''' <summary>
    ''' Obtiene o establece Costo de Ultima entrada
    ''' </summary>
    Public Property LastEntryPrice As Decimal

    ''' <summary>
    ''' Obtiene o establece Fecha de Ultima entrada
    ''' </summary>
    Public Property LastEntryDate As Date

    ''' <summary>
    ''' Obtiene o establece el Costo de la ultima salida
    ''' </summary>
    Public Property LastOutputPrice As Decimal

    ''' <summary>
    ''' Obtiene o establece la Fecha de la ultima salida
    ''' </summary>
    Public Property LastOutputDate As Date

    ''' <summary>
    ''' Obtiene o establece Cadena de caracteres de Factores de conversión
    ''' </summary>
    ''' <value>Cadena de caracteres conteniendo los factores de conversión puede ser vacío.  Ejemplo:  100,2,300,4,9800,2</value>
    ''' <returns>Cadena de caracteres</returns>
    ''' <remarks>Cada factor de conversión está formado por: El multiid de la unidad de medida, el factor de conversión</remarks>
    Public Property FactorConversion As String


    ''' <summary>
    ''' Obtiene o establece Identificador de la clave de ingrediente del producto
    ''' </summary>
    ''' <value>Cadena de caracteres conteniendo el Identificador de la clave de ingrediente</value>
    ''' <returns>Cadena de caracteres</returns>
    Public Property ClaveIngrediente As String

    ''' <summary>
    ''' Minimum and maximum price are Double, while Price and Price2 to Price4 are Decimal, so
    ''' comparing them needs a type conversion.
    ''' </summary>
    Public Property PrecioMinimo As Double
    Public Property PrecioMaximo As Double
    Public Property IEPS As Double
    Public Property AfectaExistencia As String

    ''' <summary>
    ''' Clave de Producto o Servicio
    ''' </summary>
    ''' <value>Cadena de caracteres conteniendo la clave de Clave de Producto o Servicio</value>
    ''' <returns>Cadena de caracteres</returns>
    Public Property ClaveProdServ As String

    ''' <summary>
    ''' Clave de Unidad
    ''' </summary>
    ''' <value>Cadena de caracteres conteniendo la clave de Unidad</value>
    ''' <returns>Cadena de caracteres</returns>
    Public Property ClaveUnidad As String

    ''' <summary>
    ''' Descuentos Aplicables al producto
    ''' </summary>
    ''' <value>Cadena de caracteres conteniendo la clave de descuento</value>
    ''' <returns>Cadena de caracteres</returns>
    Public Property Descuento As String

    Public Property AgrupadorSAT As String

    ''' <summary>
    ''' Si el movimiento es en cta de mayores debe de buscar que la cuenta sea detalle con flujo
    ''' </summary>
    ''' <value>Entero indicando si el movimiento es en cta de mayores debe de buscar que la cuenta sea detalle con flujo</value>
    ''' <returns>Entero</returns>
    Public Property ValidaCtaContable As Integer

    ''' <summary>
    ''' Es un producto de costo fijo
    ''' </summary>
    ''' <value>Entero indicando si el producto es de costo fijo</value>
    ''' <returns>Entero</returns>
    Public Property CostoFijo As Integer

    Public Property CuentaCompaq As Integer

    ''' <summary>
    ''' ¿Es artículo recurrente?
    ''' </summary>
    ''' <value>Bool</value>
    ''' <returns>Bool</returns>
    Public Property Esrecurrente As Boolean

    ''' <summary>
    ''' This is a separate column from ApplicableTaxesMultId, which maps to "Impuestos_multid". The
    ''' two names differ only by one letter and case, so check the constant when reading either one.
    ''' </summary>
    Public Property impuesto_multid As Integer

    ''' <summary>
    ''' Maps to the column "ObjetoImp", not to a column with the property's name.
    ''' </summary>
    Public Property ObjetoImpuesto As String
    ''' <summary>
    ''' Maps each property to its database column. Most column names differ from the property names,
    ''' so queries and readers must use these constants, not the property names. A new property
    ''' needs a new constant here.
    ''' </summary>
    Public Class FieldName
      ''' <summary>
      ''' The product identifier is read from and written to the "NUM_DOC" column.
      ''' </summary>
      Public Const Id = "NUM_DOC"
      Public Const Code = "Clave"
      ''' <summary>
      ''' Name reads "Descripcion" and Description reads "DescripcionLarga", so the short text sits
      ''' in the column called Descripcion.
      ''' </summary>
      Public Const Name = "Descripcion"
      Public Const Description = "DescripcionLarga"
      Public Const CategoryId = "IdCategoria"
      ''' <summary>
      ''' The base price is stored in "ValorUnitario". The other prices use PrecioDeVenta2 to
      ''' PrecioDeVenta4.
      ''' </summary>
      Public Const Price = "ValorUnitario"
      ''' <summary>
      ''' The constant is named Taxes but belongs to the Tax property.
      ''' </summary>
      Public Const Taxes = "Impuesto"
      Public Const CurrencyId = "IdMoneda"
      Public Const BarCode = "CodigoProducto"
      Public Const MeasureUnit = "Medida"
      Public Const AccountNumber = "CveCtaContable"
      Public Const PackingUnit = "Empaque"
      Public Const Group1 = "Agrupacion1"
      Public Const Group2 = "Agrupacion2"
      Public Const PackingQuantity = "CanEmp"
      Public Const MeasureUnitQuantity = "CanUM"
      Public Const MinimumQuantity = "CantidadMinima"
      Public Const MaximumQuantity = "CantidadMaxima"
      Public Const Price2 = "PrecioDeVenta2"
      Public Const Price3 = "PrecioDeVenta3"
      Public Const Price4 = "PrecioDeVenta4"
      Public Const Weight = "Peso"
      Public Const ApplicableTaxes = "Impuestos"
      Public Const ApplicableTaxesMultId = "Impuestos_multid"
      ''' <summary>
      ''' "C" holds the stock cost (MonetaryStock) and "U" holds the stock quantity (QuantityStock).
      ''' </summary>
      Public Const MonetaryStock = "Exis_TeorC"
      Public Const QuantityStock = "Exis_TeorU"
      Public Const LastEntryPrice = "Ult_Prec"
      ''' <summary>
      ''' The two date columns are spelled differently, "fha_ent" and "fhaSal", so each must be
      ''' written exactly as given.
      ''' </summary>
      Public Const LastEntryDate = "fha_ent"
      Public Const LastOutputPrice = "Ult_Prsa"
      Public Const LastOutputDate = "fhaSal"
      ''' <summary>
      ''' Values come in pairs of unit multid and factor: "100,2,300,4,9800,2" gives unit 100 with
      ''' factor 2, unit 300 with factor 4 and unit 9800 with factor 2. An empty string means no
      ''' conversion factors.
      ''' </summary>
      Public Const FactorConversion = "factor_con"
      Public Const ClaveIngrediente = "Cve_Ingred"
      Public Const RazonSocialProveedor = "RazonSocialProveedor"
      Public Const RFCProveedor = "RFCProveedor"
      Public Const PrecioMinimo = "PrecioMinimo"
      Public Const PrecioMaximo = "PrecioMaximo"
      Public Const IEPS = "IEPS"
      Public Const AfectaExistencia = "AfectaExistencia"
      Public Const AgrupadorSAT = "AgrupadorSAT"
      Public Const ClaveProdServ = "ClaveProdServ"
      Public Const ClaveUnidad = "ClaveUnidad"
      Public Const Descuento = "Descuento"
      Public Const ValidaCtaContable = "ValidaCtaContable"
      Public Const CostoFijo = "CostoFijo"
      Public Const CuentaCompaq = "CuentaCompaq"
      Public Const Esrecurrente = "Esrecurrente"
      Public Const impuesto_multid = "impuesto_multid"
      Public Const ObjetoImpuesto = "ObjetoImp"
    End Class
  End Class

End Namespace
