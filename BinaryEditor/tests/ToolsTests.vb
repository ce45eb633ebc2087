<Collection("DatabaseLocation")>
Public Class ToolsTests
    ' Tools > Get OSID reads the OSID from the last bytes of the file on disk: the three bytes
    ' before the last five when the file ends in FFFF or 0000, else the three before the last three.
    <Fact>
    Public Sub GetOsidReadsTheGroupThatTheLastTwoBytesChoose()
        Dim path As String = IO.Path.GetTempFileName()
        Dim bytes(63) As Byte
        bytes(57) = &H8E : bytes(58) = &HB4 : bytes(59) = &H69
        bytes(62) = &HFF : bytes(63) = &HFF
        File.WriteAllBytes(path, bytes)
        Assert.Equal("9352297", Module1.Get_File_OSID(path))
        Assert.Equal("56", Module1.Get_File_OSID(path, True))

        bytes(59) = &H1 : bytes(60) = &H2 : bytes(61) = &H3 : bytes(62) = &H4 : bytes(63) = &H5
        File.WriteAllBytes(path, bytes)
        Assert.Equal((&H10203).ToString, Module1.Get_File_OSID(path))
        File.Delete(path)
    End Sub

    ' Compare Binary Files asks for no report when the second binary is not chosen.
    <Fact>
    Public Sub CompareBinaries_StopsWhenTheSecondFileIsCancelled()
        Dim path As String = IO.Path.GetTempFileName()
        File.WriteAllBytes(path, {0, &H8E, &HB6, &H69, 0, 0, &HFF, &HFF}) ' OSID 9352809, of MAP 99
        Assert.Equal("Open|Open|Missing Calibration File", Answering(Sub() BinaryCompare.CompareBinaries(False), path, "Cancel", "OK"))
        File.Delete(path)
    End Sub
End Class
