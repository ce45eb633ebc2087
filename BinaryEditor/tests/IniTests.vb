' INI jobs: options.ini beside the program (here the test host's folder) and calibration files,
' through readINI and the kernel32 stand-in (stubs/kernel32.c). Load_Defaults sets DatabaseLocation.
<Collection("DatabaseLocation")>
Public Class IniTests

    Private Shared ReadOnly Options As String = Application.StartupPath & "/options.ini"

    ' Tools > Options on a first run: OK writes the dialog to options.ini, Load_Defaults reads it
    ' back, and the dialog shows it when opened again.
    <Fact>
    Public Sub OptionsDialog_OkSavesWhatLoadDefaultsAndTheNextDialogRead()
        Dim Db As String = Path.GetTempFileName
        File.Delete(Options)
        Try
            Dim d As New BinaryEditor.diaOptions
            d.Show()
            d.TextBox1.Text = "/tmp/bins"
            d.TextBox4.Text = Db
            Answering(AddressOf d.Button4.PerformClick, "Cancel") ' browsing, then cancelled
            Assert.Equal(Db, d.TextBox4.Text)
            d.RadioButton2.Checked = True
            d.OK_Button.PerformClick()

            BinaryEditor.Module1.Default_Binary_Path = ""
            BinaryEditor.Module1.Load_Defaults()
            Assert.Equal("/tmp/bins", BinaryEditor.Module1.Default_Binary_Path)
            Assert.Equal("StartPosition", BinaryEditor.mDatabase.SortTablesBy)
            Assert.Equal(Db, BinaryEditor.mDatabase.DatabaseLocation)

            d = New BinaryEditor.diaOptions
            d.Show()
            Assert.Equal("/tmp/bins", d.TextBox1.Text)
            Assert.True(d.RadioButton2.Checked)
            Assert.Equal(Db, d.TextBox4.Text)
            d.Close()

            ' A location gone since is replaced by the program's own TTDB.mdb, with one box, once.
            File.Move(Db, Application.StartupPath & "/TTDB.mdb")
            Assert.Equal("Database Error", Answering(AddressOf BinaryEditor.Module1.Load_Defaults, "OK"))
            Assert.Equal("", Answering(AddressOf BinaryEditor.Module1.Load_Defaults))

            ' A file of the older layout, with database settings under [Paths] and a factor key left
            ' past FactorCount.
            File.Delete(Options)
            readINI.ReadINI.writeINI(Options, "Paths", "UseDatabaseWhenAvailable", "True")
            readINI.ReadINI.writeINI(Options, "FactorList", "FactorCount", "1")
            readINI.ReadINI.writeINI(Options, "FactorList", "1", "2.5")
            readINI.ReadINI.writeINI(Options, "FactorList", "2", "7")
            d = New BinaryEditor.diaOptions
            d.Show()
            Assert.True(d.CheckBox2.Checked)
            Assert.Equal({"2.5"}, d.ListBox1.Items.Cast(Of String))
            d.Close()
        Finally
            File.Delete(Options)
            File.Delete(Db)
            File.Delete(Application.StartupPath & "/TTDB.mdb")
        End Try
    End Sub

    ' A calibration file from Windows ('\' in its path, CRLF, a comment, blanks around '='):
    ' names match in any case, the default comes only for a missing key or section, a write
    ' replaces the value in place and keeps every other line, and a read is cut to the buffer.
    <Fact>
    Public Sub CalibrationIni_ReadsDefaultsAndReplacesInPlace()
        Dim Cal As String = Path.GetTempPath.TrimEnd("/"c) & "\" & Guid.NewGuid.ToString & ".ini"
        Dim OnDisk As String = Cal.Replace("\", "/")
        File.WriteAllText(OnDisk, "; made on Windows" & vbCrLf & "[Main]" & vbCrLf & "OSID = 12593358 " & vbCrLf & vbCrLf & "[1]" & vbCrLf & "Table_Name=Spark" & vbCrLf)
        Try
            Assert.Equal("12593358", readINI.ReadINI.sGetINI(Cal, "main", "osid", "0"))
            Assert.Equal("0", readINI.ReadINI.sGetINI(Cal, "Main", "Table_Count", "0"))
            Assert.Equal("0", readINI.ReadINI.sGetINI(Cal, "2", "Table_Name", "0"))

            readINI.ReadINI.writeINI(Cal, "MAIN", "OSID", "9352297")
            readINI.ReadINI.writeINI(Cal, "Main", "Table_Count", "1")
            readINI.ReadINI.writeINI(Cal, "1", "Units", "")
            readINI.ReadINI.writeINI(Cal, "2", "Table_Name", "Fuel")
            Assert.Equal("9352297", readINI.ReadINI.sGetINI(Cal, "Main", "OSID", "0"))
            Assert.Equal("", readINI.ReadINI.sGetINI(Cal, "1", "Units", "0"))
            Assert.Equal("; made on Windows|[Main]|OSID = 9352297 |Table_Count=1||[1]|Table_Name=Spark|Units=|[2]|Table_Name=Fuel|",
                         File.ReadAllText(OnDisk).Replace(vbCrLf, "|"))

            readINI.ReadINI.writeINI(Cal, "1", "Column_Headers", New String("9"c, 300))
            Assert.Equal(254, readINI.ReadINI.sGetINI(Cal, "1", "Column_Headers", "").Length)
        Finally
            File.Delete(OnDisk)
        End Try
    End Sub

    ' Tools > Binary Calculator: Hex divides the value by each factor of options.ini's
    ' [FactorList], Dec multiplies the hex value by them; an entry of 0 is no factor, and with no
    ' factors both give nothing.
    <Fact>
    Public Sub BinaryCalculator_ConvertsWithTheFactorList()
        File.Delete(Options)
        Try
            readINI.ReadINI.writeINI(BinaryEditor.Module1.OptionsPath, "FactorList", "FactorCount", "0")
            Dim None As New BinaryEditor.diaBinaryCalc
            None.Show()
            None.TextBox1.Text = "1000"
            None.Button2.PerformClick()
            None.Button3.PerformClick()
            Assert.Empty(None.CheckedListBox1.Items)
            None.Close()

            readINI.ReadINI.writeINI(BinaryEditor.Module1.OptionsPath, "FactorList", "FactorCount", "3")
            readINI.ReadINI.writeINI(BinaryEditor.Module1.OptionsPath, "FactorList", "1", "2.5")
            readINI.ReadINI.writeINI(BinaryEditor.Module1.OptionsPath, "FactorList", "2", "0")
            readINI.ReadINI.writeINI(BinaryEditor.Module1.OptionsPath, "FactorList", "3", "1")
            Dim c As New BinaryEditor.diaBinaryCalc
            c.Show()
            c.TextBox1.Text = "1000"
            c.Button2.PerformClick()
            Assert.Equal({"0190", "03E8"}, c.CheckedListBox1.Items.Cast(Of String))
            c.TextBox1.Text = "190"
            c.Button3.PerformClick()
            Assert.Equal({"1000", "400"}, c.CheckedListBox1.Items.Cast(Of String))
            c.Close()
        Finally
            File.Delete(Options)
        End Try
    End Sub

End Class
