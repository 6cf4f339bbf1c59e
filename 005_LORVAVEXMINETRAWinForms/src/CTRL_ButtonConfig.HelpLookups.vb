' Fills the help-related lookups of the button configuration control and shows help text for a
' chosen element type. CargaProgramas fills the document-search list from the selected program:
' SAR and CG for HUD or Soporte, every section program name otherwise. LoadCategoryInfo binds the
' category lookup to all button groups, keyed by Clave and showing Nombre.
' MuestraAyudaSeleccionada turns the chosen help item's text back into an element value and hands
' textBoxBuscaFracciones to the matching help routine.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.Manipulator
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports DevExpress.XtraEditors
Imports LORVAVEX.MINETRA.WinForms.eBOOK

Partial Public Class CTRL_ButtonConfig
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents ddlSelectedHelp As DevExpress.XtraEditors.ComboBoxEdit

#Region "Metodos"

    Private Sub CargaProgramas()
        'Búsqueda de Programas'
        Dim vPrograms() As String = Nothing
        ' Programs are compared by enum name text, so ddlProgramName must have a selected item, or
        ' ToString on Nothing throws a NullReferenceException.
        If (ddlProgramName.SelectedItem.ToString = CLS_ButtonInfo.eProgramName.HUD.ToString _
                OrElse ddlProgramName.SelectedItem.ToString = CLS_ButtonInfo.eProgramName.Soporte.ToString) Then
            vPrograms = New String() {CLS_ButtonInfo.eSectionProgramName.SAR.ToString, CLS_ButtonInfo.eSectionProgramName.CG.ToString}
        Else
            ' GetNames returns the names sorted by their underlying values, so the list follows
            ' value order.
            vPrograms = System.Enum.GetNames(GetType(CLS_ButtonInfo.eSectionProgramName))
        End If
        'Carga los programas de Búsqueda de Documentos'
        ddlserchDocs.Properties.Items.Clear()
        If vPrograms IsNot Nothing AndAlso vPrograms.Length > 0 Then
            ddlserchDocs.Properties.Items.AddRange(vPrograms)
        End If
    End Sub

#End Region

#Region "Implementación posterior a Inicialización del Control."


#End Region

#Region "Campos BackGround Wizard"
    Private Sub LoadCategoryInfo()
        Try
            'Carga los datos de la tabla de Grupos'
            Dim vCategoryInfo = (New CLS_ButtonsGroup_BAL).GetAllGroups
            ' A Nothing result leaves the previous bindings and data source in place.
            If vCategoryInfo Is Nothing Then Exit Sub
            ddl_Category.Properties.ValueMember = CLS_ButtonsGroup_Info.FieldName.Clave
            ddl_Category.Properties.DisplayMember = CLS_ButtonsGroup_Info.FieldName.Nombre
            ddl_Category.Properties.DataSource = vCategoryInfo
        Catch ex As Exception
            ' Any failure, including one inside GetAllGroups, reaches the caller as a new
            ' Exception whose text is the Spanish prefix followed directly by the original
            ' message.
            Throw New Exception(String.Format("Error al obtener las Categorias de Ayuda.{0}", ex.Message))
        End Try
    End Sub

#End Region

#Region "Campos Muestra Información de la Ayuda."
    Private Sub ddlClassText_EditValueChanged(sender As Object, e As EventArgs)
    End Sub
    Private Sub MuestraAyudaSeleccionada()
        Try
            Dim vText As CLS_OptionTypeInfo.eMinetraElement
            ' Index 0 counts as "no choice", so the first item is never parsed; with nothing
            ' selected the index is -1 and the same prompt appears.
            If ddlSelectedHelp.SelectedIndex > 0 Then
                ' Parse is case-sensitive; item text that matches no element name throws
                ' ArgumentException, which the handler below reports as an entity not found.
                vText = CType(System.Enum.Parse(GetType(CLS_OptionTypeInfo.eMinetraElement), ddlSelectedHelp.SelectedItem.ToString), CLS_OptionTypeInfo.eMinetraElement)
                Select Case vText
                    Case CLS_OptionTypeInfo.eMinetraElement.Book
                        CLS_BasicHelps.BookHelp(textBoxBuscaFracciones)
                    Case CLS_OptionTypeInfo.eMinetraElement.Vista
                        CLS_BasicHelps.ViewHelp(textBoxBuscaFracciones)
                    Case CLS_OptionTypeInfo.eMinetraElement.Reporte
                        CLS_BasicHelps.ReportHelp(textBoxBuscaFracciones)
                    Case CLS_OptionTypeInfo.eMinetraElement.CuboDeDatos
                        CLS_BasicHelps.OLAPCubeHelp(textBoxBuscaFracciones)
                    Case CLS_OptionTypeInfo.eMinetraElement.Subconjunto
                        CLS_BasicHelps.SubSetHelp(textBoxBuscaFracciones)
                    Case CLS_OptionTypeInfo.eMinetraElement.Integrador
                        CLS_BasicHelps.Integrador_Help(textBoxBuscaFracciones)
                    Case CLS_OptionTypeInfo.eMinetraElement.Procedimiento
                        CLS_BasicHelps.Procedures_Help(textBoxBuscaFracciones)
                    Case CLS_OptionTypeInfo.eMinetraElement.ListaDeTareas
                        CLS_BasicHelps.TaskListHelp(textBoxBuscaFracciones)
                    Case CLS_OptionTypeInfo.eMinetraElement.IntegradorV2
                        CLS_BasicHelps.IntegradorV2_Help(textBoxBuscaFracciones)
                    Case CLS_OptionTypeInfo.eMinetraElement.Dashboard
                        CLS_BasicHelps.Dashboard_Help(textBoxBuscaFracciones)
                    Case CLS_OptionTypeInfo.eMinetraElement.ControlCalendario
                        CLS_BasicHelps.ControlCalendario_Help(textBoxBuscaFracciones)
                    ' Element values without a case here show no help and no message.
                    Case Else
                End Select
            Else
                MessageBox.Show("Seleccione un tipo de objeto.")
            End If
        Catch ex As Exception
            ' Exceptions thrown inside the help routines are also reported through this same "not
            ' found" message.
            MessageBox.Show(String.Format("No se encontró la entidad: {0}", ex.Message))
        End Try

    End Sub
#End Region

End Class
