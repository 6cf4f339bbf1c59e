' Holds one configurable button as a plain data object. It records which program and section the
' button belongs to, its order, caption and description, and the kind of process it runs. It also
' holds the path, procedure, parameters or option that process runs with, and flags for refreshing
' afterwards and for being on. Each property reads and writes only its own private field, with no
' checks or conversions. FieldName pairs each property with the field name it is kept under.
' Program and section are held as Strings, while the enums list known names and process types.
Imports System.ComponentModel
Imports Welravia = LORVAVEX.MINETRA.CoreFoundation.Welravia
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Namespace eBOOK.EntityObjects.InternalBooks
#Region "CLS_ButtonInfo"
    Public Class CLS_ButtonInfo
        ''' <summary>
        ''' The implicit members take 0 to 6. Minetra and Integrador2 are pinned at 13 and 14,
        ''' which leaves 7 to 12 with no name. Inserting a member before CicloDeFirmas renumbers
        ''' every implicit member after it, while the pinned two keep their values.
        ''' </summary>
        Public Enum eProgramName
            Facturak
            CRM
            Publecom
            Integrador
            Semaforo
            Guardata
            CicloDeFirmas
            Minetra = 13
            Integrador2 = 14
            ' The program the integrator configurator (CLS_IntegratorConfig_BAL) keeps its buttons under, by this name.
            eIntegrator = 15
            ' The program xEBC590011 opens a subset's detail options under (section Subconjunto).
            xEBC280052
            ' The two programs whose buttons sit only in the SAR and CG sections (CTRL_ButtonConfig.CargaProgramas).
            HUD
            ''' <summary>
            ''' Soporte has the value 18. Members after the explicit eIntegrator = 15 count on from
            ''' it: xEBC280052 is 16, HUD 17, Soporte 18, xEBC870020 19, xEB_C82_0002 20 and eBOOK
            ''' 21. Adding a member before eBOOK shifts every later value.
            ''' </summary>
            Soporte
            ' The program the integrator configuration wizard (xEBC870020) keeps its process buttons under.
            xEBC870020
            ' The program the integrator list (xEBC820010) opens a configuration's process buttons under.
            xEB_C82_0002
            ' The program the dashboard viewer (xEBD460010) keeps its buttons under, by this name.
            eBOOK
        End Enum

        ''' <summary>
        ''' Every member takes an implicit value, from ClientManagement 0 to CG 15, so inserting a
        ''' member shifts all that follow. This class stores no value of this enum; the section is
        ''' kept only as the String in ProgramSectionName.
        ''' </summary>
        Public Enum eSectionProgramName
            ClientManagement
            ClientEdit
            IntegradorPrincipal
            IntegradorDetalle
            ConfiguracionArbolJerarquico
            AgendaCalendario
            SemaforoPrincipal
            Subconjunto
            Reportes
            SubconjuntoGridDetalle
            Dashboard
            ControlCalendario
            ' The integrator configurator's two button sections (CLS_IntegratorConfig_BAL), by these names.
            Filters
            Master
            ' The sections of the HUD and Soporte programs (CTRL_ButtonConfig.CargaProgramas).
            SAR
            CG
        End Enum

        ''' <summary>The book the buttons are kept in, as the permissions of its buttons name their page.</summary>
        Public Const TableName As String = DataLayer.InternalBooks.CLS_Button.BookName

        ''' <summary>
        ''' None is 0, so a new instance's ProcessType reads None until it is set. The remaining
        ''' members run from Exe 1 to Crystal 6.
        ''' </summary>
        Public Enum eType
            None
            Exe
            StoredProcedure
            ElementoDeMinetra
            ProcesoDLL
            Jar
            Crystal
        End Enum

        ''' <summary>
        ''' Integer fields such as mId and mIdConfiguracion start at 0 on a new instance.
        ''' </summary>
        Private mId As Integer
        ''' <summary>
        ''' Fields initialised to String.Empty read as empty on a new instance. mExeFullPath,
        ''' mMinetraParameters and mGroupKey have no initialiser and read as Nothing until
        ''' assigned.
        ''' </summary>
        Private mProgramName As String = String.Empty
        Private mIdConfiguracion As Integer
        Private mProgramSectionName As String = String.Empty
        ''' <summary>
        ''' mOrder starts at 0. Being a Short, it holds only -32768 to 32767.
        ''' </summary>
        Private mOrder As Short
        Private mExeFullPath As String
        Private mStoredProcedure As String = String.Empty
        Private mPrompt As String = String.Empty
        Private mDescription As String = String.Empty
        ''' <summary>
        ''' mProcessType starts at 0, which is eType.None.
        ''' </summary>
        Private mProcessType As eType
        Private mIconPath As String = String.Empty
        Private mExeParameters As String = String.Empty
        ''' <summary>
        ''' A new instance starts at the zero value of eMinetraElement.
        ''' </summary>
        Private mMinetraOptionType As Welravia.EntityObjects.CLS_OptionTypeInfo.eMinetraElement
        Private mOptionTypeId As String = String.Empty
        Private mMinetraParameters As String
        ''' <summary>
        ''' Both Boolean fields start False, so a new button has UpdateAfterExecution off and
        ''' Enabled off until set.
        ''' </summary>
        Private mUpdateAfterExecution As Boolean
        Private mEnabled As Boolean
        Private mGroupKey As String
        Private mCode As String = String.Empty
        ''' <summary>
        ''' This is the only constructor and it does nothing. Every value comes from the field
        ''' initialisers and defaults above, and is then set through the properties.
        ''' </summary>
        Sub New()
        End Sub


        ''' <summary>
        ''' Most field names differ from their property names: Id is num_doc, Prompt is ePrompt,
        ''' ProgramName is eProgramName. Code that reads or writes fields must use these constants,
        ''' not the property names.
        ''' </summary>
        Public Class FieldName
            Public Const Id As String = "num_doc"
            Public Const ProgramName As String = "eProgramName"
            Public Const ProgramSectionName As String = "eProgramSectionName"
            Public Const ProcessType As String = "eProcessType"
            Public Const Order As String = "eOrder"
            Public Const ExeFullPath As String = "ExeFullPath"
            Public Const StoredProcedure As String = "StoredProcedure"
            Public Const Prompt As String = "ePrompt"
            Public Const Description As String = "eDescription"
            Public Const IconPath As String = "eIconPath"
            Public Const ExeParameters As String = "ExeParameters"
            ''' <summary>
            ''' OptionType pairs with MinetraOptionType, and IdOptionType pairs with OptionTypeId.
            ''' </summary>
            Public Const OptionType As String = "OptionType"
            Public Const IdOptionType As String = "IdOptionType"
            Public Const IdConfiguracion As String = "IdConfiguracion"
            Public Const MinetraParameters As String = "MinetraParameters"
            Public Const UpdateAfterExecution As String = "UpdateAfterExecution"
            Public Const Enabled As String = "Enabled"
            Public Const GroupKey As String = "GroupKey"
            Public Const Code As String = "Code"
        End Class

#Region "Propiedades"

        ''' <summary>
        ''' ReadOnly(True) only affects designers and property grids; the setter still writes mId.
        ''' The same attribute sits on every property except MinetraParameters.
        ''' </summary>
        <Bindable(True), [ReadOnly](True), Browsable(True), DesignOnly(False), Category("Datos"), Description("Indica el...")>
        Public Property Id As Integer
            Get
                Return mId
            End Get
            Set(ByVal value As Integer)
                ' Any value is stored, including 0 or a negative. Nothing here checks that an Id
                ' exists or is unique.
                mId = value
            End Set
        End Property
        ''' <summary>
        ''' Held as a String rather than eProgramName, so nothing limits it to the enum's names or
        ''' catches a misspelling.
        ''' </summary>
        <Category("Datos"), Description("Indica el..."), Browsable(True), [ReadOnly](True), Bindable(True), DisplayName("Nombre Programa"), DesignOnly(False)>
        Public Property ProgramName As String
            Get
                Return mProgramName
            End Get
            Set(ByVal value As String)
                mProgramName = value
            End Set
        End Property
        <Category("Datos"), Description("Indica el..."), Browsable(True), [ReadOnly](True), Bindable(True), DesignOnly(False)>
        Public Property IdConfiguracion As Integer
            Get
                Return mIdConfiguracion
            End Get
            Set(ByVal value As Integer)
                mIdConfiguracion = value
            End Set
        End Property
        ''' <summary>
        ''' Like ProgramName, this is a free String. It is not checked against eSectionProgramName.
        ''' </summary>
        <Category("Datos"), Description("Indica el..."), Browsable(True), [ReadOnly](True), Bindable(True), DesignOnly(False), DisplayName("Seccion Programa")>
        Public Property ProgramSectionName As String
            Get
                Return mProgramSectionName
            End Get
            Set(ByVal value As String)
                mProgramSectionName = value
            End Set
        End Property
        ''' <summary>
        ''' Browsable(False) hides this from a property grid. The same applies to ExeFullPath,
        ''' StoredProcedure, IconPath, ExeParameters, MinetraOptionType and OptionTypeId.
        ''' </summary>
        <Category("Datos"), Description(""), Browsable(False), [ReadOnly](True), Bindable(False), DesignOnly(False)>
        Public Property Order As Short
            Get
                Return mOrder
            End Get
            Set(ByVal value As Short)
                ' Because Order is a Short, assigning an Integer such as 40000 through a checked
                ' conversion throws OverflowException instead of storing it.
                mOrder = value
            End Set
        End Property
        <Category("Datos"), Description(""), Browsable(False), [ReadOnly](True), Bindable(False), DesignOnly(False)>
        Public Property ExeFullPath As String
            Get
                Return mExeFullPath
            End Get
            Set(ByVal value As String)
                mExeFullPath = value
            End Set
        End Property
        <Category("Datos"), Description(""), Browsable(False), [ReadOnly](True), Bindable(False), DesignOnly(False)>
        Public Property StoredProcedure As String
            Get
                Return mStoredProcedure
            End Get
            Set(ByVal value As String)
                mStoredProcedure = value
            End Set
        End Property
        <Category("Datos"), Description("Indica el..."), Browsable(True), [ReadOnly](True), Bindable(True), DesignOnly(False), DisplayName("Nombre del Botón")>
        Public Property Prompt As String
            Get
                Return mPrompt
            End Get
            Set(ByVal value As String)
                mPrompt = value
            End Set
        End Property
        <Category("Datos"), Description("Indica el..."), Browsable(True), [ReadOnly](True), Bindable(True), DesignOnly(False), DisplayName("Uso del Botón")>
        Public Property Description As String
            Get
                Return mDescription
            End Get
            Set(ByVal value As String)
                mDescription = value
            End Set
        End Property
        <Category("Datos"), Description("Indica el..."), Browsable(True), [ReadOnly](True), Bindable(True), DesignOnly(False), DisplayName("Tipo de Proceso")>
        Public Property ProcessType As eType
            Get
                ' The setter accepts any eType value, including an undefined integer cast to
                ' eType, such as 9.
                Return mProcessType
            End Get
            Set(ByVal value As eType)
                mProcessType = value
            End Set
        End Property
        <Category("Datos"), Description(""), Browsable(False), [ReadOnly](True), Bindable(False), DesignOnly(False)>
        Public Property IconPath As String
            Get
                Return mIconPath
            End Get
            Set(ByVal value As String)
                mIconPath = value
            End Set
        End Property
        <Category("Datos"), Description(""), Browsable(False), [ReadOnly](True), Bindable(False), DesignOnly(False)>
        Public Property ExeParameters As String
            Get
                Return mExeParameters
            End Get
            Set(ByVal value As String)
                mExeParameters = value
            End Set
        End Property
        <Category("Datos"), Description(""), Browsable(False), [ReadOnly](True), Bindable(False), DesignOnly(False)>
        Public Property MinetraOptionType As Welravia.EntityObjects.CLS_OptionTypeInfo.eMinetraElement
            Get
                Return mMinetraOptionType
            End Get
            Set(ByVal value As Welravia.EntityObjects.CLS_OptionTypeInfo.eMinetraElement)
                mMinetraOptionType = value
            End Set
        End Property
        <Category("Datos"), Description(""), Browsable(False), [ReadOnly](True), Bindable(False), DesignOnly(False)>
        Public Property OptionTypeId As String
            Get
                Return mOptionTypeId
            End Get
            Set(ByVal value As String)
                mOptionTypeId = value
            End Set
        End Property

        ''' <summary>
        ''' This property carries no attributes, so it takes the defaults. A property grid shows it
        ''' under its default category and lets it be edited, unlike the properties marked
        ''' ReadOnly(True).
        ''' </summary>
        Public Property MinetraParameters As String
            Get
                Return mMinetraParameters
            End Get
            Set(ByVal value As String)
                mMinetraParameters = value
            End Set
        End Property

        <[ReadOnly](True), Bindable(True), Browsable(True), Category("Datos"), Description("Indica si se actualizara el gridview"), DisplayName("Actualizar despues de Ejecutar"), DesignOnly(False)>
        Public Property UpdateAfterExecution As Boolean
            Get
                Return mUpdateAfterExecution
            End Get
            Set(ByVal value As Boolean)
                mUpdateAfterExecution = value
            End Set
        End Property
        ''' <summary>
        ''' A property grid labels this Visible, not Enabled. It starts False, so a button stays off
        ''' until it is set to True.
        ''' </summary>
        <[ReadOnly](True), Browsable(True), DisplayName("Visible"), Bindable(True), Category("Datos"), Description("Indica si el control estara visible"), DesignOnly(False)>
        Public Property Enabled As Boolean
            Get
                Return mEnabled
            End Get
            Set(ByVal value As Boolean)
                mEnabled = value
            End Set
        End Property
        <Category("Datos"), Description("Clave de grupo de procesos"), Browsable(True), [ReadOnly](True), Bindable(True), DesignOnly(False), DisplayName("Clave de grupo")>
        Public Property GroupKey As String
            Get
                ' This returns Nothing on a new instance, while Code returns an empty string.
                ' Callers comparing the two must handle both.
                Return mGroupKey
            End Get
            Set(ByVal value As String)
                mGroupKey = value
            End Set
        End Property
        <Category("Datos"), Description("Clave del proceso"), Browsable(True), [ReadOnly](True), Bindable(True), DesignOnly(False), DisplayName("Clave del proceso")>
        Public Property Code As String
            Get
                Return mCode
            End Get
            Set(ByVal value As String)
                mCode = value
            End Set
        End Property
#End Region

    End Class
#End Region
End Namespace
