' Holds the shared state of a binary calibration editor and the helpers that work on it: the
' loaded image in BinaryFile, paths and flags that Load_Defaults reads from options.ini, and
' hard-coded OSID tables. Get_OSID reads the OSID from the image's last bytes; GetMapNumber and
' GetParameters2 turn it into a map number and per-OSID offsets, which FindCalFile uses to pick a
' calibration .ini and GenerateChecksum uses to sum the image. SaveBinaryWithCRC ties these
' together, patching the computed checksum into BinaryFile before writing it out. Other routines
' convert calibration .ini files into an export text file, expand header strings, build SQL value
' and update strings, and reset export flags in the table dataset. Load_Defaults has to run first,
' and BinaryFile has to hold an image, with Binary_Loaded set, before a checksum is computed or a
' save is made.
Imports System.IO
Imports readINI.ReadINI

Module Module1

    ''' <summary>
    ''' Load_Defaults reads this from the Flags/SwapRowsAndColumns key of options.ini as its last
    ''' step, replacing this default on every call.
    ''' </summary>
    Public SwapRowsAndColumns As Boolean = False
    ''' <summary>
    ''' Held as text. ResetOkToExportFlags treats any value whose Val is 0 or less, an empty string
    ''' included, as no OSID. CalculateChecksum passes it to CLng, which fails on empty or
    ''' non-numeric text.
    ''' </summary>
    Public Current_BIN_OSID As String
    Public PathToTempFile As String = ""
    Public CurrentGridPosition As Long
    Public ProgressBarMax As Integer
    Public frm_BinaryViewer As frmBinaryViewer
    Public DatabaseHasChanged As Boolean = False
    Public ResetListbox As Boolean = False
    Public LimitedAccess As Boolean = False
    ''' <summary>
    ''' SaveBinaryWithCRC shows a message and returns at once while this is False, so it has to be
    ''' set once BinaryFile holds an image.
    ''' </summary>
    Public Binary_Loaded As Boolean = False

    ''' <summary>
    ''' Load_Defaults sets this from the Paths section, with Application.StartupPath as the
    ''' fallback. SaveBinaryWithCRC and GenerateChecksum pass it to Get_OSID, which reads the
    ''' in-memory BinaryFile and not this path.
    ''' </summary>
    Public Default_Binary_Path As String
    ''' <summary>
    ''' Load_Defaults sets this. FindCalFile searches this folder first, once for a "MAP n" name and
    ''' then for a name containing the OSID.
    ''' </summary>
    Public Default_Config_Path As String
    Public Current_Config_File As String
    Public Current_Binary_File As String
    ''' <summary>
    ''' ExportCalFiles stores the folder of the last chosen output file here, without a trailing
    ''' separator. It offers that folder as the save dialog's starting folder on the next run.
    ''' </summary>
    Public tbl_ExportPath As String = ""
    ''' <summary>
    ''' ExportCalFiles stores the folder of the last opened calibration .ini here, without a
    ''' trailing separator. Its open dialog starts there on the next run.
    ''' </summary>
    Public tbl_ImportPath As String = ""
    Public DisableChecksumChecking As Boolean = False
    ''' <summary>
    ''' Load_Defaults overwrites this from ListBoxOptions/SortListBox, with True when the key is
    ''' absent.
    ''' </summary>
    Public SortCheckedListBox1 As Boolean = True
    Public SortType As String = "Name"
    ''' <summary>
    ''' Built once when the module loads, from the program folder. Load_Defaults reads most settings
    ''' through it, though a few reads and the database write-back build the same path again by
    ''' hand.
    ''' </summary>
    Public OptionsPath As String = Application.StartupPath & "\options.ini"
    ''' <summary>
    ''' Load_Defaults loads this from DataBase/SetOKToExportForNewRecords, with False as the
    ''' default.
    ''' </summary>
    Public SetOKToExportForNewRecords As Boolean = False

    ''' <summary>
    ''' The whole binary image, held in memory. Get_OSID reads its last bytes, and CalculateChecksum
    ''' and GenerateChecksum sum it as big-endian 16-bit words. SaveBinaryWithCRC patches the
    ''' checksum into it and writes it out byte by byte. Both checksum routines set their ranges
    ''' only for lengths of 524288 or 1048576.
    ''' </summary>
    Public BinaryFile() As Byte
    Public Warning1 As Boolean = False
    Public Imported_File_Size As Integer
    Public CalNumber As Integer
    Public VehicleInfo As String
    Public ViewerOpen As Boolean
    Public CalcOpen As Boolean
    ''' <summary>
    ''' FindCalFile sets this True when it finds a file by its "MAP n" name. Nothing here sets it
    ''' back to False, so it stays True for later searches that match only by OSID.
    ''' </summary>
    Public CalFileByMapNumber As Boolean = False
    Public CalInfo(1, 1) As String
    ''' <summary>
    ''' PopulatepubCategoryList sizes this to 38 rows. Column 0 holds a "category,subcategory" code
    ''' such as "1,3", and column 1 holds the display name that GetCategory matches against.
    ''' </summary>
    Public pubCategoryList(1, 1) As String
    ''' <summary>
    ''' The highest row index of pubCategoryList, not a count of rows. GetCategory loops from 0 up
    ''' to and including this value, so PopulatepubCategoryList has to set it before that lookup
    ''' runs.
    ''' </summary>
    Public pubCategoryCount As Integer
    Public CopyToClipboard As Boolean = False
    Public CopyForIDA As Boolean = False
    Public EnableSortOrder As Boolean = False

    ''' <summary>
    ''' Sets OKToExport to "0" for every table whose name contains "DHP". If the user agrees, it
    ''' also sets "1" for all other tables. It then writes the dataset back to the database and
    ''' refills it for the current binary's map. Errors in the edit and in the update are each shown
    ''' in a message box, and the method goes on past them.
    ''' </summary>
    Public Sub ResetOkToExportFlags()
        'Call to reset ALL tables to BE okayed for export
        FillDataset("ALL", True)
        Dim AllowNonDHPTables As Boolean = False

        ' Answering No leaves the flag of every non-DHP row as it was. DHP rows are forced to "0"
        ' either way.
        If MessageBox.Show("Do you want to allow all tables that do not containd ""DHP"" to be viewed?", "", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            AllowNonDHPTables = True
        End If

        '==================================================================================
        'Set tables to be exported
        Try

            ' When no dataset is loaded, no flags change. The update below still runs, and the
            ' dataset is still refilled afterwards.
            If DataSetLoaded Then
                ' With an Int16 counter the loop can reach at most row 32767. A larger table
                ' overflows into the Catch below, and the rows already changed keep their new
                ' values.
                Dim r As Int16
                For r = 0 To dsTableData.Tables(0).Rows.Count - 1
                    ' String.Contains is case-sensitive, so a name holding "dhp" or "Dhp" is
                    ' treated as a non-DHP table and can be enabled.
                    If dsTableData.Tables(0).Rows(r).Item("TableName").ToString.Contains("DHP") Then
                        'this table contains "DHP" in the name, we will never export it!
                        dsTableData.Tables(0).Rows(r).Item("OKToExport") = "0"
                    Else
                        'Tables other than those containing DHP are only enabled if the user agreed.
                        If AllowNonDHPTables Then dsTableData.Tables(0).Rows(r).Item("OKToExport") = "1"
                    End If
                Next
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Try
            ' A True result from UpdateDataset is treated as a failure. The user is told, and
            ' RejectChanges rolls the in-memory table back to its original row values, which drops
            ' the flag edits made above.
            If UpdateDataset(dsTableData, DatabaseLocation) Then
                MessageBox.Show("There was an error updating the database.", "Error Updating Database", MessageBoxButtons.OK, MessageBoxIcon.Error)
                dsTableData.Tables(0).RejectChanges()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        'Fill LoadedTables Dataset for the current map, or "Empty" if no OSID has been set yet
        If Val(Current_BIN_OSID) > 0 Then
            ' GetMapNumber returns 0 for an OSID it does not know, and that 0 is passed on as the
            ' selector.
            FillDataset(GetMapNumber(Val(Current_BIN_OSID)), True)
        Else
            FillDataset("Empty", True)
        End If

        MessageBox.Show("Finished changing OKToExport flags for tables containing ""DHP""", "Finished!", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Builds the values part of an SQL INSERT from one row. It starts at column 1, so column 0 is
    ''' left out. String columns are wrapped in single quotes with any embedded quote doubled, and
    ''' other types use ToString as it stands. Example: a row of (5, "O'Neil", 2) gives "'O''Neil',
    ''' 2". No return type is declared, so the text comes back as Object.
    ''' </summary>
    Public Function SetValString(ByVal ds As DataSet, ByVal Row As Int16)
        'Build SQL Value String to insert
        'loop thru each column in DS, building string
        Dim c As Int16
        Dim strVals As String = ""
        ' A table that has only column 0 runs no iterations and leaves strVals empty. The
        ' Substring below then throws, because its length would be -2.
        For c = 1 To ds.Tables(0).Columns.Count - 1
            'determine column type first, put single quotes
            '       (') around strings...
            If ds.Tables(0).Columns(c).DataType.ToString = "System.String" Then
                strVals &= "'" & ds.Tables(0).Rows(Row).Item(c).ToString.Replace("'", "''") & "', "
            Else
                strVals &= ds.Tables(0).Rows(Row).Item(c).ToString & ", "
            End If
        Next
        'remove last ", "
        strVals = strVals.Substring(0, strVals.Length - 2)
        Return strVals
    End Function

    ''' <summary>
    ''' Pairs a comma-separated field list with a comma-separated value list into "field = value"
    ''' terms for the SET part of an SQL UPDATE. Example: "Name, Size" with "'a, b', 2" gives "Name
    ''' = 'a, b', Size = 2".
    ''' </summary>
    Public Function GenerateUpdateString(ByVal strFields As String, ByVal strValues As String) As String
        Dim FieldName As Array
        Dim Values As Array
        Dim i As Int16
        Dim UpdateString As String = ""
        ' The field list is split on every comma, so a field name cannot contain one.
        FieldName = strFields.Split(",")
        ' The pattern matches a comma only when an even number of single quotes follows it up to
        ' the end of the text, which means the comma lies outside any quoted value. A doubled ''
        ' inside a value keeps the count even, so the value stays in one piece.
        Values = Text.RegularExpressions.Regex.Split(strValues, ",(?=(?:[^']*'[^']*')*[^']*$)")

        ' Values are split on the commas outside quotes, so 'a, b' stays one value. Any count
        ' mismatch returns "".
        If UBound(FieldName) = UBound(Values) Then
            ' UBound gives the last index, so equal bounds mean the two lists have the same count.
            For i = 0 To UBound(FieldName)
                ' TrimStart strips only the leading spaces left after each comma. Trailing spaces
                ' on a field or a value are kept.
                UpdateString = UpdateString & FieldName(i).ToString.TrimStart(" ") & " = " & Values(i).ToString.TrimStart(" ") & ", "
            Next
            'remove last ", " from string
            UpdateString = UpdateString.Substring(0, UpdateString.Length - 2)
        End If

        Return UpdateString
    End Function

    ''' <summary>
    ''' Asks the user for a file name and writes BinaryFile to it. It first puts the checksum from
    ''' GenerateChecksum at the checksum location that GetParameters2 gives for the OSID. The patch
    ''' is made in the in-memory array, so BinaryFile keeps the new checksum after the save. When
    ''' GenerateChecksum returns "00000", the image is written as it is.
    ''' </summary>
    Public Sub SaveBinaryWithCRC()
        If Not Binary_Loaded Then
            MsgBox("There is nothing to save - no binary file has been loaded.")
            Exit Sub
        End If
        ' The viewer's UpdateBinary runs first. A True result only shows a message, and the save
        ' carries on either way.
        If frmBinaryViewer.UpdateBinary() Then MsgBox("Error updating binary...")
        Dim fsOut As System.IO.FileStream
        Dim BinWriter As System.IO.BinaryWriter
        Dim Checksum As String
        Dim i As Integer
        Dim FileName As String
        Dim pos As String
        Dim OSID As String
        Dim SavedOK As Boolean = True
        Dim iChecksumLocation As String

        Dim sfd As New SaveFileDialog

        sfd.Filter = "Binary Files (*.bin)|*.bin"
        sfd.OverwritePrompt = True

        ' The dialog's result is not checked. A cancelled dialog leaves FileName empty, and the
        ' next test turns that into an early exit.
        sfd.ShowDialog()

        If sfd.FileName = "" Then
            Exit Sub
        Else
            FileName = sfd.FileName
        End If


        ' The old file is deleted so that the CreateNew mode below can succeed. OverwritePrompt
        ' has already made the user confirm the replacement. If the delete fails, for example on a
        ' read-only or locked file, the save ends with a message.
        If File.Exists(FileName) Then
            Try
                File.Delete(FileName)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error Saving", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        End If

        ' The stream is opened outside the Try. A failure to create the file therefore propagates
        ' to the caller and does not show the save error message.
        fsOut = New System.IO.FileStream(FileName, IO.FileMode.CreateNew, IO.FileAccess.Write)

        BinWriter = New System.IO.BinaryWriter(fsOut)

        Try
            ' Get_OSID reads the OSID from BinaryFile in memory and does not use the path passed
            ' in.
            OSID = Get_OSID(Default_Binary_Path)
            'Generate Checksum for this file
            Checksum = GenerateChecksum()

            ' "00000" is GenerateChecksum's marker for no checksum, returned when the OSID has no
            ' usable parameters. The image is then saved unchanged.
            If Checksum <> "00000" Then
                'Insert "Corrected" Checksum into BinaryFile Array
                iChecksumLocation = GetParameters2(OSID, RT.FlashCRC)
                ' pos is a String that holds the decimal offset, and the index arithmetic below
                ' converts it back to a number. Example: "0007231A" becomes 467738, so the
                ' checksum bytes go to 467738 through 467741.
                pos = Convert.ToInt32(iChecksumLocation, 16)

                ' Keeps only the last eight hex digits, which are the low 32 bits.
                If Checksum.Length > 8 Then
                    Checksum = Checksum.Substring(Checksum.Length - 8, 8)
                End If

                ' The four bytes are stored big-endian, with the most significant pair first. Hex
                ' gives no leading zeros, so a checksum shorter than eight digits, such as
                ' "123456", makes Substring(6, 2) throw. The Catch then reports the error, and the
                ' file created above is closed with nothing written to it.
                BinaryFile(pos + 0) = Convert.ToInt32(Checksum.Substring(0, 2), 16)
                BinaryFile(pos + 1) = Convert.ToInt32(Checksum.Substring(2, 2), 16)
                BinaryFile(pos + 2) = Convert.ToInt32(Checksum.Substring(4, 2), 16)
                BinaryFile(pos + 3) = Convert.ToInt32(Checksum.Substring(6, 2), 16)
            End If

            'Write Binary File
            For i = 0 To BinaryFile.Length - 1
                ' Each byte is written on its own through the BinaryWriter, so the file has
                ' exactly the length of BinaryFile.
                BinWriter.Write(BinaryFile(i))
            Next
        Catch ex As Exception
            MessageBox.Show("There was an error saving the new binary file." & vbCrLf & vbCrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            SavedOK = False
        End Try

        'close file
        BinWriter.Close()

        If SavedOK Then MsgBox("Finished saving file.")

    End Sub

    ''' <summary>
    ''' Returns the map number for an OSID, either from the database or from the fixed list in
    ''' GetMapNumber_Local. mDatabase.UseDatabaseForMAPInfo makes the choice; Load_Defaults reads it
    ''' from options.ini only when a database location and UseDatabaseWhenAvailable are both set. A
    ''' result of 0 means the OSID is unknown.
    ''' </summary>
    Public Function GetMapNumber(ByVal OSID As Long) As Int16
        Dim MapNumber As Int16 = 0
        'Grab "MapNumber" from the database or from the local list

        If mDatabase.UseDatabaseForMAPInfo Then
            MapNumber = GetMapNumber_Database(OSID)
        Else
            MapNumber = GetMapNumber_Local(OSID)
        End If

        Return MapNumber

    End Function

    ''' <summary>
    ''' A fixed OSID-to-map-number table. Each Case groups the OSIDs that share one map. An OSID
    ''' found in no group returns 0, which FindCalFile treats as no map and ResetOkToExportFlags
    ''' passes on as a selector.
    ''' </summary>
    Private Function GetMapNumber_Local(ByVal OSID As Long) As Int16
        'File.LoadedTables.ini has since been deleted and replaced with a Database...Users have the option to
        'disable the use of the database via the options file.  This function is then called.

        Dim MapNumber As Int16 = 0

        ' Select Case takes the first Case that lists the value. An OSID should therefore appear
        ' in only one group, so that its map number is unambiguous.
        Select Case OSID
            Case 9352809, 9370647, 9357127, 9352682, 9352797, 9369403, 9386582, 9352823, 9352820, 16268296, 9374960, 9352806, _
            9384500, 9384505, 9369193, 9379800, 9386577, 9386578, 9352801, 9365037, 12592070, 9367747, 9374958, 12214379, _
            9357128, 9352737, 9365036, 9379801    '97
                MapNumber = 99
            Case 9372327, 9372363, 9369232, 9371626, 9372362, 9372328, 9377388, 9377385, 9376661, 9377399, 9367321, 9371627, _
            9369395, 9376662    '97
                MapNumber = 98
            Case 12201788, 12201803, 12201460, 12201792, 12201463, 12202881, 12214712, 12202941, 12202882, 12201791, 9389753, _
            9389759, 12201795, 12201470, 12201465, 12201786, 12201467, 12201445, 9389750, 12202942, 12201785, 9389716, 12201462, _
            12201468, 12203659, 12201866, 12201457, 12201796    '2000
                MapNumber = 97
            Case 12223462, 12218863, 12223458, 12223451, 12223492, 12223448, 12223463, 12223447, 12223456, 12223461, 12578500, 12588234, 12581471, 12223493, 12223450, 12586837, 12223438, 12223488       '2002
                MapNumber = 96
            Case 12215602, 12215590, 12207879, 12211511     '2001
                MapNumber = 95
            Case 12204288, 12201830, 12201822, 12201687, 9389670       '2000
                MapNumber = 94
            Case 16252965, 16252966, 16257725, 16243643, 16252960, 16252961, 9355202, 9364943, 16254333, 16243817, 9383352, _
            16243648, 16252957, 16254718, 9355440, 9359758   '97 86 Earg
                MapNumber = 93
            Case 12588931, 12588933, 12588932, 12596138, 12596136, 12584056    '2004
                MapNumber = 92
            Case 9378075, 9369309, 9378067, 9378063    '99
                MapNumber = 90
            Case 12585091, 12585089, 12585094, 12588500, 12584938, 12584939, 12589761, 12587799, 12589763, 12585096, 12594195, _
                12585048, 12589762, 12585095, 12594008, 12598602    '2004
                MapNumber = 89
            Case 12583374, 12583373, 12580143, 12583369, 12580139, 12583342, 12583382, 12583433    '2003
                MapNumber = 87
            Case 12594385, 12600191, 12594527, 12598603, 12594535        '2005
                MapNumber = 85
            Case 9384050, 9393580, 9384051, 9393581, 9384013, 12203795, 9384048, 9384046, 12203793       '2000
                MapNumber = 49
            Case 12226107, 12586824, 12221730, 12221682, 12586814, 12586825, 12221678, 12226105, 12586823, 12586821, 12578904, _
            9387112, 12586822, 12221720, 12586835      '2001
                MapNumber = 48
            Case 12580151, 12580150, 12583338, 12583339, 12583340, 12583378    '2003
                MapNumber = 47
            Case 9355488, 9365091, 9365347, 16259018, 9365346, 9355497         '1997
                MapNumber = 45
            Case 16266449, 16266326      '98
                MapNumber = 43
            Case 12596631, 12596629, 12596630              '2005
                MapNumber = 39
            Case 16268407       '97
                MapNumber = 10
            Case 12218172       '2002
                ' The last two groups use the four-digit numbers 1001 and 1002. This is why
                ' FindCalFile's "MAP n" pattern refuses a digit after the number: "MAP 10" must
                ' not pick up a "MAP 1001" file.
                MapNumber = 1001
            Case 12224908       '2002
                MapNumber = 1002
        End Select

        Return MapNumber
    End Function

    ''' <summary>
    ''' Each pass runs only when the previous one found nothing, and the function returns "" when no
    ''' pass finds a file. When ReturnFullPath is False only the bare file name comes back, so a
    ''' caller cannot tell which of the two folders it came from.
    ''' </summary>
    Public Function FindCalFile(ByVal tmpOSID As String, Optional ByVal ReturnFullPath As Boolean = True) As String
        'THis function is designed to find the appropriate calibration file used for the loaded BIN file...it will
        ' look for a file containing "MAP XX" in Default_Config_Path...otherwise it will try to find a file with
        ' the OSID in it in two locations.
        '   1) Default_Config_Path
        '   2) Application.StartupPath  + "\cal_files"
        Dim data As String = ""
        Dim MapNum As Int16
        Dim Filename As String = ""

        ' CLng throws on an empty or non-numeric tmpOSID, and nothing in this function catches it.
        ' Get_OSID returns "" when it cannot read an OSID.
        MapNum = GetMapNumber(CLng(tmpOSID))

        'If we have a valid map number, see if a calibration file exists for it.
        If MapNum <> 0 Then
            ' Dir with a pattern starts a new listing. Each Dir() with no argument returns the
            ' next match and finally "". Every pass below restarts the listing in the same way.
            data = Dir(Default_Config_Path & "\*.ini", FileAttribute.Normal)

            Do While Not data = ""
                ' Only the file name is upper-cased, so "map 96" in a name also matches. The number
                ' must not go on in another digit, so "MAP 10" does not match "MAP 1001". The first
                ' name in listing order that matches wins.
                If Text.RegularExpressions.Regex.IsMatch(data.ToUpper, "MAP " & MapNum.ToString & "(\D|$)") Then
                    If ReturnFullPath Then
                        Filename = Default_Config_Path & "\" & data
                    Else
                        Filename = data
                    End If
                    CalFileByMapNumber = True
                    ' Leaving the loop early keeps data non-empty, and that is what stops the
                    ' later passes from running.
                    Exit Do
                End If
                data = Dir()
            Loop
        End If

        ' data is "" here in two cases: the map number was 0, or the first pass ran out of files
        ' without a match.
        If data = "" Then
            data = Dir(Default_Config_Path & "\*.ini", FileAttribute.Normal)

            Do While Not data = ""
                ' This is a plain substring test, so the OSID digits can appear anywhere in the
                ' file name. The first such name in listing order is used.
                If data.Contains(tmpOSID) Then
                    If ReturnFullPath Then
                        Filename = Default_Config_Path & "\" & data
                    Else
                        Filename = data
                    End If
                    Exit Do
                End If
                data = Dir()
            Loop
        End If

        If data = "" Then
            ' The last fallback is the cal_files folder under the program folder, searched the
            ' same way as before.
            data = Dir(Application.StartupPath & "\cal_files\*.ini", FileAttribute.Normal)

            Do While Not data = ""
                If data.Contains(tmpOSID) Then
                    If ReturnFullPath Then
                        Filename = Application.StartupPath & "\cal_files\" & data
                    Else
                        Filename = data
                    End If
                    Exit Do
                End If
                data = Dir()
            Loop
        End If

        Return Filename
    End Function


    ''' <summary>
    ''' Fills pubCategoryList with the fixed category codes and names, and sets pubCategoryCount to
    ''' its top index, 37. The rows are not grouped by index: rows 32 to 37 hold entries of several
    ''' categories. A lookup therefore has to scan every row and cannot rely on ranges.
    ''' </summary>
    Public Sub PopulatepubCategoryList()
        'This function starts populating the first dimension of the pubCategoryList array with
        'a string that would be the similar to the LoadedTables.ini filename...ie. "0,1".

        pubCategoryCount = 37

        ' ReDim with bounds (37, 2) gives rows 0 to 37 and columns 0 to 2, and discards any
        ' earlier contents. Only columns 0 and 1 are filled here.
        ReDim pubCategoryList(pubCategoryCount, 2)

            'Accessories
            pubCategoryList(0, 0) = "0,1"
            pubCategoryList(0, 1) = "Fans"

            ' The trailing space does no harm to GetCategory, which reads the subcategory number
            ' through Val.
            pubCategoryList(1, 0) = "0,2 "
            pubCategoryList(1, 1) = "IAC"

            pubCategoryList(2, 0) = "0,3"
            pubCategoryList(2, 1) = "A/C"

            pubCategoryList(3, 0) = "0,4"
            pubCategoryList(3, 1) = "ALT"

            pubCategoryList(4, 0) = "0,5"
            pubCategoryList(4, 1) = "EGR"

            'Fuel
            pubCategoryList(5, 0) = "1,1"
            pubCategoryList(5, 1) = "Fuel Pump"

            pubCategoryList(6, 0) = "1,2"
            pubCategoryList(6, 1) = "Base Fueling"

            pubCategoryList(7, 0) = "1,3"
            pubCategoryList(7, 1) = "PE"

            pubCategoryList(8, 0) = "1,4"
            pubCategoryList(8, 1) = "MAP"

            pubCategoryList(9, 0) = "1,5"
            pubCategoryList(9, 1) = "MAF"

            pubCategoryList(10, 0) = "1,6"
            pubCategoryList(10, 1) = "Fuel Injector"

            pubCategoryList(11, 0) = "1,7"
            pubCategoryList(11, 1) = "Startup"

            pubCategoryList(12, 0) = "1,8"
            pubCategoryList(12, 1) = "Open Loop & Closed Loop"

            pubCategoryList(13, 0) = "1,9"
            pubCategoryList(13, 1) = "Acceleration Enrichment"

            pubCategoryList(14, 0) = "1,10"
            pubCategoryList(14, 1) = "Deceleration Enleanment"


            ' Three rows carry the name "Diagnostics", with codes "2,7", "1,11" and "3,11". A
            ' subcategory lookup by that name in GetCategory therefore ends on row 37 and returns
            ' 10.
            pubCategoryList(36, 0) = "1,11"
            pubCategoryList(36, 1) = "Diagnostics"

            'Spark
            pubCategoryList(15, 0) = "2,1"
            pubCategoryList(15, 1) = "Base Timing"

            pubCategoryList(16, 0) = "2,2"
            pubCategoryList(16, 1) = "Knock Sensor"

            pubCategoryList(17, 0) = "2,3"
            pubCategoryList(17, 1) = "Speed/Timing Limiter"

            pubCategoryList(32, 0) = "2,4"
            pubCategoryList(32, 1) = "Decel Modifiers"

            pubCategoryList(33, 0) = "2,5"
            pubCategoryList(33, 1) = "Dwell Modifiers"

            pubCategoryList(34, 0) = "2,6"
            pubCategoryList(34, 1) = "Misfire"

            pubCategoryList(35, 0) = "2,7"
            pubCategoryList(35, 1) = "Diagnostics"

            'Transmission
            pubCategoryList(18, 0) = "3,1"
            pubCategoryList(18, 1) = "Gear Ratio"

            pubCategoryList(19, 0) = "3,2"
            pubCategoryList(19, 1) = "Shift Switch"

            pubCategoryList(20, 0) = "3,3"
            pubCategoryList(20, 1) = "Shift Point - Cruise"

            pubCategoryList(21, 0) = "3,4"
            pubCategoryList(21, 1) = "Shift Point - Hot"

            pubCategoryList(22, 0) = "3,5"
            pubCategoryList(22, 1) = "Shift Point - Normal"

            pubCategoryList(23, 0) = "3,6"
            pubCategoryList(23, 1) = "Shift Point - Performance"

            pubCategoryList(24, 0) = "3,7"
            pubCategoryList(24, 1) = "Shift Point - Urban"

            pubCategoryList(25, 0) = "3,8"
            pubCategoryList(25, 1) = "Shift Time"

            pubCategoryList(26, 0) = "3,9"
            pubCategoryList(26, 1) = "Shift Pressure"

            pubCategoryList(27, 0) = "3,10"
            pubCategoryList(27, 1) = "TCC"

            pubCategoryList(37, 0) = "3,11"
            pubCategoryList(37, 1) = "Diagnostics"

            'Supercharger
            pubCategoryList(28, 0) = "4,1"
            pubCategoryList(28, 1) = "Boost Control"

            'Torque Management
            pubCategoryList(29, 0) = "5,1"
            ' "Fuel", "Spark" and "Transmission" are subcategory names under category 5 as well as
            ' category names. GetCategory keeps the two uses apart through its RequestSubCat flag.
            pubCategoryList(29, 1) = "Fuel"

            pubCategoryList(30, 0) = "5,2"
            pubCategoryList(30, 1) = "Spark"

            pubCategoryList(31, 0) = "5,3"
            pubCategoryList(31, 1) = "Transmission"

    End Sub

    Public Sub PopulatepubCategoryList_Database()

    End Sub

    ''' <summary>
    ''' Turns a name into a zero-based index. With RequestSubCat False, it maps a fixed set of
    ''' category names to 0 through 6 and any other name to 7. With RequestSubCat True, it scans
    ''' pubCategoryList for rows whose name equals tmpString and returns that row's subcategory
    ''' number minus one, or 0 when no row matches. That scan needs PopulatepubCategoryList to have
    ''' run first. Example: "PE" finds "1,3" and returns 2.
    ''' </summary>
    Public Function GetCategory(ByVal tmpString As String, Optional ByVal RequestSubCat As Boolean = False) As Integer
        Dim Cat As Integer = 7
        Dim i As Integer
        Dim CatItems As Array

        If RequestSubCat Then
            Cat = 0
        End If

        If RequestSubCat Then
            Dim SearchString As String = ""
            ' The loop does not stop at the first hit. When several rows share a name, the last
            ' one in index order decides the result.
            For i = 0 To pubCategoryCount
                SearchString = pubCategoryList(i, 1)
                If SearchString = tmpString Then
                    CatItems = pubCategoryList(i, 0).Split(",")
                    If Not RequestSubCat Then
                        Cat = CatItems(0)
                    Else
                        ' Val reads the number after the comma, and the subtraction makes it
                        ' zero-based: "1,10" gives 9.
                        Cat = Val(CatItems(1)) - 1
                    End If
                End If
            Next
        Else
            Cat = 7
            ' The comparison is exact and case-sensitive, so "fuel" falls through to 7.
            Select Case tmpString
                Case "Accessories"
                    Cat = 0
                Case "Fuel"
                    Cat = 1
                Case "Spark"
                    Cat = 2
                Case "Transmission"
                    Cat = 3
                Case "Supercharger"
                    Cat = 4
                Case "Torque Management"
                    Cat = 5
                Case "Diagnostics"
                    Cat = 6
            End Select
        End If

        Return Cat
    End Function


    ''' <summary>
    ''' Expands a coded header into a comma-separated list of headers. Text before the first '#' is
    ''' a label. The value between the first two '#' marks is the start. The value between the first
    ''' two '!' marks is the step, or a suffix when it is not numeric. A '$' pair only counts as a
    ''' marker. Example: "RPM #400#!200!" with HeaderCount 4 gives "RPM  400,600,800,1000", and only
    ''' the first entry carries the label.
    ''' </summary>
    Public Function SplitHeaders(ByVal HeaderText As String, ByVal HeaderCount As Integer, _
            Optional ByVal IsColumn As Boolean = False) As String

        ' Empty or whitespace-only input returns "".
        If LTrim(HeaderText) = "" Then Return ""

        Dim IncValue As String      'Always single - ie. 32
        Dim DecValue As String      'can be string or single, ie 32, 32.25, -(-128KPH)
        Dim StringEnd As String
        Dim ReturnResult As String
        Dim Start As Integer
        Dim Inc As Integer
        Dim Header As String

        'Reset Values
        IncValue = ""
        DecValue = ""
        StringEnd = ""
        Start = 0
        Inc = 0

        Header = ""
        ' Without a '#', the label stays empty even when '!' or '$' markers are present.
        If HeaderText.Contains("#") Then
            Header = HeaderText.Substring(0, HeaderText.IndexOf("#"))
        End If

        'Header ie. 100, 200 
        If HeaderText.LastIndexOf("#") > 0 Then
            Start = HeaderText.IndexOf("#")
            Inc = HeaderText.IndexOf("#", Start + 1)
            IncValue = HeaderText.Substring(Start + 1, Inc - (1 + Start))
        End If

        'Header ie. 32
        'Check for 2nd header string. ie. -(-128KPH) 
        If HeaderText.LastIndexOf("!") > 0 Then
            Start = HeaderText.IndexOf("!")
            Inc = HeaderText.IndexOf("!", Start + 1)
            DecValue = HeaderText.Substring(Start + 1, Inc - (Start + 1))
        End If

        If HeaderText.LastIndexOf("$") > 0 Then
            Start = HeaderText.IndexOf("$")
            Inc = HeaderText.IndexOf("$", Start + 1)
            StringEnd = HeaderText.Substring(Start + 1, Inc - (Start + 1))
        End If

        'Reset accumulator
        Dim Accum As Single
        Dim AccumString As String
        Dim index As Integer
        ReturnResult = ""

        ' Text with no marker values is returned unchanged, so plain header lists pass through as
        ' they are.
        If IncValue = "" And DecValue = "" And StringEnd = "" Then
            ReturnResult = HeaderText
        ElseIf HeaderCount > 2 Then
            index = 0
            Accum = Val(IncValue)       'Grab number for Accumulator
            AccumString = IncValue
            ReturnResult = Header & " " & IncValue

            ' With no start value, only the label and a space come back. Text that has only '$'
            ' markers gives a single space.
            If IncValue <> "" Then      'We have a number/t (like 100/t, 120/t)
                For index = 1 To HeaderCount - 1
                    ' A numeric step is added to a Single running total. Fractional steps such as
                    ' 0.25 keep their decimals, within single precision.
                    If IsNumeric(DecValue) Then
                        Accum = Accum + Val(DecValue)

                        ReturnResult &= "," & Accum.ToString
                    Else        'We have a String, like "Large Size/t", etc...
                        ' A text step is appended once more for every entry. A start of "A" with
                        ' step "x" and HeaderCount 3 gives "A,Ax,Axx" after the label and its
                        ' space.
                        AccumString &= DecValue
                        ReturnResult &= "," & AccumString
                    End If
                Next
            End If
        Else
            ' With a HeaderCount of 2 or less, start and step become two literal headers, each
            ' with the label and no arithmetic: "T#10#!20!" gives "T10,T20".
            ReturnResult = Header & IncValue & "," & Header & DecValue
        End If

        Return ReturnResult
    End Function

    ''' <summary>
    ''' Reads paths and flags from options.ini into module fields and mDatabase, then checks that
    ''' the database file exists. It has to run before FindCalFile, GetMapNumber and the database
    ''' calls, because they read what it sets. The database-dependent options keep their earlier
    ''' values when no database is in use.
    ''' </summary>
    Public Sub Load_Defaults()
        Default_Binary_Path = sGetINI(OptionsPath, "Paths", "Default_Binary_Path", Application.StartupPath)
        Default_Config_Path = sGetINI(OptionsPath, "Paths", "Default_Config_Path", Application.StartupPath)
        ' The INIStructureUpdated flag chooses where the two database keys live: the Paths section
        ' when it is False or missing, and the DataBase section when it is True. CBool throws on
        ' text that is neither a boolean word nor a number.
        Dim StructureUpdated As Boolean = CBool(sGetINI(OptionsPath, "Flags", "INIStructureUpdated", CStr(False)))
        If Not StructureUpdated Then
            mDatabase.DatabaseLocation = sGetINI(OptionsPath, "Paths", "DatabaseLocation", Application.StartupPath)
            mDatabase.UseDatabaseWhenAvailable = CBool(sGetINI(OptionsPath, "Paths", "UseDatabaseWhenAvailable", "False"))
        Else
            mDatabase.DatabaseLocation = sGetINI(OptionsPath, "DataBase", "DatabaseLocation", Application.StartupPath)
            mDatabase.UseDatabaseWhenAvailable = CBool(sGetINI(OptionsPath, "DataBase", "UseDatabaseWhenAvailable", "False"))
        End If
        SortCheckedListBox1 = CBool(sGetINI(OptionsPath, "ListBoxOptions", "SortListBox", CStr(True)))
        ' Read through a path built again from the program folder. It is the same file as
        ' OptionsPath.
        mDatabase.SortTablesBy = sGetINI(Application.StartupPath & "\options.ini", "ListBoxOptions", "SortType", "TableName")
        SetOKToExportForNewRecords = CBool(sGetINI(Application.StartupPath & "\options.ini", "DataBase", "SetOKToExportForNewRecords", CStr(False)))

        'If SortType does not verify with any of the appropriate fields listed below, set SortType to an empty string ""...
        If (mDatabase.SortTablesBy <> "TableName") And (mDatabase.SortTablesBy <> "StartPosition") And (mDatabase.SortTablesBy <> "Index") And (mDatabase.SortTablesBy <> "LastModified") Then
            mDatabase.SortTablesBy = ""
        End If

        'If the Database Location is not valid, try using the TTDB.mdb in Application.StartupPath.
        ' If it is not located in that path either, then set DatabaseLocation to "".
        If mDatabase.DatabaseLocation <> "" Then
            ' A configured path that no longer exists falls back to TTDB.mdb in the program
            ' folder, and that path is written back to the options.ini section it is read from.
            If Not File.Exists(mDatabase.DatabaseLocation) Then
                If File.Exists(Application.StartupPath & "\TTDB.mdb") Then
                    MessageBox.Show("No database is available at the specified location." & vbCrLf & "The program will use the database located at:" & vbCrLf & Application.StartupPath & "\ttdb.mdb", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    mDatabase.DatabaseLocation = Application.StartupPath & "\TTDB.mdb"
                    writeINI(Application.StartupPath & "\options.ini", If(StructureUpdated, "DataBase", "Paths"), "DatabaseLocation", mDatabase.DatabaseLocation)
                Else
                    ' When neither file exists, the location becomes "" with no message, unlike
                    ' the branch for an empty setting.
                    mDatabase.DatabaseLocation = ""
                End If
            End If
        Else
            ' This warning appears only when the configured location is empty. A missing file with
            ' no fallback is cleared silently above.
            MessageBox.Show("There is no database available at the specified location." & vbCrLf & vbCrLf & "You will not be able to open a binary file unless a database is specified.", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        ' Both tests read the location after the fallback, so a replaced TTDB.mdb path counts as
        ' available. If either test fails, UseDatabaseForMAPInfo and the compact options keep
        ' whatever values they already had.
        If mDatabase.DatabaseLocation <> "" And mDatabase.UseDatabaseWhenAvailable Then
            'Grab MAP info and compact options for the database.
            mDatabase.UseDatabaseForMAPInfo = CBool(sGetINI(OptionsPath, "DataBase", "GetMapDataFromDB", "False"))
            mDatabase.CompactOnExit = CBool(sGetINI(OptionsPath, "DataBase", "CompactOnExit", "False"))
            mDatabase.DontAskAboutCompactOnExit = CBool(sGetINI(OptionsPath, "DataBase", "DontAsk", "False"))
        End If
        SwapRowsAndColumns = CBool(sGetINI(OptionsPath, "Flags", "SwapRowsAndColumns", "False"))
    End Sub

    ''' <summary>
    ''' Reads an OSID from a binary file on disk by reading every byte of it. Two three-byte groups
    ''' near the end are collected, and the last two bytes of the file decide which group is
    ''' returned. When those two bytes are FFFF or 0000, the earlier group is used; otherwise the
    ''' later one is used. The chosen group is read as one six-digit hex number. With
    ''' Return_Position True the function returns the offset stored for that group, and any
    ''' conversion failure gives "".
    ''' </summary>
    Public Function Get_File_OSID(ByVal File_Name As String, Optional ByVal Return_Position As Boolean = False) As String
        'This Function Will Find The OSID In A Bin File.

        'Function Will Return The OSID Of File_Name. The Coordinates Of 
        'The OSID Will Be Returned If Return_Position Is True

        Dim fsIn As New FileStream(File_Name, FileMode.Open, FileAccess.Read)
        Dim brRead As New BinaryReader(fsIn)
        Dim fiFile As New FileInfo(File_Name)
        Dim index As Integer
        Dim RvVin As String = ""
        Dim RvHexByte As String = ""
        Dim RvStep As Integer
        Dim RvPosition As String = ""
        Dim RtHexByte As String = ""
        Dim RtStep As Integer
        Dim RtPosition As String = ""
        Dim HexByte As String = ""
        Dim TempHexCheck As String
        Dim VehicleIdNumber As String = ""
        Dim RetVal As String
        'If This File Was Selected Using The Dialog Box There
        'Is No Need To Check If It Exists.

        'Set Variables To Starting Value
        TempHexCheck = ""
        index = 0
        'Read File Into Hex ByteArray
        Try
            ' One ReadByte call per byte. A 524288-byte file means 524288 reads, each formatted
            ' into two hex digits.
            For index = 0 To fiFile.Length - 1
                ' TempHexCheck always holds the previous byte and the current byte. After the loop
                ' it holds the file's last two bytes as four hex digits.
                TempHexCheck = HexByte
                HexByte = Hex(brRead.ReadByte)
                ' Hex gives no leading zero, so a single digit is padded to keep every byte two
                ' characters wide.
                If HexByte.Length < 2 Then
                    HexByte = "0" & HexByte
                End If
                TempHexCheck &= HexByte

                'Grab Vehicle Information In Order To Verify Correct
                'Cal File Is Used.
                If index > fiFile.Length - 6 And RvStep < 3 Then
                    RvHexByte &= HexByte
                    If RvStep = 0 Then
                        RvPosition = (fiFile.Length - 6).ToString
                    End If
                    RvStep = RvStep + 1
                End If

                'Get Vehicle Information For File OSID.
                If index > fiFile.Length - 8 And RtStep < 3 Then
                    RtHexByte &= HexByte
                    If RtStep = 0 Then
                        RtPosition = (fiFile.Length - 8).ToString
                    End If
                    RtStep = RtStep + 1
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Retrieving OSID", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        'Return OSID
        ' If "FFFF" Then This Is The BasedAdd_MBT. If "0000" Then This IS
        ' BasedAdd_GFS.

        fsIn.Close()
        brRead.Close()
        Try
            ' Six hex digits are read as one number: bytes 00 01 02 give "000102", which is 258.
            ' The Integer result is converted to text for the return.
            If TempHexCheck = "FFFF" Or TempHexCheck = "0000" Then
                If Return_Position = False Then
                    RetVal = Convert.ToInt32(RtHexByte, 16)
                Else
                    RetVal = RtPosition
                End If
            Else
                If Return_Position = False Then
                    RetVal = Convert.ToInt32(RvHexByte, 16)
                Else
                    RetVal = RvPosition
                End If
            End If
        Catch ex As Exception
            ' A file too short to fill the chosen group, or any other conversion error, returns
            ' "".
            RetVal = ""
        End Try

        Return RetVal
    End Function

    ''' <summary>
    ''' Uses the same tail logic as Get_File_OSID but works on BinaryFile in memory and never reads
    ''' File_Name. It returns the OSID as decimal text or, with Return_Position True, the recorded
    ''' offset, which CalculateChecksum uses as an address. FindCalFile and GenerateChecksum convert
    ''' the result to a number, so an empty result fails there. CalculateChecksum's Val reads an
    ''' empty result as 0 and stops.
    ''' </summary>
    Public Function Get_OSID(ByVal File_Name As String, Optional ByVal Return_Position As Boolean = False) As String
        'This Function Will Find The OSID In The Loaded Bin File.

        'Function Will Return The OSID Of The Loaded BinaryFile. The Coordinates Of 
        'The OSID Will Be Returned If Return_Position Is True

        Dim index As Integer
        Dim RvVin As String = ""
        Dim RvHexByte As String = ""
        Dim RvStep As Integer
        Dim RvPosition As String = ""
        Dim RtHexByte As String = ""
        Dim RtStep As Integer
        Dim RtPosition As String = ""
        Dim HexByte As String = ""
        Dim TempHexCheck As String
        Dim VehicleIdNumber As String = ""
        Dim RetVal As String

        'Set Variables To Starting Value
        TempHexCheck = ""
        index = 0
        'Read File Into Hex ByteArray
        Try
            ' BinaryFile has to be loaded already. An unset array throws inside the Try, and the
            ' message below reports it.
            For index = 0 To BinaryFile.Length - 1
                TempHexCheck = HexByte
                HexByte = Hex(BinaryFile(index))
                If HexByte.Length < 2 Then
                    HexByte = "0" & HexByte
                End If
                TempHexCheck &= HexByte

                'Grab Vehicle Information In Order To Verify Correct
                'Cal File Is Used.
                If index > BinaryFile.Length - 6 And RvStep < 3 Then
                    RvHexByte &= HexByte
                    If RvStep = 0 Then
                        RvPosition = (BinaryFile.Length - 6).ToString
                    End If
                    RvStep = RvStep + 1
                End If

                'Get Vehicle Information For File OSID.
                If index > BinaryFile.Length - 8 And RtStep < 3 Then
                    RtHexByte &= HexByte
                    If RtStep = 0 Then
                        RtPosition = (BinaryFile.Length - 8).ToString
                    End If
                    RtStep = RtStep + 1
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Retrieving OSID", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        'Return OSID
        ' If "FFFF" Then This Is The BasedAdd_MBT. If "0000" Then This IS
        ' BasedAdd_GFS.

        Try
            If TempHexCheck = "FFFF" Or TempHexCheck = "0000" Then
                If Return_Position = False Then
                    RetVal = Convert.ToInt32(RtHexByte, 16)
                Else
                    RetVal = RtPosition
                End If
            Else
                If Return_Position = False Then
                    RetVal = Convert.ToInt32(RvHexByte, 16)
                Else
                    RetVal = RvPosition
                End If
            End If
        Catch ex As Exception
            RetVal = ""
        End Try

        Return RetVal
    End Function

    Public Sub StripDHPTables()
        ExportTablesFromDB(False, False)
    End Sub

    ''' <summary>
    ''' Copies table definitions from a calibration .ini into a new text file in INI layout. The
    ''' source's Main section gives Table_Count, OSID and Application, and each numbered section
    ''' from 1 to Table_Count describes one table. Tables flagged OK_To_Export, or all tables when
    ''' the user agrees, go into one section named after the OSID, with keys prefixed by a running
    ''' number such as "1_Table_Name". With PEonly set, only tables whose SubCategory is PE are
    ''' written, each as a single name-to-start-position entry.
    ''' </summary>
    Public Sub ExportCalFiles(Optional ByVal PEonly As Boolean = False)
        Dim oFileName As String
        Dim wFileName As String
        Dim TableName As String = ""
        Dim Header As String = ""

        Dim TableCount As Integer
        Dim result As String = ""
        Dim ofd As New OpenFileDialog
        Dim ExportAll As Boolean = False

        ofd.Filter = "Calibration Files (*.ini)|*.ini"
        ofd.InitialDirectory = tbl_ImportPath
        ' The dialog's result is ignored. Cancelling leaves FileName empty, and the test below
        ' then ends the method.
        ofd.ShowDialog()

        Dim sfd As New SaveFileDialog
        Dim FileNumber As Integer
        Dim pb As ProgressDialog
        Dim i As Integer
        Dim OSID As String
        Dim StartPosition As String

        If ofd.FileName = "" Then
            Exit Sub
        Else
            ' The expression reduces to Substring(0, index of the last separator). It keeps the
            ' folder without its trailing "\" or "/": "C:\cal\a.ini" gives "C:\cal".
            tbl_ImportPath = ofd.FileName.Substring(0, ofd.FileName.Length - (ofd.FileName.Length - ofd.FileName.LastIndexOfAny({"\"c, "/"c})))
            oFileName = ofd.FileName
        End If

        ' Assumes a three-letter extension and swaps the last four characters: "a.ini" becomes
        ' "a.txt".
        sfd.FileName = ofd.FileName.Substring(0, ofd.FileName.Length - 4) & ".txt"
        sfd.Filter = "Text Files (*.txt)|*.txt"
        sfd.InitialDirectory = tbl_ExportPath
        ' The suggested name stays in FileName when the dialog is cancelled.
        If sfd.ShowDialog() <> DialogResult.OK Then Exit Sub

        wFileName = ""
        ExportAll = False

        If sfd.FileName = "" Then
            Exit Sub
        Else
            tbl_ExportPath = sfd.FileName.Substring(0, sfd.FileName.Length - (sfd.FileName.Length - sfd.FileName.LastIndexOfAny({"\"c, "/"c})))
            result = sfd.FileName

        End If
        FileNumber = 0
        ' Val reads a missing key as 0. The method then only opens and closes the progress dialog,
        ' with no output written.
        TableCount = Val(sGetINI(oFileName, "Main", "Table_Count", "0"))

        'Display MessageBox Letting The User Know How Many Tables Were Found.
        If MessageBox.Show("Do you want to export all " & TableCount.ToString & " tables?", "Export Tables", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ExportAll = True
        End If

        'Display The Progress Bar 
        pb = New ProgressDialog
        pb.ProgressBar1.Maximum = TableCount
        pb.Height = 86
        pb.MdiParent = MDIParent1
        pb.StartPosition = FormStartPosition.CenterParent
        pb.Show()

        If TableCount > 0 Then
            ' A missing OSID falls back to "00000000", and that value then names the output
            ' section.
            OSID = sGetINI(oFileName, "Main", "OSID", "00000000")
            StartPosition = ""
            ' The count is written as 0 first and replaced after the loop by the number of tables
            ' actually written.
            writeINI(result, OSID, "TableCount", "0")
            writeINI(result, OSID, "VehicleType", sGetINI(oFileName, "Main", "Application", "Unknown Vehicle"))

            'Write Table Section Of INI File.
            For i = 1 To TableCount
                ' Reset for every section. Only the full-export branch sets it to "No", so runs
                ' with PEonly show "Yes" throughout.
                pb.Skipping.Text = "Yes"

                StartPosition = sGetINI(oFileName, i.ToString, "Start_Position", "")
                ' This writes into the source file, not the output: each table's Start_Position is
                ' stored back upper-cased. A missing key is written as an empty value.
                writeINI(oFileName, i.ToString, "Start_Position", StartPosition.ToUpper)
                'If The User Wanted To Export All The Items Then Go AHead.
                If sGetINI(oFileName, i.ToString, "OK_To_Export", "no") = "yes" Or ExportAll Then
                    If PEonly Then
                        ' ToUpper makes the PE test case-insensitive, so "pe" and "Pe" also
                        ' qualify.
                        If sGetINI(oFileName, i.ToString, "SubCategory", "").ToUpper = "PE" Then
                            ' In PEonly mode the table name is the key. Two PE tables with the
                            ' same name leave only the later entry, but both are counted in
                            ' FileNumber.
                            writeINI(result, OSID, sGetINI(oFileName, i.ToString, "Table_Name", ""), sGetINI(oFileName, i.ToString, "Start_Position", "").ToUpper)
                            FileNumber = FileNumber + 1
                        End If
                    Else
                        pb.Skipping.Text = "No"

                        'Update File Number And Export Table.
                        FileNumber = FileNumber + 1

                        writeINI(result, OSID, FileNumber.ToString & "_DisplayWholeNumbers", sGetINI(oFileName, i.ToString, "DisplayWholeNumbers", "no").ToUpper)
                        writeINI(result, OSID, FileNumber.ToString & "_Start_Position", sGetINI(oFileName, i.ToString, "Start_Position", "").ToUpper)
                        writeINI(result, OSID, FileNumber.ToString & "_Units", sGetINI(oFileName, i.ToString, "Units", ""))
                        writeINI(result, OSID, FileNumber.ToString & "_Element_Size", sGetINI(oFileName, i.ToString, "Element_Size", ""))
                        writeINI(result, OSID, FileNumber.ToString & "_Factor", sGetINI(oFileName, i.ToString, "Factor", ""))
                        TableName = sGetINI(oFileName, i.ToString, "Table_Name", "")
                        ' Underscores in table names become spaces in the output.
                        writeINI(result, OSID, FileNumber.ToString & "_Table_Name", TableName.Replace("_", " "))
                        writeINI(result, OSID, FileNumber.ToString & "_Column_Count", sGetINI(oFileName, i.ToString, "Column_Count", ""))
                        writeINI(result, OSID, FileNumber.ToString & "_Row_Count", sGetINI(oFileName, i.ToString, "Row_Count", ""))
                        writeINI(result, OSID, FileNumber.ToString & "_Row_Header_Step", sGetINI(oFileName, i.ToString, "Row_Header_Step", ""))
                        writeINI(result, OSID, FileNumber.ToString & "_Row_Header_Start", sGetINI(oFileName, i.ToString, "Row_Header_Start", ""))
                        ' Every '=' in a column header list becomes '-' in the output, and the row
                        ' headers below are treated the same way.
                        Header = sGetINI(oFileName, i.ToString, "Column_Headers", "").Replace("=", "-")
                        writeINI(result, OSID, FileNumber.ToString & "_Column_Headers", Header)
                        Header = sGetINI(oFileName, i.ToString, "Row_Headers", "").Replace("=", "-")
                        writeINI(result, OSID, FileNumber.ToString & "_Row_Headers", Header)
                        writeINI(result, OSID, FileNumber.ToString & "_Table_Description", sGetINI(oFileName, i.ToString, "Table_Description", ""))
                        writeINI(result, OSID, FileNumber.ToString & "_Category", sGetINI(oFileName, i.ToString, "Category", ""))
                        writeINI(result, OSID, FileNumber.ToString & "_SubCategory", sGetINI(oFileName, i.ToString, "SubCategory", ""))
                        writeINI(result, OSID, FileNumber.ToString & "_Allow_Negatives", sGetINI(oFileName, i.ToString, "Allow_Negatives", ""))
                    End If
                End If
                pb.Counter.Text = i.ToString
                ' DoEvents lets the progress dialog repaint during the loop. It also lets other UI
                ' events run while the export is still going on.
                System.Windows.Forms.Application.DoEvents()
            Next
            pb.Close()
            writeINI(result, OSID, "TableCount", FileNumber.ToString)

            MessageBox.Show("Finished exporting " & FileNumber.ToString & " out of " & TableCount.ToString & " tables to " & vbCrLf & result, "Finished Export", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            pb.Close()
        End If
    End Sub

    ''' <summary>
    ''' Maps a one-character code, ignoring case, to a four-digit year string. An unknown code gives
    ''' "".
    ''' </summary>
    Public Function GetYear(ByVal code As String) As String
        Dim result As String = ""

        Select Case code.ToUpper
            Case "V"
                result = "1997"
            Case "W"
                result = "1998"
            Case "X"
                result = "1999"
            Case "Y"
                result = "2000"
            Case "1"
                result = "2001"
            Case "2"
                result = "2002"
            Case "3"
                result = "2003"
            Case "4"
                result = "2004"
            Case "5"
                result = "2005"
        End Select
        Return result
    End Function

    Public Function GetMake(ByVal code As String) As String
        Dim result As String = ""

        ' The string is compared with numeric Case values, so it is converted to a number first.
        ' "01" therefore also matches 1, and text that is not a number throws instead of returning
        ' "".
        Select Case code
            Case 1
                result = "Chevrolet"
            Case 2
                result = "Pontiac"
            Case 3
                result = "Oldsmobile"
            Case 4
                result = "Buick"
        End Select
        Return result
    End Function

    Public Function GetModel(ByVal code As String) As String
        Dim result As String = ""

        ' A letter lookup that ignores case. Letters with no Case, such as K, L and Q, return "".
        Select Case code.ToUpper
            Case "A"
                result = "Alero"
            Case "B"
                result = "LeSabre"
            Case "C"
                result = "Cutlass"
            Case "D"
                result = "Park Avenue"
            Case "E"
                result = "Firebird"
            Case "F"
                result = "Camaro"
            Case "G"
                result = "Delta 88"
            Case "H"
                result = "Bonneville"
            Case "I"
                result = "Impala"
            Case "J"
                result = "Lumina"
            Case "M"
                result = "Montana"
            Case "N"
                result = "Monte Carlo"
            Case "O"
                result = "Oldsmobile"
            Case "P"
                result = "Grand Prix"
            Case "R"
                result = "Regal"
            Case "S"
                result = "Intrigue"
            Case "T"
                result = "Rendezvous"
            Case "U"
                result = "Riveria"
            Case "V"
                result = "Venture"
            Case "W"
                result = "Grand Am"
            Case "X"
                result = "Malibu"
            Case "Y"
                result = "Silhouette"
            Case "Z"
                result = "Beretta"
        End Select
        Return result
    End Function

    Public Function GetEngine(ByVal code As String) As String
        Dim result As String = ""

        ' Follows the same pattern for engine codes. An unknown code gives "".
        Select Case code.ToUpper
            Case "1"
                result = "3.8 V6 L67"
            Case "2"
                result = "3.8 V6 L26"
            Case "4"
                result = "3.8 V6 L32"
            Case "E"
                result = "3.4 V6 LA1"
            Case "H"
                result = "3.5 V6 LX5"
            Case "J"
                result = "3.1 V6 LG8"
            Case "K"
                result = "3.8 V6 L36"
            Case "M"
                result = "3.1 V6 L82"
            Case "R"
                result = "3.0 V6 L81"
        End Select
        Return result
    End Function

    ''' <summary>
    ''' Builds a comma-separated list of CountValue numbers. It begins at StartValue, adds IncValue
    ''' each time and formats each number with 0 to 5 decimals. Example: 400, 200 and 3 with 1
    ''' decimal give "400.0,600.0,800.0". The running value is a Single, so a fractional step such
    ''' as 0.1 can build up rounding over many entries.
    ''' </summary>
    Public Function GenerateHeaderString(ByVal StartValue As Single, ByVal IncValue As Single, ByVal CountValue As Single, ByVal DecimalPlaces As Integer) As String
        Dim HeaderString As String = ""
        Dim ct As Integer
        Dim result As Single

        result = StartValue

        ' A CountValue below 1 runs no iterations, and a DecimalPlaces outside 0 to 5 appends
        ' nothing. In either case the string stays empty and the Remove below throws.
        For ct = 1 To CountValue
            Select Case DecimalPlaces
                Case 0
                    HeaderString &= Format(result, "####0.") & ","
                Case 1
                    HeaderString &= Format(result, "####0.0") & ","
                Case 2
                    HeaderString &= Format(result, "####0.00") & ","
                Case 3
                    HeaderString &= Format(result, "####0.000") & ","
                Case 4
                    HeaderString &= Format(result, "####0.0000") & ","
                Case 5
                    HeaderString &= Format(result, "####0.00000") & ","
            End Select
            result = result + IncValue
        Next

        'Remove last "," we added in For/Next loop.
        HeaderString = HeaderString.Remove(HeaderString.Length - 1, 1)

        Return HeaderString
    End Function

    ''' <summary>
    ''' An OSID not listed here returns "". For some OSIDs its values differ from those in
    ''' GetParameters2. For example, 9384050 gives location 0006FF3A here and 000706D6 there, so the
    ''' two lookups can disagree about the same OSID.
    ''' </summary>
    Public Function GetParameters(ByVal osid As Long, ByVal Return_Checksum_Location As Boolean) As String
        'Returns the checksum location or the checksum range for the given OSID.
        Dim ChecksumLoc As String = ""
        Dim ChecksumRange As String = ""
        Select Case osid
            Case 9352809
                ChecksumLoc = "0007231A"
                ChecksumRange = "0007FFF8"
            Case 9384050
                ChecksumLoc = "0006FF3A"
                ChecksumRange = "0007FFFA"
            Case 9372327
                ChecksumLoc = "000706D6"
                ChecksumRange = "0007FFFA"
            Case 12201788
                ChecksumLoc = "000707AC"
                ChecksumRange = "0007FFFA"
            Case 12226107
                ChecksumLoc = "000714E4"
                ChecksumRange = "0007FFFA"
            Case 12223462
                ChecksumLoc = "00070F4C"
                ChecksumRange = "0007FFFA"
            Case 12580151
                ChecksumLoc = "00070ECE"
                ChecksumRange = "0007FFFA"
            Case 12580150
                ChecksumLoc = "000714F0"
                ChecksumRange = "0007FFFA"
            Case 12215602
                ChecksumLoc = "0007150C"
                ChecksumRange = "0007FFFA"
            Case 12211473
                ChecksumLoc = "0006FBFA"
                ChecksumRange = "0007FFF8"
            Case 9370647
                ChecksumLoc = "0007596C"
                ChecksumRange = "0007FFFA"
            Case 9357127
                ChecksumLoc = "0007596A"
                ChecksumRange = "0007FFF8"
            Case 12201803
                ChecksumLoc = "00038510"
                ChecksumRange = "0003FFFA"
            Case 12220115 '2000 Impala SS
                ChecksumLoc = "000E996E"
                ChecksumRange = "000FFFFA"
            Case 9355488    '1997
                ChecksumLoc = "0007231C"
                ChecksumRange = "0007FFF8"
            Case 16252965    '1997
                ChecksumLoc = "00070ECE"
                ChecksumRange = "0007FFFA"
            Case 9372363 '2000 (2001 Impala) HP28 M10
                ChecksumLoc = "000E9962"
                ChecksumRange = "000FFFFA"
            Case 9369232    '1999
                ChecksumLoc = "00070738"
                ChecksumRange = "0007FFFA"
            Case 16257725    '97
                ChecksumLoc = "00070ED0"
                ChecksumRange = "0007FFFA"
            Case 9352682    '1998
                ChecksumLoc = "00070F5C"
                ChecksumRange = "0007FFFA"
            Case 12218863    '2002 ECM
                ChecksumLoc = "0003850C"
                ChecksumRange = "0003FFFA"
            Case 9352797    '1998
                ChecksumLoc = "000E8736"
                ChecksumRange = "000FFFFA"
            Case 16243643    '1997
                ChecksumLoc = "00070ECE"
                ChecksumRange = "0007FFFA"
            Case 9386582    '1999
                ChecksumLoc = "00075968"
                ChecksumRange = "0007FFF8"
            Case 9371626    '1999
                ChecksumLoc = "00070786"
                ChecksumRange = "0007FFFA"
            Case 12201460    '2000
                ChecksumLoc = "0007231A"
                ChecksumRange = "0007FFF8"
            Case 12201792    '2000
                ChecksumLoc = "00070F8A"
                ChecksumRange = "0007FFFA"
        End Select


        If Return_Checksum_Location Then
            ' Assigning to the function name sets the return value.
            GetParameters = ChecksumLoc
        Else
            GetParameters = ChecksumRange
        End If
    End Function

    ''' <summary>
    ''' Sums BinaryFile as big-endian 16-bit words, leaving certain ranges out, and returns the low
    ''' 32 bits as hex text. CRC_Location is the offset of the four checksum bytes. The offset of
    ''' the OSID group from Get_OSID marks four more bytes that are skipped. BinFileName only
    ''' reaches Get_OSID, which ignores it. The model year chooses between the standard ranges and
    ''' the 1996/1997 ranges, and the result is "" when either offset is 0.
    ''' </summary>
    Public Function CalculateChecksum(ByVal BinFileName As String, ByVal CRC_Location As Long) As String
        'Function Will Calculate The Checksum For FileName Provided With A 
        'Checksum Range Location Of CRC_Location. The Checksum Is Generated 
        'From The OSID To The Start The Checksum Range Excluding The CRC_Location
        'All To The Checksum End Range Excluding The CRC_Location.

        'Determine OSID Parameter.
        Dim BaseAdd_MBT As Long = Val(Get_OSID(BinFileName, True))
        Dim ChecksumHex As String
        Dim Start, StartLim As Integer
        Dim sum As Long
        Dim index As Integer
        Dim FoundCalFile As String
        Dim ModelYear As String

        FoundCalFile = FindCalFile(Get_OSID(BinFileName))
        ' Reads the year for Current_BIN_OSID, not for the OSID read from the image. CLng fails on
        ' an empty value.
        ModelYear = GetParameters2(CLng(Current_BIN_OSID), RT.YearModel)
        Dim tmpModelYear As String = ""
        ' Only the first four characters count. A value of three characters or fewer, including
        ' the "" that an unknown OSID gives, leads to the prompt.
        If ModelYear.Length > 3 Then
            tmpModelYear = ModelYear.Substring(0, 4)
        Else
            tmpModelYear = "0000"
        End If

        If tmpModelYear = "0000" Then
            ' A cancelled or unrecognised entry is neither 1996 nor 1997, so the standard ranges
            ' are used.
            tmpModelYear = InputBox("Enter the 4 digit year for the binary being saved (ie. 1998)" & vbCrLf & vbCrLf & "This is needed to verify the correct checksum is calculated", "Enter Year Model")
        End If

        ' This check comes after the year prompt, so the user can be asked for a year and still
        ' get "".
        If CRC_Location = 0 Or BaseAdd_MBT = 0 Then
            CalculateChecksum = ""
            Exit Function
        End If

        Application.DoEvents()

        Dim WasteGate As Boolean = False

        'Modify the 'Start' & 'StartLim' values depending on binary SIZE
        If BinaryFile.Length = 1048576 Then     '1MB
            Start = 16383
            StartLim = 65536
        ElseIf BinaryFile.Length = 524288 Then  '512k
            Start = 16383
            StartLim = 32768
        End If

        ' For these years the first loop runs straight up to the checksum, and the second loop is
        ' skipped.
        If tmpModelYear = "1996" Or tmpModelYear = "1997" Then
            WasteGate = True
            Start = CRC_Location - 2
            StartLim = 32768
        End If

        'Sum The Contents Of The BinaryFile.
        sum = 0
        ' Start is odd (16383), so index steps through 0, 2 ... 16382, and the words cover bytes 0
        ' to 16383. Each word is the first byte times 256 plus the next byte.
        For index = 0 To Start Step +2
            sum = sum + (BinaryFile(index) * 256 + BinaryFile(index + 1))
        Next

        If Not WasteGate Then
            ' For a 512 KB image this resumes at 32768, which leaves bytes 16384 to 32767 out of
            ' the sum. It stops at the word just below the checksum.
            For index = StartLim To CRC_Location - 2 Step +2
                sum = sum + (BinaryFile(index) * 256 + BinaryFile(index + 1))
            Next
        End If

        ' Starts four bytes past CRC_Location, so the four checksum bytes themselves are never
        ' summed.
        For index = CRC_Location + 4 To BaseAdd_MBT - 2 Step +2
            sum = sum + (BinaryFile(index) * 256 + BinaryFile(index + 1))
        Next


        ' The tail after the four bytes at the OSID offset is summed only when at least two bytes
        ' remain.
        If Not BaseAdd_MBT + 4 >= BinaryFile.Length - 1 Then
            For index = (BaseAdd_MBT + 4) To (BinaryFile.Length - 1) Step +2
                sum = sum + (BinaryFile(index) * 256 + BinaryFile(index + 1))
            Next
        End If

        ' Hex of the Long sum has no leading zeros. Keeping the last eight digits gives the sum
        ' modulo 2^32: a sum of &H123456789 becomes "23456789".
        ChecksumHex = Hex(sum)
        If ChecksumHex.Length > 8 Then
            ChecksumHex = ChecksumHex.Remove(0, ChecksumHex.Length - 8)
        End If

        CalculateChecksum = ChecksumHex
    End Function


    ''' <summary>
    ''' Computes the checksum that SaveBinaryWithCRC writes, from offsets that GetParameters2 gives
    ''' for the image's OSID. Value 1 (RT.FlashCRC) gives the checksum location, and value 2 gives
    ''' the range end. The sum covers BinaryFile in big-endian words, except the gap after the first
    ''' block (16384 to 32767 for 512 KB, 16384 to 65535 for 1 MB), the four bytes at the location
    ''' and the four bytes at the range end. The result is the low 32 bits as hex, or "00000" when
    ''' parameters are missing.
    ''' </summary>
    Public Function GenerateChecksum() As String
        Dim NoChecksum As String
        Dim ParamValue As String
        Dim ChecksumHex As String
        Dim index As Integer
        Dim BaseAdd_MBT As Long
        Dim BaseAdd_GFS As Long
        Dim crc As Long
        Dim WasteGate As Boolean
        Dim Start, StartLim As Integer
        Dim ModelYear As String
        Dim strOSID As String

        ' Get_OSID reads BinaryFile. Passing its text to the Long parameter of GetParameters2
        ' converts it, and an empty result fails that conversion.
        strOSID = Get_OSID(Default_Binary_Path)
        'Generate Baseaddress for MBT
        NoChecksum = "00000"


        ParamValue = GetParameters2(strOSID, RT.FlashCRC)


        If Not ParamValue = "" Then
            ' Convert.ToInt32 with base 16 reads the eight-digit location; "0007231A" gives
            ' 467738.
            BaseAdd_MBT = Convert.ToInt32(ParamValue, 16)

            'Generate Baseaddress for GFS
            ParamValue = GetParameters2(strOSID, 2)
            If Not ParamValue = "" Then
                BaseAdd_GFS = Convert.ToInt32(ParamValue, 16)
            Else
                MsgBox("Can not generate checksum!" & vbCrLf & vbCrLf & "Open this file in PowrTuner and then save it." & vbCrLf & "Powrtuner will generate the new checksum for the modified file", MsgBoxStyle.Critical)
                Return NoChecksum
            End If
        Else
            MsgBox("Can not generate checksum!" & vbCrLf & vbCrLf & "Open this file in PowrTuner and then save it." & vbCrLf & "Powrtuner will generate the new checksum for the modified file", MsgBoxStyle.Critical)
            Return NoChecksum
        End If

        ' An offset that parses to 0 also returns the no-checksum marker.
        If BaseAdd_MBT = 0 Or BaseAdd_GFS = 0 Then
            'Can Not Generate CheckSum.
            Return NoChecksum
        End If

        'Get Year Model
        ModelYear = GetParameters2(strOSID, RT.YearModel)

        'Check if Waste Gate addresses should be included
        WasteGate = False

        'Modify the 'Start' & 'StartLim' values depending on binary SIZE
        If BinaryFile.Length = 1048576 Then
            Start = 16383
            StartLim = 65536
        ElseIf BinaryFile.Length = 524288 Then
            Start = 16383
            StartLim = 32768
        End If

        If ModelYear = "1996" Or ModelYear = "1997" Then
            ' With StartLim at 16384 the first two loops meet, so for these years the sum runs
            ' without a gap from byte 0 up to the checksum location. No entry in GetParameters2
            ' has the year 1996; the 1997 entries take this path.
            StartLim = 16384
        End If

        'Sum The Contents Of The BinaryFile.

        crc = 0
        For index = 0 To Start Step +2
            crc = crc + (BinaryFile(index) * 256 + BinaryFile(index + 1))
        Next

        If Not WasteGate Then
            ' For a 512 KB image with location 0007231A (467738), this adds bytes 32768 to 467737.
            For index = StartLim To (BaseAdd_MBT - 2) Step +2
                crc = crc + (BinaryFile(index) * 256 + BinaryFile(index + 1))
            Next
        End If

        ' Adds bytes from 467742 up to the byte before the range end. With a range of 0007FFF8
        ' (524280), that ends at 524279.
        For index = (BaseAdd_MBT + 4) To (BaseAdd_GFS - 2) Step +2
            crc = crc + (BinaryFile(index) * 256 + BinaryFile(index + 1))
        Next

        ' With a range of 0007FFF8 the tail adds bytes 524284 to 524287. With 0007FFFA it starts
        ' at 524286 and adds only the last word.
        If Not BaseAdd_GFS + 4 >= BinaryFile.Length - 1 Then
            For index = (BaseAdd_GFS + 4) To (BinaryFile.Length - 1) Step +2
                crc = crc + (BinaryFile(index) * 256 + BinaryFile(index + 1))
            Next
        End If

        ChecksumHex = Hex(crc)

        ' Keeps the sum modulo 2^32 as up to eight hex digits, as CalculateChecksum does.
        If ChecksumHex.Length > 8 Then
            ChecksumHex = ChecksumHex.Remove(0, ChecksumHex.Length - 8)
        End If

        GenerateChecksum = ChecksumHex
    End Function

    ''' <summary>
    ''' Selector numbers for GetParameters2, which matches them by value in its final Select. There,
    ''' 1 returns ChecksumLoc, 2 ChecksumRange, 3 ModelYear, 4 GFSLoc, 5 MAFLoc, 6 VELoc, 7 VERowLoc
    ''' and 8 VERowCount. So RT.OSIDLoc returns the checksum range, RT.GFSLoc returns the MAF
    ''' location, and RT.MAFLoc returns the VE location.
    ''' </summary>
    Enum RT
        FlashCRC = 1
        OSIDLoc = 2
        YearModel = 3
        MBTSLoc = 4
        GFSLoc = 5
        MAFLoc = 6  'Determined by finding start of 16th MAP file time and subtracting 4
        VELoc = 7   'MAF_Start - 12864
        VERowCount = 8
    End Enum

    ''' <summary>
    ''' Returns hard-coded parameters for one OSID. The first Select fills eight strings: mostly
    ''' eight-digit hex offsets, plus a year and a row count. The second Select returns one of them
    ''' by RT number, as listed on the RT enum. For an OSID with no Case, every value stays "", and
    ''' callers treat that as missing parameters.
    ''' </summary>
    Public Function GetParameters2(ByVal osid As Long, ByVal RT As Integer) As String
        'Returns the calibration specific information for the given OSID, selected by RT:
        '   1) Checksum Location, 2) Checksum Range, 3) Year Model, 4) GFS Location,
        '   5) MAF Location, 6) VE Location, 7) VE Row Location, 8) VE Row Count

        Dim ChecksumLoc As String = ""
        Dim ChecksumRange As String = ""
        Dim GFSLoc As String = ""
        Dim MAFLoc As String = ""
        Dim VELoc As String = ""
        Dim VERowLoc As String = ""
        Dim VERowCount As String = ""
        Dim ModelYear As String = ""

        ' The Long osid must equal a Case value exactly. An OSID named only in a trailing comment
        ' gets nothing: 12201866 returns "" here, although GetMapNumber_Local maps it to 97.
        Select Case osid
            Case 9352809    '97
                ChecksumLoc = "0007231A"
                ChecksumRange = "0007FFF8"
                GFSLoc = "00078072"
                MAFLoc = "00077DD2"
                VELoc = "000704BA"
                VERowLoc = "000705A8"
                VERowCount = "13"
                ModelYear = "1998"
            Case 9384050    '98
                ChecksumLoc = "000706D6"
                ChecksumRange = "0007FFFA"
                GFSLoc = "00078778"
                MAFLoc = "000784D8"
                VELoc = "0006E39C"
                VERowLoc = "0006E89C"
                VERowCount = "15"
                ModelYear = "2000"
            Case 9372327    '97
                ChecksumLoc = "0006FF3A"
                ChecksumRange = "0007FFFA"
                GFSLoc = "00077DEA"
                MAFLoc = "00077B4A"
                VELoc = "0006E3CC"
                VERowLoc = "0006E4BA"
                VERowCount = "13"
                ModelYear = "1999"
            Case 12201788    '99
                ChecksumLoc = "000707AC"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007884E"
                MAFLoc = "000785AE"
                VELoc = "0006E472"
                VERowLoc = "0006E972"
                VERowCount = "15"
                ModelYear = "2000"
            Case 12226107    '90(??)
                ChecksumLoc = "000714E4"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007885A"
                MAFLoc = "000785BA"
                VELoc = "0006F234"
                VERowLoc = "0006F736"
                VERowCount = "15"
                ModelYear = "2001"
            Case 12223462    '2002
                ChecksumLoc = "00070F4C"
                ChecksumRange = "0007FFFA"
                GFSLoc = "000786C0"
                MAFLoc = "00078420"
                VELoc = "0006EEB2"
                VERowLoc = "0006F3B4"
                VERowCount = "15"
                ModelYear = "2002"
            Case 12580151    '2003
                ChecksumLoc = "00070ECE"
                ChecksumRange = "0007FFFA"
                GFSLoc = "00078220"
                MAFLoc = "00077F80"
                VELoc = "0006EE32"
                VERowLoc = "0006F334"
                VERowCount = "15"
                ModelYear = "2003"
            Case 12580150    '2003
                ChecksumLoc = "00070ECE"
                ChecksumRange = "0007FFFA"
                GFSLoc = "00078220"
                MAFLoc = "00077F80"
                VELoc = "0006EE32"
                VERowLoc = "0006F334"
                VERowCount = "15"
                ModelYear = "2003"
            Case 12215602    '2001, and 9389727
                ChecksumLoc = "000714F0"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007885A"
                MAFLoc = "000785BA"
                VELoc = "0006F240"
                VERowLoc = "0006F742"
                VERowCount = "15"
                ModelYear = "2001"
            Case 12211473    '2001
                ChecksumLoc = "0007150C"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007885A"
                MAFLoc = "000785BA"
                VELoc = "0006F25C"
                VERowLoc = "0006F75E"
                VERowCount = "15"
                ModelYear = "2001"
            Case 9370647    'OSID:9370647 - Verified File - OSID is 9370647, not 9370663 as previously used...
                ' The same block as 9352809, except for ModelYear "1999".
                ChecksumLoc = "0007231A"
                ChecksumRange = "0007FFF8"
                GFSLoc = "00078072"
                MAFLoc = "00077DD2"
                VELoc = "000704BA"
                VERowLoc = "000705A8"
                VERowCount = "13"
                ModelYear = "1999"
            Case 9357127    'OSID:9357127 - Verified File - OSID is 9357127, not 9370663 as previously used...
                ChecksumLoc = "0007231A"
                ChecksumRange = "0007FFF8"
                GFSLoc = "00078072"
                MAFLoc = "00077DD2"
                VELoc = "000704BA"
                VERowLoc = "000705A8"
                VERowCount = "13"
                ModelYear = "1998"
            Case 12201803   'OSID:12201803 - Verified File - OSID is 12201803, Year Model is 2000
                ChecksumLoc = "000707AC"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007884E"
                MAFLoc = "000785AE"
                VELoc = "0006E472"
                VERowLoc = "0006E972"
                VERowCount = "15"
                ModelYear = "2000"
            Case 12220115   'OSID:12220115 - Verified File - OSID is 12220115, Year Model is 2000, Buick Impala SS Edition
                ChecksumLoc = "0006FBFA"
                ChecksumRange = "0007FFF8"
                GFSLoc = "00077AD8"
                MAFLoc = "00077838"
                VELoc = "0006E08C"
                VERowLoc = "0006E17A"
                VERowCount = "15"
                ModelYear = "2000"
            Case 9355488    '97 - OSID: 9355488
                ChecksumLoc = "0007596C"
                ChecksumRange = "0007FFFA"
                ' The 1997 entries carry an empty GFSLoc and share MAFLoc 00079400. Reading
                ' selector 4 for them returns "".
                GFSLoc = ""
                MAFLoc = "00079400"
                VELoc = "000739B6"
                VERowLoc = "00073AA4"
                VERowCount = "13"
                ModelYear = "1997"
            Case 16252965   '97 - OSID: 16252965
                ChecksumLoc = "0007596A"
                ChecksumRange = "0007FFFA"
                GFSLoc = ""
                MAFLoc = "00079400"
                VELoc = "000739B4"
                VERowLoc = "00073AA2"
                VERowCount = "13"
                ModelYear = "1997"
            Case 16252966   '97 - OSID: 16252966
                ChecksumLoc = "0007596A"
                ChecksumRange = "0007FFFA"
                GFSLoc = ""
                MAFLoc = "00079400"
                VELoc = "000739B4"
                VERowLoc = "00073AA2"
                VERowCount = "13"
                ModelYear = "1997"
            Case 9372363    '2001 (2000)
                ChecksumLoc = "0006FF3A"
                ChecksumRange = "0007FFFA"
                GFSLoc = "00077DEA"
                MAFLoc = "00077B4A"
                VELoc = "0006E3CC"
                VERowLoc = "0006E4BA"
                VERowCount = "13"
                ModelYear = "1999"
            Case 9369232    'OSID:9369232 - Verified File - OSID is 9369232 - Year Model is 99
                ChecksumLoc = "0006FF3A"
                ChecksumRange = "0007FFFA"
                GFSLoc = "00077DEA"
                MAFLoc = "00077B4A"
                VELoc = "0006E3CC"
                VERowLoc = "0006E4BA"
                VERowCount = "13"
                ModelYear = "1999"
            Case 16257725    '97
                ChecksumLoc = "0007596A"
                ChecksumRange = "0007FFFA"
                GFSLoc = ""
                MAFLoc = "00079400"
                VELoc = "000739B4"
                VERowLoc = "00073AA2"
                VERowCount = "13"
                ModelYear = "1997"
            Case 12215590    '2001
                ChecksumLoc = "000714F0"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007885A"
                MAFLoc = "000785BA"
                VELoc = "0006F240"
                VERowLoc = "0006F742"
                VERowCount = "15"
                ModelYear = "2001"
            Case 9352682    'OSID: 9352682
                ChecksumLoc = "0007231A"
                ChecksumRange = "0007FFF8"
                GFSLoc = "00078072"
                MAFLoc = "00077DD2"
                VELoc = "000704BA"
                VERowLoc = "000705A8"
                VERowCount = "13"
                ModelYear = "1998"
            Case 12218863   'OSID: 12218863
                ChecksumLoc = "00070F4C"
                ChecksumRange = "0007FFFA"
                GFSLoc = "000786C0"
                MAFLoc = "00078420"
                VELoc = "0006EEB2"
                VERowLoc = "0006F3B4"
                VERowCount = "15"
                ModelYear = "2002"
            Case 9352797    'OSID: 9352797
                ChecksumLoc = "0007231A"
                ChecksumRange = "0007FFF8"
                GFSLoc = "00078072"
                MAFLoc = "00077DD2"
                VELoc = "000704BA"
                VERowLoc = "000705A8"
                VERowCount = "13"
                ModelYear = "1998"
            Case 16243643    '97 - OSID: 16243643
                ChecksumLoc = "0007596A"
                ChecksumRange = "0007FFF8"
                GFSLoc = ""
                MAFLoc = "00079400"
                VELoc = "000739B4"
                VERowLoc = "00073AA2"
                VERowCount = "13"
                ModelYear = "1997"
            Case 9386582    '99 - OSID: 9386582 
                ChecksumLoc = "0007231A"
                ChecksumRange = "0007FFF8"
                GFSLoc = "00078072"
                MAFLoc = "00077DD2"
                VELoc = "000704BA"
                VERowLoc = "000705A8"
                VERowCount = "13"
                ModelYear = "1999"
            Case 9371626    '6000 RPM Sept 2004 bin
                ChecksumLoc = "0006FF3A"
                ChecksumRange = "0007FFFA"
                GFSLoc = "00077DEA"
                MAFLoc = "00077B4A"
                VELoc = "0006E3CC"
                VERowLoc = "0006E4BA"
                VERowCount = "13"
                ModelYear = "1999"
            Case 12201460    '00
                ChecksumLoc = "000707AC"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007884E"
                MAFLoc = "000785AE"
                VELoc = "0006E472"
                VERowLoc = "0006E972"
                VERowCount = "15"
                ModelYear = "2000"
            Case 12201792    '00
                ChecksumLoc = "000707AC"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007884E"
                MAFLoc = "000785AE"
                VELoc = "0006E472"
                VERowLoc = "0006E972"
                VERowCount = "15"
                ModelYear = "2000"
            Case 12223458   '2002 - Version info shows 2002 AND 2003 - new value also found in ecm.
                ChecksumLoc = "00070F4C"
                ChecksumRange = "0007FFFA"
                GFSLoc = "000786C0"
                MAFLoc = "00078420"
                VELoc = "0006EEB2"
                VERowLoc = "0006F3B4"
                VERowCount = "15"
                ModelYear = "2002"
            Case 12223451   '2002 - new value also found in ecm.
                ChecksumLoc = "00070F4C"
                ChecksumRange = "0007FFFA"
                GFSLoc = "000786C0"
                MAFLoc = "00078420"
                VELoc = "0006EEB2"
                VERowLoc = "0006F3B4"
                VERowCount = "15"
                ModelYear = "2002"
            Case 12223492   '2002 - new value also found in ecm.
                ChecksumLoc = "00070F4C"
                ChecksumRange = "0007FFFA"
                GFSLoc = "000786C0"
                MAFLoc = "00078420"
                VELoc = "0006EEB2"
                VERowLoc = "0006F3B4"
                VERowCount = "15"
                ModelYear = "2002"
            Case 12223448   '2002 - new value also found in ecm.
                ChecksumLoc = "00070F4C"
                ChecksumRange = "0007FFFA"
                GFSLoc = "000786C0"
                MAFLoc = "00078420"
                VELoc = "0006EEB2"
                VERowLoc = "0006F3B4"
                VERowCount = "15"
                ModelYear = "2002"
            Case 9372362    '2000
                ChecksumLoc = "0006FF3A"
                ChecksumRange = "0007FFFA"
                GFSLoc = "00077DEA"
                MAFLoc = "00077B4A"
                VELoc = "0006E3CC"
                VERowLoc = "0006E4BA"
                VERowCount = "13"
                ModelYear = "1999"
            Case 12584056   '2004
                'Categorizes it'self as a LS4
                ChecksumLoc = "000E996E"
                ' Entries with offsets above 000E0000 fit only in a 1 MB image. Like the 9378075
                ' and 9369309 entries, they leave VERowLoc and VERowCount empty, so selectors 7
                ' and 8 return "" for them.
                ChecksumRange = "000FFFFA"
                GFSLoc = "000F3392"
                MAFLoc = "000F30F2"
                VELoc = "000E7348"
                VERowLoc = ""
                VERowCount = ""
                ModelYear = "2004"
            Case 12201463   '00
                ChecksumLoc = "000707AC"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007884E"
                MAFLoc = "000785AE"
                VELoc = "0006E472"
                VERowLoc = "0006E972"
                VERowCount = "15"
                ModelYear = "2000"
            Case 12223463   '2002 - = 2003 -New Value.
                ChecksumLoc = "00070F4C"
                ChecksumRange = "0007FFFA"
                GFSLoc = "000786C0"
                MAFLoc = "00078420"
                VELoc = "0006EEB2"
                VERowLoc = "0006F3B4"
                VERowCount = "15"
                ModelYear = "2002"
            Case 12202881   '00 
                ChecksumLoc = "000707AC"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007884E"
                MAFLoc = "000785AE"
                VELoc = "0006E472"
                VERowLoc = "0006E972"
                VERowCount = "15"
                ModelYear = "2000"
            Case 12214712   '00
                ChecksumLoc = "000707AC"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007884E"
                MAFLoc = "000785AE"
                VELoc = "0006E472"
                VERowLoc = "0006E972"
                VERowCount = "15"
                ModelYear = "2000"
            Case 16266449    '98 - OSID: 16266449
                ChecksumLoc = "0007231C"
                ChecksumRange = "0007FFF8"
                GFSLoc = "00078074"
                MAFLoc = "00077DD4"
                VELoc = "000704BE"
                VERowLoc = "000705AC"
                VERowCount = "13"
                ModelYear = "1998"
            Case 12583374   '2003 - OSID: 12583374 
                ChecksumLoc = "00070ECE"
                ChecksumRange = "0007FFFA"
                GFSLoc = "00078220"
                MAFLoc = "00077F80"
                VELoc = "0006EE30"
                VERowLoc = "0006F332"
                VERowCount = "15"
                ModelYear = "2003"
            Case 12588931   '2004
                ChecksumLoc = "000E9962"
                ChecksumRange = "000FFFFA"
                GFSLoc = "000F3392"
                MAFLoc = "000F30F2"
                VELoc = "000E733C"
                VERowLoc = ""
                VERowCount = ""
                ModelYear = "2004"
            Case 9378075    '99
                ChecksumLoc = "00070738"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007809C"
                MAFLoc = "00077DFC"
                VELoc = "0006EB58"
                ' This 512 KB entry also leaves the VE row values empty, as does the 9369309 entry
                ' after it.
                VERowLoc = ""
                VERowCount = ""
                ModelYear = "1999"
            Case 9369309    '99
                ChecksumLoc = "00070738"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007809C"
                MAFLoc = "00077DFC"
                VELoc = "0006EB58"
                VERowLoc = ""
                VERowCount = ""
                ModelYear = "1999"
            Case 12584057   '2004 - OSID: 12584057 
                ChecksumLoc = "000E996E"
                ChecksumRange = "000FFFFA"
                GFSLoc = "000F3392"
                MAFLoc = "000F30F2"
                VELoc = "000E7348"
                VERowLoc = ""
                VERowCount = ""
                ModelYear = "2004"
            Case 12584058   '2004 - OSID: 12584058 
                ChecksumLoc = "000E996E"
                ChecksumRange = "000FFFFA"
                GFSLoc = "000F3392"
                MAFLoc = "000F30F2"
                VELoc = "000E7348"
                VERowLoc = ""
                VERowCount = ""
                ModelYear = "2004"
            Case 12588933   '2004 - OSID: 12588933 
                ChecksumLoc = "000E9962"
                ChecksumRange = "000FFFFA"
                GFSLoc = "000F3392"
                MAFLoc = "000F30F2"
                VELoc = "000E733C"
                VERowLoc = ""
                VERowCount = ""
                ModelYear = "2004"
            Case 12588932   '2004 - OSID: 12588932 
                ChecksumLoc = "000E9962"
                ChecksumRange = "000FFFFA"
                GFSLoc = "000F3392"
                MAFLoc = "000F30F2"
                VELoc = "000E733C"
                VERowLoc = ""
                VERowCount = ""
                ModelYear = "2004"
            Case 12224907   ' OSID: 12224907 
                ChecksumLoc = "00070ED0"
                ChecksumRange = "0007FFFA"
                GFSLoc = "00078220"
                MAFLoc = "00077F82"
                VELoc = "0006EE36"
                VERowLoc = "0006F338"
                VERowCount = "15"
                ' 12224907, 12224911 and 12224908 share this block. Only 12224908 has a map number
                ' (1002) in GetMapNumber_Local.
                ModelYear = "2002"
            Case 12202941   ' OSID: 12202941 
                ChecksumLoc = "000707AC"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007884E"
                MAFLoc = "000785AE"
                VELoc = "0006E472"
                VERowLoc = "0006E972"
                VERowCount = "15"
                ModelYear = "2001"
            Case 12223447   '2002 - = 2003 -New Value.
                ChecksumLoc = "00070F4C"
                ChecksumRange = "0007FFFA"
                GFSLoc = "000786C0"
                MAFLoc = "00078420"
                VELoc = "0006EEB2"
                VERowLoc = "0006F3B4"
                VERowCount = "15"
                ModelYear = "2002"
            Case 12583373   '2003 - OSID: 12583373 
                ChecksumLoc = "00070ECE"
                ChecksumRange = "0007FFFA"
                GFSLoc = "00078220"
                MAFLoc = "00077F80"
                VELoc = "0006EE30"
                VERowLoc = "0006F332"
                VERowCount = "15"
                ModelYear = "2003"
            Case 12211466   '2001
                ChecksumLoc = "0007150C"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007885A"
                MAFLoc = "000785BA"
                VELoc = "0006F25C"
                VERowLoc = "0006F75E"
                VERowCount = "15"
                ModelYear = "2001"
            Case 9352823   'OSID: 9352823
                ChecksumLoc = "0007231A"
                ChecksumRange = "0007FFF8"
                GFSLoc = "00078072"
                MAFLoc = "00077DD2"
                VELoc = "000704BA"
                VERowLoc = "000705A8"
                VERowCount = "13"
                ModelYear = "1998"
            Case 12202882   ' OSID: 12202882 
                ChecksumLoc = "000707AC"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007884E"
                MAFLoc = "000785AE"
                VELoc = "0006E472"
                VERowLoc = "0006E972"
                VERowCount = "15"
                ModelYear = "2000"
            Case 12586824   ' OSID: 12586824 
                ChecksumLoc = "000714E4"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007885A"
                MAFLoc = "000785BA"
                VELoc = "0006F234"
                VERowLoc = "0006F736"
                VERowCount = "15"
                ModelYear = "2001"
            Case 9352820    'OSID: 9352820  'OSID has 99616 fuel table and 95616 timing table missing. - Late 1998 Bin with 1999 Tables somehow.
                ChecksumLoc = "0007231A"
                ChecksumRange = "0007FFF8"
                GFSLoc = "00078072"
                MAFLoc = "00077DD2"
                VELoc = "000704BA"
                VERowLoc = "000705A8"
                VERowCount = "13"
                ModelYear = "1998"
            Case 16268296   '98
                ChecksumLoc = "0007231A"
                ChecksumRange = "0007FFF8"
                GFSLoc = "00078072"
                MAFLoc = "00077DD2"
                VELoc = "000704BA"
                VERowLoc = "000705A8"
                VERowCount = "13"
                ModelYear = "1998"
            Case 16252960    '97
                ChecksumLoc = "0007596A"
                ChecksumRange = "0007FFF8"
                GFSLoc = ""
                MAFLoc = "00079400"
                VELoc = "000739B4"
                VERowLoc = "00073AA2"
                VERowCount = "13"
                ModelYear = "1997"
            Case 16252961    '97
                ChecksumLoc = "0007596A"
                ChecksumRange = "0007FFF8"
                GFSLoc = ""
                MAFLoc = "00079400"
                VELoc = "000739B4"
                VERowLoc = "00073AA2"
                VERowCount = "13"
                ModelYear = "1997"
            Case 12585091   '2004 - OSID: 12585091 
                ChecksumLoc = "000710C8"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007856E"
                MAFLoc = "000782CE"
                VELoc = "0006F016"
                VERowLoc = "0006F518"
                VERowCount = "15"
                ModelYear = "2004"
            Case 12585089   '2004 - OSID: 12585089 
                ChecksumLoc = "000710C8"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007856E"
                MAFLoc = "000782CE"
                VELoc = "0006F016"
                VERowLoc = "0006F518"
                VERowCount = "15"
                ModelYear = "2004"
            Case 9374960    '99
                ChecksumLoc = "0007231A"
                ChecksumRange = "0007FFF8"
                GFSLoc = "00078072"
                MAFLoc = "00077DD2"
                VELoc = "000704BA"
                VERowLoc = "000705A8"
                VERowCount = "13"
                ModelYear = "1999"
            Case 9352806    'OSID: 9352806
                ChecksumLoc = "0007231A"
                ChecksumRange = "0007FFF8"
                GFSLoc = "00078072"
                MAFLoc = "00077DD2"
                VELoc = "000704BA"
                VERowLoc = "000705A8"
                VERowCount = "13"
                ModelYear = "1998"
            Case 12580143   'OSID: 12580143 - Decimal equivalent of 2003 LS1 HP34 File.bin
                ChecksumLoc = "00070ECE"
                ChecksumRange = "0007FFFA"
                GFSLoc = "00078220"
                MAFLoc = "00077F80"
                VELoc = "0006EE30"
                VERowLoc = "0006F332"
                VERowCount = "15"
                ModelYear = "2003"
            Case 12221730   ' OSID: 12221730 
                ChecksumLoc = "000714E4"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007885A"
                MAFLoc = "000785BA"
                VELoc = "0006F234"
                VERowLoc = "0006F736"
                VERowCount = "15"
                ModelYear = "2001"
            Case 12585094   '2004 - OSID: 12585094 
                ChecksumLoc = "000710C8"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007856E"
                MAFLoc = "000782CE"
                VELoc = "0006F016"
                VERowLoc = "0006F518"
                VERowCount = "15"
                ModelYear = "2004"
            Case 12588500   '2004 - OSID: 12588500 
                ChecksumLoc = "000710C8"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007856E"
                MAFLoc = "000782CE"
                VELoc = "0006F016"
                VERowLoc = "0006F518"
                VERowCount = "15"
                ModelYear = "2004"
            Case 9355202    '97 - OSID: 9355202
                ChecksumLoc = "0007596A"
                ChecksumRange = "0007FFF8"
                GFSLoc = ""
                MAFLoc = "00079400"
                VELoc = "000739B4"
                VERowLoc = "00073AA2"
                VERowCount = "13"
                ModelYear = "1997"
            Case 9364943    '97 - OSID: 9364943
                ChecksumLoc = "0007596A"
                ChecksumRange = "0007FFF8"
                GFSLoc = ""
                MAFLoc = "00079400"
                VELoc = "000739B4"
                VERowLoc = "00073AA2"
                VERowCount = "13"
                ModelYear = "1997"
            Case 16254333    '97 - OSID: 16254333
                ChecksumLoc = "0007596A"
                ChecksumRange = "0007FFF8"
                GFSLoc = ""
                MAFLoc = "00079400"
                VELoc = "000739B4"
                VERowLoc = "00073AA2"
                VERowCount = "13"
                ModelYear = "1997"
            Case 12596138        '2004
                ChecksumLoc = "000E9962"
                ChecksumRange = "000FFFFA"
                GFSLoc = "000F3392"
                MAFLoc = "000F30F2"
                VELoc = "000E733C"
                VERowLoc = ""
                VERowCount = ""
                ModelYear = "2004"
            Case 9384500    '98
                ChecksumLoc = "0007231A"
                ChecksumRange = "0007FFF8"
                GFSLoc = "00078072"
                MAFLoc = "00077DD2"
                VELoc = "000704BA"
                VERowLoc = "000705A8"
                VERowCount = "13"
                ModelYear = "1998"
            Case 9384505    '98
                ChecksumLoc = "0007231A"
                ChecksumRange = "0007FFF8"
                GFSLoc = "00078072"
                MAFLoc = "00077DD2"
                VELoc = "000704BA"
                VERowLoc = "000705A8"
                VERowCount = "13"
                ModelYear = "1998"
            Case 12201791   ' OSID: 12201791 
                ChecksumLoc = "000707AC"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007884E"
                MAFLoc = "000785AE"
                VELoc = "0006E472"
                VERowLoc = "0006E972"
                VERowCount = "15"
                ModelYear = "2000"
            Case 9389753
                ChecksumLoc = "000707AC"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007884E"
                MAFLoc = "000785AE"
                VELoc = "0006E472"
                VERowLoc = "0006E972"
                VERowCount = "15"
                ModelYear = "2000"
            Case 9389759
                ChecksumLoc = "000707AC"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007884E"
                MAFLoc = "000785AE"
                VELoc = "0006E472"
                VERowLoc = "0006E972"
                VERowCount = "15"
                ModelYear = "2000"
            Case 9393580    '99
                ChecksumLoc = "000706D6"
                ChecksumRange = "0007FFFA"
                GFSLoc = "00078778"
                MAFLoc = "000784D8"
                VELoc = "0006E39C"
                VERowLoc = "0006E89C"
                VERowCount = "15"
                ModelYear = "2000"
            ' Identical to the 9372327 block.
            Case 9372328    '99 System corrupted
                ChecksumLoc = "0006FF3A"
                ChecksumRange = "0007FFFA"
                GFSLoc = "00077DEA"
                MAFLoc = "00077B4A"
                VELoc = "0006E3CC"
                VERowLoc = "0006E4BA"
                VERowCount = "13"
                ModelYear = "1999"
            Case 9384051    '98
                ChecksumLoc = "000706D6"
                ChecksumRange = "0007FFFA"
                GFSLoc = "00078778"
                MAFLoc = "000784D8"
                VELoc = "0006E39C"
                VERowLoc = "0006E89C"
                VERowCount = "15"
                ModelYear = "2000"
            Case 9387291    '01
                ChecksumLoc = "00070F5C"
                ChecksumRange = "0007FFFA"
                GFSLoc = "000786C0"
                MAFLoc = "00078420"
                VELoc = "0006EEC2"
                VERowLoc = "0006F3C4"
                VERowCount = "15"
                ModelYear = "2002"
            Case 12201795   'OSID: 12201795  - 2000
                ChecksumLoc = "000707AC"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007884E"
                MAFLoc = "000785AE"
                VELoc = "0006E472"
                VERowLoc = "0006E972"
                VERowCount = "15"
                ModelYear = "2000"
            Case 9369193        '1998 or 1999
                ChecksumLoc = "0007231A"
                ChecksumRange = "0007FFF8"
                GFSLoc = "00078072"
                MAFLoc = "00077DD2"
                VELoc = "000704BA"
                VERowLoc = "000705A8"
                VERowCount = "13"
                ModelYear = "1998"
            Case 12201470   ' OSID: 12201470
                ChecksumLoc = "000707AC"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007884E"
                MAFLoc = "000785AE"
                VELoc = "0006E472"
                VERowLoc = "0006E972"
                VERowCount = "15"
                ModelYear = "2000"
            Case 12204288   '2000 Olds Silhouette
                ChecksumLoc = "0006FBFA"
                ChecksumRange = "0007FFF8"
                GFSLoc = "00077AD8"
                MAFLoc = "00077838"
                VELoc = "0006E08C"
                VERowLoc = "0006E17A"
                VERowCount = "13"
                ModelYear = "2000"
            Case 9393581    '99 - OSID: 9393581 - This OSID differs from 9393580 only by last digit
                ChecksumLoc = "000706D6"
                ChecksumRange = "0007FFFA"
                GFSLoc = "00078778"
                MAFLoc = "000784D8"
                VELoc = "0006E39C"
                VERowLoc = "0006E89C"
                VERowCount = "15"
                ModelYear = "2000"
            Case 9365091    '97 - OSID: 9365091
                ChecksumLoc = "0007596C"
                ChecksumRange = "0007FFFA"
                GFSLoc = ""
                MAFLoc = "00079400"
                VELoc = "000739B6"
                VERowLoc = "00073AA4"
                VERowCount = "13"
                ModelYear = "1997"
            Case 16243817    '97 - OSID: 16243817
                ChecksumLoc = "0007596A"
                ChecksumRange = "0007FFF8"
                GFSLoc = ""
                MAFLoc = "00079400"
                VELoc = "000739B4"
                VERowLoc = "00073AA2"
                VERowCount = "13"
                ModelYear = "1997"
            Case 12584938   '2004 - OSID: 12584938 
                ChecksumLoc = "000710C8"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007856E"
                MAFLoc = "000782CE"
                VELoc = "0006F016"
                VERowLoc = "0006F518"
                VERowCount = "15"
                ModelYear = "2004"
            Case 12584939   '2004 - OSID: 12584939  
                ChecksumLoc = "000710C8"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007856E"
                MAFLoc = "000782CE"
                VELoc = "0006F016"
                VERowLoc = "0006F518"
                VERowCount = "15"
                ModelYear = "2004"
            Case 12221682   '2001 - OSID: 12221682 
                ChecksumLoc = "000714E4"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007885A"
                MAFLoc = "000785BA"
                VELoc = "0006F234"
                VERowLoc = "0006F736"
                VERowCount = "15"
                ModelYear = "2001"
            Case 12586814   '2001 - OSID: 12586814 
                ChecksumLoc = "000714E4"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007885A"
                MAFLoc = "000785BA"
                VELoc = "0006F234"
                VERowLoc = "0006F736"
                VERowCount = "15"
                ModelYear = "2001"
            Case 12223456   '2002 - = 2003 -New Value.
                ChecksumLoc = "00070F4C"
                ChecksumRange = "0007FFFA"
                GFSLoc = "000786C0"
                MAFLoc = "00078420"
                VELoc = "0006EEB2"
                VERowLoc = "0006F3B4"
                VERowCount = "15"
                ModelYear = "2002"
            Case 12596631   '2005 - OSID: 12596631 
                ChecksumLoc = "000E8736"
                ChecksumRange = "000FFFFA"
                GFSLoc = "000F2C42"
                MAFLoc = "000F29A2"
                VELoc = "000E5C5A"
                VERowLoc = ""
                VERowCount = ""
                ModelYear = "2005"
            Case 12583369   '2003 - OSID: 12583369 
                ChecksumLoc = "00070ECE"
                ChecksumRange = "0007FFFA"
                GFSLoc = "00078220"
                MAFLoc = "00077F80"
                VELoc = "0006EE30"
                VERowLoc = "0006F332"
                VERowCount = "15"
                ModelYear = "2003"
            Case 12580139   '2003 - OSID: 12580139 
                ChecksumLoc = "00070ECE"
                ChecksumRange = "0007FFFA"
                GFSLoc = "00078220"
                MAFLoc = "00077F80"
                VELoc = "0006EE30"
                VERowLoc = "0006F332"
                VERowCount = "15"
                ModelYear = "2003"
            Case 12201465   ' OSID: 12201465 'Lack of '34 and wrong check ???
                ChecksumLoc = "000707AC"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007884E"
                MAFLoc = "000785AE"
                VELoc = "0006E472"
                VERowLoc = "0006E972"
                VERowCount = "15"
                ModelYear = "2000"
            Case 12586825   ' OSID: 12586825 
                ChecksumLoc = "000714E4"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007885A"
                MAFLoc = "000785BA"
                VELoc = "0006F234"
                VERowLoc = "0006F736"
                VERowCount = "15"
                ModelYear = "2001"
            Case 9379800    '1999 alpha gold bin
                ChecksumLoc = "0007231A"
                ChecksumRange = "0007FFF8"
                GFSLoc = "00078072"
                MAFLoc = "00077DD2"
                VELoc = "000704BA"
                VERowLoc = "000705A8"
                VERowCount = "13"
                ModelYear = "1998"
            Case 12221678   ' OSID: 12221678 
                ChecksumLoc = "000714E4"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007885A"
                MAFLoc = "000785BA"
                VELoc = "0006F234"
                VERowLoc = "0006F736"
                VERowCount = "15"
                ModelYear = "2001"
            Case 12596136   '2004
                ChecksumLoc = "000E9962"
                ChecksumRange = "000FFFFA"
                GFSLoc = "000F3392"
                MAFLoc = "000F30F2"
                VELoc = "000E733C"
                VERowLoc = ""
                VERowCount = ""
                ModelYear = "2004"
            Case 12223461   '2002 - = 2003 -New Value.
                ChecksumLoc = "00070F4C"
                ChecksumRange = "0007FFFA"
                GFSLoc = "000786C0"
                MAFLoc = "00078420"
                VELoc = "0006EEB2"
                VERowLoc = "0006F3B4"
                VERowCount = "15"
                ModelYear = "2002"
            Case 9383352    '97 - OSID: 9383352 
                ChecksumLoc = "0007596A"
                ChecksumRange = "0007FFF8"
                GFSLoc = ""
                MAFLoc = "00079400"
                VELoc = "000739B4"
                VERowLoc = "00073AA2"
                VERowCount = "13"
                ModelYear = "1997"
            Case 12589761   '2004 - OSID: 12589761 
                ChecksumLoc = "000710C8"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007856E"
                MAFLoc = "000782CE"
                VELoc = "0006F016"
                VERowLoc = "0006F518"
                VERowCount = "15"
                ModelYear = "2004"
            Case 12224908   'OSID: 12224908
                ChecksumLoc = "00070ED0"
                ChecksumRange = "0007FFFA"
                GFSLoc = "00078220"
                MAFLoc = "00077F82"
                VELoc = "0006EE36"
                VERowLoc = "0006F338"
                VERowCount = "15"
                ModelYear = "2002"
            ' The only OSID with this block, and the one GetMapNumber_Local maps to 1001.
            Case 12218172       '2002
                ChecksumLoc = "0007119A"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007841C"
                MAFLoc = "0007817C"
                VELoc = "0006F100"
                VERowLoc = "0006F602"
                VERowCount = "15"
                ModelYear = "2002"
            Case 16243648
                ChecksumLoc = "0007596A"
                ChecksumRange = "0007FFF8"
                GFSLoc = ""
                MAFLoc = "00079400"
                VELoc = "000739B4"
                VERowLoc = "00073AA2"
                VERowCount = "13"
                ModelYear = "1997"
            Case 12578500       '2002
                ChecksumLoc = "00070F4C"
                ChecksumRange = "0007FFFA"
                GFSLoc = "000786C0"
                MAFLoc = "00078420"
                VELoc = "0006EEB2"
                VERowLoc = "0006F3B4"
                VERowCount = "15"
                ModelYear = "2002"
            Case 12588234       '2002
                ChecksumLoc = "00070F4C"
                ChecksumRange = "0007FFFA"
                GFSLoc = "000786C0"
                MAFLoc = "00078420"
                VELoc = "0006EEB2"
                VERowLoc = "0006F3B4"
                VERowCount = "15"
                ModelYear = "2002"
            Case 12596629
                ChecksumLoc = "000E8736"
                ChecksumRange = "000FFFFA"
                GFSLoc = "000F2C42"
                MAFLoc = "000F29A2"
                VELoc = "000E5C5A"
                VERowLoc = ""
                VERowCount = ""
                ModelYear = "2005"
            Case 12596630
                ChecksumLoc = "000E8736"
                ChecksumRange = "000FFFFA"
                GFSLoc = "000F2C42"
                MAFLoc = "000F29A2"
                VELoc = "000E5C5A"
                VERowLoc = ""
                VERowCount = ""
                ModelYear = "2005"
            Case 12583433
                ChecksumLoc = "00070ECE"
                ChecksumRange = "0007FFFA"
                GFSLoc = "00078220"
                MAFLoc = "00077F80"
                VELoc = "0006EE30"
                VERowLoc = "0006F334"
                VERowCount = "15"
                ModelYear = "2003"
            Case 12201830 'OSID: 12201830 - Verified File - OSID is 12201830, Year Model is 2000
                ChecksumLoc = "0006FBFA"
                ChecksumRange = "0007FFF8"
                GFSLoc = "00077AD8"
                MAFLoc = "00077838"
                VELoc = "0006E08C"
                VERowLoc = "0006E17A"
                VERowCount = "13"
                ModelYear = "2000"
            Case 12587799   'OSID: 12587799
                ChecksumLoc = "000710C8"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007856E"
                MAFLoc = "000782CE"
                VELoc = "0006F016"
                VERowLoc = "0006F518"
                VERowCount = "15"
                ModelYear = "2004"
            Case 9386577 'OSID: 9386577 - Verified File - OSID is 9386577, Year Model is 1999
                ChecksumLoc = "0007231A"
                ChecksumRange = "0007FFF8"
                GFSLoc = "00078072"
                MAFLoc = "00077DD2"
                VELoc = "000704BA"
                VERowLoc = "000705A8"
                VERowCount = "13"
                ModelYear = "1999"
            Case 9377388 'OSID: 9377388 - Verified File - OSID is 9377388, Year Model is 1999
                ChecksumLoc = "0006FF3A"
                ChecksumRange = "0007FFFA"
                GFSLoc = "00077DEA"
                MAFLoc = "00077B4A"
                VELoc = "0006E3CC"
                VERowLoc = "0006E4BA"
                VERowCount = "13"
                ModelYear = "1999"
            Case 12581388 ' OSID: 12581388 - Verified Working
                ChecksumLoc = "00070ECE"
                ChecksumRange = "0007FFFA"
                GFSLoc = "00078220"
                MAFLoc = "00077F80"
                VELoc = "0006EE30"
                VERowLoc = "0006F334"
                VERowCount = "15"
                ModelYear = "2003"
            Case 12201786 'OSID: 12201786 - Verified File - OSID is 12201786, Year Model is 2000
                ChecksumLoc = "000707AC"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007884E"
                MAFLoc = "000785AE"
                VELoc = "0006E472"
                VERowLoc = "0006E972"
                VERowCount = "15"
                ModelYear = "2000"
            Case 12226105 ' OSID: 12226105 - Verified File - OSID is 12226105, Year Model is 2001
                ChecksumLoc = "000714E4"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007885A"
                MAFLoc = "000785BA"
                VELoc = "0006F234"
                VERowLoc = "0006F736"
                VERowCount = "15"
                ModelYear = "2001"
            Case 12590900 ' OSID: 12590900 - Verified Working
                ChecksumLoc = "00070ECE"
                ChecksumRange = "0007FFFA"
                GFSLoc = "00078220"
                MAFLoc = "00077F80"
                VELoc = "0006EE30"
                VERowLoc = "0006F334"
                VERowCount = "15"
                ModelYear = "2003"
            Case 12589763 '  OSID: 12589763
                ChecksumLoc = "000710C8"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007856E"
                MAFLoc = "000782CE"
                VELoc = "0006F016"
                VERowLoc = "0006F518"
                VERowCount = "15"
                ModelYear = "2004"
            Case 12586823 '  OSID: 12586823
                ChecksumLoc = "000714E4"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007885A"
                MAFLoc = "000785BA"
                VELoc = "0006F234"
                VERowLoc = "0006F736"
                VERowCount = "15"
                ModelYear = "2001"
            Case 12586821 '  OSID: 12586821
                ChecksumLoc = "000714E4"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007885A"
                MAFLoc = "000785BA"
                VELoc = "0006F234"
                VERowLoc = "0006F736"
                VERowCount = "15"
                ModelYear = "2001"
            Case 9386578 'OSID: 9386578 - Verified File - OSID is 9386578, Year Model is 1999
                ChecksumLoc = "0007231A"
                ChecksumRange = "0007FFF8"
                GFSLoc = "00078072"
                MAFLoc = "00077DD2"
                VELoc = "000704BA"
                VERowLoc = "000705A8"
                VERowCount = "13"
                ModelYear = "1999"
            Case 12201467 'OSID: 12201467 - Verified File - OSID is 12201467, Year Model is 2000
                ChecksumLoc = "000707AC"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007884E"
                MAFLoc = "000785AE"
                VELoc = "0006E472"
                VERowLoc = "0006E972"
                VERowCount = "15"
                ModelYear = "2000"
            Case 9352801 'OSID: 9352801 - Verified File - OSID is 9352801, Year Model is 1998
                ChecksumLoc = "0007231A"
                ChecksumRange = "0007FFF8"
                GFSLoc = "00078072"
                MAFLoc = "00077DD2"
                VELoc = "000704BA"
                VERowLoc = "000705A8"
                VERowCount = "13"
                ModelYear = "1998"
            Case 9377385 'OSID: 9377385 - Verified File - OSID is 9377385, Year Model is 1999
                ChecksumLoc = "0006FF3A"
                ChecksumRange = "0007FFFA"
                GFSLoc = "00077DEA"
                MAFLoc = "00077B4A"
                VELoc = "0006E3CC"
                VERowLoc = "0006E4BA"
                VERowCount = "13"
                ModelYear = "1999"
            Case 12207879 'OSID: 12207879 - Verified File - OSID is 12207879, Year Model is 2001 - This is the bin AFTER installing the Allison Trans kit and "My Tune" chip.
                ChecksumLoc = "000714F0"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007885A"
                MAFLoc = "000785BA"
                VELoc = "0006F240"
                VERowLoc = "0006F742"
                VERowCount = "15"
                ModelYear = "2001"
            Case 16254467 '97
                ChecksumLoc = "00075968"
                ChecksumRange = "0007FFF8"
                GFSLoc = ""
                MAFLoc = "00079400"
                VELoc = "000739B2"
                VERowLoc = "00073AA0"
                VERowCount = "13"
                ModelYear = "1997"
            Case 9384013 'OSID: 9384013 - Verified File - OSID is 9384013, Year Model is 2000
                ChecksumLoc = "000706D6"
                ChecksumRange = "0007FFFA"
                GFSLoc = "00078778"
                MAFLoc = "000784D8"
                VELoc = "0006E39C"
                VERowLoc = "0006E89C"
                VERowCount = "15"
                ModelYear = "2000"
            Case 12581471 'OSID: 12581471
                ChecksumLoc = "00070F4C"
                ChecksumRange = "0007FFFA"
                GFSLoc = "000786C0"
                MAFLoc = "00078420"
                VELoc = "0006EEB2"
                VERowLoc = "0006F3B4"
                VERowCount = "15"
                ModelYear = "2002"
            Case 12201445 'OSID: 12201445 - Verified File - OSID is 12201445, Year Model is 2000
                ChecksumLoc = "000707AC"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007884E"
                MAFLoc = "000785AE"
                VELoc = "0006E472"
                VERowLoc = "0006E972"
                VERowCount = "15"
                ModelYear = "2000"
            Case 16252957 'OSID: 16252957 - Verified File - OSID is 16252957, Year Model is 1997
                ChecksumLoc = "0007596A"
                ChecksumRange = "0007FFF8"
                GFSLoc = ""
                MAFLoc = "00079400"
                VELoc = "000739B4"
                VERowLoc = "00073AA2"
                VERowCount = "13"
                ModelYear = "1997"
            Case 9365037 'OSID: 9365037 - Verified File - OSID is 9365037, Year Model is 1998
                ChecksumLoc = "0007231A"
                ChecksumRange = "0007FFF8"
                GFSLoc = "00078072"
                MAFLoc = "00077DD2"
                VELoc = "000704BA"
                VERowLoc = "000705A8"
                VERowCount = "13"
                ModelYear = "1998"
            Case 12211476 ' OSID: 12211476 - Verified File - OSID is 12211476, Year Model is 2001
                ChecksumLoc = "0007150C"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007885A"
                MAFLoc = "000785BA"
                VELoc = "0006F25C"
                VERowLoc = "0006F75E"
                VERowCount = "15"
                ModelYear = "2001"
            Case 12223493 'OSID: 12223493
                ChecksumLoc = "00070F4C"
                ChecksumRange = "0007FFFA"
                GFSLoc = "000786C0"
                MAFLoc = "00078420"
                VELoc = "0006EEB2"
                VERowLoc = "0006F3B4"
                VERowCount = "15"
                ModelYear = "2002"
            Case 9365347 'OSID: 9365347 - Verified File - OSID is 9365347, Year Model is 1997
                ChecksumLoc = "0007596C"
                ChecksumRange = "0007FFFA"
                GFSLoc = ""
                MAFLoc = "00079400"
                VELoc = "000739B6"
                VERowLoc = "00073AA4"
                VERowCount = "13"
                ModelYear = "1997"
            ' Only 12201822 matches here. 12201866, named in the comment, has no Case of its own.
            Case 12201822 'OSID: 12201866, or 12201822
                ChecksumLoc = "0006FBFA"
                ChecksumRange = "0007FFF8"
                GFSLoc = "00077AD8"
                MAFLoc = "00077838"
                VELoc = "0006E08C"
                VERowLoc = "0006E17A"
                VERowCount = "13"
                ModelYear = "2000"
            Case 12594195 'OSID: 12594195
                ChecksumLoc = "000710C8"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007856E"
                MAFLoc = "000782CE"
                VELoc = "0006F016"
                VERowLoc = "0006F518"
                VERowCount = "15"
                ModelYear = "2004"
            Case 12592070 'OSID: 12592070 - Verified File - OSID is 12592070, Year Model is 2001
                ChecksumLoc = "0007231A"
                ChecksumRange = "0007FFF8"
                GFSLoc = "00078072"
                MAFLoc = "00077DD2"
                VELoc = "000704BA"
                VERowLoc = "000705A8"
                VERowCount = "13"
                ModelYear = "2001"
            ' Only 12203795 matches. 12203793, which GetMapNumber_Local maps to 49, gets no
            ' parameters here.
            Case 12203795   'OSID: 12203795      W/ 12203793 & 12203794
                ChecksumLoc = "000706D6"
                ChecksumRange = "0007FFFA"
                GFSLoc = "00078778"
                MAFLoc = "000784D8"
                VELoc = "0006E39C"
                VERowLoc = "0006E89C"
                VERowCount = "15"
                ModelYear = "2000"
            Case 9389750 'OSID: 9389750 - Verified File - OSID is 9389750, Year Model is 2000
                ChecksumLoc = "000707AC"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007884E"
                MAFLoc = "000785AE"
                VELoc = "0006E472"
                VERowLoc = "0006E972"
                VERowCount = "15"
                ModelYear = "2000"
            Case 9376661 'OSID: 9376661 - Verified File - OSID is 9376661, Year Model is 1999
                ChecksumLoc = "0006FF3A"
                ChecksumRange = "0007FFFA"
                GFSLoc = "00077DEA"
                MAFLoc = "00077B4A"
                VELoc = "0006E3CC"
                VERowLoc = "0006E4BA"
                VERowCount = "13"
                ModelYear = "1999"
            Case 12214055 '2000 - OSID: 12214055
                ChecksumLoc = "00070786"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007884E"
                MAFLoc = "000785AE"
                VELoc = "0006E44C"
                VERowLoc = "0006E94C"
                VERowCount = "15"
                ModelYear = "2000"
            Case 12585048
                ChecksumLoc = "000710C8"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007856E"
                MAFLoc = "000782CE"
                VELoc = "0006F016"
                VERowLoc = "0006F518"
                VERowCount = "15"
                ModelYear = "2004"
            Case 12223450 '2002 - OSID: 12223450
                ChecksumLoc = "00070F4C"
                ChecksumRange = "0007FFFA"
                GFSLoc = "000786C0"
                MAFLoc = "00078420"
                VELoc = "0006EEB2"
                VERowLoc = "0006F3B4"
                VERowCount = "15"
                ModelYear = "2002"
            Case 12211467 '2001 - OSID: 12211467 
                ChecksumLoc = "0007150C"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007885A"
                MAFLoc = "000785BA"
                VELoc = "0006F25C"
                VERowLoc = "0006F75E"
                VERowCount = "15"
                ModelYear = "2001"
            Case 9377739 ' OSID: 9377739 - Verified File - OSID is 9377739, Year Model is 1999  
                ChecksumLoc = "0007231A"
                ChecksumRange = "0007FFF8"
                GFSLoc = "00078072"
                MAFLoc = "00077DD2"
                VELoc = "000704BA"
                VERowLoc = "000705A8"
                VERowCount = "13"
                ModelYear = "1999"
            Case 16254718
                ChecksumLoc = "0007596A"
                ChecksumRange = "0007FFF8"
                GFSLoc = ""
                MAFLoc = "00079400"
                VELoc = "000739B4"
                VERowLoc = "00073AA2"
                VERowCount = "13"
                ModelYear = "1997"
            Case 12202942 'OSID: 12202942
                ChecksumLoc = "000707AC"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007884E"
                MAFLoc = "000785AE"
                VELoc = "0006E472"
                VERowLoc = "0006E972"
                VERowCount = "15"
                ModelYear = "2000"
            Case 16259018 '1997 - OSID: 16259018
                ChecksumLoc = "0007596C"
                ChecksumRange = "0007FFFA"
                GFSLoc = ""
                MAFLoc = "00079400"
                VELoc = "000739B6"
                VERowLoc = "00073AA4"
                VERowCount = "13"
                ModelYear = "1997"
            Case 9365346 '1997 - OSID: 9365346
                ChecksumLoc = "0007596C"
                ChecksumRange = "0007FFFA"
                GFSLoc = ""
                MAFLoc = "00079400"
                VELoc = "000739B6"
                VERowLoc = "00073AA4"
                VERowCount = "13"
                ModelYear = "1997"
            Case 9355440 '1997 - OSID: 9355440
                ChecksumLoc = "0007596A"
                ChecksumRange = "0007FFF8"
                GFSLoc = ""
                MAFLoc = "00079400"
                VELoc = "000739B4"
                VERowLoc = "00073AA2"
                VERowCount = "13"
                ModelYear = "1997"
            Case 12201785 'OSID: 12201785
                ChecksumLoc = "000707AC"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007884E"
                MAFLoc = "000785AE"
                VELoc = "0006E472"
                VERowLoc = "0006E972"
                VERowCount = "15"
                ModelYear = "2000"
            Case 9355497 '1997 - OSID: 9355497
                ChecksumLoc = "0007596C"
                ChecksumRange = "0007FFFA"
                GFSLoc = ""
                MAFLoc = "00079400"
                VELoc = "000739B6"
                VERowLoc = "00073AA4"
                VERowCount = "13"
                ModelYear = "1997"
            Case 12586837 'OSID: 12586837
                ChecksumLoc = "00070F4C"
                ChecksumRange = "0007FFFA"
                GFSLoc = "000786C0"
                MAFLoc = "00078420"
                VELoc = "0006EEB2"
                VERowLoc = "0006F3B4"
                VERowCount = "15"
                ModelYear = "2002"
            Case 9377399 '1999 - OSID: 9377399
                ChecksumLoc = "0006FF3A"
                ChecksumRange = "0007FFFA"
                GFSLoc = "00077DEA"
                MAFLoc = "00077B4A"
                VELoc = "0006E3CC"
                VERowLoc = "0006E4BA"
                VERowCount = "13"
                ModelYear = "1999"
            Case 12594385 ' OSID: 12594385 - 2005 Chev, TIS says OSID = 12600191
                'Other options: HP34, M8 Low RPM
                ChecksumLoc = "00070F8A"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007856E"
                MAFLoc = "000782CE"
                VELoc = "0006EF02"
                VERowLoc = "0006F404"
                VERowCount = "15"
                ModelYear = "2005"
            ' Identical to the 12594385 block above, so either OSID gives the same offsets and
            ' year.
            Case 12600191 ' OSID: 12600191 - 2005 Impala, TIS says OSID = 12594385
                'Same file as above, but checksum is the only difference - Verify Checksum is this or OSID
                ChecksumLoc = "00070F8A"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007856E"
                MAFLoc = "000782CE"
                VELoc = "0006EF02"
                VERowLoc = "0006F404"
                VERowCount = "15"
                ModelYear = "2005"
            Case 12578904 '2001 - OSID: 12578904
                ChecksumLoc = "000714E4"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007885A"
                MAFLoc = "000785BA"
                VELoc = "0006F234"
                VERowLoc = "0006F736"
                VERowCount = "15"
                ModelYear = "2001"
            Case 12224911   'OSID: 12224911
                ChecksumLoc = "00070ED0"
                ChecksumRange = "0007FFFA"
                GFSLoc = "00078220"
                MAFLoc = "00077F82"
                VELoc = "0006EE36"
                VERowLoc = "0006F338"
                VERowCount = "15"
                ModelYear = "2002"
            Case 12211511       '2001
                ChecksumLoc = "000714F0"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007885A"
                MAFLoc = "000785BA"
                VELoc = "0006F240"
                VERowLoc = "0006F742"
                VERowCount = "15"
                ModelYear = "2001"
            Case 12214057 ' OSID: 12214057
                ChecksumLoc = "00070786"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007884E"
                MAFLoc = "000785AE"
                VELoc = "0006E44C"
                VERowLoc = "0006E94C"
                VERowCount = "15"
                ModelYear = "2000"
            Case 12201687 ' OSID: 12201687 - Verified File - OSID is 12201687, Year Model is 2000 - 2000 Cavalier Z-24 Bin, label says 12161687.
                ChecksumLoc = "0006FBFA"
                ChecksumRange = "0007FFF8"
                GFSLoc = "00077AD8"
                MAFLoc = "00077838"
                VELoc = "0006E08C"
                VERowLoc = "0006E17A"
                VERowCount = "13"
                ModelYear = "2000"
            Case 9387112        ' OSID: 9387112
                ChecksumLoc = "000714E4"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007885A"
                MAFLoc = "000785BA"
                VELoc = "0006F234"
                VERowLoc = "0006F736"
                VERowCount = "15"
                ModelYear = "2000"
            Case 9367321 ' OSID: 9367321
                ChecksumLoc = "0006FF3A"
                ChecksumRange = "0007FFFA"
                GFSLoc = "00077DEA"
                MAFLoc = "00077B4A"
                VELoc = "0006E3CC"
                VERowLoc = "0006E4BA"
                VERowCount = "13"
                ModelYear = "1999"

            Case 9367747 'OSID: 9367747 - Verified File - OSID is 9367747, Year Model is 1998
                ChecksumLoc = "0007231A"
                ChecksumRange = "0007FFF8"
                GFSLoc = "00078072"
                MAFLoc = "00077DD2"
                VELoc = "000704BA"
                VERowLoc = "000705A8"
                VERowCount = "13"
                ModelYear = "1998"
            Case 9384048 'OSID: 9384048 - Verified File - OSID is 9384048, Year Model is 2000
                ChecksumLoc = "000706D6"
                ChecksumRange = "0007FFFA"
                GFSLoc = "00078778"
                MAFLoc = "000784D8"
                VELoc = "0006E39C"
                VERowLoc = "0006E89C"
                VERowCount = "15"
                ModelYear = "2000"
            Case 9389716 'OSID: 9389716 - Verified File - OSID is 9389716, Year Model is 2000
                ChecksumLoc = "000707AC"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007884E"
                MAFLoc = "000785AE"
                VELoc = "0006E472"
                VERowLoc = "0006E972"
                VERowCount = "15"
                ModelYear = "2000"
            Case 12201462 'OSID: 12201462 - Verified File - OSID is 12201462, Year Model is 2000
                ChecksumLoc = "000707AC"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007884E"
                MAFLoc = "000785AE"
                VELoc = "0006E472"
                VERowLoc = "0006E972"
                VERowCount = "15"
                ModelYear = "2000"
            Case 12589762 ' OSID: 12589762
                ChecksumLoc = "000710C8"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007856E"
                MAFLoc = "000782CE"
                VELoc = "0006F016"
                VERowLoc = "0006F518"
                VERowCount = "15"
                ModelYear = "2004"
            Case 12583338 'OSID: 12583338
                ChecksumLoc = "00070ECE"
                ChecksumRange = "0007FFFA"
                GFSLoc = "00078220"
                MAFLoc = "00077F80"
                VELoc = "0006EE32"
                VERowLoc = "0006F334"
                VERowCount = "15"
                ModelYear = "2003"
            Case 12583339 ' OSID: 12583339
                ChecksumLoc = "00070ECE"
                ChecksumRange = "0007FFFA"
                GFSLoc = "00078220"
                MAFLoc = "00077F80"
                VELoc = "0006EE32"
                VERowLoc = "0006F334"
                VERowCount = "15"
                ModelYear = "2003"
            Case 9374958 ' OSID: 9374958 - Verified Working
                ChecksumLoc = "0007231A"
                ChecksumRange = "0007FFF8"
                GFSLoc = "00078072"
                MAFLoc = "00077DD2"
                VELoc = "000704BA"
                VERowLoc = "000705A8"
                VERowCount = "13"
                ModelYear = "1999"
            Case 12586822 ' OSID: 12586822 - Verified Working
                ChecksumLoc = "000714E4"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007885A"
                MAFLoc = "000785BA"
                VELoc = "0006F234"
                VERowLoc = "0006F736"
                VERowCount = "15"
                ModelYear = "2001"
            Case 12583340 ' OSID: 12583340 - Verified Working
                ChecksumLoc = "00070ECE"
                ChecksumRange = "0007FFFA"
                GFSLoc = "00078220"
                MAFLoc = "00077F80"
                VELoc = "0006EE32"
                VERowLoc = "0006F334"
                VERowCount = "15"
                ModelYear = "2003"
            Case 9371627 ' OSID: 9371627 - Verified Working
                ChecksumLoc = "0006FF3A"
                ChecksumRange = "0007FFFA"
                GFSLoc = "00077DEA"
                MAFLoc = "00077B4A"
                VELoc = "0006E3CC"
                VERowLoc = "0006E4BA"
                VERowCount = "13"
                ModelYear = "1999"
            Case 16254468 ' OSID: 16254468 - Verified Working
                ChecksumLoc = "00075968"
                ChecksumRange = "0007FFF8"
                GFSLoc = ""
                MAFLoc = "00079400"
                VELoc = "000739B2"
                VERowLoc = "00073AA0"
                VERowCount = "13"
                ModelYear = "1997"
            Case 12583378 'OSID: 12583378
                ChecksumLoc = "00070ECE"
                ChecksumRange = "0007FFFA"
                GFSLoc = "00078220"
                MAFLoc = "00077F80"
                VELoc = "0006EE32"
                VERowLoc = "0006F334"
                VERowCount = "15"
                ModelYear = "2003"
            Case 12214379 'OSID: 12214379
                ChecksumLoc = "0007231A"
                ChecksumRange = "0007FFF8"
                GFSLoc = "00078072"
                MAFLoc = "00077DD2"
                VELoc = "000704BA"
                VERowLoc = "000705A8"
                VERowCount = "13"
                ModelYear = "1999"
            Case 9384046 ' OSID: 9384046
                ChecksumLoc = "000706D6"
                ChecksumRange = "0007FFFA"
                GFSLoc = "00078778"
                MAFLoc = "000784D8"
                VELoc = "0006E39C"
                VERowLoc = "0006E89C"
                VERowCount = "15"
                ModelYear = "2000"
            Case 9389670 'OSID: 9389670 - Verified File - Year Model is 2000
                ChecksumLoc = "0006FBFA"
                ChecksumRange = "0007FFF8"
                GFSLoc = "00077AD8"
                MAFLoc = "00077838"
                VELoc = "0006E08C"
                VERowLoc = "0006E17A"
                VERowCount = "13"
                ModelYear = "2000"
            Case 9357128 'OSID: 9357128 - Verified File - OSID is 9357128
                ChecksumLoc = "0007231A"
                ChecksumRange = "0007FFF8"
                GFSLoc = "00078072"
                MAFLoc = "00077DD2"
                VELoc = "000704BA"
                VERowLoc = "000705A8"
                VERowCount = "13"
                ModelYear = "1998"
            Case 12585095 'OSID: 12585095
                ChecksumLoc = "000710C8"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007856E"
                MAFLoc = "000782CE"
                VELoc = "0006F016"
                VERowLoc = "0006F518"
                VERowCount = "15"
                ModelYear = "2004"
            Case 16266326 'OSID: 16266326   Low RPM
                ChecksumLoc = "0007231C"
                ChecksumRange = "0007FFF8"
                GFSLoc = "00078074"
                MAFLoc = "00077DD4"
                VELoc = "000704BE"
                VERowLoc = "000705AC"
                VERowCount = "13"
                ModelYear = "1998"
            Case 12583342 ' OSID: 12583342 - Verified Working
                ChecksumLoc = "00070ECE"
                ChecksumRange = "0007FFFA"
                GFSLoc = "00078220"
                MAFLoc = "00077F80"
                VELoc = "0006EE30"
                VERowLoc = "0006F332"
                VERowCount = "15"
                ModelYear = "2003"
            Case 9369395 'OSID: 9369395 - Verified Working
                ChecksumLoc = "0006FF3A"
                ChecksumRange = "0007FFFA"
                GFSLoc = "00077DEA"
                MAFLoc = "00077B4A"
                VELoc = "0006E3CC"
                VERowLoc = "0006E4BA"
                VERowCount = "13"
                ModelYear = "1999"
            Case 12221720 'Verified Working
                ChecksumLoc = "000714E4"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007885A"
                MAFLoc = "000785BA"
                VELoc = "0006F234"
                VERowLoc = "0006F736"
                VERowCount = "15"
                ModelYear = "2001"
            Case 12201468 'OSID: 12201468
                ChecksumLoc = "000707AC"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007884E"
                MAFLoc = "000785AE"
                VELoc = "0006E472"
                VERowLoc = "0006E972"
                VERowCount = "15"
                ModelYear = "2000"
            Case 12203659 'OSID: 12203659 or 12201866 - Verified File - OSID is 12203659, Year Model is 2001
                ChecksumLoc = "000707AC"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007884E"
                MAFLoc = "000785AE"
                VELoc = "0006E472"
                VERowLoc = "0006E972"
                VERowCount = "15"
                ModelYear = "2000"
            Case 12594008 '  OSID: 12594008
                ChecksumLoc = "000710C8"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007856E"
                MAFLoc = "000782CE"
                VELoc = "0006F016"
                VERowLoc = "0006F518"
                VERowCount = "15"
                ModelYear = "2004"
            ' Has the same offsets and year as the 12211473 entry.
            Case 12211462 ' OSID: 12211462 - Verified File - OSID is 12211462, Year Model is 2000 - OK, Buick Rendezvous Bin says "Buick". 
                ChecksumLoc = "0007150C"
                ChecksumRange = "0007FFFA"
                GFSLoc = "0007885A"
                MAFLoc = "000785BA"
                VELoc = "0006F25C"
                VERowLoc = "0006F75E"
                VERowCount = "15"
                ModelYear = "2001"
        End Select

        ' An RT outside 1 to 8 assigns nothing, so the function returns Nothing rather than "".
        Select Case RT
            'Return Checksum Location.
            Case 1
                GetParameters2 = ChecksumLoc
            Case 2
                GetParameters2 = ChecksumRange
            Case 3
                GetParameters2 = ModelYear
            Case 4
                GetParameters2 = GFSLoc
            Case 5
                GetParameters2 = MAFLoc
            Case 6
                GetParameters2 = VELoc
            Case 7
                GetParameters2 = VERowLoc
            Case 8
                GetParameters2 = VERowCount
        End Select

    End Function

End Module
