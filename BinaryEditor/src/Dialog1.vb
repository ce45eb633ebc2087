''' <summary>
''' Lets the user pick a PCM ID from the OSData table in the database at DHP_DB_Path and turns the
''' choice into Module1.CalNumber and VehicleInfo. On load, Get_Data(True) lists every intPCMID in
''' ComboBox1 and preselects the one equal to Retrieved_OSID. OK calls Get_Data(False) to read the
''' full row for the combo text. DHP_DB_Path and Retrieved_OSID must be set before the form is
''' shown.
''' </summary>
Public Class Dialog1

    Private txtDevIdList(25, 2) As String

    Public PCMID As Integer
    ''' <summary>
    ''' Compared by numeric value with each listed ID through Val, so "012" matches 12.
    ''' </summary>
    Public Retrieved_OSID As String
    Public DHP_DB_Path As String

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Get_Data(False)
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Dialog1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' No device is chosen until OK finds one, so a cancel leaves CalNumber at 0.
        Module1.CalNumber = 0
        Get_Data(True)

    End Sub

    ''' <summary>
    ''' fillbox True fills the combo, while False looks up the chosen ID; each call opens and closes
    ''' its own connection.
    ''' </summary>
    Private Sub Get_Data(ByVal fillbox As Boolean)
        Dim connetionString As String
        Dim connection As System.Data.OleDb.OleDbConnection
        Dim SQLstring As String

        connetionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DHP_DB_Path & ";"
        connection = New System.Data.OleDb.OleDbConnection(connetionString)
        connection.Open()

        If fillbox = True Then
            SQLstring = "Select intPCMID from OSData"
        Else
            SQLstring = "Select * from OSData where intPCMID = ?"
        End If

        Dim MyCommand As New System.Data.OleDb.OleDbCommand(SQLstring, connection)
        ' The combo text is passed as a parameter rather than concatenated into the SQL.
        If Not fillbox Then MyCommand.Parameters.AddWithValue("@intPCMID", ComboBox1.Text)
        Dim MyDataReader As System.Data.OleDb.OleDbDataReader = MyCommand.ExecuteReader()

        Dim counter As Integer
        Dim selectedindex As Integer = -1

        Do While MyDataReader.Read()
            'Add each returned PCM ID to the PCM box on the form
            If IsDBNull(MyDataReader.Item(0)) = False Then  'If returned value is not null, continue
                If fillbox = True Then
                    counter = counter + 1
                    Me.ComboBox1.Items.Add(MyDataReader.Item("intPCMID"))
                    ' counter counts the items added so far, so counter - 1 is this item's combo
                    ' index; if several IDs match, the last one wins.
                    If Val(Me.Retrieved_OSID) = Val(MyDataReader.Item("intPCMID")) Then
                        selectedindex = counter - 1
                    End If
                Else

                    ' If several rows share the ID, the values from the last row are kept.
                    Module1.CalNumber = Val(MyDataReader.Item("intDevID"))
                    VehicleInfo = GetYear(MyDataReader.Item("chrVinYear")) & " " & GetMake(MyDataReader.Item("strVinMake")) & " " & GetModel(MyDataReader.Item("strVinModel")) & " " & GetEngine(MyDataReader.Item("chrVinEngine"))

                End If

            End If
        Loop
        MyDataReader.Close()
        connection.Close()

        ' No index is selected when no listed ID matches Retrieved_OSID.
        If selectedindex >= 0 Then
            ComboBox1.SelectedIndex = selectedindex
        End If

    End Sub
  
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
    End Sub
End Class
