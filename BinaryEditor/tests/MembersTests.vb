''' <summary>
''' The table definitions dataset (FillDataset) and the jobs resting on it: the View menu items, the
''' exit prompt, the Database Utilities and the OSID grid. Each test has its own TableData made
''' from Schema/TTDB.sql. Not run beside other classes, since Application.Exit closes every form.
''' </summary>
<Collection("Members")>
Public Class MembersTests
    Implements IDisposable
    Private ReadOnly Db As String = NewDatabase()

    Public Sub New()
        AddTables(Db, "7, 'Spark B', 'deg', 'Spark', 1", "7, 'Fuel A', 'ms', 'Torque Managment', 1", "7, 'DHP Idle', 'rpm', 'Fuel', 1", "9, 'Other', 'x', 'Torque Managment', 0")
        mDatabase.DatabaseLocation = Db
        mDatabase.SortTablesBy = "TableName"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(Db)
    End Sub

    ' Loading a binary's tables: the rows of its map, Index first then the saved field order, in
    ' SortTablesBy order and unchanged. "Empty" keeps the fields and no rows.
    <Fact>
    Public Sub FillDatasetLoadsTheTablesOfOneMap()
        Assert.True(mDatabase.FillDataset(7, True))
        Assert.True(mDatabase.DataSetLoaded)
        Dim t As DataTable = mDatabase.dsTableData.Tables(0)
        Assert.Equal({"DHP Idle", "Fuel A", "Spark B"}, t.Rows.Cast(Of DataRow).Select(Function(r) r("TableName").ToString))
        Assert.Equal({"Index", "MapNumber", "TableName"}, t.Columns.Cast(Of DataColumn).Take(3).Select(Function(c) c.ColumnName))
        Assert.False(mDatabase.dsTableData.HasChanges)

        Assert.True(mDatabase.FillDataset("Empty", True))
        Assert.Equal(0, mDatabase.dsTableData.Tables(0).Rows.Count)
        Assert.Equal(19, mDatabase.dsTableData.Tables(0).Columns.Count)
    End Sub

    ' View > Calibration Data shows the dataset, an edit shows under Changes not saved, Commit
    ' writes it to TableData (a quote too), keeps it pending when the database refuses it, and
    ' Cancel Dataset Changes drops the next one.
    <Fact>
    Public Sub ViewMenuShowsCommitsAndCancelsDatasetEdits()
        mDatabase.FillDataset(7, True)
        Dim main As New MDIParent1
        main.CalibrationDataInATableToolStripMenuItem.PerformClick()
        Assert.Same(mDatabase.dsTableData.Tables(0), CType(main.MdiChildren(0), frmDataGridView1).DataGridView1.DataSource)

        mDatabase.dsTableData.Tables(0).Rows(1)("Units") = "o'clock"
        main.ChangesNotSavedToTheDatabaseToolStripMenuItem.PerformClick()
        Assert.Equal(1, CType(CType(main.MdiChildren(1), frmDataGridView1).DataGridView1.DataSource, DataTable).Rows.Count)
        Answering(AddressOf main.TestButtonToolStripMenuItem.PerformClick, "OK")
        Assert.Equal("o'clock", Sql(Db, "select Units from TableData where TableName = 'Fuel A'"))

        Sql(Db, "create trigger refuse before update on TableData when new.Units = 'x' begin select raise(abort, 'refused'); end")
        mDatabase.dsTableData.Tables(0).Rows(1)("Units") = "x"
        Answering(AddressOf main.TestButtonToolStripMenuItem.PerformClick, "OK") ' the error, and no "Finished"
        Assert.True(mDatabase.dsTableData.HasChanges)

        mDatabase.dsTableData.Tables(0).Rows(1)("Units") = "s"
        Answering(AddressOf main.CancelDatasetChangesToolStripMenuItem.PerformClick, "Yes", "OK")
        Assert.Equal("o'clock", mDatabase.dsTableData.Tables(0).Rows(1)("Units"))
        Assert.False(mDatabase.dsTableData.HasChanges)
    End Sub

    ' Closing the program with unsaved edits asks to save them and saves on Yes. The program then
    ' calls Application.Exit: an open form that refuses to close keeps it from ending the test run.
    <Fact>
    Public Sub ExitPromptSavesDatasetEdits()
        mDatabase.FillDataset(7, True)
        mDatabase.dsTableData.Tables(0).Rows(0)("Units") = "%"
        Dim main As New MDIParent1, keeper As New Form
        Dim refuse As FormClosingEventHandler = Sub(sender, e) e.Cancel = True
        AddHandler keeper.FormClosing, refuse
        keeper.Show()
        Dim captions As String = Answering(Sub() GetType(MDIParent1).GetMethod("MDIParent1_FormClosing", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main, {main, New FormClosingEventArgs(CloseReason.UserClosing, False)}), "Yes", "OK")
        Assert.Equal("Save Changes", captions.Split("|"c)(0))
        RemoveHandler keeper.FormClosing, refuse
        keeper.Close()
        Assert.Equal("%", Sql(Db, "select Units from TableData where TableName = 'DHP Idle'"))
    End Sub

    ' Database Utilities: Disable Export for DHP named tables goes through every map; Fix Category
    ' Spelling renames the main category; Merge Tables updates the map's tables of the same name
    ' and adds the others, and with 9999 adds every table; its menu item stops at a cancelled
    ' destination.
    <Fact>
    Public Sub DatabaseUtilitiesChangeTableData()
        Answering(AddressOf Module1.ResetOkToExportFlags, "Yes", "OK", "OK")
        Assert.Equal("0|1|1|1", Sql(Db, "select group_concat(OKtoExport, '|') from (select OKtoExport from TableData order by TableName)"))

        Answering(AddressOf mDatabase.FixCategoryError, "OK")
        Assert.Equal("0", Sql(Db, "select count(*) from TableData where MainCategory = 'Torque Managment'"))

        Dim Source As String = NewDatabase()
        AddTables(Source, "7, 'Fuel A', 'new', 'Fuel', 1", "7, 'New T', 'new', 'Fuel', 1", "9, 'Far', 'new', 'Fuel', 1")
        Answering(Sub() mDatabase.CopyToDatabase_DataTables(Source, Db, 7, True), "OK")
        Assert.Equal("DHP Idle rpm|Fuel A new|New T new|Other x|Spark B deg", Sql(Db, "select group_concat(TableName || ' ' || Units, '|') from (select * from TableData order by TableName)"))

        Answering(Sub() mDatabase.CopyToDatabase_DataTables(Source, Db, 9999, True), "OK")
        Assert.Equal("8", Sql(Db, "select count(*) from TableData"))
        Using main As New MDIParent1
            Answering(AddressOf main.ImportMAPFormAnotherDatabaseToolStripMenuItem.PerformClick, "OK", Source, "OK", "Cancel")
        End Using
        File.Delete(Source)
    End Sub

    ' Add OSID to MAP Data table: the grid loads OSIDData and saves an edit (a quote too) and a new
    ' row with empty numbers when closed; an edit the database refuses keeps the grid open.
    <Fact>
    Public Sub OsidGridLoadsAndSavesOsidData()
        Sql(Db, "insert into OSIDData (OSID, MapNumber, Application) values (12345, 7, 'old')")
        Dim frm As New frmDataGridView1 With {.SQLStatement = "Select * from OSIDData order by OSID", .AllowGridAdd = True, .AllowGridEdit = True, .OpenDatasetWhenLoaded = True}
        frm.Show()
        Dim t As DataTable = CType(frm.DataGridView1.DataSource, DataTable)
        t.Rows(0)("Application") = "Jo's"
        Dim Added As DataRow = t.NewRow
        Added("OSID") = 777
        t.Rows.Add(Added)
        Answering(AddressOf frm.Close, "Yes", "OK")
        Assert.Equal("12345 7 Jo's|777 -", Sql(Db, "select group_concat(OSID || ' ' || ifnull(MapNumber, '-') || ' ' || Application, '|') from OSIDData"))

        frm = New frmDataGridView1 With {.SQLStatement = "Select * from OSIDData order by OSID", .AllowGridEdit = True, .OpenDatasetWhenLoaded = True}
        frm.Show()
        Sql(Db, "create trigger refuse before update on OSIDData when new.Application = 'x' begin select raise(abort, 'refused'); end")
        CType(frm.DataGridView1.DataSource, DataTable).Rows(1)("Application") = "x"
        Answering(AddressOf frm.Close, "Yes", "OK")
        Assert.True(frm.Visible)
        Answering(AddressOf frm.Close, "No")
        Assert.Equal("Jo's", Sql(Db, "select Application from OSIDData where OSID = 12345"))
    End Sub

    ''' <summary>Adds tables given as "MapNumber, 'TableName', 'Units', 'MainCategory', OKtoExport".</summary>
    Private Shared Sub AddTables(ByVal path As String, ByVal ParamArray tables() As String)
        For Each t As String In tables
            Dim v() As String = t.Split(","c)
            Sql(path, "insert into TableData (MapNumber, TableName, StartPosition, ElementSize, Factor, Units, DisplayWholeNumbers, AllowNegative, ColumnCount, ColumnHeaders, RowCount, RowHeaders, TableDescription, MainCategory, SubCategory, OKtoExport) values (" &
                v(0) & "," & v(1) & ", '1F00', 1, 1," & v(2) & ", 0, 0, 1, '0', 1, '0', 'd'," & v(3) & ", 'Main'," & v(4) & ")")
        Next
    End Sub
End Class

<CollectionDefinition("Members", DisableParallelization:=True)>
Public Class MembersCollection
End Class
