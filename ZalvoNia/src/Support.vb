' Maintains the local database file and the record locks used when an aircraft is edited.
' BackupDBFile copies the database to a numbered .db0 file in a Backup folder, and
' DeleteOldBackupFiles shifts older copies to higher digits, with the folder chosen through
' IsRemoteSession. BackupRecords copies one aircraft and its components from a source database
' into a separate work file, and UpdatePrimaryDB writes the work copy's components back into the
' primary database. LockAircraft stamps aircraft and component rows with the user name and
' ZalvoNia.MySessionTime; UnlockAircraft clears only rows bearing that stamp, while
' SuperUnlockAircraft clears every lock. AlterTable adds missing lock and document columns to
' older tables, testing each one with ColumnExistsInDB, and every database step opens and closes
' its own OleDb connection.
Imports System.IO

Public Class Support

#Region "Constants and Enums"
    ''' <summary>
    ''' Backup names are this name plus one trailing digit, from .db0 to .db9. DeleteOldBackupFiles
    ''' both matches files on it and rebuilds the shifted names from it.
    ''' </summary>
    Const K_BACKUP_BASENAME As String = "ZalvoNiaData.db"
    ''' <summary>
    ''' BackupRecords compares OleDbException.ErrorCode with this value; on a match it creates an
    ''' empty table with the source columns instead of reporting an error and returning False.
    ''' </summary>
    Const K_NO_DATA_ERR As Long = -2147217904
#End Region

