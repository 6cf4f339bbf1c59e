' Persists a user's schedule display settings to an XML file in the process's current directory,
' and loads them back into a CLS_ScheduleUserConfigurationInfo. Save and GetEntityObject share the
' file path and the column names of the first row of the first table. Save only rewrites a file
' that already exists, while GetEntityObject returns Nothing when the file or its row is absent.
' Colors are stored as signed ARGB integers, so a value written by Save comes back with the same
' components. The three Finalizado colors are optional columns that both methods touch only when
' the file has them.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports System.Drawing
Imports System.IO

Namespace eBook.BusinessLayer.InternalBooks
    ''' <summary>
    ''' Holds no state; each call reopens the file, so one call sees another's changes only through
    ''' what is on disk.
    ''' </summary>
    Public Class CLS_ScheduleUserConfiguration
        ''' <summary>
        ''' Returns True after rewriting the file. When the file does not exist, nothing is written
        ''' and the function reaches its end without a Return, so it yields False. A Nothing
        ''' argument throws before any file access.
        ''' </summary>
        Public Function Save(ScheduleUserConfigInfo As CLS_ScheduleUserConfigurationInfo) As Boolean
            If ScheduleUserConfigInfo Is Nothing Then
                Throw New Exception("No existe información para almacenar")
            End If
            Dim scheduleUserConfigInfo_ As CLS_ScheduleUserConfigurationInfo
            scheduleUserConfigInfo_ = ScheduleUserConfigInfo
            ' Built from Environment.CurrentDirectory rather than the executable's folder, so a
            ' different working directory means a different file; this path must stay identical to
            ' the one in GetEntityObject.
            Dim userFiltrerFileName As String = String.Format("{0}\Configuracion_Planearprocedimientos.xml", Environment.CurrentDirectory)
            Dim userFiltrerFile As FileInfo = New FileInfo(userFiltrerFileName)
            Dim dtsScheduleUserConfig As DataSet = New DataSet()

            If userFiltrerFile.Exists Then
                ' ReadXml without a schema infers every column as text, so the values assigned
                ' below are stored as strings and only get typed again when read back. The first
                ' table must already hold at least one row, since Rows(0) throws otherwise.
                dtsScheduleUserConfig.ReadXml(userFiltrerFileName)
                ' Only the first row is overwritten; any further rows in the file are written back
                ' unchanged.
                dtsScheduleUserConfig.Tables(0).Rows(0)("DesdeHora") = scheduleUserConfigInfo_.InitialHour
                dtsScheduleUserConfig.Tables(0).Rows(0)("HastaHora") = scheduleUserConfigInfo_.FinalHour
                dtsScheduleUserConfig.Tables(0).Rows(0)("Duracion") = scheduleUserConfigInfo_.Interval
                dtsScheduleUserConfig.Tables(0).Rows(0)("DiasAntelacion") = scheduleUserConfigInfo_.AnticipationDays.ToString()
                dtsScheduleUserConfig.Tables(0).Rows(0)("VerActividadesCanceladas") = scheduleUserConfigInfo_.ViewExpiredActivities
                Dim strColor As Color
                strColor = scheduleUserConfigInfo_.DurationColor
                ' ToArgb packs alpha, red, green and blue into one signed Integer: opaque red
                ' (255,255,0,0) becomes -65536, which GetEntityObject turns back into the same
                ' components with Color.FromArgb.
                dtsScheduleUserConfig.Tables(0).Rows(0)("ColorDuracion") = strColor.ToArgb()
                strColor = scheduleUserConfigInfo_.TextColor
                dtsScheduleUserConfig.Tables(0).Rows(0)("ColorTexto") = strColor.ToArgb()
                strColor = scheduleUserConfigInfo_.BackgroundColor
                dtsScheduleUserConfig.Tables(0).Rows(0)("ColorFondo") = strColor.ToArgb()
                strColor = scheduleUserConfigInfo_.DurationInProcessColor
                dtsScheduleUserConfig.Tables(0).Rows(0)("ColorDuracionEnProceso") = strColor.ToArgb()
                strColor = scheduleUserConfigInfo_.TextInProcessColor
                dtsScheduleUserConfig.Tables(0).Rows(0)("ColorTextoEnProceso") = strColor.ToArgb()
                strColor = scheduleUserConfigInfo_.BackgroundInProcessColor
                dtsScheduleUserConfig.Tables(0).Rows(0)("ColorFondoEnProceso") = strColor.ToArgb()
                strColor = scheduleUserConfigInfo_.DurationFinishedColor
                dtsScheduleUserConfig.Tables(0).Rows(0)("ColorDuracionTerminado") = strColor.ToArgb()
                strColor = scheduleUserConfigInfo_.TextFinishedColor
                dtsScheduleUserConfig.Tables(0).Rows(0)("ColorTextoTerminado") = strColor.ToArgb()
                strColor = scheduleUserConfigInfo_.BackgroundFinishedColor
                dtsScheduleUserConfig.Tables(0).Rows(0)("ColorFondoTerminado") = strColor.ToArgb()
                strColor = scheduleUserConfigInfo_.DurationCancelledColor
                dtsScheduleUserConfig.Tables(0).Rows(0)("ColorDuracionCancelada") = strColor.ToArgb()
                strColor = scheduleUserConfigInfo_.TextCancelledColor
                dtsScheduleUserConfig.Tables(0).Rows(0)("ColorTextoCancelado") = strColor.ToArgb()
                strColor = scheduleUserConfigInfo_.BackgroundCancelledColor
                dtsScheduleUserConfig.Tables(0).Rows(0)("ColorFondoCancelado") = strColor.ToArgb()
                ' Files that lack the Finalizado columns are left without them. Assigning to a
                ' missing column would throw, and no column is added here.
                If dtsScheduleUserConfig.Tables(0).Columns.Contains("ColorDuracionFinalizado") Then
                    strColor = scheduleUserConfigInfo_.DurationFinalizadoColor
                    dtsScheduleUserConfig.Tables(0).Rows(0)("ColorDuracionFinalizado") = strColor.ToArgb()
                End If
                If dtsScheduleUserConfig.Tables(0).Columns.Contains("ColorTextoFinalizado") Then
                    strColor = scheduleUserConfigInfo_.TextFinalizadoColor
                    dtsScheduleUserConfig.Tables(0).Rows(0)("ColorTextoFinalizado") = strColor.ToArgb()
                End If
                If dtsScheduleUserConfig.Tables(0).Columns.Contains("ColorFondoFinalizado") Then
                    strColor = scheduleUserConfigInfo_.BackgroundFinalizadoColor
                    dtsScheduleUserConfig.Tables(0).Rows(0)("ColorFondoFinalizado") = strColor.ToArgb()
                End If
                ' WriteXml replaces the file in place and writes no schema, so the next read
                ' infers the columns from the data again.
                dtsScheduleUserConfig.WriteXml(userFiltrerFileName)
                scheduleUserConfigInfo_ = Nothing
                dtsScheduleUserConfig.Dispose()

                Return True
            End If
        End Function
        ''' <summary>
        ''' Returns Nothing when the file is absent or its first table has no rows. Otherwise it
        ''' returns a new info object whose properties keep their constructor defaults for every
        ''' DBNull column. Any failure inside is rethrown as a plain Exception carrying the original
        ''' message.
        ''' </summary>
        Public Shared Function GetEntityObject() As CLS_ScheduleUserConfigurationInfo
            Dim scheduleUserConfigDataRow As DataRow
            Dim scheduleUserConfigInfo As CLS_ScheduleUserConfigurationInfo = Nothing
            Try
                Dim userFiltrerFileName As String = String.Format("{0}\Configuracion_Planearprocedimientos.xml", Environment.CurrentDirectory)
                Dim userFiltrerFile As FileInfo = New FileInfo(userFiltrerFileName)
                Dim dtsScheduleUserConfig As DataSet = New DataSet()
                If userFiltrerFile.Exists Then
                    dtsScheduleUserConfig.ReadXml(userFiltrerFileName)

                    ' Guards against a file that produced no table or an empty one, so such a file
                    ' yields Nothing instead of an index error.
                    If Not dtsScheduleUserConfig.Tables Is Nothing AndAlso
                        dtsScheduleUserConfig.Tables.Count > 0 AndAlso
                        Not dtsScheduleUserConfig.Tables(0) Is Nothing AndAlso
                        dtsScheduleUserConfig.Tables(0).Rows.Count > 0 Then
                        scheduleUserConfigDataRow = dtsScheduleUserConfig.Tables(0).Rows(0)
                        Dim newScheduleUserConfigInfo As CLS_ScheduleUserConfigurationInfo = New CLS_ScheduleUserConfigurationInfo
                        With newScheduleUserConfigInfo
                            ' The hours are read without a DBNull check; DBNull.ToString gives an
                            ' empty string, so a null hour becomes an empty value rather than an
                            ' error.
                            .InitialHour = scheduleUserConfigDataRow("DesdeHora").ToString().Trim()
                            .FinalHour = scheduleUserConfigDataRow("HastaHora").ToString().Trim()
                            ' A DBNull leaves the constructor's value in place; non-numeric text
                            ' makes CInt throw, which the Catch below reports.
                            If Not IsDBNull(scheduleUserConfigDataRow("Duracion")) Then
                                .Interval = CInt(scheduleUserConfigDataRow("Duracion"))
                            End If
                            If Not IsDBNull(scheduleUserConfigDataRow("DiasAntelacion")) Then
                                .AnticipationDays = CInt(scheduleUserConfigDataRow("DiasAntelacion"))
                            End If
                            ' The core color columns are read without checking that the column
                            ' exists, so a file lacking one throws ArgumentException, which is
                            ' wrapped by the Catch. Values are text, hence ToString().Trim()
                            ' before CInt: " -65536 " becomes -65536, and then opaque red.
                            If Not IsDBNull(scheduleUserConfigDataRow("ColorFondoCancelado")) Then
                                .BackgroundCancelledColor = Color.FromArgb(CInt(scheduleUserConfigDataRow("ColorFondoCancelado").ToString().Trim()))
                            End If
                            If Not IsDBNull(scheduleUserConfigDataRow("ColorFondo")) Then
                                .BackgroundColor = Color.FromArgb(CInt(scheduleUserConfigDataRow("ColorFondo").ToString().Trim()))
                            End If
                            If Not IsDBNull(scheduleUserConfigDataRow("ColorFondoTerminado")) Then
                                .BackgroundFinishedColor = Color.FromArgb(CInt(scheduleUserConfigDataRow("ColorFondoTerminado").ToString().Trim()))
                            End If
                            ' The casing differs from the column that Save writes, but DataRow
                            ' lookup by name falls back to a case-insensitive match, so both refer
                            ' to the same column.
                            If Not IsDBNull(scheduleUserConfigDataRow("ColorFondoEnproceso")) Then
                                .BackgroundInProcessColor = Color.FromArgb(CInt(scheduleUserConfigDataRow("ColorFondoEnproceso").ToString().Trim()))
                            End If
                            If Not IsDBNull(scheduleUserConfigDataRow("ColorDuracionCancelada")) Then
                                .DurationCancelledColor = Color.FromArgb(CInt(scheduleUserConfigDataRow("ColorDuracionCancelada").ToString().Trim()))
                            End If
                            If Not IsDBNull(scheduleUserConfigDataRow("ColorDuracion")) Then
                                .DurationColor = Color.FromArgb(CInt(scheduleUserConfigDataRow("ColorDuracion").ToString().Trim()))
                            End If
                            If Not IsDBNull(scheduleUserConfigDataRow("ColorDuracionTerminado")) Then
                                .DurationFinishedColor = Color.FromArgb(CInt(scheduleUserConfigDataRow("ColorDuracionTerminado").ToString().Trim()))
                            End If
                            ' Same case-insensitive match as above, against the
                            ' ColorDuracionEnProceso column that Save writes.
                            If Not IsDBNull(scheduleUserConfigDataRow("ColorDuracionenproceso")) Then
                                .DurationInProcessColor = Color.FromArgb(CInt(scheduleUserConfigDataRow("ColorDuracionenproceso").ToString().Trim()))
                            End If
                            If Not IsDBNull(scheduleUserConfigDataRow("ColorTextoCancelado")) Then
                                .TextCancelledColor = Color.FromArgb(CInt(scheduleUserConfigDataRow("ColorTextoCancelado").ToString().Trim()))
                            End If
                            If Not IsDBNull(scheduleUserConfigDataRow("ColorTexto")) Then
                                .TextColor = Color.FromArgb(CInt(scheduleUserConfigDataRow("ColorTexto").ToString().Trim()))
                            End If
                            If Not IsDBNull(scheduleUserConfigDataRow("ColorTextoTerminado")) Then
                                .TextFinishedColor = Color.FromArgb(CInt(scheduleUserConfigDataRow("ColorTextoTerminado").ToString().Trim()))
                            End If
                            If Not IsDBNull(scheduleUserConfigDataRow("ColorTextoEnProceso")) Then
                                .TextInProcessColor = Color.FromArgb(CInt(scheduleUserConfigDataRow("ColorTextoEnProceso").ToString().Trim()))
                            End If
                            ' Optional columns are tested with Columns.Contains first so that
                            ' files without them still load. CBool accepts the text form of a
                            ' Boolean such as "True".
                            If dtsScheduleUserConfig.Tables(0).Columns.Contains("VerActividadesCanceladas") AndAlso Not IsDBNull(scheduleUserConfigDataRow("VerActividadesCanceladas")) Then
                                .ViewExpiredActivities = CBool(scheduleUserConfigDataRow("VerActividadesCanceladas").ToString().Trim())
                            End If
                            If dtsScheduleUserConfig.Tables(0).Columns.Contains("ColorFondoFinalizado") AndAlso Not IsDBNull(scheduleUserConfigDataRow("ColorFondoFinalizado")) Then
                                .BackgroundFinalizadoColor = Color.FromArgb(CInt(scheduleUserConfigDataRow("ColorFondoFinalizado").ToString().Trim()))
                            End If
                            If dtsScheduleUserConfig.Tables(0).Columns.Contains("ColorDuracionFinalizado") AndAlso Not IsDBNull(scheduleUserConfigDataRow("ColorDuracionFinalizado")) Then
                                .DurationFinalizadoColor = Color.FromArgb(CInt(scheduleUserConfigDataRow("ColorDuracionFinalizado").ToString().Trim()))
                            End If
                            If dtsScheduleUserConfig.Tables(0).Columns.Contains("ColorTextoFinalizado") AndAlso Not IsDBNull(scheduleUserConfigDataRow("ColorTextoFinalizado")) Then
                                .TextFinalizadoColor = Color.FromArgb(CInt(scheduleUserConfigDataRow("ColorTextoFinalizado").ToString().Trim()))
                            End If
                        End With
                        dtsScheduleUserConfig.Dispose()
                        ' Assigned only after every field has been read, so a failure partway
                        ' through never returns a half-filled object.
                        scheduleUserConfigInfo = newScheduleUserConfigInfo
                    End If
                End If
            Catch ex As Exception
                ' The original exception is not kept as an inner exception; only its message is
                ' written to the console and carried into the new one.
                Dim msg As String = String.Format("No se ha definido la configuración del usuario. {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

            ' Still Nothing when the file or its first row was missing.
            Return scheduleUserConfigInfo

        End Function

    End Class
End Namespace
