' Wraps CLS_HEADERDETAILBOOKIMPORT for one configuration id and adds confirmation prompts before
' the imported book records are updated or deleted. The business object is built once in the
' constructor, and both public methods act through it. Errors are written to the console and
' rethrown to the caller.
Option Explicit On
Option Strict On
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports System.Windows.Forms


Namespace eBook
    Public Class CLS_HEADERDETAIL_IMPORT

#Region "Private Variables"
        Private objBusinessDataBAL As CLS_HEADERDETAILBOOKIMPORT
        Private m_ConfigurationId As Integer
#End Region

#Region "Constructors"
        Public Sub New(ByVal ConfigurationId As Integer)
            m_ConfigurationId = ConfigurationId
            objBusinessDataBAL = New CLS_HEADERDETAILBOOKIMPORT(m_ConfigurationId)
        End Sub
#End Region

#Region "Public Properties"

        ''' <summary>
        ''' Setting this changes only the stored id. objBusinessDataBAL keeps the id it was built
        ''' with.
        ''' </summary>
        Public Property ConfigurationId() As Integer
            Get
                Return m_ConfigurationId
            End Get
            Set(ByVal value As Integer)
                m_ConfigurationId = value
            End Set
        End Property

#End Region

#Region "Public Methods"
        Public Function ExecuteBookUpdate() As Integer
            Try
                If Not objBusinessDataBAL Is Nothing Then
                    ' UpdateBook runs whatever the user answers. The answer is passed as its flag
                    ' (Yes gives True, No gives False), and its result is returned. Without a
                    ' business object the function returns 0.
                    If (MessageBox.Show("Se va a actualizar el libro con los valores que haya puesto. ¿Desea continuar?", "Actualizar Libro", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes) Then
                        Return objBusinessDataBAL.UpdateBook(True)
                    Else
                        Return objBusinessDataBAL.UpdateBook(False)
                    End If
                End If
            Catch ex As Exception
                Console.WriteLine("Error al actualizar el usuario: " & ex.Message)
                Throw ex
            End Try
        End Function

        Public Function Delete() As Integer
            Try
                If Not objBusinessDataBAL Is Nothing Then
                    ' Records are deleted only on Yes, after which a notice is shown. No leaves
                    ' them untouched.
                    If (MessageBox.Show("¿Está seguro de que desea eliminar los registros? No se podrán recuperar.", "Actualizar Libro", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes) Then
                        objBusinessDataBAL.Delete()
                        MessageBox.Show("Se han borrado los registros.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            Catch ex As Exception
                Console.WriteLine("Error al eliminar los registros: " & ex.Message)
                Throw ex
            End Try
        End Function
#End Region

    End Class
End Namespace
