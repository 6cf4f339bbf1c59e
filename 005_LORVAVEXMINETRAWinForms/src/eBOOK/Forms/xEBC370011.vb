' Declares the Windows Forms and DevExpress controls of a ribbon form deriving from
' eBookGeneralRibbonForm as Friend WithEvents fields, so event handlers declared with Handles in
' the class can bind to them.
Namespace eBook.Forms
    Partial Public Class xEBC370011
        Inherits eBookGeneralRibbonForm

        ''' <summary>
        ''' Because these fields are WithEvents, assigning a new instance to one moves its
        ''' Handles-clause handlers from the old control to the new one, and a field left Nothing
        ''' raises no events.
        ''' </summary>
        Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
        Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
        ''' <summary>
        ''' An ImageCollection is a component, not a visible control, so it sits in no panel or
        ''' group layout.
        ''' </summary>
        Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
        Friend WithEvents Panel1 As System.Windows.Forms.Panel
        Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
        ''' <summary>
        ''' Standard Windows Forms text boxes and labels are mixed here with DevExpress group
        ''' controls and buttons.
        ''' </summary>
        Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
        Friend WithEvents Label1 As System.Windows.Forms.Label
        Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
        Friend WithEvents Label2 As System.Windows.Forms.Label
        Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
        Friend WithEvents Label3 As System.Windows.Forms.Label
        Friend WithEvents Label4 As System.Windows.Forms.Label
        Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
        Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
        Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
        Friend WithEvents Panel2 As System.Windows.Forms.Panel
        Friend WithEvents Label5 As System.Windows.Forms.Label
        Friend WithEvents Panel3 As System.Windows.Forms.Panel
        Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
        ''' <summary>
        ''' CheckBox1 is the only check box declared, and its Checked property is a plain Boolean.
        ''' </summary>
        Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
        Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
        Friend WithEvents SimpleButton4 As DevExpress.XtraEditors.SimpleButton
        Friend WithEvents SimpleButton5 As DevExpress.XtraEditors.SimpleButton
        Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
        Friend WithEvents Label6 As System.Windows.Forms.Label
        Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
        Friend WithEvents Label7 As System.Windows.Forms.Label
        Friend WithEvents Label8 As System.Windows.Forms.Label
        Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
        Friend WithEvents Label9 As System.Windows.Forms.Label
        Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
        Friend WithEvents Label10 As System.Windows.Forms.Label
        Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
        Friend WithEvents Label11 As System.Windows.Forms.Label
        Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
        Friend WithEvents Label12 As System.Windows.Forms.Label
        Friend WithEvents GroupControl4 As DevExpress.XtraEditors.GroupControl
        ''' <summary>
        ''' Being Friend, these fields can be reached from any code in the same assembly, not only
        ''' from this form.
        ''' </summary>
        Friend WithEvents SimpleButton6 As DevExpress.XtraEditors.SimpleButton
        Friend WithEvents SimpleButton7 As DevExpress.XtraEditors.SimpleButton
        Friend WithEvents Panel4 As System.Windows.Forms.Panel
    End Class
End Namespace
