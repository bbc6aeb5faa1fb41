''' <summary>
''' The class body is empty, so this form adds no behaviour of its own.
''' </summary>
Public Class Form2

End Class
