' Builds a lookup text file from a chosen database and runs the main MDI window's menus, start-up
' and shutdown. The import reads each OSData row, fetches that row's CalParameters entries by
' intDevID and writes a Select Case block keyed on the OS ID to tmp.txt in the start-up folder.
' Load sizes the window, fills the recent-files menu from options.ini, creates dsTableData and
' shows the binary viewer. Closing uses CloseCount across repeated FormClosing events to ask first
' about saving dsTableData and then about compacting the database.
Imports System.IO
Imports System.Data.OleDb
Partial Public Class MDIParent1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes one Case per OSData record, with quoted assignment lines for each hex address found.
    ''' A record is written only when its Prom_ID address, Flash_Checksum address and year model are
    ''' all non-empty; other records are skipped without notice.
    ''' </summary>
    Private Sub CreateSelect_Case_TableLocations()
        MessageBox.Show("Select the DHP Database to import the tables from")
        Dim myCmd As OleDbCommand
        Dim cnn As OleDbConnection

        Dim strSQL As String
        Dim OsIDLocation As String
        Dim FlashCRCLocation As String
        Dim MBTSLocation As String
        Dim GFSLocation As String
        Dim MAFLocation As String
        Dim VELocation As String

        Dim selectfile As New OpenFileDialog

        selectfile.Filter = "DHP Database file (*.dbf)|*.dbf|All files (*.*)|*.*"
        selectfile.ShowDialog()

        ' Cancelling the dialog leaves FileName empty, which is the only way the routine detects a
        ' cancel.
        If selectfile.FileName = "" Then Exit Sub

        Dim OSID As String
        Dim strConnection As String
        Dim reader As OleDbDataReader = Nothing


        strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & selectfile.FileName & ";"
        cnn = New OleDbConnection(strConnection)
        cnn.Open()
        strSQL = "Select * from OSData"
        myCmd = New OleDbCommand(strSQL, cnn)
        Dim sqlCmd2 As String
        ' False overwrites any earlier tmp.txt, so each run replaces the previous output.
        Dim sw As New StreamWriter(Application.StartupPath & "\tmp.txt", False)
        sw.WriteLine("Select Case OSID")

        OSID = ""
        FlashCRCLocation = ""
        OsIDLocation = ""
        Dim VERows As String
        Dim YearModel As String = ""
        MBTSLocation = ""
        VELocation = ""
        VERows = ""
        GFSLocation = ""
        MAFLocation = ""
        Dim ProcessCount As Integer = 1
        Try
            reader = myCmd.ExecuteReader()

            While reader.Read()
                ' Every per-record value is cleared here, so a parameter missing from this record
                ' is written as "" rather than keeping the previous record's address.
                OsIDLocation = ""
                FlashCRCLocation = ""
                MBTSLocation = ""
                VELocation = ""
                MAFLocation = ""
                GFSLocation = ""
                VERows = ""
                ' Columns 9 and 5 are read by position, so this depends on the column order of
                ' OSData.
                YearModel = GetYear(reader(9))
                'Get data for this record 
                OSID = reader(5)


                sqlCmd2 = "select * from CalParameters where intDevID=?"
                Dim myCmd2 As OleDbCommand = New OleDbCommand(sqlCmd2, cnn)
                myCmd2.Parameters.AddWithValue("intDevID", reader("intDevID"))

                Try
                    Dim reader2 As OleDbDataReader = myCmd2.ExecuteReader()

                    While reader2.Read()
                        ' Titles must match exactly. "Volumetric Efficiency" uses a space where
                        ' the others use underscores. If a title occurs on several rows, the last
                        ' row read wins.
                        If (reader2("txtCalParameterTitle") = "Flash_Checksum") Then FlashCRCLocation = reader2("txtHexAddress")
                        If (reader2("txtCalParameterTitle") = "Prom_ID") Then OsIDLocation = reader2("txtHexAddress")
                        If (reader2("txtCalParameterTitle") = "Mean_Best_Torque_Spark") Then MBTSLocation = reader2("txtHexAddress")
                        If (reader2("txtCalParameterTitle") = "Volumetric Efficiency") Then
                            VELocation = reader2("txtHexAddress")
                            ' The row count goes into a String, so it is written quoted like the
                            ' addresses.
                            VERows = reader2("intRowCount")
                        End If

                        If (reader2("txtCalParameterTitle") = "Good_Fuel_Spark") Then GFSLocation = reader2("txtHexAddress")
                        If (reader2("txtCalParameterTitle") = "MAF_Airflow_Table") Then MAFLocation = reader2("txtHexAddress")
                    End While
                    reader2.Close()
                Catch exep As Exception
                    ' A failed lookup only shows a message. The record is still written if the
                    ' required values were read before the failure.
                    MsgBox(exep.Message)
                End Try
                ' Example: a record with Prom_ID and Flash_Checksum rows and a year, but no MAF
                ' row, is written with MAFLoc="".
                If OsIDLocation <> "" And FlashCRCLocation <> "" And YearModel <> "" Then
                    ' The OS ID is written unquoted. OSID 12345 gives the line "Case 12345".
                    sw.WriteLine("Case " & OSID)
                    sw.WriteLine("   FlashCRC=""" & FlashCRCLocation & """")
                    sw.WriteLine("   OSIDLoc=""" & OsIDLocation & """")
                    sw.WriteLine("   MBTSLoc=""" & MBTSLocation & """")
                    sw.WriteLine("   GFSLoc=""" & GFSLocation & """")
                    sw.WriteLine("   MAFLoc=""" & MAFLocation & """")
                    sw.WriteLine("   VELoc=""" & VELocation & """")
                    sw.WriteLine("   VERowCount=""" & VERows & """")
                    sw.WriteLine("   YearModel=""" & YearModel & """")
                    ' The loop runs on the UI thread, so the title is updated and Refresh forces a
                    ' repaint to show progress.
                    Me.Text = "Finshed writing " & ProcessCount.ToString & "Records"
                    ProcessCount += 1
                    Me.Refresh()

                End If
            End While
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' An error inside the outer Try ends the loop, but the closing End Select is still written
        ' and the file is closed.
        sw.WriteLine("End Select")
        sw.Close()

        If reader IsNot Nothing Then reader.Close()
        cnn.Close()
        ' Puts back the normal title that the progress messages replaced.
        Me.Text = "The Thingy Suite v" & Application.ProductVersion

    End Sub

    Private Sub ShowNewForm(ByVal sender As Object, ByVal e As EventArgs) Handles NewWindowToolStripMenuItem.Click, NewToolStripMenuItem.Click
        ' Create a New instance of the child form.
        Dim ChildForm As New System.Windows.Forms.Form
        ' Make it a child of this MDI form before showing it.
        ChildForm.MdiParent = Me

        ' The counter only grows, so titles run Window 1, Window 2 and so on for the life of the
        ' form.
        m_ChildFormNumber += 1
        ChildForm.Text = "Window " & m_ChildFormNumber

        ChildForm.Show()
    End Sub

    Private Sub OpenFile(ByVal sender As Object, ByVal e As EventArgs) Handles OpenToolStripMenuItem.Click
        ' The first open shows the viewer with Load_New_Binary set. Once the viewer is open,
        ' Load_Binary_File(False) is called on it directly.
        If Not ViewerOpen Then
            frmBinaryViewer.Load_New_Binary = True
            frmBinaryViewer.MdiParent = Me
            frmBinaryViewer.Show()
            frmBinaryViewer.Left = 0
            frmBinaryViewer.Top = 0
            ' Fits the viewer to the parent's height, less the status strip and a 55-pixel margin.
            frmBinaryViewer.Height = Me.Height - StatusStrip.Height - 55
        Else
            frmBinaryViewer.Load_Binary_File(False)
        End If

    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveAsToolStripMenuItem.Click
        Dim saveFileDialog As New SaveFileDialog

        saveFileDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        saveFileDialog.Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"

        If saveFileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Dim fileName As String
            fileName = saveFileDialog.FileName
        End If
    End Sub

    Private Sub ExitToolsStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExitToolStripMenuItem.Click
        Application.Exit()
    End Sub

    Private Sub CutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CutToolStripMenuItem.Click
    End Sub


    Private Sub CopyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CopyToolStripMenuItem.Click
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PasteToolStripMenuItem.Click
    End Sub

    Private Sub StatusBarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles StatusBarToolStripMenuItem.Click
        ' The status strip follows the check state the menu item has after the click.
        StatusStrip.Visible = StatusBarToolStripMenuItem.Checked
    End Sub

    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CascadeToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub TileVerticleToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TileVerticalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TileHorizontalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub ArrangeIconsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ArrangeIconsToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CloseAllToolStripMenuItem.Click
        ' Close all child forms of the parent.
        For Each ChildForm As Form In Me.MdiChildren
            ' Closes each MDI child in turn.
            ChildForm.Close()
        Next
    End Sub

    Private Sub BinaryTableEditorToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub BinaryFileToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub
    ''' <summary>
    ''' First pass: CloseCount becomes 1. If dsTableData has no changes it is bumped to 2, so
    ''' CheckDatabase runs and the application exits. If the user answers No, or the save fails,
    ''' CheckDatabase is skipped on this pass and Application.Exit is called.
    ''' </summary>
    Private Sub MDIParent1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim boolDontCheckDatabase As Boolean = False
        Static Exiting As Boolean ' Mono's Application.Exit raises this event again; only the first pass calls it
        CloseCount += 1
        If CloseCount = 1 Then ' Check TableData dataset first
            If dsTableData.HasChanges Then
                If MessageBox.Show("Do you want to save your changes to the database?", "Save Changes", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    ' A successful save cancels this close at e.Cancel. The next close attempt
                    ' raises CloseCount to 2, skips the save prompt and reaches the compaction
                    ' check.
                    If UpdateDataset(dsTableData, DatabaseLocation) Then ' They clicked yes and it saved the Dataset
                        boolDontCheckDatabase = True
                    End If
                End If
            Else
                CloseCount += 1 ' Nothing changed, so skip straight to the database check
            End If
        End If
        If CloseCount = 2 AndAlso Not boolDontCheckDatabase Then CheckDatabase()
        If Not boolDontCheckDatabase Then
            If Not Exiting Then Exiting = True : Application.Exit()
        Else
            e.Cancel = True
        End If
    End Sub
    Private Sub CheckDatabase()
        ' Without recorded database changes nothing happens. CompactOnExit compacts without
        ' asking, and DontAskAboutCompactOnExit suppresses the question.
        If DatabaseHasChanged Then 'We will ask the user if they want to compact the database
            If CompactOnExit Then
                CompactDatabase()
            ElseIf Not DontAskAboutCompactOnExit Then
                If MessageBox.Show("Do you want to compact the database before closing?", _
                    "Compact Database", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    CompactDatabase()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reads keys "1" to MaxCount from the Last_File_Locations section and adds the file name of
    ''' each non-empty entry as a menu item, with the full path as its tooltip. ItemIndex counts
    ''' only the items added here, so each tooltip lands on its new item only if the dropdown starts
    ''' empty.
    ''' </summary>
    Public Sub SetupMRUFileList()
        Dim ItemIndex As Integer = 0
        Dim listCount As Integer
        Dim StartPoint As Short = 0

        ' MaxCount defaults to 5. A non-numeric value makes CType throw.
        listCount = CType(readINI.ReadINI.sGetINI(Application.StartupPath & "\options.ini", "Last_File_Locations", "MaxCount", "5"), Integer)
        Dim strBinLocation As String = ""
        For quickLoop As Integer = 1 To listCount
            strBinLocation = readINI.ReadINI.sGetINI(Application.StartupPath & "\options.ini", "Last_File_Locations", quickLoop.ToString, "")
            If strBinLocation <> "" Then
                ' Example: "C:\bins\a.bin" gives StartPoint 8 and the text "a.bin". With no
                ' backslash, LastIndexOf gives -1 and StartPoint 0, so "/" is tried. With neither
                ' separator the whole string is shown.
                StartPoint = strBinLocation.LastIndexOf("\") + 1
                If StartPoint = 0 Then StartPoint = strBinLocation.LastIndexOf("/") + 1
                Me.RecentBinariesToolStripMenuItem.DropDownItems.Add(strBinLocation.Substring(StartPoint, strBinLocation.Length - StartPoint))
                Me.RecentBinariesToolStripMenuItem.DropDownItems(ItemIndex).ToolTipText = strBinLocation
                ItemIndex += 1
            End If

        Next

    End Sub

    Private Sub MDIParent1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Width = 936
        Me.Height = 721
        Me.Text = "The Thingy Suite v" & Application.ProductVersion
        Load_Defaults()
        SetupMRUFileList()
        ' Created here so the HasChanges check in FormClosing always has a dataset.
        dsTableData = New DataSet
        If Not ViewerOpen Then
            frmBinaryViewer.MdiParent = Me
            frmBinaryViewer.Show()
            frmBinaryViewer.Left = 0
            frmBinaryViewer.Top = 0
            ' A fixed height at start-up, unlike the height OpenFile derives from the parent.
            frmBinaryViewer.Height = 644
        End If
        ' A case-insensitive "true" for DoNotVerifyFields skips VerifyFields_TableData and treats
        ' the fields as verified.
        If readINI.ReadINI.sGetINI(OptionsPath, "DataBase", "DoNotVerifyFields", "False").ToLower = "true" Then
            DatabaseFieldsVerified = True
        Else
            DatabaseFieldsVerified = VerifyFields_TableData("")
        End If
        SwapRowsAndColumnsToolStripMenuItem.Checked = SwapRowsAndColumns
    End Sub
End Class
