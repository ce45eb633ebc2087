' Stand-in for the COM class JRO.JetEngine (Jet and Replication Objects), which compacts an
' Access/Jet database. Here the database is a SQLite file (see OleDb.vb): CompactDatabase takes
' the two Jet connection strings and writes a compacted copy of the source file to the
' destination file with VACUUM INTO.
Namespace Global.JRO

    <Runtime.InteropServices.ProgId("JRO.JetEngine")> _
    Public Class JetEngine

        Public Sub CompactDatabase(ByVal SourceConnection As String, ByVal Destconnection As String)
            Dim cn As New OleDb.OleDbConnection(SourceConnection)
            cn.Open()
            Try
                Dim cmd As New OleDb.OleDbCommand("VACUUM INTO ?", cn)
                cmd.Parameters.AddWithValue("Destination", New OleDb.OleDbConnection(Destconnection).DataSource)
                cmd.ExecuteNonQuery()
            Finally
                cn.Close()
            End Try
        End Sub
    End Class

End Namespace
