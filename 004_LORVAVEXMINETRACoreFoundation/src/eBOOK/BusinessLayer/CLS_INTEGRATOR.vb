' Business-layer wrapper that passes the connection string, document id lookups and relational
' field saves to a data-layer object of the same name, and reports the progress of Save through a
' background callback.
Imports LORVAVEX.EVRERA.BackgroundTask
Namespace eBOOK.BusinessLayer
    Public Class CLS_INTEGRATOR
        ''' <summary>
        ''' Every member shares this one data-layer instance, so the connection string set on this
        ''' object is the one that later GetDocumentId and SaveRelationalFieldValue calls use.
        ''' </summary>
        Dim _Data As New DataLayer.CLS_INTEGRATOR

        Public Property ConnectionString As String
            Get
                Return _Data.ConnectionString
            End Get
            Set(value As String)
                _Data.ConnectionString = value
            End Set
        End Property

        Public Sub Save(Callback As CLS_BackgroundCallBack)

            Try

                ' A start step and a step whose text is looked up by number are raised in order.
                Callback.FireEvent(New CLS_BackgroundResponseInfo With {
                                .StepCustom = My.Resources.STR_BACKGROUND_STARTING_SAVE_BUSINESS_INTEGRATOR
                                   })
                Callback.FireEvent(New CLS_BackgroundResponseInfo With {
                                .StepCustom = ResourceStrings2.Lookup(889342036)
                                   })

            Catch ex As Exception
                ' The exception is not rethrown; its message goes to the callback as MssgError,
                ' and the Finally block still raises the finished step.
                Callback.FireEvent(New CLS_BackgroundResponseInfo With {
                                    .StepCustom = My.Resources.STR_BACKGROUND_ERROR_SAVE_BUSINESS_INTEGRATOR,
                                    .MssgError = String.Format(My.Resources.STR_GLB_STRING_EXCEPTION, ex.Message)
                                       })
            Finally
                'Finalizar

                Callback.FireEvent(New CLS_BackgroundResponseInfo With {
                       .StepCustom = My.Resources.STR_BACKGROUND_FINISHED_SAVE_BUSINESS_INTEGRATOR
                                          })
            End Try
        End Sub

        Public Function GetDocumentId(BookName As String, Filter As String) As Integer
            Return _Data.GetDocumentId(BookName, Filter)
        End Function

        Public Sub SaveRelationalFieldValue(BookName As String, dt As DataTable)
            _Data.SaveRelationalFieldValue(BookName, dt)
        End Sub

    End Class
End Namespace
