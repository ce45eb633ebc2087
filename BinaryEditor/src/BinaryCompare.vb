''' <summary>
''' Compares two binary files table by table and writes a text report. CompareBinaries asks for two
''' .bin files and gets each one's map number from the ID that Get_OSID_Compare reads near the end
''' of the file. It then asks for a report path and passes everything to TestFiles. TestFiles reads
''' each map's table layout from the TableData database and loads both files into the module arrays
''' Binary1 and Binary2 through LoadBinaryFile. It then either reports the first differing byte of
''' each same-named table or lists the tables of file 1 that file 2 lacks. LoadBinaryFile must run
''' before the byte comparison, since that comparison indexes the arrays.
''' </summary>
Module BinaryCompare

    ''' <summary>
    ''' When True, each differing table gets its sizes, start positions and first differing byte in
    ''' the report; when False only its name is written.
    ''' </summary>
    Public TestFiles_ListDetails As Boolean = True

    ''' <summary>
    ''' Holds the whole contents of the first chosen file, filled by LoadBinaryFile and indexed by
    ''' absolute file offset during the comparison; Binary2 does the same for the second file.
    ''' </summary>
    Private Binary1() As Byte
    Private Binary2() As Byte

    ''' <summary>
    ''' ShowMissingTables switches the report from byte differences to a list of tables present in
    ''' the first file's map but absent from the second's.
    ''' </summary>
    Public Sub CompareBinaries(Optional ByVal ShowMissingTables As Boolean = False)

        Dim tmpBinary1 As String = ""
        Dim tmpBinary2 As String = ""
        Dim tmpCal1 As String = ""
        Dim tmpCal2 As String = ""
        ' CompareCanceled becomes False only when both file dialogs return a name.
        Dim CompareCanceled As Boolean = True
        Dim CompareBroken As Boolean

        With New OpenFileDialog
            .Filter = "Binary Files (*.bin)|*.bin|All Files (*.*)|*.*"
            .InitialDirectory = Default_Binary_Path
            .ShowDialog()
            If Not .FileName = "" Then
                tmpBinary1 = .FileName
                .FileName = "" ' a cancel of the second dialog leaves it empty
                .Filter = "Binary Files (*.bin)|*.bin|All Files (*.*)|*.*"
                .InitialDirectory = Default_Binary_Path
                .ShowDialog()
                If Not .FileName = "" Then
                    tmpBinary2 = .FileName
                    CompareCanceled = False
                End If
            End If

        End With

        ' CompareBroken stays True unless both map numbers are found, and it is also left True
        ' when a dialog was canceled, so that path reaches the message at the end as well.
        CompareBroken = True

        If Not CompareCanceled Then
            ' Get_OSID_Compare returns the ID as decimal text, or an empty string when its
            ' conversion fails; GetMapNumber turns that into the map number used to select rows in
            ' TableData.
            Dim tmpMapNumber1 As String = GetMapNumber(Get_OSID_Compare(tmpBinary1))
            Dim tmpMapNumber2 As String = GetMapNumber(Get_OSID_Compare(tmpBinary2))

            If tmpMapNumber1 <> "" And tmpMapNumber2 <> "" Then

                tmpCal1 = tmpMapNumber1
                tmpCal2 = tmpMapNumber2

                If tmpCal1 <> "" And tmpCal2 <> "" Then
                    CompareBroken = False
                End If
            End If
        End If

        Dim TestFilesReport As String = ""

        If Not CompareBroken And Not CompareCanceled Then
            With New SaveFileDialog
                .Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"
                .ShowDialog()

                ' An empty file name means the save dialog was canceled, so no report is produced.
                If Not .FileName = "" Then

                    TestFilesReport = .FileName
                    TestFiles(tmpBinary1, tmpCal1, tmpBinary2, tmpCal2, TestFilesReport, ShowMissingTables)
                    If MessageBox.Show("Finished Comparing Binaries.  " & ControlChars.NewLine & ControlChars.NewLine & "Would you like to view the report?", "View Report", _
                                       MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        ' The path is wrapped in quotes so Notepad receives it as one argument
                        ' even when it contains spaces.
                        Shell("notepad.exe """ & TestFilesReport & """", AppWinStyle.MaximizedFocus)
                    End If
                End If
            End With
        End If

        If CompareBroken Then

            ' "Missing" is filled in only for display; the values are not used after the message.
            If tmpCal1 = "" Then tmpCal1 = "Missing"
            If tmpCal2 = "" Then tmpCal2 = "Missing"

            MessageBox.Show("Could not find the calibration file for at least one of the binary files." & ControlChars.NewLine & ControlChars.NewLine & _
                                "Without the calibration file, there is no way to determin where each table" & ControlChars.NewLine & _
                                "is for each of the two binaries." & ControlChars.NewLine & ControlChars.NewLine & _
                                "Calibration File 1: " & tmpCal1 & ControlChars.NewLine & _
                                "Calibration File 2: " & tmpCal2, "Missing Calibration File", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

    ''' <summary>
    ''' Opens the database, pulls both table lists, then checks every table of file 1 against file
    ''' 2's tables by name; the report file is overwritten on each call.
    ''' </summary>
    Private Sub TestFiles(ByVal bin1 As String, ByVal cal1 As String, ByVal bin2 As String, ByVal cal2 As String, ByVal tmpSaveFile As String, _
                          Optional ByVal ShowMissingOnly As Boolean = False)

        Dim MyConnection As System.Data.OleDb.OleDbConnection

        MyConnection = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DatabaseLocation)
        MyConnection.Open()

        Dim MyCommand As System.Data.OleDb.OleDbDataAdapter
        Dim I As Integer 'Loop Counter
        Dim x, y, z As Long

        'Set Up the DataSet
        Dim MyDataSet As DataSet
        Dim sql As String
        Dim SortOrder As String = "TableName"

        ' Sort order is only asked for in the missing-tables mode; the difference report is always
        ' ordered by TableName.
        If ShowMissingOnly Then
            Dim SortResponse As DialogResult = MessageBox.Show("Do you want to sort the list by Table Location?" & ControlChars.NewLine & _
                                                               "Clicking 'No' will sort the list by Table Name.", "Sort Order", _
                                                                MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If SortResponse = Windows.Forms.DialogResult.Yes Then SortOrder = "StartPosition"

        End If

        MyDataSet = New DataSet

        Dim ProgressDlg As ProgressDialog
        Dim TableCount As Short
        Dim MissingCount As Short

        ' Val turns the map number text into a number, so MapNumber is compared numerically; each
        ' result set lands in its own DataSet table, "bin1" as Tables(0) and "bin2" as Tables(1).
        sql = "select * from TableData where MapNumber=" & Val(cal1) & " order by " & SortOrder
        MyCommand = New System.Data.OleDb.OleDbDataAdapter(sql, MyConnection)
        MyCommand.Fill(MyDataSet, "bin1")

        sql = "select * from TableData where MapNumber=" & Val(cal2) & " order by " & SortOrder
        ' Reuses the adapter and its still-open connection; only the command text changes.
        MyCommand.SelectCommand.CommandText = sql
        MyCommand.Fill(MyDataSet, "bin2")

        ' Both lists are in memory now, so the connection is no longer needed.
        MyConnection.Close()

        TableCount = 0
        MissingCount = 0

        Dim sw As IO.StreamWriter
        sw = New IO.StreamWriter(tmpSaveFile, False)

        sw.WriteLine(" ")
        sw.WriteLine("This report was created on " & Date.Today.ToLongDateString & " at " & Now.ToLongTimeString)
        sw.WriteLine(" ")
        sw.WriteLine("The original report was saved as " & tmpSaveFile)
        sw.WriteLine(" ")

        Dim SmallerFile As Integer

        Dim Bin1Count As Short
        Dim Bin2Count As Short

        Bin1Count = 0
        Bin2Count = 0

        SmallerFile = 0

        sw.WriteLine("Binary File #1: " & bin1)
        ' Fills Binary1 and Binary2; this must happen before the loop below indexes those arrays.
        LoadBinaryFile(bin1, 1)
        sw.WriteLine("Binary File #2: " & bin2)
        LoadBinaryFile(bin2, 2)
        sw.WriteLine("")
        sw.WriteLine("This list was sorted by " & SortOrder)
        Bin1Count = MyDataSet.Tables(0).Rows.Count
        Bin2Count = MyDataSet.Tables(1).Rows.Count
        sw.WriteLine("")
        sw.WriteLine("Number of tables in File #1: " & Bin1Count.ToString)
        sw.WriteLine("Number of tables in File #2: " & Bin2Count.ToString)

        ProgressDlg = New ProgressDialog
        With ProgressDlg
            .Height = 86
            .MdiParent = MDIParent1
            .Text = "Checking Tables..."
            .StartPosition = FormStartPosition.CenterScreen
            .Show()

            .ProgressBar1.Minimum = 0
            ' The loop sets values 0 to Bin1Count - 1, one below this maximum.
            .ProgressBar1.Maximum = Bin1Count + 1

        End With

        Dim TableCount2 As Short

        ' TableCount2 is the smaller of the two counts and is only used to skip the whole
        ' comparison when either map has no tables.
        If Bin1Count < Bin2Count Then
            TableCount2 = Bin1Count
            SmallerFile = 1
        Else
            TableCount2 = Bin2Count
            SmallerFile = 2
        End If

        'Loop through and check the tables.
        If TableCount2 > 0 Then

            Dim TempString As String = ""
            Dim tmpLen As Short
            Dim I2 As Integer
            Dim Bin1Size As Short
            Dim Bin2Size As Short
            Dim TableName1 As String = ""
            Dim TableName2 As String = ""
            Dim Bin1Start As Long
            Dim Bin2Start As Long
            Dim Counter As Long
            Dim FoundDifference As Boolean
            Dim Bin1Value As Byte
            Dim Bin2Value As Byte
            Dim TempString1 As String = ""
            Dim TempString2 As String = ""
            Dim K As Integer 'Second Looper for binary arrays

            sw.WriteLine(" ")
            ProgressDlg.ProgressBar1.Value = 0

            Dim FoundTable As Boolean

            Dim TempLine As String = ""

            ' Every table of file 1 is checked; tables that exist only in file 2 never appear in
            ' the report.
            For I = 0 To Bin1Count - 1
                FoundTable = False
                ' DoEvents lets the progress dialog repaint during the long loop.
                System.Windows.Forms.Application.DoEvents()
                ProgressDlg.Label1.Text = TableName1
                ProgressDlg.ProgressBar1.Value = I
                ProgressDlg.Refresh()

                For K = 0 To Bin2Count - 1
                    TableName1 = MyDataSet.Tables(0).Rows(I).Item("TableName")
                    TableName2 = MyDataSet.Tables(1).Rows(K).Item("TableName")
                    FoundDifference = False

                    ' Tables are matched by name only, so the two maps may place the same table at
                    ' different offsets.
                    If TableName2 = TableName1 Then
                        FoundTable = True
                        If Not ShowMissingOnly Then

                            x = Val(MyDataSet.Tables(0).Rows(I).Item("RowCount"))
                            y = Val(MyDataSet.Tables(0).Rows(I).Item("ColumnCount"))
                            z = Val(MyDataSet.Tables(0).Rows(I).Item("ElementSize"))

                            TempString1 = x.ToString & " x " & y.ToString
                            ' Size in bytes is rows times columns times element size; for example
                            ' a 16 x 16 table of 2-byte elements gives 512.
                            Bin1Size = x * y * z

                            x = Val(MyDataSet.Tables(1).Rows(K).Item("RowCount"))
                            y = Val(MyDataSet.Tables(1).Rows(K).Item("ColumnCount"))
                            z = Val(MyDataSet.Tables(1).Rows(K).Item("ElementSize"))

                            TempString2 = x.ToString & " x " & y.ToString
                            Bin2Size = x * y * z

                            If Bin1Size = Bin2Size Then
                                'The tables are the same size so now check the Binary data and see if any of them differ
                                Bin1Start = Convert.ToInt32(MyDataSet.Tables(0).Rows(I).Item("StartPosition"), 16)
                                Bin2Start = Convert.ToInt32(MyDataSet.Tables(1).Rows(K).Item("StartPosition"), 16)

                                ' Both offsets advance together, so byte Counter of table 1 is
                                ' compared with byte Counter of table 2.
                                For Counter = 0 To Bin1Size - 1
                                    Bin1Value = Binary1(Counter + Bin1Start)
                                    Bin2Value = Binary2(Counter + Bin2Start)

                                    If Bin1Value <> Bin2Value Then
                                        FoundDifference = True
                                        TableName1 = MyDataSet.Tables(0).Rows(I).Item("TableName")
                                        ' The PROM_ID table is reported under the name OSID.
                                        If TableName1.ToUpper = "PROM_ID" Then
                                            TableName1 = "OSID"
                                        End If

                                        TableCount = TableCount + 1
                                        If TestFiles_ListDetails Then

                                            sw.WriteLine("Table Name: " & TableName1)

                                            sw.WriteLine("     Table 1 Size: " & Bin1Size.ToString & "     Table 2 Size: " & Bin2Size.ToString)
                                            sw.WriteLine("     Table 1 Start Position: " & Hex(Bin1Start) & "     Table 2 Start Position: " & Hex(Bin2Start))

                                            TempString1 = Hex(Bin1Value)
                                            ' Hex drops the leading zero, so single-digit values
                                            ' are padded to two characters; for example 10 gives
                                            ' "A" and then "0A".
                                            If TempString1.Length < 2 Then
                                                TempString1 = "0" & TempString1
                                            End If
                                            TempString2 = Hex(Bin2Value)
                                            If TempString2.Length < 2 Then
                                                TempString2 = "0" & TempString2
                                            End If


                                            ' The value is written in decimal followed by its
                                            ' padded hex form in parentheses.
                                            sw.WriteLine("     Table 1 First Different Value Location: " & Hex(Counter + Bin1Start) & "     Table 1 Value: " & Bin1Value & " (" & TempString1 & ")")
                                            sw.WriteLine("     Table 2 First Different Value Location: " & Hex(Counter + Bin2Start) & "     Table 2 Value: " & Bin2Value & " (" & TempString2 & ")")
                                            sw.WriteLine(" ")
                                        Else
                                            'This just lists the tables that are different.  It doesn't put in all the extra data.
                                            sw.WriteLine(TableName1)

                                        End If


                                        ' Stops at the first differing byte, so each table is
                                        ' reported at most once, with only that byte's location.
                                        Exit For

                                    End If

                                Next Counter
                            Else
                                ' Here the start positions are printed as stored in the database
                                ' rather than re-parsed and passed through Hex.
                                sw.WriteLine("Table Name: " & TableName1)
                                sw.WriteLine("     Table 1 Size: " & Bin1Size.ToString & "     Table 2 Size: " & Bin2Size.ToString)
                                sw.WriteLine("     Table 1 Start Position: " & MyDataSet.Tables(0).Rows(I).Item("StartPosition") & "     Table 2 Start Position: " & MyDataSet.Tables(1).Rows(K).Item("StartPosition"))
                                sw.WriteLine("     Tables are different sizes and can not be compared.")
                                sw.WriteLine(" ")
                            End If
                            ' Leaves the K loop after the first table in file 2 with a matching
                            ' name, so a later duplicate name is never compared.
                            Exit For
                        End If
                    End If
                Next K
                ' FoundTable is still False only when no row of file 2 had this name.
                If Not FoundTable Then
                    MissingCount = MissingCount + 1
                    If ShowMissingOnly Then
                        TempLine = MyDataSet.Tables(0).Rows(I).Item("StartPosition") & "  " & TableName1

                        ' Pads the line so the category text starts at column 71, and a longer
                        ' line gets two spaces instead; a 20-character line gets 50 spaces, a
                        ' 75-character line gets 2.
                        If TempLine.Length > 70 Then
                            tmpLen = TempLine.Length + 2
                        Else
                            tmpLen = 70
                        End If
                        sw.WriteLine(TempLine & Space(tmpLen - TempLine.Length) & _
                                     MyDataSet.Tables(0).Rows(I).Item("MainCategory") & " -> " & MyDataSet.Tables(0).Rows(I).Item("SubCategory"))
                    Else
                        sw.WriteLine("* * * Missing Table Name: " & TableName1)
                    End If
                End If
            Next I
            sw.WriteLine(" ")
            ' The total matches the active mode: MissingCount for missing tables, TableCount for
            ' differing tables.
            If ShowMissingOnly Then
                sw.WriteLine("There were " & MissingCount.ToString & " tables missing in " & bin2)
            Else
                sw.WriteLine("There were " & TableCount.ToString & " tables that were different.")
            End If
        End If

        ' Closing the writer flushes the report to disk before the caller offers to open it in
        ' Notepad.
        sw.Close()

        ProgressDlg.Close()

        MyCommand = Nothing
        MyDataSet = Nothing

    End Sub

    ''' <summary>
    ''' BinaryArray selects the destination: 1 fills Binary1 and any other value fills Binary2. It
    ''' also sets the shared Imported_File_Size to this file's length.
    ''' </summary>
    Private Sub LoadBinaryFile(ByVal FileName As String, ByVal BinaryArray As Short)

        Dim FileInfo As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(FileName)
        Imported_File_Size = FileInfo.Length

        Dim MyFileStream As New IO.FileStream(FileName, IO.FileMode.Open, IO.FileAccess.Read)
        Dim MyBinaryReader As New IO.BinaryReader(MyFileStream)
        Dim TempBytes As Byte
        Dim I As Integer
        Dim tmpRow As New DataGridViewRow

        If BinaryArray = 1 Then
            ' The array is sized to exactly the file length; an empty file gives an empty array
            ' and the read loop does not run.
            ReDim Binary1(Imported_File_Size - 1)
        Else
            ReDim Binary2(Imported_File_Size - 1)
        End If

        For I = 0 To Imported_File_Size - 1
            ' Reads one byte per iteration, since the file length and the array size match.
            TempBytes = MyBinaryReader.ReadByte
            If BinaryArray = 1 Then
                Binary1(I) = TempBytes
            Else
                Binary2(I) = TempBytes
            End If
        Next I

        MyBinaryReader.Close()
        MyFileStream.Close()

    End Sub

    ''' <summary>
    ''' Return_Position chooses whether the ID itself or its recorded start position text is
    ''' returned.
    ''' </summary>
    Public Function Get_OSID_Compare(ByVal File_Name As String, Optional ByVal Return_Position As Boolean = False) As String


        '*********************************************************************
        'Reads the OSID (or its start position) from the end of the binary
        'file whose full path and name are passed in.
        '*********************************************************************
        Dim MyFileStream As New IO.FileStream(File_Name, IO.FileMode.Open, IO.FileAccess.Read)
        Dim MyBinaryReader As New IO.BinaryReader(MyFileStream)
        Dim tmpFileInfo As New System.IO.FileInfo(File_Name)
        Dim tmpSuccessTest As String = ""
        Dim tmpOSID_1 As String = ""
        Dim tmpOSID_2 As String = ""
        Dim tmpStartLoc1 As String = ""
        Dim tmpStartLoc2 As String = ""
        Dim tmpReturn As String
        Dim I As Integer
        Dim tmpByte As String
        Dim tmpLastTwoBytes As String = ""
        Dim tmpByte_2 As String = ""

        Dim counter1 As Integer
        Dim counter2 As Integer

        counter1 = 0
        counter2 = 0

        tmpByte = ""
        Try
            ' Reads the whole file from the start so the final bytes can be picked out by
            ' position.
            For I = 0 To tmpFileInfo.Length - 1

                ' tmpLastTwoBytes is the previous byte plus the current one in hex, so after the loop
                ' it holds the last two bytes, such as "FFFF".
                tmpLastTwoBytes = tmpByte
                tmpByte = Hex(MyBinaryReader.ReadByte)
                If tmpByte.Length < 2 Then
                    tmpByte = "0" & tmpByte
                End If
                tmpLastTwoBytes &= tmpByte

                ' Collects the first 3 of the last 5 bytes and the first 3 of the
                ' last 7 bytes of the file, along with their start positions.

                If I > (tmpFileInfo.Length - 6) And counter1 < 3 Then
                    ' With file length L, this window takes bytes L-5, L-4 and L-3 and records L-6
                    ' as its start; for L = 16 it takes bytes 11, 12 and 13 and records "10".
                    tmpOSID_1 &= tmpByte
                    If counter1 = 0 Then
                        tmpStartLoc1 = CStr(tmpFileInfo.Length - 6)
                    End If
                    counter1 = counter1 + 1
                End If

                If I > (tmpFileInfo.Length - 8) And counter2 < 3 Then
                    ' This window takes bytes L-7, L-6 and L-5 and records L-8; for L = 16 it
                    ' takes bytes 9, 10 and 11 and records "8".
                    tmpOSID_2 &= tmpByte
                    If counter2 = 0 Then
                        tmpStartLoc2 = CStr(tmpFileInfo.Length - 8)
                    End If
                    counter2 = counter2 + 1
                End If
            Next I
        Catch ex As Exception
            ' A read error is shown, but the method goes on with whatever bytes were collected.
            MessageBox.Show(ex.Message, "Error Retrieving OSID", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        MyFileStream.Close()
        MyBinaryReader.Close()

        ' The trailing two bytes decide the window: "FFFF" or "0000" selects the earlier one
        ' (bytes L-7 to L-5), and anything else selects the later one (L-5 to L-3).
        Try
            'If the last two bytes are FFFF or 0000, use the tmpOSID_2 value for the OSID
            If tmpLastTwoBytes = "FFFF" Or tmpLastTwoBytes = "0000" Then
                If Not Return_Position Then  ' If Return_Position is True, return the Start Position instead of the OSID
                    ' Six hex digits parse to at most 16777215, and the number is stored as its
                    ' decimal text.
                    tmpReturn = Convert.ToInt32(tmpOSID_2, 16)
                Else
                    tmpReturn = tmpStartLoc2
                End If
            Else
                If Not Return_Position Then  ' If Return_Position is True, return the Start Position instead of the OSID
                    tmpReturn = Convert.ToInt32(tmpOSID_1, 16)
                Else
                    tmpReturn = tmpStartLoc1
                End If
            End If
        Catch ex As Exception
            ' Any conversion failure, such as an empty window, returns an empty string, which
            ' CompareBinaries treats as a missing calibration file.
            tmpReturn = ""
        End Try

        Return tmpReturn

    End Function


End Module
