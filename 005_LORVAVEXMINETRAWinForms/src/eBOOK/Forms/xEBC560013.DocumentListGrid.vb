' Partial form part for a document-list grid that routes double-clicks and builds the grid
' caption. A double-click on certain columns triggers the signatures or image ribbon button; on
' any other column it asks m_Subset to edit the object. The caption combines m_SubsetInfo's title
' with a signer-group description when a signature cycle applies. Both methods read m_SubsetInfo,
' so it must be set before either runs.
Imports LORVAVEX.MINETRA.Common
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.Components
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.Components
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.Forms
Imports DevExpress.XtraBars

Namespace eBOOK.Forms

    Partial Public Class xEBC560013
        Inherits eBookGeneralRibbonForm

#Region "Declarations"
        Friend WithEvents mm_EditarBarBtn As BarButtonItem
        ''' <summary>
        ''' Subset whose EditObject is the double-click default when the focused column is not one
        ''' of the four routed columns.
        ''' </summary>
        Private WithEvents m_Subset As CLS_Subset
        ''' <summary>
        ''' Supplies the signature-cycle id and title; the caption method can overwrite Title.
        ''' </summary>
        Private WithEvents m_SubsetInfo As CLS_SubsetInfo
#End Region

#Region "Form methods"
        ''' <summary>
        ''' The bEnableEvents flag is cleared for the duration so re-entrant events are ignored; the
        ''' Finally block restores it and the cursor.
        ''' </summary>
        Private Sub GridView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
            If bEnableEvents Then
                Try
                    bEnableEvents = False
                    Me.Cursor = Cursors.WaitCursor
                    ' Both branches route the same four column names: the first two open
                    ' signatures, the last two open the image view.
                    If m_SubsetInfo.IdCicloDeFirmas > 0 Then

                        If GridView1.FocusedColumn.FieldName = Global.y.a(183440123) Then
                            mm_Mostrar_FirmasBarBtn.PerformClick()
                            ' Exit Sub inside Try still runs Finally, so the cursor and event flag
                            ' are reset on these early exits too.
                            Exit Sub
                        ElseIf GridView1.FocusedColumn.FieldName = Global.y.a(183437329) Then
                            mm_Mostrar_FirmasBarBtn.PerformClick()
                            Exit Sub
                        ElseIf GridView1.FocusedColumn.FieldName = Global.y.a(183442818) Then
                            mm_ImagenTramite_BarBtn.PerformClick()
                            Exit Sub
                        ElseIf GridView1.FocusedColumn.FieldName = Global.y.a(183442828) Then
                            mm_ImagenTramite_BarBtn.PerformClick()
                            Exit Sub
                        End If
                    Else
                        If GridView1.FocusedColumn.FieldName = Global.y.a(183440123) Then
                            mm_Mostrar_FirmasBarBtn.PerformClick()
                            Exit Sub
                        ElseIf GridView1.FocusedColumn.FieldName = Global.y.a(183437329) Then
                            mm_Mostrar_FirmasBarBtn.PerformClick()
                            Exit Sub
                        ElseIf GridView1.FocusedColumn.FieldName = Global.y.a(183442818) Then
                            mm_ImagenTramite_BarBtn.PerformClick()
                            Exit Sub
                        ElseIf GridView1.FocusedColumn.FieldName = Global.y.a(183442828) Then
                            mm_ImagenTramite_BarBtn.PerformClick()
                            Exit Sub
                        End If
                    End If
                    ' Reached only when the focused column matched none of the four names.
                    m_Subset.EditObject()

                Catch ex As Exception
                    MessageBox.Show(String.Format(Global.y.a(183437453), ex.Message))
                Finally
                    Me.Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End Sub

        ''' <summary>
        ''' Returns the caption, or String.Empty if any step throws.
        ''' </summary>
        Public Function AsignarNombreGridCaption() As String
            Dim txtNombreGridCaption As String = String.Empty
            Try
                ' With a cycle id of 0 or less, the caption is just the trimmed title.
                If m_SubsetInfo.IdCicloDeFirmas > 0 Then
                    ' If the cycle info is Nothing or the group id is not positive, the caption
                    ' stays String.Empty.
                    If (CicloFirmasInfo IsNot Nothing AndAlso m_GrupoFirmanteId > 0) Then
                        Dim gruposFirmantesBAL As New CLS_GruposFirmantesBAL
                        Dim gruposFirmantesInfo As CLS_GruposFirmantesInfo
                        Dim gruposFirmantes As New CLS_GruposFirmantesInfo
                        gruposFirmantesInfo = gruposFirmantes
                        Dim nombreGruposFirmantesInfo As CLS_GruposFirmantesInfo = gruposFirmantesBAL.GetEntityObject(m_GrupoFirmanteId)
                        ' The fresh instance assigned above is replaced by the fetched result, so
                        ' the null check below tests what GetEntityObject returned.
                        gruposFirmantesInfo = nombreGruposFirmantesInfo

                        If gruposFirmantesInfo IsNot Nothing Then
                            ' A DBNull or whitespace description becomes an empty string in the
                            ' formatted caption.
                            txtNombreGridCaption = String.Format(Global.y.a(183437559), m_SubsetInfo.Title.Trim(), If(Not IsDBNull(gruposFirmantesInfo.Descripcion) AndAlso Not String.IsNullOrWhiteSpace(gruposFirmantesInfo.Descripcion), gruposFirmantesInfo.Descripcion, String.Empty))
                            ' Writing back means later reads of Title see the combined caption
                            ' rather than the original title.
                            m_SubsetInfo.Title = txtNombreGridCaption
                        End If
                    End If
                Else
                    txtNombreGridCaption = m_SubsetInfo.Title.Trim()
                End If
            Catch
                Return String.Empty
            End Try

            Return txtNombreGridCaption
        End Function

#End Region

        ''' <summary>
        ''' Identifies this form's element kind to the base ribbon form as a document list.
        ''' </summary>
        Protected Overrides Function SetElementType() As CLS_OptionTypeInfo.eMinetraElement
            Return CLS_OptionTypeInfo.eMinetraElement.DOCUMENT_LIST
        End Function

    End Class

End Namespace
