' Builds the table list and category tree from the first table of dsTableData, finds the checksum
' and OSID offsets in the loaded binary, and decodes one table's bytes from BinaryFile into
' DataGridView2. LoadListBox has to run first, because it fills CalInfo, CRC_Location and
' OSID_Location, which Mark_Tables, GetBinaryCRC and CheckCRC then read. The stored checksum comes
' from GetBinaryCRC and is compared with the result of CalculateChecksum. Convert_Data picks one
' of two decoders and moves four text boxes between the saved positions.
Imports System.IO

Partial Public Class frmBinaryViewer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Four saved text box positions (indexes 0 to 3), which Convert_Data assigns to TextBox6
    ''' through TextBox9 in an order that depends on the layout.
    ''' </summary>
    Private TextBoxLocations(3) As System.Drawing.Point
    ''' <summary>
    ''' Checksum as stored in the binary: eight hex digits read by GetBinaryCRC during LoadListBox.
    ''' </summary>
    Private BIN_CRC As String
    ''' <summary>
    ''' Byte offset of the checksum, taken from the hex StartPosition of the table whose Units is
    ''' CHECKSUM; 0 means no such table was found.
    ''' </summary>
    Private CRC_Location As Long
    ''' <summary>
    ''' Byte offset of the OSID or PROM ID table; 0 means none was found, and the checksum check is
    ''' then skipped.
    ''' </summary>
    Private OSID_Location As Long

    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel5 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CheckedListBox1 As System.Windows.Forms.CheckedListBox


    ''' <summary>
    ''' Colours every checked table in the list, using a colour the user picks; cancelling the
    ''' colour dialog changes nothing.
    ''' </summary>
    Private Sub Mark_Tables()

        If Binary_Loaded = False Then Exit Sub

        MessageBox.Show("Choose a color to mark the selected tables.", "Choose Color", MessageBoxButtons.OK, MessageBoxIcon.None)
        If ColorDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub

        Dim ListBoxItemIndex, TableIndex As Short


        For ListBoxItemIndex = 0 To CheckedListBox1.Items.Count - 1
            If CheckedListBox1.GetItemCheckState(ListBoxItemIndex) = CheckState.Checked Then

                Dim cnt As Integer = 0

                TableIndex = -1 ' an item with no CalInfo entry colours nothing
                For cnt = 0 To CheckedListBox1.Items.Count
                    ' Items are matched to CalInfo by name, so if two tables share a name, the
                    ' first row wins.
                    If CalInfo(cnt, 0) = CheckedListBox1.Items(ListBoxItemIndex).ToString Then
                        TableIndex = cnt
                        Exit For
                    End If
                Next

                If TableIndex >= 0 Then Color_Grid(TableIndex, ColorDialog1.Color, False)
            End If

        Next


    End Sub


    Private Sub LoadListBox()


        Label1.Text = "Populating Table Tree..."
        Me.Label1.Visible = True
        Label1.Refresh()
        ' DoEvents lets the status label paint before the long loop starts.
        System.Windows.Forms.Application.DoEvents()

        ' Both offsets are reset so that a previously loaded definition cannot supply stale
        ' locations.
        OSID_Location = 0
        CRC_Location = 0

        Button15.Enabled = True

        BuildTree()

        Dim MaxTableIndex As Integer


        CheckedListBox1.Items.Clear()
        MaxTableIndex = dsTableData.Tables(0).Rows.Count - 1

        Dim Torque_Managment_Status = False

        Current_INI_OSID = 0

        ' CalInfo(row, 0) holds the table name and CalInfo(row, 1) holds its row index as text;
        ' Mark_Tables uses it to map a list item back to a dataset row.
        ReDim CalInfo(5001, 2)

        Dim Main_Cat_Index As Integer = 0, Sub_Cat_Index As Integer = 0
        Dim Tokes(7) As Integer
        Dim Temp As String = ""

        Dim StrTableName, MainCat, SubCat As String
        Dim TargC = ""

        Dim Row As Integer


        For Row = 0 To MaxTableIndex
            System.Windows.Forms.Application.DoEvents()

            StrTableName = dsTableData.Tables(0).Rows(Row).Item("TableName")
            CheckedListBox1.Items.Add(StrTableName)


            ' If more than one row has CHECKSUM units, the last one read sets the location.
            If dsTableData.Tables(0).Rows(Row).Item("Units").ToUpper = "CHECKSUM" Then
                CRC_Location = Convert.ToInt32(dsTableData.Tables(0).Rows(Row).Item("StartPosition"), 16)
            End If


            If StrTableName.ToUpper = "OSID" Or StrTableName.ToUpper = "PROM ID" Or StrTableName.ToUpper = "PROM_ID" Then
                OSID_Location = Convert.ToInt32(dsTableData.Tables(0).Rows(Row).Item("StartPosition"), 16)
            End If


            ' The misspelled category is corrected in the in-memory dataset first; it is only
            ' written to the database if the user agrees after the loop.
            If dsTableData.Tables(0).Rows(Row).Item("MainCategory") = "Torque Managment" Then
                dsTableData.Tables(0).Rows(Row).Item("MainCategory") = "Torque Management"
                Torque_Managment_Status = True
            End If


            MainCat = dsTableData.Tables(0).Rows(Row).Item("MainCategory")

            SubCat = dsTableData.Tables(0).Rows(Row).Item("SubCategory")

            ' A category key with no matching node makes the TreeNodeCollection indexer return
            ' Nothing, so the Add throws and the catch below handles it.
            Try
                If MainCat <> "" Then
                    If SubCat = "" Then
                        TreeView1.Nodes(MainCat).Nodes.Add(StrTableName)
                    Else
                        TreeView1.Nodes(MainCat).Nodes(SubCat).Nodes.Add(StrTableName)
                    End If
                End If

            Catch ex As Exception
                If MsgBox("Error trying to add the table " & StrTableName & vbNewLine & vbNewLine _
                          & "Category -> " & dsTableData.Tables(0).Rows(Row).Item("MainCategory") & vbNewLine _
                          & "Sub Category -> " & dsTableData.Tables(0).Rows(Row).Item("SubCategory") & vbNewLine _
                          & "Record Index -> " & dsTableData.Tables(0).Rows(Row).Item("Index") & vbNewLine & vbNewLine _
                          & "Do you want to contine loading the tables?" & vbNewLine & vbNewLine _
                          & "If you select Yes, the tables main cat will be changed to 'Uncatagorized' and the sub cat will be changed to 'Main'", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    If MsgBox("Do you want to copy this info to the clipboard?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        Clipboard.Clear()
                        Clipboard.SetText("Category -> " & dsTableData.Tables(0).Rows(Row).Item("MainCategory") & vbNewLine _
                                      & "Sub Category -> " & dsTableData.Tables(0).Rows(Row).Item("SubCategory") & vbNewLine _
                                      & "Record Index -> " & dsTableData.Tables(0).Rows(Row).Item("Index"))
                        MsgBox("Info has been sent to the clipboard.")
                    End If
                    ' Answering No stops loading altogether, so the remaining rows get no list
                    ' item, no tree node and no CalInfo entry.
                    Exit For
                Else
                    ' Answering Yes moves the row under the Uncatagorized/Main node, which this
                    ' code assumes BuildTree created.
                    dsTableData.Tables(0).Rows(Row).Item("MainCategory") = "Uncatagorized"
                    dsTableData.Tables(0).Rows(Row).Item("SubCategory") = "Main"
                    TreeView1.Nodes("Uncatagorized").Nodes("Main").Nodes.Add(StrTableName)
                End If
            End Try

            ' CalInfo is filled only after tree insertion succeeds or the row has been
            ' re-categorized.
            CalInfo(Row, 0) = StrTableName
            CalInfo(Row, 1) = Row.ToString
        Next

        If Torque_Managment_Status = True Then
            If MessageBox.Show("Ready to fix Torque Managment error, continue?", "Fix Spelling Error", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                UpdateDataset(dsTableData, DatabaseLocation)
            End If
        End If

        ToolStripStatusLabel2.Text = "     C/F Map Number: " & Current_MAP_Number.ToString
        ToolStripStatusLabel5.Text = "     Supported Tables: " & (MaxTableIndex + 1).ToString

        ' Both map numbers go through Val, so text such as "12" and "012" compares as equal.
        If Current_BIN_OSID <> "" Then
            If Val(GetMapNumber(Current_BIN_OSID)) <> Val(Current_MAP_Number) Then
                If Warning1 = False Then
                    MessageBox.Show("The imported binary file has a different OSID then the calibration file" & vbNewLine & vbNewLine & "Binary OSID = " & Current_BIN_OSID & " - Binary MAP Number = " & GetMapNumber(Current_BIN_OSID) & vbNewLine & "Calibration File OSID = " & Current_INI_OSID & " - Calibration MAP Number = " & Current_MAP_Number, "OSID Mismatch", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End If


        ' Without a loaded binary, the checksum check and the pruning of empty tree nodes are both
        ' skipped.
        If Binary_Loaded = False Then Exit Sub

        If DisableChecksumChecking = False Then
            ' The stored checksum is read and checked only when both the checksum and OSID
            ' locations were found and a binary length is set.
            If OSID_Location > 0 And CRC_Location > 0 And CurrentBinaryLength > 0 Then
                BIN_CRC = GetBinaryCRC(CRC_Location)

                ' The stored value must match CalculateChecksum as a string, so both sides need
                ' the same case and digit count.
                If BIN_CRC <> CalculateChecksum(Current_Binary_File, CRC_Location) Then
                    MsgBox("CRC Mismatch")
                End If
            End If
        End If

        ' remove blank tree nodes
        Dim TableCount, SubCatCount, N As Short
        Dim ParentIndex As Short

        N = 0
        SubCatCount = 0
        TableCount = 0
        ParentIndex = 0

        ' Only the first six top-level category nodes are pruned.
        For Row = 0 To 5

            SubCatCount = TreeView1.Nodes(Row).GetNodeCount(False)


            ParentIndex = 0
            ' Each pass either removes an empty subcategory or steps past a full one. A removal
            ' shifts later nodes down, so ParentIndex stays put. For example, with subcategories A
            ' (empty) and B (two tables), A is removed and B drops to index 0 and is then kept.
            For N = 0 To SubCatCount - 1

                TableCount = TreeView1.Nodes(Row).Nodes(ParentIndex).GetNodeCount(False)


                If TableCount < 1 Then
                    TreeView1.Nodes(Row).Nodes(ParentIndex).Remove()
                    SubCatCount = TreeView1.Nodes(Row).GetNodeCount(False)
                    If SubCatCount = 0 Then Exit For
                Else
                    ParentIndex += 1
                End If


            Next

        Next


        Me.Label1.Visible = False

    End Sub


    ''' <summary>
    ''' Returns the four bytes starting at CRC_Location as eight uppercase hex digits, each byte
    ''' padded to two digits, for example 12 0A FF 00 gives "120AFF00".
    ''' </summary>
    Function GetBinaryCRC(ByVal binCRCLocation As Long) As String
        Label1.Text = "Retrieving Binary Checksum..."
        Me.Label1.Visible = True
        Label1.Refresh()
        System.Windows.Forms.Application.DoEvents()

        Dim ENDInt, StartInt, I As Integer

        ' Padded to five digits, so a location below 10000 splits as well.
        Dim Temp = Hex(binCRCLocation).PadLeft(5, "0"c)

        ENDInt = Convert.ToInt32(Temp.Substring(0, 4), 16)
        StartInt = Convert.ToInt32(Temp.Substring(4, 1), 16)

        I = 0

        Dim TEMPStr As String = ""
        Dim BytesUsed As String = ""

        ' The bytes are read from the CRC_Location field, not from the parameter.
        For I = CRC_Location To CRC_Location + 3
            System.Windows.Forms.Application.DoEvents()
            BytesUsed = Hex(BinaryFile(I))
            If BytesUsed.Length = 0 Then BytesUsed = "00"
            If BytesUsed.Length = 1 Then BytesUsed = "0" & BytesUsed

            TEMPStr = TEMPStr & BytesUsed
        Next

        Me.Label1.Visible = False

        Return TEMPStr

    End Function


    ''' <summary>
    ''' Reads the file at BinaryPath and adds it up as big-endian 16-bit words (high byte times 256
    ''' plus low byte), leaving out some regions. It returns the sum in hex, keeping at most the
    ''' last eight digits.
    ''' </summary>
    Function CheckCRC(ByVal BinaryPath As String) As String

        Label1.Text = "Checking Binary Integrity - CRC Test..."
        Me.Label1.Visible = True
        Label1.Refresh()
        System.Windows.Forms.Application.DoEvents()

        Dim TotalBinBytes As Long = My.Computer.FileSystem.GetFileInfo(BinaryPath).Length


        Dim CurrentFileStream As New FileStream(BinaryPath, FileMode.Open, FileAccess.Read)
        Dim CurrentBinaryReader As New BinaryReader(CurrentFileStream)
        ' In VB the bound is the upper index, so the array has one slot more than the file has
        ' bytes.
        Dim ChunkArray(TotalBinBytes) As Long


        For Index As Integer = 0 To TotalBinBytes - 1
            System.Windows.Forms.Application.DoEvents()
            ChunkArray(Index) = CurrentBinaryReader.ReadByte
        Next


        ' close the binary reader and filestream objects
        CurrentBinaryReader.Close()
        CurrentFileStream.Close()

        Dim TotalSum As Long, ENDInt, StartInt As Integer

        ' The region skipped after the first block depends on the file size: it resumes at 65536
        ' for 1 MB and 32768 for 512 KB; for any other length both bounds stay 0.
        If TotalBinBytes = 1048576 Then
            ENDInt = 16383
            StartInt = 65536
        ElseIf TotalBinBytes = 524288 Then
            ENDInt = 16383
            StartInt = 32768
        End If


        ' With ENDInt 16383 and Step 2, the last word starts at byte 16382, so bytes 0 to 16383
        ' are summed.
        For I As Integer = 0 To ENDInt Step 2
            TotalSum += ((ChunkArray(I) * 256) + (ChunkArray(I + 1)))
        Next

        For I As Integer = StartInt To CRC_Location - 2 Step 2
            TotalSum += ((ChunkArray(I) * 256) + (ChunkArray(I + 1)))
        Next

        ' The four checksum bytes are skipped here, and the next loop skips the four bytes
        ' starting at OSID_Location.
        For I As Integer = CRC_Location + 4 To OSID_Location - 2 Step 2
            TotalSum += ((ChunkArray(I) * 256) + (ChunkArray(I + 1)))
        Next

        ' The last loop reads ChunkArray(I + 1), which works even for the final byte because the
        ' array has one extra slot.
        If OSID_Location + 4 < TotalBinBytes - 1 Then
            For I As Integer = OSID_Location + 4 To TotalBinBytes - 1 Step 2
                TotalSum += ((ChunkArray(I) * 256) + (ChunkArray(I + 1)))
            Next
        End If


        ' Hex gives no leading zeros; a sum of 0x123456789 keeps its last eight digits,
        ' "23456789".
        Dim Hexx = Hex(TotalSum)

        If Hexx.Length > 8 Then
            Hexx = Hexx.Remove(0, Hexx.Length - 8)
        End If


        Me.Label1.Visible = False

        Return Hexx


    End Function


    ''' <summary>
    ''' SwapRowsAndColumns picks the decoder and the text box layout: TextBox6/TextBox7 and
    ''' TextBox8/TextBox9 trade places between the two layouts.
    ''' </summary>
    Private Sub Convert_Data(ByVal List_Index As Integer)

        If SwapRowsAndColumns Then

            ConvertData2(List_Index)

            ' The boxes are moved only when the first box of this layout is not already in slot 0.
            If TextBox7.Location <> TextBoxLocations(0) Then
                TextBox7.Location = TextBoxLocations(0)
                TextBox6.Location = TextBoxLocations(1)
                TextBox9.Location = TextBoxLocations(2)
                TextBox8.Location = TextBoxLocations(3)
            End If

        Else

            ConvertData1(List_Index)

            If TextBox6.Location <> TextBoxLocations(0) Then
                TextBox6.Location = TextBoxLocations(0)
                TextBox7.Location = TextBoxLocations(1)
                TextBox8.Location = TextBoxLocations(2)
                TextBox9.Location = TextBoxLocations(3)
            End If

        End If


    End Sub


    ''' <summary>
    ''' Fills DataGridView2 with one table. Elements are read in order from StartPosition, filling
    ''' each column from top to bottom before moving to the next column.
    ''' </summary>
    Private Sub ConvertData1(ByVal List_Index As Integer)

        ' set grid view for table
        DataGridView2.Rows.Clear()
        DataGridView2.Columns.Clear()

        Dim Element, I, ColumnHeaderCount, Offset As Integer
        Dim ColumnHeader As Array
        Dim RowHeaders() As String

        Dim DecimalPoint As Boolean
        Dim NegValueAllowed As Boolean
        Dim DisplayAsWholeNumbers As Boolean

        Dim DecimalData As Single

        Dim CncTableRowCount, CncTableColCount As Integer
        Dim CncTableFactor As Single
        Dim BytesPerElement As Integer
        Dim BytesUsed As String
        Dim StartColumn, StartRow As Integer
        Dim column, row As Integer
        Dim RowsUsed As Integer


        Dim StartPos As Long
        Dim allTableData As String


        Dim CurrentCellStart As Long

        Dim Index As String

        allTableData = ""
        BytesUsed = ""
        column = 0

        Dim row2 As New DataGridViewRow

        Dim Cur_Cell_Address As Long = 0
        Dim RowColumnTotal As Long = 0
        Dim Tooltip_Text As String = ""


        If Binary_Loaded = False Then Exit Sub
        ' A start position with fewer than five hex digits cannot be split into StartRow and
        ' StartColumn, so the method stops.
        If dsTableData.Tables(0).Rows(List_Index).Item("StartPosition").Length < 5 Then Exit Sub

        DecimalPoint = False


        Index = dsTableData.Tables(0).Rows(List_Index).Item("StartPosition")

        StartPos = Convert.ToInt32(Index, 16)


        ' Val turns missing or non-numeric fields into 0, which gives an empty grid or no bytes
        ' read per element.
        CncTableRowCount = Val(dsTableData.Tables(0).Rows(List_Index).Item("RowCount"))
        CncTableColCount = Val(dsTableData.Tables(0).Rows(List_Index).Item("ColumnCount"))
        CncTableFactor = Val(dsTableData.Tables(0).Rows(List_Index).Item("Factor"))
        BytesPerElement = Val(dsTableData.Tables(0).Rows(List_Index).Item("ElementSize"))


        StartColumn = Convert.ToInt32(Index.Substring(4, 1), 16)
        ' Start positions are hex strings. The first four digits and the fifth digit are split
        ' apart here, for example "1A2B3" gives StartRow 0x1A2B and StartColumn 3.
        StartRow = Convert.ToInt32(Index.Substring(0, 4), 16)

        column = 0
        row = 0

        RowHeaders = Split(dsTableData.Tables(0).Rows(List_Index).Item("RowHeaders"), ",")

        ColumnHeader = Split(dsTableData.Tables(0).Rows(List_Index).Item("ColumnHeaders"), ",")

        ' A row header of the form "start,by,step" is expanded into a series. For example,
        ' "0,by,500" with 4 rows gives 0, 500, 1000, 1500, 2000 (RowCount + 1 entries).
        If RowHeaders.Length = 3 And CncTableRowCount > 3 Then
            If RowHeaders(1) = "by" Then
                Dim IncrementBy As Single = Val(RowHeaders(2))
                Dim NewStartPosition As Single = Val(RowHeaders(0))
                ReDim RowHeaders(0 To CncTableRowCount)
                For I = 0 To CncTableRowCount
                    RowHeaders(I) = Val(NewStartPosition).ToString
                    NewStartPosition += IncrementBy
                Next
            End If
        End If



        Dim StoredColHeaders As Boolean
        Dim StoredRowHeaders As Boolean
        StoredColHeaders = False
        StoredRowHeaders = False

        ' Stored headers are used only if there are at least as many as rows or columns; otherwise
        ' the index numbers are shown.
        If RowHeaders.Length >= CncTableRowCount Then StoredRowHeaders = True
        If ColumnHeader.Length >= CncTableColCount Then StoredColHeaders = True

        RowsUsed = StartRow
        ColumnHeaderCount = StartColumn

        Offset = column

        For Element = 0 To CncTableColCount - 1
            DataGridView2.Columns.Add("col" & Element.ToString, "Col " & Element.ToString)

            If StoredColHeaders Then
                DataGridView2.Columns(Element).HeaderText = ColumnHeader(Element)
            Else
                DataGridView2.Columns(Element).HeaderText = Element.ToString
            End If

            DataGridView2.Columns(Element).Width = 50

        Next

        For I = 0 To CncTableRowCount - 1
            DataGridView2.Rows.Add()
            If StoredRowHeaders Then
                DataGridView2.Rows(I).HeaderCell.Value = RowHeaders(I)
            Else
                DataGridView2.Rows(I).HeaderCell.Value = I.ToString
            End If


            Offset += row
        Next

        NegValueAllowed = False

        If dsTableData.Tables(0).Rows(List_Index).Item("AllowNegative") = 0 Then
            NegValueAllowed = False
        Else
            NegValueAllowed = True
        End If

        DisplayAsWholeNumbers = False

        If dsTableData.Tables(0).Rows(List_Index).Item("DisplayWholeNumbers") = 0 Then
            DisplayAsWholeNumbers = False
        Else
            DisplayAsWholeNumbers = True
        End If


        For column = 0 To CncTableColCount - 1
            For row = 0 To CncTableRowCount - 1

                allTableData = ""
                DecimalData = 0

                ' An element's bytes are joined in file order as two-digit hex, so 01 F4 becomes
                ' "01F4" (big-endian), and StartPos moves on by BytesPerElement.
                For Element = 1 To BytesPerElement

                    BytesUsed = Hex(BinaryFile(StartPos))

                    If BytesUsed.Length = 0 Then BytesUsed = "00"
                    If BytesUsed.Length = 1 Then BytesUsed = "0" & BytesUsed

                    allTableData &= BytesUsed

                    StartPos += 1
                    ' increment starting position

                Next

                If allTableData = "" Then Exit Sub

                ' With a factor of 0, the cell shows the raw hex text rather than a scaled number.
                If CncTableFactor <> 0 Then
                    If Convert.ToInt32(allTableData, 16) <= 32767 Then
                        DecimalData = (Convert.ToInt32(allTableData, 16) * CncTableFactor)
                    Else
                        If NegValueAllowed Then
                            ' Above 32767, a signed table treats the value as 16-bit two's
                            ' complement, so "FFFE" gives 65534 - 65536 = -2, and with factor 0.5
                            ' that is -1.
                            DecimalData = (Convert.ToInt32(allTableData, 16) - 65536) * CncTableFactor
                        Else
                            DecimalData = (Convert.ToInt32(allTableData, 16) * CncTableFactor)
                        End If
                    End If

                    If DecimalPoint = True Then DecimalData = Math.Round(DecimalData, 3)
                    ' Whole-number display rounds first, then Int truncates what is left.
                    If DisplayAsWholeNumbers Then DecimalData = Math.Round(DecimalData, 0)
                    If DisplayAsWholeNumbers Then DecimalData = Int(DecimalData)


                    allTableData = DecimalData.ToString
                End If


                'write all table data to grid view cell
                CurrentCellStart = (StartRow * 16) + (ColumnHeaderCount - BytesPerElement)

                ' StartPos has already moved past the element, so subtracting BytesPerElement
                ' gives the address of its first byte; the value shown is the same text as the
                ' cell.
                Tooltip_Text = "Current Cell Address: " & Hex(StartPos - BytesPerElement) & vbNewLine & "HEX Value: " & allTableData

                DataGridView2.Rows(row).Cells(column).ToolTipText = Tooltip_Text

                DataGridView2.Rows(row).Cells(column).Value = allTableData


            Next
        Next


    End Sub


End Class
