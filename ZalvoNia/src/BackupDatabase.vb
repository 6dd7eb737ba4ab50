Imports System.IO

''' <summary>
''' Copies the database named by DatabaseName to a backup file the user picks. The backup name
''' starts as the database's name plus today's date, with the .mbk extension that Restore Database
''' looks for.
''' </summary>
Public Class BackupDatabase

    ''' <summary>
    ''' Starts empty. Load leaves the backup name empty while this is empty, and OK refuses to run
    ''' until a database file exists at this path.
    ''' </summary>
    Private m_sDatabaseName As String = ""
    ''' <summary>
    ''' Holds the only target that OK copies to. It is set either by Load's default name or by
    ''' Browse, and edBackupName only displays it, because OK reads this field rather than the text
    ''' box.
    ''' </summary>
    Private m_sBackupName As String = ""

    Public Property DatabaseName() As String
        Get
            Return m_sDatabaseName
        End Get
        Set(ByVal value As String)
            m_sDatabaseName = value
        End Set
    End Property

    Private Sub BackupDatabase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        edDatabaseName.Text = DatabaseName
        ' With no database name, the Path calls are skipped and no default is offered, so the user
        ' must open a database and browse before OK can proceed.
        If String.IsNullOrEmpty(DatabaseName) Then
            Return
        End If
        ' e.g. ZalvoNiaData_2024-05-31.mbk, in the database's own folder.
        m_sBackupName = Path.Combine(Path.GetDirectoryName(DatabaseName), _
                                     Path.GetFileNameWithoutExtension(DatabaseName) & "_" & Now.ToString("yyyy-MM-dd") & ".mbk")
        ' For a database at C:\Data\Fleet.mdb, the default becomes C:\Data\Fleet_ followed by
        ' today's date in yyyy-MM-dd form and then .mbk.
        edBackupName.Text = m_sBackupName
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        If Not String.IsNullOrEmpty(m_sBackupName) Then
            ' The dialog opens on the current choice, whether that is the default or an earlier
            ' pick; with no choice yet it opens wherever the dialog defaults.
            SaveFileDlg.InitialDirectory = Path.GetDirectoryName(m_sBackupName)
            SaveFileDlg.FileName = Path.GetFileName(m_sBackupName)
        End If
        SaveFileDlg.Filter = "ZalvoNia backup file(*.mbk)|*.mbk"
        ' Cancelling the dialog keeps the previous backup name unchanged.
        If SaveFileDlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            m_sBackupName = SaveFileDlg.FileName
            edBackupName.Text = m_sBackupName
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The checks run in order: database present, target named, target distinct, overwrite
        ' confirmed, then copy. Any failure returns with the dialog still open.
        If String.IsNullOrEmpty(DatabaseName) OrElse Not File.Exists(DatabaseName) Then
            MessageBox.Show("No database to back up.  Please open a database ('File > Open Database') and try again.", "No Database", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        If String.IsNullOrEmpty(m_sBackupName) Then
            MessageBox.Show("Please select the backup file name by clicking 'Browse'.", "Backup Name Missing", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        ' Both paths are made full and compared ignoring case, so "Fleet.mdb" and
        ' "c:\data\FLEET.MDB" are treated as the same file when the current folder is C:\Data.
        If String.Compare(Path.GetFullPath(DatabaseName), Path.GetFullPath(m_sBackupName), True) = 0 Then
            MessageBox.Show("Backup file name cannot be the same as the database.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        ' The SaveFileDialog has already asked before replacing a file picked through Browse;
        ' the default name is asked about here.
        If File.Exists(m_sBackupName) Then
            ' No is the default button, so pressing Enter keeps the existing file.
            If MessageBox.Show("Selected backup file already exists." & vbNewLine & "Do you want to replace it?", "File Exists", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Return
            End If
        End If

        Try
            ' Overwrite is allowed here because replacing an existing file was already confirmed,
            ' either above or by the save dialog.
            File.Copy(DatabaseName, m_sBackupName, True)
        Catch ex As Exception
            ' On failure the form stays open, so another name can be tried.
            MessageBox.Show("Unable to back up database to " & m_sBackupName & vbNewLine & vbNewLine & ex.Message, "Backup Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try

        MessageBox.Show("Database backed up to:" & vbNewLine & "[" & m_sBackupName & "]" & vbNewLine & vbNewLine & "You can restore it by selecting 'Restore Database' from the 'Database Utilities' menu.", "Backup Complete", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        ' OK is returned only after the copy has succeeded.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
