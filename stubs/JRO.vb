' Stands in for JRO.JetEngine (Jet and Replication Objects), made by CreateObject("JRO.JetEngine"):
' CompactDatabase writes a compacted copy of the source database to the destination, both given
' as Jet connection strings, with SQLite's VACUUM INTO.
Imports System.Data.OleDb
Imports System.Runtime.InteropServices

Namespace Global.JRO

    <ProgId("JRO.JetEngine")>
    Public Class JetEngine
        Public Sub CompactDatabase(ByVal SourceConnection As String, ByVal Destconnection As String)
            Dim source As New OleDbConnection(SourceConnection)
            source.Open()
            Try
                Dim cmd As New OleDbCommand("vacuum into ?", source)
                cmd.Parameters.AddWithValue("Destconnection", OleDbConnection.DataSource(Destconnection))
                cmd.ExecuteNonQuery()
            Finally
                source.Close()
            End Try
        End Sub
    End Class

End Namespace
