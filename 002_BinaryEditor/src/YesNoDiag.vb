'PLACEHOLDER (issue 7): replaced by the real form
Public Class YesNoDiag
    Inherits System.Windows.Forms.Form
    Public Enum BoxResult
        Yes
        No
        Yes_All
        No_All
    End Enum
    Public Result As BoxResult
End Class
