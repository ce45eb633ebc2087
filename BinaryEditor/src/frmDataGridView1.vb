Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb

''' <summary>
''' Grid form for editing dataset rows. The caller sets the public fields before showing the form,
''' because Load reads them only once.
''' </summary>
Public Class frmDataGridView1
    Dim dsEditDataset As DataSet
    Public SQLStatement As String = ""
    Public OpenDatasetWhenLoaded As Boolean = False
    Public AllowGridEdit As Boolean = False
    Public AllowGridAdd As Boolean = False

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    ''' <summary>
    ''' Offers to save pending edits. A save that fails keeps the form open with the edits. When no
    ''' dataset was ever loaded, the Catch lets closing go ahead.
    ''' </summary>
    Private Sub frmDataGridView1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            If dsEditDataset.HasChanges Then
                If MsgBox("Do you want to save you changes?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    e.Cancel = UpdateOSIDDataDataset()
                End If
            End If
        Catch ex As Exception
            If dsEditDataset IsNot Nothing Then MsgBox("Error saving changes..." & vbNewLine & ex.Message) : e.Cancel = True
        End Try
    End Sub

    Private Sub frmDataGridView1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DataGridView1.AllowUserToAddRows = AllowGridAdd
        DataGridView1.ReadOnly = Not AllowGridEdit

        ' The dataset is loaded only when both the flag is set and a statement was supplied.
        If OpenDatasetWhenLoaded Then
            If Not SQLStatement = "" Then
                LoadDatasetForGrid()
            End If
        End If
    End Sub

    Private Sub LoadDatasetForGrid()
        'fills the dataset with the records of the SQL statement and shows them in the grid
        Dim conn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mDatabase.DatabaseLocation)
        Dim da As New OleDbDataAdapter(SQLStatement, conn)
        dsEditDataset = New DataSet
        Try
            conn.Open()
            da.Fill(dsEditDataset)
            DataGridView1.DataSource = dsEditDataset.Tables(0)
        Catch ex As Exception
            MsgBox("Error loading the data..." & vbNewLine & ex.Message)
        Finally
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Writes the changed rows to OSIDData and returns True when an error occurred. It returns
    ''' False when there was nothing to save.
    ''' </summary>
    Private Function UpdateOSIDDataDataset() As Boolean
        Dim errorOccured As Boolean = False
        Dim SaveDS As DataSet = dsEditDataset
        Dim DB As String = mDatabase.DatabaseLocation
        Dim pbSaveStatus As ProgressDialog
        Dim RowCount, RowIDX As Int16
        'Get changes made to dataset
        Dim dsChanges As New DataSet
        ' GetChanges returns Nothing when no row was added, changed or deleted.
        dsChanges = SaveDS.GetChanges
        If dsChanges Is Nothing Then Exit Function
        If dsChanges.Tables(0).Rows.Count <= 0 Then : MessageBox.Show("There are no changes to save!") : Exit Function : End If
        DatabaseHasChanged = True
        'FIRST SET UP CONNECTION
        'OPEN DATABASE CONNECTIONS
        Dim conn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DB)
        conn.Open()
        Dim cmd As New OleDbCommand
        cmd.Connection = conn
        Dim strSQLcommand As String = ""
        Dim CheckOSIDRecord As String
        Dim tmpString As String = ""
        Dim strFieldList As String = ""
        ' Int16 counter, so more than 32767 changed rows overflows CShort.
        RowCount = CShort(dsChanges.Tables(0).Rows.Count)
        'DEPENDING ON NUMBER OF ROWS - SHOW PROGRESS BAR
        If RowCount > 50 Then
            pbSaveStatus = New ProgressDialog
            pbSaveStatus.ProgressBar1.Maximum = RowCount
            pbSaveStatus.ProgressBar1.Minimum = 0
            pbSaveStatus.ProgressBar1.Value = 0
            pbSaveStatus.StartPosition = FormStartPosition.CenterScreen
            pbSaveStatus.Show()
        End If
        For RowIDX = 0 To CShort(RowCount - 1)
            'UPDATE PROGRESSBAR WHILE SAVING A LARGE NUMBER OF ROWS
            If RowCount > 50 Then
                pbSaveStatus.ProgressBar1.Value = RowIDX
                pbSaveStatus.Label1.Text = RowIDX.ToString & " of " & RowCount
                ' Lets the dialog repaint while the loop holds the UI thread.
                Application.DoEvents()
            End If
            ' SetOSIDValString emits values from column 1 onward in column order, so those columns
            ' must line up one-to-one with this list.
            strFieldList = "OSID, MapNumber, Application, FlashCRC, OSIDLoc, MBTSLoc, GFSLoc, MAFLoc, VELoc, VERowCount, YearModel"
            tmpString = SetOSIDValString(dsChanges, RowIDX)
            ' Added rows skip the lookup. Other rows are checked against the database first.
            If Not dsChanges.Tables(0).Rows(RowIDX).RowState = DataRowState.Added Then
                cmd.CommandText = "select OSID from OSIDData where OSID=?"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@OSID", dsChanges.Tables(0).Rows(RowIDX).Item("OSID"))
                Try
                    CheckOSIDRecord = cmd.ExecuteScalar
                Catch ex As Exception
                    MsgBox("Error checking record" & vbNewLine & ex.Message)
                    errorOccured = True
                End Try
            End If

            If Not errorOccured Then
                'CHECK IF RECORD EXISTS ASSWELL
                cmd.Parameters.Clear()
                ' ExecuteScalar gives Nothing when no row matches, and VB treats Nothing = "" as
                ' True, so a missing record is inserted.
                If CheckOSIDRecord = "" Or dsChanges.Tables(0).Rows(RowIDX).RowState = DataRowState.Added Then
                    strSQLcommand = "INSERT INTO OSIDData (" & strFieldList & ") VALUES (" & tmpString & ")"
                Else
                    ' OLE DB binds ? by position, not by name: the SET values come first, and this
                    ' parameter fills the WHERE placeholder.
                    strSQLcommand = "UPDATE OSIDData SET " & mDatabase.GenerateUpdateString_FromDataset(dsChanges, RowIDX, cmd) & " where OSID=?"
                    cmd.Parameters.AddWithValue("@OSID", dsChanges.Tables(0).Rows(RowIDX).Item("OSID"))
                End If
                cmd.CommandText = strSQLcommand
                ' A failed write is reported and sets errorOccured, so the edits stay pending.
                Try : cmd.ExecuteNonQuery() : Catch ex As Exception : MsgBox("Error saving record" & vbNewLine & ex.Message) : errorOccured = True : End Try
            End If
        Next
        'HIDE PROGRESS BAR
        If RowCount > 50 Then
            pbSaveStatus.Close()
        End If
        Try : conn.Close() : Catch ex As Exception : MsgBox("Error closing database connection..." & vbNewLine & ex.Message) : End Try
        If Not errorOccured Then
            ' AcceptChanges clears the row states so the closing prompt does not repeat. It is
            ' skipped after an error so the edits stay pending.
            Try : SaveDS.AcceptChanges() : Catch ex As Exception : MsgBox("Error saving changes to Dataset..." & vbNewLine & ex.Message) : errorOccured = True : End Try
        End If
        If Not errorOccured Then MessageBox.Show("Finished saving changes to database.")
        Return errorOccured
    End Function

    ''' <summary>
    ''' Builds the VALUES list from column 1 onward. Strings are quoted with ' doubled, e.g. it's
    ''' becomes 'it''s', and an empty value of another type is Null. With a single column the string
    ''' stays empty and Substring throws.
    ''' </summary>
    Private Function SetOSIDValString(ByVal ds As System.Data.DataSet, ByVal Row As Short)
        Dim strValueString As String = ""
        Dim intColNum As Short
        For intColNum = 1 To ds.Tables(0).Columns.Count - 1
            If ds.Tables(0).Columns(intColNum).DataType.ToString = "System.String" Then
                strValueString += "'" & ds.Tables(0).Rows(Row)(intColNum).ToString.Replace("'", "''") & "', "
            ElseIf IsDBNull(ds.Tables(0).Rows(Row)(intColNum)) Then
                strValueString += "Null, "
            Else
                strValueString += ds.Tables(0).Rows(Row)(intColNum).ToString & ", "
            End If
        Next
        strValueString = strValueString.Substring(0, strValueString.Length - 2)
        Return strValueString
    End Function

End Class
