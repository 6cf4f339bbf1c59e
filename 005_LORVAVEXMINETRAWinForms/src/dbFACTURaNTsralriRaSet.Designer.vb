Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dbFACTURaNTsralriRaSet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class dbFACTURaNTsralriRaSet
    Inherits Global.System.Data.DataSet
    
    Private tabledbRibbonConfiguration As dbRibbonConfigurationDataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue(Global.Microsoft.VisualBasic.ChrW(115)+Global.Microsoft.VisualBasic.ChrW(99)+Global.Microsoft.VisualBasic.ChrW(104)+Global.Microsoft.VisualBasic.ChrW(101)+Global.Microsoft.VisualBasic.ChrW(109)+Global.Microsoft.VisualBasic.ChrW(97)+Global.Microsoft.VisualBasic.ChrW(46)+Global.Microsoft.VisualBasic.ChrW(120)+Global.Microsoft.VisualBasic.ChrW(109)+Global.Microsoft.VisualBasic.ChrW(108),GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (CType(ds.Tables(Global.Microsoft.VisualBasic.ChrW(100)+Global.Microsoft.VisualBasic.ChrW(98)+Global.Microsoft.VisualBasic.ChrW(82)+Global.Microsoft.VisualBasic.ChrW(105)+Global.Microsoft.VisualBasic.ChrW(98)+Global.Microsoft.VisualBasic.ChrW(111)+Global.Microsoft.VisualBasic.ChrW(110)+Global.Microsoft.VisualBasic.ChrW(67)+Global.Microsoft.VisualBasic.ChrW(111)+Global.Microsoft.VisualBasic.ChrW(110)+Global.Microsoft.VisualBasic.ChrW(102)+Global.Microsoft.VisualBasic.ChrW(105)+Global.Microsoft.VisualBasic.ChrW(103)+Global.Microsoft.VisualBasic.ChrW(117)+Global.Microsoft.VisualBasic.ChrW(114)+Global.Microsoft.VisualBasic.ChrW(97)+Global.Microsoft.VisualBasic.ChrW(116)+Global.Microsoft.VisualBasic.ChrW(105)+Global.Microsoft.VisualBasic.ChrW(111)+Global.Microsoft.VisualBasic.ChrW(110)),Global.System.Data.DataTable)) Is Nothing) Then
                MyBase.Tables.Add(New dbRibbonConfigurationDataTable(ds.Tables(Global.Microsoft.VisualBasic.ChrW(100)+Global.Microsoft.VisualBasic.ChrW(98)+Global.Microsoft.VisualBasic.ChrW(82)+Global.Microsoft.VisualBasic.ChrW(105)+Global.Microsoft.VisualBasic.ChrW(98)+Global.Microsoft.VisualBasic.ChrW(111)+Global.Microsoft.VisualBasic.ChrW(110)+Global.Microsoft.VisualBasic.ChrW(67)+Global.Microsoft.VisualBasic.ChrW(111)+Global.Microsoft.VisualBasic.ChrW(110)+Global.Microsoft.VisualBasic.ChrW(102)+Global.Microsoft.VisualBasic.ChrW(105)+Global.Microsoft.VisualBasic.ChrW(103)+Global.Microsoft.VisualBasic.ChrW(117)+Global.Microsoft.VisualBasic.ChrW(114)+Global.Microsoft.VisualBasic.ChrW(97)+Global.Microsoft.VisualBasic.ChrW(116)+Global.Microsoft.VisualBasic.ChrW(105)+Global.Microsoft.VisualBasic.ChrW(111)+Global.Microsoft.VisualBasic.ChrW(110))))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property dbRibbonConfiguration() As dbRibbonConfigurationDataTable
        Get
            Return Me.tabledbRibbonConfiguration
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dbFACTURaNTsralriRaSet = CType(MyBase.Clone,dbFACTURaNTsralriRaSet)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (CType(ds.Tables(Global.Microsoft.VisualBasic.ChrW(100)+Global.Microsoft.VisualBasic.ChrW(98)+Global.Microsoft.VisualBasic.ChrW(82)+Global.Microsoft.VisualBasic.ChrW(105)+Global.Microsoft.VisualBasic.ChrW(98)+Global.Microsoft.VisualBasic.ChrW(111)+Global.Microsoft.VisualBasic.ChrW(110)+Global.Microsoft.VisualBasic.ChrW(67)+Global.Microsoft.VisualBasic.ChrW(111)+Global.Microsoft.VisualBasic.ChrW(110)+Global.Microsoft.VisualBasic.ChrW(102)+Global.Microsoft.VisualBasic.ChrW(105)+Global.Microsoft.VisualBasic.ChrW(103)+Global.Microsoft.VisualBasic.ChrW(117)+Global.Microsoft.VisualBasic.ChrW(114)+Global.Microsoft.VisualBasic.ChrW(97)+Global.Microsoft.VisualBasic.ChrW(116)+Global.Microsoft.VisualBasic.ChrW(105)+Global.Microsoft.VisualBasic.ChrW(111)+Global.Microsoft.VisualBasic.ChrW(110)),Global.System.Data.DataTable)) Is Nothing) Then
                MyBase.Tables.Add(New dbRibbonConfigurationDataTable(ds.Tables(Global.Microsoft.VisualBasic.ChrW(100)+Global.Microsoft.VisualBasic.ChrW(98)+Global.Microsoft.VisualBasic.ChrW(82)+Global.Microsoft.VisualBasic.ChrW(105)+Global.Microsoft.VisualBasic.ChrW(98)+Global.Microsoft.VisualBasic.ChrW(111)+Global.Microsoft.VisualBasic.ChrW(110)+Global.Microsoft.VisualBasic.ChrW(67)+Global.Microsoft.VisualBasic.ChrW(111)+Global.Microsoft.VisualBasic.ChrW(110)+Global.Microsoft.VisualBasic.ChrW(102)+Global.Microsoft.VisualBasic.ChrW(105)+Global.Microsoft.VisualBasic.ChrW(103)+Global.Microsoft.VisualBasic.ChrW(117)+Global.Microsoft.VisualBasic.ChrW(114)+Global.Microsoft.VisualBasic.ChrW(97)+Global.Microsoft.VisualBasic.ChrW(116)+Global.Microsoft.VisualBasic.ChrW(105)+Global.Microsoft.VisualBasic.ChrW(111)+Global.Microsoft.VisualBasic.ChrW(110))))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tabledbRibbonConfiguration = CType(MyBase.Tables(Global.Microsoft.VisualBasic.ChrW(100)+Global.Microsoft.VisualBasic.ChrW(98)+Global.Microsoft.VisualBasic.ChrW(82)+Global.Microsoft.VisualBasic.ChrW(105)+Global.Microsoft.VisualBasic.ChrW(98)+Global.Microsoft.VisualBasic.ChrW(111)+Global.Microsoft.VisualBasic.ChrW(110)+Global.Microsoft.VisualBasic.ChrW(67)+Global.Microsoft.VisualBasic.ChrW(111)+Global.Microsoft.VisualBasic.ChrW(110)+Global.Microsoft.VisualBasic.ChrW(102)+Global.Microsoft.VisualBasic.ChrW(105)+Global.Microsoft.VisualBasic.ChrW(103)+Global.Microsoft.VisualBasic.ChrW(117)+Global.Microsoft.VisualBasic.ChrW(114)+Global.Microsoft.VisualBasic.ChrW(97)+Global.Microsoft.VisualBasic.ChrW(116)+Global.Microsoft.VisualBasic.ChrW(105)+Global.Microsoft.VisualBasic.ChrW(111)+Global.Microsoft.VisualBasic.ChrW(110)),dbRibbonConfigurationDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledbRibbonConfiguration) Is Nothing) Then
                Me.tabledbRibbonConfiguration.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = Global.Microsoft.VisualBasic.ChrW(100)+Global.Microsoft.VisualBasic.ChrW(98)+Global.Microsoft.VisualBasic.ChrW(70)+Global.Microsoft.VisualBasic.ChrW(65)+Global.Microsoft.VisualBasic.ChrW(67)+Global.Microsoft.VisualBasic.ChrW(84)+Global.Microsoft.VisualBasic.ChrW(85)+Global.Microsoft.VisualBasic.ChrW(82)+Global.Microsoft.VisualBasic.ChrW(97)+Global.Microsoft.VisualBasic.ChrW(78)+Global.Microsoft.VisualBasic.ChrW(84)+Global.Microsoft.VisualBasic.ChrW(115)+Global.Microsoft.VisualBasic.ChrW(99)+Global.Microsoft.VisualBasic.ChrW(111)+Global.Microsoft.VisualBasic.ChrW(110)+Global.Microsoft.VisualBasic.ChrW(115)+Global.Microsoft.VisualBasic.ChrW(111)+Global.Microsoft.VisualBasic.ChrW(102)+Global.Microsoft.VisualBasic.ChrW(116)+Global.Microsoft.VisualBasic.ChrW(68)+Global.Microsoft.VisualBasic.ChrW(97)+Global.Microsoft.VisualBasic.ChrW(116)+Global.Microsoft.VisualBasic.ChrW(97)+Global.Microsoft.VisualBasic.ChrW(83)+Global.Microsoft.VisualBasic.ChrW(101)+Global.Microsoft.VisualBasic.ChrW(116)
        Me.Prefix = String.Empty
        Me.Namespace = Global.Microsoft.VisualBasic.ChrW(104)+Global.Microsoft.VisualBasic.ChrW(116)+Global.Microsoft.VisualBasic.ChrW(116)+Global.Microsoft.VisualBasic.ChrW(112)+Global.Microsoft.VisualBasic.ChrW(58)+Global.Microsoft.VisualBasic.ChrW(47)+Global.Microsoft.VisualBasic.ChrW(47)+Global.Microsoft.VisualBasic.ChrW(116)+Global.Microsoft.VisualBasic.ChrW(101)+Global.Microsoft.VisualBasic.ChrW(109)+Global.Microsoft.VisualBasic.ChrW(112)+Global.Microsoft.VisualBasic.ChrW(117)+Global.Microsoft.VisualBasic.ChrW(114)+Global.Microsoft.VisualBasic.ChrW(105)+Global.Microsoft.VisualBasic.ChrW(46)+Global.Microsoft.VisualBasic.ChrW(111)+Global.Microsoft.VisualBasic.ChrW(114)+Global.Microsoft.VisualBasic.ChrW(103)+Global.Microsoft.VisualBasic.ChrW(47)+Global.Microsoft.VisualBasic.ChrW(100)+Global.Microsoft.VisualBasic.ChrW(98)+Global.Microsoft.VisualBasic.ChrW(70)+Global.Microsoft.VisualBasic.ChrW(65)+Global.Microsoft.VisualBasic.ChrW(67)+Global.Microsoft.VisualBasic.ChrW(84)+Global.Microsoft.VisualBasic.ChrW(85)+Global.Microsoft.VisualBasic.ChrW(82)+Global.Microsoft.VisualBasic.ChrW(97)+Global.Microsoft.VisualBasic.ChrW(78)+Global.Microsoft.VisualBasic.ChrW(84)+Global.Microsoft.VisualBasic.ChrW(115)+Global.Microsoft.VisualBasic.ChrW(99)+Global.Microsoft.VisualBasic.ChrW(111)+Global.Microsoft.VisualBasic.ChrW(110)+Global.Microsoft.VisualBasic.ChrW(115)+Global.Microsoft.VisualBasic.ChrW(111)+Global.Microsoft.VisualBasic.ChrW(102)+Global.Microsoft.VisualBasic.ChrW(116)+Global.Microsoft.VisualBasic.ChrW(68)+Global.Microsoft.VisualBasic.ChrW(97)+Global.Microsoft.VisualBasic.ChrW(116)+Global.Microsoft.VisualBasic.ChrW(97)+Global.Microsoft.VisualBasic.ChrW(83)+Global.Microsoft.VisualBasic.ChrW(101)+Global.Microsoft.VisualBasic.ChrW(116)+Global.Microsoft.VisualBasic.ChrW(46)+Global.Microsoft.VisualBasic.ChrW(120)+Global.Microsoft.VisualBasic.ChrW(115)+Global.Microsoft.VisualBasic.ChrW(100)
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tabledbRibbonConfiguration = New dbRibbonConfigurationDataTable()
        MyBase.Tables.Add(Me.tabledbRibbonConfiguration)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializedbRibbonConfiguration() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As dbFACTURaNTsralriRaSet = New dbFACTURaNTsralriRaSet()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    s2.SetLength(0)
                    schema.Write(s2)
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                    
                Loop
            Finally
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        xs.Add(dsSchema)
        Return type
    End Function
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Public Delegate Sub dbRibbonConfigurationRowChangeEventHandler(ByVal sender As Object, ByVal e As dbRibbonConfigurationRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class dbRibbonConfigurationDataTable
        Inherits Global.System.Data.TypedTableBase(Of dbRibbonConfigurationRow)
        
        Private columnId As Global.System.Data.DataColumn
        
        Private columnParentId As Global.System.Data.DataColumn
        
        Private columnDescription As Global.System.Data.DataColumn
        
        Private columnMenuOptionId As Global.System.Data.DataColumn
        
        Private columnOrder As Global.System.Data.DataColumn
        
        Private columnItemType As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = Global.Microsoft.VisualBasic.ChrW(100)+Global.Microsoft.VisualBasic.ChrW(98)+Global.Microsoft.VisualBasic.ChrW(82)+Global.Microsoft.VisualBasic.ChrW(105)+Global.Microsoft.VisualBasic.ChrW(98)+Global.Microsoft.VisualBasic.ChrW(111)+Global.Microsoft.VisualBasic.ChrW(110)+Global.Microsoft.VisualBasic.ChrW(67)+Global.Microsoft.VisualBasic.ChrW(111)+Global.Microsoft.VisualBasic.ChrW(110)+Global.Microsoft.VisualBasic.ChrW(102)+Global.Microsoft.VisualBasic.ChrW(105)+Global.Microsoft.VisualBasic.ChrW(103)+Global.Microsoft.VisualBasic.ChrW(117)+Global.Microsoft.VisualBasic.ChrW(114)+Global.Microsoft.VisualBasic.ChrW(97)+Global.Microsoft.VisualBasic.ChrW(116)+Global.Microsoft.VisualBasic.ChrW(105)+Global.Microsoft.VisualBasic.ChrW(111)+Global.Microsoft.VisualBasic.ChrW(110)
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property IdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property ParentIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnParentId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property DescriptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDescription
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property MenuOptionIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMenuOptionId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property OrderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOrder
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property ItemTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnItemType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As dbRibbonConfigurationRow
            Get
                Return CType(Me.Rows(index),dbRibbonConfigurationRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event dbRibbonConfigurationRowChanging As dbRibbonConfigurationRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event dbRibbonConfigurationRowChanged As dbRibbonConfigurationRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event dbRibbonConfigurationRowDeleting As dbRibbonConfigurationRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event dbRibbonConfigurationRowDeleted As dbRibbonConfigurationRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overloads Sub AdddbRibbonConfigurationRow(ByVal row As dbRibbonConfigurationRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overloads Function AdddbRibbonConfigurationRow(ByVal ParentId As Integer, ByVal Description As String, ByVal MenuOptionId As Long, ByVal Order As Integer, ByVal ItemType As Integer) As dbRibbonConfigurationRow
            Dim rowdbRibbonConfigurationRow As dbRibbonConfigurationRow = CType(Me.NewRow,dbRibbonConfigurationRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, ParentId, Description, MenuOptionId, Order, ItemType}
            rowdbRibbonConfigurationRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowdbRibbonConfigurationRow)
            Return rowdbRibbonConfigurationRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function FindById(ByVal Id As Integer) As dbRibbonConfigurationRow
            Return CType(Me.Rows.Find(New Object() {Id}),dbRibbonConfigurationRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As dbRibbonConfigurationDataTable = CType(MyBase.Clone,dbRibbonConfigurationDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New dbRibbonConfigurationDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnId = MyBase.Columns(Global.Microsoft.VisualBasic.ChrW(73)+Global.Microsoft.VisualBasic.ChrW(100))
            Me.columnParentId = MyBase.Columns(Global.Microsoft.VisualBasic.ChrW(80)+Global.Microsoft.VisualBasic.ChrW(97)+Global.Microsoft.VisualBasic.ChrW(114)+Global.Microsoft.VisualBasic.ChrW(101)+Global.Microsoft.VisualBasic.ChrW(110)+Global.Microsoft.VisualBasic.ChrW(116)+Global.Microsoft.VisualBasic.ChrW(73)+Global.Microsoft.VisualBasic.ChrW(100))
            Me.columnDescription = MyBase.Columns(Global.Microsoft.VisualBasic.ChrW(68)+Global.Microsoft.VisualBasic.ChrW(101)+Global.Microsoft.VisualBasic.ChrW(115)+Global.Microsoft.VisualBasic.ChrW(99)+Global.Microsoft.VisualBasic.ChrW(114)+Global.Microsoft.VisualBasic.ChrW(105)+Global.Microsoft.VisualBasic.ChrW(112)+Global.Microsoft.VisualBasic.ChrW(116)+Global.Microsoft.VisualBasic.ChrW(105)+Global.Microsoft.VisualBasic.ChrW(111)+Global.Microsoft.VisualBasic.ChrW(110))
            Me.columnMenuOptionId = MyBase.Columns(Global.Microsoft.VisualBasic.ChrW(77)+Global.Microsoft.VisualBasic.ChrW(101)+Global.Microsoft.VisualBasic.ChrW(110)+Global.Microsoft.VisualBasic.ChrW(117)+Global.Microsoft.VisualBasic.ChrW(79)+Global.Microsoft.VisualBasic.ChrW(112)+Global.Microsoft.VisualBasic.ChrW(116)+Global.Microsoft.VisualBasic.ChrW(105)+Global.Microsoft.VisualBasic.ChrW(111)+Global.Microsoft.VisualBasic.ChrW(110)+Global.Microsoft.VisualBasic.ChrW(73)+Global.Microsoft.VisualBasic.ChrW(100))
            Me.columnOrder = MyBase.Columns(Global.Microsoft.VisualBasic.ChrW(79)+Global.Microsoft.VisualBasic.ChrW(114)+Global.Microsoft.VisualBasic.ChrW(100)+Global.Microsoft.VisualBasic.ChrW(101)+Global.Microsoft.VisualBasic.ChrW(114))
            Me.columnItemType = MyBase.Columns(Global.Microsoft.VisualBasic.ChrW(73)+Global.Microsoft.VisualBasic.ChrW(116)+Global.Microsoft.VisualBasic.ChrW(101)+Global.Microsoft.VisualBasic.ChrW(109)+Global.Microsoft.VisualBasic.ChrW(84)+Global.Microsoft.VisualBasic.ChrW(121)+Global.Microsoft.VisualBasic.ChrW(112)+Global.Microsoft.VisualBasic.ChrW(101))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            Me.columnId = New Global.System.Data.DataColumn(Global.Microsoft.VisualBasic.ChrW(73)+Global.Microsoft.VisualBasic.ChrW(100), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnId)
            Me.columnParentId = New Global.System.Data.DataColumn(Global.Microsoft.VisualBasic.ChrW(80)+Global.Microsoft.VisualBasic.ChrW(97)+Global.Microsoft.VisualBasic.ChrW(114)+Global.Microsoft.VisualBasic.ChrW(101)+Global.Microsoft.VisualBasic.ChrW(110)+Global.Microsoft.VisualBasic.ChrW(116)+Global.Microsoft.VisualBasic.ChrW(73)+Global.Microsoft.VisualBasic.ChrW(100), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnParentId)
            Me.columnDescription = New Global.System.Data.DataColumn(Global.Microsoft.VisualBasic.ChrW(68)+Global.Microsoft.VisualBasic.ChrW(101)+Global.Microsoft.VisualBasic.ChrW(115)+Global.Microsoft.VisualBasic.ChrW(99)+Global.Microsoft.VisualBasic.ChrW(114)+Global.Microsoft.VisualBasic.ChrW(105)+Global.Microsoft.VisualBasic.ChrW(112)+Global.Microsoft.VisualBasic.ChrW(116)+Global.Microsoft.VisualBasic.ChrW(105)+Global.Microsoft.VisualBasic.ChrW(111)+Global.Microsoft.VisualBasic.ChrW(110), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescription)
            Me.columnMenuOptionId = New Global.System.Data.DataColumn(Global.Microsoft.VisualBasic.ChrW(77)+Global.Microsoft.VisualBasic.ChrW(101)+Global.Microsoft.VisualBasic.ChrW(110)+Global.Microsoft.VisualBasic.ChrW(117)+Global.Microsoft.VisualBasic.ChrW(79)+Global.Microsoft.VisualBasic.ChrW(112)+Global.Microsoft.VisualBasic.ChrW(116)+Global.Microsoft.VisualBasic.ChrW(105)+Global.Microsoft.VisualBasic.ChrW(111)+Global.Microsoft.VisualBasic.ChrW(110)+Global.Microsoft.VisualBasic.ChrW(73)+Global.Microsoft.VisualBasic.ChrW(100), GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMenuOptionId)
            Me.columnOrder = New Global.System.Data.DataColumn(Global.Microsoft.VisualBasic.ChrW(79)+Global.Microsoft.VisualBasic.ChrW(114)+Global.Microsoft.VisualBasic.ChrW(100)+Global.Microsoft.VisualBasic.ChrW(101)+Global.Microsoft.VisualBasic.ChrW(114), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrder)
            Me.columnItemType = New Global.System.Data.DataColumn(Global.Microsoft.VisualBasic.ChrW(73)+Global.Microsoft.VisualBasic.ChrW(116)+Global.Microsoft.VisualBasic.ChrW(101)+Global.Microsoft.VisualBasic.ChrW(109)+Global.Microsoft.VisualBasic.ChrW(84)+Global.Microsoft.VisualBasic.ChrW(121)+Global.Microsoft.VisualBasic.ChrW(112)+Global.Microsoft.VisualBasic.ChrW(101), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnItemType)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnId}, true))
            Me.columnId.AutoIncrement = true
            Me.columnId.AllowDBNull = false
            Me.columnId.ReadOnly = true
            Me.columnId.Unique = true
            Me.columnParentId.AllowDBNull = false
            Me.columnParentId.DefaultValue = CType(0,Integer)
            Me.columnDescription.AllowDBNull = false
            Me.columnDescription.MaxLength = 50
            Me.columnItemType.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function NewdbRibbonConfigurationRow() As dbRibbonConfigurationRow
            Return CType(Me.NewRow,dbRibbonConfigurationRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New dbRibbonConfigurationRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(dbRibbonConfigurationRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.dbRibbonConfigurationRowChangedEvent) Is Nothing) Then
                RaiseEvent dbRibbonConfigurationRowChanged(Me, New dbRibbonConfigurationRowChangeEvent(CType(e.Row,dbRibbonConfigurationRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.dbRibbonConfigurationRowChangingEvent) Is Nothing) Then
                RaiseEvent dbRibbonConfigurationRowChanging(Me, New dbRibbonConfigurationRowChangeEvent(CType(e.Row,dbRibbonConfigurationRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.dbRibbonConfigurationRowDeletedEvent) Is Nothing) Then
                RaiseEvent dbRibbonConfigurationRowDeleted(Me, New dbRibbonConfigurationRowChangeEvent(CType(e.Row,dbRibbonConfigurationRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.dbRibbonConfigurationRowDeletingEvent) Is Nothing) Then
                RaiseEvent dbRibbonConfigurationRowDeleting(Me, New dbRibbonConfigurationRowChangeEvent(CType(e.Row,dbRibbonConfigurationRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub RemovedbRibbonConfigurationRow(ByVal row As dbRibbonConfigurationRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dbFACTURaNTsralriRaSet = New dbFACTURaNTsralriRaSet()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = Global.Microsoft.VisualBasic.ChrW(104)+Global.Microsoft.VisualBasic.ChrW(116)+Global.Microsoft.VisualBasic.ChrW(116)+Global.Microsoft.VisualBasic.ChrW(112)+Global.Microsoft.VisualBasic.ChrW(58)+Global.Microsoft.VisualBasic.ChrW(47)+Global.Microsoft.VisualBasic.ChrW(119)+Global.Microsoft.VisualBasic.ChrW(119)+Global.Microsoft.VisualBasic.ChrW(119)+Global.Microsoft.VisualBasic.ChrW(46)+Global.Microsoft.VisualBasic.ChrW(119)+Global.Microsoft.VisualBasic.ChrW(51)+Global.Microsoft.VisualBasic.ChrW(46)+Global.Microsoft.VisualBasic.ChrW(111)+Global.Microsoft.VisualBasic.ChrW(114)+Global.Microsoft.VisualBasic.ChrW(103)+Global.Microsoft.VisualBasic.ChrW(47)+Global.Microsoft.VisualBasic.ChrW(50)+Global.Microsoft.VisualBasic.ChrW(48)+Global.Microsoft.VisualBasic.ChrW(48)+Global.Microsoft.VisualBasic.ChrW(49)+Global.Microsoft.VisualBasic.ChrW(47)+Global.Microsoft.VisualBasic.ChrW(88)+Global.Microsoft.VisualBasic.ChrW(77)+Global.Microsoft.VisualBasic.ChrW(76)+Global.Microsoft.VisualBasic.ChrW(83)+Global.Microsoft.VisualBasic.ChrW(99)+Global.Microsoft.VisualBasic.ChrW(104)+Global.Microsoft.VisualBasic.ChrW(101)+Global.Microsoft.VisualBasic.ChrW(109)+Global.Microsoft.VisualBasic.ChrW(97)
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = Global.Microsoft.VisualBasic.ChrW(104)+Global.Microsoft.VisualBasic.ChrW(116)+Global.Microsoft.VisualBasic.ChrW(116)+Global.Microsoft.VisualBasic.ChrW(112)+Global.Microsoft.VisualBasic.ChrW(58)+Global.Microsoft.VisualBasic.ChrW(47)+Global.Microsoft.VisualBasic.ChrW(119)+Global.Microsoft.VisualBasic.ChrW(119)+Global.Microsoft.VisualBasic.ChrW(119)+Global.Microsoft.VisualBasic.ChrW(46)+Global.Microsoft.VisualBasic.ChrW(119)+Global.Microsoft.VisualBasic.ChrW(51)+Global.Microsoft.VisualBasic.ChrW(46)+Global.Microsoft.VisualBasic.ChrW(111)+Global.Microsoft.VisualBasic.ChrW(114)+Global.Microsoft.VisualBasic.ChrW(103)+Global.Microsoft.VisualBasic.ChrW(47)+Global.Microsoft.VisualBasic.ChrW(88)+Global.Microsoft.VisualBasic.ChrW(77)+Global.Microsoft.VisualBasic.ChrW(76)+Global.Microsoft.VisualBasic.ChrW(83)+Global.Microsoft.VisualBasic.ChrW(99)+Global.Microsoft.VisualBasic.ChrW(104)+Global.Microsoft.VisualBasic.ChrW(101)+Global.Microsoft.VisualBasic.ChrW(109)+Global.Microsoft.VisualBasic.ChrW(97)+Global.Microsoft.VisualBasic.ChrW(45)+Global.Microsoft.VisualBasic.ChrW(105)+Global.Microsoft.VisualBasic.ChrW(110)+Global.Microsoft.VisualBasic.ChrW(115)+Global.Microsoft.VisualBasic.ChrW(116)+Global.Microsoft.VisualBasic.ChrW(97)+Global.Microsoft.VisualBasic.ChrW(110)+Global.Microsoft.VisualBasic.ChrW(99)+Global.Microsoft.VisualBasic.ChrW(101)
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = Global.Microsoft.VisualBasic.ChrW(110)+Global.Microsoft.VisualBasic.ChrW(97)+Global.Microsoft.VisualBasic.ChrW(109)+Global.Microsoft.VisualBasic.ChrW(101)+Global.Microsoft.VisualBasic.ChrW(115)+Global.Microsoft.VisualBasic.ChrW(112)+Global.Microsoft.VisualBasic.ChrW(97)+Global.Microsoft.VisualBasic.ChrW(99)+Global.Microsoft.VisualBasic.ChrW(101)
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = Global.Microsoft.VisualBasic.ChrW(116)+Global.Microsoft.VisualBasic.ChrW(97)+Global.Microsoft.VisualBasic.ChrW(98)+Global.Microsoft.VisualBasic.ChrW(108)+Global.Microsoft.VisualBasic.ChrW(101)+Global.Microsoft.VisualBasic.ChrW(78)+Global.Microsoft.VisualBasic.ChrW(97)+Global.Microsoft.VisualBasic.ChrW(109)+Global.Microsoft.VisualBasic.ChrW(101)
            attribute2.FixedValue = Global.Microsoft.VisualBasic.ChrW(100)+Global.Microsoft.VisualBasic.ChrW(98)+Global.Microsoft.VisualBasic.ChrW(82)+Global.Microsoft.VisualBasic.ChrW(105)+Global.Microsoft.VisualBasic.ChrW(98)+Global.Microsoft.VisualBasic.ChrW(111)+Global.Microsoft.VisualBasic.ChrW(110)+Global.Microsoft.VisualBasic.ChrW(67)+Global.Microsoft.VisualBasic.ChrW(111)+Global.Microsoft.VisualBasic.ChrW(110)+Global.Microsoft.VisualBasic.ChrW(102)+Global.Microsoft.VisualBasic.ChrW(105)+Global.Microsoft.VisualBasic.ChrW(103)+Global.Microsoft.VisualBasic.ChrW(117)+Global.Microsoft.VisualBasic.ChrW(114)+Global.Microsoft.VisualBasic.ChrW(97)+Global.Microsoft.VisualBasic.ChrW(116)+Global.Microsoft.VisualBasic.ChrW(105)+Global.Microsoft.VisualBasic.ChrW(111)+Global.Microsoft.VisualBasic.ChrW(110)
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class dbRibbonConfigurationRow
        Inherits Global.System.Data.DataRow
        
        Private tabledbRibbonConfiguration As dbRibbonConfigurationDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledbRibbonConfiguration = CType(Me.Table,dbRibbonConfigurationDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Id() As Integer
            Get
                Return CType(Me(Me.tabledbRibbonConfiguration.IdColumn),Integer)
            End Get
            Set
                Me(Me.tabledbRibbonConfiguration.IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ParentId() As Integer
            Get
                Return CType(Me(Me.tabledbRibbonConfiguration.ParentIdColumn),Integer)
            End Get
            Set
                Me(Me.tabledbRibbonConfiguration.ParentIdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Description() As String
            Get
                Return CType(Me(Me.tabledbRibbonConfiguration.DescriptionColumn),String)
            End Get
            Set
                Me(Me.tabledbRibbonConfiguration.DescriptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property MenuOptionId() As Long
            Get
                Try 
                    Return CType(Me(Me.tabledbRibbonConfiguration.MenuOptionIdColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'MenuOptionId' de la tabla 'dbRibbonConfiguration' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledbRibbonConfiguration.MenuOptionIdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property [Order]() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabledbRibbonConfiguration.OrderColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Order' de la tabla 'dbRibbonConfiguration' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledbRibbonConfiguration.OrderColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ItemType() As Integer
            Get
                Return CType(Me(Me.tabledbRibbonConfiguration.ItemTypeColumn),Integer)
            End Get
            Set
                Me(Me.tabledbRibbonConfiguration.ItemTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function IsMenuOptionIdNull() As Boolean
            Return Me.IsNull(Me.tabledbRibbonConfiguration.MenuOptionIdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub SetMenuOptionIdNull()
            Me(Me.tabledbRibbonConfiguration.MenuOptionIdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function IsOrderNull() As Boolean
            Return Me.IsNull(Me.tabledbRibbonConfiguration.OrderColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub SetOrderNull()
            Me(Me.tabledbRibbonConfiguration.OrderColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Public Class dbRibbonConfigurationRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dbRibbonConfigurationRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New(ByVal row As dbRibbonConfigurationRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property Row() As dbRibbonConfigurationRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
