' Menu handlers on the MDI parent form run database maintenance through mDatabase: exporting
' tables, repairing category values, compacting, and editing OSID rows in a grid. The sort-order
' submenu is built lazily: Timer1 checks EnableSortOrder and, when it is set, rebuilds the submenu
' from the column names of the first table in mDatabase.dsTableData. Choosing an entry stores that
' column name in mDatabase.SortTablesBy and sets ResetListbox. Several toggles flip a checked menu
' item and copy its state into a form-level value. The subcategory update opens its own Jet OleDb
' connection to DatabaseLocation and updates rows one by one while reading them.
Imports System
Imports System.IO
Imports System.IO.Stream
Imports System.IO.StreamReader
Imports System.Text.UTF8Encoding
Imports System.Runtime.InteropServices
Imports System.Security
Imports System.Security.Cryptography
Imports Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.Management
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports readINI


Partial Public Class MDIParent1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The output .bec file is chosen first and the source .mdb second; an empty name from either
    ''' dialog, as after Cancel, ends the handler before anything is exported.
    ''' </summary>
    Private Sub ExportTablesByMAPNumberToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExportTablesByMAPNumberToolStripMenuItem.Click
        Dim mySaveFileDialog As New SaveFileDialog
        mySaveFileDialog.Filter = "Table Files from Binary Editor (*.bec)|*.bec"
        mySaveFileDialog.Title = "Export tables to file"
        mySaveFileDialog.ShowDialog()
        If mySaveFileDialog.FileName = "" Then Exit Sub
        Dim mySelectFileDialog As New OpenFileDialog
        Dim ExportFile As String
        ExportFile = mySaveFileDialog.FileName

        mySelectFileDialog.Filter = "Databse to Export from (*.mdb)|*.mdb"
        mySelectFileDialog.Title = "Select database from which to export tables."

        ' When a database is already open, its path pre-fills the picker, and InitialDirectory is
        ' given that same path.
        If mDatabase.DatabaseLocation <> "" Then
            mySelectFileDialog.InitialDirectory = mDatabase.DatabaseLocation
            mySelectFileDialog.FileName = mDatabase.DatabaseLocation
        End If

        If mySelectFileDialog.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        If mySelectFileDialog.FileName = "" Then Exit Sub

        ' Argument order is the export target first, then the database to read from.
        mDatabase.ExportTableToCSV(ExportFile, mySelectFileDialog.FileName)

    End Sub

    Private Sub ShowMissingToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShowMissingToolStripMenuItem.Click
        CompareBinaries(True)
    End Sub

    Private Sub ExportAFRSparkTablesForTTToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportAFRSparkTablesForTTToolStripMenuItem.Click
        ' The message appears only when ExportAFRSparkTables returns True; on False this handler
        ' shows nothing.
        If mDatabase.ExportAFRSparkTables Then
            MessageBox.Show("The AFR Spark Modifier tables have been copied" & vbCrLf & vbCrLf & "The information has been sent to the clipboard")
        End If
    End Sub

    Private Sub FixCategoryErrorToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FixCategoryErrorToolStripMenuItem.Click
        ' The prompt names the current DatabaseLocation, and FixCategoryError runs only on Yes.
        If MessageBox.Show("This will repair the MainCategory spelling error in all of the records in database located at:" & vbCrLf & vbCrLf & mDatabase.DatabaseLocation & vbCrLf & vbCrLf & "Continue?", "Repair Spelling", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            mDatabase.FixCategoryError()
        End If
    End Sub

    ''' <summary>
    ''' Clears the submenu and adds one button per column of Tables(0), with the column name as its
    ''' text; that text later becomes the sort key. dsTableData must already hold at least one
    ''' table.
    ''' </summary>
    Private Sub FillSortOrderMenu()
        Dim Item As Short = 0
        Dim myButton As ToolStripButton
        SortOrderToolStripMenuItem.DropDownItems.Clear()
        For Item = 0 To mDatabase.dsTableData.Tables(0).Columns.Count - 1
            myButton = New ToolStripButton(mDatabase.dsTableData.Tables(0).Columns(Item).ColumnName)
            ' Every button shares one handler, which tells the columns apart by the sender's Text.
            AddHandler myButton.Click, AddressOf SortOrderToolStripMenuItem_SelectSubMenu
            SortOrderToolStripMenuItem.DropDownItems.Add(myButton)
        Next
    End Sub


    ''' <summary>
    ''' Keeps only one button checked by unchecking the one remembered in PreviousSelectdButton
    ''' before checking the new one.
    ''' </summary>
    Private Sub SortOrderToolStripMenuItem_SelectSubMenu(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not PreviousSelectdButton Is Nothing Then
            PreviousSelectdButton.Checked = False
        End If

        Dim NewSortOrderButton As ToolStripButton = CType(sender, ToolStripButton)
        PreviousSelectdButton = NewSortOrderButton
        NewSortOrderButton.Checked = True
        ' The clicked column name becomes the sort key, and ResetListbox is set to true.
        mDatabase.SortTablesBy = NewSortOrderButton.Text
        ResetListbox = True

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The flag is cleared before rebuilding, so each request causes one rebuild on the next
        ' tick.
        If EnableSortOrder Then
            EnableSortOrder = False
            FillSortOrderMenu()
        End If


    End Sub

    ''' <summary>
    ''' Shows YesNoDiag and reports which of four BoxResult values it returned; any other result
    ''' shows nothing.
    ''' </summary>
    Private Sub TestStuffToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TestStuffToolStripMenuItem.Click
        Dim diag As New YesNoDiag
        diag.ShowDialog()
        If diag.Result = YesNoDiag.BoxResult.Yes Then
            MsgBox("Yes")
        ElseIf diag.Result = YesNoDiag.BoxResult.No Then
            MsgBox("No")
        ElseIf diag.Result = YesNoDiag.BoxResult.Yes_All Then
            MsgBox("Yes to All")
        ElseIf diag.Result = YesNoDiag.BoxResult.No_All Then
            MsgBox("No to All")
        End If

    End Sub

    Private Sub SelectAltPathForToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelectAltPathForToolStripMenuItem.Click
        ' The checkmark is toggled first, and the branch below follows its new state.
        SelectAltPathForToolStripMenuItem.Checked = Not SelectAltPathForToolStripMenuItem.Checked

        If SelectAltPathForToolStripMenuItem.Checked = True Then
            Dim mySelectFileDialog As New OpenFileDialog
            ' The filter only lists files named CopiedTable.tmp.
            mySelectFileDialog.Filter = "CopiedTable.tmp|CopiedTable.tmp"
            mySelectFileDialog.Title = "Locate Copied Table file"
            mySelectFileDialog.ShowDialog()
            ' An empty name, as after Cancel, clears the path and unchecks the item, so the
            ' checkmark stays in step with PathToTempFile.
            If mySelectFileDialog.FileName = "" Then
                PathToTempFile = ""
                SelectAltPathForToolStripMenuItem.Checked = False
            Else
                PathToTempFile = mySelectFileDialog.FileName
            End If
        Else
            ' Unchecking the item drops any stored alternate path.
            PathToTempFile = ""
        End If

    End Sub

    Private Sub CompactDatabaseToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CompactDatabaseToolStripMenuItem.Click
        mDatabase.CompactDatabase()
    End Sub


    Private Sub CopyTableNameToClipboardForIDAToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyTableNameToClipboardForIDAToolStripMenuItem.Click

    End Sub


    Private Sub MenuStrip_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles MenuStrip.ItemClicked

    End Sub

    Private Sub AddOSIDToMAPDataTableToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddOSIDToMAPDataTableToolStripMenuItem.Click
        ' No opens the OSID grid editor, and Cancel leaves the handler.
        Select Case MessageBox.Show("You you want to add the new OSID to the OSIDData Table using the wizard?" & vbCrLf & vbCrLf & "Clicking 'No' will open a datagrid that will allow you to edit/add OSID data manually", "Add OSID", MessageBoxButtons.YesNoCancel)
            Case MsgBoxResult.Yes
            Case MsgBoxResult.No
                OpenOSIDDataGrid()
            Case MsgBoxResult.Cancel
                Exit Sub
        End Select
    End Sub
    ''' <summary>
    ''' Opens a modal grid over OSIDData sorted by OSID. Adding and editing rows are allowed, and
    ''' the data loads when the form opens.
    ''' </summary>
    Private Sub OpenOSIDDataGrid()
        Dim frmDataGrid As New frmDataGridView1
        frmDataGrid.SQLStatement = "Select * from OSIDData order by OSID"
        frmDataGrid.AllowGridAdd = True
        frmDataGrid.AllowGridEdit = True
        frmDataGrid.OpenDatasetWhenLoaded = True
        frmDataGrid.ShowDialog()

    End Sub

    ''' <summary>
    ''' Reads every TableData row and sets SubCategory to 'Main' where MainCategory is exactly
    ''' "Diagnostics" or "Uncatagorized", as spelled in the data. Successful updates are counted per
    ''' category. The reader and the updates share one connection.
    ''' </summary>
    Private Sub ChangeSubcategoriesForDiagnostictsAndUncategorizedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeSubcategoriesForDiagnostictsAndUncategorizedToolStripMenuItem.Click
        Dim UpdateReader As OleDb.OleDbDataReader = Nothing
        Dim Updatecnn As OleDb.OleDbConnection
        Updatecnn = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mDatabase.DatabaseLocation)

        Updatecnn.Open()

        Dim SelectString As String = "select Index, MainCategory, SubCategory from TableData"

        Dim SetImportCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand(SelectString, Updatecnn)
        ' One command object is reused for every update. Its parameters are cleared each time so
        ' the single positional ? gets only the current row's Index.
        Dim UpdateImportCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand("", Updatecnn)
        Dim DiagCount As Short = 0
        Dim UncategorizedCount As Short = 0

        Dim Result As Short = 0
        Try
            UpdateReader = SetImportCmd.ExecuteReader()

            While UpdateReader.Read
                ' DoEvents lets the form repaint and respond while a long table is processed.
                Application.DoEvents()

                If UpdateReader("MainCategory") = "Diagnostics" Then

                    UpdateImportCmd.CommandText = "Update TableData Set SubCategory='Main' where Index = ?"
                    UpdateImportCmd.Parameters.Clear()
                    UpdateImportCmd.Parameters.AddWithValue("Index", UpdateReader("index"))
                    Result = UpdateImportCmd.ExecuteNonQuery
                    ' Each update should affect exactly one row for its Index. Any other count
                    ' prompts the user, and No ends the loop.
                    If Result <> 1 Then
                        If MsgBox("Error updating record, do you want to try the next record?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                            Exit While
                        End If
                    Else
                        DiagCount = DiagCount + 1
                    End If
                End If


                ' This check is independent of the one above; a row cannot match both because the
                ' two strings differ.
                If UpdateReader("MainCategory") = "Uncatagorized" Then

                    UpdateImportCmd.CommandText = "Update TableData Set SubCategory='Main' where Index = ?"
                    UpdateImportCmd.Parameters.Clear()
                    UpdateImportCmd.Parameters.AddWithValue("Index", UpdateReader("index"))
                    Result = UpdateImportCmd.ExecuteNonQuery
                    If Result <> 1 Then
                        If MsgBox("Error updating record, do you want to try the next record?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                            Exit While
                        End If
                    Else
                        UncategorizedCount = UncategorizedCount + 1
                    End If
                End If

            End While
        Catch ex As Exception
            MsgBox("Error executing the Category Update routine" + vbCrLf + vbCrLf + ex.Message)
        Finally
            ' The reader is closed before the connection, including after an exception.
            If UpdateReader IsNot Nothing Then UpdateReader.Close()
            Updatecnn.Close()

        End Try

        ' The summary is shown after every run, including after an error or an early stop, with
        ' the counts reached so far. For example, stopping after 3 Diagnostics updates reports 3
        ' and 0.
        MsgBox("Finished updating database..." + vbCrLf + vbCrLf + DiagCount.ToString + " records changed with category 'Diagnostics'" + vbCrLf + _
               UncategorizedCount.ToString + " records changed with category 'Uncatagorized'.")

    End Sub

    Private Sub RefreshCategoryListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshCategoryListToolStripMenuItem.Click
        ' Refreshes run only while the viewer form is open: first the combo, then the database
        ' tree.
        If ViewerOpen Then
            My.Forms.frmBinaryViewer.FillCombo1(False)
            My.Forms.frmBinaryViewer.BuildTree_Database(True)
        End If
    End Sub

    Private Sub SwapRowsAndColumnsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SwapRowsAndColumnsToolStripMenuItem.Click
        ' Toggles the checkmark and copies the new state into SwapRowsAndColumns.
        SwapRowsAndColumnsToolStripMenuItem.Checked = Not SwapRowsAndColumnsToolStripMenuItem.Checked

        SwapRowsAndColumns = SwapRowsAndColumnsToolStripMenuItem.Checked
    End Sub


End Class
