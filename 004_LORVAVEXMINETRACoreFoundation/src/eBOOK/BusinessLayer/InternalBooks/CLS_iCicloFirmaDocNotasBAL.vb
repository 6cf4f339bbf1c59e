' Business wrapper for the book that stores notes on each document in a signature cycle. Every
' call is forwarded to one owned DAL instance, whose connection string this object exposes. The
' class loads a note by id, lists a document's notes as a DataTable, saves, deletes and cancels
' notes, and reports the book's fixed name, description and version. GetTemplateFieldStruct builds
' the six-field layout from a literal comma-separated list without touching the database.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.BusinessLayer.InternalBooks

    Public Class CLS_iCicloFirmaDocNotasBAL
        Inherits CLS_InternalBook
        Implements IInternalBook
        Public Const m_BookName As String = "iCicloFirmaDocNotas"
        ''' <summary>
        ''' One DAL per instance, so the ConnectionString set through this object governs every
        ''' query and write below.
        ''' </summary>
        Dim m_objDAL As New CLS_iCicloFirmaDocNotasDAL

        Public Const m_BookDescription As String = "Book para almacenar las Notas/Observaciones de cada Documento en el ciclo de firmas."
        Public Const m_Version As String = "4.4.7.2"  'Agregada la columna CreationDate
        Public Const m_FixedTableName As Boolean = True

        Public Property ConnectionString As String
            Get
                Return Me.m_objDAL.ConnectionString
            End Get
            Set(ByVal value As String)
                Me.m_objDAL.ConnectionString = value
            End Set
        End Property


        Public Function GetEntityObject(ByVal Id As Integer) As CLS_iCicloFirmaDocNotasInfo
            Try
                Return Me.m_objDAL.GetEntityObject(Id)
            Catch ex As Exception
                ' The console line and the rethrown Exception share one message, the method-name
                ' prefix plus the inner message, and the inner exception object is not kept.
                Console.WriteLine(String.Format("CLS_iCicloFirmaDocNotasBAL->GetEntityObject() Excepcion: {0}", ex.Message))
                Throw New Exception(String.Format("CLS_iCicloFirmaDocNotasBAL->GetEntityObject() Excepcion: {0}", ex.Message))
            End Try
        End Function
        ''' <summary>
        ''' Notes are selected by the cycle and document pair, and the result comes back untyped as
        ''' a DataTable built by the DAL.
        ''' </summary>
        Public Function getNotasByIdDoc(ByVal IdCiclo As Integer, ByVal IdDocumento As Integer) As DataTable
            Try
                Return Me.m_objDAL.GetNotasByIdDoc(IdCiclo, IdDocumento)
            Catch ex As Exception
                Console.WriteLine(String.Format("CLS_iCicloFirmaDocNotasBAL->getNotasByIdDoc() Excepcion: {0}", ex.Message))
                Throw New Exception(String.Format("CLS_iCicloFirmaDocNotasBAL->getNotasByIdDoc() Excepcion: {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' A zero Id sends the note to Insert, whose result is returned. A nonzero Id is updated
        ''' and echoed back, so Id 42 returns 42.
        ''' </summary>
        Public Function Save(ByVal iCicloFirmaDocNotasInfo As CLS_iCicloFirmaDocNotasInfo) As Integer
            Dim currId As Integer = 0
            Try
                If Not iCicloFirmaDocNotasInfo Is Nothing Then
                    With iCicloFirmaDocNotasInfo
                        If iCicloFirmaDocNotasInfo.Id = 0 Then
                            currId = Me.m_objDAL.Insert(iCicloFirmaDocNotasInfo)
                        Else
                            Me.m_objDAL.Update(iCicloFirmaDocNotasInfo)
                            currId = .Id
                        End If
                    End With
                    Return currId
                Else
                    ' Raised inside the Try, so it reaches the caller rewrapped with the Save()
                    ' prefix.
                    Throw New Exception("Objeto Nulo")
                End If
            Catch ex As Exception
                Console.WriteLine(String.Format("CLS_iCicloFirmaDocNotasBAL->Save() Excepcion: {0}", ex.Message))
                Throw New Exception(String.Format("CLS_iCicloFirmaDocNotasBAL->Save() Excepcion: {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' These two calls pass straight through with no logging or wrapping, so DAL exceptions
        ''' surface unchanged.
        ''' </summary>
        Public Function Delete(ByVal Id As Integer) As Integer
            Return Me.m_objDAL.Delete(Id)
        End Function
        Public Function CancelarNota(ByVal Id As Integer) As Integer
            Return Me.m_objDAL.CancelarNota(Id)
        End Function
        Public ReadOnly Property BookName As String Implements IInternalBook.BookName
            Get
                Return m_BookName
            End Get
        End Property

        Public ReadOnly Property BookDescription As String Implements IInternalBook.BookDescription
            Get
                Return m_BookDescription
            End Get
        End Property

        Public ReadOnly Property Version As String Implements IInternalBook.Version
            Get
                Return m_Version
            End Get
        End Property

        Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return True
            End Get
        End Property


        ''' <summary>
        ''' Columns are Name,Description,TypeCode,Length,BaseField,MandatoryFlag,Origin, split on
        ''' ','. Column 5 is HEADER throughout, so isMandatory stays False for all six fields.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As BusinessLayer.CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Dim v_list As New List(Of String)
            Dim templateField As BusinessLayer.CLS_Template_Fields
            Dim fields() As String, fType As String
            Dim y As Double, t As Double, dy As Double
            Dim dt As Double

            v_list.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", {"Id", "Id", "CTLCOMBO", "NULL", "NULL", "HEADER", "MINETRA"}))
            v_list.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", {"IdCiclo", "IdCiclo", "CTLCOMBO", "NULL", "NULL", "HEADER", "MINETRA"}))
            v_list.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", {"IdDocumento", "IdDocumento", "CTLCOMBO", "NULL", "NULL", "HEADER", "MINETRA"}))
            v_list.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", {"Comment", "Comment", "e", "112", "NULL", "HEADER", "MINETRA"}))
            v_list.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", {"Nombre", "Nombre", "e", "300", "NULL", "HEADER", "MINETRA"}))
            v_list.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", {"CreationDate", "CreationDate", "CTLDATE", "NULL", "NULL", "HEADER", "MINETRA"}))

            Dim retValue As New BusinessLayer.CLS_Template_Field_Collection
            ' Each field is placed 20 units below the last, starting at Y 25 with TabIndex 5 for
            ' Id. CreationDate, the sixth field, ends at Y 125 with TabIndex 30.
            y = 5

            dy = 20
            t = 0
            dt = 5
            For Each sField As String In v_list
                templateField = New BusinessLayer.CLS_Template_Fields
                fields = sField.Split(","c)
                y += dy
                t += dt
                With templateField
                    .Coord_X = 5
                    .Coord_Y = CInt(y)
                    .TabIndex = CInt(t)
                    .Hide = False
                    .isMandatory = If(fields(5) = "s", True, False)
                    .FieldName = fields(0)
                    .Description = fields(1)
                    fType = fields(2)
                    ' Only e, n and h are translated, to CHARU, CTLNUMERIC and HEADER. CTLCOMBO
                    ' also clears Letter, and an unrecognised code sets no FieldType.
                    Select Case fType
                        Case "e"
                            .FieldType = "CHARU"
                        Case "CTLNOEDIT"
                            .FieldType = "CTLNOEDIT"
                        Case "CTLCOMBO"
                            .FieldType = "CTLCOMBO"
                            .Letter = String.Empty
                        Case "n"
                            .FieldType = "CTLNUMERIC"
                        Case "h"
                            .FieldType = "HEADER"
                        Case "CTLDATE"
                            .FieldType = "CTLDATE"
                    End Select

                    ' Only Comment (112) and Nombre (300) carry a length here. Every BaseField
                    ' column is NULL, so BaseField is never assigned.
                    If fields(3) <> "NULL" Then
                        .Length = CInt(fields(3))
                    End If

                    If fields(4) <> "NULL" Then
                        .BaseField = CInt(fields(4))
                    End If

                    ' Width has a floor of 112 and no ceiling: Nombre's 300 gives 300, Comment's
                    ' 112 is not above 112 and stays 112, and NULL lengths give 112.
                    .Width = If(fields(3) <> "NULL" AndAlso CInt(fields(3)) > 112, CInt(fields(3)), 112)
                    .Read_Only = False
                    .DefaultValue = String.Empty

                    ' Every entry here uses MINETRA, so all fields go to section E.
                    If fields(6) = "MINETRA" Then
                        .SectionType = "E"c
                        .ActualizaChecka = True
                    ElseIf fields(6) = "USUARIO" Then
                        .SectionType = "D"c
                        .ActualizaChecka = True
                    End If

                    retValue.Add(templateField)
                End With
            Next

            Return retValue

        End Function

    End Class
End Namespace
