Option Explicit On
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms

Imports System.Windows.Forms
Imports System.Collections

Namespace eBook
    Public Class CLS_PERFORMFILTERS
        'Libro de los filtros para que se puedan seleccionar sus datos
        Public Const bookName As String = "TemplateFilters_Sist"
        Public objFilter As CLS_TemplateFilters
#Region "Constructor"

        ''' <summary>
        ''' If filterid is 0 or less, or loading fails, objFilter stays Nothing. Load errors are
        ''' only written to the console.
        ''' </summary>
        Public Sub New(ByVal filterid As Integer)
            CargarFilters(filterid)
        End Sub

#End Region

#Region "Propiedades Privadas"
        Private Sub CargarFilters(ByVal filterIdValue As Integer)

            Try
                If filterIdValue > 0 Then
                    Me.objFilter = New CLS_TemplateFilters(filterIdValue)
                End If

            Catch ex As Exception
                Console.WriteLine("Error en " & ex.TargetSite.Name & ": " & ex.Message)
            End Try

        End Sub
#End Region

#Region "Shared Function"

        ''' <summary>
        ''' Ejecuta un filtro capturando las respuestas del usuario
        ''' </summary>
        ''' <param name="arrParams">Parametros opcionales para saltar el "popup" de captura de las respuestas</param>
        ''' <returns>Un string con las condiciones cargadas con los datos actuales</returns>
        Public Shared Function GetTemplateFilterString(ByVal filter_Id As Integer, _
            ByVal arrParams As ArrayList, Optional ByVal UseBrackets As Boolean = True) As String

            ' Returns Nothing when the filter id is not found, or after showing a message on any
            ' error.
            Dim objBusinessFilters As CLS_TemplateFilters
            Dim arrSelections As New ArrayList

            Try
                objBusinessFilters = New CLS_TemplateFilters(filter_Id)
                If objBusinessFilters.FilterId > 0 Then

                    ' Environment variables are applied before any answers are filled.
                    If objBusinessFilters.HasEnvironmentVariables Then
                        objBusinessFilters.ApplyEnvironmentVariables()
                    End If

                    If objBusinessFilters.HasQuestions Then
                        ' Answers passed in arrParams are filled first. HasQuestions is checked
                        ' again afterwards, so the dialog appears only if questions remain.
                        If Not arrParams Is Nothing AndAlso arrParams.Count > 0 AndAlso objBusinessFilters.HasQuestions Then
                            'Esto hace que no salte el formulario de consultas
                            objBusinessFilters.FillFilter(arrParams)
                        End If

                        If objBusinessFilters.HasQuestions Then
                            'Si no se ha establecido los parametros, los pedimos con el aspecto visual.
                            arrSelections = PerformFilterInputs(objBusinessFilters.FilterCollection)

                            'Una vez que el usuario ha introducido todas las respuestas llamamos al procedimiento que nos forma el Where 
                            objBusinessFilters.FillFilter(arrSelections)
                        End If

                        'Devolvemos el valor de la condicion
                        Return CLS_TemplateFilters.GenerateFilterString(objBusinessFilters.FilterCollection, UseBrackets)

                    ElseIf objBusinessFilters.ModifiedQuery Then
                        'Check for modification to the query
                        Return objBusinessFilters.FilterSelection

                    Else

                        ' With no questions, the condition comes from the collection as loaded.
                        Return CLS_TemplateFilters.GenerateFilterString(objBusinessFilters.FilterCollection, UseBrackets)

                    End If
                Else

                    Return Nothing

                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("No se pudo obtener la condición de filtro: {0}", ex.Message))
                Return Nothing
            End Try

        End Function

        ''' <summary>
        ''' Se realiza una consulta al objeto de filters para pedirle al usuario los valores que necesite para ejecutar dicho filtro.
        ''' </summary>
        ''' <remarks>Si en la propiedad "Pregunta se devuelve con el valor "S", en el momento de ejecutar un filtro o pasarlo por variable a un informe, 
        ''' el usuario tendrá que introducir los valores que se necesite para ejecutar dicho filtro.</remarks>
        Public Shared Function PerformFilterInputs(ByVal filterCollection As List(Of CLS_TemplateFilters_Detail)) As ArrayList

            ' One input control is built for each detail with Ask set. The dialog is created only
            ' if at least one detail asks.
            Dim ctl As Control
            Dim dlg As xEBR230013 = Nothing
            Dim userC01 As Controls.FilterSelectionXtraUserControl
            Dim rowsCount As Integer = 0
            Dim arrSelection As ArrayList
            Dim prevControlsHeight As Integer = 0

            Try
                If Not filterCollection Is Nothing AndAlso filterCollection.Count > 0 Then

                    ' Returns an empty list when nothing is asked or the dialog is not confirmed
                    ' with OK. Returns Nothing for a null or empty collection, or on error.
                    arrSelection = New ArrayList

                    For Each filterdet As CLS_TemplateFilters_Detail In filterCollection
                        If Not filterdet Is Nothing AndAlso filterdet.Ask Then
                            If dlg Is Nothing Then
                                dlg = New xEBR230013
                            End If

                            userC01 = New Controls.FilterSelectionXtraUserControl
                            userC01.FieldType = filterdet.FieldBookType
                            userC01.FilterPrompt = filterdet.FieldDescription
                            userC01.FieldName = filterdet.FieldName
                            userC01.FilterName = filterdet.VariableName
                            userC01.CompareOperator = filterdet.Operator

                            dlg.ClientPanel.Controls.Add(userC01)

                            prevControlsHeight = userC01.Height
                            ' Rows stack at x = 35, y = n * height + 5. With a height of 30, the
                            ' third row (n = 2) sits at y = 65.
                            userC01.Location = New Point(35, rowsCount * userC01.Height + 5)

                            rowsCount += 1
                        End If
                    Next

                    If Not dlg Is Nothing Then
                        ' Uses the height of the last added control: 3 rows of 30 give 3 * 30 +
                        ' 200 = 290.
                        dlg.Height = rowsCount * prevControlsHeight + 200
                        dlg.ShowDialog()
                        If dlg.DialogResult = Windows.Forms.DialogResult.OK Then
                            ' Controls are read in the order they were added, one answer for each
                            ' asked detail. Every control in ClientPanel is cast to
                            ' FilterSelectionXtraUserControl.
                            For Each ctl In dlg.ClientPanel.Controls
                                ' A control whose trimmed FieldType equals bookName, ignoring case,
                                ' gives the lookup's selected id. All others give the trimmed
                                ' text.
                                If CType(ctl, Controls.FilterSelectionXtraUserControl).FieldType.Trim.ToUpper = bookName.ToUpper Then
                                    arrSelection.Add(CType(ctl, Controls.FilterSelectionXtraUserControl).txtValue.EditValue.Trim)
                                Else
                                    arrSelection.Add(CType(ctl, Controls.FilterSelectionXtraUserControl).txtValue.Text.Trim)
                                End If
                            Next
                        End If

                    End If

                    Return arrSelection
                Else
                    Return Nothing
                End If
            Catch ex As Exception
                MessageBox.Show("Error al obtener los filtros " & ex.TargetSite.Name & ": " & ex.Message, _
                MessageHeader, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            Finally
                If Not dlg Is Nothing Then dlg.Dispose()
            End Try
        End Function

        ''' <summary>
        ''' Comprueba si el FiltroId está relacionado con el TemplateId
        ''' </summary>
        Public Shared Function FilterisValidforTemplate(ByVal FilterId As Integer, ByVal TemplateId As Integer) As Boolean
            ' On error a message is shown and False is returned.
            Try
                Return CLS_TemplateFilters.FilterisValidforTemplate(FilterId, TemplateId)
            Catch ex As Exception
                Windows.Forms.MessageBox.Show("Error en " & ex.TargetSite.Name & ": " & ex.Message, _
                                              MessageHeader, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function

#End Region


    End Class
End Namespace
