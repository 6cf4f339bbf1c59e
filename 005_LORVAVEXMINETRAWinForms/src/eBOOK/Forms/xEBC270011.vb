' Lists the hidden fields of a header container and a detail grid, and lets the user make them
' visible again one at a time. The constructor keeps the container and the DataGrid. Load fills
' lvAllCampos with a CLS_ListViewItem for each CLS_Controles child or CLS_TextBoxColumn whose
' Oculto matches SI_NO.SI. VerButton finds the focused item's control or column again by trimmed
' Descripcion, Nombre and TipoCampo, shows it, and removes the item. The form closes itself once
' the list is empty.
Namespace eBook.Forms
Public Class xEBC270011

    ''' <summary>
    ''' Header container to search. Only a Panel or a TabControl is walked, and the match is by
    ''' exact type, so a subclass of either adds no control items.
    ''' </summary>
    Private _Padre As Windows.Forms.Control
    ''' <summary>
    ''' Detail grid whose TableStyles and GridColumnStyles are scanned for hidden columns.
    ''' </summary>
    Private _Afectado As Windows.Forms.DataGrid

    ''' <summary>
    ''' InitializeComponent runs first so the designer controls, including lvAllCampos, exist before
    ''' the form is used.
    ''' </summary>
    Public Sub New(ByVal pnlEncabezado As Windows.Forms.Control, ByVal dgDetalle As Windows.Forms.DataGrid)
        InitializeComponent()
        _Padre = pnlEncabezado
        _Afectado = dgDetalle
    End Sub
    Private Sub xEBC270011_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' The body runs only while the shared bStart flag is True. It clears bStart at once, so
        ' later Load events do nothing until something sets it again.
        If bStart = True Then
            bStart = False

            ' bEnableEvents stays False while the list is filled, and the Finally block sets it
            ' back on every path.
            If bEnableEvents = True Then
                bEnableEvents = False
                Me.Cursor = Windows.Forms.Cursors.WaitCursor

                CType(Me.FormNameBarStaticItem, DevExpress.XtraBars.BarStaticItem).Caption = Me.Name
                CType(Me.UserNameBarStaticItem, DevExpress.XtraBars.BarStaticItem).Caption = String.Empty


                Try
                    ' The form is shown here unless the container is a Panel, so for a TabControl
                    ' it is visible before the list is filled.
                    If Not GetType(Windows.Forms.Panel).Equals(_Padre.GetType()) Then
                        Me.Show()
                    End If


                    If GetType(Windows.Forms.Panel).Equals(_Padre.GetType()) Then
                        For Each ctlChild As Windows.Forms.Control In _Padre.Controls
                            ' An exact type check, so controls derived from CLS_Controles are
                            ' skipped.
                            If GetType(CLS_Controles).Equals(ctlChild.GetType()) Then
                                ' Case-insensitive compare, so Oculto matches SI_NO.SI whatever
                                ' its letter case.
                                If String.Compare(CType(ctlChild, CLS_Controles).Oculto, SI_NO.SI, True) = 0 Then
                                    Dim itmX As New CLS_ListViewItem(True)
                                    itmX.setPropertiesAsThisControl(CType(ctlChild, CLS_Controles))
                                    itmX.addItem(Me.lvAllCampos)
                                End If
                            End If
                        Next ' ctlChild
                    Else
                        If GetType(Windows.Forms.TabControl).Equals(_Padre.GetType()) Then
                            ' Only the direct children of each TabPage are checked. Controls
                            ' nested inside inner containers are not reached.
                            For Each tpaChild As Windows.Forms.TabPage In CType(_Padre, Windows.Forms.TabControl).TabPages
                                For Each ctlChild As Windows.Forms.Control In tpaChild.Controls
                                    If GetType(CLS_Controles).Equals(ctlChild.GetType()) Then
                                        If String.Compare(CType(ctlChild, CLS_Controles).Oculto, SI_NO.SI, True) = 0 Then
                                            Dim itmX As New CLS_ListViewItem(True)
                                            itmX.setPropertiesAsThisControl(CType(ctlChild, CLS_Controles))
                                            itmX.addItem(Me.lvAllCampos)
                                        End If
                                    End If
                                Next ' ctlChild
                            Next 'tpaChild
                        End If
                    End If ' Panel 


                    For Each OnegrdTableStyle As Windows.Forms.DataGridTableStyle In _Afectado.TableStyles
                        ' The For Each casts every column style to DataGridTextBoxColumn. A column
                        ' of another type raises InvalidCastException, which ends loading in the
                        ' Catch below.
                        For Each OnegrdColumnTextBoxDataG As Windows.Forms.DataGridTextBoxColumn In OnegrdTableStyle.GridColumnStyles
                            If GetType(CLS_TextBoxColumn).Equals(OnegrdColumnTextBoxDataG.GetType()) Then
                                If String.Compare(CType(OnegrdColumnTextBoxDataG, CLS_TextBoxColumn).Oculto, SI_NO.SI, True) = 0 Then
                                    Dim itmX As New CLS_ListViewItem(True)
                                    itmX.setPropertiesAsThisColumn(CType(OnegrdColumnTextBoxDataG, CLS_TextBoxColumn))
                                    itmX.addItem(Me.lvAllCampos)
                                End If
                            End If
                        Next
                    Next ' OnegrdTableStyle

                Catch MySystemException As Exception
                    ' Items added before the error stay in the list.
                    MessageBox.Show(String.Format("No se pudo cargar el formulario. Error: {0}", MySystemException.Message))
                Finally
                    SetProgramMessage(String.Empty)
                    bEnableEvents = True
                    Me.Cursor = Windows.Forms.Cursors.Default
                End Try
            End If
        End If
    End Sub

    Private Sub CancelarButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelarButton.Click
        ' Dispose closes the form without restoring any field.
        Me.Dispose()
    End Sub

    Private Sub VerButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerButton.Click
        Try

            If Me.lvAllCampos.FocusedItem IsNot Nothing Then
                ' Items built from controls carry TipoSec "CTL". Any other value is treated as a
                ' grid column.
                If CType(Me.lvAllCampos.FocusedItem, CLS_ListViewItem).TipoSec = "CTL" Then
                    If GetType(Windows.Forms.Panel).Equals(_Padre.GetType()) Then
                        For Each ctlChild As Windows.Forms.Control In _Padre.Controls
                            If GetType(CLS_Controles).Equals(ctlChild.GetType()) Then
                                ' The three fields are compared after Trim, so padding differences
                                ' do not stop a match.
                                If CType(ctlChild, CLS_Controles).Descripcion.Trim = CType(Me.lvAllCampos.FocusedItem, CLS_ListViewItem).Descripcion.Trim AndAlso _
                                    CType(ctlChild, CLS_Controles).Nombre.Trim = CType(Me.lvAllCampos.FocusedItem, CLS_ListViewItem).Nombre.Trim AndAlso _
                                    CType(ctlChild, CLS_Controles).TipoCampo.Trim = CType(Me.lvAllCampos.FocusedItem, CLS_ListViewItem).TipoCampo.Trim Then
                                    CType(ctlChild, CLS_Controles).MuestraControl()
                                    ' Exit For leaves only the inner loop. In the TabControl
                                    ' branch the other tab pages are still searched, so a matching
                                    ' control on a later page is shown too.
                                    Exit For
                                End If
                            End If
                        Next ' ctlChild
                    Else
                        If GetType(Windows.Forms.TabControl).Equals(_Padre.GetType()) Then
                            For Each tpaChild As Windows.Forms.TabPage In CType(_Padre, Windows.Forms.TabControl).TabPages
                                For Each ctlChild As Windows.Forms.Control In tpaChild.Controls
                                    If GetType(CLS_Controles).Equals(ctlChild.GetType()) Then
                                        If CType(ctlChild, CLS_Controles).Descripcion.Trim = CType(Me.lvAllCampos.FocusedItem, CLS_ListViewItem).Descripcion.Trim AndAlso _
                                            CType(ctlChild, CLS_Controles).Nombre.Trim = CType(Me.lvAllCampos.FocusedItem, CLS_ListViewItem).Nombre.Trim AndAlso _
                                            CType(ctlChild, CLS_Controles).TipoCampo.Trim = CType(Me.lvAllCampos.FocusedItem, CLS_ListViewItem).TipoCampo.Trim Then
                                            CType(ctlChild, CLS_Controles).MuestraControl()
                                            Exit For
                                        End If
                                    End If
                                Next ' ctlChild
                            Next 'tpaChild
                        End If
                    End If 'Panel
                Else
                    For Each OnegrdTableStyle As Windows.Forms.DataGridTableStyle In _Afectado.TableStyles
                        For Each OnegrdColumnTextBoxDataG As Windows.Forms.DataGridTextBoxColumn In OnegrdTableStyle.GridColumnStyles
                            ' Here each column is cast to CLS_TextBoxColumn with no type check,
                            ' unlike in Load, so a plain DataGridTextBoxColumn raises
                            ' InvalidCastException before any match.
                            If CType(OnegrdColumnTextBoxDataG, CLS_TextBoxColumn).Descripcion.Trim = CType(Me.lvAllCampos.FocusedItem, CLS_ListViewItem).Descripcion.Trim AndAlso _
                                CType(OnegrdColumnTextBoxDataG, CLS_TextBoxColumn).Nombre.Trim = CType(Me.lvAllCampos.FocusedItem, CLS_ListViewItem).Nombre.Trim AndAlso _
                                CType(OnegrdColumnTextBoxDataG, CLS_TextBoxColumn).TipoCampo.Trim = CType(Me.lvAllCampos.FocusedItem, CLS_ListViewItem).TipoCampo.Trim Then
                                CType(OnegrdColumnTextBoxDataG, CLS_TextBoxColumn).MuestraColumna()
                                ' Exit For ends only the column loop, so the remaining table
                                ' styles are still searched.
                                Exit For
                            End If
                        Next

                    Next ' OnegrdTableStyle
                End If 'Control
                ' The item is removed whether or not a matching control or column was found.
                Me.lvAllCampos.Items.Remove(Me.lvAllCampos.FocusedItem)

                ' With two hidden fields, the first click leaves one item and the second click
                ' leaves zero, which closes the form.
                If Me.lvAllCampos.Items.Count = 0 Then Me.Close()
            End If

        Catch ex As Exception
            ' TargetSite.Name adds the name of the method that threw to the message.
            MessageBox.Show("Error: " + ex.TargetSite.Name + ":" + ex.Message, System.Windows.Forms.Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
End Namespace
