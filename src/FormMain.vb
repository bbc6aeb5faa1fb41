''' <summary>
''' The main window's base: a plain form.
''' </summary>
Public Class FormMain
    Inherits System.Windows.Forms.Form
End Class
