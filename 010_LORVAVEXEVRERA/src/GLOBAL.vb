Imports LORVAVEX.EVRERA.BusinessLayer
Imports System.IO

''' <summary>
''' Application-wide state shared by all forms. Fields are initialised once per process, and the
''' two cached flags below keep their first result until their setters change them.
''' </summary>
Public Module [GLOBAL]
    Public gUsuario As Classes.CLS_USUARIO
    Public AppName As String = System.Windows.Forms.Application.ProductName ' prefix of the session variables 005 CTRL_BookCapture reads; value inferred from the name
    Public CONFIG As New CLS_Config99
    Public CONFIG_CORP As New CLS_ConfigCorp
    Public Const MinetraProductVersion As String = "5.2.3.3" 'Version del sistema
    Public SateliteProductVersion As String = p.a(155744784)
    Public SateliteProductName As String = p.a(155735750)
    Public LoadFromDbMinetra As Boolean = False 'For require data loading from DB_MINETRA.
    Public Customization As CLS_Customization = New CLS_Customization

    Private _existsDbMinetra As CLS_ENUMERATORS.eBoolean = CLS_ENUMERATORS.eBoolean.NONE
    ''' <summary>
    ''' NONE means the check has not run yet. Once the value is YES or NO, the file and the
    ''' database are not consulted again in this process unless the setter puts NONE back.
    ''' </summary>
    Public Property ConnectionExistsDbMinetra As CLS_ENUMERATORS.eBoolean
        Get
            Dim tDay As Date = Date.Today

            Dim fName As String = p.a(155815411)
            ' The key contains today's year, month and day, so a cached answer from an earlier
            ' day no longer matches and the database is checked again.
            fName = String.Format(fName, tDay.Year, tDay.Month, tDay.Day)

            Dim fPath As String = String.Format(p.a(155815393), Environment.CurrentDirectory)

            Dim resp As Integer
            Dim isValidFromFile As Boolean = True

            If _existsDbMinetra = CLS_ENUMERATORS.eBoolean.NONE Then
                Try

                    If File.Exists(fPath) Then
                        ' The cache file holds the key and the result separated by '|'. A file
                        ' without a second field, or with a result that is not an integer,
                        ' throws and falls into the catch below.
                        Dim arr() As String = File.ReadAllText(fPath).Split("|"c)
                        If arr(0).ToString = fName Then

                            resp = CType(arr(1), Integer)

                            If resp = CLS_ENUMERATORS.eBoolean.YES Then
                                _existsDbMinetra = CLS_ENUMERATORS.eBoolean.YES
                            Else
                                _existsDbMinetra = CLS_ENUMERATORS.eBoolean.NO
                            End If

                            ' False here means today's answer came from the file, so the
                            ' database check below is skipped.
                            isValidFromFile = False

                        End If
                    End If

                    If isValidFromFile Then
                        If CONFIG_CORP.VerifyExistDbMinetra Then
                            _existsDbMinetra = CLS_ENUMERATORS.eBoolean.YES
                        Else
                            _existsDbMinetra = CLS_ENUMERATORS.eBoolean.NO
                        End If

                        resp = _existsDbMinetra

                        ' Stores today's key with the result, so later runs on the same day
                        ' skip the database check.
                        Try
                            File.WriteAllText(fPath, String.Format(p.a(155815386), fName, resp.ToString))
                        Catch
                        End Try

                    End If

                Catch ex As Exception
                    ' Any failure while reading the file or checking the database leaves the
                    ' result as NO for the rest of the process.
                    _existsDbMinetra = CLS_ENUMERATORS.eBoolean.NO
                End Try
            End If

            Return _existsDbMinetra
        End Get
        Set(value As CLS_ENUMERATORS.eBoolean)
            _existsDbMinetra = value
        End Set
    End Property

    Private _forceUserOldEncrypt As CLS_ENUMERATORS.eBoolean = CLS_ENUMERATORS.eBoolean.NONE
    Public Property ForceUseOldEncrypt As CLS_ENUMERATORS.eBoolean
        Get
            ' NO is stored before the query. A missing procedure, an empty or non-numeric
            ' result, or an exception all leave NO, and only a numeric 1 gives YES. The query
            ' runs at most once per process unless the setter resets the value.
            If _forceUserOldEncrypt = CLS_ENUMERATORS.eBoolean.NONE Then
                _forceUserOldEncrypt = CLS_ENUMERATORS.eBoolean.NO
                Dim resp As Object
                Try
                    If DataAccess.SqlHelper.StoreProcedureExists(p.a(155815372), CONFIG.SystemConnectionString) Then
                        resp = DataAccess.SqlHelper.ExecuteStoredProcedure(p.a(155815372), Nothing, CONFIG.SystemConnectionString)
                        If Not resp Is Nothing Then
                            If Not IsDBNull(resp) AndAlso IsNumeric(resp) Then
                                If resp = 1 Then
                                    _forceUserOldEncrypt = CLS_ENUMERATORS.eBoolean.YES
                                End If
                            End If
                        End If
                    End If
                Catch ex As Exception
                End Try
            End If
            Return _forceUserOldEncrypt
        End Get
        Set(value As CLS_ENUMERATORS.eBoolean)
            _forceUserOldEncrypt = value
        End Set
    End Property

End Module
