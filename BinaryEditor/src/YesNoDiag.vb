''' <summary>
''' Yes / No / Yes to All / No to All box. After ShowDialog, Result holds the button pressed.
''' The box has no close button, so one of the four is always chosen.
''' </summary>
Public Class YesNoDiag

    Public Enum BoxResult
        Yes
        No
        Yes_All
        No_All
    End Enum

    Public Result As BoxResult

    Private Sub Yes_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Yes_Button.Click
        Result = BoxResult.Yes
        Me.Close()
    End Sub

    Private Sub No_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles No_Button.Click
        Result = BoxResult.No
        Me.Close()
    End Sub

    Private Sub YesAll_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YesAll_Button.Click
        Result = BoxResult.Yes_All
        Me.Close()
    End Sub

    Private Sub NoAll_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoAll_Button.Click
        Result = BoxResult.No_All
        Me.Close()
    End Sub
End Class
