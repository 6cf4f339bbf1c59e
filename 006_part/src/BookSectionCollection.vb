Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess

''' <summary>
''' Clase que representa la colección de actas de revisión registradas en la tabla: TA_GARNOTRA_ACTAS_REVISION
''' </summary>
Public NotInheritable Class BookSectionCollection
    Private _Actas() As BookSection

    ''' <summary>
    ''' Inicializa una nueva instancia de <see cref="BookSectionCollection"/> y carga las actas registradas.
    ''' </summary>
    Public Sub New()
        ' Loading happens in the constructor, so each new collection queries the database.
        Call Me.CargarActas()
    End Sub

    ''' <summary>
    ''' Obtiene las actas de revisión cargadas.
    ''' </summary>
    Public Function GetSections() As BookSection()
        With Me
            Return ._Actas
        End With
    End Function

    ''' <summary>
    ''' Establece las actas de revisión de la colección.
    ''' </summary>
    Public Sub SetSections(ByVal valor As BookSection())
        With Me
            ._Actas = valor
        End With
    End Sub

    ''' <summary>
    ''' Carga las actas de revisión registradas en la base de datos.
    ''' </summary>
    Private Sub CargarActas()
        Dim filas As Integer
        Dim actas() As BookSection
        Dim i As Integer
        Dim dtsActas As DataSet
        Dim cdatos As New CLS_DATA(LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
        dtsActas = New DataSet(GetType(DataSet).Name)
        Try
            ' Each distinct key triple becomes one record, and each record then runs its own
            ' query.
            Call cdatos.SetDataAdapter_("SELECT DISTINCT carpeta_raiz, A_carpeta_revision, codigo_proceso FROM TA_GARNOTRA_ACTAS_REVISION")
            Call cdatos.DataAdapter.Fill(dtsActas, TABLE_ACTAS_REVISION_EXCEL)
            filas = dtsActas.Tables(TABLE_ACTAS_REVISION_EXCEL).Rows.Count
            If (filas > 0) Then
                ReDim actas(filas - 1)
                For i = 1 To filas
                    Dim acta As BookSection
                    Dim carpeta_revision As Integer = CInt(dtsActas.Tables(TABLE_ACTAS_REVISION_EXCEL).Rows(i - 1).Item("carpeta_raiz").ToString())
                    Dim A_carpeta_revision As Integer = CInt(dtsActas.Tables(TABLE_ACTAS_REVISION_EXCEL).Rows(i - 1).Item("A_carpeta_revision").ToString())
                    Dim codigo_proceso As String = dtsActas.Tables(TABLE_ACTAS_REVISION_EXCEL).Rows(i - 1).Item("codigo_proceso").ToString()
                    ' Load errors inside a record are caught there, so one bad record does not
                    ' stop the loop.
                    acta = New BookSection(carpeta_revision, A_carpeta_revision, codigo_proceso)
                    actas(i - 1) = acta
                Next
                _Actas = actas
            Else
                ' With no rows the list is Nothing, not empty.
                _Actas = Nothing
            End If
        Catch ex As Exception
            ' After an error the list keeps its previous value.
            MessageBox.Show("No se puede cargar la lista de actas de revisión: " + ex.Message)
        End Try
    End Sub
End Class
