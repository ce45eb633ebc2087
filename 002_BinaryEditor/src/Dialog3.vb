'PLACEHOLDER (issue 7): replaced by the real form
Public Class Dialog3
    Inherits System.Windows.Forms.Form
End Class
