' Reads and writes the configuration records of the book keyed as dbCONF_CAPTURAS, mapping each
' header row to a CLS_PolicyConfigInfo. Each query first resolves the book's header table through
' Functions.GetHeaderTableName, then runs it through SqlHelper with the instance's
' ConnectionString, which the constructor fills from the global configuration when one is set.
' Reads turn rows into objects through toInstance, while Insert and Update hand field/value lists
' to the book functions. The group section picks the capture-id field, the group field and up to
' three header fields from a field list, then queries the configured book's own header table. Each
' query method writes any failure to the console and rethrows it as a new Exception prefixed with
' a method name.
Option Explicit On
Option Strict Off

Imports System.Data
Imports System.Data.OleDb
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA

Namespace eBook.DataLayer.InternalBooks

    Public Class CLS_PolicyDAL

        ''' <summary>
        ''' Clave del libro en la IMSS_CONF_EBOOK
        ''' </summary>
        Public Const BookName As String = "dbCONF_CAPTURAS"

#Region "Properties"

        ''' <summary>
        ''' Backing field for ConnectionString. It stays Nothing when the constructor finds no
        ''' usable global connection string.
        ''' </summary>
        Dim _cn As String
        Public Property ConnectionString() As String
            Get
                Return Me._cn
            End Get
            Set(ByVal value As String)
                Me._cn = value
            End Set
        End Property

#End Region

#Region "Constructors"

        ''' <summary>
        ''' Copies the system connection string only when the global configuration exists and its
        ''' string is non-empty. Otherwise ConnectionString must be set before any query, since
        ''' every query passes it to GetHeaderTableName and SqlHelper.
        ''' </summary>
        Sub New()

            If [GLOBAL].CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                Me._cn = [GLOBAL].CONFIG.SystemConnectionString
            End If
        End Sub

#End Region

