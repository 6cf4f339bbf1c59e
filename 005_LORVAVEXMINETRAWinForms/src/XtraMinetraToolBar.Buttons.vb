' Used by the capture screen xEBC110014, whose Alt shortcuts click them: the
' toolbar's document buttons New, Save, Delete, Cancel, Preview and Process. A button's ItemClick is handled by the
' screen that holds the toolbar.
Partial Public Class XtraMinetraToolBar

    Public ReadOnly BarButtonNew As New DevExpress.XtraBars.BarLargeButtonItem With {.Name = "BarButtonNew", .Caption = "Nuevo"}
    Public ReadOnly BarButtonSave As New DevExpress.XtraBars.BarLargeButtonItem With {.Name = "BarButtonSave", .Caption = "Almacenar"}
    Public ReadOnly BarButtonDelete As New DevExpress.XtraBars.BarLargeButtonItem With {.Name = "BarButtonDelete", .Caption = "Eliminar"}
    Public ReadOnly BarButtonCancel As New DevExpress.XtraBars.BarLargeButtonItem With {.Name = "BarButtonCancel", .Caption = "Cancelar"}
    Public ReadOnly BarButtonPreview As New DevExpress.XtraBars.BarLargeButtonItem With {.Name = "BarButtonPreview", .Caption = "Vista previa"}
    Public ReadOnly BarButtonProcess As New DevExpress.XtraBars.BarLargeButtonItem With {.Name = "BarButtonProcess", .Caption = "Procesar"}

End Class
