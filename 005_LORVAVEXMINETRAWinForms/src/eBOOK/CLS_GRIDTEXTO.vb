' Grid column for text template fields that also carry file attachments. The Enter and KeyDown
' handlers run the base handling first. On F8 the user picks a local file and its path is stored
' in the cell text. On F10 the stored attachment is read through CLS_FileFieldAttachmentBAL and
' written to a path the user chooses. The inherited bContinua flag is cleared while a handler
' works and restored in Finally, so an event raised during a dialog does not rerun the work.
Option Explicit On
Option Strict On
Imports System.IO
Imports System.Data.SqlClient
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms
Imports Microsoft.Win32
Imports LORVAVEX.EVRERA.BusinessLayer

Namespace eBook
    Public Class CLS_GRIDTEXTO
        Inherits CLS_GRIDFieldBaseColumn

        Public Sub New(ByVal nCol As Integer, ByVal objTexto As CLS_Template_Fields)
            MyBase.New(nCol, objTexto)
        End Sub

#Region "Protected Methods"

        Protected Overrides Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
            MyBase.TextBox_Enter(sender, e)
            ' The extra work is skipped when bContinua is already False. Any exception is shown
            ' with the name of the method that failed.
            If bContinua Then
                Try
                    bContinua = False
                    CargarFichero()
                Catch ex As Exception
                    System.Windows.Forms.MessageBox.Show("Error en " & ex.TargetSite.Name & ": " & ex.Message, MessageHeader, _
                                                         System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                Finally
                    bContinua = True
                End Try
            End If


        End Sub


        Protected Overrides Sub TextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
            MyBase.TextBox_KeyDown(sender, e)
            If bContinua Then
                Try
                    bContinua = False
                    ' F8 selects a file, F9 opens the attachment and F10 saves it. Any other key
                    ' gets only the base handling.
                    If e.KeyCode = Keys.F8 Then
                        SubirFicheroAttachment()
                    ElseIf e.KeyCode = Keys.F9 Then
                        OpenAttachedFile()
                    ElseIf e.KeyCode = Keys.F10 Then
                        SaveAttachedFile()
                    End If

                Catch ex As Exception
                    MessageBox.Show(("Error en " & ex.TargetSite.Name & ": " & ex.Message), MessageHeader, _
                                    System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                Finally
                    bContinua = True
                End Try
            End If
        End Sub

#End Region

#Region "Private Methods"

        Private Sub CargarFichero()

        End Sub

        Private Sub SubirFicheroAttachment()
            Dim uploadDlg As OpenFileDialog
            Dim home As String
            home = Application.StartupPath
            uploadDlg = New OpenFileDialog

            Try
                If Not m_Field Is Nothing Then
                    With uploadDlg
                        .Multiselect = False
                        .Title = "Seleccionar documento"
                        .ShowDialog()

                        ' A cancelled dialog leaves FileName empty here, so the upload ends
                        ' without a message.
                        If Not .FileName Is Nothing AndAlso .FileName.Trim() <> String.Empty Then
                            ' The whole path, not just the file name, must fit in the field's
                            ' Length: a 60-character path needs a Length of at least 60.
                            If m_Field.Length >= .FileName.Length Then

                                Dim fs As New FileStream(.FileName, FileMode.OpenOrCreate, FileAccess.Read)
                                ' The limit is 10 * 1024 * 1024 = 10,485,760 bytes. A file of that
                                ' size or larger is refused and the cell text stays unchanged. The
                                ' stream is opened only to read its length.
                                If fs.Length < (10 * 1024 * 1024) Then
                                    TextBox.Text = .FileName
                                Else
                                    MessageBox.Show("El fichero seleccionado, no puede superar los 10Mb de tamaño.", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                End If
                                fs.Close()
                            Else
                                MessageBox.Show("El tamaño del documento supera el valor permitido.", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                        End If
                        .RestoreDirectory = True
                    End With

                    uploadDlg = Nothing
                End If
            Catch ex As Exception
                MessageBox.Show("Error al subir el fichero: " & ex.Message, MessageHeader, _
                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End Sub

        Private Sub OpenAttachedFile()
            Dim proc As New System.Diagnostics.Process()
        End Sub

        Private Sub SaveAttachedFile()
            Dim objBalAttach As CLS_FileFieldAttachmentBAL
            Dim fileName As String
            Dim dlg As New SaveFileDialog
            Dim extension() As Char
            Dim indexPoint As Integer = 0

            Try
                objBalAttach = New CLS_FileFieldAttachmentBAL

                ' The stored name is looked up by book, section type, m_IdEnc and field name. An
                ' empty or missing name means no dialog appears.
                fileName = objBalAttach.GetFileName(m_BookId, m_Field.SectionType, m_IdEnc, m_Field.FieldName)
                If Not String.IsNullOrEmpty(fileName) Then
                    extension = fileName.ToCharArray

                    Dim b() As Byte
                    Dim array() As Char = fileName.ToCharArray
                    ' LastIndexOf is zero-based and Mid is one-based, so indexPoint + 2 starts
                    ' just after the separator. With the separator at index 6 of a 10-character
                    ' name, Mid from position 8 gives the last three characters. At index 0 or
                    ' when there is no separator, the extension keeps the whole name.
                    indexPoint = fileName.LastIndexOf(SEPARADOR_DECIMALES)
                    If indexPoint > 0 Then
                        extension = Mid(fileName, indexPoint + 2).ToCharArray
                    End If
                    With dlg
                        .AddExtension = True
                        .Title = "Guardar documento"
                        .FileName = New String(array)
                        .DefaultExt = New String(extension)
                        .Filter = "Todos los archivos (*.*)|*.*"
                    End With

                    ' The file bytes are fetched only after the user confirms a target. A Nothing
                    ' result writes no file, and an error here shows only its message.
                    If dlg.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
                        Dim fileNa As String = dlg.FileName
                        Try
                            b = objBalAttach.GetFileData(m_BookId, m_Field.SectionType, m_IdEnc, m_Field.FieldName)
                            If Not b Is Nothing Then
                                CLS_FileAccess.WriteFile(fileNa, b)
                            End If
                        Catch ex As Exception
                            MessageBox.Show(ex.Message)
                        End Try
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show("Error al obtener el fichero: " & ex.Message, MessageHeader, _
                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End Sub

#End Region

    End Class
End Namespace
