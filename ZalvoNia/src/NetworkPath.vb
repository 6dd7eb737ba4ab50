' Lets the user pick where the database lives: either this computer, stored as ".", or a file
' chosen through a browse dialog. Load copies the saved setting into DatabasePath and shows it in
' the text box, the two choice buttons change DatabasePath and the text together, and only OK
' writes it back to settings. Cancel closes the dialog and leaves the settings unchanged.
Option Strict Off
Option Explicit On

Imports System

Public Class NetworkPath

    ''' <summary>
    ''' Label shown in the text box for a local database; it is never stored, because DatabasePath
    ''' holds "." for that case.
    ''' </summary>
    Private Const K_THIS_COMPUTER_STR = "<This Computer>"
    Private m_sDatabasePath As String = String.Empty

    Public Property DatabasePath() As String
        Get
            Return m_sDatabasePath
        End Get
        Set(ByVal value As String)
            m_sDatabasePath = value
        End Set
    End Property

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        My.Settings.DatabasePath = DatabasePath
        My.Settings.Save()
        ' The main form's menu item is shown only when the path is neither "." nor empty; for "."
        ' the first Compare returns 0, the Or is True and Not hides it.
        My.Forms.ZalvoNia.NetworkConnectionToolStripMenuItem.Visible = Not (String.Compare(".", DatabasePath) = 0 Or String.Compare("", DatabasePath) = 0)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub NetworkPath_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DatabasePath = My.Settings.DatabasePath
        ' An empty saved setting is treated like "." and shows the same label.
        If (String.Compare(".", DatabasePath) = 0 Or String.Compare("", DatabasePath) = 0) Then
            edNetworkPath.Text = K_THIS_COMPUTER_STR
        Else
            edNetworkPath.Text = DatabasePath
        End If
    End Sub

    Private Sub btnThisComputer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnThisComputer.Click
        DatabasePath = "."
        edNetworkPath.Text = K_THIS_COMPUTER_STR       ' Indicates local database - not on network

    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        ' On cancel the earlier DatabasePath is kept and the user is warned.
        If (NetworkFileBrowserDlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
            DatabasePath = NetworkFileBrowserDlg.FileName
            edNetworkPath.Text = DatabasePath
        Else
            MessageBox.Show("No folder selected - database path will not be changed.", "No Folder Selected", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
        End If
    End Sub

End Class
