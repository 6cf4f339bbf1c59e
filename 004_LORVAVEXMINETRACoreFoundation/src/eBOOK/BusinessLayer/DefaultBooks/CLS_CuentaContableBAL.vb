' Supplies the chart-of-accounts book definitions for the business layer. It builds
' CLS_BookStructure objects from fixed book metadata and a template of field layout definitions,
' and forwards the book id and connection string to a CLS_CuentaContableDAL created in the
' constructor. GetBookStructure pairs the account book's info with the shared
' GetTemplateFieldCollection. GetRelacionCuentaDeptoBookStructure builds an account-department
' relation book whose name depends on a caller-supplied prefix. The public constants hold book
' names, table names and account numbers for other code. BookId and ConnectionString dereference
' the DAL, so they only work on an instance created through the constructor.
#Region " Imports "

Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.EVRERA.Data.GeneralTables

#End Region

Namespace eBook.BusinessLayer.DefaultBooks
    Partial Public Class CLS_CuentaContableBAL
        Inherits CLS_BaseDefaultBook

#Region " Constants "

        ''' <summary>
        ''' Holds the same text that GetBookStructure writes as literals for the book name and
        ''' header table, so changing one means changing both.
        ''' </summary>
        Public Const BookName As String = "eCuentaContable"


        ''' <summary>
        ''' Same text as the literal name and header table in the default branch of
        ''' GetRelacionCuentaDeptoBookStructure; the detail-table constant below likewise matches
        ''' that branch's DetailTableName literal.
        ''' </summary>
        Public Const BookNameRelCuentaDepto As String = "eRelCuentaDepto" 'Nombre de la poliza Cuenta-Departamento
        Public Const DetailTableNameRelCuentaDepto As String = "eRelCuentaDepto_Det" 'Nombre de la tabla detalle Cuenta-Departamento


        ''' <summary>
        ''' Book name and header table name for the cash-flow book carry identical text, so the
        ''' header table shares the book's name.
        ''' </summary>
        Public Const BookNameCuentaFlujo As String = "eCuentaFlujo"
        Public Const HeaderTableNameFlujo As String = "eCuentaFlujo"

#End Region

#Region " Variables "

        ''' <summary>
        ''' Hidden from the debugger's variable views along with the other backing fields; it is
        ''' created once in the constructor and every data-access property reads through it.
        ''' </summary>
        <DebuggerBrowsable(DebuggerBrowsableState.Never)>
        Private _cuentaContableDal As CLS_CuentaContableDAL
        ''' <summary>
        ''' Account numbers are kept as ten-digit strings rather than numbers, so any comparison
        ''' against them is a text comparison and leading zeros would be preserved.
        ''' </summary>
        Public Const CtaMayorBancos As String = "1120000000"
        Public Const CtaMayorClientes As String = "1140000000"
        Public Const CtaMayorProducts As String = "4140000000"
        Public Const CtaDescuentos As String = "4240000001"
        Public Const CtaIva16 As String = "2140000001"
        Public Const CtaPropina As String = "2130000001"
        Public Const CtaImpDerecho As String = "2141000002"
        'Cta for Póliza Contable de Apertura 
        'Cta Ingreso para Pólizas de Apertura
        Public Const Cta_IngresoPolizaApertura As String = "4340000001"
        Public Const Cta_PagoPolizaApertura As String = "1150000001"
        ''' <summary>
        ''' Same value as the literal version passed to CLS_BookStructure in both builders; the
        ''' CLS_Template objects carry their own, separate Version value.
        ''' </summary>
        Public Const TemplateVersion As String = "4.4.9.0"

        ''' <summary>
        ''' Starts as an empty string rather than Nothing, so readers can use it without a null
        ''' check before a caller assigns a path.
        ''' </summary>
        Public ApplicationPath As String = String.Empty

        <DebuggerBrowsable(DebuggerBrowsableState.Never)>
        Private _bookDataset As CLS_BookDataset
        ''' <summary>
        ''' Backing store for ProgressTable; the constructor fills it, so it is non-Nothing on a new
        ''' instance until a caller assigns Nothing.
        ''' </summary>
        <DebuggerBrowsable(DebuggerBrowsableState.Never)>
        Private _progressTable As ProgressTableDataTable
        ''' <summary>
        ''' Backing store for HelperDataTable; it stays Nothing until a caller assigns a table.
        ''' </summary>
        <DebuggerBrowsable(DebuggerBrowsableState.Never)>
        Private _dataTable As DataTable
