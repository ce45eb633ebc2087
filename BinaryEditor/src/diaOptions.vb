''' <summary>
''' Options dialog that loads the application settings from options.ini into its controls and, on
''' OK, writes them back and refreshes several shared variables. Load picks the section that holds
''' the database keys from the Flags/INIStructureUpdated value. When that flag is not set, Load
''' reads those keys from Paths and marks the file for a rebuild, and SaveSettings then deletes the
''' old file once and writes the keys under DataBase. The factor list is stored as FactorCount plus
''' numbered keys starting at 1, and the double-click and add handlers edit it in memory through
''' frmEditMultiplier. Cancel writes nothing, so every edit lives only in the controls until OK.
''' </summary>
Public Class diaOptions

    ''' <summary>
    ''' Set True by any sort radio button's CheckedChanged handler and never reset inside the
    ''' dialog; SaveSettings passes it on by setting the shared ResetListbox flag.
    ''' </summary>
    Dim SortOrderChanged As Boolean = False
    ''' <summary>
    ''' Set by Load when the INI still uses the old layout; tells SaveSettings to delete options.ini
    ''' before rewriting it, so the old Paths database keys are dropped.
    ''' </summary>
    Dim ResetINI As Boolean = False

    Private Sub SaveSettings()
        ' Saves the settings that were changed on the dialog

        If ResetINI Then
            ' Deleting first means the rebuilt file holds only the keys this method writes next;
            ' any other keys that were in the file are gone.
            If IO.File.Exists(Application.StartupPath & "\options.ini") Then
                IO.File.Delete(Application.StartupPath & "\options.ini")
                ResetINI = False
            End If
            ' With this flag set, the next Load reads the database keys from the DataBase
            ' section and no longer from Paths. A new file needs it too.
            readINI.ReadINI.writeINI(Application.StartupPath & "\options.ini", "Flags", "INIStructureUpdated", True)
        End If


        ' Writes go to StartupPath\options.ini, while Load reads several keys through OptionsPath.
        readINI.ReadINI.writeINI(Application.StartupPath & "\options.ini", "Paths", "Default_Binary_Path", TextBox1.Text)
        Default_Binary_Path = TextBox1.Text
        readINI.ReadINI.writeINI(Application.StartupPath & "\options.ini", "Paths", "Default_Config_Path", TextBox2.Text)
        Default_Config_Path = TextBox2.Text

        ' When the session-only box is checked and the file was just deleted above, no
        ' DatabaseLocation key is written at all, so the next Load falls back to the startup
        ' folder.
        If CheckBox5.Checked = False Then
            ' We are overwriting the previous location from last session so update...
            ' otherwise we just the previous section of code to set the new location that
            ' was just created
            readINI.ReadINI.writeINI(Application.StartupPath & "\options.ini", "DataBase", "DatabaseLocation", TextBox4.Text)
        End If

        If CheckBox6.Checked = True Then
            readINI.ReadINI.writeINI(Application.StartupPath & "\options.ini", "DataBase", "CompactOnExit", True)
        Else
            readINI.ReadINI.writeINI(Application.StartupPath & "\options.ini", "DataBase", "CompactOnExit", False)
        End If

        If CheckBox7.Checked = True Then
            readINI.ReadINI.writeINI(Application.StartupPath & "\options.ini", "DataBase", "DontAsk", True)
        Else
            readINI.ReadINI.writeINI(Application.StartupPath & "\options.ini", "DataBase", "DontAsk", False)
        End If
        readINI.ReadINI.writeINI(Application.StartupPath & "\options.ini", "DataBase", "UseDatabaseWhenAvailable", CheckBox2.Checked)
        readINI.ReadINI.writeINI(Application.StartupPath & "\options.ini", "DataBase", "GetMapDataFromDB", CheckBox3.Checked)
        readINI.ReadINI.writeINI(Application.StartupPath & "\options.ini", "DataBase", "DoNotVerifyFields", CheckBox4.Checked)

        ' MaxCount is saved as typed, with no check that it is a number.
        readINI.ReadINI.writeINI(Application.StartupPath & "\options.ini", "Last_File_Locations", "MaxCount", TextBox3.Text)
        ' FactorCount is written alongside the numbered keys, and Load reads only keys 1 to
        ' FactorCount. Shrinking the list from 5 to 3 leaves keys 4 and 5 in the file, but they
        ' are never read.
        readINI.ReadINI.writeINI(Application.StartupPath & "\options.ini", "FactorList", "FactorCount", ListBox1.Items.Count)
        readINI.ReadINI.writeINI(Application.StartupPath & "\options.ini", "ListBoxOptions", "SortListBox", CheckBox1.Checked.ToString)

        ' If no radio button is checked, SortType is not written and the value already in the file
        ' stays.
        If RadioButton1.Checked = True Then
            readINI.ReadINI.writeINI(Application.StartupPath & "\options.ini", "ListBoxOptions", "SortType", "TableName")
        ElseIf RadioButton2.Checked = True Then
            readINI.ReadINI.writeINI(Application.StartupPath & "\options.ini", "ListBoxOptions", "SortType", "StartPosition")
        ElseIf RadioButton3.Checked = True Then
            readINI.ReadINI.writeINI(Application.StartupPath & "\options.ini", "ListBoxOptions", "SortType", "Index")
        ElseIf RadioButton4.Checked = True Then
            readINI.ReadINI.writeINI(Application.StartupPath & "\options.ini", "ListBoxOptions", "SortType", "LastModified")
        End If

        If CheckBox8.Checked = True Then
            readINI.ReadINI.writeINI(Application.StartupPath & "\options.ini", "DataBase", "SetOKToExportForNewRecords", True)
        Else
            readINI.ReadINI.writeINI(Application.StartupPath & "\options.ini", "DataBase", "SetOKToExportForNewRecords", False)
        End If

        If CheckBox9.Checked = True Then
            readINI.ReadINI.writeINI(Application.StartupPath & "\options.ini", "Flags", "SwapRowsAndColumns", True)
        Else
            readINI.ReadINI.writeINI(Application.StartupPath & "\options.ini", "Flags", "SwapRowsAndColumns", False)
        End If
        If CheckBox10.Checked = True Then
            readINI.ReadINI.writeINI(Application.StartupPath & "\options.ini", "Flags", "UseUnitSizeDropdown", True)
        Else
            readINI.ReadINI.writeINI(Application.StartupPath & "\options.ini", "Flags", "UseUnitSizeDropdown", False)
        End If

        ' The sort flag is also pushed straight to the shared variable; the factor list is written
        ' next.
        SortCheckedListBox1 = CheckBox1.Checked

        Dim i As Integer = 0
        For i = 0 To ListBox1.Items.Count - 1
            readINI.ReadINI.writeINI(Application.StartupPath & "\options.ini", "FactorList", (i + 1).ToString, ListBox1.Items(i).ToString)
        Next
        ' Reload the defaults at this point
        Load_Defaults()
        If CheckBox5.Checked Then
            ' Using the database just for this session only so set it again
            ' It was set by the called Sub above...
            DatabaseLocation = TextBox4.Text
        End If

        ' Only a True is passed on, so this never clears a ResetListbox that is already set.
        If SortOrderChanged Then
            ResetListbox = True
        End If

    End Sub

    ''' <summary>
    ''' SaveSettings runs before DialogResult is set, so the caller sees OK only after the file and
    ''' shared variables are updated.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' The OK Button was clicked so close the dialog and save the settings.
        SaveSettings()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Nothing is written and the shared variables stay as they were; all edits made in the dialog
    ''' are discarded.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' The Cancel Button was clicked, so just close the dialog (faster that way)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub diaOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim Flist As Integer
        Dim Scount As Integer
        Dim tmpStr As String
        ' Decides which section holds the database keys. False, which is also the default when the
        ' key is missing, means the old layout with those keys under Paths.
        Dim INI_Structure_Updated As Boolean = readINI.ReadINI.sGetINI(OptionsPath, "Flags", "INIStructureUpdated", False)

        TextBox1.Text = readINI.ReadINI.sGetINI(Application.StartupPath & "\options.ini", "Paths", "Default_Binary_Path", "")
        TextBox2.Text = readINI.ReadINI.sGetINI(Application.StartupPath & "\options.ini", "Paths", "Default_Config_Path", "")
        TextBox3.Text = readINI.ReadINI.sGetINI(Application.StartupPath & "\options.ini", "Last_File_Locations", "MaxCount", "5")

        ' Old layout: read the database keys from Paths, except DoNotVerifyFields, which comes
        ' from DataBase in both layouts. ResetINI makes the next save rebuild the file in the new
        ' layout.
        If INI_Structure_Updated = False Then
            TextBox4.Text = readINI.ReadINI.sGetINI(OptionsPath, "Paths", "DatabaseLocation", Application.StartupPath)
            CheckBox2.Checked = readINI.ReadINI.sGetINI(OptionsPath, "Paths", "UseDatabaseWhenAvailable", "False")
            CheckBox3.Checked = readINI.ReadINI.sGetINI(OptionsPath, "Paths", "GetMapDataFromDB", "False")
            CheckBox4.Checked = readINI.ReadINI.sGetINI(OptionsPath, "DataBase", "DoNotVerifyFields", "False")
            ResetINI = True
        Else
            TextBox4.Text = readINI.ReadINI.sGetINI(OptionsPath, "DataBase", "DatabaseLocation", Application.StartupPath)
            CheckBox2.Checked = readINI.ReadINI.sGetINI(OptionsPath, "DataBase", "UseDatabaseWhenAvailable", "False")
            CheckBox3.Checked = readINI.ReadINI.sGetINI(OptionsPath, "DataBase", "GetMapDataFromDB", "False")
            CheckBox4.Checked = readINI.ReadINI.sGetINI(OptionsPath, "DataBase", "DoNotVerifyFields", "False")
        End If


        ' CheckBox3 is usable only when CheckBox2 is on; CheckBox2_CheckedChanged keeps this in
        ' step for later clicks.
        If CheckBox2.Checked Then
            CheckBox3.Enabled = True
        Else
            CheckBox3.Enabled = False
        End If

        CheckBox2.Checked = readINI.ReadINI.sGetINI(OptionsPath, If(INI_Structure_Updated, "DataBase", "Paths"), "UseDatabaseWhenAvailable", "False")
        CheckBox6.Checked = readINI.ReadINI.sGetINI(OptionsPath, "DataBase", "CompactOnExit", "False")
        CheckBox7.Checked = readINI.ReadINI.sGetINI(OptionsPath, "DataBase", "DontAsk", "False")


        CheckBox8.Checked = readINI.ReadINI.sGetINI(OptionsPath, "DataBase", "SetOKToExportForNewRecords", "False")

        ' This box comes from the shared SwapRowsAndColumns variable, not from the file, though
        ' SaveSettings writes it to Flags.
        CheckBox9.Checked = SwapRowsAndColumns

        CheckBox10.Checked = readINI.ReadINI.sGetINI(Application.StartupPath & "\options.ini", "Flags", "UseUnitSizeDropdown", "False")


        ' A missing SortListBox defaults to True. Changing Checked fires CheckBox1_CheckedChanged,
        ' which enables or disables the sort radio buttons.
        CheckBox1.Checked = readINI.ReadINI.sGetINI(Application.StartupPath & "\options.ini", "ListBoxOptions", "SortListBox", True)

        ' An empty or unrecognised SortType checks none of the buttons, leaving them as the
        ' designer set them.
        If readINI.ReadINI.sGetINI(Application.StartupPath & "\options.ini", "ListBoxOptions", "SortType", "") = "TableName" Then
            RadioButton1.Checked = True
        ElseIf readINI.ReadINI.sGetINI(Application.StartupPath & "\options.ini", "ListBoxOptions", "SortType", "") = "StartPosition" Then
            RadioButton2.Checked = True
        ElseIf readINI.ReadINI.sGetINI(Application.StartupPath & "\options.ini", "ListBoxOptions", "SortType", "") = "Index" Then
            RadioButton3.Checked = True
        ElseIf readINI.ReadINI.sGetINI(Application.StartupPath & "\options.ini", "ListBoxOptions", "SortType", "") = "LastModified" Then
            RadioButton4.Checked = True
        End If


        ' A missing FactorCount gives 0, and the loop below does not run.
        Flist = readINI.ReadINI.sGetINI(Application.StartupPath & "\options.ini", "FactorList", "FactorCount", 0)
        Scount = 0

        ' Reads keys 1 through FactorCount. Blank or missing entries are skipped.
        For Scount = 0 To Flist - 1
            ' For example, keys 1="2", 2="" and 3="4" with FactorCount 3 give two items; the next
            ' save writes FactorCount 2 with keys 1 and 2, which closes the gap.
            tmpStr = readINI.ReadINI.sGetINI(Application.StartupPath & "\options.ini", "FactorList", (Scount + 1).ToString, "")
            If tmpStr <> "" Then
                ListBox1.Items.Add(tmpStr)
            End If
        Next

    End Sub

    Private Sub ListBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.DoubleClick
        Dim dEditDlg As frmEditMultiplier

        ' A double-click with nothing selected leaves SelectedIndex at -1, and Items(-1) would
        ' throw.
        If ListBox1.SelectedIndex < 0 Then Exit Sub

        dEditDlg = New frmEditMultiplier
        ' The dialog starts from the number at the front of the selected entry, so "1.5" gives
        ' 1.5.
        dEditDlg.sFactor = Val(ListBox1.Items(ListBox1.SelectedIndex).ToString)
        dEditDlg.ShowDialog()
        dEditDlg.Dispose()
        ' The factor is the number at the start of the entered text, so text with no number gives 0.
        dEditDlg.sFactor = Val(dEditDlg.sFactor)

        ' A result of 0 keeps the old entry, so an entry can't be changed to 0 or to non-numeric
        ' text here.
        If dEditDlg.sFactor <> 0 Then
            ListBox1.Items(ListBox1.SelectedIndex) = dEditDlg.sFactor.ToString
        End If
    End Sub


    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim dEditDlg As frmEditMultiplier

        dEditDlg = New frmEditMultiplier
        dEditDlg.Text = "Add Multiplier/Factor"
        ' Starting at 0 means that if the dialog leaves sFactor untouched, nothing is added, since
        ' only non-zero results are added.
        dEditDlg.sFactor = 0
        dEditDlg.ShowDialog()
        dEditDlg.Dispose()
        dEditDlg.sFactor = Val(dEditDlg.sFactor)

        If dEditDlg.sFactor <> 0 Then
            ' New factors go to the end of the list, and their order here becomes the numbered key
            ' order on save.
            ListBox1.Items.Add(dEditDlg.sFactor.ToString)
        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Browse for the default directory for the binary files.
        Dim fb As New FolderBrowserDialog


        fb.RootFolder = Environment.SpecialFolder.MyComputer
        fb.Description = "Select the folder to use by default for loading binary files"

        ' The dialog result is not checked; a non-empty SelectedPath alone decides whether the
        ' text box changes.
        fb.ShowDialog()

        ' If the path is empty then no folder was selected.
        If fb.SelectedPath <> "" Then TextBox1.Text = fb.SelectedPath

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Set the default directory for the calibrations
        Dim fb As New FolderBrowserDialog

        fb.RootFolder = Environment.SpecialFolder.MyComputer
        fb.Description = "Select the folder to use by default for storing calibration files"

        ' As in Button2_Click, only a non-empty SelectedPath updates the text box.
        fb.ShowDialog()

        ' If the path is empty then no folder was selected.
        If fb.SelectedPath <> "" Then TextBox2.Text = fb.SelectedPath

    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' This turns on/off the sort options.
        RadioButton1.Enabled = CheckBox1.Checked
        RadioButton2.Enabled = CheckBox1.Checked
        RadioButton3.Enabled = CheckBox1.Checked
        RadioButton4.Enabled = CheckBox1.Checked
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        SetDatabasepath()
    End Sub
    ''' <summary>
    ''' Public, so it can be called from outside the dialog. It only fills TextBox4, and the path
    ''' reaches the file only when OK saves with CheckBox5 clear.
    ''' </summary>
    Public Sub SetDatabasepath()
        Dim ofd As New OpenFileDialog
        With ofd
            ' Only .mdb files are offered, and browsing starts in the program folder.
            .Filter = "Access database (*.mdb)|*.mdb"
            .Title = "Select Access Database"
            .InitialDirectory = Application.StartupPath
            ' A cancelled dialog keeps the location already shown.
            If .ShowDialog() = DialogResult.OK Then TextBox4.Text = .FileName
        End With
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        ' CheckBox3 is disabled, not cleared, so its checked state is still saved while CheckBox2
        ' is off.
        If CheckBox2.Checked Then
            CheckBox3.Enabled = True
        Else
            CheckBox3.Enabled = False
        End If
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        ' This fires both for the button turned on and for the one turned off; either event sets
        ' the flag.
        SortOrderChanged = True
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        SortOrderChanged = True
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        SortOrderChanged = True
    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        SortOrderChanged = True
    End Sub

    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged

    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged

    End Sub
End Class
