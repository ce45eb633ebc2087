' Adds the main window's menu handlers, mostly under Tools. Most handlers follow one pattern: ask
' the user for files or a choice through dialogs and message boxes, then hand off to a shared
' routine or open an MDI child window. The INI utilities read and write keys through
' readINI.ReadINI, walking the numbered table sections up to the Main section's Table_Count. The
' handlers share module-level state with the rest of the editor. This includes DatabaseLocation,
' Current_BIN_OSID, dsTableData, DisableChecksumChecking, TestFiles_ListDetails and the clipboard
' flags, which several handlers set right before calling the routine that reads them. A few
' handlers have empty bodies and do nothing when their item is clicked.
Partial Public Class MDIParent1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hides three menu items when LimitedAccess is set; nothing in this method makes them visible
    ''' again, so with LimitedAccess false they keep whatever visibility they already had.
    ''' </summary>
    Private Sub SetLimitedAccess()
        If LimitedAccess Then
            Me.ExportCalFileWithoutDHPTablesToolStripMenuItem.Visible = False
            Me.PrintSetupToolStripMenuItem.Visible = False
            Me.CopyTablesToClipboardforTinyTunerEditingToolStripMenuItem.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Each click creates a new modeless calculator as an MDI child, so repeated clicks open
    ''' several copies; the HexCalculator handler below opens the same form type.
    ''' </summary>
    Private Sub BinaryCaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BinaryCaToolStripMenuItem.Click
        Dim diaCalc As New diaBinaryCalc
        diaCalc.MdiParent = Me
        diaCalc.Show()
    End Sub
    ''' <summary>
    ''' A new dialog starts with an empty FileName, so an empty name after ShowDialog means the user
    ''' cancelled; the dialog's own result is not checked.
    ''' </summary>
    Private Sub GetOSIDToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetOSIDToolStripMenuItem.Click
        Dim opf As New OpenFileDialog
        opf.Filter = "Binary Files (*.bin)|*.bin"
        opf.InitialDirectory = Default_Binary_Path
        opf.ShowDialog()
        If opf.FileName = "" Then Exit Sub
        ' The OSID comes from Get_File_OSID with its second argument False, and the chosen path is
        ' shown under it.
        MessageBox.Show("The OSID is " & Get_File_OSID(opf.FileName, False) & " for the file located at:" & vbCrLf & vbCrLf & opf.FileName, "OSID", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub TheTableModifierToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub TableEditorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub PrintSetupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintSetupToolStripMenuItem.Click
        ' Val returns 0 for an empty or non-numeric OSID, so export is refused until a bin with a
        ' numeric OSID has been imported.
        If Val(Current_BIN_OSID) = 0 Then MessageBox.Show("You have to import a valid bin before exporting the tables...") : Exit Sub
        ExportTablesFromDB(True, False)


    End Sub

    ''' <summary>
    ''' Opens Dialog3 as a modeless MDI child; every click makes a new instance.
    ''' </summary>
    Private Sub GenerateHeaderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GenerateHeaderToolStripMenuItem.Click
        Dim headerDialog As New Dialog3
        headerDialog.MdiParent = Me
        headerDialog.Show()
    End Sub

    Private Sub BinaryViewerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BinaryViewerToolStripMenuItem.Click
        ' ViewerOpen guards against showing the viewer twice; because frmBinaryViewer is used
        ' without New, it refers to one shared form instance.
        If ViewerOpen = True Then Exit Sub

        frmBinaryViewer.MdiParent = Me
        frmBinaryViewer.Show()
        frmBinaryViewer.Left = 0
        frmBinaryViewer.Top = 0
        ' Sizes the viewer to the parent's height minus the status strip and a fixed 55-pixel
        ' margin; for example, an 800-pixel window with a 22-pixel strip gives 723.
        frmBinaryViewer.Height = Me.Height - StatusStrip.Height - 55

    End Sub
    Private Sub ScanDataThingyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScanDataThingyToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' Writes 1 into each numbered table section whose Row_Count or Column_Count is 0 or missing,
    ''' so that later code sees at least a 1x1 table.
    ''' </summary>
    Private Sub RepairColRowInINIFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepairColRowInINIFileToolStripMenuItem.Click
        Dim opf As New OpenFileDialog
        opf.Filter = "Config files (*.ini)|*.ini|All files (*.*)|*.*"
        opf.InitialDirectory = Default_Config_Path
        opf.ShowDialog()
        If opf.FileName <> "" Then
            Dim tableCount As Integer
            Dim x As Integer
            ' A missing Table_Count reads as "0", so the loop does not run, but the finished
            ' message is still shown.
            tableCount = Val(readINI.ReadINI.sGetINI(opf.FileName, "Main", "Table_Count", "0"))
            For x = 1 To tableCount
                ' The default "0" means a missing key is treated the same as an explicit 0 and is
                ' then written as "1".
                If readINI.ReadINI.sGetINI(opf.FileName, x.ToString, "Row_Count", "0") = "0" Then
                    readINI.ReadINI.writeINI(opf.FileName, x.ToString, "Row_Count", "1")
                End If
                If readINI.ReadINI.sGetINI(opf.FileName, x.ToString, "Column_Count", "0") = "0" Then
                    readINI.ReadINI.writeINI(opf.FileName, x.ToString, "Column_Count", "1")
                End If
            Next

            MessageBox.Show("Finished repairing " & opf.FileName, "Finished", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub HexCalculatorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HexCalculatorToolStripMenuItem.Click
        Dim calc As New diaBinaryCalc
        calc.MdiParent = Me
        calc.Show()
    End Sub

    ''' <summary>
    ''' Writes a sorted text list of table names from a chosen INI file, either every table or only
    ''' those marked OK_To_Export, with a short header.
    ''' </summary>
    Private Sub ExportTableListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportTableListToolStripMenuItem.Click
        ' The array has 5001 slots (0 to 5000) and is indexed by table number, so each table name
        ' sits in the slot of its section number until the sort.
        Dim tableOrder(5000) As String

        Dim opf As New OpenFileDialog
        opf.Filter = "Config files (*.ini)|*.ini|All files (*.*)|*.*"
        opf.ShowDialog()
        If opf.FileName = "" Then Exit Sub


        Dim sdg As New SaveFileDialog
        sdg.Filter = "Text Files (*.txt)|*.txt"
        sdg.ShowDialog()

        If sdg.FileName = "" Then Exit Sub


        Dim TableName As String
        Dim y As Integer


        Dim x As Integer
        Dim listAllTables As Boolean = False
        y = 0

        ' Answering Yes lists every table; No keeps only sections whose OK_To_Export is YES,
        ' compared without regard to case.
        If MessageBox.Show("Do you all of the tables in this list?" & vbCrLf & vbCrLf & "If you choose no, only the tables with the Export Table" & vbCrLf & "box checked will be added to the list.", "List All?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            listAllTables = True
        End If
        y = 0
        TableName = ""
        ' Sections are read from 0 up to and including Table_Count; y counts how many names were
        ' stored.
        For x = 0 To Val(readINI.ReadINI.sGetINI(opf.FileName, "Main", "Table_Count", "0"))
            If readINI.ReadINI.sGetINI(opf.FileName, x.ToString, "OK_To_Export", "NO").ToUpper = "YES" Or listAllTables = True Then
                TableName = readINI.ReadINI.sGetINI(opf.FileName, x.ToString, "Table_Name", "0")
                tableOrder(x) = TableName
                y += 1
            End If
        Next

        ' Sorting puts the unfilled slots at the front; they are skipped when writing because VB
        ' compares Nothing as equal to "".
        Array.Sort(tableOrder)

        ' False means an existing file at this path is overwritten rather than appended to.
        Dim tableListFile As New IO.StreamWriter(sdg.FileName, False)
        ' The first line is a fixed prefix followed by only the file name part of the INI path,
        ' the text after the last backslash.
        tableListFile.WriteLine("http://files.example/ftp_folder/projects/" & opf.FileName.Substring(opf.FileName.LastIndexOf("\") + 1, opf.FileName.Length - opf.FileName.LastIndexOf("\") - 1))
        tableListFile.WriteLine("  ")
        ' The all-tables header reports Table_Count; the filtered header reports y, the number
        ' actually listed, along with the total.
        If listAllTables Then
            tableListFile.WriteLine("Table list for OSID " & readINI.ReadINI.sGetINI(opf.FileName, "Main", "OSID", "0") & "  -  " & readINI.ReadINI.sGetINI(opf.FileName, "Main", "Table_Count", "0") & " Supported tables")
        Else
            tableListFile.WriteLine("Table list for OSID " & readINI.ReadINI.sGetINI(opf.FileName, "Main", "OSID", "0") & "  -  " & y.ToString & " Additional tables - " & readINI.ReadINI.sGetINI(opf.FileName, "Main", "Table_Count", "0") & " total tables")
        End If
        tableListFile.WriteLine(" ")
        For x = 0 To tableOrder.GetUpperBound(0)
            If tableOrder(x) <> "" Then
                TableName = tableOrder(x)
                tableListFile.WriteLine(TableName)
            End If
        Next
        tableListFile.Close()
        If MessageBox.Show("Finished saving the list of tables to " & vbCrLf & sdg.FileName & vbCrLf & vbCrLf & "Do you want to view the list now?", "View List?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' The path is wrapped in quotes so that Notepad receives it as one argument even when
            ' it contains spaces.
            Shell("notepad.exe """ & sdg.FileName & """", AppWinStyle.MaximizedFocus)
        End If
    End Sub

    ''' <summary>
    ''' Toggles the check mark and mirrors it into DisableChecksumChecking, so a checked item means
    ''' checksum checking is turned off.
    ''' </summary>
    Private Sub GetChecksumToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetChecksumToolStripMenuItem.Click
        If GetChecksumToolStripMenuItem.Checked = True Then
            GetChecksumToolStripMenuItem.Checked = False
            DisableChecksumChecking = False
        Else
            GetChecksumToolStripMenuItem.Checked = True
            DisableChecksumChecking = True
        End If
    End Sub

    Private Sub FiolInTheBToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FiolInTheBToolStripMenuItem.Click
        CreateSelect_Case_TableLocations()
    End Sub

    Private Sub UpdateIniFilesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateIniFilesToolStripMenuItem.Click

    End Sub

    Private Sub FillDatabaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ImportINIFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TinyTunerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TinyTunerToolStripMenuItem.Click

    End Sub

    Private Sub ImportIniFileToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportIniFileToolStripMenuItem1.Click
        ImportINItoDatabase()
    End Sub

    ''' <summary>
    ''' Asks for two INI files in order and passes them to Dialog4; cancelling either dialog ends
    ''' the handler without comparing.
    ''' </summary>
    Private Sub CompareCalibrationFilesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompareCalibrationFilesToolStripMenuItem.Click
        Dim file1 As String
        Dim file2 As String

        MessageBox.Show("This will compare two calibration files and display the differences." & vbCrLf & vbCrLf & "Only the tables from the first file you choose will be displayed.  It" & vbCrLf & "is a good idea to choose the file with the greater amount of tables" & vbCrLf & "first.  This way any missing tables will be displayed.", "Calibration File Compare", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Dim opf As New OpenFileDialog
        opf.Filter = "Calibration files (*.ini)|*.ini|All files (*.*)|*.*"
        opf.InitialDirectory = Default_Config_Path
        opf.Title = "First File"
        opf.ShowDialog()
        If opf.FileName = "" Then Exit Sub
        file1 = opf.FileName
        opf.FileName = "" ' a cancel of the second dialog leaves it empty
        opf.Title = "Second File"
        opf.ShowDialog()
        If opf.FileName = "" Then Exit Sub
        file2 = opf.FileName

        Dim df As New Dialog4
        df.File1 = file1
        df.File2 = file2
        df.ShowDialog()
    End Sub

    Private Sub FillDatabaseTableToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FillDatabaseTableToolStripMenuItem.Click

        FillDatabaseTable()
    End Sub

    ''' <summary>
    ''' After the modal options dialog closes, the status text, the swap check mark and the viewer's
    ''' unit-size combo are refreshed, because the dialog may have changed them.
    ''' </summary>
    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click
        Dim d As New diaOptions
        d.ShowDialog()
        ToolStripStatusLabel.Text = "Current Database -> " & DatabaseLocation
        SwapRowsAndColumnsToolStripMenuItem.Checked = SwapRowsAndColumns
        ' Any stored value other than the text False shows ComboBox3; a missing key defaults to
        ' False and hides it.
        If readINI.ReadINI.sGetINI(Application.StartupPath & "\options.ini", "Flags", "UseUnitSizeDropdown", "False") <> "False" Then
            frmBinaryViewer.ComboBox3.Visible = True
        Else
            frmBinaryViewer.ComboBox3.Visible = False
        End If
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        SaveBinaryWithCRC()

    End Sub

    Private Sub PrintPreviewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripMenuItem.Click


    End Sub

    Private Sub CompareBinaryFilesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompareBinaryFilesToolStripMenuItem.Click

        ' TestFiles_ListDetails is shared state, set just before CompareBinaries runs so that the
        ' comparison uses this choice.
        If MessageBox.Show("Do you want to list details of the table differences?" & vbCrLf & vbCrLf & "Selecting 'No' will only list the table names that are different.", "Add Details?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            TestFiles_ListDetails = False
        Else
            TestFiles_ListDetails = True
        End If
        CompareBinaries(False)

    End Sub

    ''' <summary>
    ''' Goes through every .ini file in Default_Config_Path and splits the "Accel/Decel Fuel"
    ''' subcategory into two new subcategories, based on each table's name.
    ''' </summary>
    Private Sub UpdateAccelDecelSubCatsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateAccelDecelSubCatsToolStripMenuItem.Click
        If MessageBox.Show("This will rename every subcategory where the table name contains" & vbCrLf & "'AE' or 'Accel' to 'Acceleration Enrichment' and every sub category" & vbCrLf & " where the table name contains 'DE' or 'Decel' to 'Deceleration Enleanment'" & vbCrLf & vbCrLf & "Do you want to continue?", "Change Files", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Dim dirInfo As System.IO.DirectoryInfo
        Dim arrFileInfo As System.IO.FileInfo()
        Dim objFile As System.IO.FileInfo
        Dim strFolder As String
        Dim strFile As String
        Dim FullFileName As String
        Dim ReturnVal As String = ""
        Dim TableCount As Integer
        Dim i As Integer

        strFolder = Default_Config_Path
        dirInfo = New System.IO.DirectoryInfo(strFolder)
        arrFileInfo = dirInfo.GetFiles("*.ini")

        i = 0
        FullFileName = ""
        For Each objFile In arrFileInfo
            strFile = objFile.Name

            FullFileName = strFolder & "\" & strFile
            ' An integer default of 0 is converted to and from the string the INI read returns;
            ' sections are then walked from 0 up to and including TableCount.
            TableCount = readINI.ReadINI.sGetINI(FullFileName, "Main", "Table_Count", 0)
            For i = 0 To TableCount
                ReturnVal = readINI.ReadINI.sGetINI(FullFileName, i.ToString, "SubCategory", "")
                ' Only sections whose SubCategory is exactly "Accel/Decel Fuel" are changed; any
                ' other value is left alone.
                If ReturnVal = "Accel/Decel Fuel" Then
                    ReturnVal = readINI.ReadINI.sGetINI(FullFileName, i.ToString, "Table_Name", "")
                    ' The checks are case-sensitive and the Accel test comes first, so a name such
                    ' as "Decel AE Gain" becomes Acceleration Enrichment; a name matching neither
                    ' test keeps its old subcategory.
                    If ReturnVal.Contains("AE") Or ReturnVal.Contains("Accel") Then
                        readINI.ReadINI.writeINI(FullFileName, i.ToString, "SubCategory", "Acceleration Enrichment")
                    ElseIf ReturnVal.Contains("DE") Or ReturnVal.Contains("Decel") Then
                        readINI.ReadINI.writeINI(FullFileName, i.ToString, "SubCategory", "Deceleration Enleanment")
                    End If
                End If
            Next

        Next


        MessageBox.Show("Finished changing subcategories.")

    End Sub

    ''' <summary>
    ''' Refreshes the status label from DatabaseLocation on every repaint. EnableSortOrder is a
    ''' one-shot request: it is cleared before FillSortOrderMenu runs, so the menu is rebuilt once
    ''' per request and not on every paint.
    ''' </summary>
    Private Sub MDIParent1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        If DatabaseLocation = "" Then
            ToolStripStatusLabel.Text = ""
        Else
            ToolStripStatusLabel.Text = "Current Database -> " & DatabaseLocation
        End If
        If EnableSortOrder Then
            EnableSortOrder = False
            FillSortOrderMenu()
        End If
    End Sub

    Private Sub MDIParent1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub

    ''' <summary>
    ''' Goes through every .ini file in Default_Config_Path and sets SubCategory to "Startup" for
    ''' fuel tables whose name contains "startup".
    ''' </summary>
    Private Sub UpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateToolStripMenuItem.Click
        If MessageBox.Show("This will rename every subcategory where the table name contains" & vbCrLf & "'Startup' to 'Startup'" & vbCrLf & vbCrLf & "Do you want to continue?", "Change Files", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Dim dirInfo As System.IO.DirectoryInfo
        Dim arrFileInfo As System.IO.FileInfo()
        Dim objFile As System.IO.FileInfo
        Dim strFolder As String
        Dim strFile As String
        Dim FullFileName As String
        Dim ReturnVal As String = ""
        Dim TableCount As Integer
        Dim i As Integer

        strFolder = Default_Config_Path
        dirInfo = New System.IO.DirectoryInfo(strFolder)
        arrFileInfo = dirInfo.GetFiles("*.ini")

        i = 0
        FullFileName = ""
        For Each objFile In arrFileInfo
            strFile = objFile.Name

            FullFileName = strFolder & "\" & strFile
            TableCount = readINI.ReadINI.sGetINI(FullFileName, "Main", "Table_Count", 0)
            For i = 0 To TableCount
                ReturnVal = readINI.ReadINI.sGetINI(FullFileName, i.ToString, "Category", "")
                ' Both the category and the name are lower-cased before comparing, so "Fuel" and
                ' "FUEL", or "StartUp" in a name, all match.
                If ReturnVal.ToLower = "fuel" Then
                    ReturnVal = readINI.ReadINI.sGetINI(FullFileName, i.ToString, "Table_Name", "")
                    If ReturnVal.ToLower.Contains("startup") Then
                        readINI.ReadINI.writeINI(FullFileName, i.ToString, "SubCategory", "Startup")
                    End If
                End If
            Next

        Next


        MessageBox.Show("Finished changing subcategories.")
    End Sub

    ''' <summary>
    ''' Shows the event arguments and the sender as text in two message boxes; no recent file is
    ''' opened.
    ''' </summary>
    Private Sub RecentBinariesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecentBinariesToolStripMenuItem.Click
        MsgBox(e.ToString)
        MsgBox(sender.ToString)
    End Sub

    Private Sub SadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' Same prompt as the binary compare above; this handler passes False to CompareBinaries.
    ''' </summary>
    Private Sub ListDifferencesNoSortingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListDifferencesNoSortingToolStripMenuItem.Click


        If MessageBox.Show("Do you want to list details of the table differences?" & vbCrLf & vbCrLf & "Selecting 'No' will only list the table names that are different.", "Add Details?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            TestFiles_ListDetails = False
        Else
            TestFiles_ListDetails = True
        End If
        CompareBinaries(False)


    End Sub

    ''' <summary>
    ''' The same prompt, but it passes True to CompareBinaries; the other two compare handlers pass
    ''' False.
    ''' </summary>
    Private Sub SortByTableLocationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SortByTableLocationToolStripMenuItem.Click

        If MessageBox.Show("Do you want to list details of the table differences?" & vbCrLf & vbCrLf & "Selecting 'No' will only list the table names that are different.", "Add Details?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            TestFiles_ListDetails = False
        Else
            TestFiles_ListDetails = True
        End If
        CompareBinaries(True)


    End Sub

    ''' <summary>
    ''' Opens a new table viewer that starts at the binary position currently selected in the grid.
    ''' </summary>
    Private Sub TableViewerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TableViewerToolStripMenuItem.Click

        Dim Viewer As New Form2
        Viewer.MdiParent = Me
        Viewer.BinaryStartPosition = CurrentGridPosition
        Viewer.Show()

    End Sub

    ''' <summary>
    ''' Flips the clipboard-copy option and always clears the IDA option, so the two cannot both be
    ''' on after this handler; both flags are then copied into the shared globals.
    ''' </summary>
    Private Sub CopyTablesToClipboardforTinyTunerEditingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyTablesToClipboardforTinyTunerEditingToolStripMenuItem.Click
        If CopyTablesToClipboardforTinyTunerEditingToolStripMenuItem.Checked Then
            CopyTablesToClipboardforTinyTunerEditingToolStripMenuItem.Checked = False
        Else
            CopyTablesToClipboardforTinyTunerEditingToolStripMenuItem.Checked = True
        End If
        CopyTableNameToClipboardForIDAToolStripMenuItem.Checked = False
        CopyToClipboard = CopyTablesToClipboardforTinyTunerEditingToolStripMenuItem.Checked
        CopyForIDA = CopyTableNameToClipboardForIDAToolStripMenuItem.Checked
    End Sub

    Private Sub CompareEntireFilebyteByByteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompareEntireFilebyteByByteToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' Same OSID guard as the print-setup export; this one calls ExportTablesFromDB with both
    ''' arguments False.
    ''' </summary>
    Private Sub ExportCalFileWithoutDHPTablesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportCalFileWithoutDHPTablesToolStripMenuItem.Click
        If Val(Current_BIN_OSID) = 0 Then MessageBox.Show("You have to import a valid bin before exporting the tables...") : Exit Sub
        ExportTablesFromDB(False, False)
    End Sub

    ''' <summary>
    ''' Replaces underscores with spaces in every Table_Name of a chosen INI file and counts the
    ''' names changed; for example "Spark_Adv_Base" becomes "Spark Adv Base".
    ''' </summary>
    Private Sub ReplaceWithASpaceInTableNamesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReplaceWithASpaceInTableNamesToolStripMenuItem.Click
        Dim i As Integer = 0
        Dim origName As String = ""
        Dim modCount As Integer = 0
        Dim opf As New OpenFileDialog
        opf.Filter = "Calibration Files (*.ini)|*.ini"
        opf.InitialDirectory = tbl_ImportPath
        opf.ShowDialog()
        If opf.FileName = "" Then Exit Sub
        ' Repaints the window so the area under the closed file dialog is redrawn before the loop
        ' starts.
        Me.Refresh()


        ' Choosing Cancel skips the loop but still reaches the final message, which then reports 0
        ' changes.
        If MsgBox("This may take a few seconds...", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
            ' Sections are numbered from 1 here; DoEvents on each pass keeps the window responsive
            ' while the file is rewritten.
            For i = 1 To readINI.ReadINI.sGetINI(opf.FileName, "Main", "Table_Count", 0)
                System.Windows.Forms.Application.DoEvents()
                origName = readINI.ReadINI.sGetINI(opf.FileName, i.ToString, "Table_Name", "")
                ' Empty or missing names are skipped, and names without an underscore are not
                ' rewritten, so modCount counts only real changes.
                If origName <> "" Then
                    If origName.Contains("_") Then
                        origName = origName.Replace("_", " ")
                        readINI.ReadINI.writeINI(opf.FileName, i.ToString, "Table_Name", origName)
                        modCount += 1
                    End If
                End If
            Next
        End If

        ' The total is read again from the file, so it shows the same Table_Count the loop used.
        MsgBox("Finished modifying " & modCount.ToString & " out of " & readINI.ReadINI.sGetINI(opf.FileName, "Main", "Table_Count", 0) & " table name(s).")
    End Sub

    ''' <summary>
    ''' Shows the first table of the shared dsTableData in a new grid window; the grid is bound to
    ''' that DataTable, so edits in the grid go into the shared dataset.
    ''' </summary>
    Private Sub CalibrationDataInATableToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalibrationDataInATableToolStripMenuItem.Click
        Dim frm As New frmDataGridView1
        With frm
            .MdiParent = Me
            .DataGridView1.DataSource = dsTableData.Tables(0)
            .Show()
        End With
    End Sub

    Private Sub ViewMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewMenu.Click

    End Sub

    ''' <summary>
    ''' Each time the View menu paints, its items are enabled or disabled from the current state:
    ''' database tools need a database path, and the data views need the dataset to be loaded.
    ''' </summary>
    Private Sub ViewMenu_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ViewMenu.Paint

        If DatabaseLocation = "" Then
            DatabaseUtilitiesToolStripMenuItem.Enabled = False
        Else
            DatabaseUtilitiesToolStripMenuItem.Enabled = True
        End If
        If DataSetLoaded Then
            CalibrationDataInATableToolStripMenuItem.Enabled = True
            TestButtonToolStripMenuItem.Enabled = True
        Else
            CalibrationDataInATableToolStripMenuItem.Enabled = False
            TestButtonToolStripMenuItem.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Passes the shared dataset and the current database path to UpdateDataset.
    ''' </summary>
    Private Sub TestButtonToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestButtonToolStripMenuItem.Click

        UpdateDataset(dsTableData, DatabaseLocation)

    End Sub

    Private Sub ChangesNotSavedToTheDatabaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangesNotSavedToTheDatabaseToolStripMenuItem.Click
        ' GetChanges returns Nothing when nothing has changed, which is handled first, before any
        ' rows are read.
        Dim dsNewChanges As DataSet = dsTableData.GetChanges
        If dsNewChanges Is Nothing Then
            MsgBox("There have been no changes to the dataset.")
            Exit Sub
        End If
        ' Only the first table of the change set is counted and shown; an empty first table gives
        ' the no-changes message.
        If dsNewChanges.Tables(0).Rows.Count > 0 Then

            Dim frm As New frmDataGridView1
            With frm
                .MdiParent = Me
                .DataGridView1.DataSource = dsNewChanges.Tables(0)
                .Show()
            End With
        Else
            MessageBox.Show("There are no changes to save!")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' After a Yes, calls ResetOkToExportFlags with no arguments.
    ''' </summary>
    Private Sub SetOKToExport0ForAllTablesContainingDHPToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetOKToExport0ForAllTablesContainingDHPToolStripMenuItem.Click
        If MessageBox.Show("This will set the OKToExport flag to 0 for all tables containing the word ""DHP""." & vbCrLf & "This will affect all tables in the database." & vbCrLf & vbCrLf & "Do you want to continue?", "Continue?", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ResetOkToExportFlags()
        End If
    End Sub

    ''' <summary>
    ''' Same OSID guard as the other exports; this one calls ExportTablesFromDB with both arguments
    ''' True.
    ''' </summary>
    Private Sub ExportAllCalTablesForDLLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportAllCalTablesForDLLToolStripMenuItem.Click
        If Val(Current_BIN_OSID) = 0 Then MessageBox.Show("You have to import a valid bin before exporting the tables...") : Exit Sub
        ExportTablesFromDB(True, True)
    End Sub

    Private Sub CancelDatasetChangesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelDatasetChangesToolStripMenuItem.Click

        ' RejectChanges returns every table in the dataset to its last accepted state. HasChanges
        ' is checked first so that a dataset with nothing to undo leaves ResetListbox untouched
        ' and shows no message.
        If MessageBox.Show("Are you sure you want to cancel all of the changes made to the dataset?", "Delete Changes", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            If Not dsTableData.Tables(0).DataSet.HasChanges() Then Exit Sub
            dsTableData.Tables(0).DataSet.RejectChanges()
            ' The viewer rebuilds its list from the restored tables.
            ResetListbox = True
            MessageBox.Show("Dataset changes have been canceled.", "Cancel Changes", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub ImportMAPToAnotherDatabaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Copies table records for one MAP number, or all of them, from a source database file to a
    ''' destination database file, with CopyToDatabase_DataTables doing the work.
    ''' </summary>
    Private Sub ImportMAPFormAnotherDatabaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportMAPFormAnotherDatabaseToolStripMenuItem.Click
        Dim db1 As String
        Dim db2 As String
        Dim mapNumber As Short
        MessageBox.Show("Select the SOURCE Database to import the tables from.")


        Dim Opf As New OpenFileDialog
        Opf.Filter = "Access Database file (*.mdb)|*.mdb|All files (*.*)|*.*"
        Opf.ShowDialog()

        If Opf.FileName <> "" Then
            db1 = Opf.FileName
        Else
            Exit Sub
        End If


        MessageBox.Show("Select the DESTINATION Database to import the tables from.")

        Opf.FileName = "" ' a cancel of this dialog leaves it empty

        Opf.Filter = "Access Database file (*.mdb)|*.mdb|All files (*.*)|*.*"
        Opf.ShowDialog()

        If Opf.FileName <> "" Then
            db2 = Opf.FileName
        Else
            Exit Sub
        End If


        MessageBox.Show("Enter the MAP number for the tables you wish to merge." & vbCrLf & "Enter 9999 to merge all MAP numbers.")
        Dim MapFrm As New frmEditMultiplier

        MapFrm.Text = "Enter MAP Number"
        MapFrm.ShowDialog()
        ' Val returns 0 for an empty or non-numeric entry, so that input ends the handler; 0
        ' cannot be used as a MAP number here.
        If Val(MapFrm.sFactor) = 0 Then Exit Sub
        ' The entry is converted to Short, so it must be a whole number that fits that type.
        mapNumber = MapFrm.sFactor
        ' 9999 is the all-MAP value; only that choice asks for confirmation, since it copies every
        ' record without checking for duplicates, while any other number copies at once.
        If mapNumber = 9999 Then
            If MsgBox("Are you sure you want to merage all MAP numbers?" & vbCrLf & vbCrLf & "There is no duplicate record checking using this option" & vbCrLf & _
                   "All records will be copied!", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                CopyToDatabase_DataTables(db1, db2, mapNumber, True)
            End If
        Else
            CopyToDatabase_DataTables(db1, db2, mapNumber, True)
        End If


    End Sub

    ''' <summary>
    ''' Imports tables from a .bec file into a chosen Access database; the second dialog is
    ''' pre-filled with the current database when one is set.
    ''' </summary>
    Private Sub ImportTablesByMAPNumberToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportTablesByMAPNumberToolStripMenuItem.Click
        Dim strTablesFile As String = ""
        Dim opf As New OpenFileDialog

        opf.Filter = "Table Files from Binary Editor (*.bec)|*.bec"
        opf.Title = "Import tables from file"
        opf.ShowDialog()
        If opf.FileName <> "" Then
            strTablesFile = opf.FileName
            opf.Filter = "Databse to Import to (*.mdb)|*.mdb"
            opf.Title = "Select database to import tables"
            If DatabaseLocation <> "" Then
                opf.InitialDirectory = DatabaseLocation
                opf.FileName = DatabaseLocation
            End If
            ' FileName is already set here, so only the dialog's result tells a cancel.
            If opf.ShowDialog() = DialogResult.OK Then
                ' Passes the .bec path first and the chosen database path second to
                ' ImportTablefromCSV.
                ImportTablefromCSV(strTablesFile, opf.FileName)
            Else
                Exit Sub
            End If

        End If
    End Sub

End Class
