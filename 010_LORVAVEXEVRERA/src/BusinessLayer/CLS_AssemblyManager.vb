' Loads a DLL either into the current application domain or into a newly created one, finds a
' class named CLS_AssemblySelfBreace in it, and calls that class's ExecuteOption(String, String,
' String) method by reflection. The nested Assm object does the loading and invoking. When a
' separate domain is used, Assm is created in that domain and reached through a proxy, and the
' manager's public methods only check that a load happened and wrap errors. Progress travels the
' other way: the loaded class raises JSON text through a FeedBack object, Assm turns it into
' FeedBackInfo, and the manager re-raises OnReceiveFeedBack, optionally on SyncContext. A load
' must come before VerifyRequirements or ExecuteOption.
Imports System.Security.Policy
Imports System.Reflection
Imports System.IO
Imports System.Text
Namespace BusinessLayer
Public Class CLS_AssemblyManager
    Implements IDisposable

    ''' <summary>
    ''' Set only by the two-argument LoadAssembly. While it is Nothing, UnloadAssembly does nothing,
    ''' and an assembly loaded by the one-argument overload stays in the current domain.
    ''' </summary>
    Dim _AppDomain As AppDomain = Nothing
    ''' <summary>
    ''' Holds either a local Assm or a proxy to an Assm living in _AppDomain; whether it is set
    ''' alone decides AssemblyIsLoaded.
    ''' </summary>
    Private _Assembly_Main As Assm = Nothing
    Private _AssemblyInfo As FileInfo = Nothing

    Public Event OnReceiveFeedBack As EventHandler(Of FeedBackInfo)
    ReadOnly Property AssemblyIsLoaded As Boolean
        Get
            Return _Assembly_Main IsNot Nothing
        End Get
    End Property
    ReadOnly Property AssemblyFileInfo As FileInfo
        Get
            Return _AssemblyInfo
        End Get
    End Property
    ''' <summary>
    ''' When set, feedback events are posted to this context instead of being raised on whichever
    ''' thread produced them.
    ''' </summary>
    Property SyncContext As Threading.SynchronizationContext

    ''' <summary>
    ''' Loads into the current domain, so the assembly cannot be unloaded later. The handler is
    ''' attached straight to the local Assm because no domain boundary is crossed.
    ''' </summary>
    Public Sub LoadAssembly(AssemblyPath As String)
        Dim _assm_file = Assm.VerifyFile(AssemblyPath)
        Me._Assembly_Main = New Assm
        AddHandler _Assembly_Main.OnReceiveFeedBack, AddressOf On_OnReceiveFeedBack
        _Assembly_Main.LoadAssembly(_assm_file.FullName)
        Me._AssemblyInfo = _assm_file

    End Sub
    ''' <summary>
    ''' Loads into a fresh AppDomain that shares the current base directory and configuration file.
    ''' Any failure, including path validation, is rethrown as a new exception that carries only the
    ''' original message.
    ''' </summary>
    Public Sub LoadAssembly(ByVal NewDomainName As String, AssemblyPath As String)
        Try
            Dim _assm_file = Assm.VerifyFile(AssemblyPath)

            ' Without a name, one is derived from the file name: a path ending in Plugin.dll
            ' starts from Plugin before Funciones.RemoveSpecialCharacters is applied.
            If String.IsNullOrWhiteSpace(NewDomainName) Then
                NewDomainName = Funciones.RemoveSpecialCharacters(Path.GetFileNameWithoutExtension(_assm_file.Name))
            End If
            Dim setup As New AppDomainSetup
            setup.ApplicationName = NewDomainName
            setup.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory
            setup.DisallowBindingRedirects = False
            setup.DisallowCodeDownload = True
            setup.ConfigurationFile = AppDomain.CurrentDomain.SetupInformation.ConfigurationFile

            ' Runs after the path has been validated, so a bad path leaves the previous domain
            ' loaded, while a valid one tears the previous domain down first.
            Me.UnloadAssembly()
            Dim evidence As New Evidence(AppDomain.CurrentDomain.Evidence)
            Me._AppDomain = AppDomain.CreateDomain(NewDomainName, evidence, setup)
            ' Assm is a MarshalByRefObject, so this call returns a proxy and the target DLL is
            ' later loaded inside the new domain, not this one.
            Me._Assembly_Main = TryCast(_AppDomain.CreateInstanceAndUnwrap(Assembly.GetExecutingAssembly().FullName, GetType(Assm).FullName), Assm)

            ' The relay is created in this domain and subscribes to the remote Assm's event. The
            ' manager listens to the relay, so feedback raised in the other domain reaches
            ' On_OnReceiveFeedBack here.
            Dim _selfbreace As New ClassAssmEx(_Assembly_Main)
            AddHandler _selfbreace.OnReceiveFeedBack, AddressOf On_OnReceiveFeedBack

            _Assembly_Main.LoadAssembly(_assm_file.FullName)
            Me._AssemblyInfo = _assm_file
        Catch ex As Exception
            Throw New Exception($"No se puede cargar el ensamble. {ex.Message}")
        End Try
    End Sub
    ''' <summary>
    ''' Unloading the domain discards the proxy and every type loaded there. If AppDomain.Unload
    ''' throws, the error is swallowed and the fields keep their values.
    ''' </summary>
    Public Sub UnloadAssembly()
        Try
            If Me._AppDomain IsNot Nothing Then
                AppDomain.Unload(Me._AppDomain)
                Me._AppDomain = Nothing
                Me._AssemblyInfo = Nothing
                Me._Assembly_Main = Nothing
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Resolves the start class and its method without running anything, so a DLL can be checked
    ''' before any option is executed.
    ''' </summary>
    Public Sub VerifyRequirements()
        Try
            If Me._Assembly_Main Is Nothing Then
                Throw New Exception("No se ha cargado el ensamble.")
            End If
            Me._Assembly_Main.VerifyRequirements()
        Catch ex As Exception
            Throw New Exception($"No se pudo verificar el ensable. {ex.Message}")
        End Try


    End Sub
    ''' <summary>
    ''' Every call builds a new instance of the start class; the result is whatever that class's
    ''' ExecuteOption returns.
    ''' </summary>
    Public Function ExecuteOption(Key As String, Params As String) As Object
        Try
            If Me._Assembly_Main Is Nothing Then
                Throw New Exception("No se ha cargado el ensamble.")
            End If
            Return Me._Assembly_Main.ExecuteOption(Key, Params)
        Catch ex As Exception
            Throw New Exception($"No se puedo ejecutar la opción. {ex.Message}")
        End Try

    End Function
    ''' <summary>
    ''' With no SyncContext, subscribers run synchronously on the raising thread. Otherwise Post
    ''' queues the event, and this method returns before subscribers run.
    ''' </summary>
    Private Sub On_OnReceiveFeedBack(sender As Object, FeedBackInfo As FeedBackInfo)

        Dim _send As Action = Sub()
                                  RaiseEvent OnReceiveFeedBack(sender, FeedBackInfo)
                              End Sub
        If (Me.SyncContext Is Nothing) Then
            _send()
        Else
            Me.SyncContext.Post(Sub()
                                    _send()
                                End Sub, Nothing)
        End If


    End Sub
    ''' <summary>
    ''' Marked Serializable so it can be passed by value between domains. It is also the JSON shape
    ''' exchanged with the loaded class.
    ''' </summary>
    <Serializable>
    Public Class FeedBackInfo
        Inherits EventArgs
        Public Property Caption As String
        Public Property Description As String
        Public Property Progress As Integer
        Public Property Data As String

        Sub New()

        End Sub

    End Class

    ''' <summary>
    ''' Runs in whichever domain creates it; inheriting MarshalByRefObject is what lets the manager
    ''' drive it across a domain boundary.
    ''' </summary>
    Private Class Assm
        Inherits MarshalByRefObject
        Private MyAssembly As Assembly = Nothing
        Event OnReceiveFeedBack As EventHandler(Of FeedBackInfo)
        Sub New()

        End Sub

        Public Sub LoadAssembly(AssemblyPath As String)
            Dim AssemblyFileInfo = Assm.VerifyFile(AssemblyPath)

            ' If the DLL sits directly in the base directory (compared as exact text with a
            ' trailing backslash), it is loaded by its simple name through normal probing.
            ' Anywhere else, it is loaded from its full path.
            If String.Equals(AssemblyFileInfo.DirectoryName & "\", AppDomain.CurrentDomain.BaseDirectory) Then
                Me.MyAssembly = Assembly.Load(System.IO.Path.GetFileNameWithoutExtension(AssemblyFileInfo.Name))
            Else
                Me.MyAssembly = Assembly.LoadFrom(AssemblyFileInfo.FullName)
            End If

        End Sub

        Private Function GetTypeToLoad() As Type
            Try
                If Me.MyAssembly Is Nothing Then
                    Throw New Exception("No se ha cargado el ensamble.")
                End If

                ' Matching uses the simple type name, ignoring namespace and case; if several
                ' types match, the first one listed by DefinedTypes is used.
                Dim classtype = Me.MyAssembly.DefinedTypes.
                    Where(Function(x) x.Name.Equals("CLS_AssemblySelfBreace", StringComparison.OrdinalIgnoreCase)).ToArray
                If classtype.Length <= 0 Then
                    Throw New Exception($"No se pudó encontrar la clase de inicio en el ensamble {Me.MyAssembly.Location}")
                End If

                Return classtype(0)
            Catch ex As ReflectionTypeLoadException
                If ex.LoaderExceptions IsNot Nothing Then
                    If ex.LoaderExceptions.Length > 0 Then
                        Dim Sb As New StringBuilder("Error al cargar los tipos del ensable.")
                        Sb.AppendLine()
                        For Each itm In ex.LoaderExceptions
                            If Not Sb.ToString().Contains(itm.Message) Then
                                Sb.AppendLine(itm.Message)
                            End If
                        Next

                        Throw New Exception(Sb.ToString(), ex)

                    Else
                        Throw ex
                    End If
                Else
                    Throw ex
                End If
            End Try

        End Function
        Private Function GetMethodToExecute(ByVal ClassTypeInfo As Type) As MethodInfo
            ' GetMethods without binding flags returns only public methods. Among the
            ' ExecuteOption overloads, the first one with exactly three String parameters is
            ' chosen.
            Dim methodinfolist As List(Of MethodInfo) = ClassTypeInfo.GetMethods.ToList
            methodinfolist = methodinfolist.FindAll(Function(x As MethodInfo) As Boolean
                                                        Return x.Name.Equals("ExecuteOption", StringComparison.OrdinalIgnoreCase)
                                                    End Function)
            If methodinfolist Is Nothing OrElse methodinfolist.Count <= 0 Then
                Throw New Exception($"No se encontró el método de inicio '{ClassTypeInfo.Name}' en el ensamble {Me.MyAssembly.Location}")
            End If

            Dim methodinfo As MethodInfo = Nothing
            For Each itm As MethodInfo In methodinfolist
                Dim parameters = itm.GetParameters
                If parameters.Length = 3 Then
                    If parameters(0).ParameterType = GetType(String) AndAlso
                        parameters(1).ParameterType = GetType(String) AndAlso
                        parameters(2).ParameterType = GetType(String) Then

                        methodinfo = itm
                        Exit For
                    End If
                End If
            Next

            If methodinfo Is Nothing Then

                Throw New Exception($"No se pudó encontrar el método de inicio en el ensamble {Me.MyAssembly.Location}")
            End If


            Return methodinfo
        End Function

        Public Sub VerifyRequirements()
            Dim ClassType = Me.GetTypeToLoad()
            Me.GetMethodToExecute(ClassType)
        End Sub

        Public Function ExecuteOption(ByVal Key As String, Params As String) As Object
            Dim ClassTypeInfo = Me.GetTypeToLoad()
            Dim MethodInfo = Me.GetMethodToExecute(ClassTypeInfo)
            ' Requires a public parameterless constructor; without one, GetConstructor returns
            ' Nothing and this line fails.
            Dim ClassInstance = ClassTypeInfo.GetConstructor(Type.EmptyTypes).Invoke(New Object() {})

            ' Feedback is wired before the invocation so that progress sent during ExecuteOption
            ' reaches the manager.
            Me.CreateEventHandlers(ClassTypeInfo, ClassInstance)

            ' The third argument is the loaded DLL's folder; for Plugins\Tool.dll it is Plugins,
            ' which gives the class a way to find files placed beside it.
            Return MethodInfo.Invoke(ClassInstance, New Object() {Key, Params, System.IO.Path.GetDirectoryName(Me.MyAssembly.Location)})
        End Function

        ''' <summary>
        ''' Shared so the manager can validate the path in its own domain before anything is
        ''' created. A missing extension gets .dll appended, so Tool and Tool.dll name the same
        ''' file. Any other extension is rejected, compared case-insensitively, and the file must
        ''' exist.
        ''' </summary>
        Public Shared Function VerifyFile(AssemblyPath As String) As FileInfo
            If String.IsNullOrWhiteSpace(AssemblyPath) Then
                Throw New Exception("No se ha especificado la ruta del ensamble.")
            End If
            Dim _assembly_info As New FileInfo(AssemblyPath)
            If String.IsNullOrWhiteSpace(_assembly_info.Extension) Then
                _assembly_info = New FileInfo(AssemblyPath & ".dll")
            End If
            If _assembly_info.Extension.ToLower <> ".dll" Then
                Throw New Exception("Solos se permiten ensamles DLL.")
            End If
            If Not _assembly_info.Exists Then
                Throw New Exception($"No se pudó encontrar el archivo {_assembly_info.FullName}.")
            End If
            Return _assembly_info
        End Function
        ''' <summary>
        ''' The loaded class opts in to feedback by exposing a public _Feedback property whose
        ''' object has an OnSendFeedBack event; if any of these is absent or Nothing, nothing is
        ''' wired. The event's handler type must accept (Object, String), such as EventHandler(Of
        ''' String), or CreateDelegate fails.
        ''' </summary>
        Private Sub CreateEventHandlers(ClassTypeInfo As Type, ClassInstance As Object)
            Try
                Dim PropInfo = ClassTypeInfo.GetProperty("_Feedback")
                If PropInfo Is Nothing Then
                    Exit Sub
                End If

                Dim classFeedback = PropInfo.GetValue(ClassInstance, Nothing)
                If classFeedback Is Nothing Then
                    Exit Sub
                End If

                Dim EventInfo = classFeedback.GetType.GetEvent("OnSendFeedBack")
                If EventInfo Is Nothing Then
                    Exit Sub
                End If
                Dim method As System.Reflection.MethodInfo = GetType(Assm).GetMethod("On_ClassFeedBack", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, New Type() {GetType(Object), GetType(String)}, Nothing)
                Dim del As [Delegate] = [Delegate].CreateDelegate(EventInfo.EventHandlerType, Me, method)
                EventInfo.AddEventHandler(classFeedback, del)

            Catch ex As Exception
                Throw New Exception(ex.Message)

            End Try
        End Sub
        ''' <summary>
        ''' Turns the received JSON back into FeedBackInfo and raises it with the assembly's file
        ''' path as sender. Deserialization errors are only written to the console, so they never
        ''' propagate into the running option.
        ''' </summary>
        Private Sub On_ClassFeedBack(sender As Object, FeedBackInfoText As String)
            Try
                If FeedBackInfoText IsNot Nothing Then
                    Dim FeedBackInfo = DirectCast(CLS_Json.DeserializeObject(FeedBackInfoText, GetType(FeedBackInfo)), FeedBackInfo)
                    Me.On_Assm_OnReceiveFeedBack(Me.MyAssembly.Location, FeedBackInfo)

                End If
            Catch ex As Exception
                Console.WriteLine(ex.Message)
            End Try

        End Sub
        Protected Sub On_Assm_OnReceiveFeedBack(sender As Object, FeedBackInfo As FeedBackInfo)
            RaiseEvent OnReceiveFeedBack(sender, FeedBackInfo)
        End Sub
    End Class
    ''' <summary>
    ''' Constructed in the manager's domain, this relay subscribes to the wrapped Assm's event and
    ''' re-raises it through its inherited OnReceiveFeedBack.
    ''' </summary>
    Private NotInheritable Class ClassAssmEx
        Inherits Assm
        Public ReadOnly Main_Instance As Assm

        Public Sub New(MainInstance As Assm)
            MyBase.New()
            Me.Main_Instance = MainInstance
            AddHandler Me.Main_Instance.OnReceiveFeedBack, AddressOf Me.Relay_OnReceiveFeedBack

        End Sub

        Public Sub Relay_OnReceiveFeedBack(sender As Object, FeedBackInfo As FeedBackInfo)
            Me.On_Assm_OnReceiveFeedBack(sender, FeedBackInfo)
        End Sub


    End Class

    ''' <summary>
    ''' Used by the loaded class as its _Feedback object. FeedBackInfo is sent as JSON text, so the
    ''' event carries only a string, and a Nothing argument sends nothing.
    ''' </summary>
    <Serializable>
    Public Class FeedBack
        Public Event OnSendFeedBack As EventHandler(Of String)
        Public Sub SendFeedBack(ByVal FeedBackInfo As FeedBackInfo)
            If FeedBackInfo IsNot Nothing Then
                Dim FeedBack = CLS_Json.SerializeObject(FeedBackInfo)
                RaiseEvent OnSendFeedBack(Nothing, FeedBack)

            End If
        End Sub


    End Class


#Region "Dispose"

    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' The domain is unloaded only on an explicit Dispose call; the flag is set either way, so
        ' a second call does nothing.
        If Not Me.disposedValue Then
            If disposing Then
                Me.UnloadAssembly()
            End If
        End If
        Me.disposedValue = True
    End Sub


    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
End Namespace
