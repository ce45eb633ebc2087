'PLACEHOLDER (issue 7): replaced by the real form
Public Class ProgressDialog
    Inherits System.Windows.Forms.Form
    Friend ProgressBar1 As New ProgressBar
    Friend Label1 As New Label
    Friend Skipping As New Label
    Friend Counter As New Label
End Class
