''' <summary>
''' Asks before ZalvoNia closes. Yes closes, No keeps it open. "Don't ask again" sets
''' My.Settings.HideConfirmAppCloseReminder however the dialog closes.
''' </summary>
Public Class CloseApplicationPrompt

    Private Sub CloseApplicationPrompt_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If chkDontShowAgain.Checked Then
            My.Settings.HideConfirmAppCloseReminder = True
            My.Settings.Save()
        End If
    End Sub
End Class
