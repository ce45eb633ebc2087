''' <summary>
''' Front end of Module1.GenerateHeaderString. Builds the comma-separated header list that the
''' Column and Row header fields take, ready to copy from TextBox3. Count starts at 1 and Decimal
''' Places runs 0 to 5, the ranges GenerateHeaderString handles.
''' </summary>
Public Class Dialog3

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        TextBox3.Text = GenerateHeaderString(Val(TextBox1.Text), Val(TextBox2.Text), NumericUpDown1.Value, NumericUpDown2.Value)
        TextBox3.SelectAll()
        TextBox3.Focus()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub
End Class
