Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Namespace eBook.BusinessLayer.DefaultBooks
    ''' <summary>
    ''' Declares the entry layout of the SubirDatosPHR book. All field definitions are built in code
    ''' here, and nothing is read from storage.
    ''' </summary>
    Public Class CLS_SubirDatosPHRbal
        ''' <summary>
        ''' Kept as a constant so every caller refers to this book by the same string.
        ''' </summary>
        Public Const BookName As String = "SubirDatosPHR"

        ''' <summary>
        ''' Builds a new collection on every call, so a caller that changes or adds fields does not
        ''' affect what the next caller gets. Fields are added column by column: general data, then
        ''' management, then financial, each from top to bottom. Every field is visible and
        ''' editable, because Hide and Read_Only are False throughout, and every field has Length 50
        ''' and Width 112.
        ''' </summary>
        Public Shared Function GetTemplateFieldCollection() As CLS_Template_Field_Collection
            ' Every CLS_Template_Fields built below goes into Fields through Add, in the order the
            ' blocks run. Apart from the coordinates and TabIndex, the sequence of Add calls is
            ' the only ordering the returned collection carries. Moving a block moves that field's
            ' position in the collection, even if its Coord_X and Coord_Y stay the same.
            Dim Fields As New CLS_Template_Field_Collection
            ' Layout grid: three columns at Coord_X 5, 300 and 600, with rows 20 units apart
            ' starting at Coord_Y 5. Row n, counted from 0, sits at 5 + 20 * n, so the tenth
            ' general field is at 5 + 20 * 9 = 185. Width 112 leaves 300 - 5 - 112 = 183 units
            ' before the next column, so a wider field still has room before it overlaps its
            ' neighbour.
            Dim Control As New CLS_Template_Fields
            'Coord_X, Coord_Y, Description, FieldName, FieldType, Hide, Length, Letter, Read_Only, SectionType, TabIndex, Width
            'DATOS Generales
            Control.Coord_X = 5 : Control.Coord_Y = 5 : Control.Description = "Proyecto" : Control.FieldName = "Proyecto" : Control.FieldType = "CHAR" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 5 : Control.Width = 112
            ' Letter is set explicitly to String.Empty on every field, not left at the default
            ' CLS_Template_Fields may give it. SectionType is the Char literal "E"c rather than a
            ' String, so code that compares it has to compare against a Char.
            Fields.Add(Control)
            ' A new instance is taken before every field, so values set for the next field start
            ' from a fresh object instead of the one just added. Each entry then sets all twelve
            ' properties listed above.
            Control = New CLS_Template_Fields
            ' TabIndex grows by 5 over the first fields (5, 10, 15, 20, 25), which leaves free
            ' numbers for a field placed between two of them.
            Control.Coord_X = 5 : Control.Coord_Y = 25 : Control.Description = "Descripcion Proyecto" : Control.FieldName = "Descripcion_Proyecto" : Control.FieldType = "CHAR" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 10 : Control.Width = 112
            Fields.Add(Control)
            Control = New CLS_Template_Fields
            ' Coord_Y for row n is 5 + 20 * n, so n = 2 gives 45 here. TabIndex 15 follows 5 * (n
            ' + 1), a rule that holds only for the first five general fields.
            Control.Coord_X = 5 : Control.Coord_Y = 45 : Control.Description = "Especialidad" : Control.FieldName = "Especialidad" : Control.FieldType = "CHAR" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 15 : Control.Width = 112
            Fields.Add(Control)
            Control = New CLS_Template_Fields
            Control.Coord_X = 5 : Control.Coord_Y = 65 : Control.Description = "Especialidad Lorvavex" : Control.FieldName = "Especialidad_Lorvavex" : Control.FieldType = "CHAR" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 20 : Control.Width = 112
            Fields.Add(Control)
            Control = New CLS_Template_Fields
            ' TabIndex reaches 25 on this field and stays 25 for it and every later field, which
            ' is 43 of the 47 entries. TabIndex alone therefore cannot tell those fields apart,
            ' and only their coordinates and their order of addition differ. Values from 1 to 24
            ' other than 5, 10, 15 and 20 are still unused by any field.
            Control.Coord_X = 5 : Control.Coord_Y = 85 : Control.Description = "Parte de proyecto PSBE" : Control.FieldName = "Parte_de_proyecto_PSBE" : Control.FieldType = "CHAR" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            Fields.Add(Control)
            Control = New CLS_Template_Fields
            ' The four numbering fields from here down to Coord_Y 185 are DECIMAL. All other
            ' general fields are CHAR, and the DECIMAL ones keep the same Length 50.
            Control.Coord_X = 5 : Control.Coord_Y = 105 : Control.Description = "Numero Plan Trabajo Proyecto" : Control.FieldName = "Numero_Plan_Trabajo_Proyecto" : Control.FieldType = "DECIMAL" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            Fields.Add(Control)
            Control = New CLS_Template_Fields
            ' This field sits at row (125 - 5) / 20 = 6, the seventh general field. Coord_Y values
            ' are written as literals, so inserting a row means adding 20 to every later Coord_Y
            ' in this column by hand.
            Control.Coord_X = 5 : Control.Coord_Y = 125 : Control.Description = "NRO reporte PHR" : Control.FieldName = "NRO_reporte_PHR" : Control.FieldType = "DECIMAL" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            Fields.Add(Control)
            Control = New CLS_Template_Fields
            ' The financial column reuses the description "NRO Cambio". Its stored name is
            ' NRO_Cambio_Fin, so the two FieldName values stay distinct even though the labels
            ' match.
            Control.Coord_X = 5 : Control.Coord_Y = 145 : Control.Description = "NRO Cambio" : Control.FieldName = "NRO_Cambio" : Control.FieldType = "DECIMAL" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            Fields.Add(Control)
            Control = New CLS_Template_Fields
            ' This field and the next have almost the same description and FieldName. Only
            ' "Numero_de_" versus "Nrp_" separates the stored names, so code that looks a field up
            ' by name has to match the exact spelling.
            Control.Coord_X = 5 : Control.Coord_Y = 165 : Control.Description = "Numero de Plan trabajo Especialidad" : Control.FieldName = "Numero_de_Plan_trabajo_Especialidad" : Control.FieldType = "DECIMAL" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            Fields.Add(Control)
            Control = New CLS_Template_Fields
            ' This is the last general field, at row (185 - 5) / 20 = 9. The general and
            ' management columns both end at 185, which is 340 units above the financial column's
            ' last row at 525.
            Control.Coord_X = 5 : Control.Coord_Y = 185 : Control.Description = "Nrp Plan trabajo Especialidad" : Control.FieldName = "Nrp_Plan_trabajo_Especialidad" : Control.FieldType = "DECIMAL" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            Fields.Add(Control)

            'CABECERA - GERENCIA
            Control = New CLS_Template_Fields
            ' The management column starts again at Coord_Y 5 beside the general data, and only
            ' the X offset of 300 separates it. SectionType stays 'E' here and in the financial
            ' column, so the three headings group fields by position only, not by section type.
            Control.Coord_X = 300 : Control.Coord_Y = 5 : Control.Description = "Estado" : Control.FieldName = "Estado" : Control.FieldType = "CHAR" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            ' Estado here is CHAR, and Estado_Fin in the financial column is also CHAR. The two
            ' share a description and a type and differ only in FieldName and position.
            Fields.Add(Control)

            Control = New CLS_Template_Fields
            ' The label starts with Nro, but this field is CHAR, unlike the DECIMAL numbering
            ' fields in the general column. FieldType follows no naming pattern here; it is set
            ' field by field.
            Control.Coord_X = 300 : Control.Coord_Y = 25 : Control.Description = "Nro Consultoria Gerencia" : Control.FieldName = "Nro_Consultoria_Gerencia" : Control.FieldType = "CHAR" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            Fields.Add(Control)

            Control = New CLS_Template_Fields
            ' Although labelled as dates, this field and the next are typed CHAR, not a date type.
            Control.Coord_X = 300 : Control.Coord_Y = 45 : Control.Description = "Fecha Hasta proxima Proc. sociales" : Control.FieldName = "Fecha_Proc_Sociales" : Control.FieldType = "CHAR" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            Fields.Add(Control)

            Control = New CLS_Template_Fields
            Control.Coord_X = 300 : Control.Coord_Y = 65 : Control.Description = "Fecha Hasta proxima Proc. ambientales" : Control.FieldName = "Fecha_Proc_Ambientales" : Control.FieldType = "CHAR" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            Fields.Add(Control)

            Control = New CLS_Template_Fields
            ' Dias trabajo proyecto counts days by its label but is CHAR, like its neighbours. No
            ' field in the management column is DECIMAL, and the only ones here not typed CHAR are
            ' the MEMO and NUMERIC entries further down.
            Control.Coord_X = 300 : Control.Coord_Y = 85 : Control.Description = "Dias trabajo proyecto" : Control.FieldName = "Dias_trabajo_proyecto" : Control.FieldType = "CHAR" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            Fields.Add(Control)

            Control = New CLS_Template_Fields
            Control.Coord_X = 300 : Control.Coord_Y = 105 : Control.Description = "Relacion miembros equipo proyecto" : Control.FieldName = "Relacion_miembros_equipo_proyecto" : Control.FieldType = "CHAR" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            Fields.Add(Control)

            Control = New CLS_Template_Fields
            ' The description mentions labores/cursos, while the FieldName keeps only labores.
            ' Description and FieldName are set independently on every field, so changing a label
            ' does not change the stored name.
            Control.Coord_X = 300 : Control.Coord_Y = 125 : Control.Description = "Practicas labores/cursos equipo proyecto" : Control.FieldName = "Practicas_labores_equipo_proyecto" : Control.FieldType = "CHAR" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            Fields.Add(Control)

            Control = New CLS_Template_Fields
            ' This field has a long description, yet its Width stays 112 like every other field.
            ' Label length and field width are not linked anywhere in this method.
            Control.Coord_X = 300 : Control.Coord_Y = 145 : Control.Description = "Fecha ultima observa. internas plan LORVAVEX-Qatar-JALVOTRA" : Control.FieldName = "Ultimas_observ_plan_emp" : Control.FieldType = "CHAR" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            Fields.Add(Control)

            Control = New CLS_Template_Fields
            ' This field is MEMO while the observation date just above is CHAR. Its Length stays
            ' 50 like the rest.
            Control.Coord_X = 300 : Control.Coord_Y = 165 : Control.Description = "Fecha ultima observa. clientes" : Control.FieldName = "Ultimas_observ_plan_cli" : Control.FieldType = "MEMO" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            Fields.Add(Control)

            Control = New CLS_Template_Fields
            ' This is the only NUMERIC field in the collection. NUMERIC and DECIMAL appear as
            ' separate FieldType strings, and the Description keeps a leading space before A
            ' exactly as written. With it the management column fills rows 0 to 9, matching the
            ' general column.
            Control.Coord_X = 300 : Control.Coord_Y = 185 : Control.Description = " A" : Control.FieldName = "A" : Control.FieldType = "NUMERIC" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            Fields.Add(Control)

            'SECCION FINANCIERO
            Control = New CLS_Template_Fields
            ' The financial column holds 27 fields from Coord_Y 5 down to 5 + 20 * 26 = 525. It
            ' reaches furthest down of the three columns, so a field added at its end goes at 545.
            Control.Coord_X = 600 : Control.Coord_Y = 5 : Control.Description = "Contrato expresado en $" : Control.FieldName = "Contrato_expresado_en_$" : Control.FieldType = "CHAR" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            ' Contrato_expresado_en_$ is the only FieldName in the collection with a character
            ' other than letters, digits and underscores. Code that builds column or control names
            ' from FieldName receives the $ as it stands.
            Fields.Add(Control)

            Control = New CLS_Template_Fields
            ' NRO_Cambio_Fin is CHAR, while the general NRO_Cambio is DECIMAL. The two fields with
            ' the same label therefore differ in type as well as in name.
            Control.Coord_X = 600 : Control.Coord_Y = 25 : Control.Description = "NRO Cambio" : Control.FieldName = "NRO_Cambio_Fin" : Control.FieldType = "CHAR" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            Fields.Add(Control)

            Control = New CLS_Template_Fields
            ' The description "Estado" repeats the management field. The _Fin suffix on the stored
            ' name keeps the two fields apart.
            Control.Coord_X = 600 : Control.Coord_Y = 45 : Control.Description = "Estado" : Control.FieldName = "Estado_Fin" : Control.FieldType = "CHAR" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            Fields.Add(Control)

            Control = New CLS_Template_Fields
            ' The _Fin suffix ends only NRO_Cambio_Fin, Estado_Fin and Cond_Estado_Fin. It does
            ' not mark every field of the financial column, so it cannot be used to pick out that
            ' column by name.
            Control.Coord_X = 600 : Control.Coord_Y = 65 : Control.Description = "Condicionantes Estado" : Control.FieldName = "Cond_Estado_Fin" : Control.FieldType = "CHAR" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            Fields.Add(Control)

            Control = New CLS_Template_Fields
            ' This contract date is CHAR, like the other dates in the financial column.
            Control.Coord_X = 600 : Control.Coord_Y = 85 : Control.Description = "Contrato fecha efectividad (FL)" : Control.FieldName = "Contrato_fech_Efectividad" : Control.FieldType = "CHAR" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            Fields.Add(Control)

            ' Of the 27 financial fields, the one built next is the only one not typed CHAR.
            ' Changing its type would leave this column with a single FieldType throughout.
            Control = New CLS_Template_Fields
            ' This field is MEMO, unlike the CHAR reminder on the next row.
            Control.Coord_X = 600 : Control.Coord_Y = 105 : Control.Description = "Recordatorio fin del contrato" : Control.FieldName = "Recordatorio_Fin_del_Contrato" : Control.FieldType = "MEMO" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            Fields.Add(Control)

            Control = New CLS_Template_Fields
            Control.Coord_X = 600 : Control.Coord_Y = 125 : Control.Description = "Recordatorio fechas finan. Del Contrato" : Control.FieldName = "Recordatorio_Fech_Finan_del_Contrato" : Control.FieldType = "CHAR" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            Fields.Add(Control)

            Control = New CLS_Template_Fields
            ' The two invoice deadlines differ only in currency. The FieldName values end in
            ' Moneda_Local and Dolares, while the $ sign appears in the second description only,
            ' not in its FieldName.
            Control.Coord_X = 600 : Control.Coord_Y = 145 : Control.Description = "Fecha Limite Presentacion Facturas Moneda Local" : Control.FieldName = "Fecha_Limite_Presen_Fact_Moneda_Local" : Control.FieldType = "CHAR" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            Fields.Add(Control)

            Control = New CLS_Template_Fields
            Control.Coord_X = 600 : Control.Coord_Y = 165 : Control.Description = "Fecha Limite Presentacion Facturas $" : Control.FieldName = "Fecha_Limite_Presen_Fact_Dolares" : Control.FieldType = "CHAR" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            Fields.Add(Control)

            Control = New CLS_Template_Fields
            Control.Coord_X = 600 : Control.Coord_Y = 185 : Control.Description = "Fecha Limite Recepcion pagos anticipos" : Control.FieldName = "Fecha_Limite_Recepcion_pagos_anticipos" : Control.FieldType = "CHAR" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            Fields.Add(Control)

            Control = New CLS_Template_Fields
            ' This field is at row (205 - 5) / 20 = 10, the eleventh financial field, which is
            ' past where the other two columns stop at 185. From here down the financial column
            ' has no fields beside it at Coord_X 5 or 300.
            Control.Coord_X = 600 : Control.Coord_Y = 205 : Control.Description = "Solicitar penalizaciones s/incumplimiento" : Control.FieldName = "Solicitar_penali_incumpli" : Control.FieldType = "CHAR" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            Fields.Add(Control)

            Control = New CLS_Template_Fields
            ' The label starts with Nro, but this field is CHAR, like Nro Consultoria Gerencia in
            ' the management column. Of the fields labelled with a number, only the general
            ' column's are typed DECIMAL.
            Control.Coord_X = 600 : Control.Coord_Y = 225 : Control.Description = "Nro Facilidades Disponible gerencia" : Control.FieldName = "Facilidades_Disponible_Gerencia" : Control.FieldType = "CHAR" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            Fields.Add(Control)

            Control = New CLS_Template_Fields
            ' Anticipo_Inicial_Rec, Recuperado and Disponible are labelled as amounts but are
            ' CHAR. The collection declares no link between them; each is an independent entry
            ' with its own name and row.
            Control.Coord_X = 600 : Control.Coord_Y = 245 : Control.Description = "Anticipo inicial recibido" : Control.FieldName = "Anticipo_Inicial_Rec" : Control.FieldType = "CHAR" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            Fields.Add(Control)

            Control = New CLS_Template_Fields
            Control.Coord_X = 600 : Control.Coord_Y = 265 : Control.Description = "Recuperado" : Control.FieldName = "Recuperado" : Control.FieldType = "CHAR" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            Fields.Add(Control)

            Control = New CLS_Template_Fields
            Control.Coord_X = 600 : Control.Coord_Y = 285 : Control.Description = "Disponible" : Control.FieldName = "Disponible" : Control.FieldType = "CHAR" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            Fields.Add(Control)

            Control = New CLS_Template_Fields
            ' Gasto_pagado_cd1 and Gasto_pagado_cd2 differ only by their last digit. Their
            ' descriptions say ced where the FieldName values say cd, so searching by description
            ' and searching by name need different strings.
            Control.Coord_X = 600 : Control.Coord_Y = 305 : Control.Description = "Gasto pagado ced 1" : Control.FieldName = "Gasto_pagado_cd1" : Control.FieldType = "CHAR" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            Fields.Add(Control)

            Control = New CLS_Template_Fields
            Control.Coord_X = 600 : Control.Coord_Y = 325 : Control.Description = "Gasto pagado ced 2" : Control.FieldName = "Gasto_pagado_cd2" : Control.FieldType = "CHAR" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            Fields.Add(Control)

            Control = New CLS_Template_Fields
            ' This row and the next complete four Gasto_pagado fields from 305 to 365, since (365
            ' - 305) / 20 + 1 = 4 rows. All four are CHAR with the same Length and Width.
            Control.Coord_X = 600 : Control.Coord_Y = 345 : Control.Description = "Gasto pagado pag Ofic." : Control.FieldName = "Gasto_pagado_pag_ofic" : Control.FieldType = "CHAR" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            Fields.Add(Control)

            Control = New CLS_Template_Fields
            Control.Coord_X = 600 : Control.Coord_Y = 365 : Control.Description = "Gasto pagado pag Banco" : Control.FieldName = "Gasto_pagado_pag_banco" : Control.FieldType = "CHAR" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            Fields.Add(Control)

            Control = New CLS_Template_Fields
            ' The FieldName Fn_Trab_g_no_cub_cns_ctr is a shortened form of the description.
            ' FieldName is the key that distinguishes fields, so the shortened form is the one to
            ' match.
            Control.Coord_X = 600 : Control.Coord_Y = 385 : Control.Description = "Fn. Trab Gern No cubierto por Cons. Del Contr" : Control.FieldName = "Fn_Trab_g_no_cub_cns_ctr" : Control.FieldType = "CHAR" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            Fields.Add(Control)

            Control = New CLS_Template_Fields
            ' The collected income at 405 and the expected income at 425 sit on consecutive rows
            ' and are both CHAR, like the money fields above them.
            Control.Coord_X = 600 : Control.Coord_Y = 405 : Control.Description = "Ingreso cobrado proyecto" : Control.FieldName = "Ingreso_Cobrado_Proyecto" : Control.FieldType = "CHAR" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            Fields.Add(Control)

            Control = New CLS_Template_Fields
            Control.Coord_X = 600 : Control.Coord_Y = 425 : Control.Description = "Ingreso Previstos a ser cobrado proy." : Control.FieldName = "Ingreso_Previstos_Cobrar_Proyecto" : Control.FieldType = "CHAR" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            Fields.Add(Control)

            Control = New CLS_Template_Fields
            Control.Coord_X = 600 : Control.Coord_Y = 445 : Control.Description = "Firmado orden de cambio" : Control.FieldName = "Firmado_orden_de_cambio" : Control.FieldType = "CHAR" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            Fields.Add(Control)

            Control = New CLS_Template_Fields
            Control.Coord_X = 600 : Control.Coord_Y = 465 : Control.Description = "Gasto No Cubierto" : Control.FieldName = "Gasto_No_Cubierto" : Control.FieldType = "CHAR" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            Fields.Add(Control)

            Control = New CLS_Template_Fields
            ' The description is only Fecha Inicial, but the FieldName adds _Fin_Cob. The stored
            ' name carries more detail than the label shown, and like the other financial dates it
            ' is CHAR.
            Control.Coord_X = 600 : Control.Coord_Y = 485 : Control.Description = "Fecha Inicial" : Control.FieldName = "Fecha_Inicial_Fin_Cob" : Control.FieldType = "CHAR" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            Fields.Add(Control)

            Control = New CLS_Template_Fields
            Control.Coord_X = 600 : Control.Coord_Y = 505 : Control.Description = "Vencimiento ing. No Cobrados" : Control.FieldName = "Vencimiento_ing_no_cobrados" : Control.FieldType = "CHAR" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            Fields.Add(Control)

            Control = New CLS_Template_Fields
            ' This is the last row, since (525 - 5) / 20 = 26 makes it the 27th financial field.
            ' Only Width is set among the size properties, so the field's height and lower edge
            ' are not set in this method.
            Control.Coord_X = 600 : Control.Coord_Y = 525 : Control.Description = "Facturar Contractuales cargados" : Control.FieldName = "Facturar_Contractuales_cargados" : Control.FieldType = "CHAR" : Control.Hide = False : Control.Length = 50 : Control.Letter = String.Empty : Control.Read_Only = False : Control.SectionType = "E"c : Control.TabIndex = 25 : Control.Width = 112
            ' After this Add the collection holds every entry. Nothing is sorted or checked before
            ' the return, so the shared TabIndex 25 and the two repeated descriptions reach the
            ' caller exactly as built.
            Fields.Add(Control)

            ' The collection gets 47 fields: 10 general, 10 management and 27 financial.
            Return Fields
        End Function


    End Class
End Namespace
