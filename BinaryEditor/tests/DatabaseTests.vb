' Database jobs of mDatabase on SQLite files made from the shipped schema (needs sqlite3 on PATH).
<Collection("DatabaseLocation")>
Public Class DatabaseTests

    ''' <summary>A new database: the main schema (Schema/TTDB.sql) when asked, then the given SQL.</summary>
    Private Shared Function NewDatabase(ByVal sql As String, Optional ByVal mainSchema As Boolean = True) As String
        ' With the main schema the file comes from TestDatabase.NewDatabase; otherwise a fresh
        ' temp name built from a new Guid is used, so no two tests share a file and the given SQL
        ' alone builds its tables.
        Dim Db As String = If(mainSchema, TestDatabase.NewDatabase, Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString & ".mdb"))
        TestDatabase.Sql(Db, sql)
        ' The mDatabase calls below take no path and work on DatabaseLocation, so it must be set
        ' before them; the shared Collection keeps tests that change this field from running in
        ' parallel.
        BinaryEditor.mDatabase.DatabaseLocation = Db
        Return Db
    End Function

    <Fact>
    Public Sub GetMapNumber_Database_GivesTheMapOfTheOSIDAndZeroWhenUnknown()
        NewDatabase("INSERT INTO OSIDData (OSID, MapNumber) VALUES (12593358, 42);")
        ' OSID 12593358 has a row with MapNumber 42, while OSID 99 has none and gives 0 instead of
        ' an error.
        Assert.Equal(42S, BinaryEditor.mDatabase.GetMapNumber_Database(12593358))
        Assert.Equal(0S, BinaryEditor.mDatabase.GetMapNumber_Database(99))
    End Sub

    <Fact>
    Public Sub DeleteTableFromDatabase_RemovesTheRowAndIsFalseWhenNoRowMatches()
        Dim Db As String = NewDatabase("INSERT INTO TableData (MapNumber, TableName) VALUES (1, 'A'), (1, 'B');")
        ' Both rows have MapNumber 1, yet only 'A' goes, so the argument 1 selects the row's Index
        ' key (A got Index 1, B Index 2), not the map.
        Assert.True(BinaryEditor.mDatabase.DeleteTableFromDatabase(1))
        Assert.Equal("B", Sql(Db, "select group_concat(TableName) from TableData"))
        ' The row with Index 1 is gone, so the same call now matches nothing and returns False.
        Assert.False(BinaryEditor.mDatabase.DeleteTableFromDatabase(1))
    End Sub

    <Fact>
    Public Sub VerifyFields_TableData_AddsTheMissingDateFields()
        ' TableData is made here without the two date columns, and the main schema is skipped so
        ' that only this table exists.
        Dim Db As String = NewDatabase("CREATE TABLE TableData ([Index] INTEGER PRIMARY KEY, MapNumber INTEGER, TableName TEXT);", False)
        Assert.True(BinaryEditor.mDatabase.VerifyFields_TableData(Db))
        Assert.Equal("Index,MapNumber,TableName,DateAdded,LastModified", Sql(Db, "select group_concat(name) from pragma_table_info('TableData')"))
        ' A second check of a table that already has the fields still succeeds and adds nothing.
        Assert.True(BinaryEditor.mDatabase.VerifyFields_TableData(Db))
    End Sub

    <Fact>
    Public Sub ExportAFRSparkTables_PutsTheStartOfEachMapOnTheClipboard()
        ' Map 7 is inserted before map 3, and the row named 'Other' must not appear in the output.
        NewDatabase("INSERT INTO TableData (MapNumber, TableName, StartPosition) VALUES (7, 'AFR Spark Modifier', '1F2A0'), (3, 'AFR Spark Modifier', '0C400'), (3, 'Other', '1');")
        Assert.True(BinaryEditor.mDatabase.ExportAFRSparkTables())
        ' The expected text is a Select Case ordered by MapNumber, 3 before 7, with each case
        ' assigning its StartPosition and followed by a blank line.
        Assert.Equal("Dim StartPos as String" & vbNewLine & vbNewLine & "Select Case MapNumber" & vbNewLine & _
                     "Case 3" & vbNewLine & "    StartPos = ""0C400""" & vbNewLine & vbNewLine & _
                     "Case 7" & vbNewLine & "    StartPos = ""1F2A0""" & vbNewLine & vbNewLine & "End Select", Clipboard.GetText)
    End Sub

    ' Database Utilities > Fill Database Table copies each DHP table into Table_Modifier.db beside
    ' the program; a table without labels gets none of the table before it.
    <Fact>
    Public Sub FillDatabaseTable_CopiesEachTableWithItsOwnHeaders()
        Dim Target As String = Application.StartupPath & "/Table_Modifier.db", Dhp As String = Path.GetTempFileName
        TestDatabase.Sql(Target, ".read " & Schema("Table_Modifier.sql"))
        TestDatabase.Sql(Dhp, ".read " & Schema("DHP.sql"))
        TestDatabase.Sql(Dhp, "insert into OSData (intDevID, intPCMID) values (7, 9352809); insert into CalParameters (intDevID, txtCalParameterTitle, txtColumnLabel, intColumnCount, txtRowLabel, intRowCount, dblCalMinValue, intLength) " &
                         "values (7, 'A', 'rpm,#400#,!400!', 2, 'kpa,#20#,!20!', 2, 0, 2), (7, 'B', null, 1, null, 1, 0, 2)")
        Try
            Answering(AddressOf BinaryEditor.mDatabase.FillDatabaseTable, "OK", Dhp)
            ' Two rows show that both tables were copied, and table B's headers joined by a space
            ' give '0 0', not A's 400 and 20.
            Assert.Equal("2|0 0", Sql(Target, "select count(*), (select Column_Header_String || ' ' || Row_Header_String from TableLocations where Table_Name = 'B') from TableLocations"))
        Finally
            ' Target has a fixed name beside the program, so it is removed even when an assertion
            ' fails.
            File.Delete(Target)
            File.Delete(Dhp)
        End Try
    End Sub

    ' Pairs field names with values, a quoted value with a comma staying one value.
    <Fact>
    Public Sub GenerateUpdateString_KeepsQuotedCommasInOneValue()
        ' Splitting at every comma would give three values; instead the quoted 'x, y' stays whole,
        ' and each name is joined to its value with " = ".
        Assert.Equal("A = 'x, y', B = 3", BinaryEditor.Module1.GenerateUpdateString("A, B", "'x, y', 3"))
    End Sub

    <Fact>
    Public Sub CompactDatabase_LeavesTheCompactedDatabaseInPlace()
        ' Padding each row with 200 x's across 2000 rows and then deleting all rows but one leaves
        ' many free pages, so compaction must make the file smaller.
        Dim Db As String = NewDatabase("WITH RECURSIVE n(i) AS (SELECT 1 UNION ALL SELECT i + 1 FROM n WHERE i < 2000) " & _
                                       "INSERT INTO TableData (MapNumber, TableName) SELECT i, printf('%.200c', 'x') FROM n; DELETE FROM TableData WHERE MapNumber > 1;")
        Dim Before As Long = New FileInfo(Db).Length
        BinaryEditor.mDatabase.CompactDatabase()
        Assert.True(New FileInfo(Db).Length < Before)
        ' No .tmp file may remain beside the database afterwards.
        Assert.False(File.Exists(Db & ".tmp"))
        ' The single row with MapNumber 1 must survive compaction.
        Assert.Equal("1", Sql(Db, "select count(*) from TableData"))
    End Sub

End Class
