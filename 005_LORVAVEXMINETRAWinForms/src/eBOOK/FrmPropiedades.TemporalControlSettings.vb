' Moves the settings of one designed control between its backing object (csv) and the controls of
' this properties form, in the direction set by loadAsCore. On load, it copies csv's values into
' the editors. If csv points to a BNG table row, it also reads that GRUPO_CONTENIDO row to rebuild
' the field name and group. On save, it first finds or creates the matching GRUPO_CONTENIDO row
' and stores its Tabla key on csv. It then copies the editors back onto csv and hides or shows the
' control. The load and save branches rely on the same "Cont_" and "Cont_Rep_" prefixes on
' Nombre_Campo, so they must stay in step.
Imports bcParser.NET
Imports SpreadsheetGear
Imports System.Data.OleDb

Imports DevExpress.XtraTreeList

Imports DevExpress.Charts.Model
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native

Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraCharts.Designer

Imports LORVAVEX.MINETRA.CoreFoundation.Common
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.Enumerados
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Namespace eBook
Partial Public Class FrmPropiedades
    Inherits Form

#Region " Implementacion de la interface IGenericEditorInterface "

    ''' <summary>
    ''' Runs in one of two directions: True fills the form from csv, and False writes the form back
    ''' into csv and the database. Any exception that escapes reaches the outer handler at the end,
    ''' which shows a message box. Every step after the failing line is then skipped.
    ''' </summary>
    Private Overloads Sub LoadAllInfo(loadAsCore As Boolean)

        Try
            If loadAsCore Then

                ' A Tabla_BNG of zero means no BNG field is linked, so the database lookup is
                ' skipped and only the plain properties are loaded.
                If Me.csv.Tabla_BNG <> 0 Then ' se ve el campo del BNG 

                    Dim oConex As New LORVAVEX.EVRERA.DataAccess.CLS_DATA(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                    Dim oDS_GrupContTable As New DataSet("oDS")

                    With oConex
                        ' Selects the GRUPO_CONTENIDO row whose key is csv.Tabla_BNG, appended as
                        ' text to the select prefix.
                        .SetDataAdapter_(SQL_GrupContTableSelectID & CStr(Me.csv.Tabla_BNG))
                        .DataAdapter.Fill(oDS_GrupContTable, "TableInfo")

                        If oDS_GrupContTable.Tables("TableInfo").Rows.Count > 0 Then

                            ' A non-empty Caracter_Identificador marks a row saved by the
                            ' repeated-control branch, and an empty one marks a row saved by the
                            ' structure branch.
                            If oDS_GrupContTable.Tables("TableInfo").Rows(0)("Caracter_Identificador").Equals(DBNull.Value) = False AndAlso _
                               oDS_GrupContTable.Tables("TableInfo").Rows(0)("Caracter_Identificador").Trim <> String.Empty Then

                                ' Strips the nine-character "Cont_Rep_" prefix written on save, so
                                ' "Cont_Rep_Edad" (length 13) gives ToCharArray(9, 4) = "Edad". A
                                ' name shorter than nine characters throws and lands in the outer
                                ' handler.
                                Dim Data_array As Char() = oDS_GrupContTable.Tables("TableInfo").Rows(0)("Nombre_Campo").Trim.ToCharArray(9, oDS_GrupContTable.Tables("TableInfo").Rows(0)("Nombre_Campo").Trim.Length - 9)

                                Me.cb_CampoBNG.Text = New String(Data_array)
                                Me.tb_CampoBNG.Tag = oDS_GrupContTable.Tables("TableInfo").Rows(0)("ID_Grupo_Contenido").Trim
                                Me.tb_CampoBNG.Text = CStr(oDS_GrupContTable.Tables("TableInfo").Rows(0)("Descripcion_Campo").Trim)

                                ' Keeps the repeated-control columns in these form members so that
                                ' the save branch can write them back unchanged into a new row.
                                Me.Sf = CStr(oDS_GrupContTable.Tables("TableInfo").Rows(0)("Caracter_Identificador").Trim)
                                Me.Tf = CStr(oDS_GrupContTable.Tables("TableInfo").Rows(0)("Multiple").Trim)
                                Me.Uf = CStr(oDS_GrupContTable.Tables("TableInfo").Rows(0)("Estructural").Trim)
                                Me.Vf = CStr(oDS_GrupContTable.Tables("TableInfo").Rows(0)("String_Conexion").Trim)
                                Me.Wf = CStr(oDS_GrupContTable.Tables("TableInfo").Rows(0)("Orden_Grupo").Trim)

                            Else

                                ' Strips the five-character "Cont_" prefix used by structure rows,
                                ' so "Cont_Edad" gives ToCharArray(5, 4) = "Edad".
                                Dim Data_array As Char() = oDS_GrupContTable.Tables("TableInfo").Rows(0)("Nombre_Campo").Trim.ToCharArray(5, oDS_GrupContTable.Tables("TableInfo").Rows(0)("Nombre_Campo").Trim.Length - 5)

                                Me.cb_CampoBNG.Text = New String(Data_array)
                                ' Only structure rows restore the book id into the combo's Tag.
                                ' The save branch needs it as a positive number to locate the
                                ' header and detail tables.
                                Me.cb_CampoBNG.Tag = (New CLS_Book).GetBookId(oDS_GrupContTable.Tables("TableInfo").Rows(0)("ID_Libro").ToString.Trim)
                                Me.tb_CampoBNG.Tag = oDS_GrupContTable.Tables("TableInfo").Rows(0)("ID_Grupo_Contenido").Trim
                                Me.tb_CampoBNG.Text = CStr(oDS_GrupContTable.Tables("TableInfo").Rows(0)("Descripcion_Campo").Trim)

                            End If

                        End If

                    End With

                End If

                Me.tb_Descripcion.Text = Me.csv.Descripcion.Trim
                Me.txt_OrdenTab.Text = CStr(Me.csv.TabIndex)
                Me.te_BaseField.Text = Me.csv.esCampoBase.Trim
                Me.te_PrimaryKey.Text = Me.csv.Es_Campo_Llave_BNG.Trim
                Me.te_Oculto.Text = Me.csv.Oculto.Trim
                Me.te_Checked.Text = Me.csv.ActualizaChecka.Trim
                Me.te_OnlyRead.Text = Me.csv.SoloLectura.Trim

                Me.cb_NameControl.Text = Me.csv.Nombre
                Me.tb_Documentation.Text = Me.csv.Documentacion
                Me.tb_SpecialValidation.Text = Me.csv.ValidacionEspecial
                Me.tb_SpecialFunction.Text = Me.csv.FuncionEspecial
                Me.te_AutomaticFunction.Text = Me.csv.FuncionAutomatica.Trim

                ' Treats "True" or "1" in any letter case as checked. Save always writes "True" or
                ' "False" back.
                Me.cb_DefaultValue.Checked = String.Compare(Me.csv.DefValue, "True", True) = 0 OrElse _
                                             String.Compare(Me.csv.DefValue, "1", True) = 0


                Me.rb_In.Text = Me.csv.FunctionInParameters
                Me.rb_Out.Text = Me.csv.FunctionOutParameters

                ' AndAlso binds tighter than OrElse, so the name is locked when it is non-empty
                ' and csv has a non-zero ID_Datos, or whenever ag is true.
                If Me.cb_NameControl.Text.Trim <> String.Empty AndAlso
                   Me.csv.ID_Datos <> 0 OrElse ag Then
                    Me.cb_NameControl.Enabled = False
                Else
                    Me.cb_NameControl.Enabled = True
                End If

            Else
                ' Armo un control corespondiente con la info seleccionada 
                'De aqui voy guardando los datos bases para poder construir el objeto en tiempo de ejecucion
                ' no asumo nada.

                'grabo sobre la bd

                If Me.cb_CampoBNG.Text <> String.Empty And Me.cb_CampoBNG.Text <> "<Sin Seleccionar>" Then

                    ' Uses two data objects so that the book-table query and the GRUPO_CONTENIDO
                    ' query keep separate adapters.
                    Dim oConBook As New LORVAVEX.EVRERA.DataAccess.CLS_DATA(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                    Dim oCon As New LORVAVEX.EVRERA.DataAccess.CLS_DATA(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)

                    Dim oDS As New DataSet("oDS")
                    Dim existeEnTablaPadre As Boolean = False
                    Dim TablaActual As String = String.Empty

                    ' An empty Sf selects the structure path. A value restored from a
                    ' repeated-control row selects the repeated path.
                    If Me.Sf = String.Empty Then

                        ' busco los campos. en la tabla de cada lugar.
                        If Me.cb_CampoBNG.Tag IsNot Nothing AndAlso IsNumeric(Me.cb_CampoBNG.Tag) AndAlso CInt(Me.cb_CampoBNG.Tag) > 0 Then

                            'reviso si es estructura del libro
                            Dim oBook As CLS_BookInfo = (New CLS_Book).GetBook(CInt(Me.cb_CampoBNG.Tag))

                            'busco en el breve explicativo.
                            If oBook.HeaderTableName <> String.Empty Then
                                ' Fills TableBook from the book's header table, then checks
                                ' whether the selected group id appears among its columns.
                                oConBook.SetDataAdapter_(SQL_GrupContTableSelectIDTable + oBook.HeaderTableName + " Order by Tabla asc")
                                oConBook.DataAdapter.Fill(oDS, "TableBook")

                                ' reviso si esta la relacion dentro de la cabecera.
                                For Each col As DataColumn In oDS.Tables("TableBook").Columns
                                    If col.ColumnName = Me.tb_CampoBNG.Tag Then
                                        existeEnTablaPadre = True
                                        Exit For
                                    End If
                                Next

                                ' A match puts the link on the header table; otherwise it goes on
                                ' the detail table. With no numeric positive book id, or an empty
                                ' header table name, TablaActual stays empty and nothing is
                                ' registered.
                                If existeEnTablaPadre = True Then
                                    'creo la relacion en la tabla cabecera# y E.Book
                                    TablaActual = oBook.HeaderTableName
                                Else
                                    'creo la relacion en la tabla detalle# y E.Book
                                    TablaActual = oBook.DetailTableName
                                End If

                            End If

                        End If

                        'busco en mi tabla actual y veo si existe el campo (comboBase)
                        oCon.SetDataAdapter_("SELECT * FROM GRUPO_CONTENIDO WHERE You_Name = '" & Replace("" & Me.cb_CampoBNG.Tag, "'", "''") & "." & Replace("" & Me.cb_Agrupacion.Tag, "'", "''") & _
                                             "' AND Nombre_Campo = '" & "Cont_" & Replace(Me.cb_CampoBNG.Text, "'", "''") & _
                                             "' AND ID_Libro = '" & Replace(TablaActual, "'", "''") & _
                                             "' AND ID_Grupo_Contenido = '" & Replace("" & Me.cb_Agrupacion.Tag, "'", "''") & _
                                             "' AND Descripcion_Campo = '" & Replace(Me.cb_Agrupacion.Text, "'", "''") & "'")

                    Else

                        ' For repeated controls, the selected field text is itself used as the
                        ' ID_Libro value.
                        TablaActual = Me.cb_CampoBNG.Text
                        oCon.SetDataAdapter_("SELECT * FROM GRUPO_CONTENIDO WHERE You_Name = '_Control_rep_" & Replace(Me.cb_Agrupacion.Text, "'", "''") & _
                                             "' AND Nombre_Campo = 'Cont_Rep_" & Replace(Me.cb_CampoBNG.Text, "'", "''") & _
                                             "' AND ID_Libro = '" & Replace(TablaActual, "'", "''") & _
                                             "' AND ID_Grupo_Contenido = '" & Replace(Me.cb_Agrupacion.Text, "'", "''") & _
                                             "' AND Descripcion_Campo = '" & Replace(Me.cb_Agrupacion.Text, "'", "''") & "'")

                    End If

                    Try

                        ' An empty TablaActual leaves csv.Tabla_BNG and Nombre_Campo_BNG as they
                        ' were.
                        If TablaActual.Trim <> String.Empty Then

                            oCon.DataAdapter.Fill(oDS, "TableInfo")

                            ' No matching row means the link does not exist yet, so one is
                            ' inserted. Otherwise the existing row is reused.
                            If oDS.Tables("TableInfo").Rows.Count = 0 Then ' DEBO CREAR LA RELACION ENTRE TABLAS

                                If Me.Sf = String.Empty Then
                                    ' cuando se crea una estructura.
                                    Dim rNuevo As DataRow = oDS.Tables("TableInfo").NewRow

                                    ' The structure row stores book id and group id joined by a
                                    ' dot in You_Name, and the "Cont_" prefix that the load branch
                                    ' strips.
                                    rNuevo.Item("You_Name") = Me.cb_CampoBNG.Tag & "." & Me.tb_CampoBNG.Tag
                                    rNuevo.Item("Nombre_Campo") = "Cont_" + Me.cb_CampoBNG.Text
                                    rNuevo.Item("ID_Libro") = TablaActual
                                    rNuevo.Item("ID_Grupo_Contenido") = Me.tb_CampoBNG.Tag
                                    rNuevo.Item("Descripcion_Campo") = Me.tb_CampoBNG.Text

                                    oDS.Tables("TableInfo").Rows.Add(rNuevo)

                                    ' Writes the new row, then clears and refills with the same
                                    ' select so that the stored row, including its
                                    ' database-assigned Tabla value, is read back.
                                    oCon.DataAdapter.Update(oDS.Tables("TableInfo"))
                                    oDS.Tables("TableInfo").Clear()
                                    oCon.DataAdapter.Fill(oDS, "TableInfo")

                                    ' Copies Tabla from each refilled row, so if several rows
                                    ' match, the last one wins.
                                    For Each oRow As DataRow In oDS.Tables("TableInfo").Rows
                                        Me.csv.Tabla_BNG = CInt(oRow("Tabla"))
                                        Me.csv.Nombre_Campo_BNG = CStr(Me.tb_CampoBNG.Tag)
                                    Next
                                Else

                                    Dim rNuevo As DataRow = oDS.Tables("TableInfo").NewRow
                                    ' Repeated rows use the "_Control_rep_" and "Cont_Rep_"
                                    ' prefixes and carry the five values saved at load time.
                                    rNuevo.Item("You_Name") = "_Control_rep_" & Me.tb_CampoBNG.Text
                                    rNuevo.Item("Nombre_Campo") = "Cont_Rep_" & Me.cb_CampoBNG.Text
                                    rNuevo.Item("ID_Libro") = TablaActual
                                    rNuevo.Item("ID_Grupo_Contenido") = Me.tb_CampoBNG.Text
                                    rNuevo.Item("Descripcion_Campo") = Me.tb_CampoBNG.Text
                                    rNuevo.Item("Caracter_Identificador") = Me.Sf
                                    rNuevo.Item("Multiple") = Me.Tf
                                    rNuevo.Item("Estructural") = Me.Uf
                                    rNuevo.Item("String_Conexion") = Me.Vf
                                    rNuevo.Item("Orden_Grupo") = Me.Wf


                                    oDS.Tables("TableInfo").Rows.Add(rNuevo)

                                    ' Same write-then-refill step as the structure branch, used to
                                    ' obtain the new Tabla key.
                                    oCon.DataAdapter.Update(oDS.Tables("TableInfo"))
                                    oDS.Tables("TableInfo").Clear()
                                    oCon.DataAdapter.Fill(oDS, "TableInfo")

                                    For Each oRow As DataRow In oDS.Tables("TableInfo").Rows
                                        Me.csv.Tabla_BNG = CInt(oRow("Tabla"))
                                        Me.csv.Nombre_Campo_BNG = Me.tb_CampoBNG.Text
                                    Next


                                End If

                            Else

                                ' Reuses the key and group id of the first existing matching row
                                ' instead of inserting a duplicate.
                                Me.csv.Tabla_BNG = CInt(oDS.Tables("TableInfo").Rows(0)("Tabla"))
                                Me.csv.Nombre_Campo_BNG = CStr(oDS.Tables("TableInfo").Rows(0)("ID_Grupo_Contenido"))

                            End If

                        End If

                    Catch ex As Exception
                        ' A failed registration is reported, but the remaining properties below
                        ' are still copied onto csv.
                        MessageBox.Show("No se pudo registrar el campo: " & ex.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End Try

                Else

                    ' Without a selected field, a Nothing Tag converts to 0, which the load branch
                    ' treats as no BNG link.
                    Me.csv.Tabla_BNG = CInt(Me.cb_CampoBNG.Tag)
                    Me.csv.Nombre_Campo_BNG = Me.tb_CampoBNG.Text

                End If

                ' RecorreCamposBase runs only when a non-empty base field differs from the trimmed
                ' stored one. It runs before the copies below, so csv still holds its previous
                ' values apart from the BNG link.
                If Not String.IsNullOrEmpty(Me.te_BaseField.Text) AndAlso Trim(Me.csv.esCampoBase) <> Me.te_BaseField.Text Then

                    ' si cambio el campo base 

                    RecorreCamposBase(Me.te_BaseField.Text, Me.csv, Me.te_PrimaryKey.Text)

                End If

                Me.csv.Descripcion = Me.tb_Descripcion.Text
                ' Non-numeric tab order text makes CInt throw. The outer handler then reports it,
                ' and the properties after this line are not saved.
                Me.csv.TabIndex = CInt(Me.txt_OrdenTab.Text)

                Me.csv.Es_Campo_Llave_BNG = Me.te_PrimaryKey.Text
                Me.csv.Oculto = Me.te_Oculto.Text
                Me.csv.ActualizaChecka = Me.te_Checked.Text
                Me.csv.SoloLectura = Me.te_OnlyRead.Text


                Me.csv.Nombre = Me.cb_NameControl.Text
                Me.csv.Documentacion = Me.tb_Documentation.Text.Trim
                Me.csv.ValidacionEspecial = Me.tb_SpecialValidation.Text.Trim
                Me.csv.FuncionEspecial = Me.tb_SpecialFunction.Text.Trim
                Me.csv.FuncionAutomatica = Me.te_AutomaticFunction.Text

                ' Stored as Boolean.ToString, that is "True" or "False", which the load comparison
                ' above accepts.
                Me.csv.DefValue = Me.cb_DefaultValue.Checked.ToString


                Me.csv.FunctionInParameters = Me.rb_In.Text
                Me.csv.FunctionOutParameters = Me.rb_Out.Text

                ' Visibility follows Oculto by a case-insensitive match against the hidden
                ' constant. Any other value shows the control.
                If String.Compare(Me.csv.Oculto, CLS_Controles.Constantes.consOculto, True) = 0 Then
                    Me.csv.OcultaControl()
                Else
                    Me.csv.MuestraControl()
                End If

            End If

        Catch ex As Exception
            ' Reports the name of the method where the exception was raised, along with its
            ' message.
            MessageBox.Show("Se genero el siguiente error en " & ex.TargetSite.Name & " -> " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

#End Region

End Class
End Namespace
