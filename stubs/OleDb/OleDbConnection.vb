' Stand-in for System.Data.OleDb with the Microsoft Jet 4.0 provider (Mono's own OleDb throws
' NotImplementedException). The files the connection strings name are SQLite databases (schema in
' ZalvoNia/src/Database), reached through Mono.Data.Sqlite; the Jet behaviour the programs rely
' on is kept here. Only the members the programs call. Compiled into ZalvoNia2 and CustomRpt1.
Imports System.IO
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Private ReadOnly m_sConnectionString As String
        Private m_oDb As SqliteConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            m_sConnectionString = connectionString
        End Sub

        ''' <summary>The Data Source of a "Provider=...;Data Source=path[;...]" string.</summary>
        Friend Shared Function DataSource(ByVal sConnectionString As String) As String
            For Each sPart As String In sConnectionString.Split(";"c)
                Dim nEq As Integer = sPart.IndexOf("="c)
                If nEq > 0 AndAlso sPart.Substring(0, nEq).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                    Return sPart.Substring(nEq + 1).Trim()
                End If
            Next
            Return ""
        End Function

        ''' <summary>
        ''' The programs build paths with "\"; MONO_IOMAP maps them for System.IO, but SQLite opens
        ''' files itself, so they are mapped here the same way.
        ''' </summary>
        Friend Shared Function LocalPath(ByVal sPath As String) As String
            Return sPath.Replace("\"c, "/"c)
        End Function

        ''' <summary>Jet opens only an existing file and never creates one.</summary>
        Friend Shared Sub CheckExists(ByVal sPath As String)
            If Not File.Exists(LocalPath(sPath)) Then
                Throw New OleDbException("Could not find file '" & sPath & "'.", OleDbException.E_FAIL)
            End If
        End Sub

        Public Sub Open()
            If m_oDb IsNot Nothing Then Throw New InvalidOperationException("The connection was not closed.")
            Dim sPath As String = DataSource(m_sConnectionString)
            CheckExists(sPath)
            Dim oBuilder As New SqliteConnectionStringBuilder With {.DataSource = LocalPath(sPath), .FailIfMissing = True}
            m_oDb = New SqliteConnection(oBuilder.ToString())
            Try
                m_oDb.Open()
            Catch ex As SqliteException
                m_oDb = Nothing
                Throw OleDbException.FromEngine(ex)
            End Try
        End Sub

        ''' <summary>Harmless on a connection that was never opened or is already closed.</summary>
        Public Sub Close()
            If m_oDb IsNot Nothing Then m_oDb.Dispose()
            m_oDb = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        Public Function CreateCommand() As OleDbCommand
            Return New OleDbCommand(Nothing, Me)
        End Function

        Friend Function Engine() As SqliteConnection
            If m_oDb Is Nothing Then Throw New InvalidOperationException("The connection is not open.")
            Return m_oDb
        End Function

        ''' <summary>
        ''' Columns only, restricted by table name (the third restriction); a missing table gives an
        ''' empty table.
        ''' </summary>
        Public Function GetOleDbSchemaTable(ByVal schema As Guid, ByVal restrictions As Object()) As DataTable
            If schema <> OleDbSchemaGuid.Columns Then Throw New ArgumentException("Only OleDbSchemaGuid.Columns is supported.", "schema")
            Dim oTable As New DataTable("Columns")
            oTable.Columns.Add("TABLE_NAME")
            oTable.Columns.Add("COLUMN_NAME")
            Try
                Using oCmd As New SqliteCommand("select name from pragma_table_info(@t)", Engine())
                    oCmd.Parameters.AddWithValue("@t", restrictions(2))
                    Using oReader As SqliteDataReader = oCmd.ExecuteReader()
                        While oReader.Read()
                            oTable.Rows.Add(restrictions(2), oReader.GetString(0))
                        End While
                    End Using
                End Using
            Catch ex As SqliteException
                Throw OleDbException.FromEngine(ex)
            End Try
            Return oTable
        End Function
    End Class

    Public NotInheritable Class OleDbSchemaGuid
        Public Shared ReadOnly Columns As New Guid("c8b52214-5cf3-11ce-ade5-00aa0044773d")
    End Class

    ''' <summary>The engine's errors, as Jet reports them: Message and an HRESULT in ErrorCode.</summary>
    Public Class OleDbException
        Inherits Runtime.InteropServices.ExternalException

        Friend Const E_FAIL As Integer = &H80004005
        ''' <summary>Jet's "No value given for one or more required parameters", also its answer to an unknown column.</summary>
        Friend Const E_NOVALUE As Integer = &H80040E10

        Friend Sub New(ByVal message As String, ByVal errorCode As Integer)
            MyBase.New(message, errorCode)
        End Sub

        Friend Shared Function FromEngine(ByVal ex As SqliteException) As OleDbException
            Dim sMessage As String = ex.Message.Replace("SQLite error", "").Trim()
            Return New OleDbException(sMessage, If(sMessage.Contains("no such column"), E_NOVALUE, E_FAIL))
        End Function
    End Class

End Namespace
