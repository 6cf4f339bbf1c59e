' Builds and renames the SQL Server tables that hold a book's data: a header table and a detail
' table, each made of a fixed column set plus columns derived from field metadata. CreateTabEnc
' and CreateTabDet read the field definitions for a document key from TAB_TD_ELEM, TAB_TD_COMP and
' related tables. They map each row's type code to a column and append those columns to
' sqlEncCreateFields or sqlDetCreateFields in a single CREATE TABLE batch. The lookup methods
' resolve header names, detail names and block ids from tab_mc_blqs, and the rename methods call a
' lookup first, then run sp_rename on the name it returned. Statements run against the
' ConnectionString property, which the constructor fills from [GLOBAL].CONFIG. Most methods write
' any failure to the console and rethrow it as a new Exception whose message starts with a method
' label.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBOOK.DataLayer
    ''' <summary>
    ''' Holds a single piece of state, ConnectionString, which every instance method below passes to
    ''' SqlHelper. The exceptions are the transaction overload of GetHeaderTableName and the
    ''' name-based GetHeaderTableName, which falls back to the global connection string.
    ''' </summary>
    Public Class CLS_MAESTRA

        ''' <summary>
        ''' Fixed header columns that every header table starts with. CVE_ENC is the identity
        ''' primary key, FHA_ALTA defaults to the insert time, NUMDOCPADRE and BLQPADRE default to
        ''' 0, and CONT_ENC defaults to 1. There is no trailing comma, so callers add ",&lt;extra
        ''' columns&gt;" only when they have extra columns.
        ''' </summary>
        Public Const sqlEncCreateFields As String = "CVE_ENC numeric(9) IDENTITY PRIMARY KEY, " & "CVE_BLOQ numeric(9), " & "NUM_DOC numeric(9), " & "FHA_ALTA datetime DEFAULT (getdate()), " & "FHA_CAMBIO datetime, " & "USUARIO nvarchar(50), " & "ULTIMOUSR nvarchar(50), " & "ACTUALIZADO bit, " & "NUMDOCPADRE numeric(9) DEFAULT (0), " & "BLQPADRE numeric(9) DEFAULT (0), " &
                "CONT_ENC int DEFAULT (1) "
        ''' <summary>
        ''' Fixed detail columns, with idDet as the identity primary key. Like the header set, it
        ''' has no trailing comma, so CreateTabDet and CreateBookTablesOnlyFixedFields can use it on
        ''' its own or prefix extra columns with a comma.
        ''' </summary>
        Public Const sqlDetCreateFields As String =
                    "idDet numeric(9) IDENTITY PRIMARY KEY, " &
                    "CVE_BLOQ numeric(9), " &
                    "CVE_ENC numeric(9), " &
                    "NUM_DOC numeric(9), " &
                    "FHA_ALTA datetime DEFAULT (getdate()), " &
                    "FHA_CAMBIO datetime, " &
                    "ACTUALIZADO bit, " &
                    "USUARIO char(20), " &
                    "CONT_DET int DEFAULT (1)"
        ''' <summary>
        ''' Stays Nothing unless the constructor finds a non-empty configured value or a caller sets
        ''' it. Most methods pass it straight to SqlHelper without checking it first.
        ''' </summary>
        Public Property ConnectionString() As String

        ''' <summary>
        ''' Copies the system connection string only when both the CONFIG object and its string are
        ''' present. Otherwise ConnectionString keeps its default, so callers in that case must
        ''' assign the property before calling any data method.
        ''' </summary>
        Public Sub New()
            If [GLOBAL].CONFIG IsNot Nothing Then
                If Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                    ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
                End If
            End If
        End Sub

        ''' <summary>
        ''' Brackets each dot-separated part of a name so it can go into DDL as an identifier. Any
        ''' "]" inside a part is doubled. For example, "dbo.my]tab" becomes "[dbo].[my]]tab]". A
        ''' Nothing name is treated as an empty string.
        ''' </summary>
        Private Shared Function QuoteIdentifier(ByVal name As String) As String
            Dim parts As String() = If(name, String.Empty).Split("."c)
            For i As Integer = 0 To parts.Length - 1
                parts(i) = "[" & parts(i).Replace("]", "]]") & "]"
            Next
            Return String.Join(".", parts)
        End Function

        ''' <summary>
        ''' Converts the scalar returned by a CREATE TABLE batch into an Integer. Nothing or DBNull
        ''' gives 0. Any other value goes through CInt, so a value outside the Int32 range throws an
        ''' OverflowException.
        ''' </summary>
        Private Shared Function ToIdentity(ByVal value As Object) As Integer
            If value Is Nothing OrElse IsDBNull(value) Then Return 0
            Return CInt(value)
        End Function

        ''' <summary>
        ''' Creates a header table named TableName. The fixed sqlEncCreateFields columns come first,
        ''' followed by one column for each field of document cve_doc whose type code is mapped in
        ''' the Select Case below. The return value is the batch's SCOPE_IDENTITY() result passed
        ''' through ToIdentity.
        ''' </summary>
        Public Function CreateTabEnc(ByVal TableName As String, ByVal cve_doc As Integer) As Integer
            Try
                ' Both validation throws below are inside the Try block, so callers see them
                ' wrapped with the "SysCatalogDAO.CreateTabEnc:" prefix, not as bare messages.
                If Not String.IsNullOrEmpty(TableName) Then
                    Dim sqlTemp As String = String.Empty
                    ' The metadata query embeds cve_doc directly into the SQL text. Requiring a
                    ' value greater than 0 keeps the query from running for a missing or negative
                    ' document key.
                    If cve_doc > 0 Then
                        Dim dtDefKey As DataTable
                        ' The query has three UNION ALL parts. The first returns the document's
                        ' own fields, excluding CVE_CAMPO 1 and keeping only CVE_TIP_ARC 1, with
                        ' types from TAB_TD_COMP. The second returns catalog-backed fields tied to
                        ' the related document flagged ultimo='True' in tab_tr_docs_rel_en, with
                        ' type codes from TAB_RC_CAT_COMP. The third is a single synthetic row
                        ' whose CVE_TIP_COMP is the text 'null'. Each part also computes an
                        ' opt_CREATE constraint string.
                        dtDefKey = SqlHelper.ExecuteDatatable("SELECT A.CVE_CAMPO,B.CVE_TIP_COMP,B.LNG_COMP,A.LLAVE,A.DES_CAMPO,A.COMP_NOM," &
                                                                "CASE " &
                                                                    "WHEN A.CVE_TIP_OBJ=1 AND A.CVE_TIP_ARC=1 AND (B.CVE_TIP_COMP=1 OR B.CVE_TIP_COMP=0) THEN " &
                                                                    "'CONSTRAINT PK_' + (SELECT COMP_NOM from tab_td_elem WHERE CVE_CAMPO=1 AND CVE_DOC=" & cve_doc & ") + '_' + A.COMP_NOM + ' PRIMARY KEY'  " &
                                                                    "WHEN A.CVE_TIP_OBJ=1 AND A.CVE_TIP_ARC=1 AND (B.CVE_TIP_COMP=2 OR B.CVE_TIP_COMP=7) AND B.LNG_COMP>0 THEN " &
                                                                        "'DEFAULT 0' " &
                                                                    "WHEN A.CVE_TIP_OBJ=1 AND A.CVE_TIP_ARC=2 THEN " &
                                                                        "'' " &
                                                                "END as opt_CREATE " &
                                                                "FROM TAB_TD_ELEM A INNER JOIN TAB_TD_COMP B ON A.CVE_CAMPO=B.CVE_CAMPO AND A.CVE_DOC=B.CVE_DOC INNER JOIN TAB_MC_DOCS C ON C.CVE_DOC=A.CVE_DOC AND C.CVE_DOC=B.CVE_DOC " &
                                                                "WHERE A.CVE_CAMPO<>1 AND " &
                                                                "A.CVE_DOC=" & cve_doc & " AND " &
                                                                "A.CVE_DOC=B.CVE_DOC AND A.CVE_DOC=C.CVE_DOC AND (A.CVE_TIP_ARC=1) " &
                                                                " UNION ALL " &
                                                                "SELECT B.CVE_CAMPO,c.CVE_TIP_COMP,c.LNG_COMP,d.LLAVE,d.DES_CAMPO,a.COMP_NOM,CASE WHEN c.CVE_TIP_COMP IN (9) AND a.cve_tip_arc=1 THEN " &
                                                                "'CONSTRAINT REF ' + " &
                                                                    "'FOREIGN KEY (' + ' (' + b.comp_nom + ') '" &
                                                                    "+ 'REFERENCES ' + " &
                                                                    "    CASE WHEN c.TAB_REFER_N1 in ( select 'tab_md_' + NOM_COMP from tab_tr_campos_dependientes where COMP_DEP in (Select cve_campo from tab_tr_docs_rel_en where cve_doc=" & cve_doc & " and ultimo = 'true') ) " &
                                                    "   THEN (Select 'tab_md_' + NOM_COMP + '_' + (select cast (valor as nvarchar(5)) from tab_tr_docs_rel_en where ultimo='True' and cve_doc=" & cve_doc & " and CAMPO_DEP=c.cve_campo) from tab_tr_campos_dependientes where COMP_DEP in (Select cve_campo from tab_tr_docs_rel_en where cve_doc=" & cve_doc & ") and CVE_CAMPO=(select COMP_DEP from tab_tr_campos_dependientes where COMP_DEP in (Select cve_campo from tab_tr_docs_rel_en where cve_doc=" & cve_doc & " and ultimo='True'))) " &
                                                    " ELSE isnull('tab_md_' + (Select NOM_COMP from TAB_TD_ELEM where CVE_CAMPO=c.TAB_REFER_N1), '') " &
                                                                    " END " &
                                                                    "ELSE '' " &
                                                                "END as opt_CREATE " &
                                                                "FROM tab_td_elem a inner join tab_td_comp b on a.cve_campo=b.cve_campo and a.cve_doc=b.cve_doc inner join tab_rc_cat_comp c on b.TAB_CAT_COMP=c.CVE_COMP inner join TAB_TD_ELEM d on c.TAB_REFER_N1=d.cve_campo " &
                                                                "WHERE a.cve_doc=" & cve_doc & "  and a.CVE_DOC_REL=(select valor from tab_tr_docs_rel_en where cve_doc=" & cve_doc & " and ultimo='True') " &
                                                                "Union all " &
                                                                "SELECT 0 AS CVE_CAMPO,'null' AS CVE_TIP_COMP,0 as LNG_COMP,'0' AS LLAVE,'null' AS DES_CAMPO,'null' AS COMP_NOM, " &
                                                                "'CONSTRAINT ' + " &
                                                                    "CASE WHEN (select count(*) from tab_tr_docs_rel_en where ultimo='True' and cve_doc=" & cve_doc & ")=1 " &
                                                    "    THEN 'REF ' + (Select 'tab_md_' + NOM_COMP from TAB_TD_ELEM where valor=cve_campo and cve_doc=" & cve_doc & ") + ' FOREIGN KEY (' + " &
                                                                        "( " &
                                                                            "SELECT top 1 LEFT(b.NOM_COMP,29) from TAB_TD_ELEM a INNER JOIN TAB_TD_COMP b ON a.CVE_CAMPO=b.cve_campo INNER JOIN TAB_RC_CAT_COMP c ON b.TAB_CAT_COMP=c.CVE_COMP " &
                                                                                "WHERE a.cve_doc=" & cve_doc & " and a.cve_campo=(SELECT COMP_DEP FROM TAB_TR_CAMPOS_DEPENDIENTES where CVE_CAMPO=(SELECT COMP_DEP FROM TAB_TR_CAMPOS_DEPENDIENTES where CVE_CAMPO=(SELECT COMP_DEP FROM TAB_TR_CAMPOS_DEPENDIENTES where CVE_CAMPO=(SELECT COMP_DEP FROM TAB_TR_CAMPOS_DEPENDIENTES where CVE_CAMPO=(Select comp_dep from TAB_TR_CAMPOS_DEPENDIENTES where CVE_CAMPO IN (Select valor from tab_tr_docs_rel_en where cve_doc in (Select cve_doc from TAB_TR_CAMPOS_DEPENDIENTES where CVE_CAMPO in (select valor from TAB_TR_DOCS_REL_EN where cve_doc=" & cve_doc & ")) and ultimo='True')))))) " &
                                                                                "and c.LNG_COMP>0 " &
                                                                        ") +')' " &
                                                    "    WHEN (select count(*) from tab_tr_docs_rel_en where ultimo='True' and cve_doc=" & cve_doc & ")>1 " &
                                                    "       THEN " &
                                                                                "( " &
                                                                                    "(SELECT top 1 'REF ' + LEFT(b.NOM_COMP,29) from TAB_TD_ELEM a INNER JOIN TAB_TD_COMP b ON a.CVE_CAMPO=b.cve_campo INNER JOIN TAB_RC_CAT_COMP c ON b.TAB_CAT_COMP=c.CVE_COMP " &
                                                                                        "WHERE a.cve_doc=" & cve_doc & " and a.cve_campo=(SELECT comp_dep FROM tab_tr_campos_dependientes where CVE_CAMPO=(SELECT COMP_DEP FROM TAB_TR_CAMPOS_DEPENDIENTES where CVE_CAMPO=(SELECT COMP_DEP FROM TAB_TR_CAMPOS_DEPENDIENTES where CVE_CAMPO=(SELECT COMP_DEP FROM TAB_TR_CAMPOS_DEPENDIENTES where CVE_CAMPO=(Select comp_dep from TAB_TR_CAMPOS_DEPENDIENTES where CVE_CAMPO IN (Select valor from tab_tr_docs_rel_en where cve_doc in (Select cve_doc from TAB_TR_CAMPOS_DEPENDIENTES where CVE_CAMPO in (select valor from TAB_TR_DOCS_REL_EN where cve_doc=" & cve_doc & ")) and ultimo='True'))))))  and c.LNG_COMP>0 )+ '(' + " &
                                                                                    "( " &
                                                                                        "SELECT top 1 LEFT(b.NOM_COMP,29) from TAB_TD_ELEM a INNER JOIN TAB_TD_COMP b ON a.CVE_CAMPO=b.cve_campo INNER JOIN TAB_RC_CAT_COMP c ON b.TAB_CAT_COMP=c.CVE_COMP " &
                                                                                        "WHERE a.cve_doc=" & cve_doc & " and a.cve_campo=(SELECT COMP_DEP FROM TAB_TR_CAMPOS_DEPENDIENTES where CVE_CAMPO=(SELECT COMP_DEP FROM TAB_TR_CAMPOS_DEPENDIENTES where CVE_CAMPO=(SELECT COMP_DEP FROM TAB_TR_CAMPOS_DEPENDIENTES where CVE_CAMPO=(SELECT COMP_DEP FROM TAB_TR_CAMPOS_DEPENDIENTES where CVE_CAMPO=(Select comp_dep from TAB_TR_CAMPOS_DEPENDIENTES where CVE_CAMPO IN (Select valor from tab_tr_docs_rel_en where cve_doc in (Select cve_doc from TAB_TR_CAMPOS_DEPENDIENTES where CVE_CAMPO in (select valor from TAB_TR_DOCS_REL_EN where cve_doc=" & cve_doc & ")) and ultimo='True'))))))  and c.llave!='S' and c.LNG_COMP>0 " &
                                                                                    ")+')' " &
                                                                                ") " &
                                                                "ELSE '' " &
                                                                "END AS opt_CREATE", ConnectionString
                        )

                        ' ********************************************************************************
                        If dtDefKey IsNot Nothing Then
                            ' An empty result leaves sqlTemp empty, so the table gets only the
                            ' fixed header columns.
                            If dtDefKey.Rows.Count > 0 Then
                                ' Each row adds at most one column definition. The first
                                ' definition is added bare and every later one gets a leading
                                ' comma, so sqlTemp never starts with a comma. Rows whose code is
                                ' outside 0, 1, 2, 3, 5 and 7, such as the catalog code 9 or the
                                ' synthetic 'null' row, match no Case and add nothing.
                                For Each row As DataRow In dtDefKey.Rows
                                    ' The code is read as trimmed text. A numeric 2 from
                                    ' TAB_TD_COMP and a string "2" therefore both reach the same
                                    ' Case.
                                    Dim cTipal As String = row("CVE_TIP_COMP").ToString().Trim().ToUpper
                                    Select Case cTipal
                                        ' Code 0 appends only the quoted field name, with no data
                                        ' type after it.
                                        Case "0"
                                            sqlTemp &= IIf(sqlTemp.Trim() = String.Empty, String.Format("{0}", QuoteIdentifier(row("COMP_NOM").ToString.Trim)), String.Format(",{0}", QuoteIdentifier(row("COMP_NOM").ToString.Trim)))
                                        ' Codes 1 and 2 become varchar sized by LNG_COMP, and any
                                        ' length above 4000 switches to varchar(max). For example,
                                        ' LNG_COMP 60 gives "[Nombre] varchar(60)", and LNG_COMP
                                        ' 5000 gives "[Nombre] varchar(max)".
                                        Case "1", "2"
                                            sqlTemp &= IIf(sqlTemp.Trim() = String.Empty, String.Format("{0} varchar({1})", QuoteIdentifier(row("COMP_NOM").ToString.Trim), If(row("LNG_COMP") > 4000, "max", row("LNG_COMP").ToString.Trim)), String.Format(",{0} varchar({1})", QuoteIdentifier(row("COMP_NOM").ToString.Trim), If(row("LNG_COMP") > 4000, "max", row("LNG_COMP").ToString.Trim)))
                                        ' Code 3 always becomes varchar(8), whatever LNG_COMP
                                        ' says.
                                        Case "3"
                                            sqlTemp &= IIf(sqlTemp.Trim() = String.Empty, String.Format("{0} varchar(8)", QuoteIdentifier(row("COMP_NOM").ToString.Trim)), String.Format(",{0} varchar(8)", QuoteIdentifier(row("COMP_NOM").ToString.Trim)))
                                        ' Code 5 becomes a single-character nvarchar(1) column.
                                        Case "5"
                                            sqlTemp &= IIf(sqlTemp.Trim() = String.Empty, String.Format("{0} nvarchar(1)", QuoteIdentifier(row("COMP_NOM").ToString.Trim)), String.Format(",{0} nvarchar(1)", QuoteIdentifier(row("COMP_NOM").ToString.Trim)))
                                        ' Code 7 becomes a bit column.
                                        Case "7"
                                            sqlTemp &= IIf(sqlTemp.Trim() = String.Empty, String.Format("{0} bit", QuoteIdentifier(row("COMP_NOM").ToString.Trim)), String.Format(",{0} bit", QuoteIdentifier(row("COMP_NOM").ToString.Trim)))
                                    End Select
                                Next
                            End If
                        End If
                        ' Runs CREATE TABLE and SELECT SCOPE_IDENTITY() together in one scalar
                        ' call. The comma before sqlTemp is added only when there are extra
                        ' columns. For example, TableName "tab_x" with one code-1 field "Nombre"
                        ' of length 60 gives "CREATE TABLE [tab_x] (CVE_ENC numeric(9) IDENTITY
                        ' PRIMARY KEY, ... CONT_ENC int DEFAULT (1) ,[Nombre] varchar(60));SELECT
                        ' SCOPE_IDENTITY();".
                        Dim NewTableId As Integer = ToIdentity(SqlHelper.ExecuteScalar(String.Format("CREATE TABLE {0} ({1}{2});SELECT SCOPE_IDENTITY();", QuoteIdentifier(TableName), sqlEncCreateFields _
                                                                                      , IIf(sqlTemp.Trim() <> String.Empty, "," & sqlTemp, String.Empty)), ConnectionString))


                        Return NewTableId
                    Else
                        ' Thrown for a cve_doc of zero or below. The message says the document Id
                        ' cannot be less than or equal to zero.
                        Throw New Exception("El Id del Documento no puede ser menor o igual a cero.")
                    End If
                Else
                    ' Thrown for a null or empty TableName. The message says the table name cannot
                    ' be empty.
                    Throw New Exception("El nombre de la tabla no puede ser vacío.")
                End If
            Catch ex As Exception
                ' Only the message text is carried into the new exception, prefixed with
                ' "SysCatalogDAO.CreateTabEnc:". The original exception object is not attached.
                Dim Message As String = String.Format("SysCatalogDAO.CreateTabEnc:{0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Function

        '+++++++++++++++++++++++++++++++++++++++++++++++
        '++++   Crear un libro
        '++++++++++++++++++++++++++++++++++++++++++++++++++
        Public Function CreateBookTablesOnlyFixedFields(ByVal BookId As Integer) As Boolean
            ' Creates the two fixed-column tables for a book without reading any field metadata.
            ' For example, BookId 7 produces tab_mc_docs_7 from sqlEncCreateFields and
            ' tab_movdocs_7 from sqlDetCreateFields. The two tables are created by separate calls
            ' in that order, so if the second call fails, the header table already exists. The
            ' method returns True when both calls complete and otherwise rethrows.
            Try
                'Codigo nuevo para introducir campos fijos cuando el usuario no tenga datos el libro.
                Dim Tab_mc_docs_Id As Integer = ToIdentity(SQLDisconectedSchema.ExecuteScalar(String.Format("CREATE TABLE tab_mc_docs_{0} ({1});SELECT SCOPE_IDENTITY();", BookId, sqlEncCreateFields), ConnectionString))
                'End Code
                Dim Tab_movdocs_Id As Integer = ToIdentity(SQLDisconectedSchema.ExecuteScalar(String.Format("CREATE TABLE tab_movdocs_{0} ({1});SELECT SCOPE_IDENTITY();", BookId, sqlDetCreateFields), ConnectionString))

                'End : Code
                Return True
            Catch ex As Exception
                ' Failures from either CREATE are reported under the
                ' "SysCatalogDAO.CreateBookTables:" prefix, with the message text only.
                Dim Message As String = String.Format("SysCatalogDAO.CreateBookTables:{0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Function


        ''' <summary>
        ''' Works like CreateTabEnc but for a detail table. It starts from sqlDetCreateFields, and
        ''' its metadata query keeps fields with CVE_TIP_ARC 1 or 3 instead of 1 alone. sqlTemp is
        ''' declared before the Try block but is only used inside it.
        ''' </summary>
        Public Function CreateTabDet(ByVal TableName As String, ByVal cve_doc As Integer) As Integer
            Dim sqlTemp As String = String.Empty
            Try
                ' Same validation order as CreateTabEnc: an empty name is rejected before the
                ' document key is checked, and both exceptions are rewrapped by the Catch below.
                If Not String.IsNullOrEmpty(TableName) Then
                    If cve_doc > 0 Then
                        Dim dtDefKey As DataTable
                        ' Has the same three UNION ALL parts as the header query. Here the catalog
                        ' part builds "FOREIGN KEY REFERENCES ref_..." text from NOM_COMP, with
                        ' quotes and hyphens stripped and the result cut to 20 characters. The
                        ' synthetic row uses a "REF_" prefix. In the second part of the synthetic
                        ' row's CASE, the inner lookup adds c.LLAVE<>'S'.
                        dtDefKey = SqlHelper.ExecuteDatatable("SELECT A.CVE_CAMPO,B.CVE_TIP_COMP,B.LNG_COMP,A.LLAVE,A.DES_CAMPO,A.COMP_NOM," &
                                                                "CASE " &
                                                                    "WHEN A.CVE_TIP_OBJ=1 AND A.CVE_TIP_ARC=1 AND (B.CVE_TIP_COMP=1 OR B.CVE_TIP_COMP=0) THEN " &
                                                                        "'CONSTRAINT PK_' + " & "(SELECT COMP_NOM from tab_td_elem WHERE CVE_CAMPO=1 AND CVE_DOC=" & cve_doc & ")" & " + '_' + A.COMP_NOM + ' PRIMARY KEY'  " &
                                                                    "WHEN A.CVE_TIP_OBJ=1 AND A.CVE_TIP_ARC=1 AND (B.CVE_TIP_COMP=2 OR B.CVE_TIP_COMP=7) AND B.LNG_COMP>0 THEN " &
                                                                        "'DEFAULT 0' " &
                                                                    "WHEN A.CVE_TIP_OBJ=1 AND A.CVE_TIP_ARC=2 THEN " &
                                                                        "'' " &
                                                                "END as opt_CREATE " &
                                                                "FROM TAB_TD_ELEM A INNER JOIN TAB_TD_COMP B ON A.CVE_CAMPO=B.CVE_CAMPO AND A.CVE_DOC=B.CVE_DOC INNER JOIN TAB_MC_DOCS C ON C.CVE_DOC=A.CVE_DOC AND C.CVE_DOC=B.CVE_DOC " &
                                                                "WHERE A.CVE_CAMPO<>1 AND " &
                                                                "A.CVE_DOC=" & cve_doc & " AND " &
                                                                "A.CVE_DOC=B.CVE_DOC AND A.CVE_DOC=C.CVE_DOC AND (A.CVE_TIP_ARC=1 OR A.CVE_TIP_ARC=3) " &
                                                                "UNION ALL " &
                                                                "SELECT B.CVE_CAMPO,c.CVE_TIP_COMP,c.LNG_COMP,d.LLAVE,d.DES_CAMPO,a.COMP_NOM,CASE WHEN c.CVE_TIP_COMP IN (9) AND a.cve_tip_arc=1 THEN " &
                                                                                          "'FOREIGN KEY REFERENCES  ref_' + LEFT(REPLACE(REPLACE(b.NOM_COMP ,'''',''),'-',''),20) " &
                                                                                                  "+ '(cve_campo) ' + " &
                                                                                                  "CASE WHEN c.TAB_REFER_N1 in (select 'tab_md_' + NOM_COMP from tab_tr_campos_dependientes where COMP_DEP in (Select cve_campo from tab_tr_docs_rel_en where cve_doc=" & cve_doc & " and ultimo='True') ) " &
                                                                "    THEN (Select REPLACE(REPLACE(CVE_CAMPO + '_' + (select cast (valor as nvarchar(5)) from tab_tr_docs_rel_en where ultimo='True' and cve_doc=" & cve_doc & " and CAMPO_DEP=c.cve_campo),'''',''),'-','') from  tab_tr_campos_dependientes where COMP_DEP in (Select cve_campo from tab_tr_docs_rel_en where cve_doc=" & cve_doc & ") and CVE_CAMPO=(select COMP_DEP from tab_tr_campos_dependientes where COMP_DEP in (Select cve_campo from tab_tr_docs_rel_en where cve_doc=" & cve_doc & " and ultimo='True'))) " & "" &
                                                                    " ELSE LEFT(REPLACE(REPLACE(c.TAB_REFER_N1 ,'''',''),'-',''),20) " & "" &
                                                                "END + '(cve_campo) ' " &
                                                                   "ELSE '' " &
                                                                "END as opt_CREATE " &
                                                            "FROM tab_td_elem a inner join tab_td_comp b on a.cve_campo=b.cve_campo and a.cve_doc=b.cve_doc inner join tab_rc_cat_comp c on b.TAB_CAT_COMP=c.CVE_COMP inner join TAB_TD_ELEM d on c.TAB_REFER_N1=d.cve_campo " &
                                                                "WHERE a.cve_doc=" & cve_doc & " and a.CVE_DOC_REL=(select valor from tab_tr_docs_rel_en where cve_doc=" & cve_doc & " and ultimo='True') " &
                                                                "Union all " &
                                                                "SELECT 0 AS CVE_CAMPO,'null' AS CVE_TIP_COMP,0 as LNG_COMP,'0' AS LLAVE,'null' AS DES_CAMPO,'null' AS COMP_NOM, " &
                                                                "'CONSTRAINT ' + " &
                                                                "CASE WHEN (select count(*) from tab_tr_docs_rel_en where ultimo='True' and cve_doc=" & cve_doc & ")=1 " &
                                                   "  THEN 'REF_' + " & "(Select NOM_COMP FROM TAB_TD_ELEM WHERE valor=cve_campo and cve_doc=" & cve_doc & ")" & " + ' FOREIGN KEY (' + " &
                                                                        "( " &
                                                                            "SELECT top 1 LEFT(b.NOM_COMP,29) from TAB_TD_ELEM a INNER JOIN TAB_TD_COMP b ON a.CVE_CAMPO=b.cve_campo INNER JOIN TAB_RC_CAT_COMP c ON b.TAB_CAT_COMP=c.CVE_COMP " &
                                                                                "WHERE a.cve_doc=" & cve_doc & " and a.cve_campo=(SELECT COMP_DEP FROM TAB_TR_CAMPOS_DEPENDIENTES where CVE_CAMPO=(SELECT COMP_DEP FROM TAB_TR_CAMPOS_DEPENDIENTES where CVE_CAMPO=(SELECT COMP_DEP FROM TAB_TR_CAMPOS_DEPENDIENTES where CVE_CAMPO=(SELECT COMP_DEP FROM TAB_TR_CAMPOS_DEPENDIENTES where CVE_CAMPO=(Select comp_dep from TAB_TR_CAMPOS_DEPENDIENTES where CVE_CAMPO IN (Select valor from tab_tr_docs_rel_en where cve_doc in (Select cve_doc from TAB_TR_CAMPOS_DEPENDIENTES where CVE_CAMPO in (select valor from TAB_TR_DOCS_REL_EN where cve_doc=" & cve_doc & ")) and ultimo='True')))))) " &
                                                                                "and c.LNG_COMP>0 " &
                                                                        ") +')' " &
                                                                "WHEN (select count(*) from tab_tr_docs_rel_en where ultimo='True' and cve_doc=" & cve_doc & ")>1 " &
                                                                "    THEN" &
                                                                " ( " &
                                                                    "(SELECT top 1 'REF_' + LEFT(b.NOM_COMP,29) from TAB_TD_ELEM a INNER JOIN TAB_TD_COMP b ON a.CVE_CAMPO=b.cve_campo INNER JOIN TAB_RC_CAT_COMP c ON b.TAB_CAT_COMP=c.CVE_COMP " &
                                                                        "WHERE a.cve_doc=" & cve_doc & " and a.cve_campo=(SELECT comp_dep FROM tab_tr_campos_dependientes where CVE_CAMPO=(SELECT COMP_DEP FROM TAB_TR_CAMPOS_DEPENDIENTES where CVE_CAMPO=(SELECT COMP_DEP FROM TAB_TR_CAMPOS_DEPENDIENTES where CVE_CAMPO=(SELECT COMP_DEP FROM TAB_TR_CAMPOS_DEPENDIENTES where CVE_CAMPO=(Select comp_dep from TAB_TR_CAMPOS_DEPENDIENTES where CVE_CAMPO IN (Select valor from tab_tr_docs_rel_en where cve_doc in (Select cve_doc from TAB_TR_CAMPOS_DEPENDIENTES where CVE_CAMPO in (select valor from TAB_TR_DOCS_REL_EN where cve_doc=" & cve_doc & ")) and ultimo='True'))))))  and c.LNG_COMP>0) " &
                                                                            "+ '(' + " &
                                                                                  "( " &
                                                                                         "SELECT top 1 LEFT(b.NOM_COMP,29) from TAB_TD_ELEM a INNER JOIN TAB_TD_COMP b ON a.CVE_CAMPO=b.cve_campo INNER JOIN TAB_RC_CAT_COMP c ON b.TAB_CAT_COMP=c.CVE_COMP " &
                                                                                            "WHERE a.cve_doc=" & cve_doc & " AND c.LLAVE<>'S' and a.cve_campo=(SELECT COMP_DEP FROM TAB_TR_CAMPOS_DEPENDIENTES where CVE_CAMPO=(SELECT COMP_DEP FROM TAB_TR_CAMPOS_DEPENDIENTES where CVE_CAMPO=(SELECT COMP_DEP FROM TAB_TR_CAMPOS_DEPENDIENTES where CVE_CAMPO=(SELECT COMP_DEP FROM TAB_TR_CAMPOS_DEPENDIENTES where CVE_CAMPO=(Select comp_dep from TAB_TR_CAMPOS_DEPENDIENTES where CVE_CAMPO IN (Select valor from tab_tr_docs_rel_en where cve_doc in (Select cve_doc from TAB_TR_CAMPOS_DEPENDIENTES where CVE_CAMPO in (select valor from TAB_TR_DOCS_REL_EN where cve_doc=" & cve_doc & ")) and ultimo='True')))))) " &
                                                                                    ") " &
                                                                        "+')' " &
                                                                    ") " &
                                                                "ELSE ''END" &
                                                                " AS opt_CREATE", ConnectionString
                                                            )

                        ' ********************************************************************************
                        If dtDefKey IsNot Nothing Then
                            ' With no metadata rows, the detail table is created with the fixed
                            ' detail columns only.
                            If dtDefKey.Rows.Count > 0 Then
                                ' Uses the same type mapping as the header loop. Only the
                                ' comma-prefixed branch is written with string concatenation
                                ' instead of String.Format, and the output is identical.
                                For Each row As DataRow In dtDefKey.Rows
                                    ' Trimmed text of the type code. The numeric and string forms
                                    ' of the same code select the same Case.
                                    Dim cTipal As String = row("CVE_TIP_COMP").ToString().Trim().ToUpper
                                    Select Case cTipal
                                        ' Code 0 adds the quoted name alone, with no type.
                                        Case "0"
                                            sqlTemp &= IIf(sqlTemp.Trim() = String.Empty, String.Format("{0}", QuoteIdentifier(row("COMP_NOM").ToString.Trim)), "," & QuoteIdentifier(row("COMP_NOM").ToString.Trim) & "")
                                        ' Codes 1 and 2 become varchar(LNG_COMP), or varchar(max)
                                        ' when LNG_COMP is above 4000. For example, LNG_COMP 4001
                                        ' gives varchar(max) and LNG_COMP 4000 gives
                                        ' varchar(4000).
                                        Case "1", "2"
                                            sqlTemp &= IIf(sqlTemp.Trim() = String.Empty, String.Format("{0} varchar({1})", QuoteIdentifier(row("COMP_NOM").ToString.Trim), If(row("LNG_COMP") > 4000, "max", row("LNG_COMP").ToString.Trim)), "," & QuoteIdentifier(row("COMP_NOM").ToString.Trim) & " varchar(" & If(row("LNG_COMP") > 4000, "max", row("LNG_COMP").ToString.Trim) & ")")
                                        ' Code 3 always becomes varchar(8).
                                        Case "3"
                                            sqlTemp &= IIf(sqlTemp.Trim() = String.Empty, String.Format("{0} varchar(8)", QuoteIdentifier(row("COMP_NOM").ToString.Trim)), "," & QuoteIdentifier(row("COMP_NOM").ToString.Trim) & " varchar(8)")
                                        ' Code 5 becomes nvarchar(1).
                                        Case "5"
                                            sqlTemp &= IIf(sqlTemp.Trim() = String.Empty, String.Format("{0} nvarchar(1)", QuoteIdentifier(row("COMP_NOM").ToString.Trim)), "," & QuoteIdentifier(row("COMP_NOM").ToString.Trim) & " nvarchar(1)")
                                        ' Code 7 becomes bit.
                                        Case "7"
                                            sqlTemp &= IIf(sqlTemp.Trim() = String.Empty, String.Format("{0} bit", QuoteIdentifier(row("COMP_NOM").ToString.Trim)), "," & QuoteIdentifier(row("COMP_NOM").ToString.Trim) & " bit")
                                    End Select
                                Next
                            End If
                        End If
                        ' Runs one batch that creates the table and then selects SCOPE_IDENTITY().
                        ' A NULL result comes back as 0 through ToIdentity.
                        Dim NewTableId As Integer = ToIdentity(SqlHelper.ExecuteScalar(String.Format("CREATE TABLE {0} ({1}{2});SELECT SCOPE_IDENTITY();", QuoteIdentifier(TableName), sqlDetCreateFields _
                                                                                      , IIf(sqlTemp.Trim() <> String.Empty, "," & sqlTemp, String.Empty)), ConnectionString))



                        Return NewTableId
                    Else
                        ' Thrown for a cve_doc of zero or below, and rewrapped with the
                        ' CreateTabDet prefix.
                        Throw New Exception("El Id del Documento no puede ser menor o igual a cero.")
                    End If
                Else
                    ' Thrown for a null or empty TableName, before any SQL runs.
                    Throw New Exception("El nombre de la tabla no puede ser vacío.")
                End If
            Catch ex As Exception
                ' Only the message text is kept, prefixed with "SysCatalogDAO.CreateTabDet:".
                Dim Message As String = String.Format("SysCatalogDAO.CreateTabDet:{0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Function

        ''' <summary>
        ''' Returns the CVE_BLOQ of the tab_mc_blqs row whose NOM_BLQ exactly equals TableName.
        ''' Single quotes are doubled so that a name like O'Hara stays inside the literal.
        ''' </summary>
        Public Function GetBookIdbyTableName(ByVal TableName As String) As Integer
            Try
                If Not String.IsNullOrEmpty(TableName) Then
                    ' CInt converts the scalar directly. A NULL CVE_BLOQ would fail the conversion
                    ' and surface through the Catch.
                    Dim ResultObj As Integer = CInt(SqlHelper.ExecuteScalar(String.Format("SELECT CVE_BLOQ FROM tab_mc_blqs WHERE NOM_BLQ='{0}'", TableName.Replace("'", "''")), ConnectionString))
                    Return ResultObj
                Else
                    Throw New Exception("El nombre de la tabla no puede ser vacío.")
                End If
            Catch ex As Exception
                ' Failures here are reported with the label shown in the format string.
                Dim Message As String = String.Format("SysCatalogDAO.CreateTabDet:{0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Function

        ''' <summary>
        ''' Finds a header table name by partial match: the first NOM_BLQ containing BookName
        ''' anywhere. For example, "Ventas" would match "tab_Ventas_2". There is no ORDER BY, so
        ''' when several names match, the row returned is not fixed. Percent signs and underscores
        ''' in BookName still act as LIKE wildcards, because only quotes are escaped.
        ''' </summary>
        Public Function GetHeaderTableName(ByVal BookName As String) As String
            Dim sqlQuery As String
            Dim ResultObj As String = String.Empty
            Try
                If Not String.IsNullOrEmpty(BookName) Then
                    sqlQuery = String.Format("SELECT top 1 NOM_BLQ FROM tab_mc_blqs WHERE NOM_BLQ like '%{0}%'", BookName.Replace("'", "''"))
                    ' Falls back to the global system connection string when this instance has
                    ' none. Unlike most methods here, it can work before ConnectionString is
                    ' assigned.
                    If Not String.IsNullOrEmpty(ConnectionString) Then
                        ResultObj = CStr(SqlHelper.ExecuteScalar(sqlQuery, ConnectionString))
                    Else
                        ResultObj = CStr(SqlHelper.ExecuteScalar(sqlQuery, [GLOBAL].CONFIG.SystemConnectionString))
                    End If
                Else
                    ' Thrown for a null or empty BookName, then rewrapped with the
                    ' "GetHeaderTableName:" prefix.
                    Throw New Exception("El nombre de la tabla no puede ser vacío.")
                End If
            Catch ex As Exception
                Dim Message As String = String.Format("GetHeaderTableName:{0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
            ' Reached only on success. Every failure path rethrows instead of returning the empty
            ' default.
            Return ResultObj
        End Function
        ''' <summary>
        ''' Runs the same partial-match lookup inside the caller's transaction through
        ''' Transaction.ExecuteScalar, so it can see changes the transaction has not yet committed.
        ''' It does not use ConnectionString at all.
        ''' </summary>
        Public Function GetHeaderTableName(ByVal BookName As String, ByVal Transaction As CLS_SqlCommandWithTransaction) As String
            Dim sqlQuery As String
            Dim ResultObj As String = String.Empty
            Try
                If Not String.IsNullOrEmpty(BookName) Then
                    sqlQuery = String.Format("SELECT top 1 NOM_BLQ FROM tab_mc_blqs WHERE NOM_BLQ like '%{0}%'", BookName.Replace("'", "''"))
                    ' The caller owns the transaction. This method neither commits nor rolls it
                    ' back, even when it rethrows.
                    ResultObj = CStr(Transaction.ExecuteScalar(sqlQuery))
                Else
                    Throw New Exception("El nombre de la tabla no puede ser vacío.")
                End If
            Catch ex As Exception
                Dim Message As String = String.Format("GetHeaderTableName:{0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
            ' Returns the first matching name. String.Empty is never returned here, because each
            ' failure path throws first.
            Return ResultObj
        End Function
        ''' <summary>
        ''' Looks up the header table name by exact block id. Both rename-by-id and
        ''' RestoreBookHeaderTableName depend on this returning Nothing or blank when no name is
        ''' found.
        ''' </summary>
        Public Function GetHeaderTableName(ByVal BookId As Integer) As String
            Try
                ' BookId is an Integer formatted into the SQL text, so no quoting is needed.
                Dim sqlQuery As String = String.Format("SELECT NOM_BLQ FROM tab_mc_blqs WHERE CVE_BLOQ={0}", BookId)
                Dim ResultObj As String = CStr(SqlHelper.ExecuteScalar(sqlQuery, ConnectionString))
                Return ResultObj
            Catch ex As Exception
                Dim Message As String = String.Format("GetHeaderTableName:{0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Function

        ''' <summary>
        ''' Returns nom_blqdet, the detail table name, for an exact NOM_BLQ match. This differs from
        ''' GetHeaderTableName(BookName), which matches with LIKE, so the same BookName can find a
        ''' header table here yet no detail row.
        ''' </summary>
        Public Function GetDetailTableName(ByVal BookName As String) As String
            Try
                If Not String.IsNullOrEmpty(BookName) Then
                    ' Single quotes in BookName are doubled before the name is placed inside the
                    ' literal.
                    Dim sqlQuery As String = String.Format("SELECT nom_blqdet FROM tab_mc_blqs WHERE  NOM_BLQ='{0}'", BookName.Replace("'", "''"))
                    Dim ResultObj As String = CStr(SqlHelper.ExecuteScalar(sqlQuery, ConnectionString))
                    Return ResultObj
                Else
                    ' The message says the book name cannot be empty. The exception is rewrapped
                    ' by the Catch below.
                    Throw New Exception("El nombre del Libro no puede ser vacío.")
                End If
            Catch ex As Exception
                Dim Message As String = String.Format("GetDetailTableName:{0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Function

        ''' <summary>
        ''' Looks up the detail table name by block id. The id is written as a quoted literal,
        ''' '{0}', and SQL Server converts it to compare it with CVE_BLOQ.
        ''' </summary>
        Public Function GetDetailTableName(ByVal BookId As Integer) As String
            Try
                Dim sqlQuery As String = String.Format("SELECT nom_blqdet FROM tab_mc_blqs WHERE CVE_BLOQ='{0}'", BookId)
                Dim ResultObj As String = CStr(SqlHelper.ExecuteScalar(sqlQuery, ConnectionString))
                Return ResultObj
            Catch ex As Exception
                Dim Message As String = String.Format("GetDetailTableName:{0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Function

        ''' <summary>
        ''' Renames the header table found for BookId to NewBookName, then renames the object called
        ''' idx_&lt;old name&gt; to idx_&lt;NewBookName&gt;. It returns False without running
        ''' anything when no name is found.
        ''' </summary>
        Public Function ChangeBookHeaderTableName(ByVal BookId As Integer, ByVal NewBookName As String) As Boolean
            Dim TablaName As String
            Try
                TablaName = GetHeaderTableName(BookId)
                ' A Nothing, empty or whitespace-only name from the lookup is treated as no table,
                ' so no rename runs.
                If Not String.IsNullOrWhiteSpace(TablaName) Then

                    ' Sends both EXEC sp_rename statements as one batch, table first and then the
                    ' idx_ object. A Nothing NewBookName becomes an empty string, and quotes in
                    ' both names are doubled so they stay inside the literals.
                    SqlHelper.ExecuteNonQuery(String.Format("EXEC sp_rename '{0}', '{1}'", TablaName.Replace("'", "''"), If(NewBookName, String.Empty).Replace("'", "''")) & String.Format("EXEC sp_rename 'idx_{0}', 'idx_{1}'", TablaName.Replace("'", "''"), If(NewBookName, String.Empty).Replace("'", "''")), ConnectionString)
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                Dim Message As String = String.Format("ChangeBookHeaderTableName:{0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Function
        ''' <summary>
        ''' Works like the id-based overload but resolves the table with
        ''' GetHeaderTableName(BookName). Because that lookup uses LIKE, the table renamed is the
        ''' first name containing BookName, not necessarily an exact match.
        ''' </summary>
        Public Function ChangeBookHeaderTableName(ByVal BookName As String, ByVal NewBookName As String) As Boolean
            Dim TablaName As String
            Try
                TablaName = GetHeaderTableName(BookName)
                If Not String.IsNullOrWhiteSpace(TablaName) Then
                    ' Uses the same two-statement rename batch as the id overload: table, then
                    ' idx_ object. If that batch fails, the exception is wrapped under the
                    ' "ChangeBookHeaderTableName:" prefix.
                    SqlHelper.ExecuteNonQuery(String.Format("EXEC sp_rename '{0}', '{1}'", TablaName.Replace("'", "''"), If(NewBookName, String.Empty).Replace("'", "''")) & String.Format("EXEC sp_rename 'idx_{0}', 'idx_{1}'", TablaName.Replace("'", "''"), If(NewBookName, String.Empty).Replace("'", "''")), ConnectionString)
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                Dim Message As String = String.Format("ChangeBookHeaderTableName:{0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Function

        ''' <summary>
        ''' Validates its inputs, reads the NOMBRE values from usuario where CVE_USR &lt; '0', and
        ''' then sets CVE_USR to NewBookId on one usuario row whose NOMBRE equals BookName.
        ''' </summary>
        Public Function ChangeBookId(ByVal BookName As String, ByVal NewBookId As Integer) As Boolean
            Dim ResultOp As Boolean = False
            Try
                ' A whitespace-only BookName is rejected just like Nothing or an empty string.
                ' NewBookId is checked only after the name passes.
                If (BookName Is Nothing OrElse (String.IsNullOrEmpty(BookName.ToString.Trim))) Then
                    Throw New Exception("El nombre del libro no puede ser vacío.")
                ElseIf NewBookId <= 0 Then
                    Throw New Exception("El nuevo identificador del libro no puede ser menor o igual a cero.")
                End If

                Dim dt As DataTable
                Dim dtFIELDS As DataRow
                Dim FieldsID As String = String.Empty
                Dim FieldsInsID As String = String.Empty


                ' The comparison is against the quoted literal '0', so SQL Server converts it to
                ' match CVE_USR's column type.
                dt = SqlHelper.ExecuteDatatable("Select NOMBRE FROM usuario where CVE_USR < '0'", ConnectionString)

                ' Recorremos las diferentes filas de la tabla
                For Each dtFIELDS In dt.Rows
                    ' A late-bound comparison of the first column against "ID".
                    If (dtFIELDS.Item(0) <> "ID") Then
                        If Not String.IsNullOrEmpty(FieldsID) Then
                            FieldsID += ","
                        End If
                        FieldsID += dtFIELDS.Item(0).ToString()

                        If Not String.IsNullOrEmpty(FieldsInsID) Then
                            FieldsInsID += ","
                        End If

                        FieldsInsID += String.Format("b.{0}", dtFIELDS.Item(0).ToString())


                    End If
                Next

                ' TOP(1) limits the update to a single row, even if several rows share the same
                ' NOMBRE. BookName has its quotes doubled, and NewBookId is written as a number.
                ' ResultOp is whatever CBool makes of the scalar returned for this statement.
                ResultOp = CBool(SqlHelper.ExecuteScalar(String.Format("UPDATE top(1) usuario set CVE_USR = {4} where NOMBRE = '{3}'", FieldsID, FieldsInsID.Replace("b.", "a."), FieldsInsID.Replace("b.", "c."), BookName.ToString().Replace("'", "''"), NewBookId.ToString()), ConnectionString))

            Catch ex As Exception
                ' Failures in validation, the read or the update are all reported under the label
                ' in this format string, with only the message text kept.
                Dim Message As String = String.Format("ChangeDocumentSCOPE_IDENTITY() :{0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
            Return ResultOp

        End Function


        ''' <summary>
        ''' Renames a book's header table to "Fld&lt;NewNameId&gt;_Tab" and adds a CVE_TSK
        ''' numeric(9) column to the book's detail table, both in one batch. It returns True only
        ''' when that batch runs. It returns False for a missing header name, a NewNameId of zero or
        ''' below, or a table that already has the target name.
        ''' </summary>
        Public Function RestoreBookHeaderTableName(ByVal BookName As String, ByVal NewNameId As Integer) As Boolean
            Dim ResultOp As Boolean = False
            Dim HeaderTableName As String = String.Empty
            Dim DetailTableName As String = String.Empty
            Try
                ' Both lookups go through new instances. Their connection strings come from
                ' [GLOBAL].CONFIG in the constructor, not from this instance's ConnectionString.
                ' The header lookup is the LIKE-based partial match, while the detail lookup needs
                ' an exact NOM_BLQ match.
                HeaderTableName = (New CLS_MAESTRA).GetHeaderTableName(BookName)
                DetailTableName = (New CLS_MAESTRA).GetDetailTableName(BookName)
                If (HeaderTableName IsNot Nothing) AndAlso (Not String.IsNullOrEmpty(HeaderTableName)) Then
                    ' A non-positive id returns False before any SQL is built.
                    If NewNameId > 0 Then
                        ' Skips the rename when the table already has the target name. For
                        ' example, NewNameId 12 with a header named "Fld12_Tab" returns False and
                        ' changes nothing.
                        If HeaderTableName = String.Format("Fld{0}_Tab", NewNameId) Then
                            ResultOp = False
                        Else
                            ' The header name goes into sp_rename as a quoted literal with its
                            ' quotes doubled, while the detail name is bracketed by
                            ' QuoteIdentifier for ALTER TABLE. Because ExecuteNonQuery is used, no
                            ' value from the trailing SELECT reaches this method.
                            SqlHelper.ExecuteNonQuery(String.Format("EXEC sp_rename '{0}', 'Fld{2}_Tab';ALTER TABLE {1} ADD CVE_TSK numeric(9);SELECT SCOPE_IDENTITY();", HeaderTableName.Replace("'", "''"), QuoteIdentifier(DetailTableName), NewNameId), ConnectionString)
                            ResultOp = True
                        End If
                    Else
                        ResultOp = False
                    End If
                Else
                    ResultOp = False
                End If
            Catch ex As Exception
                ' Unlike the other methods, this one rethrows without writing to the console, and
                ' it labels its errors "ChangeBookHeaderTableName:".
                Throw New Exception(String.Format("ChangeBookHeaderTableName:{0}", ex.Message))
            End Try
            ' Only the rename branch sets True. Every skip path leaves False.
            Return ResultOp
        End Function
    End Class
End Namespace
