' Loads and saves a user's Schedule View settings as one record in a book whose header table is
' looked up by name. Each table column maps to a property of CLS_ScheduleUserConfigurationInfo.
' GetEntityObject reads the first row of that table and copies each non-null column into a new
' settings object, turning stored integers back into colours. Insert and Update each build the
' same ordered list of column, value and field-type entries and pass it to Functions for writing.
' Colours are stored as ARGB integers, so each ToArgb call on the write side must stay paired with
' a Color.FromArgb call on the read side, column for column.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.DataLayer.InternalBooks
''' <summary>
''' Holds no fields apart from the BookName constant, so each method works only from its argument
''' and the global book connection string.
''' </summary>
Public Class CLS_ScheduleUserBookConfigurationDAL

    ''' <summary>
    '''   The value stored in this constant is the name of the book where 
    '''   the user's configuration of the Schedule View is stored.
    ''' </summary>
    ''' <remarks>
    ''' If this value change, check that others references to this constants risk is concern about the new value.
    ''' </remarks>
    Public Const BookName As String = "iScheduleUserConfig"    


#Region "Methods"

    ''' <summary>
    ''' This function returns the user's configuration of the Schedule View.
    ''' </summary>
    Public Function GetEntityObject() As CLS_ScheduleUserConfigurationInfo
        Dim CurTable As DataTable
        Dim CurRow As DataRow
        ' Stays Nothing unless a row is read and fully mapped, so callers get Nothing for a
        ' missing table, an empty table, or any error raised during the read.
        Dim ScheduleConfigInfo As CLS_ScheduleUserConfigurationInfo = Nothing
        Try
            ' Looks up the physical table behind BookName at run time rather than hard-coding it,
            ' and the result is joined into the SQL text below.
            Dim tableName As String = (New CLS_MAESTRA).GetHeaderTableName(BookName)

            ' Rows are ordered by mtdFec and only the first is used, so if the table ever holds
            ' several records, the one with the lowest mtdFec value is the one returned.
            CurTable = SqlHelper.ExecuteDatatable("Select * from " & tableName & " Order by mtdFec", LORVAVEX.EVRERA.[GLOBAL].CONFIG.CONN_STRING_BOOK)

            If Not CurTable Is Nothing Then


                If CurTable.Rows.Count > 0 Then
                    ' Only row zero is mapped, and any further rows are ignored.
                    CurRow = CurTable.Rows(0)
                    ' Built in a separate variable and assigned to the result only after every
                    ' column is mapped, so an exception halfway through never returns a
                    ' half-filled object.
                    Dim NewConfigInfo As New CLS_ScheduleUserConfigurationInfo()
                    With NewConfigInfo
                        ' A DBNull here becomes an empty string through ToString, so a null hour
                        ' column yields "" rather than an error.
                        .InitialHour = CurRow("mtdHDesde").ToString.Trim
                        .FinalHour = CurRow("mtdHHasta").ToString.Trim
                        'otm 508
                        If Not IsDBNull(CurRow("mtdIntervalo")) Then
                            ' Assigned straight from the column object, relying on VB implicit
                            ' conversion to the property type. When the column is null, the
                            ' property keeps whatever value the new object already holds, and the
                            ' next two columns follow the same pattern.
                            .Interval = CurRow("mtdIntervalo")
                        End If


                        If Not IsDBNull(CurRow("MTDANTICIPADIAS")) Then
                            .AnticipationDays = CurRow("MTDANTICIPADIAS")
                        End If

                        If Not IsDBNull(CurRow("mtdVerVencidas")) Then
                            .ViewExpiredActivities = CurRow("mtdVerVencidas")
                        End If


                        If Not IsDBNull(CurRow("BACKGROUNDCANCELED")) Then
                            ' The column holds the integer written by ToArgb in Insert or Update,
                            ' and the trimmed string is implicitly converted to Integer before
                            ' FromArgb. For example, a stored "-65536" is 0xFFFF0000, which gives
                            ' alpha 255, red 255, green 0 and blue 0. A non-numeric value throws
                            ' and falls into the Catch, so the whole method returns Nothing.
                            .BackgroundCancelledColor = Color.FromArgb(CurRow("BACKGROUNDCANCELED").ToString.Trim)
                        End If
                        If Not IsDBNull(CurRow("BACKGROUND")) Then
                            .BackgroundColor = Color.FromArgb(CurRow("BACKGROUND").ToString.Trim)
                        End If
                        If Not IsDBNull(CurRow("BACKGROUNDFINISHED")) Then
                            .BackgroundFinishedColor = Color.FromArgb(CurRow("BACKGROUNDFINISHED").ToString.Trim)
                        End If
                        If Not IsDBNull(CurRow("BACKGROUNDINPROCESS")) Then
                            .BackgroundInProcessColor = Color.FromArgb(CurRow("BACKGROUNDINPROCESS").ToString.Trim)
                        End If

                        ' Duration, text and background each have one colour per status
                        ' (cancelled, plain, finished, in process), and each column is read only
                        ' when it is not null.
                        If Not IsDBNull(CurRow("DURATIONCANCELED")) Then
                            .DurationCancelledColor = Color.FromArgb(CurRow("DURATIONCANCELED").ToString.Trim)
                        End If
                        If Not IsDBNull(CurRow("DURATION")) Then
                            .DurationColor = Color.FromArgb(CurRow("DURATION").ToString.Trim)
                        End If
                        If Not IsDBNull(CurRow("DURATIONFINISHED")) Then
                            .DurationFinishedColor = Color.FromArgb(CurRow("DURATIONFINISHED").ToString.Trim)
                        End If
                        If Not IsDBNull(CurRow("DURATIONINPROCESS")) Then
                            .DurationInProcessColor = Color.FromArgb(CurRow("DURATIONINPROCESS").ToString.Trim)
                        End If

                        If Not IsDBNull(CurRow("TEXTCANCELED")) Then
                            .TextCancelledColor = Color.FromArgb(CurRow("TEXTCANCELED").ToString.Trim)
                        End If
                        If Not IsDBNull(CurRow("TEXT")) Then
                            .TextColor = Color.FromArgb(CurRow("TEXT").ToString.Trim)
                        End If
                        If Not IsDBNull(CurRow("TEXTFINISHED")) Then
                            .TextFinishedColor = Color.FromArgb(CurRow("TEXTFINISHED").ToString.Trim)
                        End If
                        If Not IsDBNull(CurRow("TEXTINPROCESS")) Then
                            .TextInProcessColor = Color.FromArgb(CurRow("TEXTINPROCESS").ToString.Trim)
                        End If

                        'OTM 552 INI
                        If Not IsDBNull(CurRow("BACKGROUNDFinalizado")) Then
                            ' These three Finalizado columns are separate from the FINISHED ones
                            ' above and map to their own properties. Both sets must be kept when
                            ' columns are added or renamed here, in Insert and in Update.
                            .BackgroundFinalizadoColor = Color.FromArgb(CurRow("BACKGROUNDFinalizado").ToString.Trim)
                        End If

                        If Not IsDBNull(CurRow("DURATIONFinalizado")) Then
                            .DurationFinalizadoColor = Color.FromArgb(CurRow("DURATIONFinalizado").ToString.Trim)
                        End If

                        If Not IsDBNull(CurRow("TEXTFinalizado")) Then
                            .TextFinalizadoColor = Color.FromArgb(CurRow("TEXTFinalizado").ToString.Trim)
                        End If
                        'OTM 552 FIN

                        If Not IsDBNull(CurRow("LstGroup")) Then
                            ' GroupType and ActiveViewType are written back as Numero by Insert
                            ' and Update, unlike every other column here.
                            .GroupType = CurRow("LstGroup")
                        End If

                        If Not IsDBNull(CurRow("mtiLstMostrar")) Then
                            .ActiveViewType = CurRow("mtiLstMostrar")
                        End If

                    End With
                    ' Set only after the With block completes without an exception.
                    ScheduleConfigInfo = NewConfigInfo
                End If
            End If
        Catch ex As Exception
            ' Errors are shown to the user in a dialog instead of being thrown, so a failed read
            ' and an empty table both reach the caller as Nothing.
            MessageBox.Show("Error : " & ex.Message, String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try

        Return ScheduleConfigInfo
    End Function


#Region "Insert and Update"
    ''' <summary>
    ''' Writes a new settings record to the book and returns the Integer result of
    ''' Functions.InsertinBook. ScheduleConfigInfo must not be Nothing, because every value is read
    ''' through it and a Nothing argument ends in the Catch below.
    ''' </summary>
    Public Function Insert(ByVal ScheduleConfigInfo As CLS_ScheduleUserConfigurationInfo) As Integer
        Try
            ' Column names must match those in Update and the columns GetEntityObject reads. Each
            ' entry pairs a column, a value and the field type the book uses for it.
            Dim lstValues As New List(Of CLS_FieldValues)

            With ScheduleConfigInfo

                lstValues.Add(New CLS_FieldValues("mtdHDesde", .InitialHour, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))

                lstValues.Add(New CLS_FieldValues("mtdHHasta", .FinalHour, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))

                ' Interval, anticipation days and the expired-activities flag are all sent as
                ' Texto, whatever their property types are.
                lstValues.Add(New CLS_FieldValues("mtdIntervalo", .Interval, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
                lstValues.Add(New CLS_FieldValues("MTDANTICIPADIAS", .AnticipationDays, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
                lstValues.Add(New CLS_FieldValues("mtdVerVencidas", .ViewExpiredActivities, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))

                ' Colours are stored as their signed 32-bit ARGB value; for example, opaque white
                ' is -1 and opaque black is -16777216. GetEntityObject reverses this with
                ' Color.FromArgb, which restores the same components.
                lstValues.Add(New CLS_FieldValues("DURATION", .DurationColor.ToArgb, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
                lstValues.Add(New CLS_FieldValues("TEXT", .TextColor.ToArgb, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
                lstValues.Add(New CLS_FieldValues("BACKGROUND", .BackgroundColor.ToArgb, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))

                lstValues.Add(New CLS_FieldValues("DURATIONINPROCESS", .DurationInProcessColor.ToArgb, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
                lstValues.Add(New CLS_FieldValues("TEXTINPROCESS", .TextInProcessColor.ToArgb, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
                lstValues.Add(New CLS_FieldValues("BACKGROUNDINPROCESS", .BackgroundInProcessColor.ToArgb, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))

                lstValues.Add(New CLS_FieldValues("DURATIONFINISHED", .DurationFinishedColor.ToArgb, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
                lstValues.Add(New CLS_FieldValues("TEXTFINISHED", .TextFinishedColor.ToArgb, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
                lstValues.Add(New CLS_FieldValues("BACKGROUNDFINISHED", .BackgroundFinishedColor.ToArgb, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))

                lstValues.Add(New CLS_FieldValues("DURATIONCANCELED", .DurationCancelledColor.ToArgb, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
                lstValues.Add(New CLS_FieldValues("TEXTCANCELED", .TextCancelledColor.ToArgb, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
                lstValues.Add(New CLS_FieldValues("BACKGROUNDCANCELED", .BackgroundCancelledColor.ToArgb, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))

                ' OTM 552 INI

                lstValues.Add(New CLS_FieldValues("DURATIONFinalizado", .DurationFinalizadoColor.ToArgb, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
                lstValues.Add(New CLS_FieldValues("TEXTFinalizado", .TextFinalizadoColor.ToArgb, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
                lstValues.Add(New CLS_FieldValues("BACKGROUNDFinalizado", .BackgroundFinalizadoColor.ToArgb, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))

                'OTM 552 FIN


                lstValues.Add(New CLS_FieldValues("LstGroup", .GroupType, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Numero))
                ' These last two entries are the only ones sent as Numero.
                lstValues.Add(New CLS_FieldValues("mtiLstMostrar", .ActiveViewType, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Numero))

            End With
            ' Passes Nothing as the third argument and uses the global book connection string,
            ' then returns the Integer from InsertinBook straight to the caller.
            Return Functions.InsertinBook(BookName, lstValues, Nothing, LORVAVEX.EVRERA.[GLOBAL].CONFIG.CONN_STRING_BOOK)

        Catch ex As Exception

            ' Writes the message to the console before rethrowing, so unlike GetEntityObject,
            ' Insert passes failures on to its caller.
            Console.WriteLine(String.Format("An error occurs while trying the following method : InsertinBook... Description {0}", ex.Message))

            Throw ex

        End Try

    End Function

    ''' <summary>
    ''' Rewrites the stored settings using the same column list as Insert. It has no Try block, so
    ''' any failure while building the list or inside UpdateinBook reaches the caller directly.
    ''' </summary>
    Public Function Update(ByVal ScheduleConfigInfo As CLS_ScheduleUserConfigurationInfo) As Integer

        ' Must stay in step with Insert's list, because a column added to only one of them leaves
        ' the two write paths storing different sets of values.
        Dim lstValues As New List(Of CLS_FieldValues)

        ' A Nothing argument fails on the first property read and, with no handler here, surfaces
        ' to the caller.
        With ScheduleConfigInfo

            lstValues.Add(New CLS_FieldValues("mtdHDesde", .InitialHour, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))

            lstValues.Add(New CLS_FieldValues("mtdHHasta", .FinalHour, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))

            lstValues.Add(New CLS_FieldValues("mtdIntervalo", .Interval, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
            lstValues.Add(New CLS_FieldValues("MTDANTICIPADIAS", .AnticipationDays, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
            lstValues.Add(New CLS_FieldValues("mtdVerVencidas", .ViewExpiredActivities, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))

            lstValues.Add(New CLS_FieldValues("DURATION", .DurationColor.ToArgb, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
            lstValues.Add(New CLS_FieldValues("TEXT", .TextColor.ToArgb, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
            lstValues.Add(New CLS_FieldValues("BACKGROUND", .BackgroundColor.ToArgb, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))

            lstValues.Add(New CLS_FieldValues("DURATIONINPROCESS", .DurationInProcessColor.ToArgb, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
            lstValues.Add(New CLS_FieldValues("TEXTINPROCESS", .TextInProcessColor.ToArgb, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
            lstValues.Add(New CLS_FieldValues("BACKGROUNDINPROCESS", .BackgroundInProcessColor.ToArgb, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))

            lstValues.Add(New CLS_FieldValues("DURATIONFINISHED", .DurationFinishedColor.ToArgb, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
            lstValues.Add(New CLS_FieldValues("TEXTFINISHED", .TextFinishedColor.ToArgb, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
            lstValues.Add(New CLS_FieldValues("BACKGROUNDFINISHED", .BackgroundFinishedColor.ToArgb, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))

            lstValues.Add(New CLS_FieldValues("DURATIONCANCELED", .DurationCancelledColor.ToArgb, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
            lstValues.Add(New CLS_FieldValues("TEXTCANCELED", .TextCancelledColor.ToArgb, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
            lstValues.Add(New CLS_FieldValues("BACKGROUNDCANCELED", .BackgroundCancelledColor.ToArgb, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
            ' OTM 552 INI
            lstValues.Add(New CLS_FieldValues("DURATIONFinalizado", .DurationFinalizadoColor.ToArgb, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
            lstValues.Add(New CLS_FieldValues("TEXTFinalizado", .TextFinalizadoColor.ToArgb, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
            lstValues.Add(New CLS_FieldValues("BACKGROUNDFinalizado", .BackgroundFinalizadoColor.ToArgb, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))


            'OTM 552 FIN
            lstValues.Add(New CLS_FieldValues("LstGroup", .GroupType, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Numero))
            lstValues.Add(New CLS_FieldValues("mtiLstMostrar", .ActiveViewType, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Numero))

        End With

        ' Passes Nothing as the third argument and 1 as the fourth, and returns the Integer from
        ' Functions.UpdateinBook unchanged.
        Return Functions.UpdateinBook(BookName, lstValues, Nothing, 1, LORVAVEX.EVRERA.[GLOBAL].CONFIG.CONN_STRING_BOOK)

    End Function
#End Region

#End Region


End Class
End Namespace
