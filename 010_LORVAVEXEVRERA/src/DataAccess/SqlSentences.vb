Namespace DataAccess
    ''' <summary>
    ''' SQL text of the internal books that the data layers format with String.Format. The trigger
    ''' book (CoreFoundation's CLS_TriggersSQL_DAL) keeps its rows in the book's header table,
    ''' keyed by num_Doc, and builds its CREATE/ALTER TRIGGER script from these pieces, in the
    ''' layout of CLS_ProceduresDbDAL's procedure script (comment header, GO, statement).
    ''' </summary>
    Public NotInheritable Class SqlSentences

        Public NotInheritable Class Sp_Sel_iTriggersSQL
            ''' <summary>{0} header table.</summary>
            Public Const SelWithAllData_Simple As String = "SELECT num_Doc, Name, Code, Description, BookNameTrigger FROM [{0}]"
            ''' <summary>{0} header table, {1} column, {2} value (quotes doubled by the caller).</summary>
            Public Const SelWithWhereFromColumn As String = "SELECT * FROM [{0}] WHERE [{1}] = '{2}'"
            ''' <summary>{0} header table, {1} num_Doc.</summary>
            Public Const Sel_With_Id As String = "SELECT * FROM [{0}] WHERE num_Doc = {1}"
            ''' <summary>{0} header table, {1} num_Doc; returns the rows deleted.</summary>
            Public Const Delete_With_Id As String = "DELETE FROM [{0}] WHERE num_Doc = {1}; SELECT @@ROWCOUNT"
            ''' <summary>
            ''' The triggers of the database: Name is the trigger, BookNameTrigger the table it is on
            ''' (the columns of the same meaning in the trigger book).
            ''' </summary>
            Public Const Sel_TriggersBDD As String = "SELECT t.name AS Name, OBJECT_NAME(t.parent_id) AS BookNameTrigger, t.is_disabled AS IsDisabled, t.create_date AS CreateDate, t.modify_date AS ModifyDate FROM sys.triggers t WHERE t.parent_class = 1 ORDER BY 2, 1"
            Public Const All_Simple As String = Sel_TriggersBDD

            ''' <summary>{0} trigger name.</summary>
            Public Const CreateTriggerSpe As String = "CREATE TRIGGER [{0}]"
            Public Const AlterTrigger As String = "ALTER TRIGGER [{0}]"
            Public Const PrintStartingMsg As String = "/**************************************************************"
            ''' <summary>{0} the time the script is generated; closes the comment header.</summary>
            Public Const Print_Date As String = "Insert Update Trigger Script" & vbCrLf & "Generated at  : {0}" & vbCrLf & "**************************************************************/"
            ''' <summary>
            ''' Set between the comment header and CREATE/ALTER TRIGGER of a script sent as one command: SQL
            ''' Server takes no GO there (a client tool's batch separator), so it is empty.
            ''' </summary>
            Public Const Go As String = ""
            ''' <summary>Nothing may stand before CREATE/ALTER TRIGGER but the comment header: the trigger must open its batch.</summary>
            Public Const AutoInc As String = ""
            ''' <summary>Follows "ON " and the table.</summary>
            Public Const filterIUD As String = ""
            ''' <summary>Followed by the actions, e.g. "INSERT, UPDATE".</summary>
            Public Const InternalIUD As String = "AFTER "
            Public Const Insert As String = "INSERT"
            Public Const UPDATE As String = "UPDATE"
            Public Const Delete As String = "DELETE"
            Public Const Comma As String = ", "
            Public Const AS_ As String = "AS"
            Public Const Begin As String = "BEGIN"
            Public Const [End] As String = "END"
        End Class

        Public NotInheritable Class Sp_Alt_iTriggersSQL
            ''' <summary>
            ''' Widens the TriggerScript column of the trigger book's header table (found in
            ''' tab_mc_blqs as GetHeaderTableName finds it) so that whole scripts fit; returns 1 when
            ''' the table exists, else 0.
            ''' </summary>
            Public Const UpdateFieldScriptBefore As String = "DECLARE @t NVARCHAR(128) = (SELECT TOP 1 NOM_BLQ FROM tab_mc_blqs WHERE NOM_BLQ LIKE '%iTriggersSQL%'); " &
                "IF @t IS NULL SELECT 0 ELSE BEGIN EXEC('ALTER TABLE [' + @t + '] ALTER COLUMN TriggerScript NVARCHAR(MAX) NULL'); SELECT 1 END"
        End Class

    End Class
End Namespace
