''' <summary>
''' Fills the About dialog from the assembly's metadata when the form loads, and closes it when OK
''' is clicked.
''' </summary>
Public NotInheritable Class AboutZalvonia

    Private Sub AboutZalvonia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        'Set the title of the form.
        Dim applicationTitle As String
        ' If the Title attribute is empty, the assembly name without its extension is used
        ' instead, so the caption does not read just "About ".
        If My.Application.Info.Title <> "" Then
            applicationTitle = My.Application.Info.Title
        Else
            applicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("About {0}", applicationTitle)
        'Initialize all of the text displayed on the About Box.
        Dim appPath As String = Application.ExecutablePath
        ' The "Built On" date is the executable file's last write time, not a stored build stamp,
        ' so copying or touching the file changes it; it is shown as zero-padded
        ' month/day/four-digit year.
        Dim macDate As DateTime = System.IO.File.GetLastWriteTime(appPath)
        Dim sDate As String = String.Format("{0:00}/{1:00}/{2:0000}", macDate.Month, macDate.Day, macDate.Year)
        Me.LabelProductName.Text = My.Application.Info.ProductName
        Me.LabelVersion.Text = String.Format("Version {0}  (Built On {1}.)", My.Application.Info.Version.ToString, sDate)
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.LabelCompanyName.Text = "All rights reserved."
        Me.TextBoxDescription.Text = My.Application.Info.Description + vbNewLine + "Note: This software is protected by national and international copyright laws.  This software is the property of Dalvotra, Inc. and its use is subject to the license agreement."
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

End Class
