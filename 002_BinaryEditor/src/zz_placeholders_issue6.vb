'PLACEHOLDER (issue 6): these members move to mDatabase.vb / frmDataGridView1.vb when written
Module zzPlaceholders6
    Public Function FillDataset(ByVal map As Object, ByVal b As Boolean) As Boolean
        Return False
    End Function
    Public Sub CopyToDatabase_DataTables(ByVal source As String, ByVal destination As String, ByVal map As Short, ByVal b As Boolean)
    End Sub
End Module
Partial Class frmDataGridView1
    Private Sub LoadDatasetForGrid()
    End Sub
End Class
