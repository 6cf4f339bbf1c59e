' Wraps a data-layer workspace record in a business object whose plain properties mirror its
' columns: the constructors copy the record's fields in through LoadData, and Save copies them
' back out and inserts or updates. The record that was loaded is kept in WorkSpace, so a later
' Save writes to that same object. The shared FindBy turns a filled-in instance into a query by
' example, sending only fields that differ from a fresh instance's defaults and wrapping each
' matching record in a new instance. Errors are logged to the console and rethrown as a new
' exception whose message carries a prefix.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer

Namespace eBook.BusinessLayer
    Public Class CLS_SessionWorkSpace

        ''' <summary>
        ''' Data-layer record this object was loaded from; Nothing after the parameterless
        ''' constructor, in which case Save creates a new one.
        ''' </summary>
        Private WorkSpace As CLS_SessWorkSpace

#Region "Properties"

        Public Property Id() As Integer
            Get
                Return m_Id
            End Get

            Set(ByVal value As Integer)
                m_Id = value
            End Set
        End Property
        Private m_Id As Integer


        Public Property ReportId() As Integer
            Get
                Return m_ReportId
            End Get

            Set(ByVal value As Integer)
                m_ReportId = value
            End Set
        End Property
        Private m_ReportId As Integer


        Public Property UserInitials() As String
            Get
                Return m_UserInitials
            End Get
            Set(ByVal value As String)
                m_UserInitials = value
            End Set
        End Property
        ''' <summary>
        ''' String properties start as empty strings, and FindBy compares against these defaults to
        ''' decide which fields to filter on.
        ''' </summary>
        Private m_UserInitials As String = String.Empty

        Public Property Chain() As String
            Get
                Return m_Chain
            End Get
            Set(ByVal value As String)
                m_Chain = value
            End Set
        End Property
        Private m_Chain As String = String.Empty


        Public Property SqlStatement() As String
            Get
                Return m_SqlStatement
            End Get

            Set(ByVal value As String)
                m_SqlStatement = value
            End Set
        End Property
        Private m_SqlStatement As String = String.Empty


        Public Property ActualPrompts() As String
            Get
                Return m_ActualPrompts
            End Get
            Set(ByVal value As String)
                m_ActualPrompts = value
            End Set
        End Property
        Private m_ActualPrompts As String = String.Empty


        Public Property FilterSelection() As String
            Get
                Return m_Filter_Selection
            End Get

            Set(ByVal value As String)
                m_Filter_Selection = value
            End Set
        End Property
        Private m_Filter_Selection As String = String.Empty


        Public Property AditionalInfo1() As String
            Get
                Return m_AditionalInfo1
            End Get

            Set(ByVal value As String)
                m_AditionalInfo1 = value
            End Set
        End Property
        Private m_AditionalInfo1 As String = String.Empty

        Public Property AditionalInfo2() As String
            Get
                Return m_AditionalInfo2
            End Get

            Set(ByVal value As String)
                m_AditionalInfo2 = value
            End Set
        End Property
        Private m_AditionalInfo2 As String = String.Empty

        Public Property AditionalInfo3() As String
            Get
                Return m_AditionalInfo3
            End Get

            Set(ByVal value As String)
                m_AditionalInfo3 = value
            End Set
        End Property
        Private m_AditionalInfo3 As String = String.Empty

#End Region

