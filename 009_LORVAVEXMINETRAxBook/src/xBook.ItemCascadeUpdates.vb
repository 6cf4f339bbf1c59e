' Three shared handlers that keep linked item forms consistent. Each takes a reference item and a
' source item as late-bound Object values and reads or writes named fields through their
' xFormContainerControl. The tax-type handler locks or unlocks rate fields on the reference item's
' child form. The other two reach the item form two xbContainer levels above the source: one
' recomputes its price, the other copies rate and concept values into it. Each handler reports any
' exception in a message box and returns False.
#Region "Imports"


Imports MinetraCore

Imports LORVAVEX.MINETRA.Globals
Imports System.Data.SqlClient
Imports System.Windows.Forms

#End Region

Partial Public Class xBook

#Region "Actualizar referenciados en cascada"

    ''' <summary>
    ''' Reads TipoImpuesto from the child form. "Ninguno" disables, locks and clears Tarifa and
    ''' Porcentaje, and any other non-empty value re-enables them. An empty value leaves both fields
    ''' as they were.
    ''' </summary>
    Private Shared Function SetControlsForMode(ByVal ItemReferencia As Object,
                                               ByVal ItemSource As Object) As Boolean

        Try

            If ItemReferencia.Child.xFormContainerControl IsNot Nothing Then

                Dim Valor As String = ItemReferencia.Child.xFormContainerControl.GetFieldValue("TipoImpuesto").ToString.Trim

                If Not String.IsNullOrEmpty(Valor) Then

                    If Valor = "Ninguno" Then

                        ItemReferencia.Child.xFormContainerControl.SetFieldEnabled("Tarifa", False)
                        ItemReferencia.Child.xFormContainerControl.SetFieldEnabled("Porcentaje", False)
                        ItemReferencia.Child.xFormContainerControl.SetFieldReadOnly("Tarifa", True)
                        ItemReferencia.Child.xFormContainerControl.SetFieldReadOnly("Porcentaje", True)
                        ' Clearing the fields as well as locking them keeps rates from a previous
                        ' tax type from staying in the form once tax is set to "Ninguno".
                        ItemReferencia.Child.xFormContainerControl.SetFieldValue("Tarifa", String.Empty)
                        ItemReferencia.Child.xFormContainerControl.SetFieldValue("Porcentaje", String.Empty)

                    Else

                        ItemReferencia.Child.xFormContainerControl.SetFieldEnabled("Tarifa", True)
                        ItemReferencia.Child.xFormContainerControl.SetFieldEnabled("Porcentaje", True)
                        ItemReferencia.Child.xFormContainerControl.SetFieldReadOnly("Tarifa", False)
                        ItemReferencia.Child.xFormContainerControl.SetFieldReadOnly("Porcentaje", False)

                    End If
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("No es posible actualizar la tarifa del item debido al siguiente error.{0}.", ex.Message))
        End Try

        ' False is returned on success and on failure alike, so the result does not show whether
        ' the fields changed.
        Return False

    End Function

    ''' <summary>
    ''' Sets Precio on the item form from quantity and unit value. A "Mano de Obra" product takes a
    ''' percentage rate from the catalog instead.
    ''' </summary>
    Private Shared Function ComputeDiscountedAmount(ByVal ItemReferencia As Object,
                                                    ByVal ItemSource As Object) As Boolean

        Dim oItem As Object = Nothing
        Dim Total As Double = 0
        Dim Porcentaje As Double = 0
        Dim Filas As DataRow() = Nothing
        Dim Cantidad As Double = 0
        Dim Producto As String = String.Empty
        Dim ProductosDB As DataTable = Nothing
        Dim Valor As Double = 0
        Dim IVA As String = String.Empty
        Dim INC As String = String.Empty

        Try

            oItem = ItemSource.xbContainer.xbContainer
            If oItem IsNot Nothing Then

                ' An empty Cantidad or ValorUnitario counts as 0. IIf evaluates both branches, so
                ' GetFieldValue runs twice per field. Text that cannot convert to Double ends up
                ' in the Catch block.
                Cantidad = IIf(oItem.xFormContainerControl.GetFieldValue("Cantidad").ToString.Trim = String.Empty, 0, oItem.xFormContainerControl.GetFieldValue("Cantidad"))
                Valor = IIf(oItem.xFormContainerControl.GetFieldValue("ValorUnitario").ToString.Trim = String.Empty, 0, oItem.xFormContainerControl.GetFieldValue("ValorUnitario"))
                Total = 0
                IVA = CStr(oItem.xFormContainerControl.GetFieldValue("IVA"))
                INC = CStr(oItem.xFormContainerControl.GetFieldValue("INC"))
                Producto = CStr(oItem.xFormContainerControl.GetFieldValue("Producto"))

                If Producto <> String.Empty Then

                    ' For labour the unit value is locked and zeroed. It is refilled only when IVA
                    ' is "Impuesto 1" and INC is "Impuesto 2"; otherwise Total stays 0.
                    If Producto = "Mano de Obra" Then

                        oItem.xFormContainerControl.SetFieldEnabled("ValorUnitario", False)
                        oItem.xFormContainerControl.SetFieldReadOnly("ValorUnitario", True)
                        oItem.xFormContainerControl.SetFieldValue("ValorUnitario", 0)

                        If IVA = "Impuesto 1" And INC = "Impuesto 2" Then

                            Porcentaje = 0
                            ProductosDB = CType(oItem.Catalogo.DataSource, DataTable)

                            If ProductosDB IsNot Nothing Then

                                ' The first catalog row with this code supplies the rate. If no
                                ' row matches, Porcentaje stays 0, so ValorUnitario and Precio
                                ' both become 0.
                                Filas = ProductosDB.Select("Codigo = '5-1-01-00'")
                                If Filas IsNot Nothing AndAlso Filas.Length > 0 Then
                                    Porcentaje = CDbl(Filas(0)("Precio"))
                                End If

                                oItem.xFormContainerControl.SetFieldValue("ValorUnitario", Porcentaje)
                                ' The catalog price is read as a percentage of the quantity, e.g.
                                ' Cantidad 200 with Precio 10 gives 200 * 10 / 100 = 20.
                                Total = Cantidad * Porcentaje / 100

                            End If
                        End If

                    Else

                        oItem.xFormContainerControl.SetFieldEnabled("ValorUnitario", True)
                        oItem.xFormContainerControl.SetFieldReadOnly("ValorUnitario", False)
                        ' Any other product is priced as quantity times unit value, e.g. 3 * 1500
                        ' = 4500.
                        Total = Cantidad * Valor

                    End If

                    ' Precio is written for every non-empty product and locked, so it changes only
                    ' through this calculation.
                    oItem.xFormContainerControl.SetFieldValue("Precio", Total)
                    oItem.xFormContainerControl.SetFieldReadOnly("Precio", True)

                End If
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("No es posible actualizar el producto en el item debido al siguiente error.{0}.", ex.Message))
        End Try

        Return False

    End Function

    ''' <summary>
    ''' Copies the child form's trimmed Tarifa and Concepto into TarifaItem and ConceptoItem on the
    ''' item two containers above the source.
    ''' </summary>
    Private Shared Function LoadSelectedRecord(ByVal ItemReferencia As Object,
                                               ByVal ItemSource As Object) As Boolean

        Dim oItem As Object = Nothing
        Dim Tarifa As String = String.Empty
        Dim Concepto As String = String.Empty

        Try

            If ItemReferencia.Child.xFormContainerControl IsNot Nothing Then

                Tarifa = ItemReferencia.Child.xFormContainerControl.GetFieldValue("Tarifa").ToString.Trim
                Concepto = ItemReferencia.Child.xFormContainerControl.GetFieldValue("Concepto").ToString.Trim
                ' Same two-level navigation as ComputeDiscountedAmount. If the item is Nothing,
                ' the values read above are dropped.
                oItem = ItemSource.xbContainer.xbContainer

                If oItem IsNot Nothing Then

                    oItem.xFormContainerControl.SetFieldValue("TarifaItem", Tarifa)
                    oItem.xFormContainerControl.SetFieldValue("ConceptoItem", Concepto)

                End If
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("No es posible actualizar el valor total en el item debido al siguiente error.{0}.", ex.Message))
        End Try

        Return False

    End Function

#End Region

End Class
