''' <summary>
''' The tests' SQLite files, made from the shipped schemas and read with the sqlite3 shell, and the
''' answering of the modal boxes that a job opens.
''' </summary>
Public Module TestDatabase

    ''' <summary>The path of a shipped schema, e.g. "TTDB.sql".</summary>
    Public Function Schema(ByVal name As String) As String
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../src/Schema/" & name)
    End Function

    ''' <summary>A new main database in the temp folder, from Schema/TTDB.sql.</summary>
    Public Function NewDatabase() As String
        Dim Db As String = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString & ".mdb")
        Sql(Db, ".read " & Schema("TTDB.sql"))
        Return Db
    End Function

    ''' <summary>Runs SQL in the sqlite3 shell on a database file and returns what it prints.</summary>
    Public Function Sql(ByVal db As String, ByVal text As String) As String
        Dim p As Process = Process.Start(New ProcessStartInfo("sqlite3", db & " """ & text & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim Result As String = p.StandardOutput.ReadToEnd.Trim
        p.WaitForExit()
        Return Result
    End Function

    ''' <summary>
    ''' Runs a job while the modal boxes it opens are answered in turn: a path fills a file dialog,
    ''' "=text" fills an input box, an Action gets the form, other text names the button to press.
    ''' Returns the captions of the boxes, joined by "|"; every answer must be used, and no other box
    ''' may come up.
    ''' </summary>
    Public Function Answering(ByVal job As Action, ByVal ParamArray answers() As Object) As String
        Dim Left As New Queue(Of Object)(answers), Seen As New List(Of Form), Captions As New List(Of String), Unexpected As New List(Of String)
        ' Mono's file dialog opens on the Desktop and takes a typed path only where that folder is real.
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
        Dim Tick As EventHandler = Sub()
                                       For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso x.Visible AndAlso Not Seen.Contains(x)).ToArray
                                           Seen.Add(f)
                                           Captions.Add(f.Text)
                                           If Left.Count = 0 Then Unexpected.Add(f.Text)
                                           Dim a As Object = If(Left.Count > 0, Left.Dequeue, "Cancel"), Form As Form = f
                                           ' A dialog shown again, as a file dialog is, is answered again.
                                           AddHandler f.VisibleChanged, Sub() If Not Form.Visible Then Seen.Remove(Form)
                                           ' Answered after this tick, so that a box the answer opens gets its own.
                                           f.BeginInvoke(Sub() Answer(Form, a))
                                       Next
                                   End Sub
        Using Timer As New Timer With {.Interval = 50}
            AddHandler Timer.Tick, Tick
            Timer.Start()
            job()
        End Using
        Assert.Empty(Left)
        Assert.Empty(Unexpected)
        Return String.Join("|", Captions)
    End Function

    Private Sub Answer(ByVal f As Form, ByVal a As Object)
        Dim Controls As List(Of Control) = AllControls(f)
        If TypeOf a Is Action(Of Form) Then
            CType(a, Action(Of Form))(f)
            Return
        ElseIf CStr(a).StartsWith("/") Or CStr(a).StartsWith("=") Then
            Dim Box As Control = If(CStr(a).StartsWith("/"), Controls.OfType(Of ComboBox).FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown), Controls.OfType(Of TextBox).FirstOrDefault)
            If Box IsNot Nothing Then Box.Text = CStr(a).TrimStart("="c)
            a = If(CStr(a).StartsWith("="), "OK", If(Controls.OfType(Of Button).Any(Function(b) b.Text = "Open"), "Open", "Save"))
        End If
        Dim Button As Button = Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text.Replace("&", "") = CStr(a))
        If Button Is Nothing Then f.Close() Else Button.PerformClick()
    End Sub

    Private Function AllControls(ByVal c As Control) As List(Of Control)
        Dim Result As New List(Of Control)
        For Each k As Control In c.Controls
            Result.Add(k)
            Result.AddRange(AllControls(k))
        Next
        Return Result
    End Function
End Module
