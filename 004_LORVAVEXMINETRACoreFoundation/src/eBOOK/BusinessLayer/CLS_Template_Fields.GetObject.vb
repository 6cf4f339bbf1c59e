Namespace eBook.BusinessLayer
    Partial Public Class CLS_Template_Fields

        ''' <summary>Field types of fields that point at other books (compared by name, upper case).</summary>
        Public Enum EFieldType
            BOOK_FOREIGN
            BOOK_MULTIPLE
        End Enum

        ''' <summary>
        ''' The data-layer record of this field, the reverse of LoadField: NMR fields become a
        ''' CLS_Doc_Num03, INT (key) fields a CLS_TemplateFieldInfo of type CVE_DOC02, every other
        ''' type a CLS_DOC_GRL01. The template's VerifyTemplateFields writes each from its type.
        ''' </summary>
        Friend Function GetObject() As Object
            Select Case FieldType.Trim.ToUpper
                Case "NMR"
                    Dim num As New eBOOK.DataLayer.CLS_Doc_Num03
                    With num
                        .FuncionAutomatica = IIf(AutomaticSpecialFunction, "SI", "NO")
                        .CmpBase = CStr(BaseField).Chars(0)
                        .Cmp_Binding = BindingField
                        .Tab_Bng = BindingTable
                        .DefValue = DefaultValue
                        .Rel_Def = IIf(Definitive, "Y", "N")
                        .Dato_Num = Description
                        .Documentacion = Documentation
                        .Nombre = FieldName
                        .Cmp_Filtro = FilterField
                        .C_Num = HelpId
                        .Oculto = IIf(Hide, "SI", "NO")
                        .Id_Num = Id
                        .Llave = IIf(isKeyField, "SI", "NO")
                        .O_Num = IIf(isMandatory, "Y", "N")
                        .OrdenCalculo = CalculationOrder
                        .Formula = Formula
                        .Page_Index = PageIndex
                        .Cmp_Padre = ParentField
                        .Letra = Letter
                        .LinkBook = LinkToBook
                        .UseColor = UseColor
                        .SoloLectura = IIf(Read_Only, "SI", "NO")
                        .Tipo_Sec = SectionType
                        .FuncionEsp = SpecialFunction
                        .ValidacionEsp = SpecialValidation
                        .Idx_Tab = TabIndex
                        .Cve_Doc = TemplateId
                        .Unico = IIf(Unique, "Y", "N")
                        .Valida = Validation
                        .LinkVista = View
                        .Coord_X = Coord_X
                        .Coord_Y = Coord_Y
                        .Width = Width
                        .Totalizable = isTotalizable
                        .EnvironmentVariable = EnvironmentVariable
                        .DisplayFormat = DisplayFormat
                        .FunctionInParameters = FunctionInParameters
                        .FunctionOutParameters = FunctionOutParameters
                    End With
                    Return num
                Case "INT"
                    Return New eBook.EntityObjects.CLS_TemplateFieldInfo With {
                        .AutomaticSpecialFunction = AutomaticSpecialFunction, .BaseField = BaseField,
                        .BindingField = BindingField, .BindingTable = BindingTable, .DefaultValue = DefaultValue,
                        .Definitive = Definitive, .Description = Description, .Documentation = Documentation,
                        .FieldName = FieldName, .FieldType = "CVE_DOC02", .FilterField = FilterField, .HelpId = HelpId,
                        .Hide = Hide, .Id = Id, .IsKeyField = isKeyField, .IsMandatory = isMandatory,
                        .IsPassword = isPassword, .PageIndex = PageIndex, .ParentField = ParentField,
                        .PasswordTable = PasswordTable, .ReadOnly = Read_Only, .SectionType = SectionType,
                        .SpecialFunction = SpecialFunction, .SpecialValidation = SpecialValidation, .TabIndex = TabIndex,
                        .TemplateId = TemplateId, .Unique = Unique, .WebService = WebService, .Coord_X = Coord_X,
                        .Coord_Y = Coord_Y, .Width = Width, .EnvironmentVariable = EnvironmentVariable,
                        .DisplayFormat = DisplayFormat, .FunctionInParameters = FunctionInParameters,
                        .FunctionOutParameters = FunctionOutParameters}
                Case Else
                    Dim grl As New eBOOK.DataLayer.CLS_DOC_GRL01
                    With grl
                        .FuncionAutomatica = IIf(AutomaticSpecialFunction, "SI", "NO")
                        .CmpBase = CStr(BaseField).Chars(0)
                        .Cmp_Binding = BindingField
                        .Tab_Bng = BindingTable
                        .DefValue = DefaultValue
                        .Rel_Def = IIf(Definitive, "Y", "N")
                        .Dato_Gen = Description
                        .Documentacion = Documentation
                        .Nombre = FieldName
                        Select Case FieldType.Trim.ToUpper
                            Case "DTT"
                                .F_Obs = "1"c
                            Case "LNK"
                                .F_Obs = "2"c
                            Case "BLN"
                                .F_Obs = "3"c
                            Case Else
                                .F_Obs = "0"c
                        End Select
                        .Cmp_Filtro = FilterField
                        .C_Dato = HelpId
                        .Oculto = IIf(Hide, "SI", "NO")
                        .ActualizaChecka = IIf(ActualizaChecka, "SI", "NO")
                        .Id_Dato01 = Id
                        .Llave = IIf(isKeyField, "SI", "NO")
                        .O_Dato = IIf(isMandatory, "Y", "N")
                        .HourType = HourType
                        .Longitud = Length
                        .Page_Index = PageIndex
                        .Cmp_Padre = ParentField
                        .Multiple = IIf(Multiple, "Y", "N")
                        .SoloLectura = IIf(Read_Only, "SI", "NO")
                        .Tipo_Sec = SectionType
                        .FuncionEsp = SpecialFunction
                        .ValidacionEsp = SpecialValidation
                        .Idx_Tab = TabIndex
                        .Cve_Doc = TemplateId
                        .Unico = IIf(Unique, "Y", "N")
                        .Coord_X = Coord_X
                        .Coord_Y = Coord_Y
                        .Width = Width
                        .Multilinea = MultiLine
                        .Field_is_Email = IIf(IsEmail, 1, 0)
                        .EnvironmentVariable = EnvironmentVariable
                        .DisplayFormat = DisplayFormat
                        .FunctionInParameters = FunctionInParameters
                        .FunctionOutParameters = FunctionOutParameters
                    End With
                    Return grl
            End Select
        End Function
    End Class

    Partial Public Class CLS_Template_Field_Collection
        ''' <summary>The data-layer records of the fields, for the template's VerifyTemplateFields.</summary>
        Public Function ToInfoList() As ArrayList
            Return GetObjects()
        End Function
    End Class
End Namespace
