' Sets up a detail entry on a ribbon form, either a new block ("BLOQUE") or instruction
' ("INSTRUCCION") entry, or the editing of an existing dashboard configuration shown in read-only
' fields. LimpiaValores does the setup. It acts only while CorridaHechos is True and picks the
' layout from TipoDetalle and CODIGOBLQCODIF. Its Finally block clears CorridaHechos, so each
' setting of the flag allows one setup. The Escape key, through CancelarCorrida, and SimpleButton3
' both dispose the form, and NuevoRenglon exposes x_Row to callers.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBook.Forms
Partial Public Class xEBC370011
    Inherits eBookGeneralRibbonForm

    Friend WithEvents Label20 As Label
    Friend WithEvents Panel5 As Panel
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Label28 As Label

    ''' <summary>
    ''' Compared case-sensitively against "BLOQUE" and "INSTRUCCION"; any other value, including
    ''' lower case or Nothing, matches no Case and leaves every control as it was.
    ''' </summary>
    Private TipoDetalle As String
    Private CODIGODETALLE As Integer
    ''' <summary>
    ''' Gate for LimpiaValores: while False the method only sets the form-name caption and returns.
    ''' </summary>
    Private CorridaHechos As Boolean
    Private VerdadBooK As CLS_BookInfo
    ''' <summary>
    ''' Zero selects the new-entry layouts; any other value selects the edit branch and becomes the
    ''' key passed to CLS_TABLEROCONTROL.
    ''' </summary>
    Private CODIGOBLQCODIF As Integer
    ''' <summary>
    ''' Cast to CLS_SQL_DATA in the edit branch; if it holds another type, the cast throws and the
    ''' Catch in LimpiaValores reports the error.
    ''' </summary>
    Private Datos As CLS_DATA
    Private x_Row As DataRow
    ''' <summary>
    ''' Returns x_Row as stored; nothing in this file assigns it, so it stays Nothing unless set
    ''' elsewhere in the class.
    ''' </summary>
    Public ReadOnly Property NuevoRenglon() As DataRow
        Get
            Return Me.x_Row
        End Get
    End Property
    Private _AdvancedMode As Boolean
    Public Property AdvancedMode() As Boolean
        Get
            Return Me._AdvancedMode
        End Get
        Set(ByVal Value As Boolean)
            Me._AdvancedMode = Value
        End Set
    End Property

    ''' <summary>
    ''' Escape closes the form by disposing it, with no save; every other key is ignored.
    ''' </summary>
    Private Sub CancelarCorrida(ByVal sender As System.Object, _
                                ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            Me.Dispose()
        End If

    End Sub

    Private Sub SimpleButton3_Click(ByVal sender As Object, _
                                    ByVal e As System.EventArgs) Handles SimpleButton3.Click
        Me.Dispose()
    End Sub

    Private Sub LimpiaValores(ByVal sender As Object, _
                                ByVal e As System.EventArgs)

        Try
            Me.FormNameBarStaticItem.Caption = Me.Name
            If Me.CorridaHechos Then
                ' Zero means a new entry, so the layout depends on TipoDetalle; otherwise the
                ' stored configuration is loaded for editing.
                If Me.CODIGOBLQCODIF = 0 Then
                    Select Case Me.TipoDetalle
                        ' Brings the coding list forward and disables Panel5 and GroupControl1.
                        ' Hides the instruction and spreadsheet fields, clears their text and puts
                        ' the focus on ComboBox2.
                        Case "BLOQUE"
                            Me.GroupControl_LISTA_CODIFICACION.BringToFront()
                            Me.GroupControl_LISTA_CODIFICACION.Enabled = True
                            Me.Panel5.Enabled = False
                            Me.GroupControl1.Enabled = False
                            Me.TextBox1.Text = Me.TipoDetalle.Trim
                            Me.SimpleButton5.Visible = False
                            Me.TextBox1.Visible = False
                            Me.TextBox2.Text = String.Empty
                            Me.Label14.Visible = False
                            Me.TextBox2.Visible = False
                            Me.ComboBox2.Text = String.Empty
                            Me.Panel3.Visible = False
                            Me.TextBox6.Visible = False
                            Me.SimpleButton8.Visible = False
                            Me.TextBox6.Text = String.Empty
                            Me.Panel4.Visible = False
                            Me.TextBox7.Visible = False
                            Me.SimpleButton11.Visible = False
                            Me.TextBox7.Text = String.Empty
                            Me.Panel9.Visible = False
                            Me.SimpleButton12.Visible = False
                            ' The detail code is copied into NumericUpDown3 as text even though
                            ' the control is hidden on the next lines.
                            Me.NumericUpDown3.Text = CStr(Me.CODIGODETALLE)
                            Me.TextBox20.Visible = False
                            Me.NumericUpDown3.Visible = False
                            Me.ComboBox2.Focus()

                        ' Brings Panel5 forward and calls CargarInstrucciones before the fields
                        ' are reset. Unlike the block layout, it shows TextBox2, Label14 and
                        ' SimpleButton12, and it puts the focus on ComboBox1.
                        Case "INSTRUCCION" 'La variable tieneque ser siempre Mayuscula
                            Me.Panel5.BringToFront()
                            Me.Panel5.Enabled = True
                            Me.GroupControl_LISTA_CODIFICACION.Enabled = False
                            Me.GroupControl1.Enabled = False
                            Me.CargarInstrucciones()
                            Me.TextBox1.Text = Me.TipoDetalle.Trim
                            Me.SimpleButton5.Visible = False
                            Me.TextBox1.Visible = False
                            Me.TextBox2.Text = String.Empty
                            Me.Label14.Visible = True
                            Me.TextBox2.Visible = True
                            Me.ComboBox2.Text = String.Empty
                            Me.Panel3.Visible = False
                            Me.TextBox6.Visible = False
                            Me.SimpleButton8.Visible = False
                            Me.TextBox6.Text = String.Empty
                            Me.Panel4.Visible = False
                            Me.TextBox7.Visible = False
                            Me.SimpleButton11.Visible = False
                            Me.TextBox7.Text = String.Empty
                            Me.Panel9.Enabled = True
                            Me.Panel9.Visible = False
                            Me.SimpleButton12.Visible = True
                            Me.NumericUpDown3.Text = CStr(Me.CODIGODETALLE)
                            Me.TextBox20.Visible = False
                            Me.NumericUpDown3.Visible = False
                            Me.ComboBox1.Focus()
                    End Select

                Else
                    'Codificiacion Edicion
                    Me.GroupControl_LISTA_CODIFICACION.BringToFront()
                    Me.Panel5.Enabled = False

                    ' getConfTablero is called before any property is read, so the fields below
                    ' receive the loaded values.
                    Dim xCLS_TABLEROCONTROL As New CLS_TABLEROCONTROL(Me.CODIGOBLQCODIF)
                    With xCLS_TABLEROCONTROL
                        .getConfTablero()

                        Me.SimpleButton5.Visible = False
                        Me.TextBox1.Visible = False

                        ' If a configuration property is Nothing, Trim throws, and the Catch
                        ' reports it, leaving the remaining fields unfilled.
                        Me.TextBox2.Text = .ARCHIVOCONFIGURACION.Trim

                        Me.TextBox2.ReadOnly = True
                        Me.ComboBox2.Text = .NOMBRE.Trim()

                        Me.ComboBox2.ReadOnly = True
                        Me.TextBox6.Text = .RUTAXLS.Trim

                        Me.TextBox7.Text = .XLSFORMATEADO.Trim

                        Me.TextBox20.Visible = False
                        Me.NumericUpDown3.Visible = False
                        Dim bkEdit As CLS_Book = New CLS_Book
                        ' The book loaded from the configuration's work area is kept in VerdadBooK
                        ' for use outside this method.
                        Me.VerdadBooK = bkEdit.GetBook(.getAreaTrabajo)

                        Me.TextBox17.Text = .COLUMNANUMDOC.Trim()

                        Me.TextBox16.Tag = .BLOQUEDETALLE
                        ' Tag is an Object, so this comparison is late-bound; a value of 0 means
                        ' no linked block, and TextBox16 keeps its current text.
                        If Me.TextBox16.Tag > 0 Then
                            Dim VerdadBlough = (New CLS_Book).GetBook(Me.TextBox16.Tag)
                            Me.TextBox16.Text = VerdadBlough.Description

                        End If

                        Me.TextBox18.Tag = .VISTADETALLE
                        If Me.TextBox18.Tag > 0 Then
                            ' The Tag is converted with CInt before it is joined to the query, so
                            ' a Tag of 12 gives "...WHERE CODIGOVISTADETALLE=12".
                            CType(Me.Datos, CLS_SQL_DATA).SetDataAdapter_("SELECT ACCESODETALLE FROM VISTASDETALLE WHERE CODIGOVISTADETALLE=" & CInt(Me.TextBox18.Tag))
                            Dim xDttblVi = New DataTable()
                            CType(Me.Datos, CLS_SQL_DATA).DataAdapter.Fill(xDttblVi)
                            ' When no view row matches, TextBox18 keeps its current text.
                            If xDttblVi.Rows.Count > 0 Then

                                Me.TextBox18.Text = xDttblVi.Rows(0)("ACCESODETALLE").ToString.Trim
                            End If
                        End If
                        Me.TextBox2.Focus()

                    End With
                End If
            End If

        Catch ex As Exception
            ' TargetSite names the method where the exception was raised, which may be a called
            ' method rather than this one.
            MessageBox.Show("Error en " & ex.TargetSite.Name.Trim() & vbCrLf & _
                                                "Mensaje: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Cleared whether or not the setup succeeded, so a later call does nothing until the
            ' flag is set again.
            CorridaHechos = False
        End Try
    End Sub

End Class
End Namespace
