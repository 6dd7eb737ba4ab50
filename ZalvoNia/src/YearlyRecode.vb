''' <summary>
''' Shown by CheckAppStatus when the registration has 15 or fewer days left. It shows the days
''' left; OK goes on only while days remain, Renew starts the registration program, and Cancel
''' (Exit) returns Cancel so the caller ends the program.
''' </summary>
Public Class YearlyRecode

    ''' <summary>
    ''' Days left on the registration, as Util.GetDaysRemaining counts them.
    ''' </summary>
    Private Function GetDaysLeft() As Integer
        Dim utilInst As New Util
        Return utilInst.GetDaysRemaining("ZalvoNia", Application.ProductVersion)
    End Function

    Private Sub ShowStatus(ByVal nDays As Integer)
        If nDays > 0 Then
            lblDaysLeft.Text = String.Format("Your ZalvoNia registration expires in {0} day(s).", nDays)
            lblDaysLeft.ForeColor = System.Drawing.Color.Blue
        Else
            lblDaysLeft.Text = "Your ZalvoNia registration has expired.  Please renew it to continue using ZalvoNia."
            lblDaysLeft.ForeColor = System.Drawing.Color.Red
        End If
    End Sub

    Private Sub YearlyRecode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowStatus(GetDaysLeft())
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Read again, since the registration may have been renewed while the dialog was open.
        Dim nDays As Integer = GetDaysLeft()
        If nDays <= 0 Then
            MessageBox.Show("Your registration has expired." & vbNewLine & vbNewLine & _
                            "Press 'Renew' to renew your registration, or 'Exit' to close ZalvoNia.", _
                            "Registration Expired", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ShowStatus(nDays)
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
