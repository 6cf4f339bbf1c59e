Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.MINETRA.Prilaza_Net.BusinessLayer

''' <summary>
''' Jobs of the Prilaza_Net business layer (part 008) that need no database: the list of extension
''' assemblies and the checks that guard installing one.
''' </summary>
Public Class PrilazaNetTests

    <Fact>
    Public Sub GetAssemblies_ListsTheCrmExtension()
        Dim table As DataTable = CLS_AppExtAssemblyInfo.GetAssemblies()
        Dim rows As DataRow() = table.Select("AssemblyName = 'CRM'")
        Assert.Single(rows)
        Assert.Equal("LORVAVEX.MINETRA.CoreFoundation.CRM.BusinessLayer.CLS_CRM", rows(0)("ResourceName"))
        Assert.False(CBool(rows(0)("Selected")))
    End Sub

    <Fact>
    Public Sub InstallAssembly_RejectsMissingConfigurationAndUnknownClass()
        Assert.Throws(Of ArgumentException)(Function() CLS_AppExtAssemblyInfo.InstallAssembly(CType(Nothing, CLS_Config99), "LORVAVEX.MINETRA.CoreFoundation.CRM.BusinessLayer.CLS_CRM", Nothing))
        Dim ex As Exception = Assert.Throws(Of Exception)(Function() CLS_AppExtAssemblyInfo.InstallAssembly(New CLS_Config99(), "No.Such.Extension", Nothing))
        Assert.False(String.IsNullOrEmpty(ex.Message))
    End Sub

End Class
