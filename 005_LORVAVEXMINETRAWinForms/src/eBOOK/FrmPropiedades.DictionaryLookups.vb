Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.Constants
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports DevExpress.XtraLayout

Namespace eBook
Partial Public Class FrmPropiedades
    Inherits System.Windows.Forms.Form

    Friend WithEvents [if] As LayoutControlItem
    Private WithEvents csv As CLS_Controles
    Private WithEvents csw As CLS_TextBoxColumn
    Private Sub ayudaF4Depen(ByVal a As Object)
        'busqueda rapida 
        Dim swqF4 As DataRow
        If sqlTextFampo.Text <> String.Empty Or sqlTextTampo.Text <> String.Empty Or sqlTextCampo.Text <> String.Empty Then
            If sqlTextFampo.Text = "Falta" Or sqlTextTampo.Text = "Falta" Or sqlTextCampo.Text = "Falta" Then
                MessageBox.Show("No se encontro indicador.", "Indicativo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            Else
                If sqlTextDepen_Marca.Text <> String.Empty Or sqlTextDepen_Tipo.Text <> String.Empty Or sqlTextDepen_Campo.Text <> String.Empty Then
                    Dim DsF4 As DataSet
                    Dim F4dtt As DataTable
                    Dim SqlF4 As New CLS_DATA([GLOBAL].CONFIG.SystemConnectionString)
                    DsF4 = New DataSet("DsR")
                    F4dtt = New DataTable("F4TPL")
                    Dim Marcax As String
                    Select Case True
                        Case Not csv Is Nothing
                            Marcax = CType(csv.TipoCampo, String)
                        Case csv Is Nothing
                            Marcax = CType(csw.TipoCampo, String)
                    End Select
                    Try
                        'verificamos que no sea vacio la busqueda
                        SqlF4.SetDataAdapter_("SELECT  DISTINCT " & sqlTextFampo.Tag & sqlTextTampo.Tag & sqlTextCampo.Tag)
                        SqlF4.DataAdapter.Fill(DsF4, "SETEL")
                        F4dtt.Columns.Add("ID_Plantilla")
                        F4dtt.Columns.Add("Campo")
                        If DsF4.Tables("SETEL").Rows.Count = 0 Then
                            MessageBox.Show("No se encontraron registros.", "Indicativo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If
                        Dim DepenCampo As String = TextoSql(DsF4.Tables("SETEL").Rows(0).Item("DEPEN_CAMPO"))
                        'campo dependencia
                        SqlF4.SetDataAdapter_("SELECT ID_PLANTILLA, DEPEN_CAMPO TEXT FROM UCM_DEPENDENCIAS " & _
                                            "WHERE DEPEN_CAMPO ='TG" & DepenCampo & "' AND DEPEN_TIPO ='TG" & _
                                            DepenCampo & "'")
                        SqlF4.DataAdapter.Fill(DsF4, "SETP")
                        For Each swqF4 In DsF4.Tables("SETP").Rows
                            Dim MRw As DataRow = F4dtt.NewRow
                            MRw.Item(0) = swqF4.Item("ID_PLANTILLA").Trim
                            MRw.Item(1) = swqF4.Item("TEXT").Trim
                            F4dtt.Rows.Add(MRw)
                        Next
                        'marca
                        SqlF4.SetDataAdapter_("SELECT ID_PLANTILLA, DEPEN_MARCA MARCA" & _
                                                    " FROM UCM_DEPENDENCIAS1 " & _
                                                    "WHERE DEPEN_MARCA ='TG" & DepenCampo & "' AND DEPEN_TIPO ='TG" & _
                                                    DepenCampo & "'")
                        SqlF4.DataAdapter.Fill(DsF4, "SETEX")
                        For Each swqF4 In DsF4.Tables("SETEX").Rows
                            Dim MRw As DataRow = F4dtt.NewRow
                            MRw.Item(0) = swqF4.Item("ID_PLANTILLA").Trim
                            MRw.Item(1) = swqF4.Item("MARCA").Trim
                            F4dtt.Rows.Add(MRw)
                        Next
                        'tipo 
                        SqlF4.SetDataAdapter_("SELECT  ID_PLANTILLA, DEPEN_TIPO TIPO" & _
                                                        " FROM UCM_DEPENDENCIAS2 " & _
                                                        "WHERE DEPEN_TIPO ='TG" & DepenCampo & "' AND DEPEN_TIPO ='TG" & _
                                                        DepenCampo & "'")
                        SqlF4.DataAdapter.Fill(DsF4, "SETXX")
                        For Each swqF4 In DsF4.Tables("SETXX").Rows
                            Dim MRw As DataRow = F4dtt.NewRow
                            MRw.Item(0) = swqF4.Item("ID_PLANTILLA").Trim
                            MRw.Item(1) = swqF4.Item("TIPO").Trim
                            F4dtt.Rows.Add(MRw)
                        Next
                        Dim F4Row As DataRow = Funciones.ayudaF4x_(F4dtt, CType(CType(a, Object).Text.Trim, String), "Indicativos", "ID_Plantilla", "Parametro",
                                                        "Campo", "Descripcion", "", "", "", "")
                        If Not F4Row Is Nothing Then
                            CType(a, Object).Text = F4Row.Item("ID_Plantilla")
                        End If
                    Catch ex As Exception
                        MessageBox.Show("error" & ex.Message, "Atención", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                Else
                    MessageBox.Show("No se encontro clasificacion.", "Indicativo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub

                End If

            End If
        Else
            MessageBox.Show("No se encontro indicador.", "Indicativo", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End If

    End Sub 'ayuda a resolver campo depen indicativo
    Private Sub OnKeyDownSustituir(ByVal a As Object, ByVal b As KeyEventArgs)
        If b.KeyCode = Keys.F4 Then
            ayudaF4(a)
        ElseIf b.KeyCode = Keys.F6 Then
            ayudaF6(a)
        ElseIf b.KeyCode = Keys.F1 Then
            Funciones.ayudaF1_(CType(a, Control), "Sustituir")
        End If
    End Sub 'sustituir control evento base select
    Private Sub ayudaF4(ByVal a As Object)
        'busqueda rapida 
        Dim SqlF4F As New CLS_DATA([GLOBAL].CONFIG.SystemConnectionString)
        Dim DsF4 As New DataSet("DsR")
        Try
            SqlF4F.SetDataAdapter_("SELECT   " & _
                                              "ID_Plantilla, " & _
                                              "DIC_DESCRIPCION, " & _
                                              "DIC_DEPENDENCIA, " & _
                                              "DIC_MARCA_FIN_DEPENDENCIA, " & _
                                              "DIC_MARCA_INI_DEPENDENCIA " & _
                                      "FROM UCM_DICCIONARIO ")
            SqlF4F.DataAdapter.Fill(DsF4, "Actores")

            Dim tmp As DataRow = Funciones.ayudaF4x_(DsF4.Tables("Actores"), CType(CType(a, Object).Text, String), "Diccionario", "DIC_DESCRIPCION",
                                                 "Descripcion", "", "", "", "", "", "")
            If Not tmp Is Nothing Then
                If Trim(CStr(tmp.Item("DIC_DESCRIPCION"))).Length < 45 Then
                    CType(a, Object).Text = tmp.Item("DIC_DESCRIPCION").Trim
                    CType(a, Object).Tag = tmp.Item("DIC_DEPENDENCIA")
                    If Not csv Is Nothing Then
                        csv.ID_Plantilla = CInt(tmp.Item("ID_Plantilla"))
                    Else
                        csw.ID_Plantilla = CInt(tmp.Item("ID_Plantilla"))
                    End If
                Else
                    MessageBox.Show("No se encontro clasificacion.", "Depen", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        Catch swqE As Exception

            MessageBox.Show("error" & swqE.Message, "Atención", MessageBoxButtons.OK)
        End Try
    End Sub  'ayuda capa F4
    Private Sub ayudaF6(ByVal a As Object)
    End Sub 'para lanzar otra venta F6
    Private Sub OnKeyDownTraer(ByVal a As Object, ByVal b As KeyEventArgs)
        If b.KeyCode = Keys.F4 And Sf = String.Empty Then
            ayudaF4v(a)
        ElseIf b.KeyCode = Keys.F4 And Sf <> String.Empty Then
            ayudaF4(a)
        ElseIf b.KeyCode = Keys.F1 Then
            Funciones.ayudaF1_(CType(a, Control), "Traer")
        End If
    End Sub 'traer control evento base
    Private Sub ayudaF4v(ByVal a As Object)
        Try
            'busqueda rapida 
            If Not sqlTextTemplate.Tag Is Nothing AndAlso IsNumeric(sqlTextTemplate.Tag) Then
            ElseIf Not sqlTextTitle.Tag Is Nothing AndAlso IsNumeric(sqlTextTitle.Tag) Then
            ElseIf Not sqlTextObj_especifico.Tag Is Nothing AndAlso IsNumeric(sqlTextObj_especifico.Tag) Then
            ElseIf Not sqlTextObj_general.Tag Is Nothing AndAlso IsNumeric(sqlTextObj_general.Tag) Then
            ElseIf Not TextBoxTopico.Tag Is Nothing AndAlso IsNumeric(TextBoxTopico.Tag) Then
            Else
                MessageBox.Show("Valor no valido", Constants.Book.FullCaption)
                Exit Sub
            End If

            Dim Codigo As String

            If Not csv Is Nothing Then
                Codigo = csv.TipoCampo.Trim().ToUpper()
            ElseIf Not csw Is Nothing Then
                Codigo = csw.TipoCampo.Trim().ToUpper()
            End If
            Dim cbkinfo As CLS_BookInfo = New CLS_Book() _
                .GetBook(CInt(sqlTextTemplate.Tag & sqlTextTitle.Tag & sqlTextObj_general.Tag & sqlTextObj_especifico.Tag & TextBoxTopico.Tag))
            CLS_BasicHelps.FieldHelp(a, cbkinfo.TemplateId, Constants.DataFieldName.Capitulo_1,
                Codigo, True)
        Catch swqE As Exception
            MessageBox.Show("Error: " & swqE.Message, Constants.Book.FullCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub 'busca campo 

End Class
End Namespace
