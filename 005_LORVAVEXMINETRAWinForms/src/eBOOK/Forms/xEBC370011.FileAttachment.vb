' Backs a ribbon form that attaches a file to an object record and checks whether that object's
' diagnostic stage has a usable validation. LoadData reads the object row and follows its
' diagnostic stage id to the stage and then to its validation rows. It returns True on the first
' validation that has a meaningful value and an affirmative status. CargarArchivo and CargarRuta
' put a chosen file or folder path into txMostrarrchivo. SaveFile later reads that path, loads the
' file into memory and stores it through CLS_FileAttach under the "tObjetoXE" key, so the text box
' must be filled first.
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports System.IO

Namespace eBook.Forms


    Partial Public Class xEBC370011
        Inherits eBookGeneralRibbonForm

#Region "Declarations"
        Private txtArchivo As System.Windows.Forms.TextBox
        Private grpArchivo As DevExpress.XtraEditors.GroupControl
        ''' <summary>
        ''' LoadData casts this to CLS_SQL_DATA on every query, so it must hold that type when
        ''' LoadData runs; otherwise the cast throws and the Catch block reports the error.
        ''' </summary>
        Dim sqlHandler As LORVAVEX.EVRERA.DataAccess.CLS_DATA
#End Region

#Region "Private Methods"

