''' <summary>
''' Shown by CheckAppStatus while this copy is not registered. It shows the trial days left; OK goes on
''' only while trial days remain or once the copy has been registered, Register starts the
''' registration program, and Cancel (Exit) returns Cancel so the caller ends the program.
''' </summary>
Public Class Demo

    Private Sub Demo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowStatus()
    End Sub

    ''' <summary>
    ''' Trial days left as Registration counts them (-1 once the trial is over).
    ''' </summary>
    Private Function GetDaysLeft() As Integer
        Using reg As New Registration
            Return reg.GetRemainingDemoDays()
        End Using
    End Function

    Private Function IsRegistered() As Boolean
        Using reg As New Registration
            Return reg.IsApplicationRegistered()
        End Using
    End Function

    Private Sub ShowStatus()
        If IsRegistered() Then
            lblDaysLeft.Text = "This copy of ZalvoNia has been registered.  Press OK to continue."
            lblDaysLeft.ForeColor = System.Drawing.Color.Blue
            Return
        End If
        Dim nDays As Integer = GetDaysLeft()
        If nDays > 0 Then
            lblDaysLeft.Text = String.Format("You have {0} day(s) left in your trial period.", nDays)
            lblDaysLeft.ForeColor = System.Drawing.Color.Blue
        Else
            lblDaysLeft.Text = "Your trial period has expired.  Please register this copy to continue using ZalvoNia."
            lblDaysLeft.ForeColor = System.Drawing.Color.Red
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Not IsRegistered() AndAlso GetDaysLeft() <= 0 Then
            MessageBox.Show("Your trial period has expired." & vbNewLine & vbNewLine & _
                            "Press 'Register' to register this copy, or 'Exit' to close ZalvoNia.", _
                            "Trial Expired", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ShowStatus()
            Return
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.Click
        Dim frmMain As ZalvoNia = TryCast(Me.Owner, ZalvoNia)
        If frmMain IsNot Nothing Then
            frmMain.DoAppRegistration()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
