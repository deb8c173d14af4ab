' Stands in for JRO.JetEngine (Microsoft Jet and Replication Objects), with which Veri_bankasi
' compacts the Access data bank. Compacting here copies the file named by "Data Source=" in the
' first connection string to the one named in the second.
Namespace JRO

    Public Class JetEngine
        Public Sub CompactDatabase(ByVal SourceConnection As String, ByVal Destconnection As String)
            System.IO.File.Copy(DataSource(SourceConnection), DataSource(Destconnection))
        End Sub

        Private Shared Function DataSource(ByVal connection As String) As String
            For Each part As String In connection.Split(";"c)
                If part.Trim().StartsWith("Data Source=", StringComparison.OrdinalIgnoreCase) Then Return part.Trim().Substring(12)
            Next
            Return Nothing
        End Function
    End Class

End Namespace
