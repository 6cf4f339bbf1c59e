' Tests of CoreFoundation (002-004) jobs that need no database.
Public Class CoreFoundationTests

    ' Project provisioning (004 Prilaza_Net CLS_Project) creates the DORVOVIK (users and permissions) tables of a
    ' new project from the structure definitions that DORVOVIK.CLS_ABCPSTRUCT builds: one schema table a database
    ' table, one row a column in column order, the first one the identity key.
    <Fact>
    Public Sub DorvovikTableStruct_DefinesEveryTableWithItsKeyFirst()
        Dim ds As DataSet = LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.CLS_ABCPSTRUCT.getTableStruct()

        Assert.NotNull(ds)
        Assert.Equal(21, ds.Tables.Count)
        Dim classes As DataTable = ds.Tables(0)
        Assert.Equal(2, classes.Rows.Count)
        Assert.True(CBool(classes.Rows(0)("IsIdentity")))
        Assert.False(CBool(classes.Rows(0)("AllowNull")))
        Assert.True(CBool(classes.Rows(1)("AllowNull")))
    End Sub

End Class
