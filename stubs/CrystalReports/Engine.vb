' Stand-in for SAP Crystal Reports for .NET (CrystalDecisions.CrystalReports.Engine): the report engine can't be had.
' A ReportDocument keeps the report file it was loaded from, the parameter values, table logon info and data it was
' given, and Export writes those to a file of the asked format (see ReportWriter). It reads no .rpt layout and runs no
' query, so Database.Tables, Subreports and ReportDefinition.Sections hold nothing from the file.

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits Component

        Private _fileName As String
        Private _dataSource As Object

        Public ReadOnly Property ExportOptions As New ExportOptions
        Public ReadOnly Property Database As New Database
        Public ReadOnly Property Subreports As New ReportDocuments
        Public ReadOnly Property ReportDefinition As New ReportDefinition
        Public ReadOnly Property DataDefinition As New DataDefinition

        ''' <summary>True once there is a report to export: a file was loaded.</summary>
        Friend Overridable ReadOnly Property IsLoaded As Boolean
            Get
                Return _fileName IsNot Nothing
            End Get
        End Property

        ''' <summary>The name the report goes by in what it writes.</summary>
        Friend Overridable ReadOnly Property ReportName As String
            Get
                Return Path.GetFileNameWithoutExtension(_fileName)
            End Get
        End Property

        Public Sub Load(filename As String)
            Load(filename, OpenReportMethod.OpenReportByDefault)
        End Sub

        Public Sub Load(filename As String, openMethod As OpenReportMethod)
            If String.IsNullOrWhiteSpace(filename) Then Throw New ArgumentException("Invalid report file path.", NameOf(filename))
            Dim full As String = Path.GetFullPath(filename)
            If Not File.Exists(full) Then Throw New FileNotFoundException("Load report failed: the report file does not exist.", full)
            _fileName = full
        End Sub

        ''' <summary>Sets a parameter's value, adding the parameter to DataDefinition.ParameterFields the first time.</summary>
        Public Sub SetParameterValue(name As String, val As Object)
            DataDefinition.ParameterFields.SetValue(name, val)
        End Sub

        ''' <summary>Takes the data the report shows: a DataSet, a DataTable or a list of rows.</summary>
        Public Sub SetDataSource(dataSet As Object)
            If dataSet Is Nothing Then Throw New ArgumentNullException(NameOf(dataSet))
            _dataSource = dataSet
        End Sub

        ''' <summary>Writes the report file as it was loaded to filename (the stand-in keeps no edits to the layout).</summary>
        Public Sub SaveAs(filename As String)
            If _fileName Is Nothing Then Throw New InvalidOperationException("Load report failed: no report file has been loaded.")
            Dim target As String = Path.GetFullPath(filename)
            If Not String.Equals(target, _fileName, StringComparison.OrdinalIgnoreCase) Then File.Copy(_fileName, target, True)
        End Sub

        ''' <summary>Writes the report to the disk file and in the format that ExportOptions name.</summary>
        Public Sub Export()
            If Not IsLoaded Then Throw New InvalidOperationException("Load report failed: no report has been loaded.")
            If ExportOptions.ExportDestinationType <> ExportDestinationType.DiskFile Then Throw New NotSupportedException("Only disk file exports are supported.")
            Dim dest = TryCast(ExportOptions.DestinationOptions, DiskFileDestinationOptions)
            If dest Is Nothing OrElse String.IsNullOrWhiteSpace(dest.DiskFileName) Then Throw New InvalidOperationException("Missing export destination: set a DiskFileDestinationOptions with a file name.")
            ReportWriter.Write(ExportOptions.ExportFormatType, dest.DiskFileName, ReportName, GetContent())
        End Sub

        ''' <summary>What the report shows: its parameters, then each table of its data source.</summary>
        Friend Function GetContent() As List(Of DataTable)
            Dim result As New List(Of DataTable)
            Dim parameters As New DataTable("Parameters")
            parameters.Columns.Add("Name")
            parameters.Columns.Add("Value")
            For Each field As ParameterFieldDefinition In DataDefinition.ParameterFields
                parameters.Rows.Add(field.Name, Convert.ToString(field.CurrentValue))
            Next
            result.Add(parameters)
            If TypeOf _dataSource Is DataSet Then
                For Each table As DataTable In DirectCast(_dataSource, DataSet).Tables
                    result.Add(table)
                Next
            ElseIf TypeOf _dataSource Is DataTable Then
                result.Add(DirectCast(_dataSource, DataTable))
            ElseIf TypeOf _dataSource Is IEnumerable Then
                result.Add(ListToTable(DirectCast(_dataSource, IEnumerable)))
            End If
            Return result
        End Function

        Private Shared Function ListToTable(items As IEnumerable) As DataTable
            Dim table As New DataTable("Data")
            Dim props As PropertyDescriptorCollection = Nothing
            For Each item As Object In items
                If props Is Nothing Then
                    props = TypeDescriptor.GetProperties(item)
                    For Each p As PropertyDescriptor In props
                        table.Columns.Add(p.Name)
                    Next
                End If
                Dim row As DataRow = table.NewRow()
                For Each p As PropertyDescriptor In props
                    row(p.Name) = Convert.ToString(p.GetValue(item))
                Next
                table.Rows.Add(row)
            Next
            Return table
        End Function
    End Class

    ''' <summary>A report class generated for one report: it loads the report embedded under ResourceName.</summary>
    Public Class ReportClass
        Inherits ReportDocument

        Public Overridable Property ResourceName As String
        Public Overridable Property FullResourceName As String
        Public Overridable Property NewGenerator As Boolean

        Friend Overrides ReadOnly Property IsLoaded As Boolean
            Get
                Return MyBase.IsLoaded OrElse Not String.IsNullOrEmpty(ResourceName)
            End Get
        End Property

        Friend Overrides ReadOnly Property ReportName As String
            Get
                If MyBase.IsLoaded Then Return MyBase.ReportName
                Return Path.GetFileNameWithoutExtension(ResourceName)
            End Get
        End Property
    End Class

    ''' <summary>The subreports of a report.</summary>
    Public Class ReportDocuments
        Inherits ReadOnlyCollectionBase

        Default Public ReadOnly Property Item(index As Integer) As ReportDocument
            Get
                Return DirectCast(InnerList(index), ReportDocument)
            End Get
        End Property
    End Class

    Public Class Database
        Public ReadOnly Property Tables As New Tables
    End Class

    Public Class Tables
        Inherits ReadOnlyCollectionBase

        Default Public ReadOnly Property Item(index As Integer) As Table
            Get
                Return DirectCast(InnerList(index), Table)
            End Get
        End Property
    End Class

    ''' <summary>A database table of a report, with where it is read from and the logon that reaches it.</summary>
    Public Class Table
        Public Property Name As String = String.Empty
        Public Property Location As String = String.Empty
        Public ReadOnly Property LogOnInfo As New TableLogOnInfo

        Public Sub ApplyLogOnInfo(logonInfo As TableLogOnInfo)
            If logonInfo Is Nothing Then Throw New ArgumentNullException(NameOf(logonInfo))
            Dim target As ConnectionInfo = Me.LogOnInfo.ConnectionInfo, source As ConnectionInfo = logonInfo.ConnectionInfo
            target.ServerName = source.ServerName
            target.DatabaseName = source.DatabaseName
            target.UserID = source.UserID
            target.Password = source.Password
            target.IntegratedSecurity = source.IntegratedSecurity
        End Sub
    End Class

    Public Class ReportDefinition
        Public ReadOnly Property Sections As New Sections
    End Class

    Public Class Sections
        Inherits ReadOnlyCollectionBase

        Default Public ReadOnly Property Item(index As Integer) As Section
            Get
                Return DirectCast(InnerList(index), Section)
            End Get
        End Property
    End Class

    Public Class Section
        Public Property Name As String = String.Empty
    End Class

    Public Class DataDefinition
        Public ReadOnly Property ParameterFields As New ParameterFieldDefinitions
    End Class

    ''' <summary>The report's parameters, in the order they were first given a value.</summary>
    Public Class ParameterFieldDefinitions
        Inherits ReadOnlyCollectionBase

        Default Public ReadOnly Property Item(index As Integer) As ParameterFieldDefinition
            Get
                Return DirectCast(InnerList(index), ParameterFieldDefinition)
            End Get
        End Property

        Friend Sub SetValue(name As String, value As Object)
            If String.IsNullOrEmpty(name) Then Throw New ArgumentException("Invalid parameter field name.", NameOf(name))
            For Each field As ParameterFieldDefinition In InnerList
                If String.Equals(field.Name, name, StringComparison.OrdinalIgnoreCase) Then
                    field.CurrentValue = value
                    Return
                End If
            Next
            InnerList.Add(New ParameterFieldDefinition(name) With {.CurrentValue = value})
        End Sub
    End Class

    Public Class ParameterFieldDefinition
        Implements IParameterField

        Friend Sub New(name As String)
            Me.Name = name
        End Sub

        Public ReadOnly Property Name As String Implements IParameterField.Name
        Friend Property CurrentValue As Object
    End Class

    Public Class DataSourceException
        Inherits Exception

        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

End Namespace
