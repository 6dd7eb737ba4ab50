''' <summary>
''' Asks for a confirmation word and, only when it matches, calls Support.SuperUnlockAircraft and
''' reports the result. The dialog returns OK only after a successful unlock. A wrong word or a
''' failed call shows a message and leaves the dialog open for another try.
''' </summary>
Public Class SuperUnlock
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim sMatch As String = "unlock"
        Dim sCode As String
        sCode = edCode.Text
        If String.IsNullOrEmpty(sCode) Then
            MessageBox.Show("Please enter word mentioned in the red text and then press OK.", "Invalid Code", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        ' Lowercasing the input makes the check case-insensitive, so "UNLOCK" also matches; sMatch
        ' must stay lowercase for this to hold.
        sCode = sCode.ToLower
        If String.Compare(sMatch, sCode) <> 0 Then
            MessageBox.Show("Invalid code entered.  Please try again.", "Invalid Code", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            If Support.SuperUnlockAircraft() = False Then
                MessageBox.Show("Error during unlock!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Database has been unlocked.", "Database Updated", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub
End Class
