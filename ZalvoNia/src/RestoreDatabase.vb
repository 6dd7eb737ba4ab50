' Lets the user pick a .mbk backup file and a .mdb target path, copies the backup onto the target,
' and then stores the target in the DatabasePath setting. The two browse handlers fill
' RestoreFromName and RestoreToName and copy each name into its text box. The OK handler checks
' both names again before copying, so the user can pick them in either order. Results are shown in
' message boxes, and DialogResult becomes OK only after the copy succeeds.
Imports System.IO
Public Class RestoreDatabase

    ''' <summary>
    ''' Backup source and restore target paths. Both start empty, and OK refuses to run while either
    ''' one is still empty.
    ''' </summary>
    Private m_sRestoreToName As String = ""
    Private m_sRestoreFromName As String = ""
    Public Property RestoreToName() As String
        Get
            Return m_sRestoreToName
        End Get
        Set(ByVal value As String)
            m_sRestoreToName = value
        End Set
    End Property
    Public Property RestoreFromName() As String
        Get
            Return m_sRestoreFromName
        End Get
        Set(ByVal value As String)
            m_sRestoreFromName = value
        End Set
    End Property

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each check returns without touching any file. The checks run in this order: source present,
    ''' target present, names differ, then confirm an overwrite.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim bSuccess As Boolean = True
        If String.IsNullOrEmpty(Me.RestoreFromName) Then
            MessageBox.Show("Please select file name to restore by clicking 'Browse From Name'.", "Restore From Name Missing", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        If String.IsNullOrEmpty(Me.RestoreToName) Then
            MessageBox.Show("Please select file name to restore to by clicking 'Browse To Name'.", "Restore To Name Missing", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        ' ignoreCase is True, so "C:\Data\a.mdb" and "c:\data\A.MDB" compare equal (result 0) and
        ' are treated as the same file.
        If String.Compare(Me.RestoreToName, Me.RestoreFromName, True) = 0 Then
            MessageBox.Show("Restore file name cannot be the same as the file being restored.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        If File.Exists(Me.RestoreToName) Then
            ' Button2 (No) is the default, so pressing Enter leaves the existing database
            ' untouched.
            Dim resDBExists As DialogResult = MessageBox.Show("Selected database already exists." & vbNewLine & "Do you want to replace it?", "File Exists", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
            If resDBExists = Windows.Forms.DialogResult.No Then
                MessageBox.Show("Existing database file not replaced.")
                Return
            End If
        End If
        Try
            ' Overwrite is True because replacing an existing target was already confirmed above.
            ' Without it, File.Copy would throw whenever the target exists.
            File.Copy(Me.RestoreFromName, Me.RestoreToName, True)
            ' This line is reached only if the copy did not throw, so the setting never points at
            ' a target whose copy failed.
            My.Settings.DatabasePath = RestoreToName

            bSuccess = True
        Catch ex As Exception
            bSuccess = False
            ' The exception text appears first, and then the generic failure box below follows it.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        If Not bSuccess Then
            MessageBox.Show("Unable to restore database to " & Me.RestoreToName, "Restore Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Else
            MessageBox.Show("Database restored to:" & vbNewLine & "[" & Me.RestoreToName & "]" & vbNewLine & vbNewLine & "You can open and use the database by selecting 'Open ZalvoNia Database' from the 'File' menu.", "Restore Complete", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

    Private Sub btnBrowseRestoreFrom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowseRestoreFrom.Click
        ' Remote sessions browse the per-user local app data folder, others the machine-wide
        ' common app data folder, both under ZalvoNia.
        If Support.IsRemoteSession() Then
            OpenFileDlg.InitialDirectory = Path.Combine(Application.LocalUserAppDataPath, "ZalvoNia")
        Else
            OpenFileDlg.InitialDirectory = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ZalvoNia")
        End If
        ' CheckFileExists True makes the dialog accept only existing files, since a restore source
        ' has to exist.
        OpenFileDlg.Filter = "ZalvoNia backup file(*.mbk)|*.mbk"
        OpenFileDlg.FileName = "*.mbk"
        OpenFileDlg.CheckFileExists = True
        Dim rsRestoreFrom As DialogResult = OpenFileDlg.ShowDialog(Me)
        ' If the dialog is cancelled, the earlier name stays in place, and the checks below still
        ' run against it.
        If rsRestoreFrom = Windows.Forms.DialogResult.OK Then
            Me.RestoreFromName = OpenFileDlg.FileName
            Me.edRestoreDataBaseFromName.Text = Me.RestoreFromName
        End If
        ' These checks only warn. A clashing name stays stored, and the OK handler rejects it
        ' again.
        If String.IsNullOrEmpty(Me.RestoreFromName) Then
            MessageBox.Show("Please specify the name of the database to restore.", "Missing Restore From Name", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        If String.Compare(Me.RestoreFromName, Me.RestoreToName, True) = 0 Then
            MessageBox.Show("Restore file name cannot be the same as the file being restored.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

    End Sub

    ''' <summary>
    ''' Works like the source browse handler but filters on .mdb. CheckFileExists is False so the
    ''' user can type a new target name, and overwriting an existing file is confirmed later in OK.
    ''' </summary>
    Private Sub btnBrowseRestoreDatabaseTo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowseRestoreDatabaseTo.Click
        If Support.IsRemoteSession() Then
            OpenFileDlg.InitialDirectory = Path.Combine(Application.LocalUserAppDataPath, "ZalvoNia")
        Else
            OpenFileDlg.InitialDirectory = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ZalvoNia")
        End If
        OpenFileDlg.Filter = "ZalvoNia file(*.mdb)|*.mdb"
        OpenFileDlg.FileName = "*.mdb"
        OpenFileDlg.CheckFileExists = False
        Dim rsRestoreTo As DialogResult = OpenFileDlg.ShowDialog(Me)
        If rsRestoreTo = Windows.Forms.DialogResult.OK Then
            Me.RestoreToName = OpenFileDlg.FileName
            Me.edRestoreDataBaseToName.Text = Me.RestoreToName
        End If
        If String.IsNullOrEmpty(Me.RestoreToName) Then
            MessageBox.Show("Please specify the name of the database to restore to.", "Missing Restore To Name", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        ' For example, picking "C:\ZalvoNia\x.mbk" as both source and target shows this error, but
        ' RestoreToName keeps that value.
        If String.Compare(Me.RestoreFromName, Me.RestoreToName, True) = 0 Then
            MessageBox.Show("Restore file name cannot be the same as the file being restored.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

    End Sub

    Private Sub RestoreDatabase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
