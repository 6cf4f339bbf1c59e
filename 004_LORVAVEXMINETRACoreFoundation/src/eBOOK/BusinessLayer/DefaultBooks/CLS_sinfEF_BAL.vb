' Builds the book structures for the financial entity of one company, used when the database is
' first set up. It looks up a book by prefix to get its template id. For three book types it then
' asks CLS_BookDatosPHRbal for the structure for the current year, the next year and the previous
' year. It passes each of the nine structures to CLS_Book.VerifyBookStruct.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks
Imports System.Security.Permissions

Namespace eBook.BusinessLayer.DefaultBooks
Public Class CLS_sinfEF_BAL


    Public Sub Create_sinfEF_BooksPHR(ByVal ClaveEmpresa As String)

        'SOLO IMPORTANTE CUANDO SE INICIALIZA LA BASE
        Dim Libreria As String = "SUCAE"
        Try

            ' Provides the structure definitions. The "SUCAE" library name, the template id and
            ' the company key select which structure it returns.
            Dim clsBookDatos = New CLS_BookDatosPHRbal

            Dim _IBooks As New BusinessLayer.CLS_Book
            ' The first value is never used, because each call to GetBookStructure replaces it
            ' before it is checked.
            Dim StructureType As New CLS_BookStructure
            ' The lookup uses the fixed prefix "PREFIJO". When no book has that prefix, _Book is
            ' Nothing and the sub returns without doing anything.
            Dim Preffix As String = "PREFIJO", _Book As CoreFoundation.eBook.EntityObjects.CLS_BookInfo = New BusinessLayer.CLS_Book().GetBook(Preffix)
            Dim sCier As Integer
            'CREACION DE LA ESTRUCTURA DEL LIBRO SI ENTIDAD FINANCIERA
            If Not _Book Is Nothing Then
                ' Every structure request below uses this template id of the prefix book.
                sCier = _Book.TemplateId

                'LIBROS CON ORDEN
                StructureType = clsBookDatos.GetBookStructure(Libreria, sCier, "CONTABLE", ClaveEmpresa, Now.Year)
                ' Each structure is checked right after it is fetched, in this order: CONTABLE,
                ' BALANZA COMPROBACION, EF METODO DIRECTO.
                _IBooks.VerifyBookStruct(StructureType)
                StructureType = clsBookDatos.GetBookStructure(Libreria, sCier, "BALANZA COMPROBACION", ClaveEmpresa, Now.Year)
                _IBooks.VerifyBookStruct(StructureType)
                StructureType = clsBookDatos.GetBookStructure(Libreria, sCier, "EF METODO DIRECTO", ClaveEmpresa, Now.Year)
                _IBooks.VerifyBookStruct(StructureType)

                ' The same three types are repeated for the next year, so with a current year Y
                ' the years covered are Y, then Y+1, then Y-1.
                StructureType = clsBookDatos.GetBookStructure(Libreria, sCier, "CONTABLE", ClaveEmpresa, Now.Year + 1)
                _IBooks.VerifyBookStruct(StructureType)
                StructureType = clsBookDatos.GetBookStructure(Libreria, sCier, "BALANZA COMPROBACION", ClaveEmpresa, Now.Year + 1)
                _IBooks.VerifyBookStruct(StructureType)
                StructureType = clsBookDatos.GetBookStructure(Libreria, sCier, "EF METODO DIRECTO", ClaveEmpresa, Now.Year + 1)
                _IBooks.VerifyBookStruct(StructureType)

                ' This block covers the previous year, Y-1.
                StructureType = clsBookDatos.GetBookStructure(Libreria, sCier, "CONTABLE", ClaveEmpresa, Now.Year - 1)
                _IBooks.VerifyBookStruct(StructureType)
                StructureType = clsBookDatos.GetBookStructure(Libreria, sCier, "BALANZA COMPROBACION", ClaveEmpresa, Now.Year - 1)
                _IBooks.VerifyBookStruct(StructureType)
                StructureType = clsBookDatos.GetBookStructure(Libreria, sCier, "EF METODO DIRECTO", ClaveEmpresa, Now.Year - 1)
                _IBooks.VerifyBookStruct(StructureType)
            End If

        Catch ex As Exception
            ' Any failure from the lookups or the checks is written to the console. It is then
            ' rethrown as a new Exception whose message includes the original text.
            Dim msg As String
            msg = String.Format("Error al crear las estructuras de las entidades financieras {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Sub

End Class
End Namespace
