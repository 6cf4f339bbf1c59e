' Wraps one data-access object for the signature-advance book and exposes loading, saving and
' deleting by integer id. It also supplies the constant name, description and version that the
' IInternalBook interface reads. Every data call goes through the single m_objDAL instance this
' object owns, and ConnectionString reads and writes that instance's value. GetTemplateFieldStruct
' needs no database: it turns a hardcoded comma-separated list into positioned template fields,
' each with a type, width and section.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.BusinessLayer.InternalBooks

    Public Class CLS_iCicloFirmaAnticipoBAL
        Inherits CLS_InternalBook
        Implements IInternalBook
        Public Const m_BookName As String = "iCicloFirmaAnticipo"
        Public Const m_BookDescription As String = "Anticipo de firmas."
        Public Const m_Version As String = "1.0.0.0"
        ''' <summary>
        ''' Created with each instance and never replaced, so ConnectionString and every data call
        ''' share this one DAL object.
        ''' </summary>
        Dim m_objDAL As New CLS_iCicloFirmaAnticipoDAL
        Public Const m_FixedTableName As Boolean = True

        Public Property ConnectionString As String
            Get
                Return Me.m_objDAL.ConnectionString
            End Get
            Set(ByVal value As String)
                Me.m_objDAL.ConnectionString = value
            End Set
        End Property

        Public Function GetEntityObject(ByVal Id As Integer) As CLS_iCicloFirmaAnticipoInfo
            Try
                Return Me.m_objDAL.GetEntityObject(Id)
            Catch ex As Exception
                ' A DAL failure is written to the console and rethrown as a plain Exception that
                ' carries only the prefixed message, so callers lose the original exception type
                ' and stack trace.
                Console.WriteLine(String.Format("CLS_iCicloFirmaAnticipoBAL->GetEntityObject() Excepcion: {0}", ex.Message))
                Throw New Exception(String.Format("CLS_iCicloFirmaAnticipoBAL->GetEntityObject() Excepcion: {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' An Id of 0 marks a new record, and the value the DAL Insert returns becomes the result.
        ''' Any other Id is updated in place and returned unchanged, so Id 17 returns 17.
        ''' </summary>
        Public Function Save(ByVal iCicloFirmaAnticipoInfo As CLS_iCicloFirmaAnticipoInfo) As Integer
            Dim currId As Integer = 0
            Try
                If Not iCicloFirmaAnticipoInfo Is Nothing Then
                    With iCicloFirmaAnticipoInfo
                        If iCicloFirmaAnticipoInfo.Id = 0 Then
                            currId = Me.m_objDAL.Insert(iCicloFirmaAnticipoInfo)
                        Else
                            Me.m_objDAL.Update(iCicloFirmaAnticipoInfo)
                            currId = .Id
                        End If
                    End With
                    Return currId
                Else
                    ' The Catch below also catches this, so the caller receives
                    ' "CLS_iCicloFirmaAnticipoBAL->Save() Excepcion: Objeto Nulo".
                    Throw New Exception("Objeto Nulo")
                End If
            Catch ex As Exception
                Console.WriteLine(String.Format("CLS_iCicloFirmaAnticipoBAL->Save() Excepcion: {0}", ex.Message))
                Throw New Exception(String.Format("CLS_iCicloFirmaAnticipoBAL->Save() Excepcion: {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Nothing wraps this call, so DAL exceptions reach the caller as thrown and the DAL's
        ''' integer result is returned as is.
        ''' </summary>
        Public Function Delete(ByVal Id As Integer) As Integer
            Return Me.m_objDAL.Delete(Id)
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
        ''' Each entry reads Name,Description,TypeCode,Length,BaseField,MandatoryFlag,Origin and is
        ''' split on ','. A value containing a comma would therefore shift every later column.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As BusinessLayer.CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Dim v_list As New List(Of String)
            Dim templateField As BusinessLayer.CLS_Template_Fields
            Dim fields() As String, fType As String
            Dim y As Double, t As Double, dy As Double
            Dim dt As Double

            ' Column 5 is HEADER in every entry and only "s" sets isMandatory, so none of these
            ' fields comes out mandatory.
            v_list.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", {"IdCarta", "IdCarta", "e", "112", "NULL", "HEADER", "MINETRA"}))
            v_list.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", {"Ciclo", "Ciclo", "e", "300", "NULL", "HEADER", "MINETRA"}))
            v_list.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", {"DocID", "DocID", "n", "NULL", "NULL", "HEADER", "MINETRA"}))
            v_list.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", {"Firmante", "Firmante", "CTLCOMBO", "NULL", "NULL", "HEADER", "MINETRA"}))
            v_list.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", {"Nivel", "Nivel", "CTLCOMBO", "NULL", "NULL", "HEADER", "MINETRA"}))
            v_list.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", {"IdTarea", "IdTarea", "CTLCOMBO", "NULL", "NULL", "HEADER", "MINETRA"}))
            v_list.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", {"UsuarioDestino", "UsuarioDestino", "CTLCOMBO", "NULL", "NULL", "HEADER", "MINETRA"}))
            v_list.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", {"Referencia", "Referencia", "e", "112", "NULL", "HEADER", "MINETRA"}))
            v_list.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", {"Estatus", "Estatus", "CTLCOMBO", "NULL", "NULL", "HEADER", "MINETRA"}))
            v_list.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", {"Observaciones", "Observaciones", "e", "40", "NULL", "HEADER", "MINETRA"}))
            ' This entry and the four after it have origin USUARIO and go to section D. The ten
            ' entries above have origin MINETRA and go to section E.
            v_list.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", {"CreationDate", "Fecha Creación", "CTLDATE", "NULL", "NULL", "HEADER", "USUARIO"}))
            v_list.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", {"UsuarioOrigen", "UsuarioOrigen", "CTLCOMBO", "NULL", "NULL", "HEADER", "USUARIO"}))
            v_list.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", {"Departamento", "Departamento", "CTLCOMBO", "NULL", "NULL", "HEADER", "USUARIO"}))
            v_list.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", {"Prioridad", "Prioridad", "CTLCOMBO", "NULL", "NULL", "HEADER", "USUARIO"}))
            v_list.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", {"FechaLimiteIncr", "FechaLimiteIncr", "CTLDATE", "NULL", "NULL", "HEADER", "USUARIO"}))

            Dim retValue As New BusinessLayer.CLS_Template_Field_Collection
            ' Y and the tab counter are incremented before use, so the n-th field gets Y = 5 + 20n
            ' and TabIndex 5n. IdCarta lands at Y 25 with tab 5, and the fifteenth field at Y 305
            ' with tab 75.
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
                    ' The short codes e, n and h become CHARU, CTLNUMERIC and HEADER, and the
                    ' control codes pass through unchanged. Any other code leaves FieldType as the
                    ' new object had it.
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

                    ' CInt throws on non-numeric text, so a length column must be either NULL or
                    ' an integer.
                    If fields(3) <> "NULL" Then
                        .Length = CInt(fields(3))
                    End If

                    If fields(4) <> "NULL" Then
                        .BaseField = CInt(fields(4))
                    End If

                    ' Width is the length clamped to the range 112..500, with 112 as the default.
                    ' Ciclo's 300 gives 300, Observaciones' 40 gives 112, and a NULL length gives
                    ' 112.
                    .Width = If(fields(3) <> "NULL" AndAlso CInt(fields(3)) > 112, If(CInt(fields(3)) > 500, 500, CInt(fields(3))), 112)
                    .Read_Only = False
                    .DefaultValue = String.Empty

                    ' An origin other than MINETRA or USUARIO leaves both SectionType and
                    ' ActualizaChecka untouched.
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
