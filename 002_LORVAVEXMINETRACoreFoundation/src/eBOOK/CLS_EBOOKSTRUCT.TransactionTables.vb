' Builds in-memory column schemas for three related tables: a transaction header, its detail rows
' and its items. Each private builder creates one DatabaseSchemaDataTable named from an
' EBOOKTABLES constant. It then adds one DatabaseSchemaRow per column, in a fixed order, carrying
' the field name, a CFOTABLES type name, default value text, nullability, identity flag and
' initialization query text. The builders share no state apart from the class-level error text
' _MnjErrorCreateTable, so they can be called in any order, and each call returns a new table. Any
' exception during construction is reported in a message box, and the builder returns Nothing.
Imports DevExpress.XtraEditors
Imports LORVAVEX.EVRERA.Data.EBOOKTABLES
Imports LORVAVEX.EVRERA.Data.CFOTABLES
Imports LORVAVEX.EVRERA.Data.GeneralTables

Namespace eBook
Partial Public Class CLS_EBOOKSTRUCT
#Region "DBTables Schema"

    ''' <summary>
    ''' Describes the header table as 19 columns. The first, TRS_ID, is the only identity and the
    ''' only non-nullable column. Every other column is nullable, has an empty default and has no
    ''' initialization query. The position of each column in Rows follows the order of the Add calls
    ''' below.
    ''' </summary>
    Private Function GetDBTableEBOOK_TRSHDR_CFO() As DatabaseSchemaDataTable
        Dim tmpRow As DatabaseSchemaRow
        ' Starts as Nothing and is assigned only after every column has been added. The caller
        ' therefore gets either a complete schema or Nothing, never a partly filled table.
        Dim tmpTable As DatabaseSchemaDataTable = Nothing

        Try
            ' The object initializer sets TableName before any row is created, so every row built
            ' from this table belongs to the table named by EBOOKTABLES.CFOTable.
            Dim Tabla As New DatabaseSchemaDataTable() With {.TableName = EBOOKTABLES.CFOTable}

            With Tabla
                ' NewRow returns a new typed row shaped by the table's columns, but the row is not
                ' in the table until Rows.Add. Reassigning tmpRow for the next column therefore
                ' leaves rows that were already added unchanged.
                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.trshdr_cfo.TRS_ID
                tmpRow.SQLTypeName = CFOTABLES.TypeName.LongType
                ' An empty DefaultValue is used for every header column. The detail and item
                ' builders place CFOTABLES.TypeDefaultValue constants here for some columns
                ' instead.
                tmpRow.DefaultValue = String.Empty
                tmpRow.AllowNull = False
                ' Identity is paired with AllowNull False. No other column in this table sets
                ' either flag that way.
                tmpRow.IsIdentity = True
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.trshdr_cfo.TRS_RVWID
                ' LongType, the same type name as the identity column TRS_ID.
                tmpRow.SQLTypeName = CFOTABLES.TypeName.LongType
                tmpRow.DefaultValue = String.Empty
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.trshdr_cfo.TRS_HDR_ID
                ' Starting here, the reference ID columns use IntegerType, while the table's own
                ' key and TRS_RVWID use LongType.
                tmpRow.SQLTypeName = CFOTABLES.TypeName.IntegerType
                tmpRow.DefaultValue = String.Empty
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.trshdr_cfo.TRS_INQ_ID
                tmpRow.SQLTypeName = CFOTABLES.TypeName.IntegerType
                tmpRow.DefaultValue = String.Empty
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.trshdr_cfo.TRS_DTL_ID
                tmpRow.SQLTypeName = CFOTABLES.TypeName.IntegerType
                tmpRow.DefaultValue = String.Empty
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.trshdr_cfo.TRS_CMT_ID
                tmpRow.SQLTypeName = CFOTABLES.TypeName.IntegerType
                tmpRow.DefaultValue = String.Empty
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.trshdr_cfo.TRS_ITM_ID
                tmpRow.SQLTypeName = CFOTABLES.TypeName.IntegerType
                tmpRow.DefaultValue = String.Empty
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                ' Holds an integer code like the ID columns above, with the same nullable,
                ' empty-default settings.
                tmpRow.FieldName = EBOOKTABLES.trshdr_cfo.TRS_CRNT_DSPSTN
                tmpRow.SQLTypeName = CFOTABLES.TypeName.IntegerType
                tmpRow.DefaultValue = String.Empty
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.trshdr_cfo.TRS_TYP
                tmpRow.SQLTypeName = CFOTABLES.TypeName.IntegerType
                tmpRow.DefaultValue = String.Empty
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.trshdr_cfo.TRS_ACT_ID
                tmpRow.SQLTypeName = CFOTABLES.TypeName.IntegerType
                tmpRow.DefaultValue = String.Empty
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.trshdr_cfo.TRS_SBJ
                ' TRS_SBJ is declared with DateType. Callers reading this column get the type
                ' exactly as declared here.
                tmpRow.SQLTypeName = CFOTABLES.TypeName.DateType
                tmpRow.DefaultValue = String.Empty
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.trshdr_cfo.TRS_VRBT_STMT
                ' The string columns from here on all use MediumStringType. ShortStringType and
                ' MemoType appear only in the item table.
                tmpRow.SQLTypeName = CFOTABLES.TypeName.MediumStringType
                tmpRow.DefaultValue = String.Empty
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.trshdr_cfo.TRS_STS
                tmpRow.SQLTypeName = CFOTABLES.TypeName.MediumStringType
                tmpRow.DefaultValue = String.Empty
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                ' Dates and user names for submission, creation and update follow as pairs of
                ' DateType and MediumStringType columns, all nullable.
                tmpRow.FieldName = EBOOKTABLES.trshdr_cfo.TRS_SBMSN_DT
                tmpRow.SQLTypeName = CFOTABLES.TypeName.DateType
                tmpRow.DefaultValue = String.Empty
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.trshdr_cfo.TRS_CREAT_BY
                tmpRow.SQLTypeName = CFOTABLES.TypeName.MediumStringType
                tmpRow.DefaultValue = String.Empty
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.trshdr_cfo.TRS_CREAT_DT
                tmpRow.SQLTypeName = CFOTABLES.TypeName.DateType
                tmpRow.DefaultValue = String.Empty
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.trshdr_cfo.TRS_UPDT_BY
                tmpRow.SQLTypeName = CFOTABLES.TypeName.MediumStringType
                tmpRow.DefaultValue = String.Empty
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.trshdr_cfo.TRS_UPDT_DT
                tmpRow.SQLTypeName = CFOTABLES.TypeName.DateType
                tmpRow.DefaultValue = String.Empty
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                ' TRS_RMRKS is the last header column, so it sits at the final index of Rows.
                tmpRow.FieldName = EBOOKTABLES.trshdr_cfo.TRS_RMRKS
                tmpRow.SQLTypeName = CFOTABLES.TypeName.MediumStringType
                tmpRow.DefaultValue = String.Empty
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)


            End With

            ' Reached only when every Add succeeded. An exception thrown earlier skips this
            ' assignment.
            tmpTable = Tabla
        Catch ex As Exception
            ' The + operator joins the class-level prefix text with the exception message.
            ' Execution then continues to the Return, which yields Nothing.
            MessageBox.Show(_MnjErrorCreateTable + ex.Message)
        End Try

        ' Returns Nothing after a failure, so callers must check for Nothing before using the
        ' schema.
        Return tmpTable
    End Function

    ''' <summary>
    ''' Describes the detail table as 9 columns. TRS_DTL_ID is the sole identity and the only
    ''' non-nullable column. The last three version columns are the only ones in this table that
    ''' carry initialization query text.
    ''' </summary>
    Private Function GetDBTableEBOOK_TRSDTL_CFO() As DatabaseSchemaDataTable
        Dim tmpRow As DatabaseSchemaRow
        Dim tmpTable As DatabaseSchemaDataTable = Nothing

        Try
            ' The table name comes from EBOOKTABLES.DTLTable. The field names come from the
            ' trsdtl_cfo constants rather than the header's trshdr_cfo set.
            Dim Tabla As New DatabaseSchemaDataTable() With {.TableName = EBOOKTABLES.DTLTable}

            With Tabla
                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.trsdtl_cfo.TRS_DTL_ID
                ' The identity key here is LongType, as in the header table.
                tmpRow.SQLTypeName = CFOTABLES.TypeName.LongType
                tmpRow.DefaultValue = String.Empty
                tmpRow.AllowNull = False
                tmpRow.IsIdentity = True
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.trsdtl_cfo.TRS_ID
                ' TRS_ID is IntegerType in this table, while the header declares its own TRS_ID as
                ' LongType.
                tmpRow.SQLTypeName = CFOTABLES.TypeName.IntegerType
                tmpRow.DefaultValue = String.Empty
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.trsdtl_cfo.TRS_LST_DSPSTN
                ' TRS_LST_DSPSTN is declared as DateType, unlike the header's TRS_CRNT_DSPSTN,
                ' which is IntegerType.
                tmpRow.SQLTypeName = CFOTABLES.TypeName.DateType
                tmpRow.DefaultValue = String.Empty
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.trsdtl_cfo.TRS_RSPNS
                tmpRow.SQLTypeName = CFOTABLES.TypeName.IntegerType
                ' TRS_RSPNS is the first column in this file to take a non-empty default,
                ' CFOTABLES.TypeDefaultValue.CeroString. The two version columns below use the
                ' related CeroStringReal and CeroStringInteger constants instead.
                tmpRow.DefaultValue = CFOTABLES.TypeDefaultValue.CeroString
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.trsdtl_cfo.TRS_RSPNS_DT
                ' TRS_RSPNS_DT is declared as MediumStringType, not DateType.
                tmpRow.SQLTypeName = CFOTABLES.TypeName.MediumStringType
                tmpRow.DefaultValue = String.Empty
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.trsdtl_cfo.TRS_RSPNS_BY
                tmpRow.SQLTypeName = CFOTABLES.TypeName.MediumStringType
                tmpRow.DefaultValue = String.Empty
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.trsdtl_cfo.VRSN_IN_DSPTE
                ' VRSN_IN_DSPTE uses BigIntType, a separate type name from LongType. It keeps an
                ' empty default but gets query text from trsdtl_cfo.QRY_VRSN_IN_DSPTE.
                tmpRow.SQLTypeName = CFOTABLES.TypeName.BigIntType
                tmpRow.DefaultValue = String.Empty
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                ' InitializeQuery takes a trsdtl_cfo constant here instead of String.Empty. The
                ' same pattern is used for the two DoubleType version columns that follow.
                tmpRow.InitializeQuery = EBOOKTABLES.trsdtl_cfo.QRY_VRSN_IN_DSPTE
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.trsdtl_cfo.VRSN_BSLN
                ' VRSN_BSLN and VRSN_LTST are both DoubleType with their own query constants.
                ' Their defaults differ: CeroStringReal here and CeroStringInteger on the next
                ' column.
                tmpRow.SQLTypeName = CFOTABLES.TypeName.DoubleType
                tmpRow.DefaultValue = CFOTABLES.TypeDefaultValue.CeroStringReal 'Cero
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = EBOOKTABLES.trsdtl_cfo.QRY_VRSN_BSLN
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.trsdtl_cfo.VRSN_LTST
                tmpRow.SQLTypeName = CFOTABLES.TypeName.DoubleType
                ' The default comes from CeroStringInteger even though the column type is
                ' DoubleType.
                tmpRow.DefaultValue = CFOTABLES.TypeDefaultValue.CeroStringInteger
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = EBOOKTABLES.trsdtl_cfo.QRY_VRSN_LTST
                .Rows.Add(tmpRow)


            End With

            ' As in the header builder, the table is published only after all 9 columns are added.
            tmpTable = Tabla
        Catch ex As Exception
            MessageBox.Show(_MnjErrorCreateTable + ex.Message)
        End Try

        ' Returns Nothing if the message box path ran.
        Return tmpTable
    End Function

    ''' <summary>
    ''' Describes the item table as 22 columns, the widest of the three. Four columns are declared
    ''' non-nullable: ITM_ID, TRS_INQ_ID, TRS_ITM_SQNC_NMBR and TRS_IMPCT_TO_PRTCPNT. Of these, only
    ''' ITM_ID is an identity.
    ''' </summary>
    Private Function GetDBTableEBOOK_ITM_CFO() As DatabaseSchemaDataTable
        Dim tmpRow As DatabaseSchemaRow
        Dim tmpTable As DatabaseSchemaDataTable = Nothing

        Try
            ' The table name comes from EBOOKTABLES.ITMTable, and the field names come from the
            ' itm_cfo constants.
            Dim Tabla As New DatabaseSchemaDataTable() With {.TableName = EBOOKTABLES.ITMTable}

            With Tabla
                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.itm_cfo.ITM_ID
                tmpRow.SQLTypeName = CFOTABLES.TypeName.LongType
                tmpRow.DefaultValue = String.Empty
                tmpRow.AllowNull = False
                tmpRow.IsIdentity = True
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.itm_cfo.TRS_CMT_ID
                ' TRS_CMT_ID is declared here as MediumStringType with a CeroStringReal default,
                ' while the header stores TRS_CMT_ID as IntegerType.
                tmpRow.SQLTypeName = CFOTABLES.TypeName.MediumStringType
                tmpRow.DefaultValue = CFOTABLES.TypeDefaultValue.CeroStringReal
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.itm_cfo.TRS_INQ_ID
                tmpRow.SQLTypeName = CFOTABLES.TypeName.IntegerType
                tmpRow.DefaultValue = String.Empty
                ' AllowNull is False without IsIdentity. This is the first such column in the
                ' file, and its default stays empty.
                tmpRow.AllowNull = False
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.itm_cfo.TRS_ITM_SQNC_NMBR
                ' TRS_ITM_SQNC_NMBR is the only column in the file declared with ShortStringType,
                ' and it is also non-nullable.
                tmpRow.SQLTypeName = CFOTABLES.TypeName.ShortStringType
                tmpRow.DefaultValue = String.Empty
                tmpRow.AllowNull = False
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)


                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.itm_cfo.TRS_RFRNCE
                tmpRow.SQLTypeName = CFOTABLES.TypeName.MediumStringType
                ' RFRNCE and RQRMNT are MediumStringType columns defaulting to CeroStringInteger,
                ' while PRMRY_DPNDNCY below defaults to CeroStringReal.
                tmpRow.DefaultValue = CFOTABLES.TypeDefaultValue.CeroStringInteger
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.itm_cfo.TRS_RQRMNT
                tmpRow.SQLTypeName = CFOTABLES.TypeName.MediumStringType
                tmpRow.DefaultValue = CFOTABLES.TypeDefaultValue.CeroStringInteger
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.itm_cfo.PRMRY_DPNDNCY
                tmpRow.SQLTypeName = CFOTABLES.TypeName.MediumStringType
                tmpRow.DefaultValue = CFOTABLES.TypeDefaultValue.CeroStringReal
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.itm_cfo.VRSN_IN_DSPTE
                tmpRow.SQLTypeName = CFOTABLES.TypeName.BigIntType
                ' The default comes from the table-specific itm_cfo.DFLT_VRSN_IN_DSPTE rather than
                ' a shared CFOTABLES value. The query text comes from itm_cfo.QRY_VRSN_IN_DSPTE.
                tmpRow.DefaultValue = EBOOKTABLES.itm_cfo.DFLT_VRSN_IN_DSPTE
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = EBOOKTABLES.itm_cfo.QRY_VRSN_IN_DSPTE
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.itm_cfo.SCNDRY_DPNDNCY
                ' SCNDRY_DPNDNCY is the only MemoType column in the file. Its default also comes
                ' from an itm_cfo constant.
                tmpRow.SQLTypeName = CFOTABLES.TypeName.MemoType
                tmpRow.DefaultValue = EBOOKTABLES.itm_cfo.DFLT_SCNDRY_DPNDNCY
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.itm_cfo.TRS_IMPCT_TO_PRTCPNT
                tmpRow.SQLTypeName = CFOTABLES.TypeName.MediumStringType
                tmpRow.DefaultValue = String.Empty
                ' TRS_IMPCT_TO_PRTCPNT is the last of the four non-nullable columns in this table.
                tmpRow.AllowNull = False
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.itm_cfo.TRS_IMPCT_TO_MNGMNT
                ' IMPCT_TO_MNGMNT, TRS_ACTNS and TRSITM_CLSD are BooleanType columns defaulting to
                ' CFOTABLES.TypeDefaultValue.FalseString.
                tmpRow.SQLTypeName = CFOTABLES.TypeName.BooleanType
                tmpRow.DefaultValue = CFOTABLES.TypeDefaultValue.FalseString
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.itm_cfo.TRS_ACTNS
                tmpRow.SQLTypeName = CFOTABLES.TypeName.BooleanType
                tmpRow.DefaultValue = CFOTABLES.TypeDefaultValue.FalseString
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.itm_cfo.TRS_SCCSS_CRTRN
                tmpRow.SQLTypeName = CFOTABLES.TypeName.DoubleType
                tmpRow.DefaultValue = String.Empty
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                ' TRS_SCCSS_CRTRN has an empty default but takes query text from
                ' itm_cfo.QRY_TRS_SCCSS_CRTRN. In this table, only this column, VRSN_IN_DSPTE and
                ' TRSITM_VRSN_BSLN set an InitializeQuery.
                tmpRow.InitializeQuery = EBOOKTABLES.itm_cfo.QRY_TRS_SCCSS_CRTRN
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.itm_cfo.TRSITM_PRD_OF_ACTVTY
                tmpRow.SQLTypeName = CFOTABLES.TypeName.BooleanType
                ' TRSITM_PRD_OF_ACTVTY and TRSITM_ACTV are BooleanType but keep an empty default,
                ' unlike the FalseString booleans.
                tmpRow.DefaultValue = String.Empty
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.itm_cfo.TRSITM_ACTVTY_TYP
                tmpRow.SQLTypeName = CFOTABLES.TypeName.MediumStringType
                tmpRow.DefaultValue = String.Empty
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.itm_cfo.TRSITM_STS
                tmpRow.SQLTypeName = CFOTABLES.TypeName.MediumStringType
                tmpRow.DefaultValue = String.Empty
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.itm_cfo.TRSITM_ORDR
                ' TRSITM_ORDR is the only IntegerType column in the item table apart from
                ' TRS_INQ_ID.
                tmpRow.SQLTypeName = CFOTABLES.TypeName.IntegerType
                tmpRow.DefaultValue = String.Empty
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.itm_cfo.TRSITM_VRSN_BSLN
                tmpRow.SQLTypeName = CFOTABLES.TypeName.DoubleType
                ' TRSITM_VRSN_BSLN mirrors the detail table's VRSN_LTST setup: DoubleType, a
                ' CeroStringInteger default and query text from an itm_cfo constant.
                tmpRow.DefaultValue = CFOTABLES.TypeDefaultValue.CeroStringInteger
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = EBOOKTABLES.itm_cfo.QRY_TRSITM_VRSN_BSLN
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.itm_cfo.TRSITM_ACTV
                tmpRow.SQLTypeName = CFOTABLES.TypeName.BooleanType
                tmpRow.DefaultValue = String.Empty
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.itm_cfo.TRSITM_CLSD
                tmpRow.SQLTypeName = CFOTABLES.TypeName.BooleanType
                tmpRow.DefaultValue = CFOTABLES.TypeDefaultValue.FalseString
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.itm_cfo.TRSITM_AMNT
                ' TRSITM_AMNT is DoubleType with an empty default and no query.
                tmpRow.SQLTypeName = CFOTABLES.TypeName.DoubleType
                tmpRow.DefaultValue = String.Empty
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)

                tmpRow = .NewRow
                tmpRow.FieldName = EBOOKTABLES.itm_cfo.TRSITM_NTS
                ' TRSITM_NTS is the final column, so it takes the last index in Rows.
                tmpRow.SQLTypeName = CFOTABLES.TypeName.MediumStringType
                tmpRow.DefaultValue = String.Empty
                tmpRow.AllowNull = True
                tmpRow.IsIdentity = False
                tmpRow.InitializeQuery = String.Empty
                .Rows.Add(tmpRow)

            End With

            ' Assigned only after all 22 Add calls succeed.
            tmpTable = Tabla
        Catch ex As Exception
            ' Uses the same error prefix as the other two builders, so the message alone does not
            ' say which table failed.
            MessageBox.Show(_MnjErrorCreateTable + ex.Message)
        End Try

        ' Returns either the full item schema or Nothing.
        Return tmpTable
    End Function

#End Region
End Class
End Namespace
