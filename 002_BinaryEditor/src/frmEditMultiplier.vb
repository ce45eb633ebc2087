'PLACEHOLDER (issue 7): replaced by the real form
Public Class frmEditMultiplier
    Inherits System.Windows.Forms.Form
    Friend TextBox4 As New TextBox
    Public Property sFactor As String
End Class
