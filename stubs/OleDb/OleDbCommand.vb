' Stand-in for System.Data.OleDb's command with the Microsoft Jet 4.0 provider: the Jet SQL the
' programs send is run by SQLite (see OleDbConnection.vb). Only the members the programs call.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbCommand
        Public Property Connection As OleDbConnection
        Public Property CommandText As String
        ''' <summary>
        ''' Only kept. The stub runs CommandText as SQL whatever this is set to, unlike
        ''' System.Data.OleDb, where StoredProcedure and TableDirect change how the text is sent.
        ''' </summary>
        Public Property CommandType As CommandType = CommandType.Text
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        ' Quoted text and [names] are matched first so that nothing inside them is rewritten.
        Private Shared ReadOnly s_rxTokens As New Regex("'[^']*'|""[^""]*""|\[[^\]]*\]|\?|@@IDENTITY\b|\b(?:True|False)\b", RegexOptions.IgnoreCase)
        Private Const K_TABLE As String = "(\[[^\]]+\]|\w+)"
        Private Const K_FILE As String = "in\s+(?:'(?<f>[^']*)'|""(?<f>[^""]*)"")\s+"
        ' SELECT cols INTO t IN 'file' FROM s ...
        Private Shared ReadOnly s_rxSelectInto As New Regex("^\s*select\s+(?<c>.+?)\s+into\s+(?<t>" & K_TABLE & ")\s+" & K_FILE & "(?<r>from\s+(?<s>" & K_TABLE & ").*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        ' INSERT INTO t (cols) IN "file" SELECT ...
        Private Shared ReadOnly s_rxInsertIn As New Regex("^\s*insert\s+into\s+(?<t>" & K_TABLE & ")\s*(?<c>\([^)]*\))\s*" & K_FILE & "(?<r>select\b.*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        ' ALTER TABLE t ADD COLUMN c type
        Private Shared ReadOnly s_rxAddColumn As New Regex("^(?<a>\s*alter\s+table\s+\S+\s+add\s+column\s+\S+\s+)(?<y>.+?)\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Function ExecuteNonQuery() As Integer
            ' If no Connection was set, this line fails with a NullReferenceException.
            ' System.Data.OleDb instead throws InvalidOperationException, saying the Connection
            ' property has not been initialized.
            Dim oDb As SqliteConnection = Connection.Engine()
            Try
                Dim sSql As String = ToSqlite(CommandText)
                Dim m As Match = s_rxSelectInto.Match(sSql)
                If m.Success Then
                    ' The new table keeps the source table's declaration: column types, NOCASE
                    ' text and the autoincrementing ID.
                    Dim sDeclaration As String
                    Using oCmd As New SqliteCommand("select sql from main.sqlite_master where type='table' and name=@t collate nocase", oDb)
                        oCmd.Parameters.AddWithValue("@t", m.Groups("s").Value.Trim("["c, "]"c))
                        sDeclaration = TryCast(oCmd.ExecuteScalar(), String)
                    End Using
                    If sDeclaration Is Nothing Then Throw New OleDbException("no such table: " & m.Groups("s").Value, OleDbException.E_FAIL)
                    Return RunIn(oDb, m.Groups("f").Value,
                                 "create table jetin." & m.Groups("t").Value & " " & sDeclaration.Substring(sDeclaration.IndexOf("("c)),
                                 "insert into jetin." & m.Groups("t").Value & " select " & m.Groups("c").Value & " " & m.Groups("r").Value)
                End If
                m = s_rxInsertIn.Match(sSql)
                If m.Success Then
                    Return RunIn(oDb, m.Groups("f").Value, "insert into jetin." & m.Groups("t").Value & " " & m.Groups("c").Value & " " & m.Groups("r").Value)
                End If
                m = s_rxAddColumn.Match(sSql)
                If m.Success Then
                    ' Jet's Yes/No is never NULL and defaults to No; Jet compares text without case.
                    ' Memo is declared by its synonym LONGTEXT, which SQLite keeps as text ("0012").
                    Dim sType As String = m.Groups("y").Value
                    If Regex.IsMatch(sType, "^(logical|yesno|bit)$", RegexOptions.IgnoreCase) Then
                        sType = "YESNO NOT NULL DEFAULT 0"
                    ElseIf Regex.IsMatch(sType, "^memo$", RegexOptions.IgnoreCase) Then
                        sType = "LONGTEXT COLLATE NOCASE"
                    ElseIf Regex.IsMatch(sType, "^(text|varchar|char)\b", RegexOptions.IgnoreCase) Then
                        sType &= " COLLATE NOCASE"
                    End If
                    sSql = m.Groups("a").Value & sType
                End If
                Return Run(oDb, sSql)
            Catch ex As SqliteException
                Throw OleDbException.FromEngine(ex)
            End Try
        End Function

        ''' <summary>Runs the select into a DataTable, with values of the types Jet gave.</summary>
        Friend Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Dim oDb As SqliteConnection = Connection.Engine()
            Dim oTable As DataTable = If(dataSet.Tables.Contains(srcTable), dataSet.Tables(srcTable), dataSet.Tables.Add(srcTable))
            Dim nRows As Integer = 0
            Try
                Using oCmd As SqliteCommand = Prepare(oDb, ToSqlite(CommandText)), oReader As SqliteDataReader = oCmd.ExecuteReader()
                    Dim rgTypes(oReader.FieldCount - 1) As Type
                    For ii As Integer = 0 To oReader.FieldCount - 1
                        rgTypes(ii) = JetType(oReader.GetDataTypeName(ii))
                        If Not oTable.Columns.Contains(oReader.GetName(ii)) Then oTable.Columns.Add(oReader.GetName(ii), rgTypes(ii))
                    Next
                    While oReader.Read()
                        Dim oRow As DataRow = oTable.NewRow()
                        For ii As Integer = 0 To oReader.FieldCount - 1
                            oRow(oReader.GetName(ii)) = JetValue(oReader, ii, rgTypes(ii))
                        Next
                        oTable.Rows.Add(oRow)
                        nRows += 1
                    End While
                End Using
            Catch ex As SqliteException
                Throw OleDbException.FromEngine(ex)
            End Try
            Return nRows
        End Function

        ''' <summary>
        ''' Jet SQL to SQLite: positional ? become @p1, @p2...; True/False become 1/0 (Yes/No is stored
        ''' as 1/0); @@IDENTITY is the connection's last inserted ID.
        ''' </summary>
        Private Function ToSqlite(ByVal sJet As String) As String
            Dim nMarks As Integer = 0
            Dim sSql As String = s_rxTokens.Replace(sJet,
                Function(m As Match) As String
                    Select Case m.Value.ToUpperInvariant()
                        Case "?"
                            nMarks += 1
                            Return "@p" & nMarks
                        Case "TRUE" : Return "1"
                        Case "FALSE" : Return "0"
                        Case "@@IDENTITY" : Return "last_insert_rowid()"
                    End Select
                    Return m.Value
                End Function)
            If nMarks > Parameters.Values.Count Then
                Throw New OleDbException("No value given for one or more required parameters.", OleDbException.E_NOVALUE)
            End If
            Return sSql
        End Function

        Private Function Prepare(ByVal oDb As SqliteConnection, ByVal sSql As String) As SqliteCommand
            Dim oCmd As New SqliteCommand(sSql, oDb)
            For ii As Integer = 0 To Parameters.Values.Count - 1
                Dim oValue As Object = Parameters.Values(ii)
                If TypeOf oValue Is Boolean Then oValue = If(CBool(oValue), 1, 0)
                oCmd.Parameters.AddWithValue("@p" & (ii + 1), If(oValue, DBNull.Value))
            Next
            Return oCmd
        End Function

        Private Function Run(ByVal oDb As SqliteConnection, ByVal sSql As String) As Integer
            Using oCmd As SqliteCommand = Prepare(oDb, sSql)
                Return oCmd.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>Runs statements against the other file (IN 'file'), attached as jetin, as one unit.</summary>
        Private Function RunIn(ByVal oDb As SqliteConnection, ByVal sFile As String, ByVal ParamArray rgSql As String()) As Integer
            OleDbConnection.CheckExists(sFile)
            Using oCmd As New SqliteCommand("attach database @f as jetin", oDb)
                oCmd.Parameters.AddWithValue("@f", OleDbConnection.LocalPath(sFile))
                oCmd.ExecuteNonQuery()
            End Using
            Try
                Dim nCount As Integer
                Using oTransaction As SqliteTransaction = oDb.BeginTransaction()
                    For Each sSql As String In rgSql
                        nCount = Run(oDb, sSql)
                    Next
                    oTransaction.Commit()
                End Using
                Return nCount
            Finally
                Using oCmd As New SqliteCommand("detach database jetin", oDb)
                    oCmd.ExecuteNonQuery()
                End Using
            End Try
        End Function

        ''' <summary>The type Jet gave for a column of this declared type (ZalvoNia/src/Database).</summary>
        Private Shared Function JetType(ByVal sDeclared As String) As Type
            Dim sType As String = If(sDeclared, "").ToUpperInvariant()
            If sType.Contains("DATE") OrElse sType.Contains("TIME") Then Return GetType(Date)
            If sType.Contains("YESNO") OrElse sType.Contains("BIT") OrElse sType.Contains("LOGICAL") OrElse sType.Contains("BOOL") Then Return GetType(Boolean)
            If sType.Contains("DOUB") OrElse sType.Contains("REAL") OrElse sType.Contains("FLOA") Then Return GetType(Double)
            If sType.Contains("CHAR") OrElse sType.Contains("TEXT") OrElse sType.Contains("MEMO") Then Return GetType(String)
            If sType.Contains("INT") OrElse sType.Contains("LONG") OrElse sType.Contains("COUNTER") Then Return GetType(Integer)
            Return GetType(Object)
        End Function

        Private Shared Function JetValue(ByVal oReader As SqliteDataReader, ByVal nColumn As Integer, ByVal oType As Type) As Object
            If oReader.IsDBNull(nColumn) Then Return DBNull.Value
            If oType Is GetType(Date) Then
                ' Dates arrive as the culture's date text. Jet reads a year below 100 as a
                ' two-digit year, so 1/1/0001 (Date.MinValue) comes back as 1/1/2001.
                Dim dtValue As Date
                If Not Date.TryParse(oReader.GetString(nColumn), dtValue) Then Return DBNull.Value
                If dtValue.Year < 100 Then dtValue = dtValue.AddYears(CultureInfo.CurrentCulture.Calendar.ToFourDigitYear(dtValue.Year) - dtValue.Year)
                Return dtValue
            End If
            Dim oValue As Object = oReader.GetValue(nColumn)
            If oType Is GetType(Object) Then Return If(TypeOf oValue Is Long, CInt(oValue), oValue)
            Return Convert.ChangeType(oValue, oType, CultureInfo.CurrentCulture)
        End Function
    End Class

    ''' <summary>Values bound in order to the command's ? marks; the names are labels only.</summary>
    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New List(Of Object)

        ''' <summary>
        ''' This returns nothing and ignores the name. System.Data.OleDb's AddWithValue returns the
        ''' OleDbParameter it adds, so a caller that sets that parameter's type or size has no
        ''' counterpart here.
        ''' </summary>
        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Values.Add(value)
        End Sub

        Public Sub Clear()
            Values.Clear()
        End Sub
    End Class

End Namespace
