Namespace My
    ' The start: MDIParent1 is the main window of My.Application.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.BinaryEditor.MDIParent1
        End Sub
    End Class
End Namespace
