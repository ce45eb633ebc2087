' A dialog for viewing and editing the Main section of an INI file whose path the caller puts in
' ini_Path before showing it. Load copies the stored values into the text boxes, OK writes them
' back and closes with DialogResult.OK, and Cancel closes without writing. A separate button
' writes the header values and every numbered table section to a plain text file. Every read and
' write goes through ini_Path, so it must be set before the form loads.
#Region "Imports"

Imports readINI.ReadINI

#End Region

Public Class frm_Config_Properties
    ''' <summary>
    ''' Path of the INI file used for all reads, writes and the export header. The caller must
    ''' assign it before the form is shown.
    ''' </summary>
    Public ini_Path As String

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Call writeINI(ini_Path, "Main", "OSID", TextBox1.Text)
        ' Original_Path is set from ini_Path, not from TextBox2, so edits made in TextBox2 are
        ' never saved.
        Call writeINI(ini_Path, "Main", "Original_Path", ini_Path)
        Call writeINI(ini_Path, "Main", "Application", TextBox3.Text)
        ' Stored exactly as typed. ExportTableList later parses it with Val, so "12abc" exports 12
        ' tables.
        Call writeINI(ini_Path, "Main", "Table_Count", TextBox4.Text)

        ' Setting DialogResult tells the caller of ShowDialog that values were saved.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frm_Config_Properties_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A missing OSID shows as "00000000". The other keys show as blank.
        TextBox1.Text = sGetINI(ini_Path, "Main", "OSID", "00000000")
        TextBox2.Text = ini_Path
        TextBox3.Text = sGetINI(ini_Path, "Main", "Application", "")
        TextBox4.Text = sGetINI(ini_Path, "Main", "Table_Count", "")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Export the list of table names - index - location

        Dim stSaveFileDialog As New SaveFileDialog
        stSaveFileDialog.Filter = "Text Files (*.txt)|*.txt"
        stSaveFileDialog.ShowDialog()

        ' Cancelling the save dialog leaves FileName empty, so nothing is exported.
        If stSaveFileDialog.FileName = "" Then
            Exit Sub
        Else
            ExportTableList(stSaveFileDialog.FileName)
        End If

    End Sub

    Private Sub ExportTableList(ByVal expFileName As String)
        Dim tableCount As Integer
        Dim testString As String

        ' Table_Count is stored as free text; Val takes its leading number, so text with none gives 0.
        tableCount = Val(sGetINI(ini_Path, "Main", "Table_Count", ""))

        If tableCount > 0 Then
            Dim tableindex As Integer = 0

            ' Creates the file, or overwrites it if it already exists.
            Dim testFile As New System.IO.StreamWriter(expFileName)

            testString = ""

            'Process data for the base information about the file

            testString = "Operating System ID = " & sGetINI(ini_Path, "Main", "OSID", "00000000")
            testString += vbNewLine & "Original File Location " & ini_Path
            testString += vbNewLine & "Vehicle Application = " & sGetINI(ini_Path, "Main", "Application", "Not Available")
            testString += vbNewLine & "Mapped Tables = " & tableCount.ToString
            testFile.Write(testString & vbNewLine & vbNewLine)
            'Loop through for each table
            For tableindex = 1 To tableCount
                testString = vbNewLine & "Table Index = " & tableindex.ToString
                ' Each table's keys come from a section named by its index. For example, table 3
                ' is read from section 3, and missing keys print as blank.
                testString += vbNewLine & "Table_Name = " & sGetINI(ini_Path, tableindex, "Table_Name", "")
                testString += vbNewLine & "Start_Position = " & sGetINI(ini_Path, tableindex, "Start_Position", "")
                testString += vbNewLine & "Units = " & sGetINI(ini_Path, tableindex, "Units", "")
                testString += vbNewLine & "Element_Size = " & sGetINI(ini_Path, tableindex, "Element_Size", "")
                testString += vbNewLine & "Factor (multiplier) = " & sGetINI(ini_Path, tableindex, "Factor", "")
                testString += vbNewLine & "Column_Count = " & sGetINI(ini_Path, tableindex, "Column_Count", "")
                testString += vbNewLine & "Row_Count = " & sGetINI(ini_Path, tableindex, "Row_Count", "")
                testString += vbNewLine & "Row_Header_Step = " & sGetINI(ini_Path, tableindex, "Row_Header_Step", "")
                testString += vbNewLine & "Row_Header_Start = " & sGetINI(ini_Path, tableindex, "Row_Header_Start", "")
                testString += vbNewLine & "Table_Description = " & sGetINI(ini_Path, tableindex, "Table_Description", "")
                testFile.Write(testString & vbNewLine)
            Next tableindex

            ' Closing flushes the buffered text to disk.
            testFile.Close()
        End If
        ' Also shown when tableCount is 0, even though no file was written.
        MessageBox.Show("Finished exporting " & tableCount.ToString & " tables to" & vbNewLine & expFileName, "Finished Export", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
End Class
