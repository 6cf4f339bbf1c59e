Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess

#Region "Clases"

''' <summary>
''' Clase que representa la entidad maestra para la tabla: TA_GARNOTRA_ACTAS_REVISION
''' </summary>
Public NotInheritable Class BookSection
    Private _CodigoProceso As String
    Private _NombreProceso As String
    ''' <summary>
    ''' Index i of these three arrays describes the same database row, so they must be kept the same
    ''' length.
    ''' </summary>
    Private _Version() As String
    Private _Version_Autorizador() As String
    Private _Archivos() As String
    ''' <summary>
    ''' Stays Nothing until the loading constructor finds at least one matching row, so callers of
    ''' GetMatchedIndexes must allow for Nothing.
    ''' </summary>
    Private _CarpetaProyecto() As Integer

    Private _CarpetaRaiz As Integer
    Private _CarpetaRevision As Integer
    Private _A_CarpetaRevision As Integer
    Private _Fecha As DateTime
    Private _Observaciones As String

    ''' <summary>
    ''' Inicializas una nueva instancia de <see cref="BookSection"/>
    ''' </summary>
    Public Sub New()
        MyBase.New()
        With Me
            ._CodigoProceso = String.Empty
            ._NombreProceso = String.Empty
            ReDim ._Version(0)
            ReDim ._Version_Autorizador(0)
            ReDim ._Archivos(0)
            ' A value of -1 means no record has been loaded into this instance.
            ._CarpetaRaiz = -1
            ._A_CarpetaRevision = -1
            ._CarpetaRevision = 1
        End With
    End Sub

    ''' <summary>
    ''' Inicializa una nueva instancia de <see cref="BookSection"/>, certificando los datos previamente.
    ''' </summary>
    Public Sub New(ByVal carpeta_revision As Integer, ByVal A_carpeta_revision As Integer, ByVal codigo_proceso As String)
        Dim i As Integer
        Dim dtsActas As DataSet
        Dim filas, k As Integer
        Dim cdatos As New CLS_DATA(LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
        dtsActas = New DataSet(GetType(DataSet).Name)
        With Me
            k = 0
            ' The defaults are set before the query runs, so a failed load still leaves
            ' one-element arrays and -1 folders.
            ._CodigoProceso = String.Empty
            ._NombreProceso = String.Empty
            ReDim ._Version(0)
            ReDim ._Version_Autorizador(0)
            ReDim ._Archivos(0)
            ._CarpetaRaiz = -1
            ._A_CarpetaRevision = -1
            ._CarpetaRevision = 1
        End With
        Try
            Dim Consulta As String
            With Me
                ' The first argument is matched against carpeta_raiz and stored as the root
                ' folder. Numbers go in through CStr, and quotes in the code are doubled. Sorting
                ' by version_excel fixes the order of the arrays.
                Consulta = "SELECT * FROM TA_GARNOTRA_ACTAS_REVISION WHERE carpeta_raiz = " + CStr(carpeta_revision) + " AND A_carpeta_revision = " + CStr(A_carpeta_revision) + " AND codigo_proceso = '" + EscaparTexto(codigo_proceso) + "' ORDER BY version_excel"
                Call cdatos.SetDataAdapter_(Consulta)
                Call cdatos.DataAdapter.Fill(dtsActas, TABLE_ACTAS_REVISION_EXCEL)
                filas = dtsActas.Tables(TABLE_ACTAS_REVISION_EXCEL).Rows.Count

                If (filas > 0) Then
                    ' Name, code, date and notes come from the first row only. Save writes the
                    ' same values to every row, so all rows carry them.
                    ._NombreProceso = dtsActas.Tables(TABLE_ACTAS_REVISION_EXCEL).Rows(0).Item("nombre_proceso").ToString.Trim
                    ._CodigoProceso = dtsActas.Tables(TABLE_ACTAS_REVISION_EXCEL).Rows(0).Item("codigo_proceso").ToString.Trim
                    ._CarpetaRaiz = carpeta_revision
                    ._A_CarpetaRevision = A_carpeta_revision
                    ' CDate and CStr throw on a database null. The Catch below then sets both
                    ' folders back to -1, so no loaded key is kept.
                    ._Fecha = CDate(dtsActas.Tables(TABLE_ACTAS_REVISION_EXCEL).Rows(0).Item("fecha"))
                    ._Observaciones = CStr(dtsActas.Tables(TABLE_ACTAS_REVISION_EXCEL).Rows(0).Item("observaciones"))
                    ' The arrays are sized to the row count: 3 rows give indexes 0 to 2.
                    ReDim ._Version(filas - 1)
                    ReDim ._Version_Autorizador(filas - 1)
                    ReDim ._Archivos(filas - 1)
                    For i = 1 To filas
                        ._Version(i - 1) = CStr(dtsActas.Tables(TABLE_ACTAS_REVISION_EXCEL).Rows(i - 1).Item("version_word"))
                        ._Version_Autorizador(i - 1) = CStr(dtsActas.Tables(TABLE_ACTAS_REVISION_EXCEL).Rows(i - 1).Item("siglas_area"))
                        ._Archivos(i - 1) = CStr(dtsActas.Tables(TABLE_ACTAS_REVISION_EXCEL).Rows(i - 1).Item("archivo"))
                    Next
                    k = 0
                    ' This records the positions of rows whose version_word equals the value of
                    ' TABLE_ACTAS_REVISION_EXCEL. If rows 0 and 2 match, the result is {0, 2}.
                    For i = 1 To filas
                        If (._Version(i - 1) = TABLE_ACTAS_REVISION_EXCEL) Then
                            ' Each match grows the array by one and copies it.
                            ReDim Preserve ._CarpetaProyecto(k)
                            ._CarpetaProyecto(k) = i - 1
                            k = k + 1
                        End If
                    Next
                End If
            End With
        Catch ex As Exception
            ' The error is only shown. The caller still gets an instance and cannot tell that
            ' loading failed.
            Me._CarpetaRaiz = -1
            Me._A_CarpetaRevision = -1
            MessageBox.Show("No se puede cargar la información de las actas de revisión de la carpeta: " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Obtiene la fecha de generación de un acta.
    ''' </summary>
    Public Function GetDate() As DateTime
        With Me
            Return ._Fecha
        End With
    End Function

    ''' <summary>
    ''' Asigna la fecha de generación de un acta.
    ''' </summary>
    Public Sub SetDate(ByVal valor As DateTime)
        With Me
            ._Fecha = valor
        End With
    End Sub

    ''' <summary>
    ''' Obtiene las observaciones indicadas en el acta.
    ''' </summary>
    Public Function GetNote() As String
        With Me
            Return ._Observaciones
        End With
    End Function

    ''' <summary>
    ''' Establece las observaciones indicadas en el acta.
    ''' </summary>
    Public Sub SetNote(ByVal valor As String)
        With Me
            ._Observaciones = valor
        End With
    End Sub

    ''' <summary>
    ''' Obtiene la carpeta de revisión del autorizador del acta.
    ''' </summary>
    Public Function GetEndPage() As Integer
        With Me
            Return ._A_CarpetaRevision
        End With
    End Function

    ''' <summary>
    ''' Establece la carpeta de revisión del autorizador del acta.
    ''' </summary>
    Public Sub SetEndPage(ByVal valor As Integer)
        With Me
            ._A_CarpetaRevision = valor
        End With
    End Sub

    ''' <summary>
    ''' Obtiene la carpeta raíz del acta.
    ''' </summary>
    Public Function GetStartPage() As Integer
        With Me
            Return ._CarpetaRaiz
        End With
    End Function

    ''' <summary>
    ''' Establece la carpeta raíz del acta.
    ''' </summary>
    Public Sub SetStartPage(ByVal valor As Integer)
        With Me
            ._CarpetaRaiz = valor
        End With
    End Sub

    ''' <summary>
    ''' Obtiene el código del procedimiento relacionado con la acta.
    ''' </summary>
    Public Function GetCode() As String
        With Me
            Return ._CodigoProceso
        End With
    End Function

    ''' <summary>
    ''' Establece el código del procedimiento relacionado con la acta.
    ''' </summary>
    Public Sub SetCode(ByVal valor As String)
        With Me
            ._CodigoProceso = valor
        End With
    End Sub

    ''' <summary>
    ''' Obtiene el nombre del procedimiento relacionado a la acta.
    ''' </summary>
    Public Function GetTitle() As String
        With Me
            Return ._NombreProceso
        End With
    End Function

    ''' <summary>
    ''' Establece el nombre del procedimiento relacionado a la acta.
    ''' </summary>
    Public Sub SetTitle(ByVal valor As String)
        With Me
            ._NombreProceso = valor
        End With
    End Sub

    ''' <summary>
    ''' Obtiene la lista de autorizadores para la revisión del procedimiento.
    ''' </summary>
    Public Function GetKeys() As String()
        With Me
            ' This returns the internal array, so changes made by the caller are what Save writes.
            Return ._Version
        End With
    End Function

    ''' <summary>
    ''' Establece la lista de autorizadores para la revisión del procedimiento.
    ''' </summary>
    Public Sub SetKeys(ByVal valor As String())
        With Me
            ' Save takes its row count from this array's length. The values and files arrays must
            ' be at least as long.
            ._Version = valor
        End With
    End Sub

    ''' <summary>
    ''' Obtiene los nombres de los revisadores del procedimiento a los cuales se les generará su acta.
    ''' </summary>
    Public Function GetValues() As String()
        With Me
            Return ._Version_Autorizador
        End With
    End Function

    ''' <summary>
    ''' Establece los nombres de los revisadores del procedimiento a los cuales se les generará su acta.
    ''' </summary>
    Public Sub SetValues(ByVal valor As String())
        With Me
            ._Version_Autorizador = valor
        End With
    End Sub

    ''' <summary>
    ''' Obtiene los nombres de los archivos a ser revisados.
    ''' </summary>
    Public Function GetExtras() As String()
        With Me
            Return ._Archivos
        End With
    End Function

    ''' <summary>
    ''' Establece los nombres de los archivos a ser revisados.
    ''' </summary>
    Public Sub SetExtras(ByVal valor As String())
        With Me
            ._Archivos = valor
        End With
    End Sub

    ''' <summary>
    ''' Obtiene las columnas determinadas como las carpetas de los proyectos a los cuales pertenecen los archivos del procedimiento.
    ''' </summary>
    Public Function GetMatchedIndexes() As Integer()
        With Me
            Return ._CarpetaProyecto
        End With
    End Function

    ''' <summary>
    ''' Establece las columnas determinadas como las carpetas de los proyectos a los cuales pertenecen los archivos del procedimiento.
    ''' </summary>
    Public Sub SetMatchedIndexes(ByVal valor As Integer())
        With Me
            ._CarpetaProyecto = valor
        End With
    End Sub

    ''' <summary>
    ''' Realiza el proceso de grabación de los datos para las actas de revision
    ''' </summary>
    Public Sub Save()
        Try
            Dim Consulta As String
            Dim ConsultaPredefinida As String
            Dim contador, columnas As Integer
            With Me
                ' Existing rows for the current folder and code are deleted, then re-inserted in
                ' the same batch. Changing the folders or code before saving leaves the rows under
                ' the old key untouched.
                Consulta = "DELETE FROM TA_GARNOTRA_ACTAS_REVISION WHERE carpeta_raiz = " + CStr(._CarpetaRaiz) + " AND A_carpeta_revision = " + CStr(._A_CarpetaRevision) + " AND codigo_proceso = '" + EscaparTexto(._CodigoProceso) + "';"
                ConsultaPredefinida = "INSERT INTO TA_GARNOTRA_ACTAS_REVISION(carpeta_raiz, A_carpeta_revision, nombre_proceso, codigo_proceso, fecha, observaciones, version_word, siglas_area, archivo) VALUES("
                ' A default instance has one Nothing entry per array. Nothing concatenates as an
                ' empty string, so saving it writes one row of empty values.
                columnas = ._Version.Length
                contador = 1
                Do While contador <= columnas
                    ' The date column gets the value from SetDate, or GETDATE() when no date was set. Two
                    ' entries produce one DELETE followed by two INSERT statements.
                    Consulta += ConsultaPredefinida + CStr(._CarpetaRaiz) + ", " + CStr(._A_CarpetaRevision) + ", '" + EscaparTexto(._NombreProceso) + "', '" + EscaparTexto(._CodigoProceso) + "', " + If(._Fecha = DateTime.MinValue, "GETDATE()", "'" + ._Fecha.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) + "'") + ", '" + EscaparTexto(._Observaciones) + "', '" + EscaparTexto(._Version(contador - 1)) + "', '" + EscaparTexto(._Version_Autorizador(contador - 1)) + "', '" + EscaparTexto(._Archivos(contador - 1)) + "');"
                    contador += 1
                Loop
                Call SqlHelper.ExecuteNonQuery(Consulta, LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
            End With
        Catch ex As Exception
            ' A failed save is shown and then rethrown.
            MessageBox.Show("No se puede cargar la información de las actas de revisión de la carpeta: " + ex.Message)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Duplica las comillas simples de un texto que se incluye en una consulta.
    ''' </summary>
    Private Shared Function EscaparTexto(ByVal valor As String) As String
        ' Nothing is returned unchanged. Concatenated into the query, it becomes an empty string.
        If valor Is Nothing Then
            Return valor
        End If
        Return valor.Replace("'", "''")
    End Function
End Class

#End Region

#Region "Formularios"

''' <summary>
''' Formulario: Asignación de autorizadores para los procedimientos y fecha base para las revisiones.
''' </summary>
Partial Public NotInheritable Class EBookDetailForm

#Region "Declaraciones"

    ''' <summary>
    ''' Stays False unless the save button finds a non-blank name. Closing the form any other way
    ''' reports the entry as not confirmed.
    ''' </summary>
    Private bOk As Boolean = False

#End Region

#Region "Constructor"

    ''' <summary>
    ''' Inicializa una nueva instancia de la clase <see cref="EBookDetailForm"/>.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Call InitializeComponent()

    End Sub

#End Region

    ''' <summary>
    ''' Devuelve el valor que indica si la operación del formulario se pudo realizar correctamente.
    ''' </summary>
    Public Function IsConfirmed() As Boolean
        With Me
            Return .bOk
        End With
    End Function

    Private Sub EditButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditButton.Click
        ' Nothing in this form sets the code box back to read-only.
        Me.FirstTextBox.ReadOnly = False
    End Sub

    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        Try

            ' Clearing the flag on entry makes a second click ignored while this one runs.
            If bContinua Then
                bContinua = False
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

                ' Only the name box is checked. The code box may be empty.
                If (SecondTextBox.Text.Trim <> String.Empty) Then

                    '### Señalamos la operación como exitosa.
                    With Me
                        .bOk = True
                    End With
                    ' The Finally block still runs after Close, restoring the cursor and the flag.
                    Call Me.Close()
                Else
                    MessageBox.Show("Debe de realizar todas las asignaciones necesarias.")
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("La operación no se puede completar: " + ex.TargetSite.Name + ". " + ex.Message, "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Cursor = System.Windows.Forms.Cursors.Default
            ' The flag is reset even when this click was skipped by the guard.
            bContinua = True
        End Try
    End Sub

End Class

#End Region
