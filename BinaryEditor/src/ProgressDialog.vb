''' <summary>
''' Small modeless window shown during long saves, imports, exports and compares. The callers
''' create it, show it and set ProgressBar1, Label1, Skipping and Counter themselves.
''' </summary>
Public Class ProgressDialog

End Class
