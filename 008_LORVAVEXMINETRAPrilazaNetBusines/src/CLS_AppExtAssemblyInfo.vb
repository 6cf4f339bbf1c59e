Imports System.Reflection
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Prilaza_Net.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.PRILAZA_NET.EntityObjects
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.Classes

Public Class CLS_AppExtAssemblyInfo

  Public Shared Function GetAssemblies() As DataTable
    Try


      Dim dt As New DataTable("Assemblies")
      dt.Columns.Add("AssemblyName", GetType(String))
      dt.Columns.Add("AssemblyDescription", GetType(String))
      dt.Columns.Add("AssemblyIcon", GetType(Image))
      dt.Columns.Add("ResourceName", GetType(String))
      dt.Columns.Add("Selected", GetType(Boolean))
      dt.Columns.Add("AssemblyClassFullName", GetType(String))
      dt.Columns.Add("AssemblyClassPath", GetType(String))
      dt.Columns.Add("AssemblyClassUrl", GetType(String))
      Dim _ExportedTypes As Type() = GetType(CLS_AssemblyStructure).Assembly.GetExportedTypes()

      If Not _ExportedTypes Is Nothing Then
        If _ExportedTypes.Length > 0 Then
          Dim t As Type = Nothing
          Dim _Types As Type() = _ExportedTypes
          For Each t In _Types
            If t.IsClass Then
              If GetType(CLS_AssemblyStructure).Equals(t.BaseType) Then
                Dim _Instance As Object = GetType(CLS_AssemblyStructure).Assembly.CreateInstance(t.FullName)
                If Not _Instance Is Nothing Then
                  Dim _Assembly As CLS_AssemblyStructure = DirectCast(_Instance, CLS_AssemblyStructure)

                  Dim dr As DataRow = dt.NewRow()
                  dr("AssemblyName") = _Assembly.GetAssemblyName()
                  dr("AssemblyDescription") = _Assembly.GetAssemblyDescription
                  dr("ResourceName") = t.FullName
                  dr("Selected") = False
                  dr("AssemblyIcon") = _Assembly.GetAssemblyIcon()
                  dr("AssemblyClassUrl") = _Assembly.GetAssemblyUrl()
                  dt.Rows.Add(dr)
                End If
              End If
            End If
          Next
        End If
      End If

      Return dt

    Catch ex As Exception
      Dim ms As String = String.Format("Msg: {0}{1}Stack: {2}", ex.Message, cmLog.Comma, ex.StackTrace)
      Console.WriteLine(ms)
      Throw New Exception(ms)
    End Try
  End Function

  Public Shared Function InstallAssembly(ByVal Project As CLS_ProjectInfo ,ByVal ClassFullName As String  , ByVal Progress As Object) As Boolean

       Return InstallAssembly(New CoreFoundation.Prilaza_Net.BusinessLayer.CLS_Project().GetConnectionStringsObject(Project ), ClassFullName  , Progress)
  End Function

  Public Shared Function InstallAssembly(ByVal ProjectCfg As CLS_Config99 ,ByVal ClassFullName As String  , ByVal Progress As Object) As Boolean
    If Not ProjectCfg Is Nothing AndAlso Not ClassFullName Is Nothing Then
      Dim _Instance As Object = GetType(CLS_AssemblyStructure).Assembly.CreateInstance(ClassFullName)
      If Not _Instance Is Nothing Then
        Dim _Assembly As CLS_AssemblyStructure = DirectCast(_Instance, CLS_AssemblyStructure)
        LORVAVEX.EVRERA.[GLOBAL].CONFIG = ProjectCfg
        LORVAVEX.EVRERA.[GLOBAL].gUsuario = CLS_USUARIO.GetUsuaurioByLogin_(cmMinetraUS)

        If Not Progress Is Nothing Then
          If TypeOf Progress Is LORVAVEX.EVRERA.Data.GeneralTables.ProgressTableDataTable Then
            _Assembly.ProgressTable = Progress
          End If
        End If

        _Assembly.ExecuteAssemblyBookStructure()

        'Registramos el Satellite en la configuracion del eBook
        Dim eBkBAL As New CLS_SatelliteBAL()
        eBkBAL.RegisterSatellite(_Assembly.GetAssemblyName, String.Empty)

        ''Registramos el satellite en el servidor de licencia 
        Try
          Dim _LicenseServiceProxy As New CLS_LicenseServiceProxy
          _LicenseServiceProxy.LicenseServiceActive()
          _LicenseServiceProxy.RegisterSatellite(ProjectCfg.ProjectCode, _Assembly.GetAssemblyName)
        Catch
        End Try
        Return True
      Else
        Throw New Exception(cmNOTSTANTIANLASSEMBLY)
      End If
    Else
      Throw New ArgumentException(cmPCNOEMPTY)
    End If

  End Function

  Public Shared Function UninstallAssembly(ByVal Project As CLS_ProjectInfo ,ByVal ClassFullName As String  ) As Boolean

       Return UninstallAssembly(New CoreFoundation.Prilaza_Net.BusinessLayer.CLS_Project().GetConnectionStringsObject(Project ), ClassFullName )
  End Function

  Public Shared Function UninstallAssembly(ByVal ProjectCfg As CLS_Config99 ,ByVal ClassFullName As String  ) As Boolean
    If Not ProjectCfg Is Nothing AndAlso Not ClassFullName Is Nothing Then
      Dim _Instance As Object = GetType(CLS_AssemblyStructure).Assembly.CreateInstance(ClassFullName)
      If Not _Instance Is Nothing Then
        Dim _Assembly As CLS_AssemblyStructure = DirectCast(_Instance, CLS_AssemblyStructure)

        LORVAVEX.EVRERA.[GLOBAL].CONFIG = ProjectCfg
        LORVAVEX.EVRERA.[GLOBAL].gUsuario = CLS_USUARIO.GetUsuaurioByLogin_(cmMinetraUS)

        _Assembly.UnInstallSatellite(ProjectCfg.ProjectCode)
        Return True
      Else
        Throw New Exception(cmNOTSTANTIANLASSEMBLY)
      End If
    Else
      Throw New ArgumentException(cmPCNOEMPTY)
    End If

  End Function

  Public Shared Function VerifyInstalledAssemblies(ByVal Progress As Object   ) As Integer
    Dim _AssembliesNames As DataTable = GetAssemblies()
    If Not _AssembliesNames Is Nothing Then
      If _AssembliesNames.Rows.Count > 0 Then
        Dim _InstalledList As List(Of String) = CLS_AppExtAssemblyBookConfig.GetInstalledAssemblies(LORVAVEX.EVRERA.[GLOBAL].CONFIG)
        If Not _InstalledList Is Nothing Then
          If _InstalledList.Count > 0 Then
            For Each AssemblyName As String In _InstalledList
              Dim rows As DataRow() = _AssembliesNames.Select(String.Format("AssemblyName = '{0}'", AssemblyName), String.Empty, DataViewRowState.CurrentRows)
              If rows IsNot Nothing AndAlso rows.Length > 0 Then
                InstallAssembly(LORVAVEX.EVRERA.[GLOBAL].CONFIG, rows(0)("ResourceName").ToString.Trim, Progress)
              End If
            Next 'AssemblyName
          End If
        End If
      End If
    End If

  End Function
End Class
