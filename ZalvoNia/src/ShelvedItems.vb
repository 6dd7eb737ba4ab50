' Dialog that lists components stored on the shelf and copies chosen ones back onto the selected
' aircraft at a chosen position. Each Refresh method calls LoadShelvedItems. When the shelf file
' exists, that call reloads the whole shelf into m_ShelfData and m_ShelfItemList and appends the
' entries with matching tab numbers to a per-view list; each list view row carries its component
' in its Tag. Ten radio buttons, labelled in Load from the aircraft's tab texts, pick the
' destination tab number (1 to 10) that btnRestore_Click passes to RestoreComponentFromShelf.
' Every load replaces m_ShelfData, so the restore handler edits and saves the collection from the
' latest refresh, then refreshes all four views.
Imports System.Windows.Forms
Imports System.IO
Imports System.Environment

Public Class ShelvedItems

    ' Component array list containers
    Private m_airframeItemsList As New ArrayList
    Private m_engineItemsList As New ArrayList
    Private m_propItemsList As New ArrayList
    Private m_APUItemsList As New ArrayList
    ''' <summary>
    ''' All shelf entries converted to ACComponent by the most recent LoadShelvedItems call; rebuilt
    ''' from scratch on every load, so it reflects only the last read.
    ''' </summary>
    Private m_ShelfItemList As New ArrayList
    ''' <summary>
    ''' Collection from the most recent successful LoadShelvedItems call; btnRestore_Click removes
    ''' entries from this instance by SeqNum and saves it, so a load must have happened before a
    ''' restore.
    ''' </summary>
    Private m_ShelfData As ShelfComponentCollection

    Private m_sAirframeTabText As String     ' aircraft tab 1 text
    Private m_sEng1TabText As String         ' aircraft tab 2 text
    Private m_sEng2TabText As String         ' aircraft tab 3 text
    Private m_sEng3TabText As String         ' aircraft tab 4 text
    Private m_sEng4TabText As String         ' aircraft tab 5 text
    Private m_sProp1TabText As String        ' aircraft tab 6 text
    Private m_sProp2TabText As String        ' aircraft tab 7 text
    Private m_sProp3TabText As String        ' aircraft tab 8 text
    Private m_sProp4TabText As String        ' aircraft tab 9 text
    Private m_sAPUTabText As String          ' aircraft tab 10 text

    ''' <summary>
    ''' Created in Load and used again when the form closes, so closing relies on Load having run
    ''' first.
    ''' </summary>
    Dim FormSettings As FormSettingStore

    Private Sub ShelvedItems_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            FormSettings.SaveSettings(Me)
        Catch
            ' Just to trap all settings errors
        End Try
    End Sub

    ''' <summary>
    ''' Applies saved window placement, reads the selected aircraft's ten position labels, then
    ''' fills all four views from the shelf.
    ''' </summary>
    Private Sub ShelvedItems_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormSettings = New FormSettingStore("Software\ZalvoNiaWinPos\", Me.Name)
        FormSettings.ApplySettings(Me)

        Dim tmpAircraft As Aircraft = ZalvoNia.m_SelectedAircraft
        ' The ten tab texts below are read only after this lookup on the aircraft's own ID, which
        ' is handed the same Aircraft object.
        tmpAircraft.FindAircraftInWorkDB(tmpAircraft.AircraftID, tmpAircraft)
        ' Kept in fields because btnRestore_Click reuses them as the position name in its
        ' confirmation prompt.
        m_sAirframeTabText = tmpAircraft.Tab1Text
        m_sEng1TabText = tmpAircraft.Tab2Text
        m_sEng2TabText = tmpAircraft.Tab3Text
        m_sEng3TabText = tmpAircraft.Tab4Text
        m_sEng4TabText = tmpAircraft.Tab5Text
        m_sProp1TabText = tmpAircraft.Tab6Text
        m_sProp2TabText = tmpAircraft.Tab7Text
        m_sProp3TabText = tmpAircraft.Tab8Text
        m_sProp4TabText = tmpAircraft.Tab9Text
        m_sAPUTabText = tmpAircraft.Tab10Text

        ' Button order here matches tab numbers 1 to 10, the mapping btnRestore_Click uses when it
        ' reads which button is checked.
        radioAirframeRestore.Text = m_sAirframeTabText
        radioEng1Restore.Text = m_sEng1TabText
        radioEng2Restore.Text = m_sEng2TabText
        radioEng3Restore.Text = m_sEng3TabText
        radioEng4Restore.Text = m_sEng4TabText
        radioProp1Restore.Text = m_sProp1TabText
        radioProp2Restore.Text = m_sProp2TabText
        radioProp3Restore.Text = m_sProp3TabText
        radioProp4Restore.Text = m_sProp4TabText
        radioAPURestore.Text = m_sAPUTabText

        ' Each refresh re-reads the shelf; when the file exists, the APU refresh runs last, so
        ' m_ShelfData afterward comes from that load.
        RefreshAirframeView()
        RefreshEngineView()
        RefreshPropView()
        RefreshAPUView()
        radioAirframeRestore.Checked = True
    End Sub

    ''' <summary>
    ''' Returns the whole shelf plus the given components through the ByRef argument; nothing is
    ''' saved here.
    ''' </summary>
    Public Function AddItemsToShelf(ByRef componentsArray As ArrayList) As Boolean
        Dim bOk As Boolean = True
        Dim existingArray As New ArrayList

        ' Load the shelf, then add & save new array to component array
        LoadShelvedItems(existingArray, -1)

        Dim addComponent As ACComponent
        For Each addComponent In componentsArray
            existingArray.Add(addComponent)
        Next

        ' Clear components array and return shelf contents (existing + new)
        componentsArray.Clear()
        componentsArray = existingArray
        ' bOk is never changed, so this is always True.
        Return bOk
    End Function

    ''' <summary>
    ''' Appends to componentsArray without clearing it, so callers can collect several tab numbers
    ''' into one list by repeated calls. Returns False only when the shelf file is absent, leaving
    ''' every list and m_ShelfData untouched; otherwise True, even when nothing matched.
    ''' </summary>
    Private Function LoadShelvedItems(ByRef componentsArray As ArrayList, ByVal nTabNumber As Integer) As Boolean
        Dim bOk As Boolean = True
        Dim sTempString As String = String.Empty
        Dim nComponentArrayIndex As Integer = 0

        ' Does the file exists on the local store
        If Support.IsRemoteSession() Then
            ' Remote sessions check a per-user local application data path, others the
            ' machine-wide common application data folder; this path is used only for the
            ' existence check.
            sTempString = Path.Combine(Application.LocalUserAppDataPath, "ZalvoNia\Shelf.xml")
        Else
            sTempString = Path.Combine(GetFolderPath(SpecialFolder.CommonApplicationData), "ZalvoNia\Shelf.xml")
        End If

        If Not My.Computer.FileSystem.FileExists(sTempString) Then
            Return False
        Else
            ' populate existing component.  Move to new shelved array list
            m_ShelfItemList.Clear()
            m_ShelfData = ShelfComponentCollection.LoadSingleItems
            For nComponentArrayIndex = 0 To m_ShelfData.Count - 1 Step 1
                ' Each shelf record is copied field by field into a new ACComponent, with boolean
                ' fields passed through Util.NullSafeBoolean.
                Dim tmpComponent = New ACComponent()
                Dim oShelfComponent As ShelfComponent = m_ShelfData(nComponentArrayIndex)

                ' populate temp component
                tmpComponent.SeqNum = oShelfComponent.SeqNum
                tmpComponent.TabNumber = oShelfComponent.TabNumber
                tmpComponent.ItemIndex = oShelfComponent.ItemIndex
                tmpComponent.ItemType = oShelfComponent.ItemType
                tmpComponent.Desc = oShelfComponent.Desc
                tmpComponent.AssyPartNum = oShelfComponent.AssyPartNum
                tmpComponent.SerialNum = oShelfComponent.SerialNum
                tmpComponent.ATA = oShelfComponent.ATA
                tmpComponent.Location = oShelfComponent.Location
                tmpComponent.TrackBy = oShelfComponent.TrackBy
                tmpComponent.AccumUsage = oShelfComponent.AccumUsage
                tmpComponent.SinceNewHours = oShelfComponent.SinceNewHours
                tmpComponent.SinceOHHours = oShelfComponent.SinceOHHours
                tmpComponent.InstalledAtHours = oShelfComponent.InstalledAtHours
                tmpComponent.TOPAtInstall = oShelfComponent.TOPAtInstall
                tmpComponent.LifeOfPart = oShelfComponent.LifeOfPart
                tmpComponent.ProjectedDate = oShelfComponent.ProjectedDate
                tmpComponent.DueDate = oShelfComponent.DueDate
                tmpComponent.CompliedViaReplacement = Util.NullSafeBoolean(oShelfComponent.CompliedViaReplacement)
                tmpComponent.CompliedViaOH = Util.NullSafeBoolean(oShelfComponent.CompliedViaOH)
                tmpComponent.DateInstalled = oShelfComponent.DateInstalled
                tmpComponent.Notes = oShelfComponent.Notes
                tmpComponent.TaskNotes = oShelfComponent.TaskNotes
                tmpComponent.IsShelved = Util.NullSafeBoolean(oShelfComponent.IsShelved)
                tmpComponent.IsAssemblyItem = Util.NullSafeBoolean(oShelfComponent.IsAssemblyItem)
                tmpComponent.IsFlightStatusItem = Util.NullSafeBoolean(oShelfComponent.IsFlightStatusItem)
                tmpComponent.IsOnConditionItem = Util.NullSafeBoolean(oShelfComponent.IsOnConditionItem)
                tmpComponent.EnteredBy = oShelfComponent.EnteredBy
                ' Entry time becomes the moment of loading, not a value from the shelf record.
                tmpComponent.EnteredOn = Now
                tmpComponent.SignOffBy = oShelfComponent.SignOffBy
                tmpComponent.SignOffCertNum = oShelfComponent.SignOffCertNum
                tmpComponent.SignOffDate = oShelfComponent.SignOffDate
                tmpComponent.HighLightItem = Util.NullSafeBoolean(oShelfComponent.HighLightItem)
                tmpComponent.AssemblySerialNum = oShelfComponent.AssemblySerialNum
                tmpComponent.AssemblySerialNum = oShelfComponent.AssemblySerialNum
                tmpComponent.AssemblyMfg = oShelfComponent.AssemblyMfg
                tmpComponent.AssemblyModel = oShelfComponent.AssemblyModel
                tmpComponent.AssemblyHours = oShelfComponent.AssemblyHours
                tmpComponent.AssemblyCycles = oShelfComponent.AssemblyCycles
                tmpComponent.DocDesc1 = oShelfComponent.DocDesc1
                tmpComponent.DocName1 = oShelfComponent.DocName1
                tmpComponent.DocDesc2 = oShelfComponent.DocDesc2
                tmpComponent.DocName2 = oShelfComponent.DocName2
                tmpComponent.DocDesc3 = oShelfComponent.DocDesc3
                tmpComponent.DocName3 = oShelfComponent.DocName3
                tmpComponent.DocDesc4 = oShelfComponent.DocDesc4
                tmpComponent.DocName4 = oShelfComponent.DocName4
                tmpComponent.DocDesc5 = oShelfComponent.DocDesc5
                tmpComponent.DocName5 = oShelfComponent.DocName5
                tmpComponent.IRN = oShelfComponent.IRN

                ' add temp component to component collection array
                m_ShelfItemList.Add(tmpComponent)
            Next

            ' Return components where the tab equals the required tab number (nTabNumber)
            For nComponentArrayIndex = 0 To m_ShelfItemList.Count - 1 Step 1
                ' Example: shelf tabs {1, 2, 2, 6} with nTabNumber 2 appends the two tab-2
                ' entries; with -1 all four are appended.
                Dim component As ACComponent = m_ShelfItemList(nComponentArrayIndex)
                If component.TabNumber = nTabNumber Then
                    componentsArray.Add(component)
                Else
                    ' All aircraft items
                    If nTabNumber = -1 Then
                        componentsArray.Add(component)
                    End If
                End If
            Next
        End If

        Return bOk
    End Function

    ''' <summary>
    ''' Shows tab-1 shelf entries; the load result is ignored, so a missing shelf file just leaves
    ''' the cleared view empty.
    ''' </summary>
    Private Sub RefreshAirframeView()
        Me.Cursor = Cursors.WaitCursor
        ShelvedAirframeListView.Items.Clear()
        Dim tmpComponent As New ACComponent

        m_airframeItemsList.Clear()
        LoadShelvedItems(m_airframeItemsList, 1)

        Dim nItemNumber As Integer = 1
        For Each tmpComponent In m_airframeItemsList
            Dim itm As ListViewItem
            ' Row label is a running number padded to three digits: 1 gives "001", 12 gives "012",
            ' and 1000 prints in full.
            itm = ShelvedAirframeListView.Items.Add(String.Format("{0:000}", nItemNumber))
            itm.SubItems.Add(tmpComponent.Desc)
            itm.SubItems.Add(tmpComponent.ItemTypeStrVal(tmpComponent.ItemType))
            itm.SubItems.Add(tmpComponent.ATA)
            itm.SubItems.Add(tmpComponent.Location)
            itm.SubItems.Add(tmpComponent.AssyPartNum)
            itm.SubItems.Add(tmpComponent.SerialNum)
            itm.SubItems.Add(tmpComponent.Notes)
            ' The component rides in the Tag so btnRestore_Click can recover it from a selected
            ' row.
            itm.Tag = tmpComponent
            nItemNumber = nItemNumber + 1
        Next
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Gathers engine tabs 2 to 5 into one list in tab order, since each call appends; numbering
    ''' then runs continuously across all engines.
    ''' </summary>
    Private Sub RefreshEngineView()
        Me.Cursor = Cursors.WaitCursor
        ShelvedEngineListView.Items.Clear()
        Dim tmpComponent As New ACComponent

        m_engineItemsList.Clear()
        ' A missing shelf file makes the first call return False, leaving the view cleared and
        ' unfilled.
        If Not LoadShelvedItems(m_engineItemsList, 2) Then Exit Sub
        If Not LoadShelvedItems(m_engineItemsList, 3) Then Exit Sub
        If Not LoadShelvedItems(m_engineItemsList, 4) Then Exit Sub
        If Not LoadShelvedItems(m_engineItemsList, 5) Then Exit Sub

        Dim nItemNumber As Integer = 1
        For Each tmpComponent In m_engineItemsList
            Dim itm As ListViewItem
            itm = ShelvedEngineListView.Items.Add(String.Format("{0:000}", nItemNumber))
            itm.SubItems.Add(tmpComponent.Desc)
            itm.SubItems.Add(tmpComponent.ItemTypeStrVal(tmpComponent.ItemType))
            itm.SubItems.Add(tmpComponent.ATA)
            itm.SubItems.Add(tmpComponent.Location)
            itm.SubItems.Add(tmpComponent.AssyPartNum)
            itm.SubItems.Add(tmpComponent.SerialNum)
            itm.SubItems.Add(tmpComponent.Notes)
            itm.Tag = tmpComponent
            nItemNumber = nItemNumber + 1
        Next
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same pattern as the engine view for propeller tabs 6 to 9, listed in tab order.
    ''' </summary>
    Private Sub RefreshPropView()
        Me.Cursor = Cursors.WaitCursor
        ShelvedPropListView.Items.Clear()
        Dim tmpComponent As New ACComponent

        m_propItemsList.Clear()
        If Not LoadShelvedItems(m_propItemsList, 6) Then Exit Sub
        If Not LoadShelvedItems(m_propItemsList, 7) Then Exit Sub
        If Not LoadShelvedItems(m_propItemsList, 8) Then Exit Sub
        If Not LoadShelvedItems(m_propItemsList, 9) Then Exit Sub

        ' Propeller items list
        Dim nItemNumber As Integer = 1
        For Each tmpComponent In m_propItemsList
            Dim itm As ListViewItem
            itm = ShelvedPropListView.Items.Add(String.Format("{0:000}", nItemNumber))
            itm.SubItems.Add(tmpComponent.Desc)
            itm.SubItems.Add(tmpComponent.ItemTypeStrVal(tmpComponent.ItemType))
            itm.SubItems.Add(tmpComponent.ATA)
            itm.SubItems.Add(tmpComponent.Location)
            itm.SubItems.Add(tmpComponent.AssyPartNum)
            itm.SubItems.Add(tmpComponent.SerialNum)
            itm.SubItems.Add(tmpComponent.Notes)
            itm.Tag = tmpComponent
            nItemNumber = nItemNumber + 1
        Next
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Shows tab-10 entries; being the last refresh called in Load and after a restore, its load is
    ''' the one m_ShelfData comes from.
    ''' </summary>
    Private Sub RefreshAPUView()
        Me.Cursor = Cursors.WaitCursor
        ShelvedAPUListView.Items.Clear()
        Dim tmpComponent As New ACComponent

        m_APUItemsList.Clear()
        LoadShelvedItems(m_APUItemsList, 10)

        Dim nItemNumber As Integer = 1
        For Each tmpComponent In m_APUItemsList
            Dim itm As ListViewItem
            itm = ShelvedAPUListView.Items.Add(String.Format("{0:000}", nItemNumber))
            itm.SubItems.Add(tmpComponent.Desc)
            itm.SubItems.Add(tmpComponent.ItemTypeStrVal(tmpComponent.ItemType))
            itm.SubItems.Add(tmpComponent.ATA)
            itm.SubItems.Add(tmpComponent.Location)
            itm.SubItems.Add(tmpComponent.AssyPartNum)
            itm.SubItems.Add(tmpComponent.SerialNum)
            itm.SubItems.Add(tmpComponent.Notes)
            itm.Tag = tmpComponent
            nItemNumber = nItemNumber + 1
        Next
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' All ten destination buttons share this handler; the page Enter handlers also reach it
    ''' through PerformClick.
    ''' </summary>
    Private Sub radioRestore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles radioAirframeRestore.Click, radioEng1Restore.Click, radioEng2Restore.Click, radioEng3Restore.Click, radioEng4Restore.Click, radioProp1Restore.Click, radioProp2Restore.Click, radioProp3Restore.Click, radioProp4Restore.Click, radioAPURestore.Click
        Dim btn As RadioButton = CType(sender, RadioButton)
        SetCheckStatus(btn)
    End Sub

    ''' <summary>
    ''' Clears all ten then checks the given one, so exactly one destination stays selected across
    ''' the set, which btnRestore_Click's If chain depends on.
    ''' </summary>
    Private Sub SetCheckStatus(ByVal checkedRadioButton As RadioButton)
        radioAirframeRestore.Checked = False
        radioEng1Restore.Checked = False
        radioEng2Restore.Checked = False
        radioEng3Restore.Checked = False
        radioEng4Restore.Checked = False
        radioProp1Restore.Checked = False
        radioProp2Restore.Checked = False
        radioProp3Restore.Checked = False
        radioProp4Restore.Checked = False
        radioAPURestore.Checked = False
        checkedRadioButton.Checked = True
    End Sub

    ''' <summary>
    ''' Entering a page defaults the destination to that page's first position: airframe tab 1,
    ''' engine 1 tab 2, prop 1 tab 6, APU tab 10.
    ''' </summary>
    Private Sub ShelvedAirframePage_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShelvedAirframePage.Enter
        radioAirframeRestore.PerformClick()
    End Sub

    Private Sub ShelvedEnginePage_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShelvedEnginePage.Enter
        radioEng1Restore.PerformClick()
    End Sub

    Private Sub ShelvedPropPage_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShelvedPropPage.Enter
        radioProp1Restore.PerformClick()
    End Sub

    Private Sub ShelvedAPUPage_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShelvedAPUPage.Enter
        radioAPURestore.PerformClick()
    End Sub

    ''' <summary>
    ''' Restores the selected rows of the visible page to the chosen position, optionally keeping
    ''' copies on the shelf, then saves and reloads the shelf.
    ''' </summary>
    Private Sub btnRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestore.Click
        Dim nCount As Integer = 0
        Dim tmpComponent As ACComponent           ' single component pointer
        Dim bItemsRestored As Boolean = False
        Dim selectedCollection As ListView.SelectedListViewItemCollection = Nothing
        ' Only the visible page's list supplies the selection, independent of the checked
        ' destination, so an engine item can be restored to the airframe position.
        If ShelvedItemsTabCtl.SelectedTab.Equals(ShelvedAirframePage) Then
            selectedCollection = ShelvedAirframeListView.SelectedItems
        ElseIf ShelvedItemsTabCtl.SelectedTab.Equals(ShelvedEnginePage) Then
            selectedCollection = ShelvedEngineListView.SelectedItems
        ElseIf ShelvedItemsTabCtl.SelectedTab.Equals(ShelvedPropPage) Then
            selectedCollection = ShelvedPropListView.SelectedItems
        ElseIf ShelvedItemsTabCtl.SelectedTab.Equals(ShelvedAPUPage) Then
            selectedCollection = ShelvedAPUListView.SelectedItems
        End If

        ' With nothing selected the handler returns before any prompt or shelf change.
        If selectedCollection.Count = 0 Then
            MessageBox.Show("Please select an item to restore and try again.", "Notice", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Select restoration tab
        Dim sPosition As String = Nothing
        Dim nTabNumber As Integer = 0
        If radioAirframeRestore.Checked Then
            sPosition = m_sAirframeTabText
            nTabNumber = 1
        ElseIf radioEng1Restore.Checked Then
            sPosition = m_sEng1TabText
            nTabNumber = 2
        ElseIf radioEng2Restore.Checked Then
            sPosition = m_sEng2TabText
            nTabNumber = 3
        ElseIf radioEng3Restore.Checked Then
            sPosition = m_sEng3TabText
            nTabNumber = 4
        ElseIf radioEng4Restore.Checked Then
            sPosition = m_sEng4TabText
            nTabNumber = 5
        ElseIf radioProp1Restore.Checked Then
            sPosition = m_sProp1TabText
            nTabNumber = 6
        ElseIf radioProp2Restore.Checked Then
            sPosition = m_sProp2TabText
            nTabNumber = 7
        ElseIf radioProp3Restore.Checked Then
            sPosition = m_sProp3TabText
            nTabNumber = 8
        ElseIf radioProp4Restore.Checked Then
            sPosition = m_sProp4TabText
            nTabNumber = 9
        ElseIf radioAPURestore.Checked Then
            sPosition = m_sAPUTabText
            nTabNumber = 10
        End If

        ' Button2 makes No the default, so pressing Enter declines the restore.
        Dim dlgRes As DialogResult = MessageBox.Show("Do you wish to restore selected items to " & sPosition & "?", "Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If dlgRes = Windows.Forms.DialogResult.No Then Exit Sub

        tmpComponent = New ACComponent
        nCount = 0
        Me.Cursor = Cursors.WaitCursor

        For Each itm As ListViewItem In selectedCollection
            Dim thisComponent As New ACComponent
            ' This is the same object the Refresh method stored, so the tab and aircraft changes
            ' made in RestoreComponentFromShelf also alter that row's component.
            thisComponent = CType(itm.Tag, ACComponent)
            If RestoreComponentFromShelf(thisComponent, nTabNumber) Then
                ' Marks the main form's record as changed and updates its title bar.
                ZalvoNia.m_bRecordChanged = True
                My.Forms.ZalvoNia.SetTitleBarText(True)
                bItemsRestored = True
                ' Increment count of items restored
                nCount = nCount + 1
                ' Remove the item from the shelf
                If Not checkLeaveCopyOnShelf.Checked Then
                    ' Removes only the first m_ShelfData entry with the same SeqNum; Exit For
                    ' stops after that removal, so shifted indexes are not reused and a later
                    ' duplicate SeqNum stays on the shelf.
                    For nComponentItemIndex As Integer = 0 To m_ShelfData.Count - 1 Step 1
                        If m_ShelfData.Item(nComponentItemIndex).SeqNum = thisComponent.SeqNum Then
                            m_ShelfData.RemoveAt(nComponentItemIndex)
                            Exit For
                        End If
                    Next
                End If
            Else
                ' Report error in retieving item from shelf
                MessageBox.Show("Error restoring component: [" & thisComponent.Desc & "] from shelf.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Next
        Me.Cursor = Cursors.Default
        ' Save shelf
        m_ShelfData.SaveSingleItems()
        RefreshAirframeView()
        RefreshEngineView()
        RefreshPropView()
        RefreshAPUView()
        ' Counts only successful restores: three selected with one failure shows one error box and
        ' reports 2 item(s).
        If bItemsRestored Then
            If checkLeaveCopyOnShelf.Checked Then
                MessageBox.Show(nCount & " item(s) restored from shelf." & Chr(13) & Chr(10) & "Note: A copy of the item(s) will remain on shelf.", "Item(s) Restored", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(nCount & " item(s) restored from shelf.", "Item(s) Restored", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    ' 1 = airframe
    ' 2, 3, 4, 5 = engine 1, 2, 3, or 4
    ' 6, 7, 8, 9 = prop 1, 2, 3, or 4
    ' 10 = APU
    Private Function RestoreComponentFromShelf(componentItem As ACComponent, nTabNumber As Integer) As Boolean
        Dim bOk As Boolean = True

        ' Update shelf item tab number and aircraft ID
        componentItem.TabNumber = nTabNumber
        componentItem.AircraftID = ZalvoNia.m_SelectedAircraft.AircraftID

        ' Add the the shelved item to the work database, preserving the line item
        Dim tmpComponent As New ACComponent
        If tmpComponent.AddComponent(componentItem, False) = False Then
            Return False
        End If

        ' Remove the item from the shelf data array
        Dim itemIndex As Integer = 0
        ' Removes the first m_ShelfItemList entry whose eight compared fields all equal the
        ' component's, with AircraftID compared after being set above. Exit For right after
        ' RemoveAt stops the For Each before it continues over a changed ArrayList, which would
        ' throw. This list is rebuilt on the next load, so the lasting removal is the caller's
        ' SeqNum removal from m_ShelfData.
        For Each shelvedItem As ACComponent In m_ShelfItemList
            If shelvedItem.Desc = componentItem.Desc And _
                shelvedItem.AircraftID = componentItem.AircraftID And _
                shelvedItem.AssyPartNum = componentItem.AssyPartNum And _
                shelvedItem.AccumUsage = componentItem.AccumUsage And _
                shelvedItem.TrackBy = componentItem.TrackBy And _
                shelvedItem.LifeOfPart = componentItem.LifeOfPart And _
                shelvedItem.Notes = componentItem.Notes And _
                shelvedItem.DueDate = componentItem.DueDate Then
                ' delete shelved component item
                m_ShelfItemList.RemoveAt(itemIndex)
                Exit For
            Else
                ' update index of next comparision
                itemIndex = itemIndex + 1
            End If
        Next
        ' True whenever AddComponent succeeded, whether or not a matching entry was found and
        ' removed.
        Return bOk
    End Function

End Class
