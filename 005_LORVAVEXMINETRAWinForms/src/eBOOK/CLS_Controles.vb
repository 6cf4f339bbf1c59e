' CLS_Controles: one field of a template as the designer xEBC100013 lays it on a tab page.
' Used by xEBC100013, FrmPropiedades, xEBC220012, xEBC270011 and CLS_ListViewItem; it inherits
' CoreFoundation's CLS_ControlBase, which holds the field's definition and saves it. Like its grid
' sibling CLS_TextBoxColumn it is built with the view flag, keeps idMaximo and CambiaLongitud, and
' raises BorrarClick from its menu. The field-type codes of eTipoCampo are hidden strings in this code
' (CLS_ControlBase.Insert and xEBC100013 name them only through look-ups), so they stay String.Empty.
Namespace eBook
    Public Class CLS_Controles
        Inherits LORVAVEX.MINETRA.CoreFoundation.eBook.CLS_ControlBase

        ''' <summary>The field types that TipoCampo is compared with (hidden strings: String.Empty).</summary>
        Public NotInheritable Class eTipoCampo
            Public Shared ReadOnly Texto As String = String.Empty
            Public Shared ReadOnly Fecha As String = String.Empty
            Public Shared ReadOnly FechaHora As String = String.Empty
            Public Shared ReadOnly Entero As String = String.Empty
            Public Shared ReadOnly Lista As String = String.Empty
            Public Shared ReadOnly CampoTemporal As String = String.Empty
        End Class

        ''' <summary>Markers of the field's flags.</summary>
        Public NotInheritable Class Constantes
            ''' <summary>Oculto of a hidden field, as CLS_TextBoxColumn writes it.</summary>
            Public Const consOculto As String = "SI"
            Public Const consVisible As String = "NO"
        End Class

        Public Event Mi_DobleClick(ByVal sender As Object, ByVal e As EventArgs)
        Public Event BorrarClick(ByVal sender As Object, ByVal e As EventArgs)
        Public Event SetCampoBase(ByVal sender As Object, ByVal e As EventArgs)

        Private ReadOnly m_esVista As Boolean
        Private ReadOnly lblDescripcion As New System.Windows.Forms.Label
        Private ReadOnly txtValor As New System.Windows.Forms.TextBox
        Private ReadOnly mnuContexto As New ContextMenu()
        Private m_verOrden As Boolean

        ''' <summary>esVista marks a field of a view: its menu offers no delete.</summary>
        Public Sub New(ByVal esVista As Boolean)
            MyBase.New()
            m_esVista = esVista
            Oculto = Constantes.consVisible
            Height = 40
            lblDescripcion.Dock = DockStyle.Top
            lblDescripcion.Height = 16
            txtValor.Dock = DockStyle.Top
            txtValor.ReadOnly = True
            Controls.Add(txtValor)
            Controls.Add(lblDescripcion)
            mnuContexto.MenuItems.Add("Propiedades", Sub(s, e) RaiseEvent Mi_DobleClick(Me, e))
            mnuContexto.MenuItems.Add("Campo base", Sub(s, e) RaiseEvent SetCampoBase(Me, e))
            If Not m_esVista Then mnuContexto.MenuItems.Add("Borrar", AddressOf BorrarElemento)
            ContextMenu = mnuContexto
            lblDescripcion.ContextMenu = mnuContexto
            txtValor.ContextMenu = mnuContexto
            AddHandler lblDescripcion.DoubleClick, Sub(s, e) RaiseEvent Mi_DobleClick(Me, e)
            AddHandler txtValor.DoubleClick, Sub(s, e) RaiseEvent Mi_DobleClick(Me, e)
        End Sub

        Public Property idMaximo() As Integer
        Public Property CambiaLongitud() As Boolean

        ''' <summary>Places the field on a tab page at a position, named from idMaximo when it has no name yet.</summary>
        Public Sub addControl(ByVal Contenedor As System.Windows.Forms.Control, ByVal Posicion As Point)
            If Descripcion = String.Empty Then
                Descripcion = "Campo_" & idMaximo
                Nombre = "Campo_" & idMaximo
            End If
            Location = Posicion
            Contenedor.Controls.Add(Me)
            ActualizaLabelLlave()
        End Sub

        ''' <summary>Shows the description, marked when the field is a base (key) field, or its tab order.</summary>
        Public Sub ActualizaLabelLlave()
            Dim base As Integer = 0
            If IsNumeric(esCampoBase) Then base = CInt(esCampoBase)
            lblDescripcion.Font = New Font(lblDescripcion.Font, If(base > 0, FontStyle.Bold, FontStyle.Regular))
            lblDescripcion.Text = If(m_verOrden, CStr(TabIndex) & " ", String.Empty) & Descripcion.Trim
        End Sub

        ''' <summary>The field is no longer a base field.</summary>
        Public Sub DesMarcaCampoBase2()
            esCampoBase = "0"
            ActualizaLabelLlave()
        End Sub

        ''' <summary>Switches the label between the description and the tab order.</summary>
        Public Sub ModificaViewTabOrder()
            m_verOrden = Not m_verOrden
            ActualizaLabelLlave()
        End Sub

        Public Sub OcultaControl()
            Oculto = Constantes.consOculto
            txtValor.BackColor = SystemColors.ControlDark
        End Sub

        Public Sub MuestraControl()
            Oculto = Constantes.consVisible
            txtValor.BackColor = SystemColors.Window
        End Sub

        Private Sub BorrarElemento(ByVal sender As Object, ByVal e As EventArgs)
            If MessageBox.Show("Está seguro que desea eliminar el campo?", "Eliminar campo", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Parent?.Controls.Remove(Me)
                RaiseEvent BorrarClick(Me, e)
            End If
        End Sub
    End Class
End Namespace
