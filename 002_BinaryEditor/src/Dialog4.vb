'PLACEHOLDER (issue 7): replaced by the real form
Public Class Dialog4
    Inherits System.Windows.Forms.Form
    Public File1 As String
    Public File2 As String
End Class
