' Backs the binary viewer form: it writes edited hex cells back into the byte buffer, fills in
' unit presets, and exports the current table's settings. UpdateBinary reads the grid row by row,
' 16 cells to a row, into BinaryFile. Choosing a unit in ComboBox3 calls GetUnitsMultiplier, which
' fills in the factor, the element size and the negatives flag. CopyTableToOutput saves every
' field to an INI file and can also put the table on the clipboard. CheckBox6 and CheckBox7
' exclude each other, and CheckBox7 sets the shared CopyForIDA flag, which the TextBox5 handler
' also reads.
Imports System.text
Imports readINI.ReadINI
Partial Public Class frmBinaryViewer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps the last table name typed into TextBox5. It is not updated while an existing table is
    ''' being edited.
    ''' </summary>
    Dim tmpTableName As String

    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Returns True when at least one cell failed, so True means failure. A cell that fails leaves
    ''' its byte as it was, shows a message, and the loop goes on to the next cell.
    ''' </summary>
    Public Function UpdateBinary() As Boolean
        Dim strTmp As String
        Dim errorfound As Boolean = False
        Dim intCol As Int32 = 0
        Dim intRow As Int32 = 0


        ' Cells are read in row-major order, so byte offset idx maps to column idx Mod 16 and row
        ' idx \ 16. For example, offset 35 (0x23) is column 3, row 2. The grid needs enough rows
        ' to cover BinaryFile.Length.
        For idx As Long = 0 To BinaryFile.Length - 1
            strTmp = DataGridView1(intCol, intRow).Value
            Try
                ' Each cell is parsed as hex, so "FF" becomes 255. A value above 255 such as "1FF"
                ' makes CByte throw, and so does an empty or non-hex cell.
                BinaryFile(CInt(idx)) = CByte(Convert.ToInt32(strTmp, 16))
            Catch ex As Exception
                ' The byte offset is shown in hex so it matches the grid layout.
                MessageBox.Show("An error occured saving the binary file." & vbCrLf & vbCrLf & ex.Message & vbCrLf & vbCrLf & "Cell Value when the error occured: " & strTmp & vbCrLf & "Cell Location: " & Hex(idx), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                errorfound = True
            End Try
            intCol += 1
            ' The column wraps after 16 cells, which keeps the grid position in step with idx.
            If intCol = 16 Then
                intCol = 0
                intRow += 1
            End If
        Next
        Return errorfound
    End Function

    Private Sub frmBinaryViewer_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
    End Sub

    Private Sub frmBinaryViewer_Resize(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TextBox5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.TextChanged
        ' While an existing table is being edited (Edit_Table set and Add_New not set), the
        ' handler returns before tmpTableName or the clipboard is touched.
        If Edit_Table = True Then
            If Add_New = False Then
                Exit Sub 'added to stop the shit
            End If
        End If
        tmpTableName = TextBox5.Text
        ' In this mode every change to the name replaces the clipboard contents.
        If CopyForIDA Then
            If Not TextBox5.Text = "" Then
                Clipboard.Clear()
                ' Spaces become underscores, and a leading digit gets an underscore in front. For
                ' example, "2D Fuel Map" becomes "_2D_Fuel_Map".
                Dim strTable As String = TextBox5.Text.Replace(" ", "_")
                If Not strTable = "" Then
                    If IsNumeric(strTable.Substring(0, 1)) Then
                        strTable = "_" + strTable
                    End If
                    Clipboard.SetText(strTable)
                End If
            End If
        End If
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        PasteTableFromOutput()
    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        If MessageBox.Show("Do you want to clear the data grid?", "Clear Grid", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
            ClearGrid()
        End If
    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click

    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        Dim TMP_TableName As String
        ' InputBox returns "" when cancelled, so nothing is changed in that case.
        TMP_TableName = InputBox("Enter the beginning of the table name you want to mark.", "")
        If TMP_TableName <> "" Then
            Dim J2 As Int16
            With Me.CheckedListBox1

                For J2 = 0 To Me.CheckedListBox1.Items.Count - 1
                    ' Only items strictly longer than the prefix are touched, and the test ignores
                    ' case. With prefix "spark", "SparkAdv" is checked, "Fuel" is unchecked and an
                    ' item exactly "Spark" keeps its state.
                    If .Items.Item(J2).ToString.Length > TMP_TableName.Length Then

                        If .Items.Item(J2).ToString.ToLower.Substring(0, TMP_TableName.Length) = TMP_TableName.ToLower Then
                            .SetItemCheckState(J2, CheckState.Checked)
                        Else
                            .SetItemCheckState(J2, CheckState.Unchecked)
                        End If
                    End If
                Next
            End With
            MessageBox.Show("Finished checking tables that start with " & TMP_TableName, "Finished", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The flag is cleared before reloading, so each request causes a single reload.
        If ResetListbox = True Then
            ResetListbox = False
            ReloadListBox()
        End If
    End Sub

    Private Sub SplitContainer1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SplitContainer1.Paint

        If SwapRowsAndColumns = True Then

        End If
    End Sub

    ''' <summary>
    ''' CopyForIDA always follows CheckBox7. Checking CheckBox6 unchecks CheckBox7, which turns the
    ''' IDA copy mode off.
    ''' </summary>
    Private Sub CheckBox6_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckBox6.MouseUp
        If CheckBox6.Checked = True Then
            CheckBox7.Checked = False
        End If
        CopyForIDA = CheckBox7.Checked
    End Sub

    ''' <summary>
    ''' This mirrors CheckBox6_MouseUp: the two boxes work like an either-or pair, and only
    ''' CheckBox7 sets CopyForIDA.
    ''' </summary>
    Private Sub CheckBox7_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckBox7.MouseUp
        If CheckBox7.Checked = True Then
            CheckBox6.Checked = False
        End If
        CopyForIDA = CheckBox7.Checked
    End Sub

    Private Sub Label9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label9.Click

    End Sub

    Private Sub ComboBox3_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox3.DropDownClosed
    End Sub

    Private Sub ComboBox3_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox3.KeyUp
        ' Only records that the unit was typed; nothing here updates the factor fields.
        TypedUnitName = True
    End Sub

    Private Sub ComboBox3_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ComboBox3.MouseUp
    End Sub

    ''' <summary>
    ''' These names must match the Case labels in GetUnitsMultiplier exactly. A name with no
    ''' matching case gets an empty factor.
    ''' </summary>
    Private Sub FillCombo3()
        With Me.ComboBox3
            .Items.Clear()
            .Items.Add("A/F Ratio")
            .Items.Add("Boolean")
            .Items.Add("Deg C")
            .Items.Add("Deg/Sec")
            .Items.Add("Degrees")
            .Items.Add("Ft/Lbs")
            .Items.Add("GPS")
            .Items.Add("kPa")
            .Items.Add("mg/cyl")
            .Items.Add("Milliseconds")
            .Items.Add("MPH")
            .Items.Add("Multiplier")
            .Items.Add("Option")
            .Items.Add("Percent 1")
            .Items.Add("Percent 2")
            .Items.Add("PSI")
            .Items.Add("RPM")
            .Items.Add("Seconds")
            .Items.Add("Volts")
        End With
    End Sub

    ''' <summary>
    ''' Besides returning the factor as text, this sets TextBox3 to the element size and CheckBox4
    ''' to the negatives flag. For a unit it does not know, it returns "", leaves TextBox3 unchanged
    ''' and leaves CheckBox4 cleared.
    ''' </summary>
    Private Function GetUnitsMultiplier(ByVal strUnit As String) As String
        Dim strTmp As String = ""
        ' CheckBox4 is cleared first, so only Deg C, Degrees and PSI end up with negatives
        ' allowed.
        Me.CheckBox4.Checked = False
        Select Case strUnit
            Case "A/F Ratio"
                strTmp = "0.0009765625"
                Me.TextBox3.Text = "2"
            Case "Boolean"
                strTmp = "1"
                ' Boolean is the only unit with an element size of 1; all the others use 2.
                Me.TextBox3.Text = "1"
            Case "Deg C"
                strTmp = "0.0390625"
                Me.CheckBox4.Checked = True
                Me.TextBox3.Text = "2"
            Case "Deg/Sec"
                strTmp = "0.02197265625"
                Me.TextBox3.Text = "2"
            Case "Degrees"
                strTmp = "0.02197265625"
                Me.TextBox3.Text = "2"
                Me.CheckBox4.Checked = True
            Case "Ft/Lbs"
                strTmp = "0.01953125"
                Me.TextBox3.Text = "2"
            Case "GPS"
                strTmp = "0.0078125"
                Me.TextBox3.Text = "2"
            Case "kPa"
                strTmp = "0.01953125"
                Me.TextBox3.Text = "2"
            Case "mg/cyl"
                strTmp = "0.0390625"
                Me.TextBox3.Text = "2"
            Case "Milliseconds"
                strTmp = "0.015197508785"
                Me.TextBox3.Text = "2"
            Case "MPH"
                strTmp = "0.00390625"
                Me.TextBox3.Text = "2"
            Case "Multiplier"
                strTmp = "0.000244140625"
                Me.TextBox3.Text = "2"
            Case "Option"
                strTmp = "1"
                Me.TextBox3.Text = "2"
            Case "Percent 1"
                strTmp = "0.0030517578125"
                Me.TextBox3.Text = "2"
            Case "Percent 2"
                strTmp = "0.01953125"
                Me.TextBox3.Text = "2"
            Case "PSI"
                strTmp = "0.015625"
                Me.TextBox3.Text = "2"
                Me.CheckBox4.Checked = True
            Case "RPM"
                strTmp = "0.25"
                Me.TextBox3.Text = "2"
            Case "Seconds"
                strTmp = "0.00625"
                Me.TextBox3.Text = "2"
            Case "Volts"
                strTmp = "0.00390625"
                Me.TextBox3.Text = "2"
        End Select
        ' Blank column and row counts default to 1, so a newly chosen unit describes at least a
        ' 1x1 table.
        If Me.TextBox6.Text = "" Then Me.TextBox6.Text = "1"
        If Me.TextBox7.Text = "" Then Me.TextBox7.Text = "1"
        Return strTmp
    End Function

    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        ' TextBox2 is set before the lookup. For example, choosing "RPM" gives TextBox4 "0.25",
        ' TextBox3 "2" and CheckBox4 unchecked.
        Me.TextBox2.Text = Me.ComboBox3.Text
        Me.TextBox4.Text = GetUnitsMultiplier(Me.TextBox2.Text)
    End Sub

    ''' <summary>
    ''' Each field is written under the "CopiedTable" section and mirrored into strTable at the
    ''' index in the legend below. Index 0 actually receives the YES/NO from CheckBox5. OK_To_Export
    ''' is written only to the INI file and never to strTable.
    ''' </summary>
    Private Sub CopyTableToOutput()
        Dim strIni As String
        Dim strTable(16) As String
        ' Without a configured path, the file goes next to the executable.
        If PathToTempFile = "" Then
            strIni = Application.StartupPath + "\CopiedTable.tmp"
        Else
            strIni = PathToTempFile
        End If
        '0=UnitName, 1=TableName, 2=Location, 3=ElementSize, 4=Factor, 5=Units, 6=ColCount, 7=RowCount
        ' 8=col_header, 9=row_header, 10=allowNeg, 11=tableDesc, 12=ColHead, 13=RowHead, 14=Category
        '15=SubCategory, 16=OKToExport, 

        writeINI(strIni, "CopiedTable", "Start_Position", Me.TextBox1.Text.ToUpper)
        ' The start position is stored upper-cased in both the INI file and strTable.
        strTable(2) = Me.TextBox1.Text.ToUpper

        writeINI(strIni, "CopiedTable", "Units", Me.TextBox2.Text)
        strTable(5) = Me.TextBox2.Text

        writeINI(strIni, "CopiedTable", "Element_Size", Me.TextBox3.Text)
        strTable(3) = Me.TextBox3.Text

        writeINI(strIni, "CopiedTable", "Factor", Me.TextBox4.Text)
        strTable(4) = Me.TextBox4.Text

        writeINI(strIni, "CopiedTable", "Table_Name", Me.TextBox5.Text)
        strTable(1) = Me.TextBox5.Text

        writeINI(strIni, "CopiedTable", "Column_Count", Me.TextBox6.Text)
        strTable(6) = Me.TextBox6.Text

        writeINI(strIni, "CopiedTable", "Row_Count", Me.TextBox7.Text)
        strTable(7) = Me.TextBox7.Text


        ' The header text boxes fill two slots each: indexes 8 and 13 both get TextBox9, and
        ' indexes 9 and 12 both get TextBox8.
        strTable(9) = Me.TextBox9.Text 'Row_Header
        strTable(8) = Me.TextBox8.Text 'Col_Header

        writeINI(strIni, "CopiedTable", "Table_Description", Me.TextBox10.Text)
        strTable(11) = Me.TextBox10.Text

        writeINI(strIni, "CopiedTable", "Row_Headers", Me.TextBox9.Text)
        strTable(13) = Me.TextBox9.Text


        writeINI(strIni, "CopiedTable", "Column_Headers", Me.TextBox8.Text)
        strTable(12) = Me.TextBox8.Text

        writeINI(strIni, "CopiedTable", "Category", Me.ComboBox1.Text)
        strTable(14) = Me.ComboBox1.Text

        writeINI(strIni, "CopiedTable", "SubCategory", Me.ComboBox2.Text)
        strTable(15) = Me.ComboBox2.Text

        ' The INI file stores lowercase yes/no, while strTable stores uppercase YES/NO.
        If Me.CheckBox3.Checked = True Then
            writeINI(strIni, "CopiedTable", "OK_To_Export", "yes")
        Else
            writeINI(strIni, "CopiedTable", "OK_To_Export", "no")
        End If
        If Me.CheckBox4.Checked = True Then
            writeINI(strIni, "CopiedTable", "Allow_Negatives", "yes")
            strTable(10) = "YES"
        Else
            writeINI(strIni, "CopiedTable", "Allow_Negatives", "no")
            strTable(10) = "NO"
        End If
        If Me.CheckBox5.Checked = True Then
            writeINI(strIni, "CopiedTable", "DisplayWholeNumbers", "yes")
            strTable(0) = "YES"
        Else
            writeINI(strIni, "CopiedTable", "DisplayWholeNumbers", "no")
            strTable(0) = "NO"
        End If

        Dim intTinyNum As String
        Dim TinyTunerStr As String
        ' CopyToClipboard takes precedence over CopyForIDA. When neither is set, only the INI file
        ' is written.
        If CopyToClipboard = True Then
            Clipboard.Clear()
            ' Whatever is typed is inserted into each line as it stands, without checking.
            intTinyNum = InputBox("Enter the Table Numnber for the Tiny Tuner", "", "0")
            TinyTunerStr = ""
            ' Builds 16 assignment lines for indexes 0 to 15. The tripled quotes emit one quote
            ' character, so table number 5 and name "Idle RPM" give the line Table_Information(1,
            ' 5) = "Idle RPM".
            TinyTunerStr = "Table_Information(0, " & intTinyNum & ") = """ & strTable(0) & """" & vbCrLf
            TinyTunerStr += "Table_Information(1, " & intTinyNum & ") = """ & strTable(1) & """" & vbCrLf
            TinyTunerStr += "Table_Information(2, " & intTinyNum & ") = """ & strTable(2) & """" & vbCrLf
            TinyTunerStr += "Table_Information(3, " & intTinyNum & ") = """ & strTable(3) & """" & vbCrLf
            TinyTunerStr += "Table_Information(4, " & intTinyNum & ") = """ & strTable(4) & """" & vbCrLf
            TinyTunerStr += "Table_Information(5, " & intTinyNum & ") = """ & strTable(5) & """" & vbCrLf
            TinyTunerStr += "Table_Information(6, " & intTinyNum & ") = """ & strTable(6) & """" & vbCrLf
            TinyTunerStr += "Table_Information(7, " & intTinyNum & ") = """ & strTable(7) & """" & vbCrLf
            TinyTunerStr += "Table_Information(8, " & intTinyNum & ") = """ & strTable(8) & """" & vbCrLf
            TinyTunerStr += "Table_Information(9, " & intTinyNum & ") = """ & strTable(9) & """" & vbCrLf
            TinyTunerStr += "Table_Information(10, " & intTinyNum & ") = """ & strTable(10) & """" & vbCrLf
            TinyTunerStr += "Table_Information(11, " & intTinyNum & ") = """ & strTable(11) & """" & vbCrLf
            TinyTunerStr += "Table_Information(12, " & intTinyNum & ") = """ & strTable(12) & """" & vbCrLf
            TinyTunerStr += "Table_Information(13, " & intTinyNum & ") = """ & strTable(13) & """" & vbCrLf
            TinyTunerStr += "Table_Information(14, " & intTinyNum & ") = """ & strTable(14) & """" & vbCrLf
            TinyTunerStr += "Table_Information(15, " & intTinyNum & ") = """ & strTable(15) & """" & vbCrLf
            Clipboard.SetText(TinyTunerStr)
        ElseIf CopyForIDA = True Then
            Clipboard.Clear()

            ' Only spaces are replaced here. Unlike the TextBox5 handler, a name starting with a
            ' digit gets no leading underscore.
            Clipboard.SetText(strTable(1).Replace(" ", "_"))

        End If
    End Sub
End Class