#Region "LoadData"

        'Carga de datos en dataset
        ''' <summary>
        ''' Carga de datos del objeto mandado a buscar.
        ''' </summary>
        ''' <param name="pk_obj"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function LoadData(ByVal pk_obj As Integer) As Boolean
            Dim fmod_row As DataRow

            Try
                ' The Finally block hides this label again on every exit path, including each
                ' early Return.
                Me.lblCargandoDatos.Visible = True

                ' Nothing sets res to True, so returning it after the validation loop means no row
                ' qualified.
                Dim res As Boolean = False

                ' The integer id goes straight into the query text, and only the first returned
                ' row is examined.
                CType(sqlHandler, LORVAVEX.EVRERA.DataAccess.CLS_SQL_DATA).SetDataAdapter_("SELECT * FROM ebBOOK_XE WHERE pk_xe = " & pk_obj)
                Dim dt As New DataTable("ebBOOK_XE")
                CType(sqlHandler, LORVAVEX.EVRERA.DataAccess.CLS_SQL_DATA).DataAdapter.Fill(dt)
                If dt.Rows.Count > 0 Then
                    ' The method goes on only when the stage id is non-null and non-blank. A
                    ' missing object row and a blank stage id both fall through to the same "not
                    ' found" message at the end.
                    If Not _
                        IsDBNull(dt.Rows(0)(ebBOOK_XE.Table_Manager.ID_XE_ETAPA_DIAGNOSTICO)) AndAlso _
                        dt.Rows(0)(ebBOOK_XE.Table_Manager.ID_XE_ETAPA_DIAGNOSTICO).ToString.Trim <> _
                                   String.Empty Then

                        ' The stage table is queried only to confirm that the stage exists; its
                        ' columns are not read afterwards.
                        CType(sqlHandler, LORVAVEX.EVRERA.DataAccess.CLS_SQL_DATA).SetDataAdapter_("SELECT * FROM ebXE_ETAPA_DIAGNOSTICO WHERE pk_Id_xe_etapa_diagnostico = " & dt.Rows(0)(ebBOOK_XE.Table_Manager.ID_XE_ETAPA_DIAGNOSTICO).ToString.Trim)
                        Dim dt1 As New DataTable("ebXE_ETAPA_DIAGNOSTICO")
                        CType(sqlHandler, LORVAVEX.EVRERA.DataAccess.CLS_SQL_DATA).DataAdapter.Fill(dt1)
                        If dt1.Rows.Count = 0 Then
                            MessageBox.Show("No se encontró la etapa de diágnostico xe referida a este objeto.", _
                                            "MINETRA - " & LORVAVEX.EVRERA.MinetraSettings.LogicalName, _
                                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Return False
                        End If


                        ' OBTENER VALIDACIONES
                        CType(sqlHandler, LORVAVEX.EVRERA.DataAccess.CLS_SQL_DATA).SetDataAdapter_("SELECT * FROM ebXE_VALIDACIONES WHERE (Id_xe_et_diag = " & dt.Rows(0)(ebBOOK_XE.Table_Manager.ID_XE_ETAPA_DIAGNOSTICO).ToString.Trim & ")")
                        ' Validations are linked to the stage through Id_xe_et_diag, which uses
                        ' the same trimmed stage id.
                        Dim dt2 As New DataTable("ebXE_VALIDACIONES")
                        CType(sqlHandler, LORVAVEX.EVRERA.DataAccess.CLS_SQL_DATA).DataAdapter.Fill(dt2)
                        If dt2.Rows.Count > 0 Then
                            For Each fmod_row In dt2.Rows

                                ' The value must be non-empty after trimming and must not match
                                ' any placeholder word in upper case. For example, " n/a " becomes
                                ' "N/A" and is skipped, while "12" passes.
                                If Not IsDBNull(fmod_row("Valor_validacion")) Then
                                    If fmod_row("Valor_validacion").ToString.Trim <> String.Empty AndAlso _
                                        UCase(fmod_row("Valor_validacion").ToString.Trim) <> "N/A" AndAlso _
                                        UCase(fmod_row("Valor_validacion").ToString.Trim) <> "NA" AndAlso _
                                        UCase(fmod_row("Valor_validacion").ToString.Trim) <> "NO APLICA" AndAlso _
                                        UCase(fmod_row("Valor_validacion").ToString.Trim) <> "NINGUNO" AndAlso _
                                        UCase(fmod_row("Valor_validacion").ToString.Trim) <> "NINGUNA" AndAlso _
                                        UCase(fmod_row("Valor_validacion").ToString.Trim) <> "-" AndAlso _
                                        UCase(fmod_row("Valor_validacion").ToString.Trim) <> "--" AndAlso _
                                        UCase(fmod_row("Valor_validacion").ToString.Trim) <> "." AndAlso _
                                        UCase(fmod_row("Valor_validacion").ToString.Trim) <> "0" AndAlso _
                                        UCase(fmod_row("Valor_validacion").ToString.Trim) <> "NULL" AndAlso _
                                        UCase(fmod_row("Valor_validacion").ToString.Trim) <> "SIN DATO" AndAlso _
                                        UCase(fmod_row("Valor_validacion").ToString.Trim) <> "SIN INFORMACION" AndAlso _
                                        UCase(fmod_row("Valor_validacion").ToString.Trim) <> "NO DISPONIBLE" Then

                                        ' The status is compared without trimming, so " SI" does
                                        ' not count. The first row with a real value and one of
                                        ' these six codes returns True, and later rows are never
                                        ' checked.
                                        If UCase(fmod_row("Estado_validacion")) = "SI" OrElse _
                                            UCase(fmod_row("Estado_validacion")) = "S" OrElse _
                                            UCase(fmod_row("Estado_validacion")) = "X" OrElse _
                                            UCase(fmod_row("Estado_validacion")) = "1" OrElse _
                                            UCase(fmod_row("Estado_validacion")) = "OK" OrElse _
                                            UCase(fmod_row("Estado_validacion")) = "CUMPLE" Then
                                            Return True
                                        End If
                                    End If
                                End If

                            Next

                            ' No row had both a real value and an affirmative status, so this
                            ' returns False without showing a message.
                            Return res
                        Else
                            ' The stage exists but has no validation rows; the warning includes
                            ' the stage id.
                            MessageBox.Show("No se encontraron validaciones para la etapa de diágnostico No.: " & dt.Rows(0)(ebBOOK_XE.Table_Manager.ID_XE_ETAPA_DIAGNOSTICO).ToString.Trim, _
                                            "MINETRA - " & LORVAVEX.EVRERA.MinetraSettings.LogicalName, _
                                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Return False
                        End If

                    End If
                End If

                ' Reached when the object row is missing or its stage id is blank.
                MessageBox.Show("No se encontró un objeto media con el ID No.: " & pk_obj, _
                                "MINETRA - " & LORVAVEX.EVRERA.MinetraSettings.LogicalName, _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            Catch ex As Exception
                ' Any failure, including a database error or a bad cast, shows the failing
                ' method's name taken from TargetSite and makes the result False.
                MessageBox.Show("Error al ejecutar el metodo " & ex.TargetSite.Name.Trim & ": " & ex.Message, _
                                "MINETRA - " & LORVAVEX.EVRERA.MinetraSettings.LogicalName, _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            Finally
                Me.lblCargandoDatos.Visible = False

            End Try

        End Function

#End Region

#Region "Botones Adjuntar/Cambiar archivo"
        ''' <summary>
        ''' Lets the user pick a single file of any type and shows its full path in txMostrarrchivo,
        ''' where SaveFile reads it.
        ''' </summary>
        Private Sub CargarArchivo()
            Try
                Dim vPath As String = Application.StartupPath
                Dim vOpenFile1 As New System.Windows.Forms.OpenFileDialog
                With vOpenFile1
                    .Multiselect = False
                    .Title = "Buscar archivo"
                    .Filter = "Archivo (*.*)|*.*"
                    .ShowDialog()
                    ' Paths up to 99 characters are accepted. A cancelled dialog leaves FileName
                    ' empty, which passes this check and clears the text box.
                    If .FileName.Length <= 99 Then
                        Me.txMostrarrchivo.Text = .FileName
                    Else
                        MessageBox.Show("El tamaño máximo para dar nombre a un archivo es de 99 caracteres", "MINETRA - " & LORVAVEX.EVRERA.MinetraSettings.LogicalName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    .RestoreDirectory = True
                End With
            Catch vEx As Exception
                MessageBox.Show("Error al ejecutar el método " & vEx.TargetSite.Name.Trim & ": " & vEx.Message, "MINETRA - " & LORVAVEX.EVRERA.MinetraSettings.LogicalName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End Sub

        ''' <summary>
        ''' Fills the same text box with a folder path. Because FileInfo.Exists is false for a
        ''' directory, SaveFile stores nothing for a path chosen here.
        ''' </summary>
        Private Sub CargarRuta()
            Try
                Dim vPath As String = Application.StartupPath
                Dim vOpenFile1 As New System.Windows.Forms.FolderBrowserDialog
                With vOpenFile1
                    .Description = ""
                    .ShowNewFolderButton = False
                    .RootFolder = Environment.SpecialFolder.MyComputer
                    .ShowDialog()
                    ' The same 99-character limit applies. A cancelled dialog gives an empty
                    ' SelectedPath, which clears the box.
                    If .SelectedPath.Length <= 99 Then
                        Me.txMostrarrchivo.Text = .SelectedPath
                    Else
                        MessageBox.Show("El tamaño máximo para dar nombre a un archivo es de 99 caracteres", "MINETRA - " & LORVAVEX.EVRERA.MinetraSettings.LogicalName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End With

            Catch vEx As Exception
                MessageBox.Show("Error al ejecutar el método " & vEx.TargetSite.Name.Trim & ": " & vEx.Message, "MINETRA - " & LORVAVEX.EVRERA.MinetraSettings.LogicalName, MessageBoxButtons.OK, MessageBoxIcon.Warning)

            End Try

        End Sub
#End Region

#Region "Save File"

        ''' <summary>
        ''' Permite guardar el archivo adjunto del objeto
        ''' </summary>
        ''' <param name="idObjeto">Identificacion del objeto</param>
        Private Sub SaveFile(ByVal idObjeto As Integer)
            Dim vFileInfo As CLS_FileAttachInfo
            Dim vFile As FileInfo
            Dim vFileAttach As CLS_FileAttach
            Dim vReadFile As FileStream
            Dim vExistName As String = String.Empty
            Try
                ' DoEvents lets the cursor and label repaint before the blocking file and database
                ' work starts.
                Me.Cursor = Cursors.WaitCursor
                Me.lblCargandoDatos.Text = "Guardando archivo adjunto..."
                Me.lblCargandoDatos.Visible = True
                Application.DoEvents()

                ' All four guards must pass: the checkbox is checked, the id is positive, the path
                ' is non-blank and the file exists. If any guard fails, the method ends without a
                ' message.
                If Me.chbAdjuntarArchivo.Checked Then
                    If idObjeto > 0 Then
                        If Me.txMostrarrchivo.Text.Trim <> String.Empty Then
                            vFile = New FileInfo(Me.txMostrarrchivo.Text.Trim)

                            If vFile.Exists Then
                                vFileAttach = New CLS_FileAttach
                                vFileAttach.ConnectionString = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
                                ' Fetches the object's current attachment record. The same record
                                ' is then filled with the new file and saved, and its FileName
                                ' shows whether a file was already attached.
                                vFileInfo = vFileAttach.GetFileAttach("tObjetoXE", idObjeto, False)

                                If vFileInfo IsNot Nothing AndAlso Not String.IsNullOrEmpty(vFileInfo.FileName) Then
                                    vExistName = vFileInfo.FileName
                                End If

                                ' The file is opened read-only and read whole into memory before
                                ' anything is saved.
                                vReadFile = New FileStream(vFile.FullName, FileMode.OpenOrCreate, FileAccess.Read)

                                ' The buffer is sized to the full file length; for example, a
                                ' 2000-byte file gets indices 0 to 1999.
                                Dim vBuffer As Byte() = New Byte(vReadFile.Length - 1) {}
                                vReadFile.Read(vBuffer, 0, vReadFile.Length)
                                ' 10485760 is 10 × 1024 × 1024 bytes, which matches the 10 MB
                                ' message. Larger files close the stream and exit without saving,
                                ' and the Finally block still resets the UI.
                                If vReadFile.Length > 10485760 Then
                                    MessageBox.Show("Tamaño máximo para atachar archivos es de 10 mb", "MINETRA - " & LORVAVEX.EVRERA.MinetraSettings.LogicalName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    vReadFile.Close()
                                    Exit Sub
                                End If

                                vFileInfo.FileName = vFile.Name
                                vFileInfo.FileData = vBuffer
                                ' FileInfo.Extension includes the leading dot, so ContentType
                                ' receives a value such as ".pdf".
                                vFileInfo.ContentType = vFile.Extension
                                vReadFile.Close()
                                ' A new attachment is saved directly. Replacing an existing one
                                ' needs the user's Yes, and answering No leaves the stored file
                                ' unchanged.
                                If vExistName = String.Empty Then
                                    vFileAttach.Save(vFileInfo)
                                Else
                                    If MessageBox.Show("Al guardar el archivo, está remplazando el actual '" & vExistName & "'" & vbCrLf & "¿ Desea continuar con la operación ?", "MINETRA - " & LORVAVEX.EVRERA.MinetraSettings.LogicalName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                                        vFileAttach.Save(vFileInfo)
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                ' Errors from reading the file or from the attachment service end up here, and
                ' nothing is saved after the point of failure.
                MessageBox.Show("Error al ejecutar el metodo " & ex.TargetSite.Name & ": " & ex.Message, "MINETRA - " & LORVAVEX.EVRERA.MinetraSettings.LogicalName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                ' Runs on every path, including the size-limit exit, so the label and cursor never
                ' stay in their busy state.
                Me.lblCargandoDatos.Visible = False
                Application.DoEvents()
                Me.Cursor = Cursors.Default
            End Try
        End Sub
#End Region

#End Region

    End Class

End Namespace
