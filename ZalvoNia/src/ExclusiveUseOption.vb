''' <summary>
''' Asked when an aircraft is opened and exclusive use is not always granted. Exclusive (Yes) sets
''' ZalvoNia.m_bExclusiveUse so the aircraft is locked for this user and can be saved; View Only
''' (No) clears it so the aircraft opens without saving; Cancel returns Cancel and the caller
''' does not open the aircraft.
''' </summary>
Public Class ExclusiveUseOption

    Private Sub btnExclusive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExclusive.Click
        ZalvoNia.m_bExclusiveUse = True
        Me.DialogResult = Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub btnViewOnly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewOnly.Click
        ZalvoNia.m_bExclusiveUse = False
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