#Region "Operaciones de consulta"

        ''' <summary>
        ''' Returns one object per header row, or an empty list when the table has no rows. An empty
        ''' header table name raises an exception inside the Try, so the caller sees it rewrapped as
        ''' "CLS_PolicyDAL.GetAllConfigurations(): No se pudo determinar...".
        ''' </summary>
        Public Function GetAllConfigurations() As List(Of CLS_PolicyConfigInfo)
            Try
                Dim BookHeaderName As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName, ConnectionString)
                If Not String.IsNullOrEmpty(BookHeaderName) Then
                    Dim dt As DataTable = DataAccess.SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0}", BookHeaderName), ConnectionString)
                    Dim _l As New List(Of CLS_PolicyConfigInfo)
                    If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                        For Each _r As DataRow In dt.Rows
                            _l.Add(toInstance(_r))
                        Next
                    End If
                    Return _l
                Else
                    Throw New Exception(String.Format("No se pudo determinar la tabla maestro del libro {0}", BookName))
                End If
            Catch ex As Exception
                Console.WriteLine(String.Format("CLS_PolicyDAL.GetAllConfigurations(): {0}", ex.Message))
                Throw New Exception(String.Format("CLS_PolicyDAL.GetAllConfigurations(): {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Looks a configuration up by CodSeq_t0. It returns Nothing when no row matches and maps
        ''' only the first row when several do.
        ''' </summary>
        Public Function GetPolicyInfo(ByVal ConfigId As Integer) As CLS_PolicyConfigInfo
            Dim Result As CLS_PolicyConfigInfo = Nothing
            Try
                Dim BookHeaderName As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName, ConnectionString)
                Dim dt As DataTable = DataAccess.SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE CodSeq_t0={1}", BookHeaderName, ConfigId), ConnectionString)
                If dt IsNot Nothing Then
                    If dt.Rows.Count > 0 Then
                        Result = toInstance(dt.Rows(0))
                    End If
                End If
            Catch ex As Exception
                Console.WriteLine(String.Format("CLS_PolicyDAL.GetPolicyInfo(): {0}", ex.Message))
                Throw New Exception(String.Format("CLS_PolicyDAL.GetPolicyInfo(): {0}", ex.Message))
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' Looks a configuration up by its code in f5_010_text. A Nothing code is searched as an
        ''' empty string, and single quotes are doubled before embedding, so the code AB'1 is sent
        ''' as 'AB''1'. It returns Nothing when no row matches and the first row otherwise.
        ''' </summary>
        Public Function GetPolicyInfo(ByVal Code As String) As CLS_PolicyConfigInfo
            Dim Result As CLS_PolicyConfigInfo = Nothing
            Try
                Dim BookHeaderName As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName, ConnectionString)
                Dim dt As DataTable = DataAccess.SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE {1}='{2}'", BookHeaderName, "f5_010_text", If(Code, String.Empty).Replace("'", "''")), ConnectionString)
                If dt IsNot Nothing Then
                    If dt.Rows.Count > 0 Then
                        Result = toInstance(dt.Rows(0))
                    End If
                End If
            Catch ex As Exception
                Console.WriteLine(String.Format("CLS_PolicyDAL.GetPolicyInfo(): {0}", ex.Message))
                Throw New Exception(String.Format("CLS_PolicyDAL.GetPolicyInfo(): {0}", ex.Message))
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' Numeric columns are copied only when not DBNull, so otherwise their properties keep the
        ''' new instance's values. Code and Name use ToString, which yields an empty string for
        ''' DBNull. Status becomes Published only when icref equals PUBLICADO ignoring case; any
        ''' other text leaves it as constructed. A null row raises an exception that is reported
        ''' under the GetPolicyInfo prefix.
        ''' </summary>
        Private Function toInstance(ByVal row As DataRow) As CLS_PolicyConfigInfo
            Dim Result As CLS_PolicyConfigInfo
            Try
                If row IsNot Nothing Then
                    Dim _r As New CLS_PolicyConfigInfo
                    With _r
                        If Not IsDBNull(row("f5_030_real")) Then
                            .ActualFolio = CType(row("f5_030_real"), Long)
                        End If
                        If Not IsDBNull(row("tabref")) Then .BookId = CInt(row("tabref"))
                        If Not IsDBNull(row("CodSeq_t0")) Then .Id = CInt(row("CodSeq_t0"))
                        .Code = row("f5_010_text").ToString
                        .Name = row("f5_020").ToString
                        If String.Compare(CType(row("icref"), String), "PUBLICADO", True) = 0 Then
                            .Status = CLS_PolicyConfigInfo.eStatus.Published
                        End If
                        If Not IsDBNull(row("IdMasterF3")) Then .TemplateId = CInt(row("IdMasterF3"))
                        If Not IsDBNull(row("f5_190")) Then .AccountingSystemId = CInt(row("f5_190"))
                        Result = _r
                    End With
                Else
                    Throw New Exception("No se puede materializar la información del documento (el registro de DataTable es nulo)")
                End If
            Catch ex As Exception
                Console.WriteLine(String.Format("CLS_PolicyDAL.GetPolicyInfo(): {0}", ex.Message))
                Throw New Exception(String.Format("CLS_PolicyDAL.GetPolicyInfo(): {0}", ex.Message))
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' Returns CodSeq_t0 and f5_020 for every row, with no filter and in whatever order the
        ''' database gives, unlike the Meses help table.
        ''' </summary>
        Public Function GetSimpleHelpTable() As DataTable
            Try
                Dim BookHeaderName As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName, ConnectionString)
                Dim Sql As String = String.Format("select {0}, {1} from {2}", "CodSeq_t0", "f5_020", BookHeaderName)
                Return DataAccess.SqlHelper.ExecuteDatatable(Sql, ConnectionString)
            Catch ex As Exception
                Console.WriteLine(String.Format("CLS_PolicyDAL.GetSimpleHelpTable(): {0}", ex.Message))
                Throw New Exception(String.Format("CLS_PolicyDAL.GetSimpleHelpTable(): {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Runs one query grouped by tabref over the rows whose f5_030_real equals ConfigurationId.
        ''' It returns the scalar result converted to Integer, with the database's IIF choosing
        ''' between two formulas.
        ''' </summary>
        Public Function GetNextGroupFolio(ByVal ConfigurationId As Integer) As Integer
            Try
                Dim BookHeaderName As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName, ConnectionString)
                Dim Sql As New Text.StringBuilder("SELECT")
                Sql.AppendLine()
                ' Worked example with ConfigurationId 4000. A group with tabref 5000 gives 5 >= 4,
                ' so the result is 4 + 1 = 5. A group with tabref 3000 gives 3 < 4, so the result
                ' is ((4 + 1) * 1000) + 3 + 1 = 5004.
                Sql.AppendLine(String.Format("IIF((tabref/1000)>= MAX({0}/1000), ({0}/1000) + 1,((({0}/1000) + 1) * 1000) + (tabref/1000) + 1) as NextFolio", "f5_030_real", BookHeaderName, ConfigurationId))
                Sql.AppendLine(String.Format("FROM {0} WHERE {1}={2}", BookHeaderName, "f5_030_real", ConfigurationId))
                Sql.AppendLine("GROUP BY tabref")
                Return CType(DataAccess.SqlHelper.ExecuteScalar(Sql.ToString, ConnectionString), Integer)
            Catch ex As Exception
                Console.WriteLine(String.Format("CLS_PolicyDAL.GetAllConfigurations(): {0}", ex.Message))
                Throw New Exception(String.Format("CLS_PolicyDAL.GetAllConfigurations(): {0}", ex.Message))
            End Try
        End Function

