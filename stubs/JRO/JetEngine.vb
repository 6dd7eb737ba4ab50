' Stand-in for the JRO.JetEngine COM class (Jet Replication Objects), which the main program creates
' by its ProgID to compact the primary database. The databases are SQLite files (see
' stubs/OleDb), so the compact is SQLite's VACUUM INTO. Only the member the program calls.
Imports System.IO
Imports System.Runtime.InteropServices
Imports Mono.Data.Sqlite

Namespace JRO

    <ProgId("JRO.JetEngine")>
    Public Class JetEngine

        ''' <summary>
        ''' Writes a compacted copy of the source database to the destination. Both arguments are
        ''' Jet connection strings ("Provider=...;Data Source=path[;...]"); the destination must
        ''' not exist yet, and gets the source's permissions.
        ''' </summary>
        Public Sub CompactDatabase(ByVal SourceConnection As String, ByVal Destconnection As String)
            Dim sSource As String = DataSource(SourceConnection)
            Dim sDestination As String = DataSource(Destconnection)
            If Not File.Exists(sSource) Then Throw New FileNotFoundException("Could not find file '" & sSource & "'.", sSource)
            If File.Exists(sDestination) Then Throw New IOException("Database '" & sDestination & "' already exists.")
            Using oDb As New SqliteConnection(New SqliteConnectionStringBuilder With {.DataSource = sSource, .FailIfMissing = True}.ToString())
                oDb.Open()
                Using oCmd As New SqliteCommand("vacuum into @f", oDb)
                    oCmd.Parameters.AddWithValue("@f", sDestination)
                    oCmd.ExecuteNonQuery()
                End Using
            End Using
            ' The compacted copy keeps the source file's permissions (SQLite made it under the umask).
            Dim oCopy As New Mono.Unix.UnixFileInfo(sDestination)
            oCopy.FileAccessPermissions = New Mono.Unix.UnixFileInfo(sSource).FileAccessPermissions
        End Sub

        ' The Data Source of a connection string, with "\" mapped to "/" as MONO_IOMAP would.
        Private Shared Function DataSource(ByVal sConnectionString As String) As String
            For Each sPart As String In sConnectionString.Split(";"c)
                Dim nEq As Integer = sPart.IndexOf("="c)
                If nEq > 0 AndAlso sPart.Substring(0, nEq).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                    Return sPart.Substring(nEq + 1).Trim().Replace("\"c, "/"c)
                End If
            Next
            Return ""
        End Function
    End Class

End Namespace
