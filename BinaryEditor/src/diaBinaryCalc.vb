Public Class diaBinaryCalc
    Dim FactorList(25) As Single

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub diaBinaryCalc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim I As Integer

        ComboBox1.Items.Clear()
        For I = 1 To 15
            ComboBox1.Items.Add(I.ToString)
        Next I
        ' Items run from 1 to 15, so index 0 means one repetition.
        ComboBox1.SelectedIndex = 0


        '////////// Getting Factor List and Building FactorList()
        Dim FactorCount As Integer
        Dim TempFact As Single


        ' With a count of 0 the loop below never runs and the factor list stays empty.
        FactorCount = CType(readINI.ReadINI.sGetINI(OptionsPath, "FactorList", "FactorCount", 0), Integer)

        FactorList.Initialize()

        CheckedListBox2.Items.Clear()
        For I = 1 To FactorCount
            TempFact = CType(readINI.ReadINI.sGetINI(OptionsPath, "FactorList", I.ToString, 0), Single)
            ' An entry that reads as 0 adds no list row and takes no slot, so slot N is list row N - 1.
            If TempFact = 0 Then
                'do nothing
            Else
                FactorList(CheckedListBox2.Items.Count + 1) = TempFact
                CheckedListBox2.Items.Add(TempFact)

            End If

        Next I
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click 'Convert to hex
        Dim Bits2 As Boolean = False
        If RadioButton1.Checked Then Bits2 = True

        Dim I As Integer
        Dim FactorCount As Integer
        Dim Value As Single

        Dim Data As Single

        Dim TempNum As Single

        ' One result per listed factor.
        FactorCount = CheckedListBox2.Items.Count

        'Get Value to Change to Hex
        Value = Val(TextBox1.Text)


        Dim CurrLevel As Integer = 0

        CheckedListBox1.Items.Clear()

        '/////////// Doing the Conversion
        For I = 1 To FactorCount

            ' The last checked factor wins. With none checked, CurrLevel stays 0, the first row.
            If CheckedListBox2.GetItemCheckState(I - 1) = CheckState.Checked Then
                CurrLevel = I - 1
            End If

            'current conversion factor
            Data = FactorList(I)

            '////// Conversion Happens Here... Take Value and Divide it by the Conversion Factor
            TempNum = Value / Data


            '////// convert now to Hex and add to the CheckedListBox
            Dim tmp As String
            ' Hex rounds the quotient to a whole number. For example, 1000 / 2.5 = 400 gives
            ' "190", which is padded to "0190".
            tmp = Hex(TempNum)

            ' Results are padded to four digits. Longer results are kept as they are.
            Select Case tmp.Length
                Case 1 : tmp = "000" & tmp
                Case 2 : tmp = "00" & tmp
                Case 3 : tmp = "0" & tmp
                Case Else ' do nothing
            End Select


            ' Result row I - 1 lines up with factor row I - 1.
            CheckedListBox1.Items.Add(tmp)
        Next I


        ' Selecting all the text lets the next entry replace it. Enter triggers this button again.
        TextBox1.Focus()
        TextBox1.SelectionStart = 0
        TextBox1.SelectionLength = TextBox1.Text.Length

        If CheckedListBox1.Items.Count > 0 Then CheckedListBox1.SetSelected(CurrLevel, True)


    End Sub

    Private Sub CheckedListBox2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckedListBox2.MouseUp

        ' Shows the clicked factor.
        TextBox3.Text = CStr(CheckedListBox2.SelectedItem)

        ' The rows are synced only when every factor row has a matching result row.
        If CheckedListBox1.Items.Count < CheckedListBox2.Items.Count Then
        Else
            CheckedListBox1.SelectedIndex = CheckedListBox2.SelectedIndex
        End If
    End Sub

    Private Sub CheckedListBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckedListBox2.SelectedIndexChanged

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        'this converts FROM Hex to Base 10

        'get current factor list here
        Dim FactorCount As Integer
        FactorCount = CheckedListBox2.Items.Count

        Dim Data As Single


        Dim ValueW As Single
        Dim TempNum As Single

        Dim CurrLevel As Integer = 0

        CheckedListBox1.Items.Clear()
        '//////////// Convert Hex Values to Base 10
        Dim Needed As Integer

        'lacking wont work with hex conversions
        Dim Valuesss As String
        Valuesss = TextBox1.Text
        Select Case Valuesss.Length
            Case 1 : Valuesss = "000" & Valuesss
            Case 2 : Valuesss = "00" & Valuesss
            Case 3 : Valuesss = "0" & Valuesss
            Case Else ' do nothing
        End Select

        Try
            ' For example, "1F4" parses to 500. Text that is not hex ends the method with the
            ' result list already cleared.
            ValueW = Convert.ToInt32(Valuesss, 16)
        Catch ex As Exception
            MessageBox.Show("An error occured converting " & Valuesss & " to Hexidecimal" & vbCrLf & vbCrLf & ex.Message, "Conversion Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TextBox1.Focus()
            TextBox1.SelectionStart = 0
            TextBox1.SelectionLength = TextBox1.Text.Length
            Exit Sub
        End Try

        '//////////// Multiply Hex Values with Conversion Factor
        For Needed = 1 To FactorCount

            'are we currently selected?
            If CheckedListBox2.GetItemCheckState(Needed - 1) = CheckState.Checked Then
                CurrLevel = Needed - 1
            End If


            Data = FactorList(Needed)

            ' For example, 0x0190 = 400, and 400 * 2.5 gives 1000.
            TempNum = ValueW * Data


            'add to listbox
            CheckedListBox1.Items.Add(TempNum.ToString)
        Next Needed



        TextBox1.Focus()
        TextBox1.SelectionStart = 0
        TextBox1.SelectionLength = TextBox1.Text.Length

        'Select which one is needed
        If CheckedListBox1.Items.Count > 0 Then CheckedListBox1.SetSelected(CurrLevel, True)

    End Sub

    Private Sub CheckedListBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckedListBox1.MouseUp

        ' Selects the factor row with the same index as the clicked result.
        CheckedListBox2.SelectedIndex = CheckedListBox1.SelectedIndex

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Check if items are present.
        If CheckedListBox1.Items.Count < 1 Then Exit Sub

        'Search Code here...
        Dim I As Integer
        Dim FindString As String = ""
        ' With no selection, the first result is searched.
        If CheckedListBox1.SelectedIndex < 0 Then CheckedListBox1.SelectedIndex = 0
        Dim FindCode As String = CheckedListBox1.Items.Item(CheckedListBox1.SelectedIndex).ToString

        ' For example, "0190" with 3 repetitions gives "019001900190".
        For I = 1 To (ComboBox1.SelectedIndex + 1)

            FindString = FindString & FindCode

        Next I

        '////// Search the open file for the repeated code
        frmBinaryViewer.Perform_Search(FindString)

        ' Shown once Perform_Search returns.
        MsgBox("Finished Searching...")
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

End Class
