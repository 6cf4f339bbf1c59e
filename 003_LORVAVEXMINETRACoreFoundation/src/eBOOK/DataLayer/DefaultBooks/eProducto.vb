Namespace eBOOK.DataLayer.DefaultBooks
    ''' <summary>
    ''' The products book (eProducto): its columns, by name, as CLS_ProductDAO reads and writes them.
    ''' </summary>
    Public NotInheritable Class eProducto
        Public Enum Fields
            clave
            id_prod
            cve_tipo
            descrip
            impuesto
            nombre
            precio
            id_moneda
            upc
            Unidad
            Cta
            FConv
            ClvIng
            PrecioMinimo
            PrecioMaximo
            Ieps
            AfectaExistencia
            ClaveProdServ
            ClaveUnidad
            CostoFijo
            CuentaCOMPAQ
            Esrecurrente
            impuesto_multid
            ObjetoImpuesto
            Descuento
            ValidaCtaContable
            RFCProveedor
            RazonSocialProveedor
        End Enum
    End Class

    ''' <summary>
    ''' The currency and product-tax books that the product report joins (their book names).
    ''' </summary>
    Public NotInheritable Class eMoneda
        Public Const BookName As String = "eMoneda"
    End Class

    Public NotInheritable Class eImpuesto
        Public Const BookName As String = "eImpuesto"
    End Class
End Namespace
