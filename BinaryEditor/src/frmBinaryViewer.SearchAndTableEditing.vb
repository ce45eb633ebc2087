' Loads table definitions from the dsTableData rows into the editing controls, decodes a table's
' bytes from BinaryFile into DataGridView2, searches the byte grid DataGridView1 for a hex
' pattern, and adds or updates table rows from the form fields. Selecting an item in
' CheckedListBox1 looks up its CalInfo position and passes it to Listbox_Index_Changed, which
' copies that row's fields into the text boxes and checkboxes. Save_Table_Config and
' Save_Table_Changes write those fields back as a new or an existing row. Both end in
' ResetAfterEdit, which rebuilds the list and clears the Add_New and Edit_Table flags. While
' Edit_Table is set, the key and mouse handlers on the text boxes set Text_Changed and relabel the
' save button.
Imports System.IO
Imports System.Drawing.Imaging
Imports readINI
Partial Public Class frmBinaryViewer
    Inherits System.Windows.Forms.Form
#Region "Variables"

#End Region
#Region "Subs & Functions"
    ''' <summary>
    ''' Builds DataGridView2 from the dsTableData row at List_Index. It reads that row's address,
    ''' counts, factor, headers and flags, and lays out the grid. It then reads ElementSize bytes
    ''' per cell from BinaryFile, starting at StartPosition and moving forward, and scales each
    ''' value by Factor before showing it.
    ''' </summary>
    Private Sub ConvertData2(ByVal List_Index As Integer)
        '==========================================================
        '
        '         This conversion subroutine is used for
        'Map data or items that are not in the calibration info 
        ' DB recordset.
        '
        'It uses the Index value (as the calinfo index) to determine 
        ' where the cursor begins in the DataGridView.
        '
        'The result is that anything that is queried can be
        'displayed by selecting the item from the list box
        ' or by clicking the search button (which invokes this sub).
        '
        '==========================================================
        DataGridView2.Rows.Clear()
        ' Clearing the columns as well as the rows lets a table with a different shape replace the
        ' one shown before.
        DataGridView2.Columns.Clear()

        Dim tmpvalue As Single = 0
        Dim NegValueAllowed, Value_Need_Adjust As Boolean
        Dim X, Y, calinfo_Index, tmpDec, SkipAmount As Integer
        Dim tmpstr, tmpstr2, tmp_ToolTipText As String

        tmpstr = ""
        tmpstr2 = ""
        Y = 0
        X = 0
        Dim value_temp As Long
        Dim RowHeaders_Array As Array
        Dim ColumnHeaders_Array() As String
        Dim NumOfRows, NumOfColumns As Integer
        Dim Factor As Single
        Dim ElementSize As Integer
        Dim DropFraction As Boolean
        Dim NewRow As New DataGridViewRow

        '===============================
        'Get Address in the bin file
        Dim tmpAddress As String
        Dim ConvertedAddress As Long
        Dim StartRow, StartColumn, Current_Col_Num As Integer
        Dim DataGridViewColSize As Integer
        Dim DataGridViewRowSize As Integer '=========================
        Dim Row_Header_InterVal As Integer '=========================
        DataGridViewColSize = 0
        DataGridViewRowSize = 0
        '=========================
        Row_Header_InterVal = 0
        '=========================
        value_temp = 0
        ConvertedAddress = 0
        tmp_ToolTipText = ""
        '===============================
        'If the file isn't loaded yet just return.
        If Binary_Loaded = False Then Return
        ' StartPosition must hold at least five hex digits. Both save routines pad four-digit
        ' entries to five, and any shorter text ends the sub with the grid left empty.
        If dsTableData.Tables(0).Rows(List_Index).Item("StartPosition").Length < 5 Then
            Exit Sub
        End If
        '===========================================================
        Value_Need_Adjust = False  'Set the flag to False
        tmpAddress = CType(dsTableData.Tables(0).Rows(List_Index).Item("StartPosition"), String) 'Convert to a string
        ' The full StartPosition text is parsed as hex, so "01A3C" gives 6716. This is the read
        ' pointer that advances through every cell below.
        ConvertedAddress = Convert.ToInt32(tmpAddress, 16)

        'Set Values from data
        NumOfRows = (Val(dsTableData.Tables(0).Rows(List_Index).Item("RowCount")))  '=========
        NumOfColumns = (Val(dsTableData.Tables(0).Rows(List_Index).Item("ColumnCount")))
        Factor = (Val(dsTableData.Tables(0).Rows(List_Index).Item("Factor")))
        ElementSize = Val(dsTableData.Tables(0).Rows(List_Index).Item("ElementSize"))
        ' The first four digits and the fifth digit are parsed separately. For "01A3C", StartRow
        ' is 0x01A3 (419) and StartColumn is 0xC (12), which are the 16-byte line and the byte
        ' within it, since 419 * 16 + 12 = 6716.
        StartRow = Convert.ToInt32(tmpAddress.Substring(0, 4), 16)
        StartColumn = Convert.ToInt32(tmpAddress.Substring(4, 1), 16)
        Current_Col_Num = 0

        '==========================================================
        'Row Heders
        '==========================================================
        RowHeaders_Array = Split(dsTableData.Tables(0).Rows(List_Index).Item("RowHeaders"), ",")
        ' Split yields at least one element, so an empty header string gives one empty entry, and
        ' the length checks below decide whether headers are used.
        ColumnHeaders_Array = Split(dsTableData.Tables(0).Rows(List_Index).Item("ColumnHeaders"), ",")
		
		'=====================================================================
		If ColumnHeaders_Array.Length = 3 And NumOfColumns > 3 Then
			If ColumnHeaders_Array(1) = "by" Then
				Dim IncrementBy As Single = Val(ColumnHeaders_Array(2))
				Dim tmpStart As Integer = Val(ColumnHeaders_Array(0))
				
				ReDim ColumnHeaders_Array(NumOfColumns)
				For X = 0 To NumOfColumns
					ColumnHeaders_Array(X) = Val(tmpStart).ToString
					' tmpStart is an Integer, so each sum with the Single step is converted back
					' to a whole number before the next header is written.
					tmpStart += IncrementBy
				Next
			End If
		End If
		'=====================================================================
        Dim colHeaders, RowHeaders As Boolean
        colHeaders = False
        RowHeaders = False

        ' Headers are applied only when the split list has at least as many entries as needed;
        ' otherwise the index numbers become the header text.
        If ColumnHeaders_Array.Length >= NumOfColumns Then colHeaders = True
        If RowHeaders_Array.Length >= NumOfRows Then RowHeaders = True
        '========================================================
        'Use addresses as basis.

        '========================================================
        DataGridViewColSize = StartRow
        DataGridViewRowSize = StartColumn

        ' Rows, DataGridView2rowsize etc
        calinfo_Index = Current_Col_Num '=========================
        '========================================================

        For tmpDec = 0 To NumOfRows - 1

            ' One grid column is created per RowCount entry, with its header taken from
            ' RowHeaders. Grid rows below are created per ColumnCount entry with ColumnHeaders, so
            ' the stored counts map onto the grid transposed.
            DataGridView2.Columns.Add("col" & tmpDec.ToString, "Col " & tmpDec.ToString)
            If RowHeaders Then
                DataGridView2.Columns(tmpDec).HeaderText = RowHeaders_Array(tmpDec)
            Else
                DataGridView2.Columns(tmpDec).HeaderText = tmpDec.ToString
            End If
            DataGridView2.Columns(tmpDec).Width = 50
        Next
        '========================================================
        For Y = 0 To NumOfColumns - 1
        
            ' The row starts empty; the value loop fills the cells it reaches.
            DataGridView2.Rows.Add()
            If colHeaders Then
                DataGridView2.Rows(Y).HeaderCell.Value = ColumnHeaders_Array(Y)
            Else
                DataGridView2.Rows(Y).HeaderCell.Value = Y.ToString
            End If
            calinfo_Index += Row_Header_InterVal '=========================
        Next
        '========================================================

        NegValueAllowed = False
        ' The save routines store AllowNegative and DisplayWholeNumbers as 0 or 1, and any nonzero
        ' value turns the option on.
        If dsTableData.Tables(0).Rows(List_Index).Item("AllowNegative") = 0 Then
            NegValueAllowed = False
        Else
            NegValueAllowed = True
        End If

        DropFraction = False
        If dsTableData.Tables(0).Rows(List_Index).Item("DisplayWholeNumbers") = 0 Then
            DropFraction = False
        Else
            DropFraction = True
        End If

        ' Cells are filled along each grid row first, so consecutive elements in the file run left
        ' to right, RowCount of them per grid row.
        For Y = 0 To NumOfColumns - 1   '=========
            For X = 0 To NumOfRows - 1
                tmpstr = ""
                tmpvalue = 0
                ' The element's bytes are read in file order and joined as two hex digits each,
                ' with the first byte most significant. Bytes 0x12 and 0x34 with ElementSize 2
                ' give "1234", which is 4660.
                For SkipAmount = 1 To ElementSize
                    tmpstr2 = Hex(BinaryFile(ConvertedAddress))
                    If tmpstr2.Length = 0 Then tmpstr2 = "00"
                    ' Hex drops leading zeros, so a single-digit result is padded to keep every
                    ' byte two characters wide.
                    If tmpstr2.Length = 1 Then tmpstr2 = "0" & tmpstr2
                    tmpstr += tmpstr2
                    ConvertedAddress += 1
                Next
                ' tmpstr stays empty only when ElementSize is below 1; then no byte was read and
                ' the sub stops.
                If tmpstr = "" Then ' Ending of selected address
                    Exit Sub
                End If
                ' With a Factor of 0 the cell shows the raw hex digits, unscaled.
                If Factor <> 0 Then
                    ' When negatives are allowed, values above 32767 are read as 16-bit two's
                    ' complement. For example, "FFF6" is 65526, minus 65536 gives -10, which is
                    ' then multiplied by Factor. Without AllowNegative the value stays 65526 times
                    ' Factor.
                    If Convert.ToInt32(tmpstr, 16) <= 32767 Then
                        tmpvalue = Convert.ToInt32(tmpstr, 16) * Factor
                    Else
                        If NegValueAllowed Then
                            tmpvalue = (Convert.ToInt32(tmpstr, 16) - 65536) * Factor
                        Else
                            tmpvalue = Convert.ToInt32(tmpstr, 16) * Factor
                        End If
                    End If
                    If Value_Need_Adjust Then tmpvalue = Math.Round(tmpvalue, 3)
                    If DropFraction Then
                        ' Math.Round rounds halves to even, so 12.5 becomes 12 and 13.5 becomes
                        ' 14. Int then leaves the already whole value unchanged.
                        tmpvalue = Math.Round(tmpvalue, 0)
                        tmpvalue = Int(tmpvalue)
                    End If
                    tmpstr = tmpvalue.ToString
                End If

                '=========================================================================
                'Calculate the correct Memory address for this cell.
                value_temp = (DataGridViewRowSize * 16) + (DataGridViewColSize - ElementSize)
                ' ConvertedAddress has already moved past this element, so subtracting ElementSize
                ' gives the address of its first byte. The label is followed by the same text that
                ' is shown in the cell.
                tmp_ToolTipText = "Current Cell Address: " & Hex(ConvertedAddress - ElementSize) & vbCrLf & "HEX Value: " & tmpstr
                DataGridView2.Rows(Y).Cells(X).ToolTipText = tmp_ToolTipText
                '=========================================================================
                DataGridView2.Rows(Y).Cells(X).Value = tmpstr
            Next
        Next
        Return

    End Sub

    ''' <summary>
    ''' Walks backwards from the given cell through DataGridView1, which has 16 byte columns per
    ''' row, so a match found at its last byte is colored back to its first. Stepping left from
    ''' column 0 wraps to column 15 of the previous row: three cells ending at row 4, column 1 color
    ''' (4,1), (4,0) and (3,15). The indexes are passed ByVal, so the caller's position is
    ''' unchanged.
    ''' </summary>
    Private Sub Color_Selected_Cells(ByVal Current_Row_Index As Integer, ByVal Current_Column_Index As Integer, ByVal Cell_Count As Integer, ByVal Fill_Color As System.Drawing.Color)
'==================================================================================
' Fills the given number of cells, going back from the current cell,
' with the fill color.
'==================================================================================
        Dim L As Integer = 0
        Dim X As Integer = Current_Column_Index
        For Index As Integer = 0 To Cell_Count - 1 'Color the squares
            DataGridView1.Item(Current_Column_Index, Current_Row_Index).Style.BackColor = Fill_Color
            Current_Column_Index -= 1 'Step back one cell
            If Current_Column_Index = -1 Then Current_Column_Index = 15 : Current_Row_Index -= 1
        Next
    End Sub
    ''' <summary>
    ''' Scans DataGridView1 cell by cell from a start position, comparing each cell's text to the
    ''' next two characters of tmpStr, a string of two-digit hex bytes. Found runs are colored
    ''' through Color_Selected_Cells and the grid scrolls to them. After each hit the user is asked
    ''' whether to continue, unless Mark All was chosen, in which case every hit is marked without
    ''' asking until the data ends.
    ''' </summary>
    Public Sub Perform_Search(ByVal tmpStr As String)
        Dim i3 As Integer
        ' Imported_File_Size is the last offset the loop below visits; a size of zero means there
        ' is nothing to search.
        Dim OrigLength As Integer = Imported_File_Size
        'Make sure that we have something to check.
        If tmpStr = "" Then Exit Sub
        'Make sure that we have a file to work with.
        If OrigLength = 0 Then
            MessageBox.Show("The recorded length of the imported file is 0." & vbCrLf & vbCrLf &
                            "Can not perform search...", "File Length Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim tmpChar As String = ""

        '=====================================================================================
        'Get the requested beginning, column number, and row number.
        '=====================================================================================

        Dim FinalLength As Integer = tmpStr.Length / 2
        Dim j, i, i2, j2 As Integer
        Dim TmpIndex As Object
        i = DataGridView1.CurrentCell.ColumnIndex
        j = DataGridView1.CurrentCell.RowIndex
        i2 = 0
        j2 = 0
        ' (j + 1) * 16 + (i - 16) equals j * 16 + i, the byte offset of the current cell. Row 2,
        ' column 3 gives 35, which is shown as 23 in hex.
        TmpIndex = (j + 1) * 16 + (i - 16)
        '=====================================================================
        'Ask the user if they want to look for the pattern at this position.
        If MessageBox.Show("The current start position for this search is set to:" & vbCrLf & "Row number: " & j & "    Column number: " & i.ToString & "     Position: " & Hex(TmpIndex) & vbCrLf & "Do you want to start the search here?",
                           "Start Search",
                           MessageBoxButtons.YesNo,
                           MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            'If they choose no then set the search start to the beginning
            j = 0
            i = 0
            TmpIndex = 0
        End If
        '=====================================================================
        Dim MarkAll As Boolean

        '==================================================
        'Now we need to test if they want to mark all...
        If MessageBox.Show("Do you want to mark all of the patterns found?", "Mark All", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            MarkAll = True
        Else
            MarkAll = False
        End If
        '==================================================

        '==================================================
        'Choose the color to mark the found cells with
        '==================================================
        Dim MarkColor As System.Drawing.Color
        Dim tmpstr2 As String
        ' When CheckBox1 is checked, the color dialog is skipped and cyan is used. The dialog's
        ' result is not checked, so cancelling it keeps ColorDialog1's current color.
        If CheckBox1.Checked = False Then
            MessageBox.Show("Choose a color to mark the selected Cells.", "Choose Color", MessageBoxButtons.OK, MessageBoxIcon.None)
            ColorDialog1.ShowDialog()
            MarkColor = ColorDialog1.Color
        Else
            MarkColor = Color.Cyan
        End If


        ' i3 holds the byte offset that matches the grid position (j, i). Both advance together at
        ' the bottom of the loop, and both are rewound by i2 on a failed partial match, so they
        ' stay in step.
        For i3 = TmpIndex To OrigLength
            ' The loop also ends after the last grid row, whichever limit is reached first.
            If j > DataGridView1.RowCount - 1 Then Exit For  'Stop if its the end.
            tmpChar = DataGridView1.Item(i, j).Value
            ' j2 is the character offset into tmpStr and i2 is the count of bytes matched so far;
            ' each matching cell advances them by 2 and by 1.
            If tmpChar = tmpStr.Substring(j2, 2) Then
                i2 += 1
                j2 += 2
            Else
                ' A failed partial match goes back to its first byte, so the search goes on from
                ' the byte after it and a match overlapping the failed one is still found.
                If i2 > 0 Then
                    i3 -= i2
                    i = j * 16 + i - i2
                    j = i \ 16
                    i = i Mod 16
                End If
                i2 = 0
                j2 = 0
            End If
            ' At a full match, (j, i) is the pattern's last cell, so i3 - (i2 - 1) is the offset
            ' of its first byte. A 3-byte match ending at offset 0x25 reports 23.
            If i2 = FinalLength Then
                tmpstr2 = Hex(i3 - (i2 - 1))
                Color_Selected_Cells(j, i, i2, MarkColor)
                ' Past row 5, the view scrolls so the found row sits four rows below the top of
                ' the grid.
                If j > 5 Then
                    DataGridView1.FirstDisplayedScrollingRowIndex = j - 4
				Else
					DataGridView1.FirstDisplayedScrollingRowIndex = j
				End If
                If MarkAll = False Then
                    If MessageBox.Show("Found it at " & tmpstr2 & vbCrLf & vbCrLf & "Do you want to keep searching?",
								  "Search",
								  MessageBoxButtons.YesNo,
								  MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit For
                    ' Resetting the counters starts the next match at the byte after this hit, so
                    ' occurrences overlapping this one are not reported.
                    i2 = 0
                    j2 = 0
                Else
                    i2 = 0
                    j2 = 0
                End If
            End If
            ' Moving past column 15 wraps to column 0 of the next row, matching the 16-byte rows
            ' of DataGridView1.
            i += 1
            If i = 16 Then i = 0 : j += 1
        Next
    End Sub

    ''' <summary>
    ''' Adds the form's fields to dsTableData as a new table row and returns True. It returns False
    ''' when the name is empty, when the name is taken and not renamed, or when the rename prompt
    ''' returns "0". The duplicate check runs again after every rename until the name is free.
    ''' Values are stored as typed, and nothing here checks that the counts, size or factor are
    ''' numeric.
    ''' </summary>
    Private Function Save_Table_Config() As Boolean
        'Verifies that the table has sufficient information to be saved.
        Dim tmpRow() As DataRow
        Dim MyNewRow As DataRow
        Dim tmpStart As String
        Save_Table_Config = False
        ' With no name, the form is reset and the function returns False with nothing added.
        If TextBox5.Text = "" Then
            ResetAfterEdit(0)
            Exit Function
        End If
FindTable:
        ' Single quotes are doubled so that a name containing one still forms a valid
        ' DataTable.Select filter.
        tmpRow = dsTableData.Tables(0).Select("TableName = '" & TextBox5.Text.Replace("'", "''") & "'")
        If tmpRow.Length > 0 Then
            If MessageBox.Show("A record with the name " & TextBox5.Text & " already exists." & _
                               "You must rename this table to continue." & vbCrLf & vbCrLf & _
                               "Do you want to rename it now?",
                               "Table Exists",
                               MessageBoxButtons.YesNo,
                               MessageBoxIcon.Error) = Windows.Forms.DialogResult.No Then Exit Function
            ' frmEditMultiplier is reused as a name prompt through its sFactor field. A returned
            ' "0" is taken as giving up, and the function then returns False.
            Dim tmpFrm2 As New frmEditMultiplier
            tmpFrm2.Text = "Enter table name"
            tmpFrm2.sFactor = TextBox5.Text
            tmpFrm2.ShowDialog()
            tmpFrm2.Dispose()
            If tmpFrm2.sFactor = "0" Then Exit Function
            TextBox5.Text = tmpFrm2.sFactor
            GoTo FindTable
        End If
        tmpStart = TextBox1.Text
        ' A four-digit start address is left-padded to five, so "1A3C" becomes "01A3C", the
        ' minimum length ConvertData2 accepts.
        If tmpStart.Length = 4 Then tmpStart = "0" & tmpStart

        MyNewRow = dsTableData.Tables(0).NewRow
        MyNewRow.Item("MapNumber") = Current_MAP_Number
        MyNewRow.Item("StartPosition") = tmpStart.ToUpper
        MyNewRow.Item("Units") = TextBox2.Text
        MyNewRow.Item("ElementSize") = TextBox3.Text
        MyNewRow.Item("Factor") = TextBox4.Text
        MyNewRow.Item("TableName") = TextBox5.Text
        MyNewRow.Item("ColumnCount") = TextBox6.Text
        MyNewRow.Item("RowCount") = TextBox7.Text
        ' Apostrophes in the description are replaced with spaces before the value is stored.
        MyNewRow.Item("TableDescription") = TextBox10.Text.Replace("'", " ")
        MyNewRow.Item("RowHeaders") = TextBox9.Text
        MyNewRow.Item("ColumnHeaders") = TextBox8.Text
        MyNewRow.Item("MainCategory") = ComboBox1.Text
        MyNewRow.Item("SubCategory") = ComboBox2.Text
        If CheckBox3.Checked Then
            MyNewRow.Item("OKToExport") = 1
        Else
            MyNewRow.Item("OKToExport") = 0
        End If

        If CheckBox4.Checked Then
            MyNewRow.Item("AllowNegative") = 1
        Else
            MyNewRow.Item("AllowNegative") = 0
        End If

        If CheckBox5.Checked Then
            MyNewRow.Item("DisplayWholeNumbers") = 1
        Else
            MyNewRow.Item("DisplayWholeNumbers") = 0
        End If
        ' A new row gets the same timestamp for DateAdded and LastModified, written in the current
        ' culture's short date and short time formats.
        MyNewRow.Item("DateAdded") = Now.ToShortDateString & " " & Now.ToShortTimeString
        MyNewRow.Item("LastModified") = Now.ToShortDateString & " " & Now.ToShortTimeString
        dsTableData.Tables(0).Rows.Add(MyNewRow)
        ' ResetAfterEdit rebuilds the list and reselects the new table by its name.
        ResetAfterEdit(GetCalInfoIndex(TextBox5.Text))
        Save_Table_Config = True

    End Function
    ''' <summary>
    ''' Puts the form into add mode. Add_New makes the text box handlers leave Button2 labelled
    ''' "Save Table", and all text fields and CheckBox3 are cleared. CheckBox4, CheckBox5 and the
    ''' combo boxes keep the values of the table shown before.
    ''' </summary>
    Private Sub Add_New_Table()
        'Clears the form to add a new tableconfiguration.
        Add_New = True
        Button2.Text = "Save Table"
        lblIndex.Text = ""
        TextBox10.Text = ""
        TextBox9.Text = ""
        TextBox8.Text = ""
        TextBox7.Text = ""
        TextBox6.Text = ""
        TextBox5.Text = ""
        TextBox4.Text = ""
        TextBox3.Text = ""
        TextBox2.Text = ""
        TextBox1.Text = ""
        CheckBox3.Checked = False
        TextBox5.Focus()
    End Sub
    ''' <summary>
    ''' After a Yes answer, overwrites the row found by tmpTableName with the form's fields. The
    ''' index is looked up before the prompt, and TableName is rewritten too, so a renamed table
    ''' keeps its row. DateAdded is left unchanged. Either answer ends in ResetAfterEdit.
    ''' </summary>
    Private Sub Save_Table_Changes()
        'Saves changes that are made by the user, on the current table
        'If they have made changes.
        Dim tmpIndex As Integer = GetCalInfoIndex(tmpTableName)

        If MessageBox.Show("Do you want to save your changes?", "Save Changes", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Dim tmpstr As String = TextBox1.Text
            If tmpstr.Length = 4 Then tmpstr = "0" & tmpstr
            dsTableData.Tables(0).Rows(tmpIndex).Item("StartPosition") = tmpstr.ToUpper
            dsTableData.Tables(0).Rows(tmpIndex).Item("Units") = (TextBox2.Text)
            dsTableData.Tables(0).Rows(tmpIndex).Item("ElementSize") = (TextBox3.Text)
            dsTableData.Tables(0).Rows(tmpIndex).Item("Factor") = (TextBox4.Text)
            dsTableData.Tables(0).Rows(tmpIndex).Item("TableName") = (TextBox5.Text)
            dsTableData.Tables(0).Rows(tmpIndex).Item("ColumnCount") = TextBox6.Text
            dsTableData.Tables(0).Rows(tmpIndex).Item("RowCount") = TextBox7.Text
            dsTableData.Tables(0).Rows(tmpIndex).Item("TableDescription") = TextBox10.Text.Replace("'", " ")
            dsTableData.Tables(0).Rows(tmpIndex).Item("RowHeaders") = TextBox9.Text
            dsTableData.Tables(0).Rows(tmpIndex).Item("ColumnHeaders") = TextBox8.Text
            dsTableData.Tables(0).Rows(tmpIndex).Item("MainCategory") = ComboBox1.Text
            dsTableData.Tables(0).Rows(tmpIndex).Item("SubCategory") = ComboBox2.Text
            If CheckBox3.Checked Then
                dsTableData.Tables(0).Rows(tmpIndex).Item("OKToExport") = 1
            Else
                dsTableData.Tables(0).Rows(tmpIndex).Item("OKToExport") = 0
            End If

            If CheckBox4.Checked Then
                dsTableData.Tables(0).Rows(tmpIndex).Item("AllowNegative") = 1
            Else
                dsTableData.Tables(0).Rows(tmpIndex).Item("AllowNegative") = 0
            End If

            If CheckBox5.Checked Then
                dsTableData.Tables(0).Rows(tmpIndex).Item("DisplayWholeNumbers") = 1
            Else
                dsTableData.Tables(0).Rows(tmpIndex).Item("DisplayWholeNumbers") = 0
            End If
            dsTableData.Tables(0).Rows(tmpIndex).Item("LastModified") = Now.ToShortDateString & " " & Now.ToShortTimeString
        End If
        'Reset the form after saving the data into the database recordset.
        ResetAfterEdit(tmpIndex)
    End Sub
    Private Sub ResetAfterEdit(ByVal tmpIndex As Integer)
        'Resets the form after modification, to view the changes.
        LoadListBox()
        ' FindStringExact matches the first item with the whole text, ignoring case. It returns
        ' -1 when none does, which clears the selection.
        CheckedListBox1.SelectedIndex = CheckedListBox1.FindStringExact(TextBox5.Text)
        ' Button2 returns to its add label after every save or cancel. Clearing Add_New and
        ' Edit_Table stops the text box handlers from flagging edits until Edit_Table is set
        ' again.
        Button2.Text = "Add Table"
        Add_New = False
        Edit_Table = False
    End Sub
    ''' <summary>
    ''' Copies the dsTableData row at IndexNumber into the editing controls. Optional text columns
    ''' are guarded with IsDBNull, and a null leaves the control's previous text in place, so a
    ''' table without headers or units can still show the last table's values. The three flag
    ''' columns map 0 to unchecked and anything else to checked; OKtoExport alone also treats null
    ''' as unchecked.
    ''' </summary>
    Private Sub Listbox_Index_Changed(ByVal IndexNumber As Integer)

        '=========================================================================

        'Change values on the form from data passed by listbox.
        If IsDBNull(dsTableData.Tables(0).Rows(IndexNumber).Item("Index")) Then
            lblIndex.Text = "NULL"
        Else
            lblIndex.Text = (CType(dsTableData.Tables(0).Rows(IndexNumber).Item("Index"), String))
        End If
        TextBox1.Text = (CType(dsTableData.Tables(0).Rows(IndexNumber).Item("StartPosition"), String))
        TextBox3.Text = (CType(dsTableData.Tables(0).Rows(IndexNumber).Item("ElementSize"), String))
        TextBox4.Text = (CType(dsTableData.Tables(0).Rows(IndexNumber).Item("Factor"), String))
        TextBox5.Text = (CType(dsTableData.Tables(0).Rows(IndexNumber).Item("TableName"), String))
        TextBox6.Text = dsTableData.Tables(0).Rows(IndexNumber).Item("ColumnCount")
        TextBox7.Text = dsTableData.Tables(0).Rows(IndexNumber).Item("RowCount")
        '=======================================================================
        'Enclose these in a true statement. Can't figure out why it stopped 
        ' working although the statement didn't change.
        'Must be an issue with the characters.
        If IsDBNull(dsTableData.Tables(0).Rows(IndexNumber).Item("ColumnHeaders")) = False Then
            TextBox8.Text = (CType(dsTableData.Tables(0).Rows(IndexNumber).Item("ColumnHeaders"), String))
        End If
        '=======================================================================
        If IsDBNull(dsTableData.Tables(0).Rows(IndexNumber).Item("RowHeaders")) = False Then
            TextBox9.Text = (CType(dsTableData.Tables(0).Rows(IndexNumber).Item("RowHeaders"), String))
        End If
        '=======================================================================
        'Enclose this in a true statement. Can't figure out why it stopped 
        ' working although the statement didn't change.
        'Must be an issue with the characters.
        If IsDBNull(dsTableData.Tables(0).Rows(IndexNumber).Item("TableDescription")) = False Then
            TextBox10.Text = (CType(dsTableData.Tables(0).Rows(IndexNumber).Item("TableDescription"), String))
        End If
        '=======================================================================
        If IsDBNull(dsTableData.Tables(0).Rows(IndexNumber).Item("Units")) = False Then
            TextBox2.Text = (CType(dsTableData.Tables(0).Rows(IndexNumber).Item("Units"), String))
        End If
        ComboBox1.Text = (CType(dsTableData.Tables(0).Rows(IndexNumber).Item("MainCategory"), String))
        ComboBox2.Text = (CType(dsTableData.Tables(0).Rows(IndexNumber).Item("SubCategory"), String))
        If IsDBNull(dsTableData.Tables(0).Rows(IndexNumber).Item("OKtoExport")) = False Then
            If dsTableData.Tables(0).Rows(IndexNumber).Item("OKtoExport") = 0 Then
                CheckBox3.Checked = False
            Else
                CheckBox3.Checked = True
            End If

        Else
            CheckBox3.Checked = False
        End If

        If dsTableData.Tables(0).Rows(IndexNumber).Item("AllowNegative") = 0 Then
            CheckBox4.Checked = False
        Else
            CheckBox4.Checked = True
        End If

        If dsTableData.Tables(0).Rows(IndexNumber).Item("DisplayWholeNumbers") = 0 Then
            CheckBox5.Checked = False
        Else
            CheckBox5.Checked = True
        End If

        'Check for a last modified value.
        '====================================================================
        ' Modified Checks to see if its blank and changes the display of the
        ' modified date.
        '====================================================================
        If dsTableData.Tables(0).Rows(IndexNumber).Item("LastModified").ToString <> Nothing Then
            If dsTableData.Tables(0).Rows(IndexNumber).Item("LastModified").ToString <> "" Then
                Label21.Text = "Last Modified:" & vbCrLf & dsTableData.Tables(0).Rows(IndexNumber).Item("LastModified").ToString
                Label22.Text = "Last Modified: " & dsTableData.Tables(0).Rows(IndexNumber).Item("LastModified").ToString
            Else
                Label21.Text = ""
                Label22.Text = ""
            End If
        Else
            Label21.Text = ""
            Label22.Text = ""

        End If
        '====================================================================

    End Sub

    Private Sub CheckedListBox1_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles CheckedListBox1.KeyUp
        ' Passes the selected list position plus one as the dsTableData row index.
        Me.Listbox_Index_Changed(CheckedListBox1.SelectedIndex + 1)
    End Sub

    Private Sub CheckedListBox1_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles CheckedListBox1.MouseDown
        ' On a right click, the GoTo menu item takes the selected item's text as its caption, or
        ' is disabled when nothing is selected.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If CheckedListBox1.Text <> "" Then
                GoToToolStripMenuItem.Enabled = True
                GoToToolStripMenuItem.Text = CheckedListBox1.Text
            Else
                GoToToolStripMenuItem.Enabled = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' A left click maps the selected name to its CalInfo position. That position is then used both
    ''' as the dsTableData row shown in the fields and as the argument to Convert_Data.
    ''' </summary>
    Private Sub CheckedListBox1_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles CheckedListBox1.MouseUp
        Dim SelectedIndex, i As Integer
        ' A click with no item selected, such as in the list's empty area, shows nothing.
        If e.Button = Windows.Forms.MouseButtons.Left And CheckedListBox1.SelectedIndex >= 0 Then
            i = 0
            
            ' The first CalInfo entry whose name matches the selected item wins. With no match,
            ' SelectedIndex stays 0 and the first table is shown.
            For i = 0 To 5000
                ' The scan covers CalInfo indexes 0 to 5000, which is 5001 entries.
                If CalInfo(i, 0) = CheckedListBox1.Items(CheckedListBox1.SelectedIndex).ToString Then
                    SelectedIndex = i
                    Exit For
					
                End If
            Next
            Listbox_Index_Changed(SelectedIndex)
            Convert_Data(SelectedIndex)
        End If
    End Sub

    Private Sub CheckedListBox1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CheckedListBox1.SelectedIndexChanged
        If CheckBox2.Checked Then Exit Sub
    End Sub

    ''' <summary>
    ''' Every key-up and mouse-up handler on the editing text boxes does the same thing. While
    ''' Edit_Table is set it sets Text_Changed, and when an existing table is being edited rather
    ''' than a new one added, it relabels Button2 to "Save Changes". Mouse-up counts too, so
    ''' clicking a field marks the table as changed even without typing.
    ''' </summary>
    Private Sub TextBox1_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles TextBox1.MouseUp
        If Edit_Table Then
            Text_Changed = True
            If Add_New = False Then Button2.Text = "Save Changes"
        End If
    End Sub

    Private Sub TextBox2_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles TextBox2.MouseUp
        If Edit_Table Then
            Text_Changed = True
            If Add_New = False Then Button2.Text = "Save Changes"
        End If
    End Sub

    Private Sub TextBox3_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles TextBox3.MouseUp
        If Edit_Table Then
            Text_Changed = True
            If Add_New = False Then Button2.Text = "Save Changes"
        End If
    End Sub

    Private Sub TextBox4_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles TextBox4.MouseUp
        If Edit_Table Then
            Text_Changed = True
            If Add_New = False Then Button2.Text = "Save Changes"
        End If
    End Sub

    Private Sub TextBox5_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles TextBox5.MouseUp
        If Edit_Table Then
            Text_Changed = True
            If Add_New = False Then Button2.Text = "Save Changes"
        End If
    End Sub

    Private Sub TextBox1_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyUp
        If Edit_Table Then
            Text_Changed = True
            If Add_New = False Then Button2.Text = "Save Changes"
        End If
    End Sub

    Private Sub TextBox2_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyUp
        If Edit_Table Then
            Text_Changed = True
            If Add_New = False Then Button2.Text = "Save Changes"
        End If
    End Sub

    Private Sub TextBox3_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyUp
        If Edit_Table Then
            Text_Changed = True
            If Add_New = False Then Button2.Text = "Save Changes"
        End If
    End Sub

    Private Sub TextBox4_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyUp
        If Edit_Table Then
            Text_Changed = True
            If Add_New = False Then Button2.Text = "Save Changes"
        End If
    End Sub

    Private Sub TextBox5_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyUp
        If Edit_Table Then
            Text_Changed = True
            If Add_New = False Then Button2.Text = "Save Changes"
        End If
    End Sub

    Private Sub TextBox6_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox6.KeyUp
        If Edit_Table Then
            Text_Changed = True
            If Add_New = False Then Button2.Text = "Save Changes"
        End If
    End Sub

    Private Sub TextBox6_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TextBox6.MouseUp
        If Edit_Table Then
            Text_Changed = True
            If Add_New = False Then Button2.Text = "Save Changes"
        End If
    End Sub


    Private Sub TextBox7_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox7.KeyUp
        If Edit_Table Then
            Text_Changed = True
            If Add_New = False Then Button2.Text = "Save Changes"
        End If
    End Sub

    Private Sub TextBox7_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles TextBox7.MouseUp
        If Edit_Table Then
            Text_Changed = True
            If Add_New = False Then Button2.Text = "Save Changes"
        End If
    End Sub

    Private Sub TextBox8_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox8.KeyDown
        'For Some reason, Autocorrect keeps replacing the "/" in the output for this textbox. If
        'this is left unchecked it will corrupt the load values when trying to convert tables with "/"
        'in the load value for the columns.
        If e.KeyCode = Keys.Oemplus Then e.SuppressKeyPress = True
    End Sub

    Private Sub TextBox8_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox8.KeyUp

        If Edit_Table Then
            Text_Changed = True
            If Add_New = False Then Button2.Text = "Save Changes"
        End If
    End Sub

    Private Sub TextBox8_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TextBox8.MouseUp
        If Edit_Table Then
            Text_Changed = True
            If Add_New = False Then Button2.Text = "Save Changes"
        End If
    End Sub

    Private Sub TextBox9_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox9.KeyDown
        'For Some reason, Autocorrect keeps replacing the "/" in the output for this textbox. If
        'this is left unchecked it will corrupt the load values when trying to convert tables with "/"
        'in the load value for the columns.
        If e.KeyCode = Keys.Oemplus Then e.SuppressKeyPress = True
    End Sub

#End Region

End Class
