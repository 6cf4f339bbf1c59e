' Represents a file attached to an item. Each file is stored as a row of SIT_ITEMS_FILES whose
' IDPADRE00 points to the owning SIT_ITEMS row. The constructor fixes the parent ID. Callers then
' fill the properties and byte arrays before calling Insert, which adds a single row through a
' data adapter. Clear deletes every file row of that parent, and GetAllFiles_ reads them back.
Imports LORVAVEX.EVRERA.DataAccess

Namespace Classes


    Public Class CLS_ITEMS_FILE

        Inherits CLS_ITEMS

        Property Archivo As String
        Property Tipo As Integer


        Property FileLength As Integer
        Property Parametros As String
        Property [User] As String
        Property FileDate As Date

        ''' <summary>
        ''' Both arrays are written only when they are not Nothing, so leaving them unset leaves
        ''' their columns to the database.
        ''' </summary>
        Public Icono() As Byte
        Public ActualFile() As Byte

        Sub New(IDparent As Integer)
            Parent = IDparent

        End Sub

        ''' <summary>
        ''' Overloads hides the base Insert rather than overriding it, so a call through a CLS_ITEMS
        ''' reference still runs the SIT_ITEMS insert. Filling from the "ID=0" query is expected to
        ''' give an empty table with the right columns. The new row is added to it and pushed with
        ''' DataAdapter.Update, which returns the number of rows saved, or 0 after an error.
        ''' </summary>
        Public Overloads Function Insert() As Integer

            Dim dtFiles As New DataTable
            Dim oneFile As DataRow

            Try

                Dim dlgr As New DataAccess.CLS_DATA([GLOBAL].CONFIG.CONN_STRING_SIST)
                dlgr.SetDataAdapter_("select * from SIT_ITEMS_FILES where ID=0")
                dlgr.DataAdapter.Fill(dtFiles)

                oneFile = dtFiles.NewRow()

                oneFile("IDPADRE00") = Me.IDPADRE00.ToString().Trim()
                oneFile("TIPODOCTO") = Tipo.ToString().Trim()
                oneFile("ARCHIVO00") = Archivo

                ' Mid keeps at most the first 30 characters of the option text.
                oneFile("OPCITEM00") = Mid(OPCITEM00, 1, 30)
                oneFile("DESITEM00") = DESITEM00
                oneFile("PARAMETROS") = Parametros

                If Not Icono Is Nothing Then
                    oneFile("ICONO") = Icono
                End If

                oneFile("FECLOAD00") = Now
                oneFile("USUARIO00") = [User]

                ' An unset Date equals its default value, so the upload date column is written
                ' only when FileDate was actually assigned.
                If FileDate <> Nothing Then
                    oneFile("FECUPLOAD") = FileDate
                End If

                If FileLength <> 0 Then
                    oneFile("TAMANO") = FileLength
                End If

                If ActualFile IsNot Nothing Then
                    oneFile("ARCHIVO") = ActualFile
                End If

                dtFiles.Rows.Add(oneFile)
                Return dlgr.DataAdapter.Update(dtFiles)
            Catch ex As Exception
                MessageBox.Show("Error Insert data: " & ex.Message)
                Return 0
            End Try

        End Function

        ''' <summary>
        ''' Unlike the other methods, this one rethrows after showing the message, so callers must
        ''' handle the failure.
        ''' </summary>
        Sub Clear()

            Try
                SQLHelper.ExecuteNonQuery("delete from SIT_ITEMS_FILES where IDPADRE00=" & IDPADRE00.ToString() & " ", [GLOBAL].CONFIG.CONN_STRING_SIST)
            Catch ex As Exception
                MessageBox.Show("Error Insert data: " & ex.Message)
                Throw
            End Try
        End Sub


        Public Shared Function GetAllFiles_(Id As Integer) As DataTable


            GetAllFiles_ = Nothing

            Try
                GetAllFiles_ = SQLHelper.ExecuteDatatable("select * from sit_items_files where idpadre00=" & Id.ToString() & " ", [GLOBAL].CONFIG.CONN_STRING_SIST)
            Catch ex As Exception
                MessageBox.Show("Error GetAllFiles_ : " & ex.Message)
            End Try


        End Function



    End Class

End Namespace
