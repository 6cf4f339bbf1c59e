' Maps one row of a session-variable catalog, keyed by module name and variable name, onto an
' object, and runs PK_SESS_VARS_CAT package calls to insert, update, delete, load one row or
' search. Each call is a SQL text built by joining values passed through Funciones.sqlEscape, and
' it runs through SqlHelper on [GLOBAL].CONFIG.WelraviaConnectionString. The two-argument
' constructor loads a row through Find. findBy turns the fields of a sample object that differ
' from a fresh instance's defaults into conditions, then rebuilds each matching row through that
' same constructor. Every method catches its exceptions and writes them to the console instead of
' throwing them.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.Funciones

Namespace Welravia.DataLayer
Public Class CLS_SESS_VARS_CAT

    Public Sub New()

    End Sub

    ''' <summary>
    ''' If no row matches or the query fails, the properties keep their defaults: empty strings and
    ''' today's date.
    ''' </summary>
    Public Sub New(ByVal Module_Name As String, ByVal Var_Name As String)
        Me.Find(Module_Name, Var_Name)
    End Sub

    ''' <summary>
    ''' The methods below read and write the compiler-made backing fields (_Module_Name and so on)
    ''' directly. findBy treats a property still equal to its default as "no filter", so changing
    ''' these defaults changes search behaviour.
    ''' </summary>
    Public Property Module_Name() As String = String.Empty
    Public Property Var_Name() As String = String.Empty
    Public Property Var_Desc() As String = String.Empty
    Public Property Var_Type() As String = String.Empty
    ''' <summary>
    ''' Today is read when each instance is created. A sample built on an earlier day and left
    ''' untouched still differs from findBy's fresh instance, so it adds a date condition.
    ''' </summary>
    Public Property Create_Date() As Date = Today
    Public Property Var_Mode() As String = String.Empty

    ''' <summary>
    ''' Returns the scalar the package call yields, converted to Integer. CStr(_Create_Date) is
    ''' inserted without escaping, so its text follows the current culture's date format.
    ''' </summary>
    Public Function Insert() As Integer
        Try
            Return SqlHelper.ExecuteScalar("PK_SESS_VARS_CAT.Insert(" & _
                                             Funciones.sqlEscape(_Module_Name) & ", " & _
                                             Funciones.sqlEscape(_Var_Name) & ", " & _
                                             Funciones.sqlEscape(_Var_Desc) & ", " & _
                                             Funciones.sqlEscape(_Var_Type) & ", " & _
                                             CStr(_Create_Date) & ", " & _
                                             Funciones.sqlEscape(_Var_Mode) & _
                                             ");", [GLOBAL].CONFIG.WelraviaConnectionString
                                             )
        Catch ex As Exception
            Console.WriteLine("CLS_SESS_VARS_CAT.Insert: " & ex.TargetSite.Name & " -- " & ex.Message)
            ' -1 is the failure signal for Insert, Update and Delete alike.
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' The last two arguments, the key that picks the row, come from the same Module_Name and
    ''' Var_Name properties as the new values. A changed key therefore targets a different row and
    ''' cannot rename the current one.
    ''' </summary>
    Public Function Update() As Integer
        Try
            Return SqlHelper.ExecuteScalar("PK_SESS_VARS_CAT.Update(" & _
                                             Funciones.sqlEscape(_Module_Name) & ", " & _
                                             Funciones.sqlEscape(_Var_Name) & ", " & _
                                             Funciones.sqlEscape(_Var_Desc) & ", " & _
                                             Funciones.sqlEscape(_Var_Type) & ", " & _
                                             CStr(_Create_Date) & ", " & _
                                             Funciones.sqlEscape(_Var_Mode) & ", " & _
                                             Funciones.sqlEscape(_Module_Name) & ", " & _
                                             Funciones.sqlEscape(_Var_Name) & _
                                             ");", [GLOBAL].CONFIG.WelraviaConnectionString
                                             )
        Catch ex As Exception
            Console.WriteLine("CLS_SESS_VARS_CAT.Update: " & ex.TargetSite.Name & " -- " & ex.Message)
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Only Module_Name and Var_Name are sent; the other properties play no part in choosing the
    ''' row.
    ''' </summary>
    Public Function Delete() As Integer
        Try
            Return SqlHelper.ExecuteScalar("PK_SESS_VARS_CAT.Delete(" & _
                                             Funciones.sqlEscape(_Module_Name) & ", " & _
                                             Funciones.sqlEscape(_Var_Name) & _
                                             ");", [GLOBAL].CONFIG.WelraviaConnectionString
                                             )
        Catch ex As Exception
            Console.WriteLine("CLS_SESS_VARS_CAT.Delete: " & ex.TargetSite.Name & " -- " & ex.Message)
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Copies only the first returned row and trims every string column. A missing column or a
    ''' failed call is logged and leaves the remaining properties at whatever they held.
    ''' </summary>
    Private Overloads Sub Find(ByVal Module_Name As String, ByVal Var_Name As String)
        Dim resultDt As DataTable
        Try
            resultDt = SqlHelper.ExecuteDatatable("PK_SESS_VARS_CAT.Find(" & _
                                                   Funciones.sqlEscape(Module_Name) & ", " & _
                                                   Funciones.sqlEscape(Var_Name) & _
                                                   ");", [GLOBAL].CONFIG.WelraviaConnectionString
                                                   )
            If resultDt IsNot Nothing Then
                If resultDt.Rows.Count > 0 Then
                    _Module_Name = resultDt.Rows(0).Item("Module_Name").ToString.Trim()
                    _Var_Name = resultDt.Rows(0).Item("Var_Name").ToString.Trim()
                    _Var_Desc = resultDt.Rows(0).Item("Var_Desc").ToString.Trim()
                    _Var_Type = resultDt.Rows(0).Item("Var_Type").ToString.Trim()
                    ' A DBNull date keeps the default of Today instead of failing the assignment.
                    If Not IsDBNull(resultDt.Rows(0).Item("Create_Date")) Then
                        _Create_Date = resultDt.Rows(0).Item("Create_Date")
                    End If
                    _Var_Mode = resultDt.Rows(0).Item("Var_Mode").ToString.Trim()
                End If
            End If
        Catch ex As Exception
            Console.WriteLine("CLS_SESS_VARS_CAT.Find: " & ex.TargetSite.Name & " -- " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' String conditions use LIKE, so a sample value may carry wildcards. Conditions are joined
    ''' with AND in a fixed order: date, module, description, mode, name, type. For example, a
    ''' sample with Module_Name "CORE%" and Var_Type "N" sends " WHERE  _Module_Name LIKE
    ''' &lt;escaped CORE%&gt;  AND _Var_Type LIKE &lt;escaped N&gt; ".
    ''' </summary>
    Public Shared Function findBy(ByVal Var As CLS_SESS_VARS_CAT) As CLS_SESS_VARS_CAT()
        Dim resultArray() As CLS_SESS_VARS_CAT = Nothing
        Dim resultDt As DataTable
        Dim conds As String = String.Empty

        Try
            If Var IsNot Nothing Then
                Dim cmpsVar As New CLS_SESS_VARS_CAT

                With Var
                    If .Create_Date <> cmpsVar.Create_Date Then
                        If conds.Trim = String.Empty Then
                            conds += " _Create_Date = " & CStr(.Create_Date) & " "
                        Else
                            conds += " AND _Create_Date = " & CStr(.Create_Date) & " "
                        End If
                    End If
                    ' Strings are compared trimmed and upper-cased, so a value made only of spaces
                    ' adds no condition. A property set to Nothing throws here, which falls to the
                    ' catch and returns Nothing.
                    If .Module_Name.Trim.ToUpper <> cmpsVar.Module_Name.Trim.ToUpper Then
                        If conds.Trim = String.Empty Then
                            conds += " _Module_Name LIKE " & Funciones.sqlEscape(.Module_Name) & " "
                        Else
                            conds += " AND _Module_Name LIKE " & Funciones.sqlEscape(.Module_Name) & " "
                        End If
                    End If
                    If .Var_Desc.Trim.ToUpper <> cmpsVar.Var_Desc.Trim.ToUpper Then
                        If conds.Trim = String.Empty Then
                            conds += " _Var_Desc LIKE " & Funciones.sqlEscape(.Var_Desc) & " "
                        Else
                            conds += " AND _Var_Desc LIKE " & Funciones.sqlEscape(.Var_Desc) & " "
                        End If
                    End If
                    If .Var_Mode.Trim.ToUpper <> cmpsVar.Var_Mode.Trim.ToUpper Then
                        If conds.Trim = String.Empty Then
                            conds += " _Var_Mode LIKE " & Funciones.sqlEscape(.Var_Mode) & " "
                        Else
                            conds += " AND _Var_Mode LIKE " & Funciones.sqlEscape(.Var_Mode) & " "
                        End If
                    End If
                    If .Var_Name.Trim.ToUpper <> cmpsVar.Var_Name.Trim.ToUpper Then
                        If conds.Trim = String.Empty Then
                            conds += " _Var_Name LIKE " & Funciones.sqlEscape(.Var_Name) & " "
                        Else
                            conds += " AND _Var_Name LIKE " & Funciones.sqlEscape(.Var_Name) & " "
                        End If
                    End If

                    If .Var_Type.Trim.ToUpper <> cmpsVar.Var_Type.Trim.ToUpper Then
                        If conds.Trim = String.Empty Then
                            conds += " _Var_Type LIKE " & Funciones.sqlEscape(.Var_Type) & " "
                        Else
                            conds += " AND _Var_Type LIKE " & Funciones.sqlEscape(.Var_Type) & " "
                        End If
                    End If
                    ' With no condition, conds stays empty and the call sent is
                    ' "PK_SESS_VARS_CAT.findBy();".
                    If conds.Trim <> String.Empty Then conds = " WHERE " + conds
                End With

                resultDt = SqlHelper.ExecuteDatatable("PK_SESS_VARS_CAT.findBy(" & _
                                                       conds & _
                                                       ");", [GLOBAL].CONFIG.WelraviaConnectionString
                                                       )

                If resultDt IsNot Nothing Then
                    If resultDt.Rows.Count > 0 Then
                        ' Starts from an empty array and grows it by one element per row with
                        ' ReDim Preserve, which copies the whole array each time.
                        ReDim resultArray(-1)
                        For Each resultRow As DataRow In resultDt.Rows
                            ReDim Preserve resultArray(resultArray.Length)
                            ' Each element is rebuilt by the key constructor, which costs one more
                            ' Find query per row. If that query fails, the element still appears,
                            ' holding default values.
                            resultArray(resultArray.Length - 1) = New CLS_SESS_VARS_CAT(resultRow("Module_Name").ToString.Trim, _
                                                                                        resultRow("Var_Name").ToString.Trim)
                        Next
                        Return resultArray
                    End If
                End If
            Else
                Console.WriteLine("CLS_SESS_VARS_CAT.findBy:  VAR can't be null.")
            End If
        Catch ex As Exception
            Console.WriteLine("CLS_SESS_VARS_CAT.findBy: " & ex.TargetSite.Name & " -- " & ex.Message)
        End Try
        ' Nothing is returned for a null sample, for no matching rows and for any error, so
        ' callers cannot tell an empty result from a failure.
        Return Nothing
    End Function
End Class
End Namespace
