' A Windows Forms viewer loads a binary file byte by byte into the shared BinaryFile array and a
' 16-column hex grid. It then uses a Jet database of table definitions for the file's map number
' to list the tables, build a category tree and colour the tables' bytes in the grid.
' Load_Binary_File drives the main path: it picks the file, derives the OSID and map number, calls
' ReadBinaryFile, records the file in the recent list, and then calls FillDataset and LoadListBox.
' Import_Tables instead writes an INI definition file from a second database's CalParameters rows
' and then calls LoadConfig. Color_Grid and ClearGrid paint and reset cells using the
' row-and-column layout that ReadBinaryFile builds, and Color_Grid and ReloadListBox do nothing
' until Binary_Loaded is set.
Imports System.ComponentModel
Imports System.IO

Partial Public Class frmBinaryViewer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' While True, as it starts, ReadBinaryFile only fills the DataTable and binds it at the end,
    ''' instead of writing each grid cell as it reads.
    ''' </summary>
    Dim b_SkipGrid As Boolean = True
    ''' <summary>
    ''' Set back to False each time Button2's caption returns to "Add Table" after a table list
    ''' loads.
    ''' </summary>
    Dim Add_New As Boolean
    ''' <summary>
    ''' Compared with Current_BIN_OSID by numeric value after a binary loads; an empty value skips
    ''' that check.
    ''' </summary>
    Dim Current_INI_OSID As String
    ''' <summary>
    ''' Map number derived from the loaded file's OSID and held as text; FillDataset and
    ''' ReloadListBox select tables with it, and a value of 0 stops table loading.
    ''' </summary>
    Dim Current_MAP_Number As String

    ''' <summary>
    ''' Size in bytes of the last chosen file, reset to 0 at the start of each load.
    ''' </summary>
    Dim CurrentBinaryLength As Long
    ''' <summary>
    ''' Device id handed to Dialog1 and then replaced by CalNumber once the dialog closes;
    ''' Import_Tables stops when it ends up 0.
    ''' </summary>
    Public PCMID As Integer
    Public DHP_DB_Path As String

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button

    ''' <summary>
    ''' Fills ComboBox1 with each distinct Category from CategoryList in sorted order; with SubCats
    ''' True nothing happens, and when the database file is missing the combo is left cleared.
    ''' </summary>
    Public Sub FillCombo1(Optional ByVal SubCats As Boolean = False)

        If SubCats = False Then
            ComboBox1.Items.Clear()

            If System.IO.File.Exists(DatabaseLocation) Then

                Dim ds As DataSet
                Dim cmd As OleDb.OleDbCommand
                Dim dr As OleDb.OleDbDataReader
                Dim Query As String

                Dim Cnn As OleDb.OleDbConnection = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DatabaseLocation)
                Cnn.Open()

                Query = "select distinct Category from CategoryList order by Category"

                cmd = New OleDb.OleDbCommand(Query, Cnn)

                Try
                    dr = cmd.ExecuteReader()
                    Do While dr.Read()
                        ComboBox1.Items.Add(dr.Item(0).ToString)
                    Loop

                Catch ex As Exception
                    MessageBox.Show("Error Filling Category list 1..." & vbCrLf & vbCrLf & ex.Message)
                Finally
                    Cnn.Close()
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Switches all thirteen buttons together; the long loaders turn them off so that clicks
    ''' handled during their Application.DoEvents calls cannot start another operation, and turn
    ''' them back on at the end.
    ''' </summary>
    Private Sub Set_Buttons_Enabled(ByVal EnableButton As Boolean)
        Button1.Enabled = EnableButton
        Button2.Enabled = EnableButton
        Button3.Enabled = EnableButton
        Button5.Enabled = EnableButton
        Button6.Enabled = EnableButton
        Button8.Enabled = EnableButton
        Button9.Enabled = EnableButton
        Button12.Enabled = EnableButton
        Button13.Enabled = EnableButton
        Button14.Enabled = EnableButton
        Button17.Enabled = EnableButton
        Button18.Enabled = EnableButton
        Button19.Enabled = EnableButton
    End Sub

    Private Sub LoadConfig(ByVal File_Name As String)
        LoadListBox()
        Button2.Text = "Add Table"
        Add_New = False
    End Sub

    ''' <summary>
    ''' The dataset row of the named table, found in CalInfo as LoadListBox filled it; -1 when no
    ''' loaded table has that name.
    ''' </summary>
    Function GetCalInfoIndex(ByVal name As String) As Integer
        For i As Integer = 0 To CalInfo.GetUpperBound(0)
            ' The first empty slot ends the search, so a name stored after a gap is never found.
            If CalInfo(i, 0) Is Nothing Then Exit For
            If CalInfo(i, 0) = name Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Reads the tables of the current map again, in the order SortTablesBy now gives, and
    ''' rebuilds the list and tree. Nothing happens before a binary is loaded.
    ''' </summary>
    Sub ReloadListBox()
        If Not Binary_Loaded Then Exit Sub
        ' When FillDataset fails, the current list and tree stay as they were.
        If FillDataset(Current_MAP_Number, True) Then LoadListBox()
    End Sub

    ''' <summary>
    ''' Keeps up to ten paths under Last_File_Locations keys 1 to 10 in options.ini, newest first.
    ''' For example, keys 1=A and 2=B become 1=new, 2=A and 3=B; with ten stored paths, the tenth is
    ''' pushed out. A path already in the list is not removed from its old slot.
    ''' </summary>
    Private Sub UpdateRecentFiles(ByVal sFileName As String)

        Dim i As Integer
        Dim x As Short
        Dim RecentFiles(11) As String
        Dim DidNotFindExtension As Boolean
        Dim sTemp As String

        i = 0
        x = 1

        sTemp = ""

        ' Gathers the stored paths into slots 1 onward, closing any gaps between keys.
        For i = 1 To 10
            sTemp = readINI.ReadINI.sGetINI(Application.StartupPath & "\options.ini", "Last_File_Locations", i.ToString, "")
            If sTemp <> "" Then
                RecentFiles(x) = sTemp
                x = x + 1
            End If
        Next
        RecentFiles(0) = sFileName  ' Insert new file into top

        x = 1

        ' Writes slots 0 to 9 back to consecutive keys; an empty slot compares equal to Nothing
        ' and is skipped.
        For i = 1 To 10
            If RecentFiles(i - 1) <> Nothing Then
                readINI.ReadINI.writeINI(Application.StartupPath & "\options.ini", "Last_File_Locations", x.ToString, RecentFiles(i - 1))
                x = x + 1
            End If
        Next

    End Sub

    ''' <summary>
    ''' Reads text from BinaryFile: a 17-character VIN from &amp;H401A, or from &amp;H601A when the
    ''' byte at &amp;H401A is 255, and a 10-character serial from &amp;H400E. It returns the serial
    ''' when SerialNumber is True and the VIN otherwise. When both VIN offsets hold 255, it returns
    ''' "Invalid Serial Number" or "Invalid VIN" instead.
    ''' </summary>
    Private Function RetrieveVIN(Optional ByVal SerialNumber As Boolean = False) As String

        Dim I As Integer
        Dim NewOffset As Integer
        Dim sTempVIN As String

        sTempVIN = ""
        RetrieveVIN = ""

        NewOffset = &H401A    ' 16410

        If BinaryFile(NewOffset) = 255 Then NewOffset = &H601A

        If BinaryFile(NewOffset) = 255 Then
            sTempVIN = "Invalid VIN"
        Else
            ' NewOffset to NewOffset + 16 inclusive spans 17 bytes, and Chr turns each one into
            ' one character.
            For I = NewOffset To (NewOffset + 16)
                sTempVIN = sTempVIN & Chr(BinaryFile(I))
            Next I
        End If

        If sTempVIN = "Invalid VIN" Then
            RetrieveVIN = "Invalid Serial Number"
        Else
            ' The serial is always read from &H400E, whichever VIN offset was used.
            NewOffset = &H400E ' 16398
            For I = NewOffset To (NewOffset + 9)
                RetrieveVIN = RetrieveVIN & Chr(BinaryFile(I))
            Next I
        End If

        ' RetrieveVIN already holds the serial text, so leaving here returns it.
        If SerialNumber = True Then
            Exit Function
        Else
            RetrieveVIN = sTempVIN
        End If


    End Function


    ''' <summary>
    ''' Returns True only when the OSID and map number are usable and FillDataset succeeds; cancel
    ''' and every other path return False. Once a file is picked, though, its bytes, grid and
    ''' recent-list entry are loaded regardless.
    ''' </summary>
    Public Function Load_Binary_File(Optional ByVal ReloadDSOnly As Boolean = False) As Boolean

        Dim sTempString As String
        Dim CurrentFileLength As Integer
        Dim PathLength As Integer
        Dim LastPos As Integer
        Dim FileNameLength As Integer

        Load_Binary_File = False


        CurrentBinaryLength = 0

        Dim dialog As OpenFileDialog = New OpenFileDialog()

        dialog.Filter = "Binary Files (*.bin)|*.bin|All Files (*.*)|*.*"
        dialog.InitialDirectory = Default_Binary_Path

        ' The dialog result is not checked; an empty FileName is taken as cancel.
        dialog.ShowDialog()


        If dialog.FileName <> "" Then

            ' The map number is looked up from the numeric value of the file's OSID and kept as
            ' text.
            Current_MAP_Number = GetMapNumber(Val(Get_File_OSID(dialog.FileName, False))).ToString

            Dim objFSO As FileInfo = My.Computer.FileSystem.GetFileInfo(dialog.FileName)

            Imported_File_Size = objFSO.Length

            CurrentBinaryLength = objFSO.Length
            ToolStripStatusLabel3.Text = "     File Length: "
            ToolStripStatusLabel4.Text = objFSO.Length.ToString

            Label11.Visible = True

            Refresh()
            Label11.Refresh()

            Current_Binary_File = dialog.FileName


            ' Fills BinaryFile and the grid before any table data is loaded, so the steps below
            ' run with Binary_Loaded already set.
            ReadBinaryFile(Current_Binary_File, objFSO.Length)

            Label11.Text = "Updating Recent Files List"
            Application.DoEvents()

            UpdateRecentFiles(Current_Binary_File)

            Text = "Binary Table Locator - " & Current_Binary_File

            CurrentFileLength = Current_Binary_File.Length
            ' LastIndexOfAny returns -1 when the path has no separator, which makes the saved
            ' folder below empty.
            LastPos = Current_Binary_File.LastIndexOfAny(New Char() {"\"c, "/"c})

            PathLength = CurrentFileLength - LastPos

            ' Saves the folder with its trailing separator, since LastPos + 1 includes it.
            readINI.ReadINI.writeINI(Application.StartupPath & "\options.ini", "Paths", "Default_Binary_Path", Current_Binary_File.Substring(0, LastPos + 1))

            Current_BIN_OSID = Get_OSID(Current_Binary_File, False)

            ToolStripStatusLabel1.Text = "BIN OSID: " & Current_BIN_OSID

            ' An OSID that is empty or "0" skips table loading entirely.
            If Current_BIN_OSID <> "" And Current_BIN_OSID <> "0" Then
                Label11.Text = "Filling Dataset"
                Application.DoEvents()
                Warning1 = False
                ' The string is converted for the comparison with 0; a map number of 0 ends with a
                ' message and no tables.
                If Current_MAP_Number <> 0 Then

                    If FillDataset(Current_MAP_Number, True) Then
                        Button2.Text = "Add Table"
                        Add_New = False
                        LoadListBox()
                        Load_Binary_File = True
                    End If
                Else
                    MessageBox.Show("This binary file is not supported.  The functionality to add a new MAP number" & vbCrLf & _
                                    "has not been added to this program yet.  You will be able to edit and view the binary" & vbCrLf & _
                                    "file, but you will not be able to add any tables.")
                End If
                Warning1 = True
            End If

            ' The OSID check runs only when tables are not picked by map number and no dataset is
            ' loaded; Val compares by number, so "01234" and "1234" match.
            If CalFileByMapNumber = False And DataSetLoaded = False Then
                If Current_INI_OSID <> "" And Current_BIN_OSID <> "0" Then
                    If Val(Current_INI_OSID) <> Val(Current_BIN_OSID) Then
                        MessageBox.Show("The imported binary file has a different OSID then the calibration file" & vbCrLf & vbCrLf & _
                        "Binary OSID = " & Current_BIN_OSID & vbCrLf & _
                        "Calibration File OSID = " & Current_INI_OSID, "OSID Mismatch", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        ' Hey..  THE OSID's Match!!!!     : )
                    End If

                End If

            End If


        Else
            ' User cancel out of load
        End If

        ' The progress label is hidden on every path, including cancel.
        Label11.Visible = False

    End Function

    ''' <summary>
    ''' Writes a new INI definition file from a Jet database the user picks. Each CalParameters row
    ''' of the device chosen in Dialog1 becomes one numbered section, and a Main section holds the
    ''' OSID, path, application and Table_Count. Cancelling either file dialog, or a device id of 0,
    ''' ends the method before anything is written.
    ''' </summary>
    Private Sub Import_Tables()

        MessageBox.Show("Select the DHP Database to import the tables from")

        Dim sTempString As String

        Dim dialog As OpenFileDialog = New OpenFileDialog()

        dialog.Filter = "DHP Database file (*.dbf)|*.dbf|All files (*.*)|*.*"

        dialog.ShowDialog()

        If dialog.FileName = "" Then
            Exit Sub
        End If

        DHP_DB_Path = dialog.FileName

        MessageBox.Show("Select the name of the new ini file to create.")

        Dim dr As OleDb.OleDbDataReader


        Dim saveFile As New SaveFileDialog()
        saveFile.Filter = "Config files (*.ini)|*.ini|All files (*.*)|*.*"
        saveFile.ShowDialog()

        If saveFile.FileName = "" Then Return

        Dim NewFileName As String
        NewFileName = saveFile.FileName

        Label11.Text = "Importing Tables..."
        Label11.Visible = True
        Label11.Refresh()

        Dim a As Integer
        Dim CurPercent As Single
        Dim TotalPercent As Single

        Dim ds As DataSet
        Dim cmd As OleDb.OleDbCommand
        Dim Query As String
        Dim DBConnect As String

        Dim SkipCount As Long
        Dim sArr(23) As String

        Dim TableNumber As Integer
        Dim TotalRows As Integer
        Dim RowCount As Integer

        Dim ROWS As Single

        TableNumber = 0
        RowCount = 50

        SkipCount = 0

        DBConnect = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DHP_DB_Path & ";"

        Dim Cnn As OleDb.OleDbConnection = New OleDb.OleDbConnection(DBConnect)
        Cnn.Open()

        Dim IsNull As Boolean
        Dim TempValue As String

        ReDim sArr(23)

        Dim Dialog1 As New Dialog1
        Dialog1.PCMID = PCMID
        Dialog1.DHP_DB_Path = DHP_DB_Path
        Dialog1.Retrieved_OSID = Current_BIN_OSID
        Dialog1.ShowDialog()
        ' The device id chosen in Dialog1 is read back through CalNumber, not from the dialog
        ' object.
        PCMID = CalNumber

        If PCMID = 0 Then Cnn.Close() : Exit Sub


        ' PCMID is an Integer, so it is concatenated straight into the query; rows arrive grouped
        ' by category.
        Query = "Select * from CalParameters where intDevID = " & PCMID.ToString & " order by intCalCategory"
        readINI.ReadINI.writeINI(NewFileName, "Main", "OSID", Current_BIN_OSID)
        readINI.ReadINI.writeINI(NewFileName, "Main", "Original_Path", NewFileName)
        readINI.ReadINI.writeINI(NewFileName, "Main", "Application", VehicleInfo)


        cmd = New OleDb.OleDbCommand(Query, Cnn)

        Dim fromPercent As Long
        Dim toPercent As Long

        fromPercent = 0
        toPercent = 0

        Try
            dr = cmd.ExecuteReader()

            ' The buttons stay off until the import finishes, because DoEvents below lets the form
            ' handle input.
            Set_Buttons_Enabled(False)

            Do While dr.Read()
                fromPercent = fromPercent + 1
                Label11.Text = "Importing Table Number " & TableNumber.ToString

                Label11.Refresh()

                ' Messages are pumped once every 11 rows rather than on each row.
                If fromPercent > 10 Then
                    Application.DoEvents()
                    fromPercent = 0
                End If

                ' Columns 0 to 22 of each row are copied; a null becomes a single space, so Val of
                ' it is 0 and length tests see 1.
                For a = 0 To 22
                    If IsDBNull(dr(a)) = True Then
                        sArr(a) = " "
                    Else
                        sArr(a) = dr(a)
                    End If


                Next a

                ' Sections are numbered from 1 in read order, and the final number becomes
                ' Table_Count.
                TableNumber = TableNumber + 1

                readINI.ReadINI.writeINI(NewFileName, TableNumber, "OK_To_Export", "no")

                readINI.ReadINI.writeINI(NewFileName, TableNumber, "Table_Name", sArr(2).Replace("_", " "))

                ' A value longer than 3 characters keeps everything after its first 3, so an
                ' 8-character value keeps its last 5. A shorter or null value becomes "00000", the
                ' five-hex-digit form that Color_Grid parses into row and column.
                If sArr(18).Length > 3 Then
                    readINI.ReadINI.writeINI(NewFileName, TableNumber, "Start_Position", sArr(18).Remove(0, 3))
                Else
                    readINI.ReadINI.writeINI(NewFileName, TableNumber, "Start_Position", "00000")
                End If

                ' A count of 0, including one from a null field, is stored as 1, so every table
                ' has at least one row; the headers are split to that count.
                ROWS = Val(sArr(14))
                If ROWS = 0 Then ROWS = 1

                readINI.ReadINI.writeINI(NewFileName, TableNumber, "Row_Count", ROWS.ToString)

                readINI.ReadINI.writeINI(NewFileName, TableNumber, "Row_Headers", SplitHeaders(sArr(15), Val(ROWS), False))

                ' ROWS is reused here for the column count, with the same 0-to-1 rule.
                ROWS = Val(sArr(12))
                If ROWS = 0 Then ROWS = 1

                readINI.ReadINI.writeINI(NewFileName, TableNumber, "Column_Count", ROWS.ToString)

                readINI.ReadINI.writeINI(NewFileName, TableNumber, "Column_Headers", SplitHeaders(sArr(13), Val(ROWS), False))

                readINI.ReadINI.writeINI(NewFileName, TableNumber, "Element_Size", sArr(20))
                readINI.ReadINI.writeINI(NewFileName, TableNumber, "Factor", sArr(10))
                readINI.ReadINI.writeINI(NewFileName, TableNumber, "Units", sArr(19))

                ' A negative value in column 8 marks the table as allowing negatives.
                If Val(sArr(8)) < 0 Then
                    readINI.ReadINI.writeINI(NewFileName, TableNumber, "Allow_Negatives", "yes")
                Else
                    readINI.ReadINI.writeINI(NewFileName, TableNumber, "Allow_Negatives", "no")
                End If

                Try
                    ' OleDb binds parameters by position, so the ? takes the category id from
                    ' column 5, and the parameter name is only a label.
                    Query = "Select * from CalCategories where intCalCategoryID = ?"
                    Dim cmd1 As OleDb.OleDbCommand
                    Dim dr1 As OleDb.OleDbDataReader

                    cmd1 = New OleDb.OleDbCommand(Query, Cnn)
                    cmd1.Parameters.AddWithValue("@intCalCategoryID", Val(sArr(5)))

                    dr1 = cmd1.ExecuteReader()

                    dr1.Read()

                    ' Column 1 of the matching category row is stored as the name. With no match,
                    ' Read returns False, reading the field throws, and the handler shows the
                    ' message while the Category key stays unwritten.
                    readINI.ReadINI.writeINI(NewFileName, TableNumber, "Category", dr1(1).ToString)

                    dr1.Close()
                    dr1 = Nothing
                    cmd1 = Nothing
                Catch ex2 As Exception
                    MsgBox(ex2.Message)
                End Try


                Try
                    Query = "Select * from CalSubCategories where intCalSubCategoryID = ?"
                    Dim cmd2 As OleDb.OleDbCommand
                    Dim dr2 As OleDb.OleDbDataReader

                    cmd2 = New OleDb.OleDbCommand(Query, Cnn)
                    ' The subcategory is found the same way, from the id in column 6.
                    cmd2.Parameters.AddWithValue("@intCalSubCategoryID", Val(sArr(6)))

                    dr2 = cmd2.ExecuteReader()

                    dr2.Read()

                    readINI.ReadINI.writeINI(NewFileName, TableNumber, "SubCategory", dr2(1).ToString)

                    dr2.Close()
                    dr2 = Nothing
                    cmd2 = Nothing
                Catch ex3 As Exception
                    MsgBox(ex3.Message)
                End Try

                ' These remaps read back the values just written: a "Torque Mgmt" subcategory
                ' takes the category's name while the category becomes "Torque Management", and
                ' "AE" becomes "Accel/Decel Fuel".
                If readINI.ReadINI.sGetINI(NewFileName, TableNumber, "SubCategory", "") = "Torque Mgmt" Then

                    readINI.ReadINI.writeINI(NewFileName, TableNumber, "SubCategory", readINI.ReadINI.sGetINI(NewFileName, TableNumber, "Category", ""))
                    readINI.ReadINI.writeINI(NewFileName, TableNumber, "Category", "Torque Management")

                End If

                If readINI.ReadINI.sGetINI(NewFileName, TableNumber, "SubCategory", "") = "AE" Then
                    readINI.ReadINI.writeINI(NewFileName, TableNumber, "SubCategory", "Accel/Decel Fuel")
                End If

            Loop

        Catch ex As Exception
            ' An error here ends the loop, but Table_Count below still records the sections
            ' written so far.
            MsgBox("Error - " & ex.Message)
        End Try

        readINI.ReadINI.writeINI(NewFileName, "Main", "Table_Count", TableNumber.ToString)

        cmd = Nothing
        If dr IsNot Nothing Then dr.Close()
        Cnn.Close()

        Label11.Visible = False

        LoadConfig(NewFileName)

        Set_Buttons_Enabled(True)


    End Sub


    Private Sub BuildTree()

        BuildTree_Database()

    End Sub

    ''' <summary>
    ''' Rebuilds TreeView1 as category nodes with subcategory children, and in every case rebuilds
    ''' pubCategoryList with one category and subcategory pair per CategoryList row; with
    ''' RebuildCatlistOnly True, the tree is left untouched.
    ''' </summary>
    Public Sub BuildTree_Database(Optional ByVal RebuildCatlistOnly As Boolean = False)


        Dim ds As DataSet
        Dim dr As OleDb.OleDbDataReader
        Dim cmd As OleDb.OleDbCommand
        Dim Query As String

        If RebuildCatlistOnly = False Then
            TreeView1.Nodes.Clear()
        End If

        Dim Cnn As OleDb.OleDbConnection = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DatabaseLocation)
        Cnn.Open()

        ' Sorting by Category keeps each category's rows together, which lets the loop add a
        ' category node only when the name changes.
        Query = "select * from CategoryList order by Category, Subcategory"

        cmd = New OleDb.OleDbCommand(Query, Cnn)

        Try

            dr = cmd.ExecuteReader()

            Dim sCategory As String
            Dim sSubCategory As String
            Dim sComment As String
            Dim sCategoryID As String
            Dim NewCategory As Boolean
            Dim NewTreeNode As TreeNode

            sCategory = ""
            sSubCategory = ""

            sCategoryID = ""
            sComment = ""
            NewCategory = True
            pubCategoryCount = 0

            ' The list holds 201 rows; a further row raises an exception that the inner handler
            ' reports, which ends the read.
            ReDim pubCategoryList(200, 2)

            Try
                Do While dr.Read
                    ' NewCategory starts True, so the first row always creates a node, even for an
                    ' empty category name.
                    If dr.Item(1).ToString <> sCategory Then
                        NewCategory = True
                    End If
                    ' Column 0 is not read; columns 1, 2 and 3 hold the category, the subcategory
                    ' and the comment.
                    sCategory = dr.Item(1).ToString
                    sSubCategory = dr.Item(2).ToString
                    sComment = dr.Item(3).ToString

                    With Me.TreeView1
                        If NewCategory Then
                            If RebuildCatlistOnly = False Then
                                ' Nodes are keyed by their text, which the lookups by sCategory and
                                ' sSubCategory below depend on.
                                .Nodes.Add(sCategory, sCategory)
                            End If
                            NewCategory = False
                        End If

                        If RebuildCatlistOnly = False Then
                            .Nodes(sCategory).Nodes.Add(sSubCategory, sSubCategory)
                        End If

                        pubCategoryList(pubCategoryCount, 0) = sCategory
                        pubCategoryList(pubCategoryCount, 1) = sSubCategory

                        pubCategoryCount = pubCategoryCount + 1

                        ' An empty string compares equal to Nothing here, so a blank comment sets
                        ' no tooltip.
                        If sComment <> Nothing Then
                            If RebuildCatlistOnly = False Then
                                .Nodes(sCategory).Nodes(sSubCategory).ToolTipText = sComment
                            End If
                        End If
                    End With
                Loop
            Catch ex2 As Exception
                MsgBox("Error creating tree..." & vbCrLf & vbCrLf & ex2.Message)
            End Try

        Catch ex As Exception
            MessageBox.Show("Error Detected in Database..." & vbCrLf & vbCrLf & ex.Message)
        Finally
            ' dr stays Nothing if ExecuteReader failed, hence the check.
            If dr IsNot Nothing Then dr.Close()
            Cnn.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Makes a dataset with one table of sixteen columns named by the hex digits 0 to F, one column
    ''' per byte of a 16-byte line. The columns take the default String type and hold two-character
    ''' hex text.
    ''' </summary>
    Private Function CreateDataSet() As DataSet
        Dim ds As New DataSet
        Dim table As New DataTable

        Dim FirstColumn, SecondColumn, ThirdColumn, FourthColumn As DataColumn
        Dim FifthColumn, SixthColumn, SeventhColumn, EighthColumn As DataColumn
        Dim NinthColumn, TenthColumn, EleventhColumn, TwelfthColumn As DataColumn
        Dim ThirteenthColumn, FourteenthColumn, FifteenthColumn, SixteenthColumn As DataColumn

        FirstColumn = New DataColumn("0")
        SecondColumn = New DataColumn("1")
        ThirdColumn = New DataColumn("2")
        FourthColumn = New DataColumn("3")
        FifthColumn = New DataColumn("4")
        SixthColumn = New DataColumn("5")
        SeventhColumn = New DataColumn("6")
        EighthColumn = New DataColumn("7")
        NinthColumn = New DataColumn("8")
        TenthColumn = New DataColumn("9")
        EleventhColumn = New DataColumn("A")
        TwelfthColumn = New DataColumn("B")
        ThirteenthColumn = New DataColumn("C")
        FourteenthColumn = New DataColumn("D")
        FifteenthColumn = New DataColumn("E")
        SixteenthColumn = New DataColumn("F")


        ' Add the columns to the DataTable.
        table.Columns.Add(FirstColumn)
        table.Columns.Add(SecondColumn)
        table.Columns.Add(ThirdColumn)
        table.Columns.Add(FourthColumn)
        table.Columns.Add(FifthColumn)
        table.Columns.Add(SixthColumn)
        table.Columns.Add(SeventhColumn)
        table.Columns.Add(EighthColumn)
        table.Columns.Add(NinthColumn)
        table.Columns.Add(TenthColumn)
        table.Columns.Add(EleventhColumn)
        table.Columns.Add(TwelfthColumn)
        table.Columns.Add(ThirteenthColumn)
        table.Columns.Add(FourteenthColumn)
        table.Columns.Add(FifteenthColumn)
        table.Columns.Add(SixteenthColumn)


        ds.Tables.Add(table)

        Return ds

    End Function

    ''' <summary>
    ''' Reads the file one byte at a time into the shared BinaryFile array and into DataTable rows
    ''' of sixteen two-digit hex strings. It then binds the table to DataGridView1 and labels each
    ''' row with its offset in hex. The buttons are disabled meanwhile, and Binary_Loaded is set
    ''' only at the end.
    ''' </summary>
    Private Sub ReadBinaryFile(ByVal FILE_NAME As String, ByVal FileLength As Integer)

        Dim Rows, Cols As Integer
        Dim FS As FileStream
        Dim IndexCount As Integer
        Dim sTempLetter As String
        Dim dt As System.Type
        Dim YesNo As String

        Dim sTempValue As String
        Dim InputRow As DataRow
        Dim ds As DataSet

        Dim TempInteger As Integer
        Dim row As DataGridViewRow

        Dim CurrentByteCount As Long
        Dim ProgressBarPercent As Single
        Dim TotalPercent As Single

        CurrentByteCount = 0
        ProgressBarPercent = 0.0
        TotalPercent = 0.0

        Label11.Visible = True
        Label11.Refresh()

        Dim BuildVIN As Boolean

        Refresh()

        Set_Buttons_Enabled(False)

        FS = New FileStream(FILE_NAME, FileMode.Open, FileAccess.Read)

        Dim br As New BinaryReader(FS)

        Dim a As Integer
        Dim tempRowHex As String

        tempRowHex = "0000"

        Dim rowCount As Integer
        Dim TempBinCell As String
        Dim TempByte As Byte
        dt = System.Type.GetType("byte")


        Dim TempRow As DataGridViewRow

        TempRow = New DataGridViewRow

        ' Each byte adds 100 / FileLength to the progress figure; for a 20000-byte file, each byte
        ' adds 0.005, so the label shows 50% after the first 10000 bytes.
        ProgressBarPercent = CSng(100 / FileLength)

        ' BinaryFile is indexed by file offset, so BinaryFile(n) is the byte at offset n, which
        ' RetrieveVIN relies on.
        ReDim BinaryFile(0 To (FileLength - 1))

        ds = CreateDataSet()
        InputRow = ds.Tables(0).NewRow()

        For a = 0 To (FileLength - 1)
            CurrentByteCount = CurrentByteCount + 1
            TotalPercent = TotalPercent + ProgressBarPercent
            ' The label and DoEvents run once per 10000 bytes; rounding can leave the sum short of
            ' 100, so anything above 98 is shown as 100.
            If CurrentByteCount = 10000 Then
                If TotalPercent > 98 Then
                    TotalPercent = 100
                End If

                CurrentByteCount = 0
                Label11.Text = "Loading Data - " & Int(TotalPercent).ToString & "% complete - Please Wait..."
                Application.DoEvents()
            End If
            Cols = Cols + 1

            TempByte = br.ReadByte

            BinaryFile(a) = TempByte

            ' Hex gives a single digit for values below 16, so a leading zero is added: 10 becomes
            ' "0A".
            TempBinCell = Hex(TempByte)

            If TempBinCell.Length = 1 Then
                TempBinCell = "0" & TempBinCell
            End If
            ' Cols counts from 1 here, so the byte goes into column Cols - 1.
            InputRow(Cols - 1) = TempBinCell

            ' A row enters the table once all 16 columns are filled. Without b_SkipGrid, Cols is
            ' reset below, after the grid's own cell is written.
            If Cols = 16 Then
                If b_SkipGrid Then Cols = 0
                ds.Tables(0).Rows.Add(InputRow)
                InputRow = ds.Tables(0).NewRow()
            End If

            If b_SkipGrid Then
                Continue For
            End If

            ' Writes cells directly, which happens only when b_SkipGrid is False.
            DataGridView1.Rows(Rows).Cells(Cols - 1).Value = TempBinCell


            If Cols = 16 Then
                Rows = Rows + 1
                tempRowHex = Hex(Rows)

                If tempRowHex.Length < 4 Then
                    Select Case tempRowHex.Length
                        Case 1
                            tempRowHex = "000" & tempRowHex
                        Case 2
                            tempRowHex = "00" & tempRowHex
                        Case 3
                            tempRowHex = "0" & tempRowHex
                    End Select
                End If

                Cols = 0
                DataGridView1.Rows.Add()
                DataGridView1.Rows(Rows).HeaderCell.Value = tempRowHex
            End If
        Next a
        ' A last row of fewer than 16 bytes enters the table too.
        If Cols > 0 Then ds.Tables(0).Rows.Add(InputRow)

        br.Close()
        FS.Close()

        Label11.Text = "Binding Dataset to Data Grid"
        Label11.Refresh()
        Application.DoEvents()
        ' Binding replaces the grid's rows with the table's rows in one step.
        DataGridView1.DataSource = ds.Tables(0)

        Label11.Text = "Setting Column Width"
        Label11.Refresh()
        Application.DoEvents()

        ' Only the sixteen byte columns exist, and each is set to 30 pixels wide.
        For a = 0 To 15
            DataGridView1.Columns(a).Width = 30
        Next a


        Label11.Text = "Setting Row Text"
        Label11.Refresh()
        Application.DoEvents()

        Dim rowNumber As Integer
        rowNumber = 0
        ' Each header is the row index in hex, padded to four digits, which equals the byte offset
        ' without its last digit: row 16 gets "0010" and holds bytes 0x100 to 0x10F. Rows past
        ' &HFFFF get longer headers.
        For Each row In DataGridView1.Rows
            tempRowHex = Hex(rowNumber)

            If tempRowHex.Length < 4 Then
                Select Case tempRowHex.Length
                    Case 1
                        tempRowHex = "000" & tempRowHex
                    Case 2
                        tempRowHex = "00" & tempRowHex
                    Case 3
                        tempRowHex = "0" & tempRowHex
                End Select
            End If

            ' The placeholder row for new entries gets no header and does not advance the count.
            If row.IsNewRow Then Continue For
            row.HeaderCell.Value = tempRowHex
            rowNumber = rowNumber + 1

        Next row

        Label11.Text = "Refreshing Grid"
        Label11.Refresh()
        Application.DoEvents()

        DataGridView1.Refresh()
        DataGridView1.ResumeLayout()

        ' Color_Grid and ReloadListBox check this flag before they touch the grid or the data.
        Binary_Loaded = True

        Set_Buttons_Enabled(True)

    End Sub

    ''' <summary>
    ''' Sets every byte cell back to white with black text and clears its tooltip, undoing all
    ''' Color_Grid marks at once.
    ''' </summary>
    Private Sub ClearGrid()

        Refresh()

        Label11.Text = "Resetting Tool Tips and Grid Colors..." & vbCrLf & "This may take a minute depending on the grid size."
        Label11.Visible = True
        Label11.Refresh()
        Cursor = Cursors.WaitCursor

        Dim ColumnIndex As Short
        Dim RowIndex As Integer

        Dim NewColor As System.Drawing.Color
        Dim CellReadOnly As Boolean

        Dim EditRow As Integer
        Dim TextLine As String
        Dim EditCell As DataGridViewTextBoxCell = Nothing
        Dim CurrentTotalRows As Integer
        CurrentTotalRows = 0

        Dim StartRow As Integer
        Dim EndRow As Integer


        Dim TotalRowColumnCount As Integer
        Dim TotalCells As Integer

        Dim a As Integer
        Dim GridRowCount As Integer

        GridRowCount = 0
        RowIndex = 0

        GridRowCount = DataGridView1.RowCount

        Try
            ' Stops before the last grid row and covers byte columns 0 to 15 of each row above it.
            For RowIndex = 0 To GridRowCount - 2
                ColumnIndex = 0
                Do
                    DataGridView1.Item(ColumnIndex, RowIndex).Style.BackColor = Color.White
                    DataGridView1.Item(ColumnIndex, RowIndex).Style.ForeColor = Color.Black
                    DataGridView1.Item(ColumnIndex, RowIndex).ToolTipText = ""

                    ColumnIndex = ColumnIndex + 1  ' Should be at the next column to study
                Loop Until ColumnIndex > 15
            Next RowIndex
        Catch ex As Exception

            ' The indices in the message show the cell where the reset stopped.
            MessageBox.Show("Could not reset data grid..." & vbCrLf & vbCrLf & _
                             ex.Message & vbCrLf & vbCrLf & _
                             "GridRowCount = " & GridRowCount.ToString & "      " & _
                             "RowIndex = " & RowIndex.ToString & "      " & _
                             "ColumnIndex = " & ColumnIndex.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

        Cursor = Cursors.Default

        Label11.Visible = False

    End Sub

    ''' <summary>
    ''' Paints the cells covered by the table at row List_Index of mDatabase.dsTableData: the first
    ''' byte black with white text and the rest in Mark_Color, each with the table name as its
    ''' tooltip. With UnMark, the same cells go back to white and lose their tooltips.
    ''' </summary>
    Private Sub Color_Grid(ByVal List_Index As Integer, ByVal Mark_Color As Color, Optional ByVal UnMark As Boolean = False)

        If Not Binary_Loaded Then Exit Sub

        Dim NewColor As System.Drawing.Color
        Dim CellReadOnly As Boolean
        Dim OverlayTable As String

        Dim EditRow As Integer
        Dim TextLine As String
        Dim EditCell As DataGridViewTextBoxCell = Nothing
        Dim CurrentTotalRows As Integer

        CurrentTotalRows = 0

        Dim MarkRows As Integer
        Dim MarkColumns As Integer
        Dim RowCount As Integer
        Dim ColumnCount As Integer
        Dim ElementSize As Integer
        Dim ColumnIndex As Integer
        Dim Starting_Pos As String
        Dim StartRow As Integer
        Dim EndRow As Integer
        Dim StartColumn As Integer
        Dim EndColumn As Integer

        Dim FirstCell As Boolean
        Dim a As Integer
        Dim b As Integer
        Dim c As Integer

        Dim RowIndex As Integer
        Dim TotalCells As Integer

        Dim OverlayTableName As String

        FirstCell = True

        OverlayTableName = mDatabase.dsTableData.Tables(0).Rows(List_Index)("TableName")

        Starting_Pos = mDatabase.dsTableData.Tables(0).Rows(List_Index)("StartPosition")

        TotalCells = 0

        RowCount = Val(mDatabase.dsTableData.Tables(0).Rows(List_Index)("RowCount"))
        ColumnCount = Val(mDatabase.dsTableData.Tables(0).Rows(List_Index)("ColumnCount"))

        TotalCells = RowCount * ColumnCount

        ElementSize = Val(mDatabase.dsTableData.Tables(0).Rows(List_Index)("ElementSize"))

        ' StartPosition needs at least five characters; anything after the fifth is ignored.
        If Starting_Pos.Length < 5 Then
            Exit Sub
        End If

        ' The first four hex digits give the grid row and the fifth gives the column, so together
        ' they are the byte offset: "012A3" gives row &H12A = 298 and column 3, which is offset
        ' 298 * 16 + 3 = &H12A3.
        StartRow = Convert.ToInt32(Starting_Pos.Substring(0, 4), 16)
        StartColumn = Convert.ToInt32(Starting_Pos.Substring(4, 1), 16)

        ' The number of cells to mark is rows times columns times element size in bytes; a 2 by 3
        ' table of 2-byte elements covers 12 bytes.
        b = TotalCells * ElementSize

        ColumnIndex = StartColumn
        RowIndex = StartRow

        For a = 0 To b - 1

            ' The tooltip is set first and is cleared again below when unmarking.
            DataGridView1.Item(ColumnIndex, RowIndex).ToolTipText = OverlayTableName

            ' Unmarking clears every cell in the range, including cells that another marked table
            ' also covers.
            If UnMark Then
                DataGridView1.Item(ColumnIndex, RowIndex).Style.BackColor = Color.White
                DataGridView1.Item(ColumnIndex, RowIndex).Style.ForeColor = Color.Black
                DataGridView1.Item(ColumnIndex, RowIndex).ToolTipText = ""
            Else

                If FirstCell = False Then
                    DataGridView1.Item(ColumnIndex, RowIndex).Style.BackColor = Mark_Color
                    DataGridView1.Item(ColumnIndex, RowIndex).Style.ForeColor = Color.Black
                Else
                    DataGridView1.Item(ColumnIndex, RowIndex).Style.BackColor = Color.Black
                    DataGridView1.Item(ColumnIndex, RowIndex).Style.ForeColor = Color.White
                End If

            End If
            FirstCell = False
            ColumnIndex = ColumnIndex + 1

            ' The walk wraps to the next line after column 15, following the file's byte order:
            ' starting at column 14, a 12-byte table covers columns 14 and 15, then columns 0 to 9
            ' of the next row.
            If ColumnIndex = 16 Then
                ColumnIndex = 0
                RowIndex = RowIndex + 1
            End If
        Next a

    End Sub

End Class
