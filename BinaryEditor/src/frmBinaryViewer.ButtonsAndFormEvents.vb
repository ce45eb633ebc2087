' Handles the buttons, grid, tree, text boxes and form lifecycle events of the binary viewer,
' where a loaded binary is shown in a 16-column grid and named tables are defined by a hex start
' offset, element size and row and column counts. Button2 and Button8 switch the table editor
' between viewing, adding and editing by reading and rewriting their own captions. The Add_New and
' Edit_Table flags decide whether a grid double-click picks a start offset or opens the table
' under the cell. Opening a table passes its name through GetCalInfoIndex, then
' Listbox_Index_Changed, then Convert_Data, in that order. Pairs of text boxes are kept equal in
' both directions by TextChanged handlers, and closing goes through a two-pass FormClosing guard.
Imports System.IO
Imports System.Drawing.Drawing2D
Imports readINI.ReadINI
Partial Public Class frmBinaryViewer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read once by the Load handler, which loads a binary file when this is True and then clears
    ''' it, so it must be set before the form is shown.
    ''' </summary>
    Public Load_New_Binary As Boolean
    ''' <summary>
    ''' Path of the CSV file that Button14 appends to; once chosen it is reused, so later exports go
    ''' to the same file without asking again.
    ''' </summary>
    Public ExportFileName As String
    ''' <summary>
    ''' When True, saving a table copies ComboBox3's text into TextBox2; adding a table and starting
    ''' an edit both reset it to False.
    ''' </summary>
    Private TypedUnitName As Boolean
    ''' <summary>
    ''' Lets FormClosing tell the first close request, which it cancels and reissues through
    ''' Close_Form, from the second, which it lets through.
    ''' </summary>
    Private Form_Closing As Boolean
    ''' <summary>
    ''' Set by key or mouse activity in TextBox9 or TextBox10 while a table is being edited.
    ''' </summary>
    Private Text_Changed As Boolean
    ''' <summary>
    ''' True while an existing table is being edited; together with Add_New it makes a grid
    ''' double-click choose the start offset instead of opening a table.
    ''' </summary>
    Private Edit_Table As Boolean
    ''' <summary>
    ''' Path of the configuration file chosen through Button10 and reused by Button11; empty until
    ''' Button10 has picked one.
    ''' </summary>
    Private ini_path As String = ""

    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents GoToToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' TextBox11 to TextBox16 are kept equal to TextBox7, TextBox6, TextBox4, TextBox3, TextBox2
    ''' and TextBox1 in turn by the paired TextChanged handlers below.
    ''' </summary>
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents lblIndex As System.Windows.Forms.Label
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Activity in TextBox9 or TextBox10 during an edit flags the change and, unless a new table is
    ''' being added, turns Button2 into its Save Changes mode; the mouse-up handlers repeat this so
    ''' changes made with the mouse count as well.
    ''' </summary>
    Private Sub TextBox9_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox9.KeyUp
        If Edit_Table Then
            Me.Text_Changed = True
            If Add_New = False Then
                Me.Button2.Text = "Save Changes"
            End If
        End If
    End Sub

    Private Sub TextBox9_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox9.MouseUp
        If Edit_Table Then
            Me.Text_Changed = True
            If Add_New = False Then
                Me.Button2.Text = "Save Changes"
            End If
        End If
    End Sub

    Private Sub TextBox10_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox10.KeyUp
        If Edit_Table Then
            Me.Text_Changed = True
            If Add_New = False Then
                Me.Button2.Text = "Save Changes"
            End If
        End If
    End Sub

    Private Sub TextBox10_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox10.MouseUp
        If Edit_Table Then
            Me.Text_Changed = True
            If Add_New = False Then
                Me.Button2.Text = "Save Changes"
            End If
        End If
    End Sub


    ''' <summary>
    ''' Runs three stages guarded by one Cancel flag: offer to save pending dataset changes, make
    ''' sure a database location is known, then load the binary; any stage can stop the ones after
    ''' it.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Cancel As Boolean
        Cancel = False
        If Not dsTableData Is Nothing Then
            If dsTableData.HasChanges Then
                'Save
                If MessageBox.Show("Do you want to save your changes to the database?", "Save Changes", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    ' A True result from UpdateDataset is handled here as a failed save, after
                    ' which the user may still go on with the load or stop it.
                    If UpdateDataset(dsTableData, DatabaseLocation) Then
                        If MessageBox.Show("There was an error saving to the database." & vbNewLine & "You should restart the program before opening another binary file" & vbNewLine & vbNewLine & "Do you still want to open the other binary file?", "Error", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                            Cancel = True
                        End If
                    End If
                End If
            End If
        End If
        If Not Cancel Then
            If DatabaseLocation = "" Then
                If MessageBox.Show("Database not found..." & vbNewLine & vbNewLine & "Would you like to locate it now?", "Database Error", MessageBoxButtons.YesNo, MessageBoxIcon.Stop) = Windows.Forms.DialogResult.Yes Then
                    ' The options dialog is modal; DatabaseLocation is checked again afterwards
                    ' because the user may close it without choosing a database.
                    Dim options As New diaOptions
                    options.ShowDialog()
                    options.Refresh()
                    If DatabaseLocation = "" Then
                        Cancel = True
                    End If
                Else
                    Cancel = True
                End If
            End If
        End If
        If Not Cancel Then
            ' Saving with a CRC and sort ordering are enabled only once a binary has loaded
            ' successfully.
            If Load_Binary_File(False) Then
                Button12.Enabled = True
                EnableSortOrder = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Button2's caption selects the action: "Save Table" saves a new table's configuration, "Add"
    ''' or "Add Table" starts a new one, and "Save Changes" saves edits to the current one. The
    ''' lines before the branch reset the editor buttons and clear the red start offset highlight in
    ''' every case.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Button8.Enabled = True
        Button17.Enabled = False
        Button18.Enabled = True
        Me.ComboBox3.Enabled = True
        Button17.Text = "Copy"
        Button17.BackColor = Button8.BackColor
        TextBox1.ForeColor = Color.Black
        TextBox16.ForeColor = Color.Black
        If Button2.Text = "Save Table" Then
            ' A False result leaves the add in progress; the user either abandons it, which clicks
            ' Button8 while its caption is still Cancel and so runs its cancel branch, or is sent
            ' back to the table name box.
            If Save_Table_Config() = True Then
                If TypedUnitName Then
                    TextBox2.Text = Me.ComboBox3.Text
                End If
                Button17.Enabled = True
                Button18.Enabled = False
                Me.ComboBox3.Enabled = False
                Button8.Text = "Edit"
                TextBox5.ReadOnly = True
                If CheckBox2.Checked Then
                    ColorSelectedTable(True)
                End If
            ElseIf MessageBox.Show("Do you want to cancel adding this new table?", "Cabcel", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Button8.PerformClick()
            Else
                TextBox5.SelectAll()
                TextBox5.Focus()
            End If
        ElseIf Button2.Text = "Add" Or Button2.Text = "Add Table" Then
            TypedUnitName = False
            TextBox5.ReadOnly = False
            Add_New_Table()
            ' A new table starts with the export box ticked or not according to
            ' SetOKToExportForNewRecords.
            If SetOKToExportForNewRecords Then
                CheckBox3.Checked = True
            Else
                CheckBox3.Checked = False
            End If
            Button8.Enabled = True
            Button8.Text = "Cancel"
            Button17.Enabled = False
            Button18.Enabled = True
            Me.ComboBox3.Enabled = True

        ElseIf Button2.Text = "Save Changes" Then
            If TypedUnitName Then
                TextBox2.Text = Me.ComboBox3.Text
            End If

            Button17.Enabled = True
            Button18.Enabled = False
            Me.ComboBox3.Enabled = False
            Button8.Text = "Edit"
            TextBox5.ReadOnly = True
            ' The editor is locked back into view mode before Save_Table_Changes runs; the
            ' recolouring afterwards passes OverRideColor True, so cyan is used with no colour
            ' dialog.
            Save_Table_Changes()
            If CheckBox2.Checked Then
                ColorSelectedTable(True)
            End If
        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Mark_Tables()

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Import_Tables()
        Label11.Visible = False
    End Sub

    ''' <summary>
    ''' Ticks every entry of CheckedListBox1; Button6 clears them all the same way.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim i As Integer
        For i = 0 To CheckedListBox1.Items.Count - 1
            CheckedListBox1.SetItemChecked(i, True)
        Next
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim i As Integer
        For i = 0 To CheckedListBox1.Items.Count - 1
            CheckedListBox1.SetItemChecked(i, False)
        Next
    End Sub

    ''' <summary>
    ''' Warning1 is cleared for the whole config load and set again afterwards, whether or not a
    ''' file was chosen.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Warning1 = False
        Dim OFD As New OpenFileDialog
        OFD.Filter = "Config files (*.ini)|*.ini|All files (*.*)|*.*"
        OFD.InitialDirectory = Default_Config_Path

        OFD.ShowDialog()
        If OFD.FileName = "" Then
            'Do nothing
        Else
            LoadConfig(OFD.FileName)
            ' Writes the Default_Config_Path value as it stands after LoadConfig into options.ini
            ' in the program folder, under Paths.
            readINI.ReadINI.writeINI(Application.StartupPath & "\options.ini", "Paths", "Default_Config_Path", Default_Config_Path)
        End If
        Warning1 = True
    End Sub

    ''' <summary>
    ''' Toggles between starting an edit and cancelling an add or edit, chosen by Button8's own
    ''' caption.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        If Button8.Text = "Edit" Then
            'Editing Table Config
            TextBox5.ReadOnly = False
            Button18.Enabled = True
            Me.ComboBox3.Enabled = True
            TypedUnitName = False
            Edit_Table = True
            TextBox1.Focus()
            Button8.Text = "Cancel"
            Button2.Text = "Save Changes"
            ' Delete is offered only when lblIndex holds a positive number; Val turns a blank or
            ' non-numeric label into 0, so such tables keep Copy.
            If Val(lblIndex.Text) > 0 Then
                Button17.Text = "Delete"
                Button17.BackColor = Color.Red
            End If
        Else
            ' Cancelling restores view mode and clears Add_New and Edit_Table, so a grid
            ' double-click goes back to opening tables, and Button2 returns to Add.
            Button8.Enabled = True
            Button8.Text = "Edit"
            Button17.Text = "Copy"
            Button17.Enabled = True
            Button17.BackColor = Button8.BackColor
            Button18.Enabled = False
            Me.ComboBox3.Enabled = False
            TextBox5.ReadOnly = True
            Button2.Text = "Add"
            Edit_Table = False
            Add_New = False
            TextBox1.ForeColor = Color.Black
            TextBox16.ForeColor = Color.Black
        End If
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' The search text is upper-cased before Perform_Search; the finished message appears even
        ' when nothing was entered.
        Dim searchstring As String = InputBox("Enter a string to search for in the binary file")
        If Not searchstring = "" Then
            Perform_Search(searchstring.ToUpper)
        End If
        MsgBox("Finished Searching...")
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Dim SaveFile As New SaveFileDialog
        SaveFile.Filter = "Configuration Files (*.ini)|*.ini"
        SaveFile.ShowDialog()
        ' An empty file name means the dialog was cancelled. The chosen path is kept in ini_path
        ' so Button11 can reopen the properties of the same file.
        If Not SaveFile.FileName = "" Then
            ini_path = SaveFile.FileName
            Dim tmpCfg_props As New frm_Config_Properties
            tmpCfg_props.ini_Path = SaveFile.FileName
            tmpCfg_props.ShowDialog()
        End If
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ' Opens the properties dialog for the path last picked through Button10, which is empty if
        ' none was picked.
        Dim tmpCfg_props As New frm_Config_Properties
        tmpCfg_props.ini_Path = ini_path
        tmpCfg_props.ShowDialog()
    End Sub

    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
        ' The inequality check stops two mirrored boxes from setting each other back and forth
        ' without end; every mirror handler below relies on it.
        If Not TextBox14.Text = TextBox3.Text Then
            TextBox14.Text = TextBox3.Text
        End If
    End Sub

    ''' <summary>
    ''' The first request is cancelled and reissued through Close_Form after the flag is set, so the
    ''' second pass through this handler lets the form close.
    ''' </summary>
    Private Sub frmBinaryViewer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Form_Closing = False Then
            Form_Closing = True
            e.Cancel = True
            Close_Form()
        End If
    End Sub
    Private Sub Close_Form()
        Form_Closing = True
        Me.Close()
    End Sub
    ''' <summary>
    ''' ViewerOpen is cleared when the window handle is destroyed, pairing with the Load handler
    ''' that sets it.
    ''' </summary>
    Private Sub frmBinaryViewer_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed
        ViewerOpen = False
    End Sub

    Private Sub frmBinaryViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ViewerOpen = True
        ' The starting positions of TextBox6 to TextBox9 are kept in TextBoxLocations slots 0 to
        ' 3.
        TextBoxLocations(0) = TextBox6.Location
        TextBoxLocations(1) = TextBox7.Location
        TextBoxLocations(2) = TextBox8.Location
        TextBoxLocations(3) = TextBox9.Location
        If Load_New_Binary = True Then
            Load_Binary_File(False)
        End If
        Load_New_Binary = False
        ' The category and unit lists are filled after any binary load has run.
        FillCombo1(False)
        FillCombo3()
        If LimitedAccess Then
            Button4.Visible = False
        End If
        ' The unit dropdown is shown unless options.ini holds "False" under Flags,
        ' UseUnitSizeDropdown; a missing key yields the default "False" and so hides it.
        ComboBox3.Visible = sGetINI(Application.StartupPath & "\options.ini", "Flags", "UseUnitSizeDropdown", "False") <> "False"
    End Sub

    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' The grid shows 16 bytes per row, so the byte offset is row times 16 plus column; row 2,
        ' column 3 gives 35.
        CurrentGridPosition = (e.RowIndex * 16) + e.ColumnIndex
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        Dim Calindex As Integer
        Dim CalLoc As Integer
        Dim hexCalLoc As String
        ' In add or edit mode the double-clicked cell becomes the table's start offset, shown in
        ' red; otherwise the cell's tooltip text is used as a table name to open that table, and a
        ' cell with no tooltip does nothing.
        If Add_New Or Edit_Table = True Then
            CalLoc = (e.RowIndex * 16) + e.ColumnIndex
            hexCalLoc = Hex(CalLoc)
            ' Pad to five hex digits so the Go To menu, which needs exactly five, can parse it.
            ' Row &H123 column 4 gives 4660, "1234", then "01234"; offset 255 gives "000FF".
            If hexCalLoc.Length < 5 Then
                hexCalLoc = hexCalLoc.PadLeft(5, "0"c)
            End If
            TextBox1.Text = hexCalLoc
            TextBox1.ForeColor = Color.Red
            TextBox16.ForeColor = Color.Red
        Else
            If DataGridView1.SelectedCells.Item(0).ToolTipText = "" Then
                'Nothing
            Else
                'Get The Index of the selected cell.
                Calindex = GetCalInfoIndex(DataGridView1.SelectedCells.Item(0).ToolTipText)
                CheckedListBox1.SelectedIndex = CheckedListBox1.FindString(DataGridView1.SelectedCells.Item(0).ToolTipText)
                Listbox_Index_Changed(Calindex)
                Convert_Data(Calindex)
            End If
        End If
    End Sub

    Private Sub GoToToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoToToolStripMenuItem.Click
        Dim row, col As Integer
        ' Only a five-digit hex offset is used: the first four digits give the row and the last
        ' one the column, so "01234" selects row 291, column 4.
        If TextBox1.Text.Length = 5 Then
            row = 0
            col = 0
            row = Convert.ToInt32(TextBox1.Text.Substring(0, 4), 16)
            col = Convert.ToInt32(TextBox1.Text.Substring(4, 1), 16)
            Me.DataGridView1.CurrentCell = Me.DataGridView1.Item(col, row)
            ' Rows past 5 scroll so the target has four rows shown above it; earlier rows scroll
            ' to the row itself.
            If row > 5 Then
                Me.DataGridView1.FirstDisplayedScrollingRowIndex = row - 4
            Else
                Me.DataGridView1.FirstDisplayedScrollingRowIndex = row
            End If
        End If
    End Sub


    Private Sub ColorSelectedTableToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorSelectedTableToolStripMenuItem.Click
        ColorSelectedTable()
    End Sub
    ''' <summary>
    ''' Looks up the table named in TextBox5 and colours its cells, doing nothing for an unknown
    ''' name. Cyan is used when CheckBox1 is ticked or OverRideColor is True; otherwise the user
    ''' picks a colour.
    ''' </summary>
    Private Sub ColorSelectedTable(Optional ByVal OverRideColor As Boolean = False)
        Dim rowindex As Integer
        Dim ColorToUse As Color
        rowindex = GetCalInfoIndex(TextBox5.Text)
        If rowindex < 0 Then
            Exit Sub
        End If
        ColorToUse = Color.Cyan
        If CheckBox1.Checked = False And OverRideColor = False Then
            MessageBox.Show("Choose a color to mark the selected Cells.", "Choose Color", MessageBoxButtons.OK, MessageBoxIcon.None)
            ColorDialog1.ShowDialog()
            ColorToUse = ColorDialog1.Color

        End If
        Color_Grid(rowindex, ColorToUse, False)
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        SaveBinaryWithCRC()
    End Sub


    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Dim Calindex As Integer
        ' FindString returns -1 when no list entry starts with the node text, which clears the
        ' list selection.
        CheckedListBox1.SelectedIndex = CheckedListBox1.FindString(TreeView1.SelectedNode.Text)
        Calindex = GetCalInfoIndex(TreeView1.SelectedNode.Text)
        ' A category node names no table.
        If Calindex < 0 Then Exit Sub
        Listbox_Index_Changed(Calindex)
        Convert_Data(Calindex)
        ' The Go To menu item is enabled and relabelled with the selected table's name.
        GoToToolStripMenuItem.Enabled = True
        GoToToolStripMenuItem.Text = TreeView1.SelectedNode.Text
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' pubCategoryList holds a group in column 0 and a subgroup in column 1; rows 0 through
        ' pubCategoryCount inclusive are scanned, and the chosen group's subgroups are listed with
        ' the first selected, or the subgroup box is disabled when there are none.
        Dim t As Integer
        ComboBox2.Items.Clear()
        For t = 0 To pubCategoryCount
            If pubCategoryList(t, 0) = ComboBox1.Text Then
                ComboBox2.Items.Add(pubCategoryList(t, 1))
            End If
        Next
        If ComboBox2.Items.Count > 0 Then
            ComboBox2.SelectedIndex = 0
            ComboBox2.Enabled = True
        Else
            ComboBox2.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Takes a hex offset of any length: the last digit is the column and the rest, divided by 16,
    ''' the row. For "1234", LocalDecimal is 4660, MapDecimal 4656, the column 4 and the row (4660 -
    ''' 4) / 16 = 291. Bad hex or an offset beyond the grid lands in the Catch and its message is
    ''' shown.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button13.Click
        Dim Location As String
        Dim RowIndex, colindex As Integer
        Dim LocalDecimal As Integer
        Dim MapDecimal As Long
        Location = InputBox("Enter the cell to locate", "Go To Cell")
        Location = Location.ToUpper
        If Location = "" Then
            'Do nothing
        Else
            Try
                LocalDecimal = Convert.ToInt32(Location, 16)
                MapDecimal = LocalDecimal - Convert.ToInt32(Location.Substring(Location.Length - 1, 1), 16)
                colindex = LocalDecimal - MapDecimal
                RowIndex = (LocalDecimal - colindex) / 16
                Me.DataGridView1.CurrentCell = Me.DataGridView1.Item(colindex, RowIndex)
                If RowIndex > 5 Then
                    Me.DataGridView1.FirstDisplayedScrollingRowIndex = RowIndex - 4
                Else
                    Me.DataGridView1.FirstDisplayedScrollingRowIndex = RowIndex
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Builds a string by joining the displayed text of tablelength times ElementSize consecutive
    ''' grid cells, starting at the hex offset tablestart and wrapping to the next row after column
    ''' 15; the cell texts are concatenated, not added.
    ''' </summary>
    Public Function GetTableChecksum(ByVal tablestart As String, ByVal tablelength As String, ByVal ElementSize As Integer) As String
        Dim t As Integer
        Dim checksum As String
        Dim row, col As Integer
        Dim startlocation As Integer
        Dim hexcol As String
        checksum = ""
        startlocation = Convert.ToInt32(tablestart, 16)
        Dim MapDecimal As Long
        Dim LocalDecimal As Integer
        Dim hexStringValue As String = ""
        LocalDecimal = Convert.ToInt32(tablestart, 16)
        hexcol = tablestart.Substring(tablestart.Length - 1, 1)
        MapDecimal = Convert.ToInt32(hexcol, 16)
        ' As in Button13, col reduces to the last hex digit and row to the remaining digits; "1FE"
        ' gives col 14 and row 31.
        col = LocalDecimal - (LocalDecimal - MapDecimal)
        row = (LocalDecimal - col) / 16

        ' With tablelength "2" and ElementSize 2 the loop reads four cells: from "1FE" these are
        ' row 31 columns 14 and 15, then row 32 columns 0 and 1.
        For t = 0 To (CDbl(tablelength) * ElementSize) - 1
            checksum = checksum & (DataGridView1.Item(col, row).Value.ToString)
            col = col + 1
            If col = 16 Then
                col = 0
                row = row + 1
            End If
        Next
        Return checksum

    End Function

    ''' <summary>
    ''' Appends one comma-separated line per table to the CSV file; the True argument to
    ''' StreamWriter opens it for appending, creating it only when it is absent.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        'Get A filename to save as
        Dim strLine As String
        If ExportFileName = "" Then
            Dim SaveCSV As New SaveFileDialog
            SaveCSV.Filter = "*.csv|*.csv"
            SaveCSV.ShowDialog()
            If SaveCSV.FileName = "" Then
                Exit Sub
            End If
            ExportFileName = SaveCSV.FileName
        End If

        Dim objStreamWriter As StreamWriter
        objStreamWriter = New StreamWriter(ExportFileName, True)
        strLine = ""
        strLine = TextBox5.Text + "," ' Table Name
        ' "000" plus the five-digit start offset gives an eight-digit location, so "01234" becomes
        ' "00001234".
        strLine = strLine + "000" + TextBox1.Text + "," 'Start Location in Mapfile.
        strLine = strLine + TextBox10.Text + "," ' Table Comment
        strLine = strLine + ComboBox1.Text + "," 'Category Group
        strLine = strLine + ComboBox2.Text + "," 'Category Subgroup
        ' Unused fields are written as a single space so every value keeps its column position;
        ' the line ends with a trailing comma after the data size.
        strLine = strLine + " ," ' Sort Order
        strLine = strLine + " ," ' Calibration Identification Information
        strLine = strLine + " ," 'Calibration Verification Method
        strLine = strLine + TextBox4.Text + "," 'Conversion Factor
        strLine = strLine + " ," ' Conversion Offset
        strLine = strLine + TextBox6.Text + "," 'Number of Columns
        strLine = strLine + " ,"
        strLine = strLine + TextBox7.Text + "," ' Number of Rows
        strLine = strLine + " ,"
        strLine = strLine + " ,"
        strLine = strLine + TextBox3.Text + "," ' Data Size.
        objStreamWriter.WriteLine(strLine)
        objStreamWriter.Close()

    End Sub

    ''' <summary>
    ''' Reopens the table named in TextBox5 to refresh its decoded view; nothing happens while the
    ''' list holds no tables.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        Dim CalIndex As Integer
        If CheckedListBox1.Items.Count > 0 Then
            CalIndex = GetCalInfoIndex(TextBox5.Text)
            Listbox_Index_Changed(CalIndex)
            Convert_Data(CalIndex)
        End If
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        If Not TextBox16.Text = TextBox1.Text Then
            TextBox16.Text = TextBox1.Text
        End If
        ' While CheckBox6 is ticked, every change of the start offset also puts its eight-digit
        ' form on the clipboard.
        If CheckBox6.Checked Then
            Clipboard.SetDataObject("000" & TextBox1.Text)
        End If
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        If Not TextBox15.Text = TextBox2.Text Then
            TextBox15.Text = TextBox2.Text
        End If
        ' The unit dropdown always follows TextBox2, so edits in TextBox15 reach it through
        ' TextBox2 as well.
        ComboBox3.Text = TextBox2.Text
    End Sub

    Private Sub TextBox4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged
        If Not TextBox13.Text = TextBox4.Text Then
            TextBox13.Text = TextBox4.Text
        End If
    End Sub

    Private Sub TextBox6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox6.TextChanged
        If Not TextBox12.Text = TextBox6.Text Then
            TextBox12.Text = TextBox6.Text
        End If
    End Sub

    Private Sub TextBox7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox7.TextChanged
        If Not TextBox11.Text = TextBox7.Text Then
            TextBox11.Text = TextBox7.Text
        End If
    End Sub

    Private Sub TextBox16_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox16.TextChanged
        If Not TextBox1.Text = TextBox16.Text Then
            TextBox1.Text = TextBox16.Text
        End If
    End Sub

    Private Sub TextBox15_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox15.TextChanged
        If Not TextBox2.Text = TextBox15.Text Then
            TextBox2.Text = TextBox15.Text
        End If
    End Sub

    Private Sub TextBox14_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox14.TextChanged
        If Not TextBox3.Text = TextBox14.Text Then
            TextBox3.Text = TextBox14.Text
        End If
    End Sub

    Private Sub TextBox13_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox13.TextChanged
        If Not TextBox4.Text = TextBox13.Text Then
            TextBox4.Text = TextBox13.Text
        End If
    End Sub

    Private Sub TextBox12_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox12.TextChanged
        If Not TextBox6.Text = TextBox12.Text Then
            TextBox6.Text = TextBox12.Text
        End If
    End Sub

    Private Sub TextBox11_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox11.TextChanged
        If Not TextBox7.Text = TextBox11.Text Then
            TextBox7.Text = TextBox11.Text
        End If
    End Sub

    ''' <summary>
    ''' Uncolours the table named in TextBox5, but only while a list entry is selected.
    ''' </summary>
    Private Sub UncolorSelectedTableToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UncolorSelectedTableToolStripMenuItem.Click
        Dim I As Integer
        Dim cellIndex As Integer
        cellIndex = -1
        If CheckedListBox1.SelectedIndex < 0 Then
            Exit Sub
        End If
        ' Scans CalInfo slots 0 to 5000, matching the name in column 0; the first match wins.
        For I = 0 To 5000
            If CalInfo(I, 0) = TextBox5.Text Then
                cellIndex = I
                Exit For
            End If
        Next
        ' True and white are passed to remove the table's colouring. A name that is not stored
        ' uncolours nothing.
        If cellIndex >= 0 Then Color_Grid(cellIndex, Color.White, True)
    End Sub

    ''' <summary>
    ''' Deletes or copies according to the caption, which Button8 sets to Delete when editing a
    ''' table with a positive index.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        'IF button text = delete then delete the current table from the database
        If Button17.Text = "Delete" Then
            If MessageBox.Show("Are you sure you want to delete this table?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                DeleteTable()
            End If
        Else
            CopyTableToOutput()
        End If


    End Sub
    ''' <summary>
    ''' On a successful delete the dataset for Current_MAP_Number and the table list are reloaded;
    ''' the editor returns to view mode either way, with Button2 reading Add Table.
    ''' </summary>
    Private Sub DeleteTable()
        If DeleteTableFromDatabase(Val(lblIndex.Text)) = True Then
            FillDataset(Current_MAP_Number, True)
            LoadListBox()
        End If

        Button8.Enabled = True
        Button17.Enabled = True
        Button18.Enabled = False
        Button8.Text = "Edit"
        Button17.Text = "Copy"
        Button17.BackColor = Button8.BackColor
        Button2.Text = "Add Table"
        Add_New = False
        Edit_Table = False
        TextBox5.ReadOnly = True
        TextBox1.ForeColor = Color.Black
        TextBox16.ForeColor = Color.Black
    End Sub
    ''' <summary>
    ''' Fills the editor from the CopiedTable section of an INI file, PathToTempFile or, when that
    ''' is empty, CopiedTable.tmp in the program folder; missing keys leave the fields blank.
    ''' </summary>
    Private Sub PasteTableFromOutput()
        Dim pathtofile As String
        If PathToTempFile = "" Then
            pathtofile = Application.StartupPath & "\CopiedTable.tmp"
        Else
            pathtofile = PathToTempFile
        End If
        TextBox1.Text = sGetINI(pathtofile, "CopiedTable", "Start_Position", "")
        TextBox2.Text = sGetINI(pathtofile, "CopiedTable", "Units", "")
        TextBox3.Text = sGetINI(pathtofile, "CopiedTable", "Element_Size", "")
        TextBox4.Text = sGetINI(pathtofile, "CopiedTable", "Factor", "")
        TextBox5.Text = sGetINI(pathtofile, "CopiedTable", "Table_Name", "")
        TextBox6.Text = sGetINI(pathtofile, "CopiedTable", "Column_Count", "")
        TextBox7.Text = sGetINI(pathtofile, "CopiedTable", "Row_Count", "")
        TextBox8.Text = sGetINI(pathtofile, "CopiedTable", "Column_Headers", "")
        TextBox9.Text = sGetINI(pathtofile, "CopiedTable", "Row_Headers", "")
        TextBox10.Text = sGetINI(pathtofile, "CopiedTable", "Table_Description", "")
        ComboBox1.Text = sGetINI(pathtofile, "CopiedTable", "Category", "")
        ComboBox2.Text = sGetINI(pathtofile, "CopiedTable", "SubCategory", "")
        ' Each flag defaults to "no" when absent; only the exact value "no" unticks its box, and
        ' any other value ticks it.
        If sGetINI(pathtofile, "CopiedTable", "OK_To_Export", "no") = "no" Then
            CheckBox3.Checked = False
        Else
            CheckBox3.Checked = True
        End If
        If sGetINI(pathtofile, "CopiedTable", "Allow_Negatives", "no") = "no" Then
            CheckBox4.Checked = False
        Else
            CheckBox4.Checked = True
        End If
        If sGetINI(pathtofile, "CopiedTable", "DisplayWholeNumbers", "no") = "no" Then
            CheckBox5.Checked = False
        Else
            CheckBox5.Checked = True
        End If
    End Sub

End Class
