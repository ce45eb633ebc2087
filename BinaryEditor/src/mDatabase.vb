Imports System.Data.OleDb
Imports System.IO
Imports readINI.ReadINI

Module mDatabase
    Public dsTableData As DataSet       'dataset for table data settings
    Public DataSetLoaded As Boolean     'flag indicating if database is loaded
    Public DatabaseFieldsVerified As Boolean = False 'flag that gets set once the database has had it's fields verified (makes sure there is a date added/modified field

    Public DatabaseLocation As String = "" 'keeps track of where the database is located
    Public UseDatabaseWhenAvailable As Boolean = False 'flag is set in the Options
    Public UseDatabaseForMAPInfo As Boolean = False 'if getting MAP number start position info should come from database

    Public SortTablesBy As String = ""  'keeps track of how the tables will be sorted

    Public CompactOnExit As Boolean = False 'if user wants to compact the database upon exit
    Public DontAskAboutCompactOnExit As Boolean = False 'if user doesn't want to be prompted to compact database when closing

    Function CompactDatabase() As Boolean
        'this routine compacts the database

        Dim ConString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DatabaseLocation 'database connection string


        Dim objJetEngine As Object  'object to run JET engine - uses late binding
        objJetEngine = CreateObject("JRO.JetEngine")
        Dim args() As Object 'source and destination connection strings
        Try
            args = New Object() {ConString, "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DatabaseLocation & ".tmp ;Jet OLEDB:Engine Type=5"}
            objJetEngine.GetType.InvokeMember("CompactDatabase", Reflection.BindingFlags.InvokeMethod, Nothing, objJetEngine, args)

            File.Delete(DatabaseLocation)
            File.Move((DatabaseLocation & ".tmp"), DatabaseLocation)
            CompactDatabase = True

            If System.Runtime.InteropServices.Marshal.IsComObject(objJetEngine) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(objJetEngine) 'get rid of the engine object since we're done
            objJetEngine = Nothing 'delete the JetEngine
        Catch ex As Exception
            MsgBox("Error compacting database..." & vbNewLine & vbNewLine & ex.Message)
        End Try


    End Function


    Function ExportAFRSparkTables() As Boolean
        'this function goes through the Table Data DB and pulls out all instances of the 'afr spark modifier' location and puts it all in a copy buffer
        Dim Result As Boolean = False

        If DatabaseLocation = "" Then
            MessageBox.Show("You must select a database in the otion menu first.", "Select DB", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If


        Dim dr As OleDb.OleDbDataReader 'holds return data
        Dim cmd As OleDb.OleDbCommand   'holds SQL commands
        Dim cn As OleDb.OleDbConnection 'connection to the database with records we want to update


        'open the database where the records will go
        Dim cs As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DatabaseLocation
        cn = New OleDb.OleDbConnection(cs)
        cn.Open()

        cmd = New OleDb.OleDbCommand("select StartPosition,MapNumber from TableData where TableName = 'AFR Spark Modifier' order by MapNumber", cn) 'combines the AFR Spark modifier table with the proper addresses for each MAP
        dr = cmd.ExecuteReader()

        'holds update string
        Clipboard.Clear() 'empty clipboard
        Dim sString As String = "Dim StartPos as String" & vbNewLine & vbNewLine & "Select Case MapNumber" & vbNewLine

        Try
            If dr.HasRows Then
                Do While dr.Read
                    sString = sString & "Case " & dr(1).ToString() & vbNewLine & "    StartPos = " & Chr(34) & dr(0).ToString() & Chr(34) & vbNewLine & vbNewLine
                Loop
                sString = sString & "End Select"
                Clipboard.SetText(sString) 'puts string into the Clipboard
            End If

            Result = True

        Catch ex As Exception
            MessageBox.Show("There was an error exporting the AFR Spark Modifier locations." & vbNewLine & vbNewLine & ex.Message)
        Finally
            cn.Close() 'close the connection
        End Try

        Return Result

    End Function


    Function GenerateUpdateString_FromDataset(ByVal ds As DataSet, ByVal row As Int16, ByVal cmd As OleDb.OleDbCommand)
        'generates and update string to be used in SQL commands based on the passed dataset and selected row
        'each value goes to cmd as a parameter, in column order, ahead of any the caller adds after
        Dim sString As String = ""
        Dim I As Int16
        Dim s As String

        For I = 1 To (ds.Tables(0).Columns.Count - 1)
            s = ds.Tables(0).Columns(I).ColumnName & " = ?, "
            cmd.Parameters.AddWithValue("@" & ds.Tables(0).Columns(I).ColumnName, ds.Tables(0).Rows(row)(I))
            sString = sString & s
        Next

        sString = sString.Substring(0, sString.Length - 2)  'strip off last ', '

        Return sString

    End Function

    Function GenerateUpdateString_FromDataset_MergeTables(ByVal dsDataReader As OleDb.OleDbDataReader, ByVal ds As DataSet, ByVal row As Int16, ByVal cmd As OleDb.OleDbCommand)
        'generates and update string to be used in SQL commands based on the passed dataset and selected row
        'modified specifically for the 'Merge Tables' option: text values come from the reader
        'each value goes to cmd as a parameter, in column order
        Dim sString As String = ""
        Dim I As Int16
        Dim s As String

        For I = 1 To (ds.Tables(0).Columns.Count - 1)
            s = ds.Tables(0).Columns(I).ColumnName & " = ?, "
            If ds.Tables(0).Columns(I).DataType.ToString = "System.String" Then
                cmd.Parameters.AddWithValue("@" & ds.Tables(0).Columns(I).ColumnName, dsDataReader(I))
            Else
                cmd.Parameters.AddWithValue("@" & ds.Tables(0).Columns(I).ColumnName, ds.Tables(0).Rows(row)(I))
            End If
            sString = sString & s
        Next

        sString = sString.Substring(0, sString.Length - 2)  'strip off last ', '

        Return sString

    End Function

    Function GetMapNumber_Database(ByVal OSID As Long) As Int16
        'gets the MAP number based on the OSID
        Dim MapNumber As Int16 = 0 'holds return data

        If DatabaseLocation = "" Then Exit Function

        Dim cn As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DatabaseLocation) 'connection to the database

        cn.Open()

        Try
            Dim strcom As String
            Dim cmd As OleDb.OleDbCommand

            strcom = "select MapNumber from OSIDData where OSID=" & Val(OSID)
            cmd = New OleDb.OleDbCommand(strcom, cn)
            MapNumber = CShort(Val(cmd.ExecuteScalar))
        Catch ex As Exception
            MsgBox("Error retrieving MAP number..." & vbNewLine & vbNewLine & ex.Message)
        Finally
            cn.Close()
        End Try

        Return MapNumber
    End Function

    Public Function DeleteTableFromDatabase(ByVal TableIndex As Int16) As Boolean
        'this routine deletes a table from the database based on the table Index That is passed in
        Dim Result As Boolean = False

        DatabaseHasChanged = True

        'open the database where the records will go
        Dim cn As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DatabaseLocation)
        cn.Open()

        Dim strcom As String = "delete from TableData where Index=" & TableIndex.ToString
        Dim cmd As New OleDb.OleDbCommand(strcom, cn)

        Try
            'If the value returned is not 0, then update was successful
            If cmd.ExecuteNonQuery() = 0 Then
                Result = False
            Else
                Result = True
            End If
        Catch ex As Exception
            Result = False
            MessageBox.Show("Error deleteing table" & vbNewLine & vbNewLine & ex.Message)
        Finally
            cn.Close()
        End Try

        Return Result
    End Function

    Public Sub ExportTablesFromDB(ByVal IncludeDHPTables As Boolean, Optional ByVal ExportAllTables As Boolean = False)
        'Exports the table data to an ini format file
        Dim FileName As String = ""
        Dim fs As System.IO.FileStream
        Dim sFileContents As String = ""
        Dim sLine As String = "" 'used to hold each record line to be written to file
        Dim sSQL As String 'used to hold SQL info
        Dim cmd As OleDb.OleDbCommand
        Dim ws As System.IO.StreamWriter 'holds file to write info out to

        'first get the file name to be saved to
        Dim dlg As New SaveFileDialog
        dlg.Filter = "Text Files (*.txt)|*.txt" 'set default filter to ini file
        dlg.InitialDirectory = tbl_ExportPath

        dlg.ShowDialog()
        Dim LineBuffer As String = ""
        Dim Skip As Boolean = False 'if this record should be skipped
        Dim I As Integer, count As Integer

        If dlg.FileName <> "" Then
            'need to store the path for the next save
            tbl_ExportPath = dlg.FileName.Substring(0, dlg.FileName.Length - (dlg.FileName.Length - dlg.FileName.LastIndexOfAny({"\"c, "/"c})))
            FileName = dlg.FileName   'get the file name and path
            If File.Exists(FileName) Then
                File.Delete(FileName)
            End If
        Else
            Exit Sub
        End If


        I = 0
        count = dsTableData.Tables(0).Rows.Count
        ' you could use the count anywhere along with all the rest of the code you have.

        Dim dlgProgress As New ProgressDialog
        dlgProgress.ProgressBar1.Maximum = count
        dlgProgress.Height = 86
        dlgProgress.MdiParent = MDIParent1
        dlgProgress.StartPosition = FormStartPosition.CenterParent
        dlgProgress.Show()

        If (count > 0) Then
            Dim TableName As String = ""
            Dim Temp As String = ""
            Dim DestFilePath As String = ""
            'open file for output

            Dim TableCount As Integer = 0
            ws = New System.IO.StreamWriter(FileName)
            ws.WriteLine("Case " & CStr(GetMapNumber(Current_BIN_OSID)))

            Dim bIncludeIt As Boolean = False
            Try
                For I = 0 To count - 1
                    dlgProgress.Skipping.Text = "Yes"
                    TableName = dsTableData.Tables(0).Rows(I).Item("TableName").ToUpper
                    If IncludeDHPTables = False Then
                        If TableName.Contains("DHP") Then 'if table is a DHP table it is only included if using the "LogSpark" decoding method
                            bIncludeIt = False
                        Else 'this table is an Ostrich Table and should be included in the copy
                            bIncludeIt = True
                        End If
                    Else
                        bIncludeIt = True
                    End If

                    If dsTableData.Tables(0).Rows(I).Item("OKtoExport") = 0 Then bIncludeIt = False 'user doesn't want this one exported

                    If ExportAllTables = True Then bIncludeIt = True 'we are overriding since we're exporting all tables; old code - export selected tables
                    If bIncludeIt Then
                        TableCount += 1
                        If dsTableData.Tables(0).Rows(I).Item("DisplayWholeNumbers") = 1 Then
                            ws.WriteLine("    Table_Information(0," & TableCount.ToString & ") = " & Chr(34) & "YES" & Chr(34))
                        Else
                            ws.WriteLine("    Table_Information(0," & TableCount.ToString & ") = " & Chr(34) & "NO" & Chr(34))
                        End If
                        ws.WriteLine("    Table_Information(1," & TableCount.ToString & ") = " & Chr(34) & dsTableData.Tables(0).Rows(I).Item("TableName") & Chr(34))
                        ws.WriteLine("    Table_Information(2," & TableCount.ToString & ") = " & Chr(34) & dsTableData.Tables(0).Rows(I).Item("StartPosition") & Chr(34))
                        ws.WriteLine("    Table_Information(3," & TableCount.ToString & ") = " & Chr(34) & dsTableData.Tables(0).Rows(I).Item("ElementSize") & Chr(34))
                        ws.WriteLine("    Table_Information(4," & TableCount.ToString & ") = " & Chr(34) & dsTableData.Tables(0).Rows(I).Item("Factor") & Chr(34))
                        ws.WriteLine("    Table_Information(5," & TableCount.ToString & ") = " & Chr(34) & dsTableData.Tables(0).Rows(I).Item("Units") & Chr(34))
                        ws.WriteLine("    Table_Information(6," & TableCount.ToString & ") = " & Chr(34) & dsTableData.Tables(0).Rows(I).Item("ColumnCount") & Chr(34))
                        ws.WriteLine("    Table_Information(7," & TableCount.ToString & ") = " & Chr(34) & dsTableData.Tables(0).Rows(I).Item("RowCount") & Chr(34))
                        ws.WriteLine("    Table_Information(8," & TableCount.ToString & ") = " & Chr(34) & Chr(34) & "  'not Used")
                        ws.WriteLine("    Table_Information(9," & TableCount.ToString & ") = " & Chr(34) & Chr(34) & "  'not Used")
                        If dsTableData.Tables(0).Rows(I).Item("AllowNegative") = 1 Then
                            ws.WriteLine("    Table_Information(10," & TableCount.ToString & ") = " & Chr(34) & "YES" & Chr(34))
                        Else
                            ws.WriteLine("    Table_Information(10," & TableCount.ToString & ") = " & Chr(34) & "NO" & Chr(34))
                        End If
                        ws.WriteLine("    Table_Information(11," & TableCount.ToString & ") = " & Chr(34) & dsTableData.Tables(0).Rows(I).Item("TableDescription") & Chr(34))
                        ws.WriteLine("    Table_Information(12," & TableCount.ToString & ") = " & Chr(34) & dsTableData.Tables(0).Rows(I).Item("ColumnHeaders") & Chr(34))
                        ws.WriteLine("    Table_Information(13," & TableCount.ToString & ") = " & Chr(34) & dsTableData.Tables(0).Rows(I).Item("RowHeaders") & Chr(34))
                        ws.WriteLine("    Table_Information(14," & TableCount.ToString & ") = " & Chr(34) & dsTableData.Tables(0).Rows(I).Item("SubCategory") & Chr(34))
                        ws.WriteLine("    Table_Information(15," & TableCount.ToString & ") = " & Chr(34) & dsTableData.Tables(0).Rows(I).Item("MainCategory") & Chr(34))
                        ws.WriteLine("")
                    End If
                    dlgProgress.Counter.Text = I.ToString
                    Application.DoEvents()
                Next
                ws.WriteLine("    'Map Number: " & CStr(GetMapNumber(Current_BIN_OSID)) & "    Table Count: " & CStr(TableCount))
                ws.WriteLine("")

                dlgProgress.Close()
                ws.Close() 'the count goes into the file once the lines above are written to it
                writeINI(FileName, "Main", "Table_Count", TableCount.ToString)
                'Following may need to be removed b/c I modified how it works to flag if the tables are not important
                MessageBox.Show("Finished exporting " & TableCount.ToString & " out of " & count.ToString & " tables to " & vbNewLine & FileName, "Finished Export", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                dlgProgress.Close()
                MessageBox.Show("There was an error exporting the tables to " & FileName & vbNewLine & vbNewLine & ex.Message, "Export Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                ws.Close()
            End Try

        End If
    End Sub

    Function FillDataset(ByVal MapNumber As String, ByVal ClearDataset As Boolean) As Boolean
        'fills the dsTableData dataset with the tables for the passed MAP number from the database
        '"ALL" loads the tables of every MAP number, "Empty" loads only the field structure (no tables)
        'returns True if the dataset was filled
        Dim Result As Boolean = False

        DataSetLoaded = False
        If DatabaseLocation = "" Then Return False

        'the Index goes first then the same field order used when saving the dataset (see UpdateDataset)
        Dim FieldList As String
        FieldList = "Index, MapNumber, TableName, StartPosition, ElementSize, Factor, Units, DisplayWholeNumbers, AllowNegative, ColumnCount, ColumnHeaders, RowCount, RowHeaders, TableDescription, MainCategory, SubCategory, OKtoExport, DateAdded, LastModified"

        Dim cn As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DatabaseLocation)
        Dim sSQL As String = "select " & FieldList & " from TableData"
        Dim da As New OleDb.OleDbDataAdapter(sSQL, cn)

        Select Case MapNumber
            Case "ALL"
            Case "Empty"
                sSQL = sSQL & " where Index is Null" 'Index is never empty so no records are returned
            Case Else
                sSQL = sSQL & " where MapNumber=?"
                da.SelectCommand.Parameters.AddWithValue("@MapNumber", Val(MapNumber))
        End Select
        If SortTablesBy <> "" Then sSQL = sSQL & " order by " & SortTablesBy
        da.SelectCommand.CommandText = sSQL

        Try
            cn.Open()
            'start over unless the tables are being added to the ones already loaded
            If ClearDataset Then dsTableData = New DataSet
            da.Fill(dsTableData)

            Result = True
        Catch ex As Exception
            MsgBox("Error loading the tables from the database..." & vbNewLine & vbNewLine & ex.Message)
        Finally
            cn.Close()
        End Try

        DataSetLoaded = Result
        Return Result
    End Function

    Function UpdateDataset(ByVal DatasetToUpdate As DataSet, ByVal DatabaseToUpdate As String) As Boolean
        'this routine works differently than the routine that updates the Location Database.
        'This sub composites a string and builds multiple SQLqueries. Each line in the query just sets a value for one field as opposed
        'to building one long query statement to setup all the fields on that record
        'the Database in the DatabaseToUpdate variable is the full path to the DB that will be updated
        'the DatasetToUpdate is the original dataset that was used to fill the DB after it was modified


        Dim dsChanges As DataSet 'holds any dataset changes between the dataset and the database
        Dim RowCount As Int16    'count of how many datarows in dataset
        Dim RowNumber As Int16   'used to indicate row in the dataset to modify and used when updating the database
        Dim ProgressBar As ProgressDialog 'used when saving large number of records
        dsChanges = DatasetToUpdate.GetChanges 'get the changes from the dataset

        If dsChanges Is Nothing = True Then 'no output from Get Changes
            Exit Function
        Else
            If dsChanges.Tables(0).Rows.Count <= 0 Then 'no records in the dataset
                MessageBox.Show("There are no changes to save!") 'no changes let user know
                Exit Function
            End If
        End If

        DatabaseHasChanged = True 'set flag indicating database has changes that haven't been saved

        Dim sSQL As String  'holds the SQL update command
        Dim ErrorOccured As Boolean = False  'hold error flags - generally used to indicate if there was an error and the whole update process should stop
        Dim OSIDData As String = ""

        'open the database where the records will go
        Dim cn As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DatabaseToUpdate)
        cn.Open()
        Dim cm As New OleDb.OleDbCommand

        cm.Connection = cn

        Dim ValueLine As String = "" ' holds list of values to insert into the database from the dsTableData dataset

        Dim RecordCount As Int16 'total number of records to save

        Dim UpdateCommand As String = "" 'holds SQL update command
        Dim ID As String = "" 'holds SQL commands
        Dim CurrentDSID As Int16    'holds the ID in the dataset for update
        Dim ExistingIndex As String 'holds the Index of an existing row sharing common key

        ProgressBar = Nothing

        'set parametherized portion of SQL command

        Dim FieldList As String
        FieldList = "MapNumber, TableName, StartPosition, ElementSize, Factor, Units, DisplayWholeNumbers, AllowNegative, ColumnCount, ColumnHeaders, RowCount, RowHeaders, TableDescription, MainCategory, SubCategory, OKtoExport, DateAdded, LastModified"

        RecordCount = dsChanges.Tables(0).Rows.Count 'total number of records to save
        If RecordCount > 50 Then
            'create progress form to display updates
            ProgressBar = New ProgressDialog
            ProgressBar.ProgressBar1.Maximum = RecordCount
            ProgressBar.ProgressBar1.Minimum = 0
            ProgressBar.ProgressBar1.Value = 0
            ProgressBar.StartPosition = FormStartPosition.CenterScreen 'set ProgressBar to appear in the center of the screen
            ProgressBar.Show()
        End If

        For RowNumber = 0 To RecordCount - 1
            'update progress dialog
            If RecordCount > 50 Then
                ProgressBar.ProgressBar1.Value = RowNumber
                ProgressBar.Label1.Text = RowNumber.ToString & " of " & CStr(RecordCount)
                Application.DoEvents() 'display update
            End If

            ValueLine = SetValString(dsChanges, RowNumber)
            cm.Parameters.Clear() 'the last row's UPDATE values

            'Make sure we're not trying to add another copy of an existing row
            If dsChanges.Tables(0).Rows(RowNumber).RowState <> DataRowState.Added Then
                'get the row in the database that we need to update

                'If index is there, only use it
                If IsDBNull(dsChanges.Tables(0).Rows(RowNumber).Item("index")) = False Then
                    cm.CommandText = "select index from TableData where index=" & dsChanges.Tables(0).Rows(RowNumber).Item("index")
                    Try
                        ExistingIndex = cm.ExecuteScalar 'run the Scalar
                    Catch ex As Exception
                        MsgBox("Error checking record" & vbNewLine & ex.Message)
                        ErrorOccured = True
                    End Try

                    'if the OSID record exists in the Database and has changed, set CurrentDSID equal to the OSID in the database
                    CurrentDSID = Val(dsChanges.Tables(0).Rows(RowNumber).Item("index"))
                Else
                    cm.CommandText = "select index from TableData where MapNumber=? AND TableName=?"
                    cm.Parameters.Clear()
                    cm.Parameters.AddWithValue("@MapNumber", dsChanges.Tables(0).Rows(RowNumber).Item("MapNumber"))
                    cm.Parameters.AddWithValue("@TableName", dsChanges.Tables(0).Rows(RowNumber).Item("TableName"))
                    Try
                        ExistingIndex = cm.ExecuteScalar 'run the Scalar
                    Catch ex As Exception
                        MsgBox("Error checking record" & vbNewLine & ex.Message)
                        ErrorOccured = True
                    End Try
                    cm.Parameters.Clear()
                    'if the OSID record exists in the Database, set CurrentDSID equal to the ID in the Database
                    If ExistingIndex <> "" Then
                        CurrentDSID = Val(ExistingIndex)
                    Else
                        'There was an error creating the record
                        ErrorOccured = True
                    End If
                End If
            End If

            'Save record if there was no error- update it if it exists previously, add it if new
            If ErrorOccured = False Then
                If ExistingIndex = "" Or dsChanges.Tables(0).Rows(RowNumber).RowState = DataRowState.Added Then
                    'append new record if does not exist
                    UpdateCommand = "INSERT INTO TableData (" & FieldList & ") VALUES (" & ValueLine & ")" 'create append statement that will create a new record in the database
                Else
                    'update existing record
                    UpdateCommand = "UPDATE TableData SET " & GenerateUpdateString_FromDataset(dsChanges, RowNumber, cm) & " where index=" & CurrentDSID.ToString 'create update statement
                End If

                'run update command
                cm.CommandText = UpdateCommand
                Try
                    cm.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("Error saving record" & vbNewLine & ex.Message)
                    ErrorOccured = True
                End Try
            End If
        Next
        If RecordCount > 50 Then ProgressBar.Close() 'if used, close the progress bar

        'close database connection
        Try
            cn.Close()
        Catch ex As Exception
            MsgBox("Error closing database connection..." & vbNewLine & ex.Message)
        End Try

        'Save changes to Dataset - only if minimal
        If ErrorOccured = False Then

            Try
                DatasetToUpdate.AcceptChanges() 'saves changes to the dataset
            Catch ex As Exception
                MsgBox("Error saving changes to Dataset..." & vbNewLine & ex.Message)
                ErrorOccured = True
            End Try
        End If
        If ErrorOccured = False Then MessageBox.Show("Finished saving changes to database.")

        Return ErrorOccured 'will return False if successful. True if not.
    End Function

    Function VerifyFields_TableData(ByVal DestDB) As Boolean
        'this function makes sure that the field names that should be in the database are there and adds them if they aren't
        '  this prevents current databases from failing when importing INI files or updating the database if the table
        '  field structure has changed.

        'work in progress - right now it just verifies the name and date added/modified fields

        Dim sDB As String 'this will be the database being updated
        Dim ConString As String 'database connection string
        Dim cn As OleDb.OleDbConnection
        Dim da As OleDb.OleDbDataAdapter
        Dim sSQL As String
        Dim ds As New DataSet
        Dim cm As New OleDb.OleDbCommand
        Dim VerifiedOK As Boolean = False

        sDB = ""
        If Not DestDB = "" Then
            sDB = DestDB
        Else
            'there was no destination database passed to this sub so use the default location
            sDB = DatabaseLocation
        End If

        'first make sure that there is a database to verify
        If sDB = "" Then
            MessageBox.Show("No database available!") 'user didn't select an existing database to verify.
            VerifiedOK = False
            Exit Function
        End If

        'open the database where the records will go
        ConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sDB
        cn = New OleDb.OleDbConnection(ConString)
        cn.Open()

        'figure out the sql statement to retrieve only the records I want
        sSQL = "select * from TableData"
        da = New OleDb.OleDbDataAdapter(sSQL, cn)
        cm.Connection = cn

        'setup array of field names to look for in the database
        Dim FieldList(1) As String
        FieldList(0) = "DateAdded"
        FieldList(1) = "LastModified"

        Try
            da.Fill(ds)
            Dim FieldName As String = ""
            Dim FieldToCompare As String = ""
            Dim FieldExists As Boolean = False
            Dim I As Int16, J As Int16

            For I = 0 To FieldList.Length - 1
                For J = 0 To ds.Tables(0).Columns.Count - 1
                    FieldName = ds.Tables(0).Columns(J).ToString.ToLower
                    FieldToCompare = FieldList(I)
                    If FieldName = FieldToCompare.ToLower Then
                        FieldExists = True
                        Exit For
                    End If
                Next

                If FieldExists = False Then 'add in the field if it doesn't exist
                    cm.CommandText = "ALTER TABLE TableData ADD COLUMN " & FieldToCompare & " Text(50);"
                    Try
                        cm.ExecuteNonQuery()
                    Catch ex As Exception
                        MessageBox.Show("Error adding " & FieldToCompare & " field to TableData" & vbNewLine & vbNewLine & ex.Message)
                        VerifiedOK = False
                        Exit Function
                    End Try
                End If

                FieldExists = False
            Next

            VerifiedOK = True

        Catch ex As Exception
            MsgBox(ex.Message)
            VerifiedOK = False
        Finally
            cn.Close()
        End Try

        If VerifiedOK = False Then
            MessageBox.Show("The fields in the database located at " & DatabaseLocation & " have not been verified...")
        End If

        'return value will be used later to verify fields 
        Return VerifiedOK
    End Function

    Public Sub ImportINItoDatabase()
        'this function reads in an ini file with calibration data and imports it into the .db file that will be saved for editing put on the web...

        'verify the fields exist before starting
        If Not VerifyFields_TableData(DatabaseLocation) Then
            MessageBox.Show("Can not continue - missing fields in table")
            Exit Sub
        End If

        'get a file from user
        MessageBox.Show("Select the ini file you want to import the tables from.")

        Dim dlg As New OpenFileDialog
        dlg.Filter = "INI Files (*.ini)|*.ini|All files (*.*)|*.*"
        dlg.ShowDialog()

        If dlg.FileName = "" Then Exit Sub

        'open the database so that the info can be saved into it
        Dim cn As OleDb.OleDbConnection
        Dim sCS As String 'database connection string
        sCS = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DatabaseLocation
        cn = New OleDb.OleDbConnection(sCS)
        cn.Open()

        'setup log file to keep track of what happened
        Dim ErrorFile As String = Application.StartupPath & "\ImportError.log" 'file path to log file
        Dim ws As New System.IO.StreamWriter(ErrorFile, True)
        ws.WriteLine(" ")
        ws.WriteLine("Log started " & DateTime.Today.ToLongDateString & " at " & Now().TimeOfDay.ToString)

        Dim NewDate As String = "" 'holds dates to be put into the database showing when records were added or modified 
        'variables used during import process
        Dim sHexAddress As String = ""  'holds address from ini file

        Dim sMAPNumber As String = ""   'holds Map Number for Current OSID

        Dim sTableName As String = ""
        Dim sTableDescription As String = ""
        Dim sMultiplier As String = ""  'scale factor for a table not straight
        Dim sInsertVals(20) As String 'holds fields to be inserted into the TableData
        Dim sFields As String = ""  'holds field names to be inserted into the TableData
        Dim sValues As String = ""  'holds values to be inserted into the TableData
        Dim sSQL As String = "" 'holds sql commands
        Dim sPeekString As String = "" 'holds peek string to check for existing record
        Dim sUpdateString As String = "" 'holds update string to add to existing record
        Dim cmd As OleDb.OleDbCommand 'command used for sql statement
        Dim AlowNegative As Byte
        Dim DisplayWholeNumbers As Byte
        Dim OSID As String
        Dim ExistingRecordFound As String
        Dim ErrorOccured As Boolean = False

        cmd = New OleDb.OleDbCommand
        cmd.Connection = cn

        'setup progress dialog in case import takes a long time - makes user feel better :)
        Dim dlgProgress As New ProgressDialog 'create instance of dialog to display progress
        dlgProgress.StartPosition = FormStartPosition.CenterScreen
        dlgProgress.Show()

        'actually importing routine
        NewDate = Now().ToShortDateString & " " & Now().ToShortTimeString

        Try
            OSID = sGetINI(dlg.FileName, "Main", "OSID", "0") 'get the OSID from the ini file
            sMAPNumber = GetMapNumber(OSID)
            If CDbl(sMAPNumber) = 0 Then
                If MessageBox.Show("Can not find a MAP number for this ini file." & vbNewLine & vbNewLine & "Would you like to enter one manually?", "MAP number not available", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    'user wants to enter MAP number manually because it was not found in the XML file
                    sMAPNumber = InputBox("Enter the MAP number for this ini file in the box below (enter 0 to cancel).")
                End If
            End If

            If Not Val(sMAPNumber) = 0 Then 'if there is an OSID, then import the file.
                'setup progressbar
                dlgProgress.ProgressBar1.Maximum = (Val(sGetINI(dlg.FileName, "Main", "Table_Count", "0")) - 1)
                For I As Integer = 0 To (Val(sGetINI(dlg.FileName, "Main", "Table_Count", "0")) - 1)

                    'convert string yes/no values to 1 = yes 0 = no
                    If sGetINI(dlg.FileName, I.ToString, "Allow_Negatives", "NO").ToUpper = "YES" Then
                        AlowNegative = 1
                    Else
                        AlowNegative = 0
                    End If
                    If sGetINI(dlg.FileName, I.ToString, "DisplayWholeNumbers", "NO").ToUpper = "YES" Then
                        DisplayWholeNumbers = 1
                    Else
                        DisplayWholeNumbers = 0
                    End If

                    sHexAddress = sGetINI(dlg.FileName, I.ToString, "Start_Position", "0")
                    sTableName = sGetINI(dlg.FileName, I.ToString, "Table_Name", " ")
                    dlgProgress.ProgressBar1.Value = I 'update progress dialog
                    dlgProgress.Label1.Text = "Importing " & sTableName
                    dlgProgress.ProgressBar1.Refresh()
                    Application.DoEvents()

                    'common fields
                    sFields = "MapNumber, TableName, StartPosition, ElementSize, Factor, Units, DisplayWholeNumbers, AllowNegative, ColumnCount, ColumnHeaders, RowCount, RowHeaders, TableDescription, MainCategory, SubCategory, DateAdded, LastModified"
                    sValues = "?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?"
                    Dim oValues() As Object = {Val(sMAPNumber), sTableName, sHexAddress, Val(sGetINI(dlg.FileName, I.ToString, "Element_Size", "0")), Val(sGetINI(dlg.FileName, I.ToString, "Factor", "0")), sGetINI(dlg.FileName, I.ToString, "Units", "0"), DisplayWholeNumbers, AlowNegative, sGetINI(dlg.FileName, I.ToString, "Column_Count", "0"), sGetINI(dlg.FileName, I.ToString, "Column_Headers", "0"), sGetINI(dlg.FileName, I.ToString, "Row_Count", "0"), sGetINI(dlg.FileName, I.ToString, "Row_Headers", "0"), sGetINI(dlg.FileName, I.ToString, "Table_Description", " "), sGetINI(dlg.FileName, I.ToString, "Category", " "), sGetINI(dlg.FileName, I.ToString, "SubCategory", " "), NewDate, NewDate}

                    sPeekString = "select tablename from TableData where MapNumber=? AND StartPosition=?"

                    cmd.CommandText = sPeekString
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@MapNumber", Val(sMAPNumber))
                    cmd.Parameters.AddWithValue("@StartPosition", sHexAddress)
                    ExistingRecordFound = cmd.ExecuteScalar
                    cmd.Parameters.Clear()
                    If ExistingRecordFound <> "" Then
                        Dim result As MsgBoxResult
                        'Record already exists - let user know and see if they want to overwrite the one that already exists
                        result = MessageBox.Show("There is a problem saving the table named - " & sTableName & " - to the database." & vbNewLine & vbNewLine & "There is a table named - " & ExistingRecordFound & " - that starts at " & sHexAddress & " for MAP number " & sMAPNumber & vbNewLine & vbNewLine & "Do you want to overwrite the existing entry?", "Duplicate Entry", MessageBoxButtons.YesNoCancel)
                        If result = MsgBoxResult.Yes Then
                            'update existing
                            sUpdateString = "UPDATE TableData SET " & sFields.Replace(", ", " = ?, ") & " = ? where MapNumber=? AND StartPosition=?"
                            cmd.CommandText = sUpdateString
                            cmd.Parameters.Clear()
                            AddParameterValues(cmd, oValues)
                            AddParameterValues(cmd, New Object() {Val(sMAPNumber), sHexAddress})
                            Try
                                cmd.ExecuteNonQuery()
                            Catch ex As Exception
                                ws.WriteLine("Error Updating Record - " & ex.Message)
                                ws.WriteLine("     " & sUpdateString)
                                ErrorOccured = True
                            End Try
                            cmd.Parameters.Clear()
                        ElseIf result = MsgBoxResult.Cancel Then
                            GoTo ImportingDone
                        End If

                    Else
                        'new record - add it
                        'add new table data
                        sUpdateString = "INSERT INTO TableData (" & sFields & ") VALUES (" & sValues & ")"
                        cmd.CommandText = sUpdateString
                        cmd.Parameters.Clear()
                        AddParameterValues(cmd, oValues)
                        Try
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception
                            ws.WriteLine("Error Adding Record - " & ex.Message)
                            ws.WriteLine("     " & sUpdateString)
                            ErrorOccured = True
                        End Try
                        cmd.Parameters.Clear()
                    End If

                Next
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            ws.WriteLine("Error Reading INI file - " & ex.Message)
            ErrorOccured = True
        End Try

ImportingDone:
        cn.Close()
        ws.Close()

        dlgProgress.Close()
        If ErrorOccured Then
            'an error occured, writing info to log file - display to user some info
            If MessageBox.Show("There were errors during the importing/updating routine." & vbNewLine & vbNewLine & "Details of the errors were written to an error log file located at" & vbNewLine & Application.StartupPath & "\ImportError.log" & vbNewLine & vbNewLine & "Would you like to view the file now?", "Error", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                'open error log
                Shell("notepad.exe " & ErrorFile, AppWinStyle.MinimizedFocus)
            End If
        End If
        MsgBox("Finished importing the calibration file")

    End Sub

    Public Sub FillDatabaseTable()
        'this function reads in a DHP database from the old calibration file and converts it into the .db file that will be saved for editing put on the web...

        'get a file from user
        MessageBox.Show("Select the DHP Database to import the tables from")

        Dim dlg As New OpenFileDialog
        dlg.Filter = "DHP Database file (*.dbf)|*.dbf|All files (*.*)|*.*"
        dlg.ShowDialog()

        If dlg.FileName = "" Then Exit Sub

        'open the DHP Database file so that the tables can be read from it
        Dim cn As OleDb.OleDbConnection
        Dim sCS As String 'database connection string

        sCS = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dlg.FileName & ";"
        cn = New OleDb.OleDbConnection(sCS)
        cn.Open()

        'open the Table_Modifier.db file so that the info can be saved into it
        Dim cn2 As OleDb.OleDbConnection
        Dim sCS2 As String 'database connection string
        sCS2 = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\Table_Modifier.db" & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
        cn2 = New OleDb.OleDbConnection(sCS2)
        cn2.Open()

        'have to get the names of each text file for conversion
        Dim cmd As OleDb.OleDbCommand
        Dim sSQL As String

        'get the OSID, Map number, and OS description info first
        'put it one time for each OSID into the database
        sSQL = "Select * from OSData"
        cmd = New OleDb.OleDbCommand(sSQL, cn)

        Dim dr As OleDb.OleDbDataReader 'holds return data
        Dim dr2 As OleDb.OleDbDataReader 'holds return data
        Dim sOSID As String
        Dim sMapNumber As String
        Dim sOSDescription As String

        Dim sAllegroID As String = ""  'holds parameter to search database for
        Dim sCommand As String = ""
        Dim sGridPrefix As String = ""
        Dim I As Int32, iCount As Int32
        Dim sGridString As String = ""  'current grid depending on OSID
        Dim sQNXID As String = ""       'current os #

        Dim sFields As String = ""  'holds field names to be inserted into the TableData
        Dim sValues As String = ""  'holds values to be inserted into the TableData
        Dim sSQL2 As String = "" 'holds sql commands

        Dim NewDate As String = "" 'holds dates to be put into the database showing when records were added or modified 
        Dim isRV As Boolean = False 'assume tables are not 32 bit (not a verampeg table)
        Dim bHasMultiplier As Boolean 'assume no multiplier value
        Dim Column_Count As Int16

        Dim sColumnHeaders As String = "" 'holds column Headers string value into variable
        Dim sRowHeaders As String = "" 'holds row Headers string value into variable
        Dim sTemp As String = ""
        Dim AlowNegative As Int16

        Try
            dr = cmd.ExecuteReader()
            While dr.Read()
                I = I + 1 'counter for number of records
                iCount = 0 'used to count number of tables included in this OSID

                sCommand = "select * from CalParameters where intDevID=" & dr.Item("intDevID")
                Dim cmd2 As OleDb.OleDbCommand = New OleDb.OleDbCommand(sCommand, cn)
                Dim sOldStart As String = "" 'holds old tables start location 
                Dim sTempStart As String = "" 'holds start locations that start with a 0x or x
                Dim sTableName As String = "" 'old name of table i.e. aud_array_x
                Dim sTempName As String = "" 'Any name of table that starts with aud_
                Dim sTextName As String = "" 'name of text file holding table i.e. table_0011.txt
                Dim sHexAddress As String = ""  'holds address from file
                Dim sHeaders As String = "" 'holds column/row headers depending on table information
                Dim sMapNumber_PCM As String
                Dim sMultiplier As String = ""  'scale factor for a table not straight
                Dim sUnits As String = ""       'units for table
                Dim sDescription As String = "" 'plain English table description

                Try
                    Dim dr2Setup As OleDb.OleDbDataReader = cmd2.ExecuteReader()
                    While dr2Setup.Read()
                        iCount = iCount + 1 'incerement table counter for this OSID

                        'get type of cal map
                        sColumnHeaders = "" 'a table without labels gets none of the last table's
                        sRowHeaders = ""
                        If IsDBNull(dr2Setup("txtColumnLabel")) = False Then
                            sColumnHeaders = SplitHeaders(dr2Setup("txtColumnLabel"), dr2Setup("intColumnCount"), False)
                        End If

                        If IsDBNull(dr2Setup("txtRowLabel")) = False Then
                            sRowHeaders = SplitHeaders(dr2Setup("txtRowLabel"), dr2Setup("intRowCount"), False)
                        End If
                        If sColumnHeaders = "" Then sColumnHeaders = "0"
                        If sRowHeaders = "" Then sRowHeaders = "0"

                        If dr2Setup("dblCalMinValue") < 0 Then
                            AlowNegative = 1
                        Else
                            AlowNegative = 0
                        End If

                        'now go through rest of fields and save them if they are there
                        sSQL = "insert into TableLocations (OSID, Table_Name, Table_Description, Start_Position, Multiplier, Element_Size, Unit_Value, Allow_Negatives, Column_Count, Column_Header_String, Column_Header_Start, Column_Header_Step, Row_Count, Row_Header_String, Row_Header_Start, Row_Header_Step)"
                        sTemp = "(?, ?, ?, ?, ?, ?, ?, ?, ?, ?, 0, 5, ?, ?, 0, 5)"
                        sSQL2 = sSQL & " Values " & sTemp
                        cmd = New OleDb.OleDbCommand(sSQL2, cn2)
                        AddParameterValues(cmd, New Object() {dr.Item("intPCMID"), dr2Setup.Item("txtCalParameterTitle").ToString, dr2Setup.Item("txtCalParameterDescription").ToString, dr2Setup.Item("txtHexAddress").ToString, dr2Setup.Item("dblCalIncrementValue").ToString, dr2Setup.Item("intLength"), dr2Setup.Item("txtUnits").ToString, AlowNegative, dr2Setup.Item("intColumnCount"), sColumnHeaders, dr2Setup.Item("intRowCount"), sRowHeaders})
                        cmd.ExecuteNonQuery()
                    End While
                    dr2Setup.Close()

                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End While

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        If dr IsNot Nothing Then dr.Close()
        cn.Close()
        cn2.Close()
    End Sub

    Function EditRowInDS(ByVal DestDS As DataSet, ByVal DestIndex As Int16, ByVal SourceDS As DataSet, ByVal SourceRowNumber As Int16) As Boolean
        'edits a row in the destination DS with the source DS values

        Dim ErrorOccured As Boolean = False
        Dim I As Int16
        Dim sTemp As String = ""
        For I = 0 To DestDS.Tables(0).Rows.Count - 1
            Try
                If Not IsDBNull(DestDS.Tables(0).Rows(I)("Index")) Then 'if not it's the same as the destination database
                    If DestDS.Tables(0).Rows(I)("Index") = DestIndex Then
                        'this is the correct row for the dest. db.
                        With DestDS.Tables(0)
                            .Rows(I)("MapNumber") = SourceDS.Tables(0).Rows(SourceRowNumber)("MapNumber")
                            .Rows(I)("TableName") = SourceDS.Tables(0).Rows(SourceRowNumber)("TableName")
                            .Rows(I)("StartPosition") = SourceDS.Tables(0).Rows(SourceRowNumber)("StartPosition")
                            .Rows(I)("ElementSize") = SourceDS.Tables(0).Rows(SourceRowNumber)("ElementSize")
                            .Rows(I)("Factor") = SourceDS.Tables(0).Rows(SourceRowNumber)("Factor")
                            .Rows(I)("Units") = SourceDS.Tables(0).Rows(SourceRowNumber)("Units")
                            .Rows(I)("DisplayWholeNumbers") = SourceDS.Tables(0).Rows(SourceRowNumber)("DisplayWholeNumbers")
                            .Rows(I)("AllowNegative") = SourceDS.Tables(0).Rows(SourceRowNumber)("AllowNegative")
                            .Rows(I)("ColumnCount") = SourceDS.Tables(0).Rows(SourceRowNumber)("ColumnCount")
                            .Rows(I)("ColumnHeaders") = SourceDS.Tables(0).Rows(SourceRowNumber)("ColumnHeaders")
                            .Rows(I)("RowCount") = SourceDS.Tables(0).Rows(SourceRowNumber)("RowCount")
                            .Rows(I)("RowHeaders") = SourceDS.Tables(0).Rows(SourceRowNumber)("RowHeaders")

                            sTemp = SourceDS.Tables(0).Rows(SourceRowNumber)("TableDescription").ToString.Replace("''", "'") 'remove duplicate ' so that we can make sure that the ' are still being replaced with "
                            .Rows(I)("TableDescription") = sTemp.Replace("'", "''") 'replace ' with ''

                            .Rows(I)("MainCategory") = SourceDS.Tables(0).Rows(SourceRowNumber)("MainCategory")
                            .Rows(I)("SubCategory") = SourceDS.Tables(0).Rows(SourceRowNumber)("SubCategory")
                            .Rows(I)("OKtoExport") = SourceDS.Tables(0).Rows(SourceRowNumber)("OKtoExport")
                            .Rows(I)("DateAdded") = SourceDS.Tables(0).Rows(SourceRowNumber)("DateAdded")
                            .Rows(I)("LastModified") = Now().ToShortDateString & " " & Now().ToShortTimeString
                        End With
                        Return True

                    End If

                End If
            Catch ex As Exception
                MsgBox("Error - " & ex.Message)
            End Try


        Next
    End Function

    Sub AddRowToDS(ByVal DestDS As DataSet, ByVal SourceDS As DataSet, ByVal RowNumber As Int16)
        'adds a row to the destination dataset based on an outside source dataset
        Dim RowCount As Integer
        Dim sTemp As String = ""
        RowCount = DestDS.Tables(0).Rows.Count
        With DestDS.Tables(0)
            .Rows.Add()
            .Rows(RowCount)("MapNumber") = SourceDS.Tables(0).Rows(RowNumber)("MapNumber")
            .Rows(RowCount)("TableName") = SourceDS.Tables(0).Rows(RowNumber)("TableName")
            .Rows(RowCount)("StartPosition") = SourceDS.Tables(0).Rows(RowNumber)("StartPosition")
            .Rows(RowCount)("ElementSize") = SourceDS.Tables(0).Rows(RowNumber)("ElementSize")
            .Rows(RowCount)("Factor") = SourceDS.Tables(0).Rows(RowNumber)("Factor")
            .Rows(RowCount)("Units") = SourceDS.Tables(0).Rows(RowNumber)("Units")
            .Rows(RowCount)("DisplayWholeNumbers") = SourceDS.Tables(0).Rows(RowNumber)("DisplayWholeNumbers")
            .Rows(RowCount)("AllowNegative") = SourceDS.Tables(0).Rows(RowNumber)("AllowNegative")
            .Rows(RowCount)("ColumnCount") = SourceDS.Tables(0).Rows(RowNumber)("ColumnCount")
            .Rows(RowCount)("ColumnHeaders") = SourceDS.Tables(0).Rows(RowNumber)("ColumnHeaders")
            .Rows(RowCount)("RowCount") = SourceDS.Tables(0).Rows(RowNumber)("RowCount")
            .Rows(RowCount)("RowHeaders") = SourceDS.Tables(0).Rows(RowNumber)("RowHeaders")

            sTemp = SourceDS.Tables(0).Rows(RowNumber)("TableDescription").ToString.Replace("''", "'") 'remove duplicate ' so that we can make sure that the ' are still being replaced with "
            .Rows(RowCount)("TableDescription") = sTemp.Replace("'", "''") 'replace ' with ''



            .Rows(RowCount)("MainCategory") = SourceDS.Tables(0).Rows(RowNumber)("MainCategory")
            .Rows(RowCount)("SubCategory") = SourceDS.Tables(0).Rows(RowNumber)("SubCategory")
            .Rows(RowCount)("OKtoExport") = SourceDS.Tables(0).Rows(RowNumber)("OKtoExport")
            .Rows(RowCount)("DateAdded") = SourceDS.Tables(0).Rows(RowNumber)("DateAdded")
            .Rows(RowCount)("LastModified") = Now().ToShortDateString & " " & Now().ToShortTimeString
        End With
    End Sub

    Sub CopyToDatabase_DataTables(ByVal SourceDB As String, ByVal DestDB As String, ByVal MapNumber As Short, ByVal ShowProgress As Boolean)
        'copies the tables of a MAP number from the source database into the destination database (Merge Tables)
        'a table that is already in the destination (same MAP number and name) is updated, the others are added
        'MapNumber 9999 copies the tables of all of the MAP numbers - they are all added, without checking for duplicates
        If Not VerifyFields_TableData(SourceDB) Or Not VerifyFields_TableData(DestDB) Then
            MessageBox.Show("Can not continue - missing fields in table")
            Exit Sub
        End If

        Dim dsSource As New DataSet 'tables to be copied
        Dim dsDest As New DataSet   'tables already in the destination database
        Dim FieldList As String
        FieldList = "Index, MapNumber, TableName, StartPosition, ElementSize, Factor, Units, DisplayWholeNumbers, AllowNegative, ColumnCount, ColumnHeaders, RowCount, RowHeaders, TableDescription, MainCategory, SubCategory, OKtoExport, DateAdded, LastModified"
        Dim sSQL As String = "select " & FieldList & " from TableData"
        If MapNumber <> 9999 Then sSQL = sSQL & " where MapNumber=?"

        Dim cn As OleDb.OleDbConnection
        Dim da As OleDb.OleDbDataAdapter
        Dim DBs() As String = {SourceDB, DestDB}
        Dim DSs() As DataSet = {dsSource, dsDest}
        Dim I As Integer
        For I = 0 To 1
            cn = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DBs(I))
            Try
                cn.Open()
                da = New OleDb.OleDbDataAdapter(sSQL, cn)
                If MapNumber <> 9999 Then da.SelectCommand.Parameters.AddWithValue("@MapNumber", MapNumber)
                da.Fill(DSs(I))
            Catch ex As Exception
                MessageBox.Show("Error reading the tables from " & DBs(I) & vbNewLine & vbNewLine & ex.Message)
                Exit Sub
            Finally
                cn.Close()
            End Try
        Next

        If dsSource.Tables(0).Rows.Count = 0 Then
            MessageBox.Show("There are no tables to copy from the source database.")
            Exit Sub
        End If

        Dim dlgProgress As ProgressDialog = Nothing
        If ShowProgress Then
            dlgProgress = New ProgressDialog
            dlgProgress.ProgressBar1.Maximum = dsSource.Tables(0).Rows.Count
            dlgProgress.StartPosition = FormStartPosition.CenterScreen
            dlgProgress.Show()
        End If

        Dim DestRows() As DataRow
        For I = 0 To dsSource.Tables(0).Rows.Count - 1
            If ShowProgress Then
                dlgProgress.ProgressBar1.Value = I
                dlgProgress.Label1.Text = "Copying " & dsSource.Tables(0).Rows(I)("TableName").ToString
                Application.DoEvents()
            End If

            DestRows = New DataRow() {}
            If MapNumber <> 9999 Then DestRows = dsDest.Tables(0).Select("TableName = '" & dsSource.Tables(0).Rows(I)("TableName").ToString.Replace("'", "''") & "'")
            If DestRows.Length > 0 Then
                EditRowInDS(dsDest, DestRows(0)("Index"), dsSource, I) 'table exists - update it
            Else
                AddRowToDS(dsDest, dsSource, I) 'new table - add it
            End If
        Next
        If ShowProgress Then dlgProgress.Close()

        'save the merged tables to the destination database
        UpdateDataset(dsDest, DestDB)
    End Sub

    Sub ExportTableToCSV(ByVal sFilePath As String, ByVal sDatabasePath As String)
        'this function exports the Tables database to a csv file. Useful when a user wants to perform Excel manipulation, etc. 

        'make sure the fields in the database that should be there are
        VerifyFields_TableData(sDatabasePath)

        Dim cn As System.Data.OleDb.OleDbConnection 'connection to the database
        Dim bExportSuccess As Boolean = False
        Dim bExportAllTables As Boolean = False 'if we export all the tables are we really going to do that - prevents user from doing this by accident
        Dim cm As OleDb.OleDbCommand
        Dim sSelection As String = ""
        Dim TableData As String = ""
        Dim dr As OleDb.OleDbDataReader

        If MessageBox.Show("Do you want to export all of the tables?" & vbNewLine & vbNewLine & "By default, only the tables marked 'OK to Export' are exported", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            'export all of the tables
            bExportAllTables = True
        End If

        Dim MapNumber As Int16 = 0
        Dim FormX As New frmEditMultiplier
        With FormX
            .Text = "Map Number"
            .TextBox4.Text = "Enter MAP number to export"
            .ShowDialog()
            If Val(.sFactor) > 0 Then
                MapNumber = CShort(Val(.sFactor))
            Else
                MessageBox.Show("Aborting Exporting Tables.")
                Exit Sub
            End If
        End With

        Dim sConStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sDatabasePath
        cn = New System.Data.OleDb.OleDbConnection(sConStr)
        cn.Open()

        'List the fields to be exported
        Dim FieldList As String

        FieldList = "MapNumber, TableName, StartPosition, ElementSize, Factor, Units, DisplayWholeNumbers, AllowNegative, ColumnCount, ColumnHeaders, RowCount, RowHeaders, TableDescription, MainCategory, SubCategory, OKtoExport, DateAdded, LastModified"

        cm = New OleDb.OleDbCommand
        sSelection = ""

        If bExportAllTables = True Then
            'export all of the tables
            sSelection = "select " & FieldList & " from TableData where MapNumber = " & MapNumber.ToString
        Else
            'export only records marked "OK to Export = 1"
            sSelection = "select " & FieldList & " from TableData where MapNumber = " & MapNumber.ToString & " AND OKtoExport = 1"
        End If

        cm.Connection = cn
        cm.CommandText = sSelection
        Dim ws As New System.IO.StreamWriter(sFilePath, False) 'open file to write to.
        TableData = ""

        Try
            dr = cm.ExecuteReader()
            If dr.HasRows Then
                TableData = FieldList.Replace(",", "~") 'make header
                TableData = TableData.Replace(" ", "") 'remove spaces between fields

                'write header
                ws.WriteLine(TableData)

                'write all records
                Do While dr.Read
                    TableData = dr("MapNumber") & "~" & dr("TableName") & "~" & dr("StartPosition") & "~"
                    TableData = TableData & dr("ElementSize") & "~" & dr("Factor") & "~" & dr("Units") & "~"
                    TableData = TableData & dr("DisplayWholeNumbers") & "~" & dr("AllowNegative") & "~" & dr("ColumnCount") & "~"
                    TableData = TableData & dr("ColumnHeaders") & "~" & dr("RowCount") & "~" & dr("RowHeaders") & "~"
                    TableData = TableData & dr("TableDescription") & "~" & dr("MainCategory") & "~" & dr("SubCategory") & "~"
                    TableData = TableData & dr("OKtoExport") & "~" & dr("DateAdded") & "~" & dr("LastModified")
                    ws.WriteLine(TableData)
                Loop
                bExportSuccess = True

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            bExportSuccess = False
        Finally
            cn.Close()
            ws.Close()

        End Try

        If bExportSuccess = True Then
            MessageBox.Show("Finished Exporting Tables.")
        Else
            MessageBox.Show("Aborting Exporting Tables.")
        End If

    End Sub

    Private Sub AddParameterValues(ByVal cmd As OleDb.OleDbCommand, ByVal values() As Object)
        'adds positional parameter values to the command in the given order
        For Each v As Object In values
            cmd.Parameters.AddWithValue("@p" & cmd.Parameters.Count.ToString, v)
        Next
    End Sub

    Sub ImportTablefromCSV(ByVal sFilePath As String, ByVal sDatabasePath As String)
        Dim cn As System.Data.OleDb.OleDbConnection 'connection to the database

        Dim sConStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sDatabasePath
        cn = New System.Data.OleDb.OleDbConnection(sConStr)
        cn.Open()


    End Sub

    Public Sub FixCategoryError()
        'repairs the misspelled 'Torque Managment' main category in all of the records in the database
        Dim RecordCount As Integer = 0

        Dim cn As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DatabaseLocation)
        cn.Open()

        Dim cmd As New OleDb.OleDbCommand("UPDATE TableData SET MainCategory=? where MainCategory=?", cn)
        cmd.Parameters.AddWithValue("@NewCategory", "Torque Management")
        cmd.Parameters.AddWithValue("@OldCategory", "Torque Managment")

        Try
            RecordCount = cmd.ExecuteNonQuery()
            If RecordCount > 0 Then DatabaseHasChanged = True
            MessageBox.Show("Finished repairing " & RecordCount.ToString & " record(s).", "Repair Spelling", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Error repairing the category spelling" & vbNewLine & vbNewLine & ex.Message)
        Finally
            cn.Close()
        End Try
    End Sub
End Module
