Namespace Welravia.EntityObjects
    Public Class CLS_OptionTypeInfo
        Property Id As Integer
        Property OptionType As String = String.Empty
        Property Path As String = String.Empty
        Property Icon As String = String.Empty
        ''' <summary>
        ''' Each member has an explicit number. Renumbering a member changes which element an
        ''' existing integer means.
        ''' </summary>
        Enum eMinetraElement As Integer
            None = 0
            Book = 1
            Vista = 2
            Reporte = 3
            CuboDeDatos = 4
            Subconjunto = 5
            Integrador = 6
            Procedimiento = 7
            ListaDeTareas = 8
            Dashboard = 9
            IntegradorV2 = 10
            ControlCalendario = 11
            DLL = 12
            NominaReales = 18 ' only named by 005 xEBR130010 (report viewer); numbered after the others
            eBook = Book
            CrystalReports = 13
            Insert = 14
            Update = 15
            UpsertSingle = 16
            NativeQuery = 17
            Header = 19 ' only named by 005 xEBC850010 (integrator capture screen); numbered after the others
            Window = 20 ' only named by 005 CTRL_BookCapture (log entries of a window); numbered after the others
        End Enum
        Public Class FieldName
            Public Const Id As String = "Id"
            ''' <summary>
            ''' OptionType maps to "tipo02" and Icon maps to IconPath ("icon02"). The constant names
            ''' differ from the property names.
            ''' </summary>
            Public Const Name As String = "tipo02"
            Public Const Path As String = "ruta02"
            Public Const IconPath As String = "icon02"
        End Class
    End Class
End Namespace
