''' <summary>
''' Table Viewer. Shows the loaded binary from BinaryStartPosition (the hex grid cell last
''' clicked) as a table of the chosen shape. Values are read column by column, high byte first,
''' and scaled the way frmBinaryViewer.ConvertData1 scales a stored table: a Factor of 0 shows
''' the raw hex, values above 32767 count as negative only when Allow Negatives is checked.
''' </summary>
Public Class Form2

    Public BinaryStartPosition As Long

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = Hex(BinaryStartPosition)
        ShowTable()
    End Sub

    Private Sub Settings_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged, TextBox2.TextChanged, NumericUpDown1.ValueChanged, NumericUpDown2.ValueChanged, NumericUpDown3.ValueChanged, CheckBox1.CheckedChanged, CheckBox2.CheckedChanged
        If Me.Visible Then ShowTable()
    End Sub

    Private Sub ShowTable()
        Dim StartPos As Long
        Dim ColumnCount As Integer = NumericUpDown1.Value
        Dim RowCount As Integer = NumericUpDown2.Value
        Dim ElementSize As Integer = NumericUpDown3.Value
        Dim Factor As Single = Val(TextBox2.Text)
        Dim column, row, Element As Integer
        Dim allTableData As String
        Dim RawValue As Integer
        Dim DecimalData As Single

        DataGridView1.Rows.Clear()
        DataGridView1.Columns.Clear()

        If Binary_Loaded = False Then Exit Sub
        If Not Long.TryParse(TextBox1.Text, Globalization.NumberStyles.HexNumber, Nothing, StartPos) Then Exit Sub

        For column = 0 To ColumnCount - 1
            DataGridView1.Columns.Add("col" & column.ToString, column.ToString)
            DataGridView1.Columns(column).Width = 50
        Next
        DataGridView1.Rows.Add(RowCount)
        For row = 0 To RowCount - 1
            DataGridView1.Rows(row).HeaderCell.Value = row.ToString
        Next

        For column = 0 To ColumnCount - 1
            For row = 0 To RowCount - 1
                ' The table stops at the end of the file.
                If StartPos + ElementSize > BinaryFile.Length Then Exit Sub

                DataGridView1.Rows(row).Cells(column).ToolTipText = "Current Cell Address: " & Hex(StartPos)
                allTableData = ""
                For Element = 1 To ElementSize
                    allTableData &= Hex(BinaryFile(StartPos)).PadLeft(2, "0"c)
                    StartPos += 1
                Next

                If Factor <> 0 Then
                    RawValue = Convert.ToInt32(allTableData, 16)
                    If RawValue > 32767 And CheckBox1.Checked Then RawValue -= 65536
                    DecimalData = RawValue * Factor
                    If CheckBox2.Checked Then DecimalData = Int(Math.Round(DecimalData, 0))
                    allTableData = DecimalData.ToString
                End If

                DataGridView1.Rows(row).Cells(column).Value = allTableData
            Next
        Next
    End Sub
End Class
