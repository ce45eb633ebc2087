' Tests of the forms of issue 7, each through the menu or caller that opens it.
Public Class FormsTests

    ' Runs a UI job on its own STA thread, the way the program runs its forms.
    Private Shared Sub OnUi(ByVal job As Action)
        Dim failure As Exception = Nothing
        Dim t As New Threading.Thread(Sub()
                                          Try
                                              job()
                                          Catch ex As Exception
                                              failure = ex
                                          End Try
                                      End Sub)
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.Start()
        t.Join()
        If failure IsNot Nothing Then Throw New Exception(failure.ToString)
    End Sub

    ' Calls answer on every open form of type T while a modal box of the job runs.
    Private Shared Sub WhileOpen(Of T As Form)(ByVal answer As Action(Of T), ByVal job As Action)
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                    If TypeOf f Is T AndAlso f.Visible Then answer(DirectCast(f, T))
                                Next
                            End Sub
        tm.Start()
        Try
            job()
        Finally
            tm.Dispose()
        End Try
    End Sub

    ' Opens the MDI child that a menu item of an unshown main window creates, in a shown host.
    Private Shared Function OpenChild(Of T As Form)(ByVal main As BinaryEditor.MDIParent1, ByVal item As ToolStripMenuItem) As T
        item.PerformClick()
        Dim child As T = main.MdiChildren.OfType(Of T).Single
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
                 Assert.Equal("0.0,0.5,1.0", dlg.TextBox3.Text)
                 dlg.Dispose() : main.Dispose()
             End Sub)
    End Sub

    <Fact>
    Public Sub TableViewer_ShowsBytesFromClickedPosition()
        OnUi(Sub()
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
                 Assert.Null(viewer.DataGridView1.Rows(2).Cells(0).Value)
                 viewer.Dispose() : main.Dispose()
             End Sub)
    End Sub

End Class
