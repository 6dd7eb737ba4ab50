''' <summary>
''' Reminds the user to update the aircraft's last flight date before leaving it. Yes keeps the
''' user on the aircraft to enter the date; No goes on (the caller counts the date as handled).
''' "Don't show again" sets My.Settings.HideLastFlightDateReminder however the dialog closes.
''' </summary>
Public Class LastFlightDateReminder

    Private Sub LastFlightDateReminder_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If chkDontShowAgain.Checked Then
            My.Settings.HideLastFlightDateReminder = True
            My.Settings.Save()
        End If
    End Sub
End Class
