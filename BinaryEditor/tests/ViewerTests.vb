''' <summary>
''' The jobs of the Binary Table Locator (frmBinaryViewer), each through its default instance as
''' the program uses it, on a 512 KB binary of OSID 9352809 (MAP 99 in the program's own list) and
''' a main database made from Schema/TTDB.sql with the tables of that map.
''' </summary>
<Collection("DatabaseLocation")>
Public Class ViewerTests
    Implements IDisposable
    Private ReadOnly Dir As String = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString)
    Private ReadOnly Db As String = Path.Combine(Dir, "TTDB.mdb")
    Private ReadOnly Bin As String = Path.Combine(Dir, "a.bin")
    Private ReadOnly Bytes() As Byte = MakeBinary()

    Public Sub New()
        Directory.CreateDirectory(Dir)
        File.WriteAllBytes(Bin, Bytes)
        Sql(".read " & Schema("TTDB.sql"))
        Sql("insert into TableData (MapNumber, TableName, StartPosition, ElementSize, Factor, Units, DisplayWholeNumbers, AllowNegative, ColumnCount, ColumnHeaders, RowCount, RowHeaders, TableDescription, MainCategory, SubCategory, OKtoExport) values " &
            "(99, 'Spark Advance', '10000', 2, 0.5, 'Degrees', 0, 1, 4, '400,800,1200,1600', 3, '20,40,60', '', 'Spark', 'Base Timing', 1), " &
            "(99, 'Idle Spark Offset', '10040', 2, 1, 'Option', 0, 1, 4, '', 1, '', '', 'Spark', 'Base Timing', 0), " &
            "(99, 'Fan 1 On Temp', '12340', 2, 1, 'Deg C', 0, 0, 1, '', 1, '', '', 'Accessories', 'Fans', 0), " &
            "(99, 'PE Enable TPS', '12400', 2, 1, 'Option', 0, 0, 2, '', 1, '', '', 'Fuel', 'PE', 0), " &
            "(99, 'OSID', '7FFF8', 4, 0, 'OSID', 0, 0, 1, '', 1, '', '', 'Diagnostics', 'Main', 0), " &
            "(99, 'Checksum', '7231A', 4, 0, 'Checksum', 0, 0, 1, '', 1, '', '', 'Diagnostics', 'Main', 0), " &
            "(98, 'Other Map', '10000', 2, 1, 'Option', 0, 0, 1, '', 1, '', '', 'Fuel', 'PE', 0)")
        mDatabase.DatabaseLocation = Db
        mDatabase.SortTablesBy = "TableName"
        mDatabase.dsTableData = New DataSet
        Module1.Default_Binary_Path = Dir ' as Load_Defaults sets them at start
        Module1.Default_Config_Path = Dir
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Global.BinaryEditor.My.MyProject.Forms.frmBinaryViewer.Dispose()
        mDatabase.SortTablesBy = "TableName"
        Directory.Delete(Dir, True)
    End Sub

    ' The open button reads the .bin into the hex grid, shows OSID and MAP number and lists
    ' the tables of that map, by name and in the category tree; a second .bin replaces the first.
    <Fact>
    Public Sub OpenBinary_ShowsGridStatusAndTheTablesOfItsMap()
        Dim v As frmBinaryViewer = Open(Bin)
        Assert.Equal(Bytes(&H11).ToString("X2"), v.DataGridView1(1, 1).Value)
        Assert.Equal("0001", v.DataGridView1.Rows(1).HeaderCell.Value)
        Assert.Equal("BIN OSID: 9352809", v.ToolStripStatusLabel1.Text)
        Assert.EndsWith(": 99", v.ToolStripStatusLabel2.Text)
        Assert.EndsWith("Supported Tables: 6", v.ToolStripStatusLabel5.Text)
        Assert.Equal({"Checksum", "Fan 1 On Temp", "Idle Spark Offset", "OSID", "PE Enable TPS", "Spark Advance"}, v.CheckedListBox1.Items.Cast(Of String))
        Assert.Equal(2, v.TreeView1.Nodes("Spark").Nodes("Base Timing").Nodes.Count)
        Assert.Equal(Dir & "/", readINI.ReadINI.sGetINI(Application.StartupPath & "/options.ini", "Paths", "Default_Binary_Path", ""))

        Dim Second As String = Path.Combine(Dir, "b.bin")
        Bytes(&H4000) = &HAB ' outside the checksum's sum
        File.WriteAllBytes(Second, Bytes)
        Answering(AddressOf v.Button1.PerformClick, Second)
        Assert.Equal("AB", v.DataGridView1(0, &H400).Value)
        Assert.Equal("Binary Table Locator - " & Second, v.Text)
    End Sub

    ' A table is decoded in the lower grid from the list, the tree, a double-click on a
    ' marked hex cell and the show button; FFFF and FFFE are -1 and -2 where negatives are allowed.
    ' A click in the list with no item selected shows nothing.
    <Fact>
    Public Sub ShowTable_FromListTreeMarkedCellAndShowButton()
        Dim v As frmBinaryViewer = Open(Bin)
        ClickItem(v, "")
        ClickItem(v, "Idle Spark Offset")
        Assert.Equal({"-1", "-2", "1", "16"}, v.DataGridView2.Rows(0).Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value)))

        v.TabControl1.SelectedTab = v.TabPage2
        v.TreeView1.SelectedNode = v.TreeView1.Nodes("Spark")
        v.TreeView1.SelectedNode = v.TreeView1.Nodes("Spark").Nodes("Base Timing").Nodes(1)
        Assert.Equal("Spark Advance", v.TextBox5.Text)
        Assert.Equal("1600", v.DataGridView2.Columns(3).HeaderText)
        Assert.Equal("64", v.DataGridView2(0, 0).Value) ' 0080 x 0.5

        v.CheckBox1.Checked = True ' mark in cyan
        ClickItem(v, "Idle Spark Offset")
        v.ColorSelectedTableToolStripMenuItem.PerformClick()
        ClickItem(v, "Fan 1 On Temp")
        DoubleClickCell(v, 1, &H1004)
        Assert.Equal("Idle Spark Offset", v.TextBox5.Text)

        v.DataGridView2.Rows.Clear()
        v.TabControl1.SelectedTab = v.TabPage3
        v.Button15.PerformClick()
        Assert.Equal("-1", v.DataGridView2(0, 0).Value)
    End Sub

    ' A definition is added (address from the grid, unit preset, categories), edited,
    ' copied and pasted, saved to the database when the next binary is opened, and deleted.
    <Fact>
    Public Sub TableDefinitions_AddEditCopyPasteSaveAndDelete()
        Dim v As frmBinaryViewer = Open(Bin)
        v.TabControl1.SelectedTab = v.TabPage3
        v.Button2.PerformClick()
        v.TextBox5.Text = "Fan 2 On Temp"
        DoubleClickCell(v, 0, &HFFE)
        v.ComboBox3.SelectedItem = "kPa"
        v.ComboBox1.Text = "Accessories"
        v.ComboBox2.Text = "Fans"
        v.Button2.PerformClick()
        Dim Row As DataRow = mDatabase.dsTableData.Tables(0).Select("TableName = 'Fan 2 On Temp'").Single
        Assert.Equal({"0FFE0", "kPa", "0.01953125", "Fans"}, {"StartPosition", "Units", "Factor", "SubCategory"}.Select(Function(c) Row(c).ToString))
        Assert.Contains("Fan 2 On Temp", v.CheckedListBox1.Items.Cast(Of String))

        ClickItem(v, "Fan 2 On Temp")
        v.Button8.PerformClick()
        v.TextBox4.Text = "0.5"
        Assert.Equal("Save Changes", Answering(AddressOf v.Button2.PerformClick, "Yes"))
        Assert.Equal(0.5, CDbl(Row("Factor")))

        v.Button17.PerformClick()
        v.Button2.PerformClick()
        v.Button18.PerformClick()
        Assert.Equal({"Fan 2 On Temp", "0FFE0", "0.5"}, {v.TextBox5.Text, v.TextBox1.Text, v.TextBox4.Text})
        v.Button8.PerformClick()

        ' A good save goes on to the open dialog with no error box.
        Assert.Equal("Save Changes||Open", Answering(AddressOf v.Button1.PerformClick, "Yes", "OK", Bin))
        Assert.Equal("0.5", Sql("select Factor from TableData where TableName = 'Fan 2 On Temp'"))

        ClickItem(v, "Fan 2 On Temp")
        v.Button8.PerformClick()
        Assert.Equal("Delete", v.Button17.Text)
        Answering(AddressOf v.Button17.PerformClick, "Yes")
        Assert.Equal("0", Sql("select count(*) from TableData where TableName = 'Fan 2 On Temp'"))
        Assert.DoesNotContain("Fan 2 On Temp", v.CheckedListBox1.Items.Cast(Of String))
    End Sub

    ' A byte edited in the hex grid is saved with the new checksum at 7231A.
    <Fact>
    Public Sub SaveBinary_WritesEditedBytesAndTheirChecksum()
        Dim v As frmBinaryViewer = Open(Bin)
        v.DataGridView1(0, 0).Value = "23"
        Dim Saved As String = Path.Combine(Dir, "saved.bin")
        Answering(AddressOf v.Button12.PerformClick, Saved, "OK")
        Dim b() As Byte = File.ReadAllBytes(Saved)
        Bytes(0) = &H23
        Assert.Equal(Sum(Bytes), Sum(b))
        Assert.Equal(Sum(b).ToString("X8"), BitConverter.ToString(b, &H7231A, 4).Replace("-", ""))
    End Sub

    ' A byte pattern is found and marked, also where a partial match begins one byte
    ' earlier; the go-to button and the list's GoTo item select the address.
    <Fact>
    Public Sub SearchAndGoTo_FindPatternAndSelectAddresses()
        Dim v As frmBinaryViewer = Open(Bin)
        v.CheckBox1.Checked = True
        Answering(AddressOf v.Button9.PerformClick, "=a1b2c3", "No", "No", "No", "OK")
        Assert.Equal(Drawing.Color.Cyan, v.DataGridView1(2, 2).Style.BackColor)
        Assert.Equal(Drawing.Color.Cyan, v.DataGridView1(4, 2).Style.BackColor)
        Answering(AddressOf v.Button9.PerformClick, "=d4e5", "No", "No", "No", "OK")
        Assert.Equal({False, True, True}, {0, 1, 2}.Select(Function(c) v.DataGridView1(c, 3).Style.BackColor = Drawing.Color.Cyan))

        Answering(AddressOf v.Button13.PerformClick, "=10041")
        Assert.Equal(New Drawing.Point(1, &H1004), v.DataGridView1.CurrentCellAddress)
        ClickItem(v, "Fan 1 On Temp")
        v.GoToToolStripMenuItem.PerformClick()
        Assert.Equal(New Drawing.Point(0, &H1234), v.DataGridView1.CurrentCellAddress)
    End Sub

    ' Checked tables are coloured, the selected one uncoloured and coloured, colours
    ' cleared; all, none or the tables of a name prefix are checked.
    <Fact>
    Public Sub ColoursAndChecks()
        Dim v As frmBinaryViewer = Open(Bin)
        v.Button5.PerformClick()
        Assert.Equal(6, v.CheckedListBox1.CheckedItems.Count)
        v.ColorDialog1.Color = Drawing.Color.Yellow
        Answering(AddressOf v.Button3.PerformClick, "OK", "OK")
        Assert.Equal(Drawing.Color.Yellow, v.DataGridView1(1, &H1004).Style.BackColor)

        ClickItem(v, "Idle Spark Offset")
        v.UncolorSelectedTableToolStripMenuItem.PerformClick()
        Assert.Equal(Drawing.Color.White, v.DataGridView1(1, &H1004).Style.BackColor)
        v.CheckBox1.Checked = True
        v.ColorSelectedTableToolStripMenuItem.PerformClick()
        Assert.Equal(Drawing.Color.Cyan, v.DataGridView1(1, &H1004).Style.BackColor)
        Answering(AddressOf v.Button19.PerformClick, "Yes")
        Assert.Equal(Drawing.Color.White, v.DataGridView1(1, &H1000).Style.BackColor)

        v.Button6.PerformClick()
        Assert.Equal(0, v.CheckedListBox1.CheckedItems.Count)
        Answering(AddressOf v.Button20.PerformClick, "=fan", "OK")
        Assert.Equal({"Fan 1 On Temp"}, v.CheckedListBox1.CheckedItems.Cast(Of String))
    End Sub

    ' The shown definition is appended to a CSV file as one line.
    <Fact>
    Public Sub ExportCsv_AppendsTheShownDefinition()
        Dim v As frmBinaryViewer = Open(Bin)
        ClickItem(v, "Idle Spark Offset")
        v.TabControl1.SelectedTab = v.TabPage3
        Dim Csv As String = Path.Combine(Dir, "t.csv")
        Answering(AddressOf v.Button14.PerformClick, Csv)
        Assert.Equal("Idle Spark Offset,00010040,,Spark,Base Timing, , , ,1, ,4, ,1, , ,2,", File.ReadAllText(Csv).TrimEnd)
    End Sub

    ' The checksum is checked only when the map defines one, and at any address.
    <Fact>
    Public Sub Checksum_CheckedOnlyWhereTheMapDefinesIt()
        Sql("update TableData set MapNumber = 0 where TableName = 'Checksum'")
        Dim v As frmBinaryViewer = Open(Bin)
        Sql("update TableData set MapNumber = 99, StartPosition = '0FFF0' where TableName = 'Checksum'")
        Assert.Equal("Open|BinaryEditor", Answering(AddressOf v.Button1.PerformClick, Bin, "OK"))
    End Sub

    ' A calibration .ini is built from a DHP database (the binary's OSID preselected, and a
    ' cancel writes nothing; the database is closed after), its properties edited and its table
    ' list exported, and it is loaded as the configuration. Edit Config before any file shows the
    ' defaults. A DHP database without CalParameters gives an error box and an empty file.
    <Fact>
    Public Sub CalibrationFile_ImportPropertiesExportAndLoad()
        Dim v As frmBinaryViewer = Open(Bin)
        Dim Osid As String = ""
        Dim ReadOsid As Action(Of Form) = Sub(f)
                                               Osid = CType(f, frm_Config_Properties).TextBox1.Text
                                               f.Close()
                                           End Sub
        Answering(AddressOf v.Button11.PerformClick, ReadOsid)
        Assert.Equal("00000000", Osid)
        Dim Dhp As String = Path.Combine(Dir, "dhp.dbf"), Ini As String = Path.Combine(Dir, "cal.ini"), List As String = Path.Combine(Dir, "list.txt")
        Sql(".read " & Schema("DHP.sql"), Dhp)
        Sql("insert into OSData (intDevID, strVinMake, strVinModel, chrVinEngine, intPCMID, chrVinYear) values (7, '1G1', 'F', 'G', 9352809, 'W'); " &
            "insert into CalCategories (txtCalCategory) values ('Spark'); insert into CalSubCategories (txtCalSubCategory) values ('Base Timing'); " &
            "insert into CalParameters (intDevID, txtCalParameterTitle, intCalCategory, intCalSubCategory, dblCalMinValue, dblCalIncrementValue, intColumnCount, intRowCount, txtHexAddress, txtUnits, intLength) " &
            "values (7, 'Main_Spark', 1, 1, -10, 0.5, 4, 3, '0x010000', 'Degrees', 2)", Dhp)
        Answering(AddressOf v.Button4.PerformClick, "OK", Dhp, "OK", Ini, "OK")
        Assert.Equal({"1", "Main Spark", "10000", "yes", "Spark", "Base Timing"}, {"Table_Count", "Table_Name", "Start_Position", "Allow_Negatives", "Category", "SubCategory"}.Select(Function(k) readINI.ReadINI.sGetINI(Ini, If(k = "Table_Count", "Main", "1"), k, "")))
        Answering(AddressOf v.Button4.PerformClick, "OK", Dhp, "OK", List, "Cancel")
        Assert.False(File.Exists(List))
        Dim Ls As Process = Process.Start(New ProcessStartInfo("ls", "-l /proc/" & Process.GetCurrentProcess.Id & "/fd") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Assert.DoesNotContain(Dhp, Ls.StandardOutput.ReadToEnd)
        Dim Bare As String = Path.Combine(Dir, "bare.dbf"), BareIni As String = Path.Combine(Dir, "bare.ini")
        Sql(".read " & Schema("DHP.sql"), Bare)
        Sql("drop table CalParameters; insert into OSData (intDevID, intPCMID, chrVinYear) values (7, 9352809, 'W')", Bare)
        Answering(AddressOf v.Button4.PerformClick, "OK", Bare, "OK", BareIni, "OK", "OK")
        Assert.Equal("0", readINI.ReadINI.sGetINI(BareIni, "Main", "Table_Count", ""))

        Dim Rename As Action(Of Form) = Sub(f)
                                             CType(f, frm_Config_Properties).TextBox3.Text = "Test Car"
                                             CType(f, frm_Config_Properties).OK_Button.PerformClick()
                                         End Sub
        Answering(AddressOf v.Button10.PerformClick, Ini, "OK", Rename)
        Assert.Equal("Test Car", readINI.ReadINI.sGetINI(Ini, "Main", "Application", ""))
        Dim Export As Action(Of Form) = Sub(f)
                                             CType(f, frm_Config_Properties).Button1.PerformClick()
                                             f.Close()
                                         End Sub
        Answering(AddressOf v.Button11.PerformClick, Export, List, "OK")
        Assert.Contains("Table_Name = Main Spark", File.ReadAllText(List))

        Answering(AddressOf v.Button7.PerformClick, Ini)
        Assert.Equal(6, v.CheckedListBox1.Items.Count)
        Assert.Equal("Add Table", v.Button2.Text)
    End Sub

    ' A table added and saved but not committed is offered for copy, not delete, and View > Cancel
    ' Dataset Changes takes it out of the list.
    <Fact>
    Public Sub AddedTable_NotDeletableAndDroppedByCancelDatasetChanges()
        Dim v As frmBinaryViewer = Open(Bin)
        ClickItem(v, "Spark Advance")
        v.TabControl1.SelectedTab = v.TabPage3
        v.Button2.PerformClick()
        v.TextBox5.Text = "Fan 2 On Temp"
        DoubleClickCell(v, 0, &HFFE)
        v.ComboBox3.SelectedItem = "kPa"
        v.Button2.PerformClick()
        v.Button8.PerformClick()
        Assert.Equal("Copy", v.Button17.Text)
        v.Button8.PerformClick()

        Using main As New MDIParent1
            Answering(AddressOf main.CancelDatasetChangesToolStripMenuItem.PerformClick, "Yes", "OK")
            Pump(Function() Not Module1.ResetListbox)
        End Using
        Assert.DoesNotContain("Fan 2 On Temp", v.CheckedListBox1.Items.Cast(Of String))
    End Sub

    ' View > Sort Order, filled once a binary is open, reorders the list.
    <Fact>
    Public Sub SortOrder_ReordersTheList()
        Dim v As frmBinaryViewer = Open(Bin)
        Using main As New MDIParent1
            Pump(Function() main.SortOrderToolStripMenuItem.DropDownItems.Count > 0)
            main.SortOrderToolStripMenuItem.DropDownItems.Cast(Of ToolStripItem).Single(Function(i) i.Text = "StartPosition").PerformClick()
            Pump(Function() Not Module1.ResetListbox)
        End Using
        Assert.Equal({"Spark Advance", "Idle Spark Offset", "Fan 1 On Temp", "PE Enable TPS", "Checksum", "OSID"}, v.CheckedListBox1.Items.Cast(Of String))
    End Sub

    ' Windows > Tile Vertical puts the viewer, as the main window opens it, beside two new windows,
    ' with room for its grids.
    <Fact>
    Public Sub TileVertical_ViewerBesideTwoNewWindows()
        EnableSortOrder = False ' as at the program's start; set by the other tests' binaries
        Using main As New MDIParent1
            Answering(AddressOf main.Show, "OK") ' no database in the test host's options.ini
            Dim v As frmBinaryViewer = Global.BinaryEditor.My.MyProject.Forms.frmBinaryViewer
            main.NewWindowToolStripMenuItem.PerformClick()
            main.NewWindowToolStripMenuItem.PerformClick()
            main.TileVerticalToolStripMenuItem.PerformClick()
            Assert.True(v.Width < main.Width / 2)
            ' Narrower than its row headers, a grid fails to draw its scroll bars.
            Assert.InRange(v.DataGridView1.Width, v.DataGridView1.RowHeadersWidth, v.Width)
            Assert.InRange(v.DataGridView2.Width, v.DataGridView2.RowHeadersWidth, v.Width)
        End Using
    End Sub

    Private Function Open(ByVal file As String) As frmBinaryViewer
        Dim v As frmBinaryViewer = Global.BinaryEditor.My.MyProject.Forms.frmBinaryViewer
        v.Show()
        Answering(AddressOf v.Button1.PerformClick, file)
        Return v
    End Function

    ''' <summary>A left click on a list item, as the list takes it on mouse up.</summary>
    Private Shared Sub ClickItem(ByVal v As frmBinaryViewer, ByVal name As String)
        v.CheckedListBox1.SelectedIndex = v.CheckedListBox1.FindStringExact(name)
        Raise(v.CheckedListBox1, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
    End Sub

    Private Shared Sub DoubleClickCell(ByVal v As frmBinaryViewer, ByVal col As Integer, ByVal row As Integer)
        v.DataGridView1.CurrentCell = v.DataGridView1(col, row)
        Raise(v.DataGridView1, "OnCellDoubleClick", New DataGridViewCellEventArgs(col, row))
    End Sub

    Private Shared Sub Raise(ByVal c As Control, ByVal method As String, ByVal e As EventArgs)
        c.GetType.GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {e.GetType}, Nothing).Invoke(c, {e})
    End Sub

    Private Shared Sub Pump(ByVal done As Func(Of Boolean))
        Dim Until As Date = Now.AddSeconds(10)
        Do Until done() OrElse Now > Until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>
    ''' The image: random bytes, the tables' values, the patterns A1 B2 C3 at 22 and D4 D4 E5 at
    ''' 30, OSID 8EB669 before a closing FFFF, and the checksum at 7231A.
    ''' </summary>
    Private Shared Function MakeBinary() As Byte()
        Dim b(524287) As Byte
        Call New Random(5).NextBytes(b)
        Array.Copy(New Byte() {0, &H80}, 0, b, &H10000, 2)
        Array.Copy(New Byte() {&HFF, &HFF, &HFF, &HFE, 0, 1, 0, &H10}, 0, b, &H10040, 8)
        Array.Copy(New Byte() {0, 1}, 0, b, &H12340, 2)
        Array.Copy(New Byte() {&HA1, &HB2, &HC3}, 0, b, &H22, 3)
        Array.Copy(New Byte() {&HD4, &HD4, &HE5}, 0, b, &H30, 3)
        Array.Copy(New Byte() {0, &H8E, &HB6, &H69, 0, 0, &HFF, &HFF}, 0, b, 524280, 8)
        Array.Copy(BitConverter.GetBytes(CUInt(Sum(b))).Reverse.ToArray, 0, b, &H7231A, 4)
        Return b
    End Function

    ''' <summary>
    ''' The sum of big-endian words that the program checks: all but 4000-7FFF, the checksum itself
    ''' and the four bytes from the OSID position.
    ''' </summary>
    Private Shared Function Sum(ByVal b() As Byte) As Long
        Dim s As Long
        For i As Integer = 0 To b.Length - 2 Step 2
            If (i < &H4000 OrElse i >= &H8000) AndAlso (i < &H7231A OrElse i > &H7231D) AndAlso (i < 524280 OrElse i > 524283) Then s += b(i) * 256 + b(i + 1)
        Next
        Return s And &HFFFFFFFFL
    End Function

    Private Function Sql(ByVal text As String, Optional ByVal database As String = Nothing) As String
        Return TestDatabase.Sql(If(database, Db), text)
    End Function
End Class
