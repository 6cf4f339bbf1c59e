' Builds in-memory column definitions for five tables: a translation engine table and four
' artifact tables (languages, cultures, versions and comments). Each private function creates a
' DatabaseSchemaDataTable named after a LocalText table name, then appends one DatabaseSchemaRow
' per column. Each row sets field name, SQL type name, default value, nullability, identity flag
' and an initialize query, and column order is the order of the Rows.Add calls. The functions
' share no state, and every call builds a fresh table. On any exception a function shows a message
' box with a LocalText prefix plus the exception text and returns Nothing, so a caller must be
' ready for a missing table.
Imports System.Windows.Forms
Imports LORVAVEX.EVRERA.Data.GeneralTables

Namespace eBook

    Partial Public Class CLS_EBOOKSTRUCT

        ''' <summary>
        ''' Describes twelve columns, with only the first one non-null and identity. For example, a
        ''' caller counting Rows gets 12 on success and cannot read Rows at all on failure, because
        ''' Nothing comes back.
        ''' </summary>
        Private Function DBGeneralTable_DBST_TRANSLATION_ENGINE() As DatabaseSchemaDataTable
            Try

                ' iRow holds the whole table definition despite its name; TableName comes from
                ' LocalText so the stored name matches whatever that resource holds.
                Dim iRow As New DatabaseSchemaDataTable With {.TableName = LocalText.DBST_TRANSLATION_ENGINE}
                ' NewRow only creates a detached row shaped by the table's columns; it does not
                ' become part of the definition until Rows.Add is called.
                Dim NewRow As DatabaseSchemaRow = iRow.NewRow

                ' This first entry is the key column: AllowNull False together with IsIdentity
                ' True marks it as the non-null, generated counter of the table.
                NewRow.FieldName = LocalText.Fld_ID
                NewRow.SQLTypeName = LocalText.sqlINTEGER
                NewRow.DefaultValue = String.Empty
                NewRow.AllowNull = False
                NewRow.IsIdentity = True
                ' An empty InitializeQuery and an empty DefaultValue mean no extra setup or
                ' default text is attached to this column; the same pattern repeats for every
                ' column below unless stated otherwise.
                NewRow.InitializeQuery = String.Empty
                iRow.Rows.Add(NewRow)

                ' A fresh row is fetched before each column because a row object already added to
                ' a table cannot be added again under DataTable rules, so reusing the previous
                ' NewRow without this call would fail on the next Rows.Add.
                NewRow = iRow.NewRow
                NewRow.FieldName = LocalText.Fld_ENGINE_NAME
                NewRow.SQLTypeName = LocalText.sqlINTEGER
                NewRow.DefaultValue = String.Empty
                NewRow.AllowNull = True
                NewRow.IsIdentity = False
                NewRow.InitializeQuery = String.Empty
                iRow.Rows.Add(NewRow)

                NewRow = iRow.NewRow

                NewRow.FieldName = LocalText.Fld_MASTER_KEY
                NewRow.SQLTypeName = LocalText.sqlINTEGER
                NewRow.DefaultValue = String.Empty
                NewRow.AllowNull = True
                NewRow.IsIdentity = False
                NewRow.InitializeQuery = String.Empty
                iRow.Rows.Add(NewRow)

                NewRow = iRow.NewRow
                NewRow.FieldName = LocalText.Fld_ENGINE_DESCRIPTION
                NewRow.SQLTypeName = LocalText.sqlLONGTEXT
                NewRow.DefaultValue = String.Empty
                NewRow.AllowNull = True
                NewRow.IsIdentity = False
                NewRow.InitializeQuery = String.Empty
                iRow.Rows.Add(NewRow)


                NewRow = iRow.NewRow

                NewRow.FieldName = LocalText.Fld_CULTURE
                NewRow.SQLTypeName = LocalText.sqlVARCHAR
                NewRow.DefaultValue = String.Empty
                NewRow.AllowNull = True
                NewRow.IsIdentity = False
                NewRow.InitializeQuery = String.Empty
                iRow.Rows.Add(NewRow)

                NewRow = iRow.NewRow

                NewRow.FieldName = LocalText.Fld_TITLE
                NewRow.SQLTypeName = LocalText.sqlTEXT
                NewRow.DefaultValue = String.Empty
                NewRow.AllowNull = True
                NewRow.IsIdentity = False
                NewRow.InitializeQuery = String.Empty
                iRow.Rows.Add(NewRow)

                NewRow = iRow.NewRow

                NewRow.FieldName = LocalText.Fld_DESCRIPTION
                NewRow.SQLTypeName = LocalText.sqlLONGTEXT
                NewRow.DefaultValue = String.Empty
                NewRow.AllowNull = True
                NewRow.IsIdentity = False
                NewRow.InitializeQuery = String.Empty
                iRow.Rows.Add(NewRow)

                NewRow = iRow.NewRow

                NewRow.FieldName = LocalText.Fld_ENGINE_TRANSLATION_PARAMETER
                NewRow.SQLTypeName = LocalText.sqlNVARCHAR
                NewRow.DefaultValue = String.Empty
                NewRow.AllowNull = True
                NewRow.IsIdentity = False
                NewRow.InitializeQuery = String.Empty
                iRow.Rows.Add(NewRow)

                NewRow = iRow.NewRow

                NewRow.FieldName = LocalText.Fld_EXTENSION
                NewRow.SQLTypeName = LocalText.sqlNVARCHAR
                NewRow.DefaultValue = String.Empty
                NewRow.AllowNull = True
                NewRow.IsIdentity = False
                NewRow.InitializeQuery = String.Empty
                iRow.Rows.Add(NewRow)

                NewRow = iRow.NewRow

                NewRow.FieldName = LocalText.Fld_ENGINE_EXTENSION
                NewRow.SQLTypeName = LocalText.sqlNVARCHAR
                NewRow.DefaultValue = String.Empty
                NewRow.AllowNull = True
                NewRow.IsIdentity = False
                NewRow.InitializeQuery = String.Empty
                iRow.Rows.Add(NewRow)

                NewRow = iRow.NewRow

                NewRow.FieldName = LocalText.Fld_NAME
                NewRow.SQLTypeName = LocalText.sqlNVARCHAR
                NewRow.DefaultValue = String.Empty
                NewRow.AllowNull = True
                NewRow.IsIdentity = False
                NewRow.InitializeQuery = String.Empty
                iRow.Rows.Add(NewRow)

                NewRow = iRow.NewRow

                NewRow.FieldName = LocalText.Fld_ATTRIBUTES
                NewRow.SQLTypeName = LocalText.sqlMEMO
                NewRow.DefaultValue = String.Empty
                NewRow.AllowNull = True
                NewRow.IsIdentity = False
                NewRow.InitializeQuery = String.Empty
                iRow.Rows.Add(NewRow)


                ' Reached only when every Rows.Add succeeded, so a returned table always carries
                ' the full column list, never a partial one.
                Return iRow

            Catch ex As Exception
                ' The message box blocks until dismissed, and the exception is not rethrown; the
                ' error surfaces only to the user and through the Nothing return below.
                MessageBox.Show(LocalText.IDS_CLS_EBOOKSTRUCT_DBGeneralTable_DBST_TRANSLATION_ENGINE_0 + ex.Message)
            End Try

            ' Reached only through the Catch branch, since the success path has already returned.
            Return Nothing


        End Function


        ''' <summary>
        ''' Describes four columns: a generated non-null record key followed by three nullable
        ''' columns. The row order here fixes the column order seen by whatever consumes the
        ''' definition.
        ''' </summary>
        Private Function DBGeneralTable_DBST_ARTIFACTS_LANGUAGES() As DatabaseSchemaDataTable
            Try

                Dim iRow As New DatabaseSchemaDataTable With {.TableName = LocalText.DBST_ARTIFACTS_LANGUAGES}
                Dim NewRow As DatabaseSchemaRow = iRow.NewRow

                ' As in the engine table, the first column is both non-null and identity, so it is
                ' the only required value in a new record.
                NewRow.FieldName = LocalText.Fld_RECORD_ID
                NewRow.SQLTypeName = LocalText.sqlINTEGER
                NewRow.DefaultValue = String.Empty
                NewRow.AllowNull = False
                NewRow.IsIdentity = True
                NewRow.InitializeQuery = String.Empty
                iRow.Rows.Add(NewRow)

                NewRow = iRow.NewRow
                NewRow.FieldName = LocalText.Fld_Language_ID
                NewRow.SQLTypeName = LocalText.sqlTEXT
                NewRow.DefaultValue = String.Empty
                NewRow.AllowNull = True
                NewRow.IsIdentity = False
                NewRow.InitializeQuery = String.Empty
                iRow.Rows.Add(NewRow)


                NewRow = iRow.NewRow

                ' Typed with LocalText.sqlCHAR rather than a variable-length type; any width rules
                ' come from that text and the consumer, not from this code.
                NewRow.FieldName = LocalText.Fld_LANGUAGE_CULTURE
                NewRow.SQLTypeName = LocalText.sqlCHAR
                NewRow.DefaultValue = String.Empty
                NewRow.AllowNull = True
                NewRow.IsIdentity = False
                NewRow.InitializeQuery = String.Empty
                iRow.Rows.Add(NewRow)

                NewRow = iRow.NewRow

                ' Typed as a small integer and nullable, so records without a sort position are
                ' allowed by this definition.
                NewRow.FieldName = LocalText.Fld_SORT_ORDER
                NewRow.SQLTypeName = LocalText.sqlSMALLINT
                NewRow.DefaultValue = String.Empty
                NewRow.AllowNull = True
                NewRow.IsIdentity = False
                NewRow.InitializeQuery = String.Empty
                iRow.Rows.Add(NewRow)

                Return iRow

            Catch ex As Exception
                ' Same failure handling as the other builders, with its own LocalText prefix so
                ' the message identifies which table definition failed.
                MessageBox.Show(LocalText.IDS_CLS_EBOOKSTRUCT_DBGeneralTable_DBST_ARTIFACTS_LANGUAGES_0 + ex.Message)
            End Try

            Return Nothing


        End Function

        ''' <summary>
        ''' Describes three columns. Unlike the other generated keys, the record key here is
        ''' non-null but IsIdentity is False, so nothing in this definition asks for its values to
        ''' be generated.
        ''' </summary>
        Private Function DBGeneralTable_DBST_ARTIFACTS_CULTURES() As DatabaseSchemaDataTable
            Try

                Dim iRow As New DatabaseSchemaDataTable With {.TableName = LocalText.DBST_ARTIFACTS_CULTURES}
                Dim NewRow As DatabaseSchemaRow = iRow.NewRow

                ' AllowNull False with IsIdentity False: every record must carry an explicit key
                ' value supplied by the inserting code.
                NewRow.FieldName = LocalText.Fld_RECORD_ID
                NewRow.SQLTypeName = LocalText.sqlINTEGER
                NewRow.DefaultValue = String.Empty
                NewRow.AllowNull = False
                NewRow.IsIdentity = False
                NewRow.InitializeQuery = String.Empty
                iRow.Rows.Add(NewRow)

                NewRow = iRow.NewRow

                NewRow.FieldName = LocalText.Fld_CULTURE_CODE
                NewRow.SQLTypeName = LocalText.sqlVARCHAR
                NewRow.DefaultValue = String.Empty
                NewRow.AllowNull = True
                NewRow.IsIdentity = False
                NewRow.InitializeQuery = String.Empty
                iRow.Rows.Add(NewRow)

                NewRow = iRow.NewRow

                ' Nullable boolean with no default, so a record can leave the flag unset; this
                ' definition does not force one default record.
                NewRow.FieldName = LocalText.Fld_IS_DEFAULT
                NewRow.SQLTypeName = LocalText.sqlBOOLEAN
                NewRow.DefaultValue = String.Empty
                NewRow.AllowNull = True
                NewRow.IsIdentity = False
                NewRow.InitializeQuery = String.Empty
                iRow.Rows.Add(NewRow)

                ' Returns exactly three column rows on success, in key, code, flag order.
                Return iRow

            Catch ex As Exception
                MessageBox.Show(LocalText.IDS_CLS_EBOOKSTRUCT_DBGeneralTable_DBST_ARTIFACTS_CULTURES_0 + ex.Message)
            End Try

            Return Nothing


        End Function

        ''' <summary>
        ''' Describes fourteen columns. Two are non-null: the generated identity key and a parent
        ''' reference that is required but not generated. The remaining twelve are nullable
        ''' text-typed columns of various LocalText types.
        ''' </summary>
        Private Function DBGeneralTable_DBST_ARTIFACTS_VERSIONS() As DatabaseSchemaDataTable
            Try

                Dim iRow As New DatabaseSchemaDataTable With {.TableName = LocalText.DBST_ARTIFACTS_VERSIONS}
                Dim NewRow As DatabaseSchemaRow = iRow.NewRow

                ' Generated key for each version record, set up the same way as the engine table's
                ' first column.
                NewRow.FieldName = LocalText.Fld_ID
                NewRow.SQLTypeName = LocalText.sqlINTEGER
                NewRow.DefaultValue = String.Empty
                NewRow.AllowNull = False
                NewRow.IsIdentity = True
                NewRow.InitializeQuery = String.Empty
                iRow.Rows.Add(NewRow)

                NewRow = iRow.NewRow
                ' Non-null and not identity, so every version record must name its parent
                ' explicitly; it is the only required column besides the key.
                NewRow.FieldName = LocalText.Fld_PARENT_ID
                NewRow.SQLTypeName = LocalText.sqlINTEGER
                NewRow.DefaultValue = String.Empty
                NewRow.AllowNull = False
                NewRow.IsIdentity = False
                NewRow.InitializeQuery = String.Empty
                iRow.Rows.Add(NewRow)

                NewRow = iRow.NewRow

                NewRow.FieldName = LocalText.Fld_PARENT
                NewRow.SQLTypeName = LocalText.sqlNVARCHAR
                NewRow.DefaultValue = String.Empty
                NewRow.AllowNull = True
                NewRow.IsIdentity = False
                NewRow.InitializeQuery = String.Empty
                iRow.Rows.Add(NewRow)

                NewRow = iRow.NewRow

                ' From here the descriptive, path and grouping columns use LocalText.sqlSTRING,
                ' all nullable with no default, so a version record can hold only its two ids.
                NewRow.FieldName = LocalText.Fld_PARENT_DESCRIPTION
                NewRow.SQLTypeName = LocalText.sqlSTRING
                NewRow.DefaultValue = String.Empty
                NewRow.AllowNull = True
                NewRow.IsIdentity = False
                NewRow.InitializeQuery = String.Empty
                iRow.Rows.Add(NewRow)

                NewRow = iRow.NewRow

                NewRow.FieldName = LocalText.Fld_SOURCE_PATH
                NewRow.SQLTypeName = LocalText.sqlSTRING
                NewRow.DefaultValue = String.Empty
                NewRow.AllowNull = True
                NewRow.IsIdentity = False
                NewRow.InitializeQuery = String.Empty
                iRow.Rows.Add(NewRow)

                NewRow = iRow.NewRow

                NewRow.FieldName = LocalText.Fld_CACHED_PATH
                NewRow.SQLTypeName = LocalText.sqlSTRING
                NewRow.DefaultValue = String.Empty
                NewRow.AllowNull = True
                NewRow.IsIdentity = False
                NewRow.InitializeQuery = String.Empty
                iRow.Rows.Add(NewRow)

                NewRow = iRow.NewRow

                NewRow.FieldName = LocalText.Fld_CATEGORY
                NewRow.SQLTypeName = LocalText.sqlSTRING
                NewRow.DefaultValue = String.Empty
                NewRow.AllowNull = True
                NewRow.IsIdentity = False
                NewRow.InitializeQuery = String.Empty
                iRow.Rows.Add(NewRow)

                NewRow = iRow.NewRow

                NewRow.FieldName = LocalText.Fld_GROUP_NAME
                NewRow.SQLTypeName = LocalText.sqlSTRING
                NewRow.DefaultValue = String.Empty
                NewRow.AllowNull = True
                NewRow.IsIdentity = False
                NewRow.InitializeQuery = String.Empty
                iRow.Rows.Add(NewRow)

                NewRow = iRow.NewRow

                NewRow.FieldName = LocalText.Fld_GROUP_DESCRIPTION
                NewRow.SQLTypeName = LocalText.sqlSTRING
                NewRow.DefaultValue = String.Empty
                NewRow.AllowNull = True
                NewRow.IsIdentity = False
                NewRow.InitializeQuery = String.Empty
                iRow.Rows.Add(NewRow)

                NewRow = iRow.NewRow

                ' The last five columns switch to LocalText.sqlCLOB; all stay nullable with empty
                ' defaults and no initialize query.
                NewRow.FieldName = LocalText.Fld_STATISTICS_NOTES
                NewRow.SQLTypeName = LocalText.sqlCLOB
                NewRow.DefaultValue = String.Empty
                NewRow.AllowNull = True
                NewRow.IsIdentity = False
                NewRow.InitializeQuery = String.Empty
                iRow.Rows.Add(NewRow)

                NewRow = iRow.NewRow

                NewRow.FieldName = LocalText.Fld_VERSION_NAME
                NewRow.SQLTypeName = LocalText.sqlCLOB
                NewRow.DefaultValue = String.Empty
                NewRow.AllowNull = True
                NewRow.IsIdentity = False
                NewRow.InitializeQuery = String.Empty
                iRow.Rows.Add(NewRow)

                NewRow = iRow.NewRow

                NewRow.FieldName = LocalText.Fld_VERSION_NOTES
                NewRow.SQLTypeName = LocalText.sqlCLOB
                NewRow.DefaultValue = String.Empty
                NewRow.AllowNull = True
                NewRow.IsIdentity = False
                NewRow.InitializeQuery = String.Empty
                iRow.Rows.Add(NewRow)

                NewRow = iRow.NewRow

                NewRow.FieldName = LocalText.Fld_VERSION_AUTHOR
                NewRow.SQLTypeName = LocalText.sqlCLOB
                NewRow.DefaultValue = String.Empty
                NewRow.AllowNull = True
                NewRow.IsIdentity = False
                NewRow.InitializeQuery = String.Empty
                iRow.Rows.Add(NewRow)

                NewRow = iRow.NewRow

                NewRow.FieldName = LocalText.Fld_VERSION_STATUS
                NewRow.SQLTypeName = LocalText.sqlCLOB
                NewRow.DefaultValue = String.Empty
                NewRow.AllowNull = True
                NewRow.IsIdentity = False
                NewRow.InitializeQuery = String.Empty
                iRow.Rows.Add(NewRow)

                ' On success the table holds 14 rows, in the order they were added: key, parent
                ' id, then the twelve nullable columns.
                Return iRow

            Catch ex As Exception
                MessageBox.Show(LocalText.IDS_CLS_EBOOKSTRUCT_DBGeneralTable_DBST_ARTIFACTS_VERSIONS_0 + ex.Message)
            End Try

            Return Nothing


        End Function

        ''' <summary>
        ''' Describes eight columns and, unlike the other builders, has no identity column at all;
        ''' the only required column is a varchar key. Two columns carry server-side defaults and
        ''' initialize queries instead of empty strings.
        ''' </summary>
        Private Function DBGeneralTable_DBST_ARTIFACTS_COMMENTS() As DatabaseSchemaDataTable
            Try

                Dim iRow As New DatabaseSchemaDataTable With {.TableName = LocalText.DBST_ARTIFACTS_COMMENTS}
                Dim NewRow As DatabaseSchemaRow = iRow.NewRow

                ' Non-null, not identity and typed varchar, so each comment record must be given
                ' its key value by the caller rather than receiving a generated number.
                NewRow.FieldName = LocalText.Fld_ARTIFACT_KEY
                NewRow.SQLTypeName = LocalText.sqlVARCHAR
                NewRow.DefaultValue = String.Empty
                NewRow.AllowNull = False
                NewRow.IsIdentity = False
                NewRow.InitializeQuery = String.Empty
                iRow.Rows.Add(NewRow)

                NewRow = iRow.NewRow

                NewRow.FieldName = LocalText.Fld_COMMENTS
                NewRow.SQLTypeName = LocalText.sqlNTEXT
                NewRow.DefaultValue = String.Empty
                NewRow.AllowNull = True
                NewRow.IsIdentity = False
                NewRow.InitializeQuery = String.Empty
                iRow.Rows.Add(NewRow)

                NewRow = iRow.NewRow

                ' DefaultValue and InitializeQuery both come from LocalText timestamp entries, so
                ' this column has both a default expression and a query attached, rather than the
                ' empty strings used elsewhere.
                NewRow.FieldName = LocalText.Fld_DATED
                NewRow.SQLTypeName = LocalText.sqlTEXT
                NewRow.DefaultValue = LocalText.sqlCURRENT_TIMESTAMP
                NewRow.AllowNull = True
                NewRow.IsIdentity = False
                NewRow.InitializeQuery = LocalText.sqlSELECT_CURRENT_TIMESTAMP
                iRow.Rows.Add(NewRow)

                NewRow = iRow.NewRow

                ' Like the previous column, it pairs a current-date default with a matching select
                ' query from LocalText; both values are carried through to the definition
                ' unchanged.
                NewRow.FieldName = LocalText.Fld_ASSIGNED_USER
                NewRow.SQLTypeName = LocalText.sqlDATE
                NewRow.DefaultValue = LocalText.sqlCURRENT_DATE
                NewRow.AllowNull = True
                NewRow.IsIdentity = False
                NewRow.InitializeQuery = LocalText.sqlSELECT_CURRENT_DATE
                iRow.Rows.Add(NewRow)

                NewRow = iRow.NewRow

                NewRow.FieldName = LocalText.Fld_CREATED_BY
                NewRow.SQLTypeName = LocalText.sqlNTEXT
                NewRow.DefaultValue = String.Empty
                NewRow.AllowNull = True
                NewRow.IsIdentity = False
                NewRow.InitializeQuery = String.Empty
                iRow.Rows.Add(NewRow)

                NewRow = iRow.NewRow

                ' This and the next two columns use LocalText.sqlMEMO, are nullable and have no
                ' default.
                NewRow.FieldName = LocalText.Fld_STATUS
                NewRow.SQLTypeName = LocalText.sqlMEMO
                NewRow.DefaultValue = String.Empty
                NewRow.AllowNull = True
                NewRow.IsIdentity = False
                NewRow.InitializeQuery = String.Empty
                iRow.Rows.Add(NewRow)

                NewRow = iRow.NewRow

                NewRow.FieldName = LocalText.Fld_SECURITY_GROUPS
                NewRow.SQLTypeName = LocalText.sqlMEMO
                NewRow.DefaultValue = String.Empty
                NewRow.AllowNull = True
                NewRow.IsIdentity = False
                NewRow.InitializeQuery = String.Empty
                iRow.Rows.Add(NewRow)

                NewRow = iRow.NewRow

                NewRow.FieldName = LocalText.Fld_USER_GROUPS
                NewRow.SQLTypeName = LocalText.sqlMEMO
                NewRow.DefaultValue = String.Empty
                NewRow.AllowNull = True
                NewRow.IsIdentity = False
                NewRow.InitializeQuery = String.Empty
                iRow.Rows.Add(NewRow)

                ' On success the table holds eight rows, with the varchar key first and the two
                ' defaulted columns third and fourth.
                Return iRow

            Catch ex As Exception
                MessageBox.Show(LocalText.IDS_CLS_EBOOKSTRUCT_DBGeneralTable_DBST_ARTIFACTS_COMMENTS_0 + ex.Message)
            End Try

            ' Reached only after the Catch branch has shown its message, so a Nothing return from
            ' this builder always follows a visible error.
            Return Nothing


        End Function


    End Class

End Namespace
