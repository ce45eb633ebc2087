' Tests of the program's dialogs and tool forms, each through the menu or caller that opens it.
<Collection("DatabaseLocation")>
Public Class FormsTests

    ' Runs a UI job on its own STA thread, the way the program runs its forms.
    Private Shared Sub OnUi(ByVal job As Action)
        ' An exception on this thread would not reach the test runner, so it is kept here and
        ' raised again once the thread has ended.
        Dim failure As Exception = Nothing
        Dim t As New Threading.Thread(Sub()
                                          Try
                                              job()
                                          Catch ex As Exception
                                              failure = ex
                                          End Try
                                      End Sub)
        ' Windows Forms, dialogs and the clipboard need a single-threaded apartment, which can
        ' only be set before Start.
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.Start()
        t.Join()
        ' failure.ToString is used as the message, so the original stack trace shows in the test
        ' output.
        If failure IsNot Nothing Then Throw New Exception(failure.ToString)
    End Sub

    ' Calls answer on every open form of type T while a modal box of the job runs.
    Private Shared Sub WhileOpen(Of T As Form)(ByVal answer As Action(Of T), ByVal job As Action)
        ' A Windows Forms timer ticks on this thread's message loop, so it keeps firing while a
        ' modal box opened by job runs its own loop, about every 50 ms.
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                ' The list is copied first because answer may close forms, and
                                ' that changes OpenForms while it is being walked.
                                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                    If TypeOf f Is T AndAlso f.Visible Then answer(DirectCast(f, T))
                                Next
                            End Sub
        tm.Start()
        Try
            job()
        Finally
            ' Disposing stops the timer, so its handler cannot answer forms opened later by other
            ' jobs.
            tm.Dispose()
        End Try
    End Sub

    ' Clicks the button of the given answer ("OK", "Yes", ...) on an open message box.
    Private Shared Sub AnswerMessageBox(ByVal f As Form, ByVal answer As String)
        ' Only forms whose type name is MessageBoxForm are answered, so this can be called on
        ' every open form.
        If f.GetType.Name <> "MessageBoxForm" Then Exit Sub
        For Each b As Button In f.Controls.OfType(Of Button)()
            ' Removing & lets a caption such as "&Yes" match "Yes".
            If b.Text.Replace("&", "") = answer Then b.PerformClick()
        Next
    End Sub

    ' A new main database from the shipped schema, made the current one, with dsTableData empty.
    Private Shared Function NewDatabase() As String
        Dim Db As String = TestDatabase.NewDatabase()
        ' The location is set before FillDataset because the fill reads from the current database.
        BinaryEditor.mDatabase.DatabaseLocation = Db
        BinaryEditor.mDatabase.FillDataset("Empty", True)
        Return Db
    End Function

    Private Shared Sub AddDefinition(ByVal name As String)
        ' The row comes from dsTableData's own table, so its columns match the schema.
        Dim Row As DataRow = BinaryEditor.mDatabase.dsTableData.Tables(0).NewRow
        For Each c As DataColumn In Row.Table.Columns
            ' Every column except Index gets a filler value, "x" for text and 1 for anything else,
            ' so the row has no empty fields; Index is left unset.
            If c.ColumnName <> "Index" Then Row(c) = If(c.DataType Is GetType(String), "x", CObj(1))
        Next
        Row("TableName") = name
        Row.Table.Rows.Add(Row)
    End Sub

    ' Opens the MDI child that a menu item of an unshown main window creates, in a shown host.
    Private Shared Function OpenChild(Of T As Form)(ByVal main As BinaryEditor.MDIParent1, ByVal item As ToolStripMenuItem) As T
        item.PerformClick()
        ' Single fails the test if the menu item opened no child of type T or more than one.
        Dim child As T = main.MdiChildren.OfType(Of T).Single
        ' main is never shown, so the child is moved into a shown MDI host before Show, which lets
        ' its Load run.
        Dim host As New Form With {.IsMdiContainer = True}
        host.Show()
        child.MdiParent = host
        child.Show()
        Return child
    End Function

    <Fact>
    Public Sub GenerateHeaderString_FromToolsMenu()
        OnUi(Sub()
                 Dim main As New BinaryEditor.MDIParent1
                 Dim dlg = OpenChild(Of BinaryEditor.Dialog3)(main, main.GenerateHeaderToolStripMenuItem)
                 dlg.TextBox1.Text = "0"
                 dlg.TextBox2.Text = "0.5"
                 dlg.NumericUpDown1.Value = 3
                 dlg.NumericUpDown2.Value = 1
                 dlg.OK_Button.PerformClick()
                 ' Start 0, step 0.5 and three values shown with one decimal give 0.0, 0.5 and
                 ' 1.0.
                 Assert.Equal("0.0,0.5,1.0", dlg.TextBox3.Text)
                 dlg.Dispose() : main.Dispose()
             End Sub)
    End Sub

    <Fact>
    Public Sub TableViewer_ShowsBytesFromClickedPosition()
        OnUi(Sub()
                 ' From position 4 the bytes are 01 2C FF FF 09.
                 BinaryEditor.Module1.BinaryFile = New Byte() {0, 1, 2, 3, &H1, &H2C, &HFF, &HFF, 9}
                 BinaryEditor.Module1.Binary_Loaded = True
                 BinaryEditor.Module1.CurrentGridPosition = 4
                 Dim main As New BinaryEditor.MDIParent1
                 Dim viewer = OpenChild(Of BinaryEditor.Form2)(main, main.TableViewerToolStripMenuItem)
                 Assert.Equal("4", viewer.TextBox1.Text)
                 viewer.NumericUpDown1.Value = 1
                 viewer.NumericUpDown2.Value = 3
                 viewer.NumericUpDown3.Value = 2
                 viewer.CheckBox1.Checked = True
                 ' 012C = 300, FFFF = -1 with negatives allowed, and the last byte is cut off.
                 Assert.Equal("300", viewer.DataGridView1.Rows(0).Cells(0).Value)
                 Assert.Equal("-1", viewer.DataGridView1.Rows(1).Cells(0).Value)
                 ' A third value would need bytes 8 and 9, but the array ends at byte 8, so that
                 ' cell stays empty.
                 Assert.Null(viewer.DataGridView1.Rows(2).Cells(0).Value)
                 viewer.Dispose() : main.Dispose()
             End Sub)
    End Sub

    <Fact>
    Public Sub Options_FactorListAddEditAndCancel()
        OnUi(Sub()
                 Dim d As New BinaryEditor.diaOptions
                 d.Show()
                 Dim before As Integer = d.ListBox1.Items.Count
                 WhileOpen(Of BinaryEditor.frmEditMultiplier)(Sub(f)
                                                                  f.TextBox1.Text = "0.5"
                                                                  f.OK_Button.PerformClick()
                                                              End Sub, AddressOf d.Button3.PerformClick)
                 ' Selecting 0.5 makes the double click below edit that entry.
                 d.ListBox1.SelectedItem = "0.5"
                 Dim shown As String = ""
                 WhileOpen(Of BinaryEditor.frmEditMultiplier)(Sub(f)
                                                                  shown = f.TextBox1.Text
                                                                  f.TextBox1.Text = "0.75"
                                                                  f.OK_Button.PerformClick()
                                                              End Sub, Sub() GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(d.ListBox1, {EventArgs.Empty}))
                 ' The edit box opens with the selected factor, because its Load puts sFactor into
                 ' TextBox1.
                 Assert.Equal("0.5", shown)
                 WhileOpen(Of BinaryEditor.frmEditMultiplier)(Sub(f)
                                                                  f.TextBox1.Text = "9"
                                                                  ' Cancel makes sFactor "0" when the box closes, so
                                                                  ' nothing is added.
                                                                  f.Cancel_Button.PerformClick()
                                                              End Sub, AddressOf d.Button3.PerformClick)
                 ' Text with no number counts as nothing entered.
                 WhileOpen(Of BinaryEditor.frmEditMultiplier)(Sub(f)
                                                                  f.TextBox1.Text = "abc"
                                                                  f.OK_Button.PerformClick()
                                                              End Sub, AddressOf d.Button3.PerformClick)
                 ' Adding 0.5 is the only new entry; editing it to 0.75 replaces it, and the
                 ' cancelled and "abc" entries add nothing.
                 Assert.Equal(before + 1, d.ListBox1.Items.Count)
                 Assert.Contains("0.75", d.ListBox1.Items.Cast(Of String))
                 d.Dispose()
             End Sub)
    End Sub

    <Fact>
    Public Sub SaveTable_DuplicateNameAsksForANewName()
        OnUi(Sub()
                 NewDatabase()
                 ' A definition named "Spark Table" already exists, so saving a new table under
                 ' that name hits a duplicate.
                 AddDefinition("Spark Table")
                 Dim v As New BinaryEditor.frmBinaryViewer
                 v.Show()
                 ' Set when a binary is loaded.
                 GetType(BinaryEditor.frmBinaryViewer).GetField("Current_MAP_Number", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(v, "1")
                 v.TabControl1.SelectedTab = v.TabPage3
                 v.Button2.PerformClick()
                 v.TextBox1.Text = "01000" : v.TextBox3.Text = "1" : v.TextBox4.Text = "1" : v.TextBox6.Text = "1" : v.TextBox7.Text = "1"
                 v.TextBox5.Text = "Spark Table"
                 Dim shown As String = ""
                 ' Every open form is checked: message boxes are answered Yes, and
                 ' frmEditMultiplier, used here as a name prompt, is given a new name.
                 WhileOpen(Of Form)(Sub(f)
                                        AnswerMessageBox(f, "Yes")
                                        If TypeOf f Is BinaryEditor.frmEditMultiplier Then
                                            Dim e = DirectCast(f, BinaryEditor.frmEditMultiplier)
                                            shown = e.TextBox1.Text
                                            e.TextBox1.Text = "Spark Table 2"
                                            e.OK_Button.PerformClick()
                                        End If
                                    End Sub, AddressOf v.Button2.PerformClick)
                 ' The prompt opens with the name already taken.
                 Assert.Equal("Spark Table", shown)
                 ' Exactly one row carries the new name.
                 Assert.Equal(1, BinaryEditor.mDatabase.dsTableData.Tables(0).Select("TableName = 'Spark Table 2'").Length)
                 v.Dispose()
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateDataset_MoreThan50ChangesShowsProgress()
        OnUi(Sub()
                 Dim Db As String = NewDatabase()
                 ' With 51 rows the change count is one past 50.
                 For i As Integer = 1 To 51
                     AddDefinition("T" & i.ToString)
                 Next
                 ' A row that cannot be saved brings up an error box, which holds the save at
                 ' its last row while the progress window is looked at.
                 BinaryEditor.mDatabase.dsTableData.Tables(0).Rows(50)("Factor") = DBNull.Value
                 Dim progress As String = ""
                 WhileOpen(Of Form)(Sub(f)
                                        ' The label is read on every tick, so progress holds the
                                        ' last text shown before the error box is answered.
                                        If TypeOf f Is BinaryEditor.ProgressDialog Then progress = DirectCast(f, BinaryEditor.ProgressDialog).Label1.Text
                                        AnswerMessageBox(f, "OK")
                                    End Sub, Sub() BinaryEditor.mDatabase.UpdateDataset(BinaryEditor.mDatabase.dsTableData, Db))
                 Assert.Equal("50 of 51", progress)
                 ' Only 50 rows reach the file, because the row with a null Factor is not saved.
                 Assert.Equal("50", Sql(Db, "select count(*) from TableData"))
             End Sub)
    End Sub

End Class