#End Region

#Region "Operaciones de inserción y actualización"

        ''' <summary>
        ''' Numeric values go to the book as strings through CStr; a published status goes as
        ''' PUBLICADO, the text toInstance reads. CodSeq_t0 is not sent here, unlike in Update.
        ''' Code is the only field tagged as Clave.
        ''' </summary>
        Public Function Insert(ByVal PolicyConfigInfo As CLS_PolicyConfigInfo) As Integer
            Dim Lista As New List(Of CLS_FieldValues)
            With PolicyConfigInfo
                Lista.Add(New CLS_FieldValues("f5_030_real", CStr(.ActualFolio), eBOOK.DataLayer.ModEnums.FieldType.Texto))
                Lista.Add(New CLS_FieldValues("tabref", CStr(.BookId), eBOOK.DataLayer.ModEnums.FieldType.Texto))
                Lista.Add(New CLS_FieldValues("f5_010_text", .Code, eBOOK.DataLayer.ModEnums.FieldType.Clave))
                Lista.Add(New CLS_FieldValues("f5_020", .Name, eBOOK.DataLayer.ModEnums.FieldType.Texto))
                ' Any status other than Published is stored as CStr of the enum value. toInstance
                ' does not map that value back, so such records read back with the status a new
                ' instance has.
                Lista.Add(New CLS_FieldValues("icref", IIf(.Status = CLS_PolicyConfigInfo.eStatus.Published, "PUBLICADO", CStr(.Status)), eBOOK.DataLayer.ModEnums.FieldType.Texto))
                Lista.Add(New CLS_FieldValues("IdMasterF3", CStr(.TemplateId), eBOOK.DataLayer.ModEnums.FieldType.Texto))
                Lista.Add(New CLS_FieldValues("f5_190", CStr(.AccountingSystemId), eBOOK.DataLayer.ModEnums.FieldType.Numero))
            End With
            Return eBOOK.DataLayer.Functions.InsertinBook(BookName, Lista, Nothing)
        End Function

        ''' <summary>
        ''' Sends the same fields as Insert plus CodSeq_t0, and returns UpdateinBook's result as a
        ''' Long.
        ''' </summary>
        Public Function Update(ByVal PolicyConfigInfo As CLS_PolicyConfigInfo) As Long
            Dim Lista As New List(Of CLS_FieldValues)
            With PolicyConfigInfo
                Lista.Add(New CLS_FieldValues("f5_030_real", CStr(.ActualFolio), eBOOK.DataLayer.ModEnums.FieldType.Texto))
                Lista.Add(New CLS_FieldValues("tabref", CStr(.BookId), eBOOK.DataLayer.ModEnums.FieldType.Texto))
                Lista.Add(New CLS_FieldValues("f5_010_text", .Code, eBOOK.DataLayer.ModEnums.FieldType.Clave))
                Lista.Add(New CLS_FieldValues("f5_020", .Name, eBOOK.DataLayer.ModEnums.FieldType.Texto))
                Lista.Add(New CLS_FieldValues("icref", IIf(.Status = CLS_PolicyConfigInfo.eStatus.Published, "PUBLICADO", CStr(.Status)), eBOOK.DataLayer.ModEnums.FieldType.Texto))
                Lista.Add(New CLS_FieldValues("IdMasterF3", CStr(.TemplateId), eBOOK.DataLayer.ModEnums.FieldType.Texto))
                Lista.Add(New CLS_FieldValues("CodSeq_t0", CStr(.Id), eBOOK.DataLayer.ModEnums.FieldType.Numero))
                Lista.Add(New CLS_FieldValues("f5_190", CStr(.AccountingSystemId), eBOOK.DataLayer.ModEnums.FieldType.Numero))
            End With
            ' The record key is the absolute value of Id, so an Id of -12 updates record 12 while
            ' CodSeq_t0 is still sent as -12.
            Return eBOOK.DataLayer.Functions.UpdateinBook(BookName, Lista, Nothing, Math.Abs(PolicyConfigInfo.Id))
        End Function

#End Region

#Region "Grupos"

        ''' <summary>
        ''' Obtiene la lista de grupos publicados, a lo visto incluyendo sólo tres campos del documento
        ''' </summary>
        Public Function GetGroupHelpDocuments(ByVal PolicyConfigInfo As CLS_PolicyConfigInfo, ByVal PolicyFieldList As List(Of CLS_PolicyFieldConfigInfo)) As DataTable
            Dim dt As DataTable = Nothing

            Try

                ' Both the capture-id field and the group field must be found in the list. A
                ' missing one raises an exception that the catch rethrows with the
                ' GetGroupHelpDocuments prefix, and a null list fails the same way.
                Dim ConceptoIdCapturaField As CLS_PolicyFieldConfigInfo = GetIdCapturaField(PolicyFieldList)
                If ConceptoIdCapturaField Is Nothing Then
                    Throw New Exception("No se pudo determinar el campo Id. de captura para el desplegado de grupos")
                End If
                Dim FieldIdCaptura As String = ConceptoIdCapturaField.FieldName

                Dim ConceptoGroupField As CLS_PolicyFieldConfigInfo = GetGroupField(PolicyFieldList)
                If ConceptoGroupField Is Nothing Then
                    Throw New Exception("No se pudo determinar el campo Id. de grupo")
                End If
                Dim FieldNameGroup As String = ConceptoGroupField.FieldName

                Dim DisplayField1 As String = String.Empty
                Dim DisplayField2 As String = String.Empty
                Dim DisplayField3 As String = String.Empty

                ' Takes, in list order, the first three fields whose SectionType is H in any
                ' letter case and that are neither the capture-id nor the group field. Later
                ' matches only raise n. Example: for header fields A, B, D and E, with a detail
                ' field C between B and D, the columns are A, B and D.
                Dim n As Integer = 0
                If PolicyFieldList IsNot Nothing AndAlso PolicyFieldList.Count > 0 Then
                    For Each m As CLS_PolicyFieldConfigInfo In PolicyFieldList
                        'Definer los 3 campos de cabecera del concepto que se usarán en el combo de grupos
                        If String.Compare(m.SectionType, "H", True) = 0 AndAlso Not m.IsIdCaptura AndAlso Not m.IsGroup Then
                            If n = 0 Then DisplayField1 = m.FieldName
                            If n = 1 Then DisplayField2 = m.FieldName
                            If n = 2 Then DisplayField3 = m.FieldName
                            n = n + 1
                        End If
                    Next
                End If

                ' The header table is resolved from the configuration's BookId rather than from
                ' dbCONF_CAPTURAS. Its rows are filtered by tabref equal to the configuration's
                ' Id.
                Dim HeaderTableName As String = eBOOK.DataLayer.Functions.GetHeaderTableName(PolicyConfigInfo.BookId, ConnectionString)
                Dim Sql As New Text.StringBuilder
                ' Empty display fields are left out of the column list, so each branch of the
                ' query has from one to four columns.
                Sql.Append(String.Format("SELECT DISTINCT {0}", FieldNameGroup))
                Sql.Append(IIf(Not String.IsNullOrEmpty(DisplayField1), String.Format(",{0}", DisplayField1), String.Empty))
                Sql.Append(IIf(Not String.IsNullOrEmpty(DisplayField2), String.Format(",{0}", DisplayField2), String.Empty))
                Sql.Append(IIf(Not String.IsNullOrEmpty(DisplayField3), String.Format(",{0}", DisplayField3), String.Empty))
                Sql.Append(String.Format(" FROM {0} WHERE tabref={2}", HeaderTableName, FieldIdCaptura, PolicyConfigInfo.Id))
                ' The UNION branch puts the group field's name as a quoted text literal in the
                ' first column, followed by the same display columns, so both branches line up
                ' column for column.
                Sql.Append(String.Format(" UNION SELECT '{0}'", FieldNameGroup))
                Sql.Append(IIf(Not String.IsNullOrEmpty(DisplayField1), String.Format(",{0}", DisplayField1), String.Empty))
                Sql.Append(IIf(Not String.IsNullOrEmpty(DisplayField2), String.Format(",{0}", DisplayField2), String.Empty))
                Sql.Append(IIf(Not String.IsNullOrEmpty(DisplayField3), String.Format(",{0}", DisplayField3), String.Empty))
                dt = DataAccess.SqlHelper.ExecuteDatatable(Sql.ToString, ConnectionString)

            Catch ex As Exception
                Console.WriteLine(String.Format("CLS_PolicyDAL.GetGroupHelpDocuments(): {0}", ex.Message))
                Throw New Exception(String.Format("CLS_PolicyDAL.GetGroupHelpDocuments(): {0}", ex.Message))
            End Try

            Return dt

        End Function

        ''' <summary>
        ''' Returns the first field flagged IsIdCaptura, or Nothing for a null or empty list or when
        ''' no field is flagged.
        ''' </summary>
        Public Function GetIdCapturaField(ByVal PolicyFieldList As List(Of CLS_PolicyFieldConfigInfo)) As CLS_PolicyFieldConfigInfo
            Dim PolicyFieldConfigInfo As CLS_PolicyFieldConfigInfo = Nothing
            If PolicyFieldList IsNot Nothing AndAlso PolicyFieldList.Count > 0 Then
                For Each item As CLS_PolicyFieldConfigInfo In PolicyFieldList
                    If item.IsIdCaptura Then
                        PolicyFieldConfigInfo = item
                        Exit For
                    End If
                Next
            End If
            Return PolicyFieldConfigInfo
        End Function

        ''' <summary>
        ''' Same search as GetIdCapturaField but on IsGroup; when several fields are flagged, the
        ''' first one in list order wins.
        ''' </summary>
        Public Function GetGroupField(ByVal PolicyFieldList As List(Of CLS_PolicyFieldConfigInfo)) As CLS_PolicyFieldConfigInfo
            Dim PolicyFieldConfigInfo As CLS_PolicyFieldConfigInfo = Nothing
            If PolicyFieldList IsNot Nothing AndAlso PolicyFieldList.Count > 0 Then
                For Each item As CLS_PolicyFieldConfigInfo In PolicyFieldList
                    If item.IsGroup Then
                        PolicyFieldConfigInfo = item
                        Exit For
                    End If
                Next
            End If
            Return PolicyFieldConfigInfo
        End Function

#End Region

    End Class

End Namespace
