' Builds in-memory schema descriptions for four tables, one function per table, each returning a
' GeneralTables.DatabaseSchemaDataTable in which every row describes one column: its field name,
' SQL type text, default text, nullability, identity flag and an optional initialization query.
' The type names and the SELECT SYSDATE FROM DUAL query are Oracle syntax. Each function names a
' new table, appends column rows in the order the columns should appear, and returns it. The
' functions share no state and can be called in any order. Being Private members of the partial
' CLS_EBOOKSTRUCT class, they are reachable only from other parts of that class.
Imports LORVAVEX.EVRERA.Data


Namespace eBook
     Partial Public Class CLS_EBOOKSTRUCT

#Region "Tables"

		''' <summary>
		''' Describes TB_GEN_CHAPTERTYPES as 24 column rows. If anything throws, the Catch block
		''' shows a message and no Return follows it, so the function yields Nothing; callers must
		''' check for that before reading Rows.
		''' </summary>
		Private Function TB_GEN_CHAPTERTYPES() As GeneralTables.DatabaseSchemaDataTable

			Try

				' The table name travels on the DataTable itself, so the rows below carry only
				' per-column data.
				Dim dt_Table = New GeneralTables.DatabaseSchemaDataTable With _
				{
				 .TableName = "TB_GEN_CHAPTERTYPES"
				}

				With dt_Table
					' NewRow creates a detached row shaped by the schema table's own columns. It
					' joins the description only when Rows.Add runs, and the order of the Rows.Add
					' calls fixes the column order.
					Dim dr As GeneralTables.DatabaseSchemaRow = .NewRow

					' Key column: in this table, AllowNull False and IsIdentity True appear
					' together on this row and on no other.
					dr.FieldName = "CHPTY_NUM_KEY"
					dr.SQLTypeName = "NUMBER(10)"
					dr.DefaultValue = String.Empty
					dr.AllowNull = False
					dr.IsIdentity = True
					dr.InitializeQuery = String.Empty
					.Rows.Add(dr)

					' Each column needs a fresh row object, because passing Rows.Add a row that
					' already belongs to the table throws. Pointing dr at a new row leaves the row
					' already added unchanged.
					dr = .NewRow


					dr.FieldName = "CHPTY_DES_NAME"
					dr.SQLTypeName = "NVARCHAR2(50)"
					dr.DefaultValue = String.Empty
					dr.AllowNull = True
					dr.IsIdentity = False
					dr.InitializeQuery = String.Empty
					.Rows.Add(dr)

					dr = .NewRow

					dr.FieldName = "CHPTY_NUM_ORDER"
					dr.SQLTypeName = "NVARCHAR2(50)"
					dr.DefaultValue = String.Empty
					dr.AllowNull = True
					dr.IsIdentity = False
					dr.InitializeQuery = String.Empty
					.Rows.Add(dr)


					dr = .NewRow

					dr.FieldName = "CHPTY_FLG_VISIBLE"
					dr.SQLTypeName = "NVARCHAR2(50)"
					' The default is kept verbatim as a string; nothing here parses or evaluates
					' it.
					dr.DefaultValue = "('CLRF_CODE', 'CORE_CODE', 'EBOOK_REPORT', modGlobal.SERVER_DATE)"
					dr.AllowNull = True
					dr.IsIdentity = False
					dr.InitializeQuery = String.Empty
					.Rows.Add(dr)

					dr = .NewRow

					dr.FieldName = "CHPTY_FLG_ACTIVE"
					dr.SQLTypeName = "NVARCHAR2(50)"
					dr.DefaultValue = String.Empty
					dr.AllowNull = True
					dr.IsIdentity = False
					dr.InitializeQuery = String.Empty
					.Rows.Add(dr)

					dr = .NewRow

					dr.FieldName = "CHPTY_DES_TOPIC"
					dr.SQLTypeName = "NVARCHAR2(50)"
					dr.DefaultValue = String.Empty
					dr.AllowNull = True
					dr.IsIdentity = False
					dr.InitializeQuery = String.Empty
					.Rows.Add(dr)
					dr = .NewRow

					dr.FieldName = "CHPTY_NAM_USER"
					dr.SQLTypeName = "NVARCHAR2(50)"
					dr.DefaultValue = String.Empty
					dr.AllowNull = True
					dr.IsIdentity = False
					dr.InitializeQuery = String.Empty
					.Rows.Add(dr)

					dr = .NewRow

					dr.FieldName = "CHPTY_FLG_REPFILTER"
					dr.SQLTypeName = "NVARCHAR2(50)"
					dr.DefaultValue = String.Empty
					dr.AllowNull = True
					dr.IsIdentity = False
					dr.InitializeQuery = String.Empty
					.Rows.Add(dr)

					dr = .NewRow

					dr.FieldName = "CHPTY_DES_COMMENT"
					dr.SQLTypeName = "NVARCHAR2(50)"
					dr.DefaultValue = String.Empty
					dr.AllowNull = True
					dr.IsIdentity = False
					dr.InitializeQuery = String.Empty
					.Rows.Add(dr)

					dr = .NewRow

					dr.FieldName = "CHPTY_DTE_CREATED"
					dr.SQLTypeName = "NVARCHAR2(50)"
					dr.DefaultValue = String.Empty
					dr.AllowNull = True
					dr.IsIdentity = False
					dr.InitializeQuery = String.Empty
					.Rows.Add(dr)

					dr = .NewRow

					' FIELD1 to FIELD6 share one shape: nullable NVARCHAR2(50) with no default and
					' no initialization query.
					dr.FieldName = "CHPTY_DES_FIELD1"
					dr.SQLTypeName = "NVARCHAR2(50)"
					dr.DefaultValue = String.Empty
					dr.AllowNull = True
					dr.IsIdentity = False
					dr.InitializeQuery = String.Empty
					.Rows.Add(dr)

					dr = .NewRow

					dr.FieldName = "CHPTY_DES_FIELD2"
					dr.SQLTypeName = "NVARCHAR2(50)"
					dr.DefaultValue = String.Empty
					dr.AllowNull = True
					dr.IsIdentity = False
					dr.InitializeQuery = String.Empty
					.Rows.Add(dr)

					dr = .NewRow

					dr.FieldName = "CHPTY_DES_FIELD3"
					dr.SQLTypeName = "NVARCHAR2(50)"
					dr.DefaultValue = String.Empty
					dr.AllowNull = True
					dr.IsIdentity = False
					dr.InitializeQuery = String.Empty
					.Rows.Add(dr)

					dr = .NewRow

					dr.FieldName = "CHPTY_DES_FIELD4"
					dr.SQLTypeName = "NVARCHAR2(50)"
					dr.DefaultValue = String.Empty
					dr.AllowNull = True
					dr.IsIdentity = False
					dr.InitializeQuery = String.Empty
					.Rows.Add(dr)

					dr = .NewRow

					dr.FieldName = "CHPTY_DES_FIELD5"
					dr.SQLTypeName = "NVARCHAR2(50)"
					dr.DefaultValue = String.Empty
					dr.AllowNull = True
					dr.IsIdentity = False
					dr.InitializeQuery = String.Empty
					.Rows.Add(dr)

					dr = .NewRow

					dr.FieldName = "CHPTY_DES_FIELD6"
					dr.SQLTypeName = "NVARCHAR2(50)"
					dr.DefaultValue = String.Empty
					dr.AllowNull = True
					dr.IsIdentity = False
					dr.InitializeQuery = String.Empty
					.Rows.Add(dr)

					dr = .NewRow

					' This DATE row carries both a default text of "0" and an initialization
					' query. In Oracle, SELECT SYSDATE FROM DUAL returns the database server's
					' current date and time.
					dr.FieldName = "CHPTY_DTE_UPDATED"
					dr.SQLTypeName = "DATE"
					dr.DefaultValue = "0"
					dr.AllowNull = True
					dr.IsIdentity = False
					dr.InitializeQuery = "SELECT SYSDATE FROM DUAL"
					.Rows.Add(dr)

					' From here on, each row gets its own variable (drsq, dtoffa and so on)
					' instead of reusing dr. Each still comes from NewRow, so the effect on the
					' table is the same.
					Dim drsq As GeneralTables.DatabaseSchemaRow = .NewRow

					' This name uses a CLN_ prefix, its type is written VARCHAR(50), and its
					' default is the text "100"; all three strings are stored as given.
					drsq.FieldName = "CLN_DES_SIZEQUES"
					drsq.SQLTypeName = "VARCHAR(50)"
					drsq.DefaultValue = "100"
					drsq.AllowNull = True
					drsq.IsIdentity = False
					drsq.InitializeQuery = String.Empty
					.Rows.Add(drsq)

					Dim dtoffa As GeneralTables.DatabaseSchemaRow = .NewRow

					dtoffa.FieldName = "CHPTY_FLG_OFFADDITIONAL"
					dtoffa.SQLTypeName = "NVARCHAR2(50)"
					dtoffa.DefaultValue = String.Empty
					dtoffa.AllowNull = True
					dtoffa.IsIdentity = False
					dtoffa.InitializeQuery = String.Empty
					.Rows.Add(dtoffa)


					Dim dradditional As GeneralTables.DatabaseSchemaRow = .NewRow

					dradditional.FieldName = "CHPTY_FLG_GENERIC"
					dradditional.SQLTypeName = "INTEGER"
					dradditional.DefaultValue = String.Empty
					dradditional.AllowNull = True
					dradditional.IsIdentity = False
					dradditional.InitializeQuery = String.Empty
					.Rows.Add(dradditional)

					Dim drFlageQues As GeneralTables.DatabaseSchemaRow = .NewRow

					drFlageQues.FieldName = "CHPTY_FLG_QUESTION"
					drFlageQues.SQLTypeName = "INTEGER"
					drFlageQues.DefaultValue = String.Empty
					drFlageQues.AllowNull = True
					drFlageQues.IsIdentity = False
					drFlageQues.InitializeQuery = String.Empty
					.Rows.Add(drFlageQues)


					Dim drDESSCR As GeneralTables.DatabaseSchemaRow = .NewRow

					drDESSCR.FieldName = "CHPTY_DES_SCRQUES"
					drDESSCR.SQLTypeName = "INTEGER"
					drDESSCR.DefaultValue = String.Empty
					drDESSCR.AllowNull = True
					drDESSCR.IsIdentity = False
					drDESSCR.InitializeQuery = String.Empty
					.Rows.Add(drDESSCR)

					Dim drNAMTemplte As GeneralTables.DatabaseSchemaRow = .NewRow

					drNAMTemplte.FieldName = "CHPTY_DES_MERGENAME"
					drNAMTemplte.SQLTypeName = "INTEGER"
					drNAMTemplte.DefaultValue = String.Empty
					drNAMTemplte.AllowNull = True
					drNAMTemplte.IsIdentity = False
					drNAMTemplte.InitializeQuery = String.Empty
					.Rows.Add(drNAMTemplte)

					Dim dradditionalic As GeneralTables.DatabaseSchemaRow = .NewRow

					' Added last, so it is the 24th and final column. Like CHPTY_DTE_UPDATED, it
					' pairs a "0" default with the SYSDATE initialization query.
					dradditionalic.FieldName = "CHPTY_FLG_OFFICIAL"
					dradditionalic.SQLTypeName = "DATE"
					dradditionalic.DefaultValue = "0"
					dradditionalic.AllowNull = True
					dradditionalic.IsIdentity = False
					dradditionalic.InitializeQuery = "SELECT SYSDATE FROM DUAL"
					.Rows.Add(dradditionalic)

				End With

				' Reached only when every row was added without an exception.
				Return dt_Table

			Catch ex As Exception
				' The text is joined with no separator, so a failure message "Timeout" would
				' appear as "TB_GEN_CHAPTERTYPESTimeout". After the box closes, the function ends
				' and returns Nothing.
				MessageBox.Show("TB_GEN_CHAPTERTYPES" & ex.Message)
			End Try

		End Function
		''' <summary>
		''' Describes TB_GEN_RESUMETYPE as 12 rows: the identity key, five ARABIC/ENG name pairs
		''' (template, header, footer, header logo, footer logo) and RESUMETYPE_NUM_ITRILTID.
		''' Failure handling matches TB_GEN_CHAPTERTYPES: a message box, then Nothing.
		''' </summary>
		Private Function TB_GEN_RESUMETYPE() As GeneralTables.DatabaseSchemaDataTable

			Try

				Dim dt_Table = New GeneralTables.DatabaseSchemaDataTable With _
				{
				 .TableName = "TB_GEN_RESUMETYPE"
				}

				With dt_Table
					Dim dr As GeneralTables.DatabaseSchemaRow = .NewRow

					' In this table, only the key row is non-nullable and marked as identity.
					dr.FieldName = "RESUMETYPE_NUM_KEY"
					dr.SQLTypeName = "NUMBER(10)"
					dr.DefaultValue = String.Empty
					dr.AllowNull = False
					dr.IsIdentity = True
					dr.InitializeQuery = String.Empty
					.Rows.Add(dr)

					' Each column gets its own numbered variable, dr1 to dr11, but none of them is
					' read again after Rows.Add.
					Dim dr1 As GeneralTables.DatabaseSchemaRow = .NewRow

					dr1.FieldName = "RESUMETYPE_NAM_TEMPARABIC"
					dr1.SQLTypeName = "NVARCHAR2(50)"
					dr1.DefaultValue = String.Empty
					dr1.AllowNull = True
					dr1.IsIdentity = False
					dr1.InitializeQuery = String.Empty
					.Rows.Add(dr1)

					Dim dr2 As GeneralTables.DatabaseSchemaRow = .NewRow

					dr2.FieldName = "RESUMETYPE_NAM_TEMPENG"
					dr2.SQLTypeName = "NVARCHAR2(50)"
					dr2.DefaultValue = String.Empty
					dr2.AllowNull = True
					dr2.IsIdentity = False
					dr2.InitializeQuery = String.Empty
					.Rows.Add(dr2)


					Dim dr3 As GeneralTables.DatabaseSchemaRow = .NewRow

					' From here, each ENG-suffixed column is typed NUMBER(10) while its ARABIC
					' partner is NVARCHAR2(50). The schema table records whatever type text it is
					' given.
					dr3.FieldName = "RESUMETYPE_NAM_HEADERENG"
					dr3.SQLTypeName = "NUMBER(10)"
					dr3.DefaultValue = "('CLRF_CODE', 'CORE_CODE', 'EBOOK_REPORT', modGlobal.SERVER_DATE)"
					dr3.AllowNull = True
					dr3.IsIdentity = False
					dr3.InitializeQuery = String.Empty
					.Rows.Add(dr3)

					Dim dr4 As GeneralTables.DatabaseSchemaRow = .NewRow

					dr4.FieldName = "RESUMETYPE_NAM_HEADERARABIC"
					dr4.SQLTypeName = "NVARCHAR2(50)"
					dr4.DefaultValue = String.Empty
					dr4.AllowNull = True
					dr4.IsIdentity = False
					dr4.InitializeQuery = String.Empty
					.Rows.Add(dr4)

					Dim dr5 As GeneralTables.DatabaseSchemaRow = .NewRow

					dr5.FieldName = "RESUMETYPE_NAM_FOOTERENG"
					dr5.SQLTypeName = "NUMBER(10)"
					dr5.DefaultValue = String.Empty
					dr5.AllowNull = True
					dr5.IsIdentity = False
					dr5.InitializeQuery = String.Empty
					.Rows.Add(dr5)

					Dim dr6 As GeneralTables.DatabaseSchemaRow = .NewRow

					dr6.FieldName = "RESUMETYPE_NAM_FOOTERARABIC"
					dr6.SQLTypeName = "NVARCHAR2(50)"
					dr6.DefaultValue = String.Empty
					dr6.AllowNull = True
					dr6.IsIdentity = False
					dr6.InitializeQuery = String.Empty
					.Rows.Add(dr6)

					Dim dr7 As GeneralTables.DatabaseSchemaRow = .NewRow

					dr7.FieldName = "RESUMETYPE_NAM_HEADERLOGOENG"
					dr7.SQLTypeName = "NUMBER(10)"
					dr7.DefaultValue = String.Empty
					dr7.AllowNull = True
					dr7.IsIdentity = False
					dr7.InitializeQuery = String.Empty
					.Rows.Add(dr7)

					Dim dr8 As GeneralTables.DatabaseSchemaRow = .NewRow

					dr8.FieldName = "RESUMETYPE_NAM_HEADERLOGOARABIC"
					dr8.SQLTypeName = "NVARCHAR2(50)"
					dr8.DefaultValue = String.Empty
					dr8.AllowNull = True
					dr8.IsIdentity = False
					dr8.InitializeQuery = String.Empty
					.Rows.Add(dr8)

					Dim dr9 As GeneralTables.DatabaseSchemaRow = .NewRow

					dr9.FieldName = "RESUMETYPE_NAM_FOOTERLOGOENG"
					dr9.SQLTypeName = "NUMBER(10)"
					dr9.DefaultValue = String.Empty
					dr9.AllowNull = True
					dr9.IsIdentity = False
					dr9.InitializeQuery = String.Empty
					.Rows.Add(dr9)

					Dim dr10 As GeneralTables.DatabaseSchemaRow = .NewRow

					dr10.FieldName = "RESUMETYPE_NAM_FOOTERLOGOARABIC"
					dr10.SQLTypeName = "NVARCHAR2(50)"
					dr10.DefaultValue = String.Empty
					dr10.AllowNull = True
					dr10.IsIdentity = False
					dr10.InitializeQuery = String.Empty
					.Rows.Add(dr10)

					Dim dr11 As GeneralTables.DatabaseSchemaRow = .NewRow

					' The last of the 12 rows: a nullable NUMBER(10) with no default or
					' initialization query. No row in this table sets an initialization query.
					dr11.FieldName = "RESUMETYPE_NUM_ITRILTID"
					dr11.SQLTypeName = "NUMBER(10)"
					dr11.DefaultValue = String.Empty
					dr11.AllowNull = True
					dr11.IsIdentity = False
					dr11.InitializeQuery = String.Empty
					.Rows.Add(dr11)

				End With

				' Returned only when all 12 rows were added.
				Return dt_Table

			Catch ex As Exception
				' As in the chapter-types builder, the function falls through to Nothing after the
				' message.
				MessageBox.Show("TB_GEN_RESUMETYPE" & ex.Message)
			End Try

		End Function
		''' <summary>
		''' Describes TB_GEN_CHAPTERTYPESJOINT as 11 rows that mix CHPTY_ fields with RESUMETYPE_
		''' fields. A shared field name can carry a different type here; for example,
		''' RESUMETYPE_NAM_FOOTERENG is DATE here but NUMBER(10) in TB_GEN_RESUMETYPE.
		''' </summary>
		Private Function TB_GEN_CHAPTERTYPESJOINT() As GeneralTables.DatabaseSchemaDataTable

			Try

				Dim dt_Table = New GeneralTables.DatabaseSchemaDataTable With _
				{
				 .TableName = "TB_GEN_CHAPTERTYPESJOINT"
				}

				With dt_Table
					Dim dr As GeneralTables.DatabaseSchemaRow = .NewRow

					' The same identity key name and settings as the first row of
					' TB_GEN_CHAPTERTYPES.
					dr.FieldName = "CHPTY_NUM_KEY"
					dr.SQLTypeName = "NUMBER(10)"
					dr.DefaultValue = String.Empty
					dr.AllowNull = False
					dr.IsIdentity = True
					dr.InitializeQuery = String.Empty
					.Rows.Add(dr)

					dr = .NewRow


					dr.FieldName = "CHPTY_DES_NAME"
					dr.SQLTypeName = "NVARCHAR2(50)"
					dr.DefaultValue = String.Empty
					dr.AllowNull = True
					dr.IsIdentity = False
					dr.InitializeQuery = String.Empty
					.Rows.Add(dr)


					dr = .NewRow

					dr.FieldName = "CHPTY_NUM_ORDER"
					dr.SQLTypeName = "NVARCHAR2(50)"
					dr.DefaultValue = String.Empty
					dr.AllowNull = True
					dr.IsIdentity = False
					dr.InitializeQuery = String.Empty
					.Rows.Add(dr)

					dr = .NewRow

					dr.FieldName = "CHPTY_FLG_REPFILTER"
					dr.SQLTypeName = "NVARCHAR2(50)"
					dr.DefaultValue = String.Empty
					dr.AllowNull = True
					dr.IsIdentity = False
					dr.InitializeQuery = String.Empty
					.Rows.Add(dr)

					dr = .NewRow

					dr.FieldName = "CHPTY_DES_COMMENT"
					dr.SQLTypeName = "NVARCHAR2(50)"
					' This default string sits on CHPTY_DES_COMMENT here, whereas
					' TB_GEN_CHAPTERTYPES puts it on CHPTY_FLG_VISIBLE.
					dr.DefaultValue = "('CLRF_CODE', 'CORE_CODE', 'EBOOK_REPORT', modGlobal.SERVER_DATE)"
					dr.AllowNull = True
					dr.IsIdentity = False
					dr.InitializeQuery = String.Empty
					.Rows.Add(dr)

					dr = .NewRow

					dr.FieldName = "CHPTY_DTE_CREATED"
					dr.SQLTypeName = "NVARCHAR2(50)"
					dr.DefaultValue = String.Empty
					dr.AllowNull = True
					dr.IsIdentity = False
					dr.InitializeQuery = String.Empty
					.Rows.Add(dr)

					dr = .NewRow

					' This row is typed DATE but leaves InitializeQuery empty, so nothing here
					' supplies a current-date value for it. The same holds for the next row.
					dr.FieldName = "RESUMETYPE_NAM_FOOTERENG"
					dr.SQLTypeName = "DATE"
					dr.DefaultValue = String.Empty
					dr.AllowNull = True
					dr.IsIdentity = False
					dr.InitializeQuery = String.Empty
					.Rows.Add(dr)



					Dim drsq As GeneralTables.DatabaseSchemaRow = .NewRow

					drsq.FieldName = "RESUMETYPE_NAM_FOOTERLOGOENG"
					drsq.SQLTypeName = "DATE"
					drsq.DefaultValue = String.Empty
					drsq.AllowNull = True
					drsq.IsIdentity = False
					drsq.InitializeQuery = String.Empty
					.Rows.Add(drsq)

					Dim dtoffa As GeneralTables.DatabaseSchemaRow = .NewRow

					dtoffa.FieldName = "CHPTY_FLG_QUESTION"
					dtoffa.SQLTypeName = "INTEGER"
					dtoffa.DefaultValue = String.Empty
					dtoffa.AllowNull = True
					dtoffa.IsIdentity = False
					dtoffa.InitializeQuery = String.Empty
					.Rows.Add(dtoffa)

					' After drsq and dtoffa, dr is reused for the last two rows. It still refers
					' to the row added for RESUMETYPE_NAM_FOOTERENG, so it must be given a new row
					' from NewRow before any field is set.
					dr = .NewRow

					dr.FieldName = "RESUMETYPE_NAM_HEADERLOGOARABIC"
					dr.SQLTypeName = "VARCHAR(50)"
					dr.DefaultValue = String.Empty
					dr.AllowNull = True
					dr.IsIdentity = False
					dr.InitializeQuery = String.Empty
					.Rows.Add(dr)

					dr = .NewRow

					dr.FieldName = "RESUMETYPE_NAM_FOOTERLOGOARABIC"
					dr.SQLTypeName = "NVARCHAR2(50)"
					dr.DefaultValue = String.Empty
					dr.AllowNull = True
					dr.IsIdentity = False
					dr.InitializeQuery = String.Empty
					.Rows.Add(dr)

				End With

				' Returned only when all 11 rows were added; otherwise the Catch below runs and
				' the result is Nothing.
				Return dt_Table

			Catch ex As Exception
				MessageBox.Show("TB_GEN_CHAPTERTYPESJOINT" & ex.Message)
			End Try

		End Function
		''' <summary>
		''' Describes TB_GEN_RESUMETYPEJOINT as 7 rows: the key, the five ENG-suffixed columns of
		''' TB_GEN_RESUMETYPE (all typed NVARCHAR2(50) here) and RESUMETYPE_NUM_ITRILTID. None of
		''' the ARABIC columns is included.
		''' </summary>
		Private Function TB_GEN_RESUMETYPEJOINT() As GeneralTables.DatabaseSchemaDataTable

			Try

				Dim dt_Table = New GeneralTables.DatabaseSchemaDataTable With _
				{
				 .TableName = "TB_GEN_RESUMETYPEJOINT"
				}

				With dt_Table
					Dim dr As GeneralTables.DatabaseSchemaRow = .NewRow

					dr.FieldName = "RESUMETYPE_NUM_KEY"
					dr.SQLTypeName = "NUMBER(10)"
					dr.DefaultValue = String.Empty
					dr.AllowNull = False
					dr.IsIdentity = True
					dr.InitializeQuery = String.Empty
					.Rows.Add(dr)

					' Variable numbers match the same columns in TB_GEN_RESUMETYPE, so the gaps
					' (dr1, dr4, dr6, dr8, dr10) are exactly the ARABIC columns left out.
					Dim dr2 As GeneralTables.DatabaseSchemaRow = .NewRow

					dr2.FieldName = "RESUMETYPE_NAM_TEMPENG"
					dr2.SQLTypeName = "NVARCHAR2(50)"
					dr2.DefaultValue = String.Empty
					dr2.AllowNull = True
					dr2.IsIdentity = False
					dr2.InitializeQuery = String.Empty
					.Rows.Add(dr2)


					Dim dr3 As GeneralTables.DatabaseSchemaRow = .NewRow

					dr3.FieldName = "RESUMETYPE_NAM_HEADERENG"
					dr3.SQLTypeName = "NVARCHAR2(50)"
					dr3.DefaultValue = String.Empty
					dr3.AllowNull = True
					dr3.IsIdentity = False
					dr3.InitializeQuery = String.Empty
					.Rows.Add(dr3)


					Dim dr5 As GeneralTables.DatabaseSchemaRow = .NewRow

					dr5.FieldName = "RESUMETYPE_NAM_FOOTERENG"
					dr5.SQLTypeName = "NVARCHAR2(50)"
					dr5.DefaultValue = String.Empty
					dr5.AllowNull = True
					dr5.IsIdentity = False
					dr5.InitializeQuery = String.Empty
					.Rows.Add(dr5)


					Dim dr7 As GeneralTables.DatabaseSchemaRow = .NewRow

					dr7.FieldName = "RESUMETYPE_NAM_HEADERLOGOENG"
					dr7.SQLTypeName = "NVARCHAR2(50)"
					dr7.DefaultValue = String.Empty
					dr7.AllowNull = True
					dr7.IsIdentity = False
					dr7.InitializeQuery = String.Empty
					.Rows.Add(dr7)


					Dim dr9 As GeneralTables.DatabaseSchemaRow = .NewRow

					dr9.FieldName = "RESUMETYPE_NAM_FOOTERLOGOENG"
					dr9.SQLTypeName = "NVARCHAR2(50)"
					dr9.DefaultValue = String.Empty
					dr9.AllowNull = True
					dr9.IsIdentity = False
					dr9.InitializeQuery = String.Empty
					.Rows.Add(dr9)


					Dim dr11 As GeneralTables.DatabaseSchemaRow = .NewRow

					' The only row in this table with a default or an initialization query. The
					' default is the numeric literal 1000 rather than a string, and the query is
					' the same SYSDATE read used by the DATE rows of TB_GEN_CHAPTERTYPES.
					dr11.FieldName = "RESUMETYPE_NUM_ITRILTID"
					dr11.SQLTypeName = "INTEGER"
					dr11.DefaultValue = 1000
					dr11.AllowNull = True
					dr11.IsIdentity = False
					dr11.InitializeQuery = "SELECT SYSDATE FROM DUAL"
					.Rows.Add(dr11)

				End With

				' Returned only when all 7 rows were added.
				Return dt_Table

			Catch ex As Exception
				' On failure, the table name is shown joined directly to the exception text, and
				' the function then returns Nothing.
				MessageBox.Show("TB_GEN_RESUMETYPEJOINT" & ex.Message)
			End Try

		End Function
#End Region


	End Class


End Namespace
