''' <summary>
''' Declares a Windows Forms window type that derives from Form.
''' </summary>
Public Class Form3
    Inherits System.Windows.Forms.Form
End Class
