' Validates clinic book records before they are accepted. Each shared function reads parameters
' from Book.Command and checks them against a database lookup, configured limits or a civil
' registry web service, showing a message and returning False when a check fails. The two lookup
' validators build their query through QuoteTableName and compare the country stored for the
' matching row with the text of the form's Pais control. The registry validator fills personal
' fields on the command from the service response. Every validator catches its own exceptions,
' shows the error text and returns False.
Imports System.Windows.Forms
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess

Partial Public Class xBook

#Region "Clinica"

    ''' <summary>
    ''' Bracket-quotes each dot-separated part of a table name so it can be concatenated into SQL. A
    ''' part already wrapped in brackets is unwrapped first so it is not quoted twice; for example
    ''' "dbo.[My]]Tab]" becomes "[dbo].[My]]Tab]".
    ''' </summary>
    Private Shared Function QuoteTableName(name As String) As String
        Dim parts As String() = name.Split("."c)
        For i As Integer = 0 To parts.Length - 1
            Dim part As String = parts(i).Trim
            If part.Length >= 2 AndAlso part.StartsWith("[") AndAlso part.EndsWith("]") Then
                ' Undoes doubled closing brackets so the escaping below doubles them only once.
                part = part.Substring(1, part.Length - 2).Replace("]]", "]")
            End If
            parts(i) = "[" & part.Replace("]", "]]") & "]"
        Next
        Return String.Join(".", parts)
    End Function

    ''' <summary>
    ''' Runs two checks in order: first the country of the selected value, then the value and date
    ''' ranges. Book and Sender are untyped, so every member access on them is late-bound.
    ''' </summary>
    Private Shared Function ValidateBookRecord2(Book, Sender) As Boolean
        Try
            Dim Tabla As String
            Dim ValorDato As String
            Dim Pais As String
            Dim TipoRegistro As String
            Dim FechaNacimiento As Date
            If Not Book.Command Is Nothing Then

                Pais = CStr(Book.Form.Pais.Text)
                Tabla = Book.Command.GetParameterValue("Pb_Tabla").ToString.Trim
                ValorDato = Book.Command.GetParameterValue("Pb_Valor_Dato").ToString.Trim

                If Tabla <> String.Empty And ValorDato <> String.Empty Then
                    Dim DT As DataTable = Nothing
                    ' Single quotes in the value are doubled for the SQL literal, and only the
                    ' first returned row is compared.
                    DT = SqlHelper.ExecuteDatatable("Select Nombre_Pais from " & QuoteTableName(Tabla) & " Where Valor_Dato='" & ValorDato.Replace("'", "''") & "'", [GLOBAL].CONFIG.SystemConnectionString)
                    If Not DT Is Nothing Then
                        If DT.Rows.Count > 0 Then
                            Dim Pais_DB As String = DT.Rows(0)("Nombre_Pais").ToString().Trim
                            If Pais <> Pais_DB Then
                                MessageBox.Show("El/La '" & ValorDato & "' para el Pais '" & Tabla & "' debe ser '" & Pais_DB, String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                ' Clears the rejected value so the record is not kept with a value
                                ' whose country differs from the form's.
                                Book.Command.SetParameterValue("Pb_Valor_Dato", String.Empty)
                                Return False
                            End If
                        End If
                    End If
                End If

            End If
            If Not Book.Command Is Nothing Then
                TipoRegistro = Book.Command.GetParameterValue("Pb_Valor_Dato").ToString.Trim
                ' The parameter text is converted implicitly to Date here, so text that is not a
                ' date raises an exception that ends in the Catch.
                FechaNacimiento = Book.Command.GetParameterValue("Pb_Fecha_Aprehension").ToString.Trim
                ' The range checks run only when Pb_Valor_Dato is non-empty; the first block
                ' returns before reaching this point whenever it cleared that value.
                If TipoRegistro <> String.Empty And Not String.IsNullOrEmpty(CStr(FechaNacimiento)) Then
                    Dim LimiteInferior As Integer = Book.Command.GetParameterValue("Pb_Limite_Inferior").ToString.Trim
                    Dim LimiteSuperior As Integer = Book.Command.GetParameterValue("Pb_Limite_Superior").ToString.Trim
                    Dim Actual_Inferior As Date = Book.Command.GetParameterValue("Pb_Fecha_Archivo").ToString.Trim
                    Dim Actual_Superior As Date = Book.Command.GetParameterValue("Pb_Fecha_Registro").ToString.Trim
                    ' The string value is compared numerically against the integer limits; with
                    ' limits 1 and 10, "12" fails and "7" passes.
                    If TipoRegistro < LimiteInferior Or TipoRegistro > LimiteSuperior Then
                        MessageBox.Show("Fecha de: " & TipoRegistro & " no es valida. Debe ser entre " & LimiteInferior & " y " & LimiteSuperior & ".", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return False
                    End If
                    ' Pb_Fecha_Archivo and Pb_Fecha_Registro bound the date. A date outside them
                    ' is replaced with today's date before returning False.
                    If FechaNacimiento < Actual_Inferior Then
                        MessageBox.Show("La fecha " & FechaNacimiento & " es anterior a la permitida. Debe ser entre " & Actual_Inferior & " y " & Actual_Superior & ".", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Book.Command.SetParameterValue("Pb_Fecha_Aprehension", Now.Date)
                        Return False
                    End If
                    If FechaNacimiento > Actual_Superior Then
                        MessageBox.Show("La fecha " & FechaNacimiento & " es posterior a la permitida. Debe ser entre " & Actual_Inferior & " y " & Actual_Superior & ".", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Book.Command.SetParameterValue("Pb_Fecha_Aprehension", Now.Date)
                        Return False
                    End If
                End If
            End If
            Return True
        Catch ex As Exception
            ' No value is assigned here, so the function returns the Boolean default False after
            ' an exception.
            MsgBox("Ocurrió el siguiente error : " & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Same country check as ValidateBookRecord2, but it matches on the Municipio column and leaves
    ''' Pb_Valor_Dato unchanged on a mismatch. It returns True when the command is missing or no row
    ''' is found.
    ''' </summary>
    Private Shared Function ValidateUniqueEntry(Book, Sender) As Boolean
        Try
            Dim Tabla As String
            Dim ValorDato As String
            Dim Pais As String
            If Not Book.Command Is Nothing Then

                Pais = CStr(Book.Form.Pais.Text)
                Tabla = Book.Command.GetParameterValue("Pb_Tabla").ToString.Trim
                ValorDato = Book.Command.GetParameterValue("Pb_Valor_Dato").ToString.Trim

                If Tabla <> String.Empty And ValorDato <> String.Empty Then
                    Dim DT As DataTable = Nothing
                    DT = SqlHelper.ExecuteDatatable("Select Nombre_Pais from " & QuoteTableName(Tabla) & " Where Municipio='" & ValorDato.Replace("'", "''") & "'", [GLOBAL].CONFIG.SystemConnectionString)
                    If Not DT Is Nothing Then
                        If DT.Rows.Count > 0 Then
                            Dim Pais_DB As String = DT.Rows(0)("Nombre_Pais").ToString().Trim
                            If Pais <> Pais_DB Then
                                MessageBox.Show("El/La '" & ValorDato & "' para el Pais '" & Tabla & "' debe ser '" & Pais_DB, String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Return False
                            End If
                        End If
                    End If
                End If


            End If
            Return True
        Catch ex As Exception
            MsgBox("Ocurrió el siguiente error : " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Looks the identity number up in the civil registry service and copies the returned person
    ''' data onto the command parameters. It also returns True when there is no command.
    ''' </summary>
    Public Shared Function Clinica_RegistroCivil_ValidaCedula(Book, Sender) As Boolean
        Try
            If Book.Command IsNot Nothing Then
                Dim cedula As String = Book.Command.GetParameterValue("Pb_Documento_Identidad").ToString.Trim

                Dim registroCivilConsulta As New LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.ConsultaCiudadanoClient
                Dim usuario As LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.ciudadano = New LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.ciudadano()

                ' The query is sent with fixed institution and user arguments and the country code
                ' "COL".
                usuario = registroCivilConsulta.BusquedaPorNui("INSTITUTION_NAME", "SERVICE_USER", "SERVICE_PASSWORD", "COL", cedula)

                ' A code other than "00" shows a message and rejects the number before any field
                ' is written.
                If usuario.CodigoError <> "00" Then
                    MessageBox.Show("La cedula es incorrecta", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return False
                End If
                Book.Command.SetParameterValue("Pb_Nombre", usuario.Nombre)
                Book.Command.SetParameterValue("Pb_Fecha_Nacimiento", usuario.FechaNacimiento)
                ' Any Sexo value other than "M" is stored as "Femenino".
                Book.Command.SetParameterValue("Pb_Sexo", IIf(usuario.Sexo = "M", "Masculino", "Femenino"))
                ' The address joins street, house number and domicile with single spaces.
                Book.Command.SetParameterValue("Pb_Direccion_Residencia", usuario.Calle & " " & usuario.NumeroCasa & " " & usuario.Domicilio)
                Book.Command.SetParameterValue("Pb_Nivel_Estudio", usuario.Instruccion)
                Book.Command.SetParameterValue("Pb_Direccion_Origen", usuario.LugarNacimiento)
                Book.Command.SetParameterValue("Pb_Estado_Civil", usuario.EstadoCivil)
                Book.Command.SetParameterValue("Pb_Profesion", usuario.Profesion)
            End If

            ' Assigning to the function name sets the return value; reaching the Catch instead
            ' leaves it False.
            Clinica_RegistroCivil_ValidaCedula = True
        Catch ex As Exception
            MsgBox("Ocurrió el siguiente error al validar la cédula con EL REGISTRO CIVIL: " & ex.Message)
        End Try
    End Function

#End Region

End Class
