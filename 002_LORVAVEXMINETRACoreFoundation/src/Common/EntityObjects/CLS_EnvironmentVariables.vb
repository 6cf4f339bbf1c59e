' Returns the current value of a named eVariable, read from the shared [GLOBAL].gUsuario object or
' from the clock. The result is typed Object, so callers cast it themselves.
Imports LORVAVEX.EVRERA

Namespace Common.EntityObjects
Public Class CLS_EnvironmentVariables

    ''' <summary>
    ''' Seven members are handled below; None, MesProcesoSinf, AnioProcesoSinf, TitlesCollection,
    ''' SectionsCollection, ProductUsersAllowed and SqlLicensedServerName all return Nothing.
    ''' </summary>
    Enum eVariable
        None
        Usuario
        Contraseña

        FechaActual
        NombreDelUsuario
        InicialesDelUsuario

        InicialesYSusSubordinados
        LoginYSusSubordinados

        MesProcesoSinf
        AnioProcesoSinf
        TitlesCollection
        SectionsCollection
        ProductUsersAllowed
        SqlLicensedServerName

    End Enum

    Public Shared Function GetEnvironmentVariableValue(Variable As eVariable) As Object

        Dim I_Value As Object
        Dim I_Variable As eVariable

        Try

            I_Variable = Variable
            Select Case I_Variable

                Case eVariable.Usuario : I_Value = [GLOBAL].gUsuario.Login
                Case eVariable.Contraseña : I_Value = [GLOBAL].gUsuario.Password
                ' Read at call time, so each call gives a fresh timestamp.
                Case eVariable.FechaActual : I_Value = Date.Now

                Case eVariable.NombreDelUsuario : I_Value = [GLOBAL].gUsuario.Nombre
                Case eVariable.InicialesDelUsuario : I_Value = [GLOBAL].gUsuario.Iniciales
                ' The global user is passed to its own method as the argument.
                Case eVariable.InicialesYSusSubordinados : I_Value = [GLOBAL].gUsuario.GetInicialesYSusSubordinados([GLOBAL].gUsuario)
                Case eVariable.LoginYSusSubordinados : I_Value = [GLOBAL].gUsuario.GetLoginYSusSubordinados([GLOBAL].gUsuario)

                Case Else : I_Value = Nothing
            End Select

        Catch Ex As Exception

            Dim S_Msg As String
            S_Msg = String.Format("GetEnvironmentVariableValue: {0}", Ex.Message)

            Console.WriteLine(S_Msg)
            Throw New Exception(S_Msg)

        End Try

        Return I_Value

    End Function
End Class
End Namespace
