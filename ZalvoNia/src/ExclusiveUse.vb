''' <summary>
''' Sets whether every aircraft is opened for exclusive use without asking
''' (My.Settings.ExclusiveUse). OK saves the choice, Cancel leaves it as it was.
''' </summary>
Public Class ExclusiveUse

    Private Sub ExclusiveUse_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If My.Settings.ExclusiveUse Then
            radioYes.Checked = True
        Else
            radioNo.Checked = True
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        My.Settings.ExclusiveUse = radioYes.Checked
        My.Settings.Save()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
