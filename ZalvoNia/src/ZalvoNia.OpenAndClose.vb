Imports System.IO
Imports System.Data.OleDb

Partial Public Class ZalvoNia
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validates and backs up the database, stores it in settings, applies access rights and fills
    ''' the aircraft list. Returns False only when validation fails.
    ''' </summary>
    Private Function OpenFile(ByVal sFileName As String, ByVal bPromptForDefault As Boolean) As Boolean
        Dim bReturn As Boolean = True

        If VerifyDBIsZalvoNiaData(sFileName) = False Then
            ' A failed check leaves context items disabled and m_bConnectedToDB False. It returns
            ' before any backup or setting change.
            EnableApplicationContextItems(False)

            MessageBox.Show(sFileName & vbCrLf & "is not a valid ZalvoNia database." & vbCrLf & vbCrLf & _
                           "Please try a different database." & vbCrLf & vbCrLf & _
                           "(If this is a mapped drive connection, Tech Support may be able to fix with a settings change.)", "Error!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            m_bConnectedToDB = False
            Return False

        End If

        ' Build backup file name to see if it exists before trying to backup using the Util function
        Dim sSuffixDay As String = Now.Day()
        ' Day, month and year come from the local clock, in that order, joined without separators
        ' or zero padding.
        Dim sBackupDB As String = sSuffixDay & Now.Month() & Now.Year() & ".dbf"
        Dim sBackupFileName As String = String.Empty

        ' Remote sessions use the per-user local app data folder. Otherwise the folder shared by
        ' all users of the machine is used.
        If IsRemoteSession() = True Then
            sBackupFileName = Path.Combine(Application.LocalUserAppDataPath, "ZalvoNia\ZalvoNiaData_") & sBackupDB
        Else
            sBackupFileName = Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ZalvoNia\ZalvoNiaData_") & sBackupDB
        End If

        ' Delete check for any old backups of MTraxdata file (2+ days old)
        DeleteOldBackupFiles()
        ' We know the DB file is good at this point (valid), so backup now before we RECLINDEX for tbAircraft
        BackupDBFile()

        ' Set DB path, used to access database
        SetDBPath(sFileName)
        ' Set only after the backup and SetDBPath, so a failed validation never marks the form
        ' connected.
        m_bConnectedToDB = True
        ' Only a path containing a directory separator is stored in DatabasePath. A bare file
        ' name leaves the previous value.
        If m_PrimaryDBPath.Contains(Path.DirectorySeparatorChar) Then
            ' Set default database in Settings (user scope) to simplify launching ZalvoNia with this database next time (local or remote)
            My.Settings.DatabasePath = m_PrimaryDBPath
            My.Settings.Save()
        End If

        ' DatabasePath above is updated on every successful open. DefaultDatabase changes only on
        ' Yes here.
        If bPromptForDefault = True Then
            Dim sMsgTxt As String = ""

            ' Ask user if they want to set this as the default DB
            sMsgTxt = "Do you want to set " & m_PrimaryDBPath & " as your default database?" & vbCrLf & _
                   "(You can select ""Yes"" so that you're not asked in the future.)"
            If MessageBox.Show(sMsgTxt, "Set as Default Database", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                SetDefaultDatabase(m_PrimaryDBPath)
            End If
        End If

        If sFileName.Contains(Path.DirectorySeparatorChar) = True Then

            ' The drive comes from the first character of m_PrimaryDBPath, e.g. "C" for a path
            ' starting "C:\". When sFileName has no directory separator, the menu item keeps its
            ' previous visibility.
            Dim oDriveInfo As DriveInfo = Nothing
            If Not m_PrimaryDBPath.StartsWith("\\") Then oDriveInfo = New DriveInfo(m_PrimaryDBPath.Substring(0, 1))

            If oDriveInfo Is Nothing OrElse oDriveInfo.DriveType = DriveType.Network Then
                ' Show the 'My Network Connection' menu item
                NetworkConnectionToolStripMenuItem.Visible = True
            Else
                NetworkConnectionToolStripMenuItem.Visible = False
            End If
        End If

        ' Everything is enabled first and then restricted. Swapping the order would leave
        ' non-admins with full menus.
        EnableApplicationContextItems(True)
        ' If people are using this app but do not have permitted access, disable certain menu items, only enable for admin access levels
        If m_bSecurityEnabled Then
            ' Admins with security on keep whatever state these items already had.
            If m_userAccessLevel <> K_ACCESS_LEVEL.admin Then
                NewToolStripMenuItem.Enabled = False
                NewToolStripMenuItem.ToolTipText = K_NEED_PERMISSION
                NewAircraftSelectToolStripBtn.Enabled = False
                NewAircraftSelectToolStripBtn.ToolTipText = K_NEED_PERMISSION
                DeleteAircraftSelectToolStripBtn.Enabled = False
                DeleteAircraftSelectToolStripBtn.ToolTipText = K_NEED_PERMISSION
                DatabaseUtilitiesToolStripMenuItem.Enabled = False
                ImportZalvoNiaFilesToolStripMenuItem.Enabled = False
                ImportZalvoNia2xFilesToolStripMenuItem.Enabled = False
                ExportAircraftDetailsToolStripMenuItem.Enabled = False
            End If
        Else
            ' With security off, these four are re-enabled explicitly, since the tab Deselecting
            ' handler may have disabled them.
            DatabaseUtilitiesToolStripMenuItem.Enabled = True
            ImportZalvoNiaFilesToolStripMenuItem.Enabled = True
            ImportZalvoNia2xFilesToolStripMenuItem.Enabled = True
            ExportAircraftDetailsToolStripMenuItem.Enabled = True
        End If

        'Insert locked column
        If AllAircraftListView.Columns.Item(1).Text <> "Locked" Then
            ' The check keeps a reopen from adding a second Locked column. The list view must
            ' already have at least two columns.
            AllAircraftListView.Columns.Insert(1, "Locked", 46, HorizontalAlignment.Center)
        End If

        ' Go check and add any new table columns here, earlier ZalvoNia version databases may be missing columns not in this database
        AlterTable(m_PrimaryConnStr)

        ' Runs after AlterTable, so the list is read from the updated table layout.
        RefreshAircraftListView()
        If AllAircraftListView.Items.Count = 0 Then
            MessageBox.Show("No aircraft in selected database." + vbCrLf + vbCrLf + "You may add aircraft by clicking 'New Aircraft' or import existing" + vbCrLf + "ZalvoNia files by selecting 'Import ZalvoNia Files' from the 'Tools' menu.", "Welcome!", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        AppToolStripStatus.Text = "Ready"

        ' An interval of 0 disposes the timer for the rest of the session. FormClosing stops and
        ' disposes it again.
        If My.Settings.AircraftListRefreshInterval = 0 Then
            'auto refresh disabled
            RefreshTimer.Stop()
            RefreshTimer.Enabled = False
            RefreshTimer.Dispose()
        End If
        ' bReturn is never changed, so every path past validation returns True.
        Return bReturn

    End Function

    ''' <summary>
    ''' Kept separate from DatabasePath, which OpenFile updates on every open. Saved immediately.
    ''' </summary>
    Private Sub SetDefaultDatabase(ByVal sFileName As String)
        'save the default DB selection here
        My.Settings.DefaultDatabase = sFileName
        My.Settings.Save()

    End Sub

    Private Sub mnuFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileOpen.Click
        If dlgOpen.ShowDialog() = DialogResult.OK Then
            ' Open database file with lookup values
            OpenFile(dlgOpen.FileName, True)
        End If
    End Sub

    Private Sub m_MruList_OpenFile(ByVal file_name As String) Handles m_MruList.OpenFile
        OpenFile(file_name, True)

    End Sub

    ''' <summary>
    ''' Returns True when leaving the detail page or the current step must be blocked for a missing
    ''' last flight date.
    ''' </summary>
    Private Function LastFlightDateNotUpdated() As Boolean
        Dim bReturn As Boolean = False

        ' make sure user wants to see reminder
        If My.Settings.HideLastFlightDateReminder = True Then
            ' With the reminder hidden, the flag is forced True, so the Deselecting handler treats
            ' the date as updated and goes on to unlock.
            m_bLastFlightDateChanged = True
            Return bReturn
        End If

        ' And does not short-circuit, so all three conditions are evaluated and m_SelectedAircraft
        ' must be set here. The reminder shows only to an editing user holding this aircraft's
        ' lock in exclusive use. Unlike PromptToSaveChanges, view-only is tested here without
        ' regard to m_bSecurityEnabled.
        If m_userAccessLevel <> K_ACCESS_LEVEL.viewOnly And MySessionTime = m_SelectedAircraft.LockedAt And m_bExclusiveUse = True Then
            If m_bLastFlightDateChanged = False Then
                ' Show Reminder and if yes, wait for user to input date and set a flag to indicate its been updated
                Dim oDateReminder As LastFlightDateReminder = New LastFlightDateReminder

                Dim result As DialogResult = oDateReminder.ShowDialog(Me)

                ' Only No marks the date as handled. Yes, Cancel or closing the dialog keeps
                ' leaving blocked.
                If result = DialogResult.No Then
                    m_bLastFlightDateChanged = True

                Else
                    'User cancelled out of Last Flight Date Reminder, do not allow exit or next step without a date change
                    bReturn = True
                End If
            End If
        Else
            bReturn = False
        End If
        Return bReturn
    End Function

    ''' <summary>
    ''' Returns True only when the user chose to save and the save button was clicked. For view-only
    ''' users, a lock held by another session or no exclusive use, the question is skipped and the
    ''' database is always restored.
    ''' </summary>
    Private Function PromptToSaveChanges() As Boolean
        Dim bSaveData As Boolean = False

        ' handle checking which mode, if View, just undo and restore
        If (m_bSecurityEnabled = True And m_userAccessLevel = K_ACCESS_LEVEL.viewOnly) Or _
            MySessionTime <> m_SelectedAircraft.LockedAt Or m_bExclusiveUse = False Then
            Support.RestoreDatabase(m_PrimaryDBPath)
            Return False

        End If


        ' When nothing changed, bSaveData stays False and the database is still restored below.
        If m_bRecordChanged = True Then
            bSaveData = IIf(MessageBox.Show("Do you want to save your changes?", "Save Changes", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes, True, False)
        End If

        ' Call button click event to handle
        If bSaveData = True Then
            ' Perform click manually
            SaveAircraftDetailToolStripBtn.PerformClick()
        Else
            ' Add a restore function here after msgbox
            Support.RestoreDatabase(m_PrimaryDBPath)
        End If

        Return bSaveData

    End Function

    ''' <summary>
    ''' These three handlers only set the flag. Any keystroke, or just leaving the picker after
    ''' validation, satisfies the reminder even if the date value is unchanged.
    ''' </summary>
    Private Sub dtLastFlight_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtLastFlight.Validated
        m_bLastFlightDateChanged = True
    End Sub

    Private Sub dtLastFlight_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtLastFlight.KeyDown
        m_bLastFlightDateChanged = True
    End Sub

    Private Sub dtLastFlight_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtLastFlight.KeyPress
        m_bLastFlightDateChanged = True
    End Sub

    Private Sub ZalvoNiaMainTabCtl_Deselecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles ZalvoNiaMainTabCtl.Deselecting
        Try
            ' Reading Name throws when e.TabPage is Nothing. The catch then leaves the handler, so
            ' none of the checks below ever run without a page.
            If e.TabPage.Name = "FailWhenNullValue" Then

            End If
        Catch ex As Exception
            Exit Sub

        End Try

        ' checking for when you deselect the top menu item, effectively going to another form, but the detail page is chosen and you do not leave on OK button, otherwise it escapes
        If (e.Action = TabControlAction.Deselecting And e.TabPage.Name = "AircraftListTabPage") Then
            ' Disable Utilities menu when user is not in detail view
            DatabaseUtilitiesToolStripMenuItem.Enabled = False
            ' These menu states are the reverse of the DetailTabPage branch below, so change them
            ' as a pair.
            ImportZalvoNiaFilesToolStripMenuItem.Enabled = False
            ImportZalvoNia2xFilesToolStripMenuItem.Enabled = False
            ExportAircraftDetailsToolStripMenuItem.Enabled = False
            RemoveAnItemToShelfToolStripMenuItem.Enabled = True
            ShelvedItemsToolStripMenuItem.Enabled = True
            RemoveAnAssemblyToShelfToolStripMenuItem.Enabled = True
            ShelvedAssembliesToolStripMenuItem.Enabled = True
            EditHourToolStripMenuItem.Enabled = True
            NewToolStripMenuItem.Enabled = False
            OpenDBToolStripMenuItem.Enabled = False
            UnlockSystemToolStripMenuItem.Enabled = False
            ' Save user attribute settings before load to db
            SaveAircraftListColumnLocations()

        ElseIf (e.Action = TabControlAction.Deselecting And e.TabPage.Name = "DetailTabPage") Then
            ' Enable Utilities menu when so that user can get to them even in the detail view
            DatabaseUtilitiesToolStripMenuItem.Enabled = True
            ' These are set before the save and last-flight-date checks below, which may still
            ' cancel leaving the detail page.
            ImportZalvoNiaFilesToolStripMenuItem.Enabled = True
            ImportZalvoNia2xFilesToolStripMenuItem.Enabled = True
            ExportAircraftDetailsToolStripMenuItem.Enabled = True
            RemoveAnItemToShelfToolStripMenuItem.Enabled = False
            ShelvedItemsToolStripMenuItem.Enabled = False
            RemoveAnAssemblyToShelfToolStripMenuItem.Enabled = False
            ShelvedAssembliesToolStripMenuItem.Enabled = False
            EditHourToolStripMenuItem.Enabled = False
            NewToolStripMenuItem.Enabled = True
            OpenDBToolStripMenuItem.Enabled = True
            UtilitiesToolStripMenuItem.Enabled = True
            UnlockSystemToolStripMenuItem.Enabled = True

        End If

        If (e.Action = TabControlAction.Deselecting And e.TabPage.Name = "DetailTabPage") Then
            If m_bRecordChanged = True Then
                ' Messagebox asking user if they want to save changes
                If PromptToSaveChanges() = True Then
                    ' After a save, the tab change is cancelled and the inner view reset, so the
                    ' user stays on the detail page. After declining, the flag is cleared and
                    ' leaving continues.
                    AircraftViewsTabCtl.SelectedTab = TabViewAircraftViewTabPage
                    e.Cancel = True
                    Exit Sub
                Else
                    ' flag record change back to false
                    m_bRecordChanged = False
                End If
            End If

            ' force user to enter last flight date before leaving the form
            If m_bLastFlightDateChanged = False Then
                If LastFlightDateNotUpdated() = True Then

                    ' Cancelling and focusing the date picker keeps the aircraft locked and the
                    ' detail tab open.
                    e.Cancel = True
                    dtLastFlight.Focus()
                    Exit Sub
                Else
                    ' Need to handle selecting item from any other tab but this tab
                    ' assume this is the active tab
                    AircraftViewsTabCtl.SelectedTab = TabViewAircraftViewTabPage

                    ' The unlock runs before RefreshAircraftListView, so the refreshed list is
                    ' read after the lock is released. The detail tab is removed last.
                    UnlockAircraft(m_nSelectedAircraftID)
                    RefreshAircraftListView()
                    ZalvoNiaMainTabCtl.TabPages.Remove(DetailTabPage)

                    ' Clear Aircraft ID & Map to nothing, so as not to confuse next entry
                    Try
                        ' The Try covers m_SelectedAircraft being Nothing. m_nSelectedAircraftID
                        ' is cleared first, so it is reset even then.
                        m_nSelectedAircraftID = 0
                        m_SelectedAircraft.AircraftID = 0
                    Catch ex As Exception

                    End Try

                End If
            Else
                ' Need to handle selecting item from any other tab but this tab
                ' assume this is the active tab
                If (e.Action = TabControlAction.Deselecting And e.TabPage.Name = "DetailTabPage") Then
                    ' This is the same teardown as the branch above, for when the date was already
                    ' updated, but AircraftViewsTabCtl stays on its current page.
                    UnlockAircraft(m_nSelectedAircraftID)
                    RefreshAircraftListView()
                    ZalvoNiaMainTabCtl.TabPages.Remove(DetailTabPage)

                    ' Clear Aircraft ID & Map to nothing, so as not to confuse next entry
                    Try
                        m_nSelectedAircraftID = 0
                        m_SelectedAircraft.AircraftID = 0
                    Catch ex As Exception

                    End Try

                End If
            End If
        End If

    End Sub

    ' Mono moves the focus out of a removed page before the tab control updates its selected
    ' index, and the control's Enter then reads a page past the end: the menu takes the focus.
    Private Sub ZalvoNiaMainTabCtl_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles ZalvoNiaMainTabCtl.ControlRemoved
        If e.Control.Contains(ActiveControl) Then ActiveControl = ZalvoNiaMenuStrip
    End Sub

    ' All other controls called on change of data entry
    Private Sub ZalvoNiaMainTabCtl_Deselected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles ZalvoNiaMainTabCtl.Deselected
        ' A Nothing m_SelectedAircraft lands in the catch, which still resets the title bar.
        Try
            If ((e.Action = TabControlAction.Deselected) And _
                (e.TabPage.Name = "DetailTabPage")) Then
                m_SelectedAircraft.AircraftID = 0
                SetTitleBarText(False)
            End If
        Catch ex As Exception
            SetTitleBarText(False)
        End Try

        ' Set after every deselect, whichever page was left.
        m_bIgnoreTextChange = True
    End Sub

    Private Sub ReleaseNotesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReleaseNotesToolStripMenuItem.Click
        Dim sPath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
        Dim oProcess As Diagnostics.Process = New Process

        Try
            ' open the local release notes document
            oProcess.StartInfo.FileName = Path.Combine(sPath, "ZalvoNia\ReleaseNotes.pdf")

            'Properties of the new process
            oProcess.StartInfo.Verb = "Open"
            oProcess.StartInfo.CreateNoWindow = True
            Util.UseDesktopOpener(oProcess.StartInfo)
            'Start the process
            oProcess.Start()
        Catch ex As System.ComponentModel.Win32Exception
            ' Code 2 is the Win32 file-not-found error. Other Win32 errors pass without a message,
            ' and other exception types are not caught here.
            If ex.NativeErrorCode = 2 Then
                MsgBox("Release notes file: ReleaseNotes.pdf not found.", vbCritical)
            End If
        End Try

    End Sub

    Private Sub edTailNum_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edTailNum.Validating
        ' Only an error icon is set and e.Cancel is never set, so focus can still leave an empty
        ' field. The same holds for edCreatedBy.
        If String.IsNullOrEmpty(edTailNum.Text) Then
            ErrAircraftMsg.SetError(edTailNum, "Tail/Registration number required")
        Else
            ErrAircraftMsg.SetError(edTailNum, "")
        End If
    End Sub

    Private Sub edCreatedBy_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edCreatedBy.Validating
        If String.IsNullOrEmpty(edCreatedBy.Text) Then
            ErrAircraftMsg.SetError(edCreatedBy, "Created By name required")
        Else
            ErrAircraftMsg.SetError(edCreatedBy, "")
        End If
    End Sub

    Private Sub RestoreDatabaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestoreDatabaseToolStripMenuItem.Click
        ' Show the restore database dialog.

        Dim oRestoreDatabase As New RestoreDatabase
        oRestoreDatabase.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' Closing order is: confirm, discard view-only edits, warn about unsaved changes, then unlock,
    ''' stop the timer and save layout. Any cancel returns before the aircraft is unlocked.
    ''' </summary>
    Private Sub ZalvoNia_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' check user setting for whether to bypass this confirmation form to close the application
        If My.Settings.HideConfirmAppCloseReminder = False Then
            Dim closeDialog As New CloseApplicationPrompt

            Dim result As DialogResult = closeDialog.ShowDialog(Me)

            ' Only No cancels. Any other result continues closing.
            If result = DialogResult.No Then
                ' do not close app
                e.Cancel = True
                Exit Sub
            End If
        End If

        ' check if user is in ViewOnly mode, just restore DB without asking
        If m_bSecurityEnabled = True And m_userAccessLevel = K_ACCESS_LEVEL.viewOnly Then
            ' Clearing the flag here keeps view-only users from seeing the unsaved-changes warning
            ' below.
            Support.RestoreDatabase(m_PrimaryDBPath)
            ' flag record change back to false
            m_bRecordChanged = False
        End If

        ' check if any changes have been made, prompt to save first
        If m_bRecordChanged = True And m_bExclusiveUse = True Then
            ' The warning also needs exclusive use. Without it, closing continues without asking
            ' and without a restore here.
            Dim strMsgText As String = "Aircraft information changed.  Closing the application will lose changes." + vbCrLf + _
                "Do you want to close now and lose your changes?"
            ' Button2 (No) is the default, so pressing Enter keeps the application open.
            If MessageBox.Show(strMsgText, "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                ' do not close app
                e.Cancel = True
                Exit Sub
            Else
                ' user wants to abort any changes, need to restore the DB here
                Support.RestoreDatabase(m_PrimaryDBPath)
            End If

        End If

        ' Called with the current ID, which is 0 when no aircraft is open.
        UnlockAircraft(m_nSelectedAircraftID)

        'stop and dispose aircraft list view refresh timer
        RefreshTimer.Stop()
        RefreshTimer.Enabled = False
        RefreshTimer.Dispose()

        'save sizes/locations of this form
        Try
            ' Failures saving form or column layout are swallowed, so they never stop the close.
            FormSettings.SaveSettings(Me)

        Catch ex As Exception

        End Try

        Try
            SaveAircraftListColumnLocations()
        Catch ex As Exception

        End Try

        Me.Visible = False

        ' regardless of login type, make sure the ZalvoNia login variable is cleared when closing the app
        Environment.SetEnvironmentVariable("ZalvoNiaLoaded", "", EnvironmentVariableTarget.User)

    End Sub

    ' Builds a timestamped backup name for the original database
    Private Function UpdateOriginalDatabase() As Boolean
        Dim bReturn As Boolean = True

        ' Returns True without building a name when no database is connected.
        If m_bConnectedToDB = False Then Return True
        Dim sFileName As String = m_PrimaryDBPath
        ' Time parts are also unpadded and unseparated, e.g. hour 9, minute 5, second 7 add "957".
        sFileName = sFileName & "-" & Now.Day & Now.Month & Now.Year & Now.Hour & Now.Minute & Now.Second & ".bak"

        Return bReturn

    End Function

    Private Sub AircraftDetailListView_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AirframeDetailListView.MouseDown, Eng1DetailListView.MouseDown, Eng2DetailListView.MouseDown, Eng3DetailListView.MouseDown, Eng4DetailListView.MouseDown, Prop1DetailListView.MouseDown, Prop2DetailListView.MouseDown, Prop3DetailListView.MouseDown, Prop4DetailListView.MouseDown, APUDetailListView.MouseDown
        ' With security on, non-admins never get the context menu. With security off, everyone
        ' does.
        If (m_bSecurityEnabled = True) And m_userAccessLevel <> K_ACCESS_LEVEL.admin Then
            Exit Sub
        End If

        If e.Button = MouseButtons.Right Then
            ' One handler serves all ten detail list views. The menu opens at the click point
            ' relative to the clicked list.
            DetailPageContextMenuStrip.Show(CType(sender, Control), e.Location)
        End If
    End Sub

    ''' <summary>
    ''' Each detail tab maps to its own list view and backing ArrayList. The pair must match, since
    ''' the move uses the index from one in the other.
    ''' </summary>
    Private Sub ContextMoveUpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextMoveUpToolStripMenuItem.Click
        ' Get Which ListView Control has focus
        Dim SelectedListItems As ListView.SelectedListViewItemCollection = Nothing
        Dim SelectedListView As ListView = Nothing
        Dim SelectedArrayList As ArrayList = Nothing

        ' Determine which tab the user is on and assume that is the index to move up
        If TabControl2.SelectedTab.Equals(DetailAirframeTabPage) Then
            SelectedListItems = AirframeDetailListView.SelectedItems
            SelectedListView = AirframeDetailListView
            SelectedArrayList = m_airframeItemsList
        ElseIf TabControl2.SelectedTab.Equals(DetailEng1TabPage) Then
            SelectedListItems = Eng1DetailListView.SelectedItems
            SelectedListView = Eng1DetailListView
            SelectedArrayList = m_eng1ItemsList
        ElseIf TabControl2.SelectedTab.Equals(DetailEng2TabPage) Then
            SelectedListItems = Eng2DetailListView.SelectedItems
            SelectedListView = Eng2DetailListView
            SelectedArrayList = m_eng2ItemsList
        ElseIf TabControl2.SelectedTab.Equals(DetailEng3TabPage) Then
            SelectedListItems = Eng3DetailListView.SelectedItems
            SelectedListView = Eng3DetailListView
            SelectedArrayList = m_eng3ItemsList
        ElseIf TabControl2.SelectedTab.Equals(DetailEng4TabPage) Then
            SelectedListItems = Eng4DetailListView.SelectedItems
            SelectedListView = Eng4DetailListView
            SelectedArrayList = m_eng4ItemsList
        ElseIf TabControl2.SelectedTab.Equals(DetailProp1TabPage) Then
            SelectedListItems = Prop1DetailListView.SelectedItems
            SelectedListView = Prop1DetailListView
            SelectedArrayList = m_prop1ItemsList
        ElseIf TabControl2.SelectedTab.Equals(DetailProp2TabPage) Then
            SelectedListItems = Prop2DetailListView.SelectedItems
            SelectedListView = Prop2DetailListView
            SelectedArrayList = m_prop2ItemsList
        ElseIf TabControl2.SelectedTab.Equals(DetailProp3TabPage) Then
            SelectedListItems = Prop3DetailListView.SelectedItems
            SelectedListView = Prop3DetailListView
            SelectedArrayList = m_prop3ItemsList
        ElseIf TabControl2.SelectedTab.Equals(DetailProp4TabPage) Then
            SelectedListItems = Prop4DetailListView.SelectedItems
            SelectedListView = Prop4DetailListView
            SelectedArrayList = m_prop4ItemsList
        ElseIf TabControl2.SelectedTab.Equals(DetailAPUTabPage) Then
            SelectedListItems = APUDetailListView.SelectedItems
            SelectedListView = APUDetailListView
            SelectedArrayList = m_APUItemsList

        End If

        ' Check for No Selected Items - then dont do anything
        If SelectedListItems.Count = 0 Then
            ' Shown when nothing is selected. No index is written then.
            MsgBox("Please select an item to move up and try again.", MsgBoxStyle.Exclamation, "Warning")
            Exit Sub
        End If

        ' Now we have an arraylist that we can work with!
        MoveMenuItemUp(SelectedListItems, SelectedListView, SelectedArrayList)

    End Sub

    ' Swaps the IDs of an item with another item in the list view
    Private Sub MoveMenuItemUp(ByVal SelectedListItems As ListView.SelectedListViewItemCollection, ByVal SelectedListView As ListView, ByVal SelectedArrayList As ArrayList)
        Dim ComponentItem As ACComponent
        Dim OldComponent As ACComponent
        Dim DBConnection As OleDbConnection = Nothing

        Dim nSelectedIndex As Integer

        ' Only the first selected item moves. Its list view position is used as its position in
        ' SelectedArrayList, so both must hold the same items in the same order.
        nSelectedIndex = SelectedListItems(0).Index  '<- Zero based

        ' No point trying to move up an item already at the top of the list
        If nSelectedIndex = 0 Then
            ' The top item returns before the record-changed flag is set, so nothing is marked
            ' changed.
            Exit Sub
        End If

        ' Set Record Changed Flag and title bar
        m_bRecordChanged = True
        ' Set before the index writes reach the work database. Leaving the detail page then asks
        ' to save, and declining calls Support.RestoreDatabase.
        SetTitleBarText(True)

        ' Save Temp var
        OldComponent = SelectedArrayList.Item(nSelectedIndex)

        ' Remove the record from the arraylist that is being moved
        SelectedArrayList.RemoveAt(nSelectedIndex)
        ' Insert relocated array item at new location index
        SelectedArrayList.Insert(nSelectedIndex - 1, OldComponent)

        ' Update Indexes for All Items
        Me.Cursor = Cursors.WaitCursor
        ' The database index is one-based while the list view index is zero-based. For items A, B,
        ' C, D with C selected (index 2), the list becomes A, C, B, D and the writes give A=1,
        ' C=2, B=3, D=4.
        Dim CurrentIndex As Integer = 1
        Dim DefaultComponent = New ACComponent
        Dim UpdateComponent = New ACComponent

        Dim bHaveConnection As Boolean = GetWorkDBConnection(DBConnection)

        For Each ComponentItem In SelectedArrayList

            ' Every item is rewritten, not only the two that swapped, so the stored indexes are
            ' always a gapless 1..n in list order.
            UpdateComponent.UpdateComponentItemIndex(DBConnection, ComponentItem.ComponentID, CurrentIndex)
            CurrentIndex += 1
        Next


        'Close Connection
        DBConnection.Close()
        DBConnection.Dispose()
        DBConnection = Nothing

        ' Refresh Current View Only
        RefreshActivePageView(GetSelectedTabNumber, 1)
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub DueListAircraftViewTabPage_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DueListAircraftViewTabPage.Enter
        ' Mono raises Enter again when focus moves between the page's own controls, e.g. from the
        ' list to Work Card, and at every click in the page once a message box has taken the
        ' window's focus; refreshing then would drop the rows the user selected.
        If DueListAircraftViewTabPage.ContainsFocus OrElse Not Me.ContainsFocus Then Exit Sub
        RefreshQuickDueListView()
        Dim selectedItems As ListView.SelectedListViewItemCollection

        selectedItems = QuickDueListView.SelectedItems()

    End Sub

    ''' <summary>
    ''' TabNumber 1 is the airframe, 2 to 5 engines 1 to 4, 6 to 9 props 1 to 4, and 10 the APU.
    ''' TrackBy 0 reads hours and 1 cycles. 2 (RIN) and 4 (landings) exist only for the airframe,
    ''' and 3 reads nothing.
    ''' </summary>
    Private Function GetAverageTime(ByVal aircraftItem As ACComponent) As Double

        Dim oAverage As Double = 0

        ' Now we've got a sub-item, display the appropriate data in the list view
        Select Case aircraftItem.TabNumber

            Case 1
                ' Get the airframe information - we only need total time and cycle values here
                Select Case aircraftItem.TrackBy

                    Case 0
                        oAverage = m_SelectedAircraft.AirframeAvgHours
                    Case 1
                        oAverage = m_SelectedAircraft.AirframeAvgCycles
                    Case 2
                        oAverage = m_SelectedAircraft.AirframeAvgRIN
                    Case 3
                        ' not enough info to deal with this case yet
                    Case 4
                        oAverage = m_SelectedAircraft.AirframeAvgLandings
                End Select

            Case 2
                ' Get the Engine1 information
                Select Case aircraftItem.TrackBy
                    Case 0
                        oAverage = m_SelectedAircraft.Eng1AvgHours
                    Case 1
                        oAverage = m_SelectedAircraft.Eng1AvgCycles
                    Case 2
                        ' Not supported on engine items
                    Case 3
                        ' not enough info to deal with this case yet
                    Case 4
                        ' Not supported on engine items
                End Select

            Case 3
                ' Get the Engine2 information
                Select Case aircraftItem.TrackBy
                    Case 0
                        oAverage = m_SelectedAircraft.Eng2AvgHours
                    Case 1
                        oAverage = m_SelectedAircraft.Eng2AvgCycles
                    Case 2
                        ' Not supported on engine items
                    Case 3
                        ' not enough info to deal with this case yet
                    Case 4
                        ' Not supported on engine items
                End Select

            Case 4
                ' Get the Engine3 information
                Select Case aircraftItem.TrackBy
                    Case 0
                        oAverage = m_SelectedAircraft.Eng3AvgHours
                    Case 1
                        oAverage = m_SelectedAircraft.Eng3AvgCycles
                    Case 2
                        ' Not supported on engine items
                    Case 3
                        ' not enough info to deal with this case yet
                    Case 4
                        ' Not supported on engine items
                End Select

            Case 5
                ' Get the Engine4 information
                Select Case aircraftItem.TrackBy
                    Case 0
                        oAverage = m_SelectedAircraft.Eng4AvgHours
                    Case 1
                        oAverage = m_SelectedAircraft.Eng4AvgCycles
                    Case 2
                        ' Not supported on engine items
                    Case 3
                        ' not enough info to deal with this case yet
                    Case 4
                        ' Not supported on engine items
                End Select

            Case 6
                ' Get the Prop1 information
                Select Case aircraftItem.TrackBy
                    Case 0
                        oAverage = m_SelectedAircraft.Prop1AvgHours
                    Case 1
                        oAverage = m_SelectedAircraft.Prop1AvgCycles
                    Case 2
                        ' Not supported on Prop items
                    Case 3
                        ' not enough info to deal with this case yet
                    Case 4
                        ' Not supported on Prop items
                End Select

            Case 7
                ' Get the Prop2 information
                Select Case aircraftItem.TrackBy
                    Case 0
                        oAverage = m_SelectedAircraft.Prop2AvgHours
                    Case 1
                        oAverage = m_SelectedAircraft.Prop2AvgCycles
                    Case 2
                        ' Not supported on Prop items
                    Case 3
                        ' not enough info to deal with this case yet
                    Case 4
                        ' Not supported on Prop items
                End Select

            Case 8
                ' Get the Prop3 information
                Select Case aircraftItem.TrackBy
                    Case 0
                        oAverage = m_SelectedAircraft.Prop3AvgHours
                    Case 1
                        oAverage = m_SelectedAircraft.Prop3AvgCycles
                    Case 2
                        ' Not supported on Prop items
                    Case 3
                        ' not enough info to deal with this case yet
                    Case 4
                        ' Not supported on Prop items
                End Select

            Case 9
                ' Get the Prop4 information
                Select Case aircraftItem.TrackBy
                    Case 0
                        oAverage = m_SelectedAircraft.Prop4AvgHours
                    Case 1
                        oAverage = m_SelectedAircraft.Prop4AvgCycles
                    Case 2
                        ' Not supported on Prop items
                    Case 3
                        ' not enough info to deal with this case yet
                    Case 4
                        ' Not supported on Prop items
                End Select

            Case 10
                ' Get the APU information
                Select Case aircraftItem.TrackBy
                    Case 0
                        oAverage = m_SelectedAircraft.APUAvgHours
                    Case 1
                        oAverage = m_SelectedAircraft.APUAvgCycles
                    Case 2
                        ' Not supported on APU items
                    Case 3
                        ' not enough info to deal with this case yet
                    Case 4
                        ' Not supported on APU items
                End Select

        End Select

        ' Never returns 0. An unknown TabNumber or TrackBy, TrackBy 3, or a zero stored average
        ' all give 1, so dividing by this result cannot divide by zero.
        If oAverage = 0 Then
            oAverage = 1
        End If

        Return oAverage

    End Function

    ''' <summary>
    ''' Uses the same TabNumber and TrackBy mapping as GetAverageTime, but unsupported pairs return
    ''' 0 rather than 1.
    ''' </summary>
    Private Function GetTotalTime(ByVal aircraftItem As ACComponent) As Double

        Dim oTotalTime As Double = 0

        ' Now we've got a sub-item, display the appropriate data in the list view
        Select Case aircraftItem.TabNumber

            Case 1
                ' Get the airframe information - we only need total time and cycle values here
                Select Case aircraftItem.TrackBy

                    Case 0
                        oTotalTime = m_SelectedAircraft.AirframeHours
                    Case 1
                        oTotalTime = m_SelectedAircraft.AirframeCycles
                    Case 2
                        oTotalTime = m_SelectedAircraft.AirframeRIN
                    Case 3
                        ' not enough info to deal with this case yet
                    Case 4
                        oTotalTime = m_SelectedAircraft.AirframeLandings
                End Select

            Case 2
                ' Get the Engine1 information
                Select Case aircraftItem.TrackBy
                    Case 0
                        oTotalTime = m_SelectedAircraft.Eng1Hours
                    Case 1
                        oTotalTime = m_SelectedAircraft.Eng1Cycles
                    Case 2
                        ' Not supported on engine items
                    Case 3
                        ' not enough info to deal with this case yet
                    Case 4
                        ' Not supported on engine items
                End Select

            Case 3
                ' Get the Engine2 information
                Select Case aircraftItem.TrackBy
                    Case 0
                        oTotalTime = m_SelectedAircraft.Eng2Hours
                    Case 1
                        oTotalTime = m_SelectedAircraft.Eng2Cycles
                    Case 2
                        ' Not supported on engine items
                    Case 3
                        ' not enough info to deal with this case yet
                    Case 4
                        ' Not supported on engine items
                End Select

            Case 4
                ' Get the Engine3 information
                Select Case aircraftItem.TrackBy
                    Case 0
                        oTotalTime = m_SelectedAircraft.Eng3Hours
                    Case 1
                        oTotalTime = m_SelectedAircraft.Eng3Cycles
                    Case 2
                        ' Not supported on engine items
                    Case 3
                        ' not enough info to deal with this case yet
                    Case 4
                        ' Not supported on engine items
                End Select

            Case 5
                ' Get the Engine4 information
                Select Case aircraftItem.TrackBy
                    Case 0
                        oTotalTime = m_SelectedAircraft.Eng4Hours
                    Case 1
                        oTotalTime = m_SelectedAircraft.Eng4Cycles
                    Case 2
                        ' Not supported on engine items
                    Case 3
                        ' not enough info to deal with this case yet
                    Case 4
                        ' Not supported on engine items
                End Select

            Case 6
                ' Get the Prop1 information
                Select Case aircraftItem.TrackBy
                    Case 0
                        oTotalTime = m_SelectedAircraft.Prop1Hours
                    Case 1
                        oTotalTime = m_SelectedAircraft.Prop1Cycles
                    Case 2
                        ' Not supported on Prop items
                    Case 3
                        ' not enough info to deal with this case yet
                    Case 4
                        ' Not supported on Prop items
                End Select

            Case 7
                ' Get the Prop2 information
                Select Case aircraftItem.TrackBy
                    Case 0
                        oTotalTime = m_SelectedAircraft.Prop2Hours
                    Case 1
                        oTotalTime = m_SelectedAircraft.Prop2Cycles
                    Case 2
                        ' Not supported on Prop items
                    Case 3
                        ' not enough info to deal with this case yet
                    Case 4
                        ' Not supported on Prop items
                End Select

            Case 8
                ' Get the Prop3 information
                Select Case aircraftItem.TrackBy
                    Case 0
                        oTotalTime = m_SelectedAircraft.Prop3Hours
                    Case 1
                        oTotalTime = m_SelectedAircraft.Prop3Cycles
                    Case 2
                        ' Not supported on Prop items
                    Case 3
                        ' not enough info to deal with this case yet
                    Case 4
                        ' Not supported on Prop items
                End Select

            Case 9
                ' Get the Prop4 information
                Select Case aircraftItem.TrackBy
                    Case 0
                        oTotalTime = m_SelectedAircraft.Prop4Hours
                    Case 1
                        oTotalTime = m_SelectedAircraft.Prop4Cycles
                    Case 2
                        ' Not supported on Prop items
                    Case 3
                        ' not enough info to deal with this case yet
                    Case 4
                        ' Not supported on Prop items
                End Select

            Case 10
                ' Get the APU information
                Select Case aircraftItem.TrackBy
                    Case 0
                        oTotalTime = m_SelectedAircraft.APUHours
                    Case 1
                        oTotalTime = m_SelectedAircraft.APUCycles
                    Case 2
                        ' Not supported on APU items
                    Case 3
                        ' not enough info to deal with this case yet
                    Case 4
                        ' Not supported on APU items
                End Select

        End Select

        Return oTotalTime

    End Function

End Class
