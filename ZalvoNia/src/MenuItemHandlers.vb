''' <summary>
''' Shows an information message box saying the program reaches its database over the network, then
''' the path read from My.Settings.DatabasePath.
''' </summary>
Module MenuItemHandlers

    Sub NetworkConnectionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        MessageBox.Show("ZalvoNia is connected to a database over the network." & vbCrLf & vbCrLf &
                        "Connected to " + My.Settings.DatabasePath, "Network Connection to Database", MessageBoxButtons.OK, MessageBoxIcon.Information)


    End Sub

End Module