#End Region

#Region " Constructor "

        ''' <summary>
        ''' Creates the DAL first because BookId and ConnectionString forward straight to it and
        ''' would throw NullReferenceException on a Nothing field.
        ''' </summary>
        Public Sub New()
            _cuentaContableDal = New CLS_CuentaContableDAL()
            ' On a new instance the backing field is still Nothing, so this check always passes
            ' and a fresh empty ProgressTableDataTable is assigned.
            If ProgressTable Is Nothing Then
                ProgressTable = New ProgressTableDataTable()
            End If
        End Sub

#End Region

#Region " Propiedades "

        ''' <summary>
        ''' Plain get/set with no validation; a caller may replace the table or set it to Nothing
        ''' after construction.
        ''' </summary>
        Public Property ProgressTable() As ProgressTableDataTable
            Get
                Return _progressTable
            End Get
            Set(value As ProgressTableDataTable)
                _progressTable = value
            End Set
        End Property

        ''' <summary>
        ''' Obtiene o Establece el __BookId del libro.
        ''' </summary>
        Public Property BookId() As String
            Get
                ' The DAL keeps the id as an Integer, so the getter converts it to text; for
                ' example, an id of 7 is returned as "7".
                Return CType(_cuentaContableDal.BookId, String)
            End Get
            Set(value As String)
                ' The string is converted to Integer before it reaches the DAL, so text that is
                ' not numeric throws InvalidCastException here and the DAL value stays unchanged.
                _cuentaContableDal.BookId = CType(value, Integer)
            End Set
        End Property

        ''' <summary>
        ''' Obtiene o Establece la cadena de conexión a la base de datos
        ''' </summary>
        Public Property ConnectionString() As String
            Get
                ' No copy of the connection string is kept in this class; the getter and setter
                ' read and write the DAL's value directly.
                Return _cuentaContableDal.ConnectionString
            End Get
            Set(value As String)
                _cuentaContableDal.ConnectionString = value
            End Set
        End Property

        ''' <summary>
        ''' Holds a reference to whatever DataTable the caller assigns; the setter stores that same
        ''' object, so later changes to it are visible through this property.
        ''' </summary>
        Public Property HelperDataTable() As DataTable
            Get
                Return _dataTable
            End Get
            Set(value As DataTable)
                _dataTable = value
            End Set
        End Property

#End Region

