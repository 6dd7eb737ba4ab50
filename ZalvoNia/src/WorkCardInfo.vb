''' <summary>
''' Explains the work card before it is built. OK goes on to the card, Cancel stops. "Don't show
''' again" sets My.Settings.HideWorkCardReminder however the dialog closes.
''' </summary>
Public Class WorkCardInfo

    Private Sub WorkCardInfo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If chkDontShowAgain.Checked Then
            My.Settings.HideWorkCardReminder = True
            My.Settings.Save()
        End If
    End Sub
End Class