#Region "Public Functions"
    ''' <summary>
    ''' Copies the whole database file to ZalvoNiaData.db0 in the Backup folder and reports success
    ''' in the main form's status strip.
    ''' </summary>
    Public Shared Sub BackupDBFile()
        Dim sSourceFile As String = String.Empty
        Dim sTargetFile As String
        Dim sBackupPath As String = String.Empty
        ' A terminal server session uses the per-user local app data folder, so each remote user
        ' has a separate database and backup set; otherwise the machine-wide common app data
        ' folder is used.
        If (IsRemoteSession()) Then
            sSourceFile = System.IO.Path.Combine(Windows.Forms.Application.LocalUserAppDataPath, "ZalvoNia\ZalvoNiaData.mdb")
            sBackupPath = IO.Path.Combine(Windows.Forms.Application.LocalUserAppDataPath, "ZalvoNia\Backup")
        Else
            sSourceFile = System.IO.Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ZalvoNia\ZalvoNiaData.mdb")
            sBackupPath = IO.Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ZalvoNia\Backup")
        End If
        ' The Backup folder is not created here. If it is missing, File.Copy throws and the error
        ' is shown in a message box.
        sTargetFile = sBackupPath & "\" & "ZalvoNiaData.db0"
        ' When the source database does not exist, nothing is copied and no message is shown.
        If File.Exists(sSourceFile) Then
            Try
                ' The overwrite flag replaces an existing .db0. Running DeleteOldBackupFiles
                ' beforehand moves the previous .db0 to .db1 so that it is kept.
                File.Copy(sSourceFile, sTargetFile, True)
                My.Forms.ZalvoNia.AppToolStripStatus.Text = "Database backup complete"
            Catch ex As Exception
                MessageBox.Show("Error copying " & sSourceFile & " to " & sTargetFile & "." & vbNewLine & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Rotates the numbered backups up by one digit: .db9 is deleted, .db8 becomes .db9, and so on
    ''' down to .db0 becoming .db1, which leaves the .db0 name free for BackupDBFile.
    ''' </summary>
    Public Shared Sub DeleteOldBackupFiles()
        Dim sSourceFile As String
        Dim sTargetFile As String = String.Empty
        Dim sBackupPath As String = String.Empty
        Dim nLastWriteDate As Date
        If (IsRemoteSession()) Then
            sBackupPath = IO.Path.Combine(Windows.Forms.Application.LocalUserAppDataPath, "ZalvoNia\Backup")
        Else
            sBackupPath = IO.Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ZalvoNia\Backup")
        End If
        sSourceFile = sBackupPath & "\" & "ZalvoNiaData.db9"
        ' The oldest copy is removed first so that .db8 has a free name to move to. If this delete
        ' fails, the loop below tries again to delete .db9 before moving .db8 onto it.
        If File.Exists(sSourceFile) Then
            Try
                File.Delete(sSourceFile)
            Catch ex As Exception
                MessageBox.Show("Error deleting " & sSourceFile & "." & vbNewLine & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
        ' Directory.GetFiles throws when the Backup folder does not exist. That call is outside
        ' any Try, so the exception reaches the caller.
        Dim rgFiles() As String = Directory.GetFiles(sBackupPath)
        Array.Sort(rgFiles)
        ' Walking the sorted names from the end moves the highest digit first. With .db0, .db1 and
        ' .db2 present, .db2 goes to .db3, then .db1 to the freed .db2, then .db0 to .db1, so no
        ' move lands on a file that has not yet been shifted.
        For ii As Integer = rgFiles.Length - 1 To 0 Step -1
            sSourceFile = rgFiles(ii)
            nLastWriteDate = File.GetCreationTime(sSourceFile)
            If (sSourceFile.Contains(K_BACKUP_BASENAME)) Then
                Dim iCurIndex As Integer
                ' Only the last character is taken as the generation number. A name ending in a
                ' non-digit, such as the bare ZalvoNiaData.db, fails CInt and is skipped.
                Dim sCurIndex As String = sSourceFile.Substring(sSourceFile.Length - 1, 1)
                Try
                    iCurIndex = CInt(sCurIndex)
                Catch ex As Exception
                    Continue For
                End Try
                ' A file ending in 3 gives 3 + 1 = 4 and the name ZalvoNiaData.db4. If .db9
                ' survived the earlier delete, it would give 10 and the name ZalvoNiaData.db10.
                iCurIndex += 1
                sTargetFile = String.Format("{0}{1}", sBackupPath & "\" & K_BACKUP_BASENAME, iCurIndex)
                Try
                    ' File.Move throws when its target exists, so any file already holding the
                    ' next number is deleted first. A failed delete is reported, and the move is
                    ' still attempted.
                    If File.Exists(sTargetFile) Then
                        File.Delete(sTargetFile)
                    End If
                Catch ex As Exception
                    MessageBox.Show("Error deleting " & sTargetFile & "." & vbNewLine & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
                Try
                    ' A failed rename is reported and the loop goes on with the next lower file.
                    File.Move(sSourceFile, sTargetFile)
                Catch ex As Exception
                    Dim sErrText As String = String.Format("Error when renaming [{0}] to {1}[{2}]{1}{1}{3}", sSourceFile, vbNewLine, sTargetFile, ex.Message)
                    MessageBox.Show(sErrText, "Error making backup file", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        Next
    End Sub
    Public Shared Sub RestoreDatabase(ByVal sOriginalDBPath As String)

    End Sub
    ''' <summary>
    ''' Marks the aircraft row and all of its non-deleted components as locked by the current user.
    ''' It also copies the lock fields into ZalvoNia.m_SelectedAircraft. It returns False if either
    ''' update throws.
    ''' </summary>
    Public Shared Function LockAircraft(ByVal nAircraftID As Integer) As Boolean
        Dim bRC As Boolean = True
        Dim sSQLStr As String
        Dim OleDbConnection1 As OleDb.OleDbConnection
        Dim OleDbCommand1 As New OleDb.OleDbCommand
        Dim nLockedAt As Long
        Dim sLockedBy As String = My.User.Name
        ' The session time serves as the lock's identity. UnlockAircraft clears only rows whose
        ' LockedAt equals this same value.
        nLockedAt = ZalvoNia.MySessionTime
        If String.IsNullOrEmpty(sLockedBy) Then
            sLockedBy = "<Unknown User>"
        End If
        ' Apostrophes in the user name become an acute accent so that the name cannot end the
        ' quoted LockedBy literal in the SQL below.
        sLockedBy = sLockedBy.Replace("'", "´")
        OleDbConnection1 = New OleDb.OleDbConnection(ZalvoNia.m_PrimaryConnStr)
        ' The Open call is outside the Try, so a connection failure propagates to the caller
        ' instead of returning False.
        OleDbConnection1.Open()

        ' Try to lock the aircraft
        sSQLStr = "Update Aircraft Set RecLocked=True, LockedBy='" & sLockedBy & "', LockedAt=" & nLockedAt & " where ID = " & nAircraftID & " and Deleted=False"
        Try
            With OleDbCommand1
                .Connection = OleDbConnection1
                .CommandText = sSQLStr
                .CommandType = CommandType.Text
                ' The affected-row count is not checked. The in-memory fields below are set even
                ' when no row matched the ID or the aircraft is marked Deleted.
                .ExecuteNonQuery()
                ZalvoNia.m_SelectedAircraft.LockedAt = nLockedAt
                ZalvoNia.m_SelectedAircraft.LockedBy = sLockedBy
                ZalvoNia.m_SelectedAircraft.RecLocked = True
            End With
        Catch ex As Exception
            bRC = False
            MsgBox("LockAircraft - " & ex.Message, MsgBoxStyle.Critical)
        Finally
            OleDbConnection1.Close()
        End Try

        ' Try to lock all components of the aircraft
        If bRC Then
            ' Components receive the same LockedBy and LockedAt values as the aircraft. This lets
            ' UnlockAircraft clear both tables with the same stamp. If this update fails, the
            ' aircraft row stays locked.
            sSQLStr = "Update Components Set RecLocked=True, LockedBy='" & sLockedBy & "', LockedAt=" & nLockedAt & " where AircraftID=" & nAircraftID & " and Deleted=False"
            ' The same connection object is reopened after the Finally above closed it.
            OleDbConnection1.Open()

            Try
                With OleDbCommand1
                    .Connection = OleDbConnection1
                    .CommandText = sSQLStr
                    .CommandType = CommandType.Text
                    .ExecuteNonQuery()
                End With
            Catch ex As Exception
                bRC = False
                MsgBox("Locking component - " & ex.Message, MsgBoxStyle.Critical)
            Finally
                OleDbConnection1.Close()
            End Try
        End If
        Return bRC
    End Function
    ''' <summary>
    ''' Clears the locks that this session placed on an aircraft and on its non-deleted components.
    ''' It returns False if either update throws.
    ''' </summary>
    Public Shared Function UnlockAircraft(ByVal nAircraftID As Integer) As Boolean
        Dim bRC As Boolean = True
        Dim sLockedBy As String = ""
        Dim sSQLStr As String
        Dim OleDbConnection1 As OleDb.OleDbConnection
        Dim OleDbCommand1 As New OleDb.OleDbCommand

        ' An ID of 0 is treated as no aircraft selected, and the method returns success without
        ' touching the database.
        If (nAircraftID = 0) Then
            ' Nothing to unlock
            Return True
        End If

        ' Try to unlock the aircraft
        OleDbConnection1 = New OleDb.OleDbConnection(ZalvoNia.m_PrimaryConnStr)
        OleDbConnection1.Open()
        ' Requiring RecLocked=True and LockedAt equal to this session's time leaves locks held by
        ' other sessions unchanged. LockedBy is reset to an empty string.
        sSQLStr = "Update Aircraft Set RecLocked=False, LockedBy='" & sLockedBy & "', LockedAt=0 where Deleted=False and RecLocked=True and ID=" & nAircraftID & " and LockedAt=" & ZalvoNia.MySessionTime
        Try
            With OleDbCommand1
                .Connection = OleDbConnection1
                .CommandText = sSQLStr
                .CommandType = CommandType.Text
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            bRC = False
            MsgBox("UnlockAircraft - " & ex.Message, MsgBoxStyle.Critical)
        Finally
            OleDbConnection1.Close()
        End Try

        ' Try to unlock all components of the aircraft
        If bRC Then
            ' The component update runs only when the aircraft update raised no error. Failure
            ' here leaves the aircraft row unlocked but its components still locked.
            sSQLStr = "Update Components Set RecLocked=False, LockedBy='" & sLockedBy & "', LockedAt=0 where Deleted=False and RecLocked=True and AircraftID=" & nAircraftID & " and LockedAt=" & ZalvoNia.MySessionTime
            OleDbConnection1.Open()

            Try
                With OleDbCommand1
                    .Connection = OleDbConnection1
                    .CommandText = sSQLStr
                    .CommandType = CommandType.Text
                    .ExecuteNonQuery()
                End With
            Catch ex As Exception
                bRC = False
                MsgBox("Unlocking component - " & ex.Message, MsgBoxStyle.Critical)
            Finally
                OleDbConnection1.Close()
            End Try
        End If
        Return bRC
    End Function
    ''' <summary>
    ''' Clears every lock on all non-deleted aircraft and components, regardless of owner or
    ''' session. It returns False on a missing connection string, an open failure, or an update
    ''' error.
    ''' </summary>
    Public Shared Function SuperUnlockAircraft() As Boolean
        Dim bRC As Boolean = True
        Dim sLockedBy As String = ""
        Dim sSQLStr As String
        Dim OleDbConnection1 As OleDb.OleDbConnection
        Dim OleDbCommand1 As New OleDb.OleDbCommand

        ' Try to unlock the aircraft
        OleDbConnection1 = Nothing
        ' Checking the connection string first gives a message about connecting instead of an
        ' OleDb exception.
        If (String.IsNullOrEmpty(ZalvoNia.m_PrimaryConnStr)) Then
            MessageBox.Show("Not connected to a database.  Please connect to a database ('File > Open Database') and try again.", "No database connection", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Try
            OleDbConnection1 = New OleDb.OleDbConnection(ZalvoNia.m_PrimaryConnStr)
            OleDbConnection1.Open()
        Catch ex As Exception
            MessageBox.Show("Open error in SuperUnlockAircraft - " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        ' This has no ID or LockedAt condition, so it releases locks held by any user, including
        ' other running sessions.
        sSQLStr = "Update Aircraft Set RecLocked=False, LockedBy='" & sLockedBy & "', LockedAt=0 where Deleted=False"
        Try
            With OleDbCommand1
                .Connection = OleDbConnection1
                .CommandText = sSQLStr
                .CommandType = CommandType.Text
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            bRC = False
            MsgBox("SuperUnlockAircraft - " & ex.Message, MsgBoxStyle.Critical)
        Finally
            OleDbConnection1.Close()
        End Try

        ' Try to unlock all components
        If bRC Then
            sSQLStr = "Update Components Set RecLocked=False, LockedBy='" & sLockedBy & "', LockedAt=0 where Deleted=False"
            OleDbConnection1.Open()

            Try
                With OleDbCommand1
                    .Connection = OleDbConnection1
                    .CommandText = sSQLStr
                    .CommandType = CommandType.Text
                    .ExecuteNonQuery()
                End With
            Catch ex As Exception
                bRC = False
                MsgBox("SuperUnlocking component - " & ex.Message, MsgBoxStyle.Critical)
            Finally
                OleDbConnection1.Close()
            End Try
        End If
        Return bRC
    End Function
    ' Purpose of the AlterTable subroutine is to handle those Access tables which might not have been
    ' opened previously and so haven't been modified.  First we check to see if the column we want 
    ' to add has already been added and, if not, we add it.
    Public Shared Function AlterTable(ByVal sConnectionString As String) As Boolean
        Dim bRC As Boolean = True

        ' This connection runs only the ALTER and DROP statements. Each ColumnExistsInDB call
        ' opens a separate connection of its own with the same string.
        Dim OleDbConnection1 As New OleDb.OleDbConnection(sConnectionString)
        OleDbConnection1.Open()
        Dim OleDbCommand1 As New OleDb.OleDbCommand
        ' The command from CreateCommand replaces the one built on the line above and is already
        ' bound to this connection.
        OleDbCommand1 = OleDbConnection1.CreateCommand()
        ' All statements share one Try, so the first failure skips the remaining checks. Columns
        ' added before that failure stay in place, and the function returns False.
        Try
            ' RecLocked, LockedBy & LockedAt
            If Not ColumnExistsInDB(sConnectionString, "Aircraft", "RecLocked") Then
                ' Each column is added only when the schema lookup does not find it, so running
                ' this again on an updated database adds nothing.
                OleDbCommand1.CommandText = "Alter Table Aircraft Add Column RecLocked Logical"
                OleDbCommand1.ExecuteNonQuery()
            End If
            If Not ColumnExistsInDB(sConnectionString, "Aircraft", "LockedBy") Then
                OleDbCommand1.CommandText = "Alter Table Aircraft Add Column LockedBy VARCHAR(200)"
                OleDbCommand1.ExecuteNonQuery()
            End If
            If Not ColumnExistsInDB(sConnectionString, "Aircraft", "LockedAt") Then
                OleDbCommand1.CommandText = "Alter Table Aircraft Add Column LockedAt Long"
                OleDbCommand1.ExecuteNonQuery()
            End If

            ' IRN, DocDesc, DocName1, etc.
            If Not ColumnExistsInDB(sConnectionString, "Components", "IRN") Then
                OleDbCommand1.CommandText = "Alter Table Components Add Column IRN VARCHAR(50)"
                OleDbCommand1.ExecuteNonQuery()
            End If
            If Not ColumnExistsInDB(sConnectionString, "Components", "DocDesc1") Then
                OleDbCommand1.CommandText = "Alter Table Components Add Column DocDesc1 VARCHAR(255)"
                OleDbCommand1.ExecuteNonQuery()
            End If
            If Not ColumnExistsInDB(sConnectionString, "Components", "DocName1") Then
                OleDbCommand1.CommandText = "Alter Table Components Add Column DocName1 Memo"
                OleDbCommand1.ExecuteNonQuery()
            End If
            If Not ColumnExistsInDB(sConnectionString, "Components", "DocDesc2") Then
                OleDbCommand1.CommandText = "Alter Table Components Add Column DocDesc2 VARCHAR(255)"
                OleDbCommand1.ExecuteNonQuery()
            End If
            If Not ColumnExistsInDB(sConnectionString, "Components", "DocName2") Then
                OleDbCommand1.CommandText = "Alter Table Components Add Column DocName2 Memo"
                OleDbCommand1.ExecuteNonQuery()
            End If
            If Not ColumnExistsInDB(sConnectionString, "Components", "DocDesc3") Then
                OleDbCommand1.CommandText = "Alter Table Components Add Column DocDesc3 VARCHAR(255)"
                OleDbCommand1.ExecuteNonQuery()
            End If
            If Not ColumnExistsInDB(sConnectionString, "Components", "DocName3") Then
                OleDbCommand1.CommandText = "Alter Table Components Add Column DocName3 Memo"
                OleDbCommand1.ExecuteNonQuery()
            End If
            If Not ColumnExistsInDB(sConnectionString, "Components", "DocDesc4") Then
                OleDbCommand1.CommandText = "Alter Table Components Add Column DocDesc4 VARCHAR(255)"
                OleDbCommand1.ExecuteNonQuery()
            End If
            If Not ColumnExistsInDB(sConnectionString, "Components", "DocName4") Then
                OleDbCommand1.CommandText = "Alter Table Components Add Column DocName4 Memo"
                OleDbCommand1.ExecuteNonQuery()
            End If
            If Not ColumnExistsInDB(sConnectionString, "Components", "DocDesc5") Then
                OleDbCommand1.CommandText = "Alter Table Components Add Column DocDesc5 VARCHAR(255)"
                OleDbCommand1.ExecuteNonQuery()
            End If
            If Not ColumnExistsInDB(sConnectionString, "Components", "DocName5") Then
                OleDbCommand1.CommandText = "Alter Table Components Add Column DocName5 Memo"
                OleDbCommand1.ExecuteNonQuery()
            End If

            ' RecLocked, LockedBy & LockedAt
            If Not ColumnExistsInDB(sConnectionString, "Components", "RecLocked") Then
                OleDbCommand1.CommandText = "Alter Table Components Add Column RecLocked Logical"
                OleDbCommand1.ExecuteNonQuery()
            End If
            If Not ColumnExistsInDB(sConnectionString, "Components", "LockedBy") Then
                OleDbCommand1.CommandText = "Alter Table Components Add Column LockedBy VARCHAR(200)"
                OleDbCommand1.ExecuteNonQuery()
            End If
            If Not ColumnExistsInDB(sConnectionString, "Components", "LockedAt") Then
                OleDbCommand1.CommandText = "Alter Table Components Add Column LockedAt Long"
                OleDbCommand1.ExecuteNonQuery()
            End If

            ' The ID column serves as a test that the table exists. For a missing table the schema
            ' lookup yields no rows and returns False, so no drop is attempted.
            If ColumnExistsInDB(sConnectionString, "ComponentDocuments", "ID") Then
                OleDbCommand1.CommandText = "Drop Table [ComponentDocuments]"
                OleDbCommand1.ExecuteNonQuery()
            End If
        Catch ex As Exception
            bRC = False
            MessageBox.Show("Error during AlterTable - " & ex.Message, "Alter Table Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            OleDbConnection1.Close()
        End Try
        Return bRC
    End Function
    ''' <summary>
    ''' Reports whether the named table has a column with exactly the given name. It reads the OLE
    ''' DB column schema instead of querying the table.
    ''' </summary>
    Public Shared Function ColumnExistsInDB(ByVal sConnectionString As String, ByVal sAccessTableName As String, ByVal sColumnName As String) As Boolean
        Dim bRC As Boolean = False
        Dim OleDbConnection1 As New OleDb.OleDbConnection
        bRC = False
        OleDbConnection1 = New OleDb.OleDbConnection(sConnectionString)
        ' Open is outside both Try blocks, so a connection failure propagates to the caller.
        OleDbConnection1.Open()
        Try
            Dim sCurColumnName As String
            Dim oDataTable As DataTable
            Dim iC1 As Integer
            Try
                ' The restriction array is catalog, schema, table. Only the table name is filled
                ' in, so the result lists that table's columns in any catalog or schema.
                oDataTable = OleDbConnection1.GetOleDbSchemaTable(OleDb.OleDbSchemaGuid.Columns, New Object() {Nothing, Nothing, sAccessTableName})
                For iC1 = 0 To oDataTable.Rows.Count - 1
                    sCurColumnName = oDataTable.Rows(iC1).Item("COLUMN_NAME").ToString
                    ' The name is compared with the plain = operator.
                    If (sCurColumnName = sColumnName) Then
                        bRC = True
                        Exit For
                    End If
                Next
            Catch ex As Exception
                Dim sErrMsg As String = ""
                sErrMsg = String.Format("Unable to locate column {0} in table {1}. {2}Error: {3}", sColumnName, sAccessTableName, vbNewLine, ex.Message)
                MessageBox.Show(sErrMsg, "Error locating column", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Finally
            OleDbConnection1.Close()
        End Try
        Return bRC
    End Function
    ''' <summary>
    ''' Rebuilds the work file with a fresh copy of one non-deleted aircraft row and its non-deleted
    ''' component rows, taken from the database named by sConnectionString. It returns False on a
    ''' copy error other than K_NO_DATA_ERR.
    ''' </summary>
    Public Shared Function BackupRecords(ByVal sConnectionString As String, ByVal nAircraftID As Integer) As Boolean
        Dim bRC As Boolean = True
        Dim sWorkDBPath As String
        Dim sSQLStr As String
        Dim OleDbConnection1 As OleDb.OleDbConnection
        Dim OleDbConnection2 As OleDb.OleDbConnection
        Dim OleDbCommand1 As OleDb.OleDbCommand
        Dim sMsg As String = ""

        ' The work file lives in the same folder the backups use, so a remote session gets a
        ' per-user work file.
        If IsRemoteSession() Then
            sWorkDBPath = System.IO.Path.Combine(Application.LocalUserAppDataPath, "ZalvoNia\_ZalvoNiaTMP.bin")
        Else
            sWorkDBPath = System.IO.Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ZalvoNia\_ZalvoNiaTMP.bin")
        End If
        OleDbConnection1 = New OleDb.OleDbConnection(sConnectionString)
        ' The work file is opened directly through the Jet 4.0 OLE DB provider, using its computed
        ' path.
        OleDbConnection2 = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sWorkDBPath)
        OleDbCommand1 = New OleDb.OleDbCommand
        sSQLStr = "Drop Table [Aircraft]"
        Try
            OleDbConnection2.Open()
        Catch ex As OleDb.OleDbException
            sMsg = String.Format("Error [{0}] in BackupRecords.{1}ConnectionStr: [{2}]", ex.Message, vbNewLine, sConnectionString)
            MessageBox.Show(sMsg, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MessageBox.Show("Open failed in BackupRecords." & vbNewLine & "Please report to Tech Support at 555.010.0199.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' A work file that cannot be opened ends the whole process with exit code 1000.
            Environment.Exit(1000)
            Return False
        End Try

        With OleDbCommand1
            Try
                .Connection = OleDbConnection2
                .CommandText = sSQLStr
                .CommandType = CommandType.Text
                ' The empty Catch ignores errors such as the table not existing yet. Either way
                ' the table is absent afterwards, so the SELECT INTO below can create it.
                .ExecuteNonQuery()
            Catch
            Finally
                OleDbConnection2.Close()
            End Try
        End With

        OleDbConnection2.Open()
        sSQLStr = "Drop Table [Components]"
        With OleDbCommand1
            Try
                .Connection = OleDbConnection2
                .CommandText = sSQLStr
                .CommandType = CommandType.Text
                .ExecuteNonQuery()
            Catch
            Finally
                OleDbConnection2.Close()
            End Try
        End With

        OleDbConnection1.Open()
        OleDbConnection2.Open()

        ' SELECT INTO with an IN clause runs on the source connection and creates the Aircraft
        ' table inside the work file. This requires the drop above to have removed any earlier
        ' table of that name.
        sSQLStr = "Select [Aircraft].* into [Aircraft] in '" & sWorkDBPath & "' from [Aircraft] where ID = " & nAircraftID & " and Deleted=False"
        With OleDbCommand1
            Try
                .Connection = OleDbConnection1
                .CommandText = sSQLStr
                .CommandType = CommandType.Text
                .ExecuteNonQuery()
            Catch ex As OleDb.OleDbException
                ' On the K_NO_DATA_ERR code, the where 1=0 query creates the table with the
                ' source's columns and no rows. An error from that second statement is not caught
                ' here.
                If (ex.ErrorCode <> K_NO_DATA_ERR) Then
                    bRC = False
                    MsgBox("BackupRecords error for [Aircraft] - " & ex.Message, MsgBoxStyle.Critical)
                Else
                    .CommandText = "select * into [Aircraft] in '" & sWorkDBPath & "' from [Aircraft] where 1=0"
                    .ExecuteNonQuery()
                End If
            Finally
                OleDbConnection1.Close()
                OleDbConnection2.Close()
            End Try
        End With

        ' Components are copied only when the Aircraft copy succeeded or fell back to the empty
        ' table.
        If bRC Then
            sSQLStr = "Select [Components].* into [Components] in '" & sWorkDBPath & "' from [Components] where AircraftID = " & nAircraftID & " and Deleted=False"
            OleDbConnection1.Open()
            OleDbConnection2.Open()

            With OleDbCommand1
                Try
                    .Connection = OleDbConnection1
                    .CommandText = sSQLStr
                    .CommandType = CommandType.Text
                    .ExecuteNonQuery()
                Catch ex As OleDb.OleDbException
                    If (ex.ErrorCode <> K_NO_DATA_ERR) Then
                        bRC = False
                        MsgBox("BackupRecords error for [Components] - " & ex.Message, MsgBoxStyle.Critical)
                    Else
                        .CommandText = "select * into [Components] in '" & sWorkDBPath & "' from [Components] where 1=0"
                        .ExecuteNonQuery()
                    End If
                Finally
                    OleDbConnection1.Close()
                    OleDbConnection2.Close()
                End Try
            End With
        End If
        Return bRC
    End Function

    ''' <summary>
    ''' Writes one aircraft's work-file copy back into the primary database. The primary's component
    ''' rows are replaced, and the aircraft row goes through the Aircraft class.
    ''' </summary>
    Public Shared Function UpdatePrimaryDB(ByVal nAircraftID As Integer) As Boolean
        Dim bRC As Boolean = True
        Dim OleDbCommand1 As New OleDb.OleDbCommand
        Dim sSQLStr As String = Nothing
        Dim OleDbConnection1 As OleDb.OleDbConnection
        Dim OleDbConnection2 As OleDb.OleDbConnection
        OleDbConnection1 = New OleDb.OleDbConnection(ZalvoNia.m_PrimaryConnStr)
        OleDbConnection2 = New OleDb.OleDbConnection(ZalvoNia.m_WorkConnStr)
        OleDbConnection1.Open()

        ' All of this aircraft's components are removed from the primary, including those marked
        ' Deleted, before the non-deleted ones are reinserted from the work copy. An error from this
        ' delete ends the update and returns False.
        sSQLStr = "Delete from Components where AircraftID = " & nAircraftID
        Try
            With OleDbCommand1
                .Connection = OleDbConnection1
                .CommandText = sSQLStr
                .CommandType = CommandType.Text
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            MessageBox.Show("UpdatePrimaryDB error deleting [Components] - " & ex.Message, "ZalvoNia Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            OleDbConnection1.Close()
        End Try

        ' The aircraft is read from the work database into a new Aircraft object, which is then
        ' passed to UpdateAircraft. These two calls must stay in this order.
        Dim m_newAircraft As New Aircraft()
        Call m_newAircraft.FindAircraftInWorkDB(nAircraftID, m_newAircraft)
        Call m_newAircraft.UpdateAircraft(nAircraftID, m_newAircraft, True)

        OleDbConnection2.Open()
        OleDbConnection1.Open()

        ' ID is absent from both column lists, so the primary keeps its own values for that
        ' column. RecLocked, LockedBy and LockedAt are copied, so lock stamps come from the work
        ' copy.
        sSQLStr = "insert into Components " & _
        "(AircraftID,TabNumber,ItemIndex,ItemType,Description,AssyPartNum,SerialNum,ATA,IRN,Location,TrackBy,AccumUsage,SinceNewHours,SinceOHHours,InstalledAtHours,TOPAtInstall,LifeOfPart,ProjectedDate,DueDate,CompliedViaReplacement,CompliedViaOH,DateInstalled,Notes,TaskNotes,IsShelved,IsAssemblyItem,IsFlightStatusItem,IsOnConditionItem,EnteredBy,EnteredOn,SignOffBy,SignOffCertNum,SignOffDate,HighlightItem,Added,Updated,Deleted,SaveChange,AssemblySerialNum,AssemblyMfg,AssemblyModel,AssemblyHours,AssemblyCycles,ReportMe,DocDesc1,DocName1,DocDesc2,DocName2,DocDesc3,DocName3,DocDesc4,DocName4,DocDesc5,DocName5,RecLocked,LockedBy,LockedAt) " & _
        "in """ & ZalvoNia.m_PrimaryDBPath & """ " & _
        "Select AircraftID,TabNumber,ItemIndex,ItemType,Description,AssyPartNum,SerialNum,ATA,IRN,Location,TrackBy,AccumUsage,SinceNewHours,SinceOHHours,InstalledAtHours,TOPAtInstall,LifeOfPart,ProjectedDate,DueDate,CompliedViaReplacement,CompliedViaOH,DateInstalled,Notes,TaskNotes,IsShelved,IsAssemblyItem,IsFlightStatusItem,IsOnConditionItem,EnteredBy,EnteredOn,SignOffBy,SignOffCertNum,SignOffDate,HighlightItem,Added,Updated,Deleted,SaveChange,AssemblySerialNum,AssemblyMfg,AssemblyModel,AssemblyHours,AssemblyCycles,ReportMe,DocDesc1,DocName1,DocDesc2,DocName2,DocDesc3,DocName3,DocDesc4,DocName4,DocDesc5,DocName5,RecLocked,LockedBy,LockedAt " & _
        "from Components where AircraftID=" & nAircraftID & " and Deleted=False"

        Try
            With OleDbCommand1
                ' The statement runs on the work connection, and its IN clause points at the
                ' primary file by path. Rows flow from the work file into the primary without any
                ' client-side loop.
                .Connection = OleDbConnection2
                .CommandText = sSQLStr
                .CommandType = CommandType.Text
                .ExecuteNonQuery()
            End With
        Catch ex As OleDb.OleDbException
            ' If this insert fails after the delete above succeeded, the primary holds no
            ' components for this aircraft, and the function returns False.
            bRC = False
            MessageBox.Show("UpdatePrimaryDB error for [Components] - " & ex.Message, "ZalvoNia Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            OleDbConnection2.Close()
            OleDbConnection1.Close()
        End Try

        Return bRC
    End Function

    ''' <summary>
    ''' Returns True when the program runs inside a terminal server session. The backup and work
    ''' paths in this class switch to the per-user folder in that case.
    ''' </summary>
    Public Shared Function IsRemoteSession() As Boolean
        Return System.Windows.Forms.SystemInformation.TerminalServerSession
    End Function
#End Region

End Class