#Region "Subs"

        ''' <summary>
        ''' Leaves every property at its default, with Id 0, so the first Save inserts; FindBy also
        ''' uses this constructor as its reference for unset fields.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal Id As Integer)
            ' Builds the data-layer record from the id and copies its fields into this object.
            LoadData(New CLS_SessWorkSpace(Id))
        End Sub


        Public Sub New(ByVal Session As CLS_SessWorkSpace)
            LoadData(Session)
        End Sub

        Private Sub LoadData(ByVal source As CLS_SessWorkSpace)
            Try
                ' A null source throws inside the Try, so it too reaches the catch and is rethrown
                ' with the prefixed message.
                If source Is Nothing Then Throw New Exception(ResourceStrings2.Lookup(889441451))

                With Me
                    .WorkSpace = source

                    Dim varSess As CLS_SessWorkSpace = .WorkSpace

                    .ActualPrompts = varSess.Actual_Prompts
                    .AditionalInfo1 = varSess.Aditional_Info1
                    .AditionalInfo2 = varSess.Aditional_Info2
                    .AditionalInfo3 = varSess.Aditional_Info3
                    .Chain = varSess.Chain
                    .FilterSelection = varSess.Filter_Selection
                    .Id = varSess.Id
                    ' WsReport_Id maps to ReportId and User_Ini to UserInitials; the other fields
                    ' keep matching names.
                    .ReportId = varSess.WsReport_Id
                    .SqlStatement = varSess.SqlStatement
                    .UserInitials = varSess.User_Ini
                End With
            Catch exc As Exception
                Dim err As String = ResourceStrings2.Lookup(889441387) & exc.Message
                Console.WriteLine(err)
                Throw New Exception(err)
            End Try
        End Sub

#End Region

#Region "Methods"

        Public Function Save() As Integer
            Try

                ' Without a loaded record a fresh one is created; all ten mirrored fields are then
                ' overwritten from the properties before writing.
                If WorkSpace Is Nothing Then WorkSpace = New CLS_SessWorkSpace

                With WorkSpace
                    .Actual_Prompts = ActualPrompts
                    .Aditional_Info1 = AditionalInfo1
                    .Aditional_Info2 = AditionalInfo2
                    .Aditional_Info3 = AditionalInfo3
                    .Chain = Chain
                    .Filter_Selection = FilterSelection
                    .Id = Id
                    .SqlStatement = SqlStatement
                    .User_Ini = UserInitials
                    .WsReport_Id = ReportId

                    ' Returns whatever Insert or Update returns. After Insert, Id takes the new key that Insert returns.
                    If Id = 0 Then
                        Id = .Insert
                        Return Id
                    Else
                        ' Any non-zero Id, negative included, takes the Update path.
                        Return .Update
                    End If
                End With
            Catch ex As Exception
                Dim Error1 As String = ResourceStrings2.Lookup(889441294) & ex.Message
                Console.WriteLine(Error1)
                ' Rethrown as a new exception carrying only the prefixed message, so the original
                ' exception type is not passed on.
                Throw New Exception(Error1)
            End Try
        End Function

#End Region


#Region "SHARED"

        Public Shared Function FindBy(ByVal Session As CLS_SessionWorkSpace) As List(Of CLS_SessionWorkSpace)
            Try

                If Session Is Nothing Then Throw New Exception(ResourceStrings2.Lookup(889441324))

                ' adict is a default instance whose values (empty strings, zero ids) stand for
                ' "not set"; adatlayer starts blank and receives only the fields that differ.
                Dim adict As CLS_SessionWorkSpace = New CLS_SessionWorkSpace
                Dim adatlayer As CLS_SessWorkSpace = New CLS_SessWorkSpace
                With Session

                    ' Comparison is trimmed and case-insensitive, e.g. a Chain of "  " trims to ""
                    ' and matches the default, so no Chain filter is sent, while " abc " is sent
                    ' as "abc".
                    If .ActualPrompts.Trim.ToUpper = adict.ActualPrompts.Trim.ToUpper Then
                    Else
                        adatlayer.Actual_Prompts = .ActualPrompts.Trim
                    End If

                    If .AditionalInfo1.Trim.ToUpper = adict.AditionalInfo1.Trim.ToUpper Then
                    Else
                        adatlayer.Aditional_Info1 = .AditionalInfo1.Trim
                    End If

                    If .AditionalInfo2.Trim.ToUpper = adict.AditionalInfo2.Trim.ToUpper Then
                    Else
                        adatlayer.Aditional_Info2 = .AditionalInfo2.Trim
                    End If

                    If .AditionalInfo3.Trim.ToUpper = adict.AditionalInfo3.Trim.ToUpper Then
                    Else
                        adatlayer.Aditional_Info3 = .AditionalInfo3.Trim
                    End If

                    If .Chain.Trim.ToUpper = adict.Chain.Trim.ToUpper Then
                    Else
                        adatlayer.Chain = .Chain.Trim
                    End If

                    If .FilterSelection.Trim.ToUpper = adict.FilterSelection.Trim.ToUpper Then
                    Else
                        adatlayer.Filter_Selection = .FilterSelection.Trim
                    End If

                    ' Numeric fields filter only when non-zero, so a query cannot ask for Id or
                    ' ReportId equal to 0.
                    If .Id = adict.Id Then
                    Else
                        adatlayer.Id = .Id
                    End If

                    If .ReportId = adict.ReportId Then
                    Else
                        adatlayer.WsReport_Id = .ReportId
                    End If

                    If .SqlStatement.Trim.ToUpper = adict.SqlStatement.Trim.ToUpper Then
                    Else
                        adatlayer.SqlStatement = .SqlStatement.Trim
                    End If

                    If .UserInitials.Trim.ToUpper = adict.UserInitials.Trim.ToUpper Then
                    Else
                        adatlayer.User_Ini = .UserInitials.Trim
                    End If

                End With

                Dim lista As List(Of CLS_SessWorkSpace) = CLS_SessWorkSpace.FindBy(adatlayer)

                ' Each match is wrapped through the record constructor, which keeps the record for
                ' a later Save; null entries are skipped. No match, or a null result, yields
                ' Nothing rather than an empty list.
                If Not lista Is Nothing AndAlso lista.Count > 0 Then
                    Dim listaSess As New List(Of CLS_SessionWorkSpace)
                    For Each ssw As CLS_SessWorkSpace In lista
                        If Not ssw Is Nothing Then listaSess.Add(New CLS_SessionWorkSpace(ssw))
                    Next
                    Return listaSess
                End If

                Return Nothing
            Catch ex As Exception
                Dim err As String = ResourceStrings2.Lookup(889441779) & ex.Message
                Console.WriteLine(err)
                Throw New Exception(err)
            End Try
        End Function

#End Region

    End Class
End Namespace
