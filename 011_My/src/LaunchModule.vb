Imports System.Threading

Module LaunchModule

    Public ExportFormat As String
    '  Declaracion de Configuraciones
    '-------------------------------------------------------------
    Public Config As New LORVAVEX.EVRERA.BusinessLayer.CLS_Config99(ResourceStrings.a(287859260))
    '-------------------------------------------------------------
    '  Parametros del reporte
    '-------------------------------------------------------------
    Public ReportId As Integer
    Public ReportRevision As Integer
    Private p_intChapter As Integer = Nothing
    ''' <summary>
    ''' Initialised from Nothing, so it starts at 0, which later means that no session argument was
    ''' given.
    ''' </summary>
    Private p_intIdSession As Integer = Nothing
    ''' <summary>
    ''' Set True as soon as any argument is present; ParseArguments can later set it back to False.
    ''' </summary>
    Public IsAutomated As Boolean
    Public ReportSelector As Integer
    Private Argumentos As String = String.Empty
    ''' <summary>
    ''' Holds the array most recently handed to ParseArguments.
    ''' </summary>
    Public ParsedArgs() As String
    Public DataLayer As LORVAVEX.EVRERA.DataAccess.CLS_DATA

    ' Parametros de Localidad Y Elementos Externos
    ' 28 Abr 2005
    Private nombreMuseoAst_Int As String = Nothing
    Private nombreMuseoAst_Eng As String = Nothing
    Private CiudadEstado As String = Nothing
    Private wwwDireccionMuseo As String = Nothing
    Private responsableConservacion As String = Nothing
    Private teleElectronico As String = Nothing
    'Adicionales
    Private TipoAsteroide As String = Nothing
    Private OBJECTIVE_CODE As String = Nothing
    Private STAFF_ID As String = Nothing
    Private AFFILIATE_ID As String = Nothing


    ''' <summary>
    ''' Sets the culture and reads the configuration, then copies the connection strings into the
    ''' global config and builds the data layer. It then pulls out a session argument, picks the
    ''' user from the first two remaining arguments, and takes the report id and extra fields from
    ''' the arguments. Non-empty session variables are applied over those values, and the report
    ''' runs only when ReportId ends up positive.
    ''' </summary>
    Sub Main(ByVal args() As String)
        ' Starts as a one-slot array holding Nothing and is regrown only when arguments are copied
        ' into it.
        Dim ag() As String = New String(0) {}
        Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(ResourceStrings.a(287859239))

        Config.Read()
        Config.CONN_STRING_BOOK = Config.SystemConnectionString
        Config.CONN_STRING_PASS = Config.PassConnectionString
        Config.CONN_STRING_SIST = Config.WelraviaConnectionString


        LORVAVEX.EVRERA.GLOBAL.CONFIG = Config
        LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS = Config.CONN_STRING_PASS
        ' The global CONN_STRING_SIST receives the book connection string, while the local
        ' Config.CONN_STRING_SIST keeps the other one.
        LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_SIST = Config.CONN_STRING_BOOK
        LORVAVEX.EVRERA.GLOBAL.CONFIG.CLAVE_SISTEMA = ResourceStrings.a(287859243)

        DataLayer = New LORVAVEX.EVRERA.DataAccess.CLS_DATA(Config.CONN_STRING_BOOK)
        DataLayer.SetDataAdapter_(ResourceStrings.a(287859290))

        If args.Length > 0 AndAlso Not args(0) Is Nothing Then

            'obtener la session
            For i As Integer = 1 To args.Length Step 1
                ' The loop is 1-based, so args(i - 1) is the current item. When it carries the
                ' session prefix, ag is rebuilt from every other argument. For example, with {u,
                ' p, prefix=42, 7} and a match at i = 3, the first loop copies u and p and the
                ' second copies 7 into ag(2), giving {u, p, 7}.
                If args(i - 1).StartsWith(ResourceStrings.a(287859306)) Then
                    ' The text after the first "=" is converted implicitly to Integer. An argument
                    ' with no "=" has no index 1, and Main has no handler for the error this
                    ' raises.
                    p_intIdSession = args(i - 1).Split(New Char() {"="c})(1)
                    For x As Integer = 1 To i - 1 Step 1
                        ' ReDim Preserve grows ag by one slot at a time and keeps the earlier
                        ' entries.
                        ReDim Preserve ag(x - 1)
                        ag(x - 1) = args(x - 1)
                    Next
                    For x As Integer = i + 1 To args.Length Step 1
                        ReDim Preserve ag(x - 2)
                        ag(x - 2) = args(x - 1)
                    Next
                End If
            Next


            ' If no positive session id was found, ag becomes a full copy of args. That also
            ' happens when a session argument was present with a value of 0 or less, and the copy
            ' then includes that argument.
            If p_intIdSession <= 0 Then
                For x As Integer = 1 To args.Length Step 1
                    ReDim Preserve ag(x - 1)
                    ag(x - 1) = args(x - 1)
                Next
            End If


            IsAutomated = True

            ' With three or more entries, ag(0) is the login checked together with ag(1). With
            ' fewer entries, a fixed login is loaded without any check.
            If ag.Length > 2 Then

                ' When the check fails, only a message is shown and execution continues with
                ' CurrentUser unchanged.
                If LORVAVEX.EVRERA.Classes.CLS_USUARIO.ExistUsuario_(ag(0), ag(1)) = True Then

                    If LORVAVEX.EVRERA.Classes.CLS_USUARIO.ExistUsuario_(ag(0), ag(1)) Then
                        UserContext.CurrentUser = LORVAVEX.EVRERA.Classes.CLS_USUARIO.GetUsuaurioByLogin_(ag(0))
                    Else
                        MessageBox.Show(ResourceStrings.a(287859355), "eBook", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                Else
                    MessageBox.Show(ResourceStrings.a(287859390))
                End If

            Else


                UserContext.CurrentUser = LORVAVEX.EVRERA.Classes.CLS_USUARIO.GetUsuaurioByLogin_(ResourceStrings.a(287865654))

            End If

            ' The chosen user is mirrored into the global state.
            LORVAVEX.EVRERA.GLOBAL.gUsuario = UserContext.CurrentUser



            ' Exactly three entries means the third is one compact argument for ParseArguments.
            ' Otherwise, entries from index 2 are positional: 2 is the report id, 3 to 12 are the
            ' extra fields, and later entries are ignored. For example, {u, p, 15, A, B} sets
            ' ReportId = 15 and the two museum names to A and B, and the rest stay Nothing.
            If ag.Length = 3 Then
                ParseArguments(New String() {ag(2)})
            Else
                For j As Integer = 2 To ag.Length - 1 Step 1
                    Select Case j

                        Case 2


                            ' Implicit string-to-Integer conversion; a non-numeric entry raises an
                            ' error here.
                            ReportId = ag(j)
                        Case 3
                            nombreMuseoAst_Int = ag(j)
                        Case 4
                            nombreMuseoAst_Eng = ag(j)
                        Case 5
                            CiudadEstado = ag(j)
                        Case 6
                            wwwDireccionMuseo = ag(j)
                        Case 7
                            responsableConservacion = ag(j)
                        Case 8
                            teleElectronico = ag(j)

                        Case 9
                            TipoAsteroide = ag(j)
                        Case 10
                            OBJECTIVE_CODE = ag(j)
                        Case 11
                            STAFF_ID = ag(j)
                        Case 12
                            AFFILIATE_ID = ag(j)
                    End Select
                Next
            End If

            ' Runs after the command line is read, so any non-empty session value replaces the
            ' argument value.
            LoadSessionVariables()


            ' The ten values are added in a fixed order, and PerformReport receives them by
            ' position, so this order must stay in step with it.
            If (ReportId > 0) Then

                Dim CLS_Param As System.Collections.ArrayList

                CLS_Param = New System.Collections.ArrayList()

                CLS_Param.Add(nombreMuseoAst_Int)
                CLS_Param.Add(nombreMuseoAst_Eng)
                CLS_Param.Add(CiudadEstado)
                CLS_Param.Add(wwwDireccionMuseo)
                CLS_Param.Add(responsableConservacion)
                CLS_Param.Add(teleElectronico)

                CLS_Param.Add(TipoAsteroide)
                CLS_Param.Add(OBJECTIVE_CODE)
                CLS_Param.Add(STAFF_ID)
                CLS_Param.Add(AFFILIATE_ID)


                '---------------------------------------------------

                Dim ReporteEBOOK As LORVAVEX.MINETRA.WinForms.eBook.CLS_Report

                ReporteEBOOK = New LORVAVEX.MINETRA.WinForms.eBook.CLS_Report()
                ' The session id is passed along even when it is 0.
                ReporteEBOOK.PerformReport(ReportId, CLS_Param, p_intIdSession)

            Else

                ' Ends the process immediately after the warning.
                MessageBox.Show(ResourceStrings.a(287859409), ResourceStrings.a(287859437), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End

            End If

        Else
            ' With no arguments, only an informational message is shown and Main returns.
            MessageBox.Show(ResourceStrings.a(287862046), ResourceStrings.a(287862058), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Sets ReportId, ReportRevision, ReportSelector and IsAutomated from args. A single entry is
    ''' either a compact list of DOC:/SESSION: parts or a bare positive number. With several
    ''' entries, the first is the report id and the second decides automation or the selector.
    ''' Invalid values show a message and end the process.
    ''' </summary>
    Private Sub ParseArguments(ByVal args As String())
        Try

            ParsedArgs = args


            If ParsedArgs.Length = 1 Then

                ' This outer test is case-sensitive, while the per-part tests below compare
                ' upper-cased text.
                If InStr(ParsedArgs(0).Trim(), "DOC:") > 0 Then

                    Dim parArgs As String() = Split(ParsedArgs(0), ResourceStrings.a(287862091))
                    Dim arg As String
                    Dim tmp As String
                    If Not parArgs Is Nothing Then
                        If parArgs.Length > 0 Then
                            For Each arg In parArgs

                                tmp = arg
                                If InStr(tmp.Trim().ToUpper(), "DOC:") > 0 Then
                                    ' InStr and Mid are 1-based, so the InStr position plus 4
                                    ' skips the four characters of "DOC:". For example, "DOC:25"
                                    ' gives InStr 1, Mid from 5 returns "25", and ReportId becomes
                                    ' 25. "DOC:0" or "DOC:x" ends the process.
                                    If IsNumeric(Mid(tmp.Trim(), InStr(tmp.Trim().ToUpper(), "DOC:") + 4)) AndAlso CInt(Mid(tmp.Trim(), InStr(tmp.Trim().ToUpper(), "DOC:") + 4)) > 0 Then
                                        ReportId = Mid(tmp.Trim(), InStr(tmp.Trim().ToUpper(), "DOC:") + 4)
                                    Else
                                        MessageBox.Show(ResourceStrings.a(287862131) & tmp, ResourceStrings.a(287859437), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                        End
                                    End If
                                ElseIf InStr(tmp.Trim().ToUpper(), "SESSION:") > 0 Then
                                    ' Mid from position 9 skips the eight characters of "SESSION:"
                                    ' when the part begins with it. For example, "SESSION:3" sets
                                    ' ReportRevision to 3, not the session id.
                                    If IsNumeric(Mid(tmp.Trim(), 9)) AndAlso CInt(Mid(tmp.Trim(), 9)) > 0 Then
                                        ReportRevision = Mid(tmp.Trim(), 9)
                                    Else
                                        MessageBox.Show(ResourceStrings.a(287862131) & tmp, ResourceStrings.a(287859437), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                        End
                                    End If
                                End If

                            Next
                        Else
                            MessageBox.Show(ResourceStrings.a(287862203), ResourceStrings.a(287859437), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            End
                        End If
                    Else
                        MessageBox.Show(ResourceStrings.a(287862203), ResourceStrings.a(287859437), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End

                    End If

                Else
                    ' A bare value is trimmed first, so " 12 " gives ReportId 12.
                    If IsNumeric(args(0).Trim()) AndAlso CInt(args(0).Trim()) > 0 Then
                        ReportId = args(0).Trim()
                    Else
                        MessageBox.Show(ResourceStrings.a(287862270) & args(0).Trim(), ResourceStrings.a(287859437), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End
                    End If
                End If
            Else

                ' The first entry is converted without a numeric check; a failure here goes to the
                ' Catch below.
                ReportId = args(0).Trim()


                ' The automation marker must match exactly after trimming. Otherwise, a positive
                ' number becomes ReportSelector, and anything else clears IsAutomated.
                If args.Length > 1 AndAlso args(1).Trim() = ResourceStrings.a(287861791) Then
                    IsAutomated = True
                ElseIf args.Length > 1 AndAlso IsNumeric(args(1).Trim()) AndAlso CInt(args(1).Trim()) > 0 Then
                    ReportSelector = args(1).Trim()
                Else
                    IsAutomated = False

                End If

            End If


        Catch ex As Exception
            ' Reports the failing method and message; fields set before the failure keep their
            ' values.
            MessageBox.Show(ResourceStrings.a(287861767) & ex.TargetSite.Name & ResourceStrings.a(287863695) & ex.Message, ResourceStrings.a(287864522), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the session for p_intIdSession and fetches each known variable by name. A non-empty
    ''' value replaces the current module field, and an empty one leaves the field unchanged.
    ''' </summary>
    Private Sub LoadSessionVariables()
        Dim encontrado As Boolean
        Dim valor As String
        Try
            Dim CLS_SESS_VARS As New LORVAVEX.MINETRA.CoreFoundation.eBook.CLS_SESS_VARS(p_intIdSession)

            ' A session id of 0 means there is no session, so every field keeps its command-line
            ' value.
            If CLS_SESS_VARS.getSessionId <> 0 Then
                valor = CLS_SESS_VARS.getVar("ID", encontrado)

                If valor.Length > 0 Then
                    Try
                        ' The string is converted to Integer, and the empty Catch keeps the
                        ' earlier ReportId if the conversion fails.
                        ReportId = valor
                    Catch
                    End Try
                End If

                valor = CLS_SESS_VARS.getVar("NombreMuseoAst_Int", encontrado)

                If valor.Length > 0 Then
                    Try
                        nombreMuseoAst_Int = valor
                    Catch
                    End Try
                End If
                valor = CLS_SESS_VARS.getVar("NombreMuseoAst_Eng", encontrado)

                If valor.Length > 0 Then
                    Try
                        nombreMuseoAst_Eng = valor
                    Catch
                    End Try
                End If

                valor = CLS_SESS_VARS.getVar("CiudadEstado", encontrado)

                If valor.Length > 0 Then
                    Try
                        CiudadEstado = valor
                    Catch
                    End Try
                End If
                valor = CLS_SESS_VARS.getVar("WWW_DireccionMuseo", encontrado)

                If valor.Length > 0 Then
                    Try
                        wwwDireccionMuseo = valor
                    Catch
                    End Try
                End If


                valor = CLS_SESS_VARS.getVar("ResponsableConservacion", encontrado)

                If valor.Length > 0 Then
                    Try
                        responsableConservacion = valor
                    Catch
                    End Try
                End If
                valor = CLS_SESS_VARS.getVar("TeleElectronico", encontrado)

                If valor.Length > 0 Then
                    Try
                        teleElectronico = valor
                    Catch
                    End Try
                End If
                valor = CLS_SESS_VARS.getVar("TipoAsteroide", encontrado)

                If valor.Length > 0 Then
                    Try
                        TipoAsteroide = valor
                    Catch
                    End Try
                End If
                valor = CLS_SESS_VARS.getVar("OBJECTIVE_CODE", encontrado)

                If valor.Length > 0 Then
                    Try
                        OBJECTIVE_CODE = valor
                    Catch
                    End Try
                End If

                valor = CLS_SESS_VARS.getVar("STAFF_ID", encontrado)

                If valor.Length > 0 Then
                    Try
                        STAFF_ID = valor
                    Catch
                    End Try
                End If
                valor = CLS_SESS_VARS.getVar("AFFILIATE_ID", encontrado)

                If valor.Length > 0 Then
                    Try
                        AFFILIATE_ID = valor
                    Catch
                    End Try
                End If
                valor = CLS_SESS_VARS.getVar(ResourceStrings.a(287862650), encontrado)

                If valor.Length > 0 Then
                    Try
                        ' The value is stored only in this private field.
                        Argumentos = valor
                    Catch
                    End Try
                End If


            End If


        Catch ex As Exception
            ' Any failure stops the remaining reads; fields already overridden keep their new
            ' values.
            MessageBox.Show(ResourceStrings.a(287862686) & ex.TargetSite.Name & ResourceStrings.a(287863695) & ex.Message, ResourceStrings.a(287864522), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Module
