' Maps a dashboard column configuration between this business-layer object and the data-layer
' CLS_CONF_NIVEL record, and queries stored configurations. The constructors fill the properties
' from a CLS_CONF_NIVEL, either one passed in or one built from an Id. Convert2DataObject goes the
' other way. FindBy builds a filter record, passes it to the data layer's FindBy and wraps each
' result. All three paths translate the column type between the enum and the codes "NIVEL",
' "DEPTO", "DATOS" and "FORMU", so those mappings must be kept in step.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Namespace eBook.BusinessLayer
    Public Class CLS_DashBoard_ColumnConfiguration
        Public Enum eConfigurationType
            Level
            Department
            Data
            Formula
        End Enum
        Public Property Id As Integer
        Public Property ColumnName As String = String.Empty
        Public Property DescriptionColumn As String = String.Empty
        ''' <summary>
        ''' Defaults to -1, outside the enum's values 0 to 3. FindBy reads a negative value as "no
        ''' type filter".
        ''' </summary>
        Public Property ColumnType As eConfigurationType = -1
        Public Property [Order] As Integer
        Public Property DashBoardId As Integer
        Public Property [Status] As String = String.Empty
        Public Property Hide As Boolean
        Public Property ShowPercentage As Boolean

        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(Id As Integer)
            MyBase.New()
            ' Builds the data record through the CLS_CONF_NIVEL constructor that takes an Id, then
            ' maps it like the overload below.
            Me.ToDataObject(New DataLayer.CLS_CONF_NIVEL(Id))
        End Sub
        Public Sub New(ColumnConfig As DataLayer.CLS_CONF_NIVEL)
            MyBase.New()
            Me.ToDataObject(ColumnConfig)
        End Sub
        ''' <summary>
        ''' Does nothing when model is Nothing, so the defaults stay. Columna, Tipo and Col_Descri
        ''' are trimmed, so a Nothing value in any of them throws. That error is rethrown as a plain
        ''' Exception carrying the message. Status is copied untrimmed. Id comes from IdTablero,
        ''' while DashBoardId comes from Tablero.
        ''' </summary>
        Private Sub ToDataObject(model As DataLayer.CLS_CONF_NIVEL)
            Try
                If Not model Is Nothing Then
                    With model
                        Me.ColumnName = .Columna.Trim
                        ' The code is matched after trimming and upper-casing, so " datos "
                        ' becomes Data. An unknown code leaves ColumnType as it was, normally -1.
                        Select Case .Tipo.Trim.ToUpper
                            Case "NIVEL" : Me.ColumnType = eConfigurationType.Level
                            Case "DEPTO" : Me.ColumnType = eConfigurationType.Department
                            Case "DATOS" : Me.ColumnType = eConfigurationType.Data
                            Case "FORMU" : Me.ColumnType = eConfigurationType.Formula
                        End Select
                        Me.DashBoardId = .Tablero
                        Me.DescriptionColumn = .Col_Descri.Trim
                        Me.Hide = .Ocultar
                        Me.Id = .IdTablero
                        Me.Order = .Orden
                        Me.ShowPercentage = .ShowPercentage
                        Me.Status = .Estatus
                    End With
                End If
            Catch ex As Exception
                Console.WriteLine("Error when converting from an IBL to a Data Class object: " & ex.Message)
                Throw New Exception("Error when converting from an IBL to a Data Class object: " & ex.Message)
            End Try
        End Sub
        ''' <summary>
        ''' Copies every property onto a new record without trimming. When ColumnType is -1 or any
        ''' value other than the four enum members, Tipo is not assigned and keeps the record's own
        ''' default.
        ''' </summary>
        Public Function Convert2DataObject() As DataLayer.CLS_CONF_NIVEL
            Dim column As DataLayer.CLS_CONF_NIVEL = Nothing
            Try
                Dim obj As CLS_CONF_NIVEL = New CLS_CONF_NIVEL
                With obj
                    .Col_Descri = Me.DescriptionColumn
                    .Columna = Me.ColumnName
                    .Estatus = Me.Status
                    .IdTablero = Me.Id
                    .Ocultar = Me.Hide
                    .Orden = Me.Order
                    .ShowPercentage = Me.ShowPercentage
                    .Tablero = Me.DashBoardId
                    Select Case Me.ColumnType
                        Case eConfigurationType.Data
                            .Tipo = "DATOS"
                        Case eConfigurationType.Department
                            .Tipo = "DEPTO"
                        Case eConfigurationType.Level
                            .Tipo = "NIVEL"
                        Case eConfigurationType.Formula
                            .Tipo = "FORMU"
                    End Select
                End With
                column = obj
            Catch ex As Exception
                Dim msg As String = "Error when converting a DL object to a BL object: " & ex.Message
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return column
        End Function
        ''' <summary>
        ''' Returns Nothing, not an empty list, when the argument is Nothing or no rows come back.
        ''' Each property is compared with a fresh default instance, and only differing values go
        ''' into the filter. So 0, an empty string or -1 mean "any": a search for Id 0 or Order 0
        ''' cannot be expressed. Hide and ShowPercentage are never part of the filter.
        ''' </summary>
        Public Shared Function FindBy(ColumnCfg As BusinessLayer.CLS_DashBoard_ColumnConfiguration) As List(Of CLS_DashBoard_ColumnConfiguration)
            Dim lista As List(Of DataLayer.CLS_CONF_NIVEL) = Nothing
            Dim cfg As DataLayer.CLS_CONF_NIVEL = Nothing
            Dim originalCfg As BusinessLayer.CLS_DashBoard_ColumnConfiguration = Nothing
            Dim retorno As List(Of CLS_DashBoard_ColumnConfiguration) = Nothing
            Try
                If Not ColumnCfg Is Nothing Then
                    originalCfg = New CLS_DashBoard_ColumnConfiguration
                    cfg = New DataLayer.CLS_CONF_NIVEL
                    With ColumnCfg
                        ' The comparison ignores case and surrounding spaces. A ColumnName of "
                        ' " trims to "", matches the default and adds no filter, while " Sales "
                        ' filters on "Sales".
                        If .ColumnName.Trim.ToUpper <> originalCfg.ColumnName.Trim.ToUpper Then
                            cfg.Columna = .ColumnName.Trim
                        End If
                        ' Skips the -1 default, so an unset type does not restrict the search.
                        If .ColumnType >= 0 Then
                            Select Case .ColumnType
                                Case eConfigurationType.Department
                                    cfg.Tipo = "DEPTO"
                                Case eConfigurationType.Data
                                    cfg.Tipo = "DATOS"
                                Case eConfigurationType.Level
                                    cfg.Tipo = "NIVEL"
                                Case eConfigurationType.Formula
                                    cfg.Tipo = "FORMU"
                            End Select
                        End If
                        If .DashBoardId <> originalCfg.DashBoardId Then
                            cfg.Tablero = .DashBoardId
                        End If
                        If .DescriptionColumn.Trim.ToUpper <> originalCfg.DescriptionColumn.Trim.ToUpper Then
                            ' Unlike Columna, the description is passed untrimmed, even though it
                            ' was compared trimmed.
                            cfg.Col_Descri = .DescriptionColumn
                        End If
                        If .Id <> originalCfg.Id Then
                            cfg.IdTablero = .Id
                        End If
                        If .Order <> originalCfg.Order Then
                            cfg.Orden = .Order
                        End If
                        ' Compared exactly, without trimming or case folding, so " A" differs from
                        ' the empty default and is sent as is.
                        If .Status <> originalCfg.Status Then
                            cfg.Estatus = .Status
                        End If
                    End With
                    lista = DataLayer.CLS_CONF_NIVEL.FindBy(cfg)
                    If Not lista Is Nothing AndAlso lista.Count > 0 Then
                        Dim list As New List(Of CLS_DashBoard_ColumnConfiguration)
                        For Each cdc As DataLayer.CLS_CONF_NIVEL In lista
                            ' Nothing entries from the data layer are skipped. Each other entry is
                            ' mapped through the constructor that takes a CLS_CONF_NIVEL.
                            If Not cdc Is Nothing Then list.Add(New BusinessLayer.CLS_DashBoard_ColumnConfiguration(cdc))
                        Next
                        retorno = list
                    End If
                End If

            Catch ex As Exception
                ' Any failure, including one from the data layer or the mapping constructor, is
                ' written to the console and rethrown as a plain Exception with this prefix.
                Dim msg As String = "Error when fetching Column Configuration Objects: " & ex.Message
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return retorno
        End Function
    End Class
End Namespace
