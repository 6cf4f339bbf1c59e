Option Strict Off
Option Explicit On

Partial Public Class ReportsDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class BuildFilterXtraUserControlDataTable
        Inherits Global.System.Data.TypedTableBase(Of BuildFilterXtraUserControlRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            Me.column_FilterUnionComboBoxEdit = New Global.System.Data.DataColumn(Global.y.a(183378864), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_FilterUnionComboBoxEdit)
            Me.column_FieldNameTextEdit = New Global.System.Data.DataColumn(Global.y.a(183378834), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_FieldNameTextEdit)
            Me.column_OperatorLookUpEdit = New Global.System.Data.DataColumn(Global.y.a(183378922), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_OperatorLookUpEdit)
            Me.column_FilterValueTextEdit = New Global.System.Data.DataColumn(Global.y.a(183378883), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_FilterValueTextEdit)
            Me.column_AskFilterCheckEdit = New Global.System.Data.DataColumn(Global.y.a(183378905), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_AskFilterCheckEdit)
            Me.column_EnvironmentVariablesComboBoxEdit = New Global.System.Data.DataColumn(Global.y.a(183377974), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_EnvironmentVariablesComboBoxEdit)
            Me.column_FilterValueDateEdit = New Global.System.Data.DataColumn(Global.y.a(183377945), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_FilterValueDateEdit)
            Me.column_BookName = New Global.System.Data.DataColumn(Global.y.a(183378039), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_BookName)
            Me.column_FieldName = New Global.System.Data.DataColumn(Global.y.a(183304509), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_FieldName)
            Me.column_FieldDescription = New Global.System.Data.DataColumn(Global.y.a(183336426), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_FieldDescription)
            Me.column_SectionType = New Global.System.Data.DataColumn(Global.y.a(183377990), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_SectionType)
            Me.column_FieldType = New Global.System.Data.DataColumn(Global.y.a(183333421), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_FieldType)
            Me.column_HelpTableName = New Global.System.Data.DataColumn(Global.y.a(183378004), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_HelpTableName)
            Me.column_FilterName = New Global.System.Data.DataColumn(Global.y.a(183378088), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_FilterName)
            Me.column_FieldValue1TextBoxEditColumn = New Global.System.Data.DataColumn(Global.y.a(183378105), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_FieldValue1TextBoxEditColumn)
            Me.column_FieldValue2TextBoxEditColumn = New Global.System.Data.DataColumn(Global.y.a(183378071), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_FieldValue2TextBoxEditColumn)
            Me.column_FieldValue1Index = New Global.System.Data.DataColumn(Global.y.a(183378161), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_FieldValue1Index)
            Me.column_FieldValue2Index = New Global.System.Data.DataColumn(Global.y.a(183378127), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_FieldValue2Index)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function NewBuildFilterXtraUserControlRow() As BuildFilterXtraUserControlRow
            Return CType(Me.NewRow,BuildFilterXtraUserControlRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New BuildFilterXtraUserControlRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(BuildFilterXtraUserControlRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.BuildFilterXtraUserControlRowChangedEvent) Is Nothing) Then
                RaiseEvent BuildFilterXtraUserControlRowChanged(Me, New BuildFilterXtraUserControlRowChangeEvent(CType(e.Row,BuildFilterXtraUserControlRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.BuildFilterXtraUserControlRowChangingEvent) Is Nothing) Then
                RaiseEvent BuildFilterXtraUserControlRowChanging(Me, New BuildFilterXtraUserControlRowChangeEvent(CType(e.Row,BuildFilterXtraUserControlRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.BuildFilterXtraUserControlRowDeletedEvent) Is Nothing) Then
                RaiseEvent BuildFilterXtraUserControlRowDeleted(Me, New BuildFilterXtraUserControlRowChangeEvent(CType(e.Row,BuildFilterXtraUserControlRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.BuildFilterXtraUserControlRowDeletingEvent) Is Nothing) Then
                RaiseEvent BuildFilterXtraUserControlRowDeleting(Me, New BuildFilterXtraUserControlRowChangeEvent(CType(e.Row,BuildFilterXtraUserControlRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub RemoveBuildFilterXtraUserControlRow(ByVal row As BuildFilterXtraUserControlRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As ReportsDataSet = New ReportsDataSet
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = Global.y.a(183381025)
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = Global.y.a(183381000)
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = Global.y.a(183381112)
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = Global.y.a(183381064)
            attribute2.FixedValue = Global.y.a(183378213)
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
    Partial Public Class BuildFilterXtraUserControlRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerBrowsableAttribute(Global.System.Diagnostics.DebuggerBrowsableState.Never)>  _
        Private tableBuildFilterXtraUserControl As BuildFilterXtraUserControlDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableBuildFilterXtraUserControl = CType(Me.Table,BuildFilterXtraUserControlDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FilterUnionComboBoxEdit() As String
            Get
                Try 
                    Return CType(Me(Me.tableBuildFilterXtraUserControl.FilterUnionComboBoxEditColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.y.a(183378195), e)
                End Try
            End Get
            Set
                Me(Me.tableBuildFilterXtraUserControl.FilterUnionComboBoxEditColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FieldNameTextEdit() As String
            Get
                Try 
                    Return CType(Me(Me.tableBuildFilterXtraUserControl.FieldNameTextEditColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.y.a(183378366), e)
                End Try
            End Get
            Set
                Me(Me.tableBuildFilterXtraUserControl.FieldNameTextEditColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property OperatorLookUpEdit() As String
            Get
                Try 
                    Return CType(Me(Me.tableBuildFilterXtraUserControl.OperatorLookUpEditColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.y.a(183379491), e)
                End Try
            End Get
            Set
                Me(Me.tableBuildFilterXtraUserControl.OperatorLookUpEditColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FilterValueTextEdit() As String
            Get
                Try 
                    Return CType(Me(Me.tableBuildFilterXtraUserControl.FilterValueTextEditColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.y.a(183379525), e)
                End Try
            End Get
            Set
                Me(Me.tableBuildFilterXtraUserControl.FilterValueTextEditColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property AskFilterCheckEdit() As String
            Get
                Try 
                    Return CType(Me(Me.tableBuildFilterXtraUserControl.AskFilterCheckEditColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.y.a(183379692), e)
                End Try
            End Get
            Set
                Me(Me.tableBuildFilterXtraUserControl.AskFilterCheckEditColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property EnvironmentVariablesComboBoxEdit() As String
            Get
                Try 
                    Return CType(Me(Me.tableBuildFilterXtraUserControl.EnvironmentVariablesComboBoxEditColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.y.a(183379734), e)
                End Try
            End Get
            Set
                Me(Me.tableBuildFilterXtraUserControl.EnvironmentVariablesComboBoxEditColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FilterValueDateEdit() As String
            Get
                Try 
                    Return CType(Me(Me.tableBuildFilterXtraUserControl.FilterValueDateEditColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.y.a(183379850), e)
                End Try
            End Get
            Set
                Me(Me.tableBuildFilterXtraUserControl.FilterValueDateEditColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property BookName() As String
            Get
                Try 
                    Return CType(Me(Me.tableBuildFilterXtraUserControl.BookNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.y.a(183378989), e)
                End Try
            End Get
            Set
                Me(Me.tableBuildFilterXtraUserControl.BookNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FieldName() As String
            Get
                Try 
                    Return CType(Me(Me.tableBuildFilterXtraUserControl.FieldNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.y.a(183379017), e)
                End Try
            End Get
            Set
                Me(Me.tableBuildFilterXtraUserControl.FieldNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FieldDescription() As String
            Get
                Try 
                    Return CType(Me(Me.tableBuildFilterXtraUserControl.FieldDescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.y.a(183379178), e)
                End Try
            End Get
            Set
                Me(Me.tableBuildFilterXtraUserControl.FieldDescriptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property SectionType() As String
            Get
                Try 
                    Return CType(Me(Me.tableBuildFilterXtraUserControl.SectionTypeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.y.a(183379214), e)
                End Try
            End Get
            Set
                Me(Me.tableBuildFilterXtraUserControl.SectionTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FieldType() As String
            Get
                Try 
                    Return CType(Me(Me.tableBuildFilterXtraUserControl.FieldTypeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.y.a(183379369), e)
                End Try
            End Get
            Set
                Me(Me.tableBuildFilterXtraUserControl.FieldTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property HelpTableName() As String
            Get
                Try 
                    Return CType(Me(Me.tableBuildFilterXtraUserControl.HelpTableNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.y.a(183379402), e)
                End Try
            End Get
            Set
                Me(Me.tableBuildFilterXtraUserControl.HelpTableNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FilterName() As String
            Get
                Try 
                    Return CType(Me(Me.tableBuildFilterXtraUserControl.FilterNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.y.a(183376491), e)
                End Try
            End Get
            Set
                Me(Me.tableBuildFilterXtraUserControl.FilterNameColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
