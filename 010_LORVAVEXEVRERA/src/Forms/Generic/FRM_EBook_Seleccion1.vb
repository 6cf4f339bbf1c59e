' Copies the list box's current selection into the option text box and the status bar, and closes
' the form on cancel. A public flag stops the handler from running again while a copy is in
' progress.
Imports System
Imports System.Data.SqlClient
Imports DevExpress.Utils
Namespace Forms.Generic
Public Class FRM_EBook_Seleccion1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Cleared while a selection is being copied and restored in Finally, so selection changes
    ''' raised meanwhile are ignored.
    ''' </summary>
    Public bContinua As Boolean = True
    Public Sub New()
        MyBase.New()
        'Llamada requerida por el Diseñador de Windows Forms.
        Call InitializeComponent()
    End Sub
    Public Sub lsbOpciones_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsbOpciones.SelectedValueChanged
        Try
            If bContinua Then
                bContinua = False
                ' With no data source bound, nothing is copied, and Finally still restores the
                ' flag.
                If lsbOpciones.DataSource Is Nothing Then
                    Exit Sub
                End If
                If Not lsbOpciones.SelectedValue Is Nothing Then
                    ' Tag keeps the raw value, Text gets the trimmed display text, and Panels(2)
                    ' is the third panel.
                    txtOpcion.Tag = lsbOpciones.SelectedValue
                    StaBar.Panels(2).Text = lsbOpciones.SelectedValue.ToString.Trim
                    txtOpcion.Text = lsbOpciones.GetItemText(lsbOpciones.SelectedItem).Trim
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Producto ó Servicio: " & ex.TargetSite.Name & " ha generado el siguiente error: " & ex.Message, _
                      "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            bContinua = True
        End Try
    End Sub
    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
End Class
End Namespace
