''' <summary>
''' A Windows Forms window class; the members declared here add nothing to Form.
''' </summary>
Public Class FrmPlaceNotes
    Inherits System.Windows.Forms.Form
End Class
