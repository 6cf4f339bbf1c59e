#Region " Imports "

Imports System.Data.OleDb
Imports LORVAVEX.EVRERA.Funciones
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.DataAccess

#End Region

Namespace eBook.DataLayer
''' <summary>
''' Holds one note row of TAOIT.tbl_notas, identified by TabName plus Num_Doc. Every query uses
''' CONFIG.SystemConnectionString, and database errors are printed to the console instead of being
''' passed to the caller.
''' </summary>
Public Class CLS_NOTAS

#Region "Attributes & Properties"

    Private _id As Integer
    Property Id() As Integer
        Get
            Return _id
        End Get
        Set(ByVal Value As Integer)
            _id = Value
        End Set
    End Property

    ''' <summary>
    ''' Starts as an empty string, while _Nota starts as Nothing.
    ''' </summary>
    Private _TabName As String = String.Empty
    Property TabName() As String
        Get
            Return _TabName
        End Get
        Set(ByVal Value As String)
            _TabName = Value
        End Set
    End Property

    ''' <summary>
    ''' Visual Basic names are case-insensitive, so _Num_Doc in the property below is this same
    ''' field.
    ''' </summary>
    Private _Num_doc As Integer
    Property Num_Doc() As Integer
        Get
            Return _Num_Doc
        End Get
        Set(ByVal Value As Integer)
            _Num_Doc = Value
        End Set
    End Property

    Private _Nota As String
    Property Nota() As String
        Get
            Return _Nota
        End Get
        Set(ByVal Value As String)
            _Nota = Value
        End Set
    End Property

#End Region

#Region "Constructors"

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Loads the first row stored for the pair. When none exists, the object keeps its defaults,
    ''' including Id 0.
    ''' </summary>
    Public Sub New(ByVal TabName As String, ByVal Num_doc As Integer)
        'Gets first note givn the TABNAME and Num_doc
        Me.Init(TabName, Num_doc)
    End Sub


#End Region

#Region "Database methods"

    ''' <summary>
    ''' Agrega una nota ligada a un libro y graba la información en la tabla de 
    ''' referencia, devuelve el Id de la nota
    ''' </summary>
    Public Function Insert() As Integer
        Try
            ' The INSERT and the SqlHelper.LAST_INSERT_ID_V10 text run as one batch, and its
            ' scalar is returned as the note Id. _id itself is not set here.
            Dim ID As Integer = CInt(SqlHelper.ExecuteScalar("INSERT INTO TAOIT.tbl_notas (TabName,NUM_doc,NOTA) VALUES ('" & ModFunciones.sqlEscape(_TabName) _
                 & "'," & _Num_doc & ",'" & ModFunciones.sqlEscape(Me._Nota) & "'); " & SqlHelper.LAST_INSERT_ID_V10, CONFIG.SystemConnectionString))
            Return ID

        Catch ex As Exception
            Console.WriteLine("(CLS_NOTAS_BOOKS:Insert) " & ex.TargetSite.Name & ":" & ex.Message)
            ' -1 marks a failed insert, so callers must test for it before using the result as an
            ' Id.
            Return -1
        End Try
    End Function

    ''' <summary>
    '''     Actualiza la información de una nota
    ''' </summary>
    Public Function Update() As Integer
        Try
            Dim Id As Integer
            ' Rows are matched by TabName and Num_Doc, not by _id, so every note sharing that pair
            ' receives the same text.
            Id = CInt(SqlHelper.ExecuteScalar("UPDATE TAOIT.tbl_notas SET " &
                "NOTA ='" & ModFunciones.sqlEscape(Me._Nota) & "' " &
                "WHERE TabName = '" & ModFunciones.sqlEscape(_TabName) & "'" &
                " AND NUM_doc = " & _Num_doc & " ", CONFIG.SystemConnectionString))
            Return Id
        Catch ex As Exception
            Console.WriteLine("(CLS_NOTAS_BOOKS:Update) " & ex.TargetSite.Name & ":" & ex.Message)
            ' -1 signals failure here as in Insert.
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Carga la informacion de una nota 
    ''' </summary>
    ''' <param name="TableName"></param>
    ''' <param name="Num_doc"></param>
    ''' <remarks>
    '''     Represents the first Note saved for a book.
    ''' </remarks>
    Private Sub Init(ByVal TableName As String, ByVal Num_Doc As Integer)
        Try

            ' The query has no ORDER BY, so the "first" note is whichever matching row the
            ' database returns first.
            Dim Dt As DataTable = SqlHelper.ExecuteDatatable("SELECT * FROM TAOIT.tbl_notas WHERE TabName = '" & ModFunciones.sqlEscape(TableName) & "' AND NUM_doc = " & Num_doc, CONFIG.SystemConnectionString)
            If Not Dt Is Nothing Then
                If Dt.Rows.Count > 0 Then
                    Me._id = CInt(Dt.Rows(0)("Id"))
                    Me._TabName = Dt.Rows(0)("TabName").ToString.Trim()
                    ' A DBNull NUM_doc leaves the field at its current value.
                    If Not IsDBNull(Dt.Rows(0)("NUM_doc")) Then Me._Num_doc = CInt(Dt.Rows(0)("NUM_doc"))
                    Me._Nota = Dt.Rows(0)("NOTA").ToString.Trim()
                End If
            End If
        Catch ex As Exception
            ' Failures are only logged, and the object keeps whatever values it had before the
            ' call.
            Console.WriteLine("(CLS_NOTAS_BOOKS:init) " & ex.TargetSite.Name & ":" & ex.Message)
        End Try
    End Sub

#End Region

End Class
End Namespace