#Region " Métodos "

        ''' <summary>
        ''' Obtiene las propiedades del libro y su estructura.
        ''' </summary>
        ''' <param name="AssemblyName">Específica el nombre del ensamble del Libro.</param>
        ''' <returns>Devuelve las propiedades del libro y su estructura.</returns>
        Public Function GetBookStructure(ByVal AssemblyName As String) As CLS_BookStructure
            ' Stays Nothing only on the failure path, and that path rethrows, so a normal return
            ' always carries a built structure.
            Dim objBookStructure As CLS_BookStructure = Nothing

            Try

                ' Book name and header table are both the same text as BookName, and no
                ' DetailTableName is set, so this book has a header table only.
                Dim bookInfo As New CLS_BookInfo With {
                    .Description = "Libro que contiene las Cuentas Contables.",
                    .HeaderTableName = "eCuentaContable",
                    .Name = "eCuentaContable"
                }

                'Obtenemos la estructura del Libro
                Dim templateInfo As New CLS_Template With {
                    .Description = "eCuentaContable",
                    .Version = "4.0.0.0",
                    .Fields = GetTemplateFieldCollection()}

                'Creamos el formato de las campos(Componentes físicos para automatizar la entrada de datos)
                objBookStructure = New CLS_BookStructure(AssemblyName, bookInfo, "4.4.9.0", templateInfo)

            Catch ex As Exception
                ' Wraps any failure with a Spanish prefix and keeps the original as
                ' InnerException, so its type and stack trace remain available to callers.
                Throw New Exception(String.Format("No se ha podido Crear la Estructura del Libro. {0}", ex.Message), ex)
            End Try

            Return objBookStructure

        End Function

        ''' <summary>
        ''' Shared and free of instance state, so it can be called without a DAL or connection.
        ''' Fields are added in a fixed order: eight visible fields in one column at X=5, with Y
        ''' running 25, 45, … 165 and TabIndex 5, 10, … 40, then hidden fields in a second column at
        ''' X=405. The collection's order is the order of the Add calls.
        ''' </summary>
        Public Shared Function GetTemplateFieldCollection() As CLS_Template_Field_Collection

            Dim oTemplateFldColl As New CLS_Template_Field_Collection
            Dim oTemplateFld As CLS_Template_Fields

            ' A new CLS_Template_Fields is created before each block; reusing the previous object
            ' would add the same reference several times and every entry would end with the last
            ' block's values.
            oTemplateFld = New CLS_Template_Fields

            ' Id is the only field in this collection with Unique set to True; it is also
            ' mandatory and typed BIGINT, while its Length of 50 matches most other fields.
            oTemplateFld.Coord_X = 5
            oTemplateFld.Coord_Y = 25
            oTemplateFld.Description = "Id"
            oTemplateFld.FieldName = "Id"
            oTemplateFld.FieldType = "BIGINT"
            oTemplateFld.Hide = False
            oTemplateFld.isMandatory = True
            oTemplateFld.Length = 50
            oTemplateFld.Letter = String.Empty
            oTemplateFld.Read_Only = False
            oTemplateFld.SectionType = "E"c
            oTemplateFld.TabIndex = 5
            oTemplateFld.Unique = True
            oTemplateFld.Width = 112

            oTemplateFldColl.Add(oTemplateFld)

            oTemplateFld = New CLS_Template_Fields

            oTemplateFld.Coord_X = 5
            oTemplateFld.Coord_Y = 45
            ' The label shown is "Cuenta" while the stored field name is "Nombre", so code that
            ' reads the record must use FieldName rather than Description.
            oTemplateFld.Description = "Cuenta"
            oTemplateFld.FieldName = "Nombre"
            oTemplateFld.FieldType = "VARCHAR"
            oTemplateFld.Hide = False
            oTemplateFld.isMandatory = True
            oTemplateFld.Length = 100
            oTemplateFld.Letter = String.Empty
            oTemplateFld.Read_Only = False
            oTemplateFld.SectionType = "E"c
            oTemplateFld.TabIndex = 10
            oTemplateFld.Width = 400

            oTemplateFldColl.Add(oTemplateFld)

            oTemplateFld = New CLS_Template_Fields

            oTemplateFld.Coord_X = 5
            oTemplateFld.Coord_Y = 65
            ' In the visible column, SELECT fields set Letter to a book name (eCuentaMayor here,
            ' eOrden below); the hidden SELECT fields from CtaMayFlujo__Id onward leave Letter
            ' empty.
            oTemplateFld.Description = "Cuenta Mayor"
            oTemplateFld.Documentation = "Cuenta de mayor a la que pertenece la cuenta."
            oTemplateFld.FieldName = "CuentaMayor__Id"
            oTemplateFld.FieldType = "SELECT"
            oTemplateFld.Hide = False
            oTemplateFld.isMandatory = True
            oTemplateFld.Length = 50
            oTemplateFld.Letter = "eCuentaMayor"
            oTemplateFld.Read_Only = False
            oTemplateFld.SectionType = "E"c
            oTemplateFld.TabIndex = 15
            oTemplateFld.Width = 112

            oTemplateFldColl.Add(oTemplateFld)

            oTemplateFld = New CLS_Template_Fields

            oTemplateFld.Coord_X = 5
            oTemplateFld.Coord_Y = 85
            oTemplateFld.Description = "Orden"
            ' The only field in this collection with a Validation value, and it matches the field
            ' name "orden".
            oTemplateFld.Validation = "orden"
            oTemplateFld.FieldName = "orden"
            oTemplateFld.FieldType = "SELECT"
            oTemplateFld.Hide = False
            oTemplateFld.isMandatory = True
            oTemplateFld.Length = 50
            oTemplateFld.Letter = "eOrden"
            oTemplateFld.Read_Only = False
            oTemplateFld.SectionType = "E"c
            oTemplateFld.TabIndex = 20
            oTemplateFld.Width = 112

            oTemplateFldColl.Add(oTemplateFld)

            oTemplateFld = New CLS_Template_Fields

            oTemplateFld.Coord_X = 5
            oTemplateFld.Coord_Y = 105
            ' GeneraIVA is mandatory yet has a default of the text "false", so a new record starts
            ' with the box unchecked and the mandatory check still has a value.
            oTemplateFld.Description = "Genera IVA"
            oTemplateFld.FieldName = "GeneraIVA"
            oTemplateFld.FieldType = "CHECKBOX"
            oTemplateFld.Hide = False
            oTemplateFld.isMandatory = True
            oTemplateFld.Length = 50
            oTemplateFld.Letter = String.Empty
            oTemplateFld.Read_Only = False
            oTemplateFld.SectionType = "E"c
            oTemplateFld.TabIndex = 25
            oTemplateFld.Unique = False
            oTemplateFld.Width = 112
            ' The default is given as a String here, whereas Estatus below uses a Boolean False
            ' and CodCta uses String.Empty, so DefaultValue holds values of more than one type.
            oTemplateFld.DefaultValue = "false"

            oTemplateFldColl.Add(oTemplateFld)

            oTemplateFld = New CLS_Template_Fields

            oTemplateFld.Coord_X = 5
            oTemplateFld.Coord_Y = 125
            oTemplateFld.Description = "Activa Fija"
            oTemplateFld.FieldName = "ActivaFija"
            oTemplateFld.FieldType = "CHECKBOX"
            oTemplateFld.Hide = False
            ' ActivaFija, EsNomina and EsEstimacion are optional checkboxes with no DefaultValue,
            ' unlike GeneraIVA.
            oTemplateFld.isMandatory = False
            oTemplateFld.Length = 50
            oTemplateFld.Letter = String.Empty
            oTemplateFld.Read_Only = False
            oTemplateFld.SectionType = "E"c
            oTemplateFld.TabIndex = 30
            oTemplateFld.Unique = False
            oTemplateFld.Width = 112

            oTemplateFldColl.Add(oTemplateFld)

            oTemplateFld = New CLS_Template_Fields

            oTemplateFld.Coord_X = 5
            oTemplateFld.Coord_Y = 145
            oTemplateFld.Description = "Es Nomina"
            oTemplateFld.FieldName = "EsNomina"
            oTemplateFld.FieldType = "CHECKBOX"
            oTemplateFld.Hide = False
            oTemplateFld.isMandatory = False
            oTemplateFld.Length = 50
            oTemplateFld.Letter = String.Empty
            oTemplateFld.Read_Only = False
            oTemplateFld.SectionType = "E"c
            oTemplateFld.TabIndex = 35
            oTemplateFld.Unique = False
            oTemplateFld.Width = 112

            oTemplateFldColl.Add(oTemplateFld)

            oTemplateFld = New CLS_Template_Fields

            oTemplateFld.Coord_X = 5
            oTemplateFld.Coord_Y = 165
            oTemplateFld.Description = "Es Estimacion"
            oTemplateFld.FieldName = "EsEstimacion"
            oTemplateFld.FieldType = "CHECKBOX"
            oTemplateFld.Hide = False
            oTemplateFld.isMandatory = False
            oTemplateFld.Length = 50
            oTemplateFld.Letter = String.Empty
            oTemplateFld.Read_Only = False
            oTemplateFld.SectionType = "E"c
            oTemplateFld.TabIndex = 40
            oTemplateFld.Unique = False
            oTemplateFld.Width = 112
            oTemplateFldColl.Add(oTemplateFld)
            '**************************************************************************
            '***** OCULTOS ************************************************************
            '**************************************************************************

            oTemplateFld = New CLS_Template_Fields
            ' Hidden fields use X=405 with Y stepping by 20 from 25, but Y=65 is skipped:
            ' Anterior_Id sits at 45 and TipoCtaBalance__Id at 85. TabIndex steps by 4 from 84 to
            ' 148.
            oTemplateFld.Coord_X = 405
            oTemplateFld.Coord_Y = 25
            oTemplateFld.Description = "Código Agrupador SAT"
            ' One of the hidden SELECT fields that does set Letter, here to CodigoAgrupadorSAT.
            oTemplateFld.FieldName = "CodigoAgrupadorSAT__Id"
            oTemplateFld.FieldType = "SELECT"
            oTemplateFld.Hide = True
            oTemplateFld.isMandatory = False
            oTemplateFld.Length = 50
            oTemplateFld.Letter = "CodigoAgrupadorSAT"
            oTemplateFld.Read_Only = False
            oTemplateFld.SectionType = "E"c
            oTemplateFld.TabIndex = 84
            oTemplateFld.Width = 112
            oTemplateFldColl.Add(oTemplateFld)

            oTemplateFld = New CLS_Template_Fields
            oTemplateFld.Coord_X = 405
            oTemplateFld.Coord_Y = 45
            oTemplateFld.Description = "Id de la cuenta Anterior"
            oTemplateFld.FieldName = "Anterior_Id"
            ' Although the name ends in _Id, this hidden field is typed VARCHAR, as are
            ' TipoCtaBalance__Id and CodSat__Id below.
            oTemplateFld.FieldType = "VARCHAR"
            oTemplateFld.Hide = True
            oTemplateFld.isMandatory = False
            oTemplateFld.Length = 50
            oTemplateFld.Letter = String.Empty
            oTemplateFld.Read_Only = False
            oTemplateFld.SectionType = "E"c
            oTemplateFld.TabIndex = 88
            oTemplateFld.Width = 112
            oTemplateFldColl.Add(oTemplateFld)

            oTemplateFld = New CLS_Template_Fields
            oTemplateFld.Coord_X = 405
            oTemplateFld.Coord_Y = 85
            oTemplateFld.Description = "El Tipo de la Cuenta contable en el Balance"
            oTemplateFld.FieldName = "TipoCtaBalance__Id"
            oTemplateFld.FieldType = "VARCHAR"
            oTemplateFld.Hide = True
            oTemplateFld.isMandatory = False
            oTemplateFld.Length = 50
            oTemplateFld.Letter = String.Empty
            oTemplateFld.Read_Only = False
            oTemplateFld.SectionType = "E"c
            oTemplateFld.TabIndex = 92
            oTemplateFld.Width = 112
            oTemplateFldColl.Add(oTemplateFld)

            oTemplateFld = New CLS_Template_Fields
            oTemplateFld.Coord_X = 405
            oTemplateFld.Coord_Y = 105
            oTemplateFld.Description = "La Descripción de la Cuenta Superior"
            oTemplateFld.FieldName = "NomCuentaSup"
            oTemplateFld.FieldType = "VARCHAR"
            oTemplateFld.Hide = True
            oTemplateFld.isMandatory = False
            oTemplateFld.Length = 50
            oTemplateFld.Letter = String.Empty
            oTemplateFld.Read_Only = False
            oTemplateFld.SectionType = "E"c
            oTemplateFld.TabIndex = 96
            oTemplateFld.Width = 112
            oTemplateFldColl.Add(oTemplateFld)

            oTemplateFld = New CLS_Template_Fields
            oTemplateFld.Coord_X = 405
            oTemplateFld.Coord_Y = 125
            oTemplateFld.Description = "CodSAT"
            oTemplateFld.FieldName = "CodSat__Id"
            oTemplateFld.FieldType = "VARCHAR"
            oTemplateFld.Hide = True
            oTemplateFld.isMandatory = False
            oTemplateFld.Length = 50
            oTemplateFld.Letter = String.Empty
            oTemplateFld.Read_Only = False
            oTemplateFld.SectionType = "E"c
            oTemplateFld.TabIndex = 100
            oTemplateFld.Width = 112
            oTemplateFldColl.Add(oTemplateFld)

            oTemplateFld = New CLS_Template_Fields
            oTemplateFld.Coord_X = 405
            oTemplateFld.Coord_Y = 145
            oTemplateFld.Description = "Descripción Código Agrupador SAT"
            oTemplateFld.FieldName = "CodigoAgrupadorSATdesc"
            oTemplateFld.FieldType = "VARCHAR"
            oTemplateFld.Hide = True
            oTemplateFld.isMandatory = False
            oTemplateFld.Length = 50
            oTemplateFld.Letter = String.Empty
            oTemplateFld.Read_Only = False
            oTemplateFld.SectionType = "E"c
            oTemplateFld.TabIndex = 104
            oTemplateFld.Width = 112
            oTemplateFldColl.Add(oTemplateFld)

            oTemplateFld = New CLS_Template_Fields
            oTemplateFld.Coord_X = 405
            oTemplateFld.Coord_Y = 165
            oTemplateFld.Description = "Nivel Cuenta"
            oTemplateFld.FieldName = "NivelCta"
            oTemplateFld.FieldType = "VARCHAR"
            oTemplateFld.Hide = True
            oTemplateFld.isMandatory = False
            oTemplateFld.Length = 50
            oTemplateFld.Letter = String.Empty
            oTemplateFld.Read_Only = False
            oTemplateFld.SectionType = "E"c
            oTemplateFld.TabIndex = 108
            oTemplateFld.Width = 112
            oTemplateFldColl.Add(oTemplateFld)

            oTemplateFld = New CLS_Template_Fields
            oTemplateFld.Coord_X = 405
            oTemplateFld.Coord_Y = 185
            oTemplateFld.Description = "No. Cta Superior"
            oTemplateFld.FieldName = "NumCtaSup"
            oTemplateFld.FieldType = "VARCHAR"
            oTemplateFld.Hide = True
            oTemplateFld.isMandatory = False
            oTemplateFld.Length = 50
            oTemplateFld.Letter = String.Empty
            oTemplateFld.Read_Only = False
            oTemplateFld.SectionType = "E"c
            oTemplateFld.TabIndex = 112
            oTemplateFld.Width = 112
            oTemplateFldColl.Add(oTemplateFld)

            oTemplateFld = New CLS_Template_Fields
            oTemplateFld.Coord_X = 405
            oTemplateFld.Coord_Y = 205
            oTemplateFld.Description = "Naturaleza"
            oTemplateFld.FieldName = "Naturaleza"
            oTemplateFld.FieldType = "VARCHAR"
            oTemplateFld.Hide = True
            oTemplateFld.isMandatory = False
            oTemplateFld.Length = 50
            oTemplateFld.Letter = String.Empty
            oTemplateFld.Read_Only = False
            oTemplateFld.SectionType = "E"c
            oTemplateFld.TabIndex = 116
            oTemplateFld.Width = 112
            oTemplateFldColl.Add(oTemplateFld)

            oTemplateFld = New CLS_Template_Fields
            oTemplateFld.Coord_X = 405
            oTemplateFld.Coord_Y = 225
            ' The description repeats the one on the Naturaleza field, so Description cannot tell
            ' these two fields apart; FieldName is the distinguishing key.
            oTemplateFld.Description = "Naturaleza"
            oTemplateFld.FieldName = "CtaMayFlujo__Id"
            oTemplateFld.FieldType = "SELECT"
            oTemplateFld.Hide = True
            oTemplateFld.isMandatory = False
            ' From here on the hidden SELECT fields use Length 100, where the earlier hidden
            ' fields use 50.
            oTemplateFld.Length = 100
            oTemplateFld.Letter = String.Empty
            oTemplateFld.Read_Only = False
            oTemplateFld.SectionType = "E"c
            oTemplateFld.TabIndex = 120
            oTemplateFld.Width = 112
            oTemplateFldColl.Add(oTemplateFld)

            oTemplateFld = New CLS_Template_Fields
            oTemplateFld.Coord_X = 405
            oTemplateFld.Coord_Y = 245
            ' Description differs from the previous field only by its suffix, while the field
            ' names CtaMayFlujo__Id and CtaFlujo__Id are distinct.
            oTemplateFld.Description = "Naturaleza*FLUJO"
            oTemplateFld.FieldName = "CtaFlujo__Id"
            oTemplateFld.FieldType = "SELECT"
            oTemplateFld.Hide = True
            oTemplateFld.isMandatory = False
            oTemplateFld.Length = 100
            oTemplateFld.Letter = String.Empty
            oTemplateFld.Read_Only = False
            oTemplateFld.SectionType = "E"c
            oTemplateFld.TabIndex = 124
            oTemplateFld.Width = 112
            oTemplateFldColl.Add(oTemplateFld)

            oTemplateFld = New CLS_Template_Fields
            oTemplateFld.Coord_X = 405
            oTemplateFld.Coord_Y = 265
            oTemplateFld.Description = "Reporte de Balance de Ejercicio Anterior"
            oTemplateFld.FieldName = "BalanceSAT__Id"
            oTemplateFld.FieldType = "SELECT"
            oTemplateFld.Hide = True
            oTemplateFld.isMandatory = False
            oTemplateFld.Length = 100
            oTemplateFld.Letter = String.Empty
            oTemplateFld.Read_Only = False
            oTemplateFld.SectionType = "E"c
            oTemplateFld.TabIndex = 128
            oTemplateFld.Width = 112
            oTemplateFldColl.Add(oTemplateFld)

            oTemplateFld = New CLS_Template_Fields
            oTemplateFld.Coord_X = 405
            oTemplateFld.Coord_Y = 285
            oTemplateFld.Description = "Reporte de Balance del más Uno"
            oTemplateFld.FieldName = "BalanceSATMU__Id"
            oTemplateFld.FieldType = "SELECT"
            oTemplateFld.Hide = True
            oTemplateFld.isMandatory = False
            oTemplateFld.Length = 100
            oTemplateFld.Letter = String.Empty
            oTemplateFld.Read_Only = False
            oTemplateFld.SectionType = "E"c
            oTemplateFld.TabIndex = 132
            oTemplateFld.Width = 112
            oTemplateFldColl.Add(oTemplateFld)

            oTemplateFld = New CLS_Template_Fields
            oTemplateFld.Coord_X = 405
            oTemplateFld.Coord_Y = 305
            oTemplateFld.Description = "Reporte de Estado de Resultados"
            ' ReporteEstadoResultado__Id and ReporteEstadoResultados__Id further down are two
            ' separate fields whose names differ by one letter; both exact spellings are needed
            ' when mapping columns.
            oTemplateFld.FieldName = "ReporteEstadoResultado__Id"
            oTemplateFld.FieldType = "SELECT"
            oTemplateFld.Hide = True
            oTemplateFld.isMandatory = False
            oTemplateFld.Length = 100
            oTemplateFld.Letter = String.Empty
            oTemplateFld.Read_Only = False
            oTemplateFld.SectionType = "E"c
            oTemplateFld.TabIndex = 136
            oTemplateFld.Width = 112
            oTemplateFldColl.Add(oTemplateFld)

            oTemplateFld = New CLS_Template_Fields
            oTemplateFld.Coord_X = 405
            oTemplateFld.Coord_Y = 325
            oTemplateFld.Description = "Reporte Balance Gral"
            oTemplateFld.FieldName = "ReporteBalanceGen__Id"
            oTemplateFld.FieldType = "SELECT"
            oTemplateFld.Hide = True
            oTemplateFld.isMandatory = False
            oTemplateFld.Length = 100
            oTemplateFld.Letter = String.Empty
            oTemplateFld.Read_Only = False
            oTemplateFld.SectionType = "E"c
            oTemplateFld.TabIndex = 140
            oTemplateFld.Width = 112
            oTemplateFldColl.Add(oTemplateFld)

            oTemplateFld = New CLS_Template_Fields
            oTemplateFld.Coord_X = 405
            oTemplateFld.Coord_Y = 345
            oTemplateFld.Description = "Reporte Estado Resultados"
            oTemplateFld.FieldName = "ReporteEstadoResultados__Id"
            oTemplateFld.FieldType = "SELECT"
            oTemplateFld.Hide = True
            oTemplateFld.isMandatory = False
            oTemplateFld.Length = 100
            oTemplateFld.Letter = String.Empty
            oTemplateFld.Read_Only = False
            oTemplateFld.SectionType = "E"c
            oTemplateFld.TabIndex = 144
            oTemplateFld.Width = 112
            oTemplateFldColl.Add(oTemplateFld)

            oTemplateFld = New CLS_Template_Fields
            oTemplateFld.Coord_X = 405
            oTemplateFld.Coord_Y = 365
            oTemplateFld.Description = "Reporte Estado Hacienda"
            oTemplateFld.FieldName = "ReporteEstadoHacienda__Id"
            oTemplateFld.FieldType = "SELECT"
            oTemplateFld.Hide = True
            oTemplateFld.isMandatory = False
            oTemplateFld.Length = 100
            oTemplateFld.Letter = String.Empty
            oTemplateFld.Read_Only = False
            oTemplateFld.SectionType = "E"c
            oTemplateFld.TabIndex = 148
            oTemplateFld.Width = 112
            oTemplateFldColl.Add(oTemplateFld)

            oTemplateFld = New CLS_Template_Fields
            oTemplateFld.Coord_X = 405
            oTemplateFld.Coord_Y = 385
            oTemplateFld.Description = "Se toma en cuenta"
            oTemplateFld.FieldName = "TomaCta"
            oTemplateFld.FieldType = "CHECKBOX"
            oTemplateFld.Hide = True
            oTemplateFld.isMandatory = False
            oTemplateFld.Length = 50
            oTemplateFld.Letter = String.Empty
            oTemplateFld.Read_Only = False
            oTemplateFld.SectionType = "E"c
            ' TomaCta, Estatus and CodCta break the step-of-4 sequence and all use TabIndex 10,
            ' the same value as the visible Nombre field.
            oTemplateFld.TabIndex = 10
            oTemplateFld.Width = 112
            oTemplateFldColl.Add(oTemplateFld)

            oTemplateFld = New CLS_Template_Fields
            oTemplateFld.Coord_X = 405
            oTemplateFld.Coord_Y = 405
            ' Same description as TomaCta above, so these two fields are told apart only by
            ' FieldName and type.
            oTemplateFld.Description = "Se toma en cuenta"
            oTemplateFld.FieldName = "Estatus"
            ' Typed BIT with a Boolean False default, while the other yes/no fields in this
            ' collection are typed CHECKBOX.
            oTemplateFld.FieldType = "BIT"
            oTemplateFld.Hide = True
            oTemplateFld.isMandatory = False
            oTemplateFld.Length = 50
            oTemplateFld.Letter = String.Empty
            oTemplateFld.Read_Only = False
            oTemplateFld.SectionType = "E"c
            oTemplateFld.TabIndex = 10
            oTemplateFld.DefaultValue = False
            oTemplateFld.Width = 112
            oTemplateFldColl.Add(oTemplateFld)

            oTemplateFld = New CLS_Template_Fields
            oTemplateFld.Coord_X = 405
            oTemplateFld.Coord_Y = 425
            oTemplateFld.Description = "Código de Cuenta No acumulable"
            oTemplateFld.FieldName = "CodCta"
            oTemplateFld.FieldType = "VARCHAR"
            oTemplateFld.Hide = True
            oTemplateFld.isMandatory = False
            oTemplateFld.Length = 50
            oTemplateFld.Letter = String.Empty
            oTemplateFld.Read_Only = False
            oTemplateFld.SectionType = "E"c
            oTemplateFld.TabIndex = 10
            oTemplateFld.Width = 112
            ' The last field added; the collection is returned in the order the blocks appear,
            ' with the hidden fields after the visible ones.
            oTemplateFld.DefaultValue = String.Empty
            oTemplateFldColl.Add(oTemplateFld)
            '**************************************************************************

            Return oTemplateFldColl

        End Function

        ''' <summary>
        ''' Builds the account-department relation book. CuentaBookName and DeptosBookName only
        ''' reach the field builder, while BookNames decides the book's naming.
        ''' </summary>
        Public Function GetRelacionCuentaDeptoBookStructure(ByVal AssemblyName As String, ByVal BookNames As String, ByVal CuentaBookName As String, ByVal DeptosBookName As String) As CLS_BookStructure

            ' Remains Nothing only on the failure path, which rethrows, so a normal return carries
            ' a built structure.
            Dim objBookStructure As CLS_BookStructure = Nothing

            Try

                Dim oBookInfo As New CLS_BookInfo
                oBookInfo.Description = "Póliza que contiene la relación de las cuenta-departamento a utilizar."
                ' Trimming makes a blank or whitespace-only prefix take the default branch. A
                ' Nothing BookNames fails at ToString, and that error reaches the caller as the
                ' wrapped exception below.
                If BookNames.ToString.Trim = String.Empty Then
                    ' The default branch sets the name, header and detail tables, using the same
                    ' text as BookNameRelCuentaDepto and DetailTableNameRelCuentaDepto.
                    oBookInfo.Name = "eRelCuentaDepto"
                    oBookInfo.HeaderTableName = "eRelCuentaDepto"
                    oBookInfo.DetailTableName = "eRelCuentaDepto_Det"
                Else
                    ' With a prefix only the name is set. For example, BookNames "Ventas" gives
                    ' "Ventas_RelCuentaDepto", and HeaderTableName and DetailTableName are left
                    ' unassigned.
                    oBookInfo.Name = String.Format("{0}_RelCuentaDepto", BookNames)
                End If

                'Obtenemos la estructura del Libro
                Dim templateInfo As New CLS_Template
                ' The template description follows the chosen book name, so it carries the prefix
                ' whenever one was given.
                templateInfo.Description = oBookInfo.Name
                ' The account and department book names are passed through unchanged to build this
                ' book's field collection.
                templateInfo.Fields = GetRelacionCuentaDeptoTemplateFieldCollection(CuentaBookName, DeptosBookName)
                'Creamos el formato de las campos(Componentes físicos para automatizar la entrada de datos)
                objBookStructure = New CLS_BookStructure(AssemblyName, oBookInfo, "4.4.9.0", templateInfo)

            Catch ex As Exception
                ' Uses the same message text as GetBookStructure, so the message alone does not
                ' show which builder failed; the InnerException still holds the original error.
                Throw New Exception(String.Format("No se ha podido Crear la Estructura del Libro. {0}", ex.Message), ex)
            End Try

            Return objBookStructure

        End Function

#End Region

    End Class

End Namespace
