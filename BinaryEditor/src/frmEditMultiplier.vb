''' <summary>
''' Small input box. sFactor is shown when the box opens and holds the entered text after OK.
''' Cancel, closing the box or an empty entry give "0", which every caller reads as nothing
''' entered. TextBox4 is the prompt.
''' </summary>
Public Class frmEditMultiplier

    Private Factor As String = ""

    Public Property sFactor() As String
        Get
            Return Factor
        End Get
        Set(ByVal value As String)
            Factor = value
        End Set
    End Property

    Private Sub frmEditMultiplier_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = Factor
        TextBox1.SelectAll()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If TextBox1.Text.Trim = "" Then Factor = "0" Else Factor = TextBox1.Text
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmEditMultiplier_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Closing from the title bar counts as Cancel.
        If Me.DialogResult <> System.Windows.Forms.DialogResult.OK Then Factor = "0"
    End Sub
End Class
