'PLACEHOLDER (issue 5): replaced by the real designer file
Partial Class frmBinaryViewer
    Inherits System.Windows.Forms.Form
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ColorSelectedTableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UncolorSelectedTableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Function GetCalInfoIndex(ByVal name As String) As Integer
        Return -1
    End Function
    Sub ReloadListBox()
    End Sub
End Class
