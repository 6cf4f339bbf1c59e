''' <summary>
''' Sealed subclass of FRM_EBook_Grl1 whose constructor only calls InitializeComponent, after the
''' implicit base constructor runs.
''' </summary>
Public NotInheritable Class EBookEntryForm
  Inherits LORVAVEX.EVRERA.Forms.Generic.FRM_EBook_Grl1

  Public Sub New()
    InitializeComponent()
  End Sub

End Class
