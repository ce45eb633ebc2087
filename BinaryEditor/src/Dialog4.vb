''' <summary>
''' Compares two calibration files. Each table of File1 is paired by Table_Name with a table of
''' File2, and every setting that differs is listed. Tables of File1 that File2 lacks are listed
''' as missing. Tables only in File2 are not shown.
''' </summary>
Public Class Dialog4

    ''' <summary>
    ''' Load reads File1 and File2 to build the report, so both must be set before the form is
    ''' shown.
    ''' </summary>
    Public File1 As String
    Public File2 As String

    ''' <summary>
    ''' Only these keys are compared. A key absent from both files reads as "" on each side and so
    ''' never counts as a difference.
    ''' </summary>
    Private Shared ReadOnly TableKeys() As String = {"Start_Position", "Element_Size", "Factor", "Units", _
        "Column_Count", "Row_Count", "Column_Headers", "Row_Headers", "Allow_Negatives", _
        "DisplayWholeNumbers", "Category", "SubCategory", "Table_Description", "OK_To_Export"}

    Private Sub Dialog4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = "First File: " & File1 & vbCrLf & "Second File: " & File2
        TextBox1.Text = CompareFiles()
        TextBox1.SelectionStart = 0
    End Sub

    Private Function CompareFiles() As String
        Dim Report As New System.Text.StringBuilder
        ' Maps each File2 table name to its section number, ignoring case. If a name repeats, only
        ' its first section is kept.
        Dim Tables2 As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Dim TableName, Section2, Value1, Value2 As String
        Dim Details As String
        Dim DifferentCount, MissingCount, I As Integer

        ' A non-numeric Table_Count makes Val return 0, so no tables are read from that file.
        For I = 1 To Val(readINI.ReadINI.sGetINI(File2, "Main", "Table_Count", "0"))
            TableName = readINI.ReadINI.sGetINI(File2, I.ToString, "Table_Name", "")
            If Not Tables2.ContainsKey(TableName) Then Tables2.Add(TableName, I.ToString)
        Next

        For I = 1 To Val(readINI.ReadINI.sGetINI(File1, "Main", "Table_Count", "0"))
            TableName = readINI.ReadINI.sGetINI(File1, I.ToString, "Table_Name", "")
            If Not Tables2.TryGetValue(TableName, Section2) Then
                MissingCount += 1
                Report.AppendLine("* * * Missing Table Name: " & TableName)
            Else
                Details = ""
                For Each Key As String In TableKeys
                    Value1 = readINI.ReadINI.sGetINI(File1, I.ToString, Key, "")
                    Value2 = readINI.ReadINI.sGetINI(File2, Section2, Key, "")
                    ' Values are compared ignoring case, so "Yes" against "yes" is not reported.
                    If String.Compare(Value1, Value2, True) <> 0 Then
                        ' For example, a Factor of 0.1 in File1 and 0.2 in File2 adds the line "
                        ' Factor:  0.1  ->  0.2".
                        Details &= "     " & Key & ":  " & Value1 & "  ->  " & Value2 & vbCrLf
                    End If
                Next
                ' A table adds one to DifferentCount however many of its keys differ.
                If Details <> "" Then
                    DifferentCount += 1
                    Report.AppendLine("Table Name: " & TableName)
                    Report.Append(Details)
                End If
            End If
        Next

        Report.AppendLine()
        Report.AppendLine("There were " & DifferentCount.ToString & " tables that were different.")
        Report.AppendLine("There were " & MissingCount.ToString & " tables missing in the second file.")
        Return Report.ToString
    End Function
End Class
