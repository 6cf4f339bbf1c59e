' Mirrors a field note record from the data-layer CLS_NOTAS_CAMPO object as English-named
' properties and translates values in both directions. Loading by Id copies the data-layer values
' into the properties. Save copies the properties back and picks Update or Insert. The shared
' FindBy turns a partly filled instance into search criteria and converts the matches. Errors are
' written to the console: load rethrows them, while Save and FindBy swallow them and return a
' default result.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer
Namespace eBook.BusinessLayer
''' <summary>
''' ===============================================================================
''' PROJECT                   : CORE_FRAMEWORK
''' CLASS NAME                : CLS_FIELDNOTES
''' APLICACIÓN                : eBook
''' OBJETIVO                  : Clase lógica de negocio para las notas de campo
''' ===============================================================================
''' </summary>
Public Class CLS_FIELDNOTES
#Region "Declarations"
    ''' <summary>
    ''' Data-layer object last used by load or Save; Save replaces it on every call, so no state
    ''' carries over from one save to the next.
    ''' </summary>
    Dim nota As DataLayer.CLS_NOTAS_CAMPO
#End Region
#Region "Constructors"
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Fills the properties from the stored note with this Id; if none is found they keep their
    ''' defaults (0 and empty strings) and only a console message is written.
    ''' </summary>
    Public Sub New(ByVal Id As Integer)
        Me.load(Id)
    End Sub
#End Region
#Region "Properties"
    Public Property Id As Integer
    Public Property BookId As Integer
    Public Property NumDoc As Integer
    Public Property FieldName As String = String.Empty
    Public Property SectionType As String = String.Empty
    Public Property DetailRow As Integer
    Public Property Note As String = String.Empty
#End Region
#Region "Methods"
    Private Sub load(ByVal noteId As Integer)
        Try
            Me.nota = New DataLayer.CLS_NOTAS_CAMPO(noteId)
            ' An Id of 0 or less coming back from the data layer is taken as not found.
            If Me.nota.Id > 0 Then
                With Me.nota
                    Me.Id = .Id
                    Me.BookId = .Cve_Bloq
                    Me.NumDoc = .Num_Doc
                    Me.FieldName = .Campo
                    Me.SectionType = .Tipo_Sec
                    Me.DetailRow = .Renglon
                    Me.Note = .Nota
                End With
            Else
                Console.Write("No se encontro la nota de campo.")
            End If
        Catch ex As Exception
            Console.WriteLine("Class_FieldNotes--load: " + ex.TargetSite.Name + " " + ex.Message)
            ' Rethrows after logging, so a failed lookup surfaces to the code that called the
            ' constructor.
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Guarda o actualiza la nota en la base de datos
    ''' </summary>
    Public Function Save() As Integer
        Dim registrosAfectados As Integer
        Try
            ' An Id of 0 or below means a new note: an empty data object is created and later
            ' inserted. Otherwise the data object is built from that Id and its fields are
            ' overwritten before Update.
            If Id <= 0 Then
                nota = New DataLayer.CLS_NOTAS_CAMPO
            Else
                nota = New DataLayer.CLS_NOTAS_CAMPO(Id)
            End If

            With nota
                .Campo = FieldName
                .Cve_Bloq = BookId
                .Nota = Note
                .Num_Doc = NumDoc
                .Renglon = DetailRow
                .Tipo_Sec = SectionType
                If Id > 0 Then
                    registrosAfectados = .Update()
                Else
                    registrosAfectados = .Insert()
                End If
            End With
        Catch ex As Exception
            ' Failures are only logged; registrosAfectados keeps its default of 0, so callers get
            ' 0 instead of an exception.
            Console.WriteLine("Class_FieldNotes--Save: " + ex.Message)
        End Try
        Return registrosAfectados
    End Function
    ''' <summary>
    ''' Busca una nota en la base de datos por los criterios seleccionados
    ''' </summary>
    ''' <param name="Note">Criterios de búsqueda</param>
    ''' <returns>Notas encontradas</returns>
    Public Shared Function FindBy(ByVal Note As CLS_FIELDNOTES) As CLS_FIELDNOTES()
        Dim notes() As CLS_NOTAS_CAMPO = Nothing
        Dim notesTmp() As CLS_FIELDNOTES = Nothing
        Dim Notebase As CLS_FIELDNOTES
        Dim notSave As CLS_NOTAS_CAMPO

        Try
            ' A Nothing argument skips the search and falls through to return Nothing.
            If Not Note Is Nothing Then
                ' A fresh instance supplies the defaults (0 for numbers, empty string for text),
                ' and only properties that differ from them are copied into notSave as criteria,
                ' so a criterion equal to 0 or "" counts as unset. Example: BookId = 7 and
                ' DetailRow = 3 with all else default sets only Cve_Bloq and Renglon.
                Notebase = New CLS_FIELDNOTES
                notSave = New CLS_NOTAS_CAMPO
                With Note
                    If Not .BookId = Notebase.BookId Then
                        notSave.Cve_Bloq = .BookId
                    End If
                    If Not .DetailRow = Notebase.DetailRow Then
                        notSave.Renglon = .DetailRow
                    End If
                    If Not .FieldName = Notebase.FieldName Then
                        notSave.Campo = .FieldName
                    End If
                    If Not .Id = Notebase.Id Then
                        notSave.Id = .Id
                    End If
                    If Not .Note = Notebase.Note Then
                        notSave.Nota = .Note
                    End If
                    If Not .NumDoc = Notebase.NumDoc Then
                        notSave.Num_Doc = .NumDoc
                    End If
                    If Not .SectionType = Notebase.SectionType Then
                        notSave.Tipo_Sec = .SectionType
                    End If
                End With
                notes = CLS_NOTAS_CAMPO.findBy(notSave)
                If Not notes Is Nothing Then
                    ' Starts from a zero-length array, so a result with no usable rows returns an
                    ' empty array rather than Nothing.
                    ReDim notesTmp(-1)
                    For i As Int32 = 0 To notes.Length - 1 Step 1
                        If Not notes(i) Is Nothing Then
                            ' Grows the array by one slot for each non-null row; Nothing entries
                            ' are skipped, so the result can be shorter than notes.
                            ReDim Preserve notesTmp(notesTmp.Length)
                            notesTmp(notesTmp.Length - 1) = New CLS_FIELDNOTES
                            With notesTmp(notesTmp.Length - 1)
                                .Id = notes(i).Id
                                .BookId = notes(i).Cve_Bloq
                                .DetailRow = notes(i).Renglon
                                .FieldName = notes(i).Campo
                                .Note = notes(i).Nota
                                .NumDoc = notes(i).Num_Doc
                                .SectionType = notes(i).Tipo_Sec
                            End With
                        End If
                    Next
                    Return notesTmp
                End If
            End If
        Catch ex As Exception
            Console.WriteLine("Class_FieldNotes--FindBy: " + ex.TargetSite.Name + " " + ex.Message)
        End Try
        ' Reached when the criteria are Nothing, when the data layer returns Nothing, or after an
        ' exception was logged.
        Return Nothing
    End Function
#End Region
End Class
End Namespace
