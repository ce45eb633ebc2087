'PLACEHOLDER (issue 7): replaced by the real form
Public Class Form2
    Inherits System.Windows.Forms.Form
    Public BinaryStartPosition As Integer
End Class
