' Handles item editing on the aircraft detail tabs of the main form. It pastes copied items,
' inserts copies of selected rows and moves a whole engine, propeller or APU assembly to the
' shelf. It also covers weight and balance, hour meter editing, resetting window positions and
' choosing a skin. Each detail handler first maps the active page of TabControl2 to a number from
' 1 to 10, and that number picks the list view, header boxes and aircraft fields to work on. Item
' changes go through ACComponent lookups and adds, then RefreshActivePageView redraws only the
' page with that number.
Option Strict Off
Option Explicit On
Imports SkinSoft.OSSkin

Imports Microsoft.Win32

Partial Public Class ZalvoNia
    Inherits System.Windows.Forms.Form

#Region "Item Editing"
    ''' <summary>
    ''' Pastes every item ID held in m_SelectedItemsList onto the active detail tab. Each ID is
    ''' looked up with FindComponent, given the active tab's number and the first selected row's
    ''' index, then added as a new component. A failed lookup or add shows a message naming the ID,
    ''' and the loop goes on with the next ID, so a partial paste is possible.
    ''' </summary>
    Private Sub ContextPasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextPasteToolStripMenuItem.Click
        ' An empty list means nothing has been copied yet, so the handler stops before reading any
        ' tab or selection.
        If m_SelectedItemsList.Count = 0 Then
            MsgBox("No items available to paste.  Please select your items to paste and choose 'Copy' from the popup menu.", MsgBoxStyle.Exclamation, "Warning")
            Exit Sub
        End If

        ' nSaveIndex stays 0 when no row is selected, so pasted items go to index 0. nDetailTab
        ' stays 0 if the active page matches none of the ten below, and RefreshActivePageView then
        ' refreshes no page.
        Dim nSaveIndex As Integer = 0
        Dim nDetailTab As Integer = 0

        ' Page numbers: 1 airframe, 2 to 5 engines one to four, 6 to 9 propellers one to four, 10
        ' APU. The same numbers are used by RefreshActivePageView and the shelf handler.
        If Me.TabControl2.SelectedTab.Equals(DetailAirframeTabPage) Then
            nDetailTab = 1
            If AirframeDetailListView.SelectedItems.Count > 0 Then
                ' Only the first selected row's index is taken as the insert position, however
                ' many rows are selected.
                nSaveIndex = AirframeDetailListView.SelectedItems.Item(0).Index
            End If
        ElseIf Me.TabControl2.SelectedTab.Equals(DetailEng1TabPage) Then
            nDetailTab = 2
            If Eng1DetailListView.SelectedItems.Count > 0 Then
                nSaveIndex = Eng1DetailListView.SelectedItems.Item(0).Index
            End If
        ElseIf Me.TabControl2.SelectedTab.Equals(DetailEng2TabPage) Then
            nDetailTab = 3
            If Eng2DetailListView.SelectedItems.Count > 0 Then
                nSaveIndex = Eng2DetailListView.SelectedItems.Item(0).Index
            End If
        ElseIf Me.TabControl2.SelectedTab.Equals(DetailEng3TabPage) Then
            nDetailTab = 4
            If Eng3DetailListView.SelectedItems.Count > 0 Then
                nSaveIndex = Eng3DetailListView.SelectedItems.Item(0).Index
            End If
        ElseIf Me.TabControl2.SelectedTab.Equals(DetailEng4TabPage) Then
            nDetailTab = 5
            If Eng4DetailListView.SelectedItems.Count > 0 Then
                nSaveIndex = Eng4DetailListView.SelectedItems.Item(0).Index
            End If
        ElseIf Me.TabControl2.SelectedTab.Equals(DetailProp1TabPage) Then
            nDetailTab = 6
            If Prop1DetailListView.SelectedItems.Count > 0 Then
                nSaveIndex = Prop1DetailListView.SelectedItems.Item(0).Index
            End If
        ElseIf Me.TabControl2.SelectedTab.Equals(DetailProp2TabPage) Then
            nDetailTab = 7
            If Prop2DetailListView.SelectedItems.Count > 0 Then
                nSaveIndex = Prop2DetailListView.SelectedItems.Item(0).Index
            End If
        ElseIf Me.TabControl2.SelectedTab.Equals(DetailProp3TabPage) Then
            nDetailTab = 8
            If Prop3DetailListView.SelectedItems.Count > 0 Then
                nSaveIndex = Prop3DetailListView.SelectedItems.Item(0).Index
            End If
        ElseIf Me.TabControl2.SelectedTab.Equals(DetailProp4TabPage) Then
            nDetailTab = 9
            If Prop4DetailListView.SelectedItems.Count > 0 Then
                nSaveIndex = Prop4DetailListView.SelectedItems.Item(0).Index
            End If
        ElseIf Me.TabControl2.SelectedTab.Equals(DetailAPUTabPage) Then
            nDetailTab = 10
            If APUDetailListView.SelectedItems.Count > 0 Then
                nSaveIndex = APUDetailListView.SelectedItems.Item(0).Index
            End If
        End If

        ' One ACComponent receives each lookup result in turn and is then handed to AddComponent,
        ' so every pass works on the fields of the ID just found.
        Dim acItem As ACComponent = New ACComponent()
        Dim nSelItem As Integer

        For Each nSelItem In m_SelectedItemsList
            ' A False result shows the ID and skips it; the remaining IDs are still pasted.
            If acItem.FindComponent(nSelItem, acItem) = False Then
                MsgBox("Unable to retrieve item details for item ID: " & nSelItem, MsgBoxStyle.Critical, "Error")
            Else
                ' Only the tab number and index are changed from the looked-up record, so the copy
                ' lands on the active tab at the selected position whatever tab the original came
                ' from.
                acItem.TabNumber = nDetailTab
                acItem.ItemIndex = nSaveIndex
                If acItem.AddComponent(acItem, False) = False Then
                    MsgBox("Error pasting item ID: " & acItem.ComponentID, MsgBoxStyle.Critical, "Error")
                End If
            End If
        Next

        'new entries, just the active page info only needs to change
        RefreshActivePageView(nDetailTab)
    End Sub

    ''' <summary>
    ''' Duplicates the rows selected in the active tab's list view onto that same tab. Unlike paste,
    ''' it reads the items from the list view selection rather than from m_SelectedItemsList, and it
    ''' sets only ItemIndex, leaving each reloaded item's TabNumber as found.
    ''' </summary>
    Private Sub ContextInsertCopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextInsertCopyToolStripMenuItem.Click
        Dim lst As System.Windows.Forms.ListView.SelectedListViewItemCollection = Nothing

        Dim nSaveIndex As Integer = 0
        Dim nDetailTab As Integer = 0

        If Me.TabControl2.SelectedTab.Equals(DetailAirframeTabPage) Then
            lst = AirframeDetailListView.SelectedItems
            nDetailTab = 1
            If AirframeDetailListView.SelectedItems.Count > 0 Then
                nSaveIndex = AirframeDetailListView.SelectedItems.Item(0).Index
            End If
        ElseIf Me.TabControl2.SelectedTab.Equals(DetailEng1TabPage) Then
            lst = Eng1DetailListView.SelectedItems
            nDetailTab = 2
            If Eng1DetailListView.SelectedItems.Count > 0 Then
                nSaveIndex = Eng1DetailListView.SelectedItems.Item(0).Index
            End If
        ElseIf Me.TabControl2.SelectedTab.Equals(DetailEng2TabPage) Then
            lst = Eng2DetailListView.SelectedItems
            nDetailTab = 3
            If Eng2DetailListView.SelectedItems.Count > 0 Then
                nSaveIndex = Eng2DetailListView.SelectedItems.Item(0).Index
            End If
        ElseIf Me.TabControl2.SelectedTab.Equals(DetailEng3TabPage) Then
            lst = Eng3DetailListView.SelectedItems
            nDetailTab = 4
            If Eng3DetailListView.SelectedItems.Count > 0 Then
                nSaveIndex = Eng3DetailListView.SelectedItems.Item(0).Index
            End If
        ElseIf Me.TabControl2.SelectedTab.Equals(DetailEng4TabPage) Then
            lst = Eng4DetailListView.SelectedItems
            nDetailTab = 5
            If Eng4DetailListView.SelectedItems.Count > 0 Then
                nSaveIndex = Eng4DetailListView.SelectedItems.Item(0).Index
            End If
        ElseIf Me.TabControl2.SelectedTab.Equals(DetailProp1TabPage) Then
            lst = Prop1DetailListView.SelectedItems
            nDetailTab = 6
            If Prop1DetailListView.SelectedItems.Count > 0 Then
                nSaveIndex = Prop1DetailListView.SelectedItems.Item(0).Index
            End If
        ElseIf Me.TabControl2.SelectedTab.Equals(DetailProp2TabPage) Then
            lst = Prop2DetailListView.SelectedItems
            nDetailTab = 7
            If Prop2DetailListView.SelectedItems.Count > 0 Then
                nSaveIndex = Prop2DetailListView.SelectedItems.Item(0).Index
            End If
        ElseIf Me.TabControl2.SelectedTab.Equals(DetailProp3TabPage) Then
            lst = Prop3DetailListView.SelectedItems
            nDetailTab = 8
            If Prop3DetailListView.SelectedItems.Count > 0 Then
                nSaveIndex = Prop3DetailListView.SelectedItems.Item(0).Index
            End If
        ElseIf Me.TabControl2.SelectedTab.Equals(DetailProp4TabPage) Then
            lst = Prop4DetailListView.SelectedItems
            nDetailTab = 9
            If Prop4DetailListView.SelectedItems.Count > 0 Then
                nSaveIndex = Prop4DetailListView.SelectedItems.Item(0).Index
            End If
        ElseIf Me.TabControl2.SelectedTab.Equals(DetailAPUTabPage) Then
            lst = APUDetailListView.SelectedItems
            nDetailTab = 10
            If APUDetailListView.SelectedItems.Count > 0 Then
                nSaveIndex = APUDetailListView.SelectedItems.Item(0).Index
            End If
        End If

        ' An empty selection stops here with a notice, before the index is adjusted or any item is
        ' looked up.
        If lst.Count = 0 Then
            MsgBox("Please select an item to copy and try again.", MsgBoxStyle.Exclamation, "Notice")
            Exit Sub
        End If

        ' A selected row after the first shifts the insert point one row down, so a selection at
        ' index 3 gives 4. A selection at index 0 stays at 0: the copies share the first row's
        ' index and, added after it, are listed just below it.
        If nSaveIndex > 0 Then
            nSaveIndex = nSaveIndex + 1
        End If

        Dim acItem As ACComponent = New ACComponent()
        Dim slvi As ListViewItem
        Dim accSelected As ACComponent

        ' Each row's Tag holds an ACComponent; only its ComponentID is used, to reload the full
        ' record through FindComponent before adding it back as a new entry.
        For Each slvi In lst
            accSelected = slvi.Tag
            If acItem.FindComponent(accSelected.ComponentID, acItem) = False Then
                MsgBox("Unable to retrieve item details for item ID: " & accSelected.ComponentID, MsgBoxStyle.Critical, "Error")
            Else
                ' Every copy gets the same ItemIndex: with two rows selected and the first at
                ' index 3, both copies are added with index 4.
                acItem.ItemIndex = nSaveIndex
                If acItem.AddComponent(acItem, False) = False Then
                    MsgBox("Error pasting item ID: " & acItem.ComponentID, MsgBoxStyle.Critical, "Error")
                End If
            End If
        Next

        'new entries, just the active page info only needs to change
        RefreshActivePageView(nDetailTab)
    End Sub

    ''' <summary>
    ''' Moves every item of the assembly shown on the active engine, propeller or APU tab to the
    ''' shelf. If at least one move succeeds, it clears that assembly's header values on screen, in
    ''' m_SelectedAircraft and through UpdateAircraftHeaderInfo. The page's serial number,
    ''' manufacturer, model, hours and cycles are read before any move, because each
    ''' MoveAssemblyItemToShelf call is given them with the item.
    ''' </summary>
    Private Sub RemoveAnAssemblyToShelfToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveAnAssemblyToShelfToolStripMenuItem.Click
        Dim bRemovedOK As Boolean
        Dim nRemovedCount As Integer
        Dim lvl As ListView
        Dim nItem As Integer
        Dim nTabPage As Integer = 0
        Dim sSerialNum As String = ""
        Dim sMfg As String = ""
        Dim sModel As String = ""
        Dim dHours As Double = 0.0
        Dim dCycles As Double = 0.0
        Dim acItem As ACComponent
        Dim aiReset As Aircraft

        nRemovedCount = 0

        ' Same page numbering as the paste handlers.
        If TabControl2.SelectedTab.Equals(DetailAirframeTabPage) Then
            nTabPage = 1
        ElseIf TabControl2.SelectedTab.Equals(DetailEng1TabPage) Then
            nTabPage = 2
        ElseIf TabControl2.SelectedTab.Equals(DetailEng2TabPage) Then
            nTabPage = 3
        ElseIf TabControl2.SelectedTab.Equals(DetailEng3TabPage) Then
            nTabPage = 4
        ElseIf TabControl2.SelectedTab.Equals(DetailEng4TabPage) Then
            nTabPage = 5
        ElseIf TabControl2.SelectedTab.Equals(DetailProp1TabPage) Then
            nTabPage = 6
        ElseIf TabControl2.SelectedTab.Equals(DetailProp2TabPage) Then
            nTabPage = 7
        ElseIf TabControl2.SelectedTab.Equals(DetailProp3TabPage) Then
            nTabPage = 8
        ElseIf TabControl2.SelectedTab.Equals(DetailProp4TabPage) Then
            nTabPage = 9
        ElseIf TabControl2.SelectedTab.Equals(DetailAPUTabPage) Then
            nTabPage = 10
        End If

        ' The airframe page exits here, so the empty Case 1 branches below are never reached with
        ' an airframe list.
        If nTabPage = 1 Then
            MsgBox("It's not possible to save the airframe assembly to the shelf." & vbCrLf & vbCrLf & _
                   "Please select the items to save to the shelf, right-click on the item and select 'Remove to Shelf'", MsgBoxStyle.Exclamation, "Warning")
            Exit Sub
        End If

        ' Button2 makes No the default, so pressing Enter cancels the move.
        If MessageBox.Show("Do you want to move this entire assembly to the shelf?", "Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' A new empty ListView is the fallback: if the active page is none of the ten, both loops
        ' see zero rows, nothing moves and no message is shown.
        lvl = New ListView

        'need to get the serialnum, mfg, model from the item page that the assembly
        'is coming from so that we can verify that the items can go to 
        'the shelf...
        Select Case nTabPage
            Case 1

            Case 2
                lvl = Eng1DetailListView
                sSerialNum = edEng1SerialNum.Text
                sMfg = cbEng1Mfg.Text
                sModel = cbEng1Model.Text
                ' Hours and cycles are read through Util.NullSafeDouble with a fallback argument
                ' of 0.
                dHours = Util.NullSafeDouble(edEng1TotalHours.Text, 0)
                dCycles = Util.NullSafeDouble(edEng1TotalCycles.Text, 0)
            Case 3
                lvl = Eng2DetailListView
                sSerialNum = edEng2SerialNum.Text
                sMfg = cbEng2Mfg.Text
                sModel = cbEng2Model.Text
                dHours = Util.NullSafeDouble(edEng2TotalHours.Text, 0)
                dCycles = Util.NullSafeDouble(edEng2TotalCycles.Text, 0)
            Case 4
                lvl = Eng3DetailListView
                sSerialNum = edEng3SerialNum.Text
                sMfg = cbEng3Mfg.Text
                sModel = cbEng3Model.Text
                dHours = Util.NullSafeDouble(edEng3TotalHours.Text, 0)
                dCycles = Util.NullSafeDouble(edEng3TotalCycles.Text, 0)
            Case 5
                lvl = Eng4DetailListView
                sSerialNum = edEng4SerialNum.Text
                sMfg = cbEng4Mfg.Text
                sModel = cbEng4Model.Text
                dHours = Util.NullSafeDouble(edEng4TotalHours.Text, 0)
                dCycles = Util.NullSafeDouble(edEng4TotalCycles.Text, 0)
            Case 6
                lvl = Prop1DetailListView
                sSerialNum = edProp1SerialNum.Text
                sMfg = cbProp1Mfg.Text
                sModel = cbProp1Model.Text
                dHours = Util.NullSafeDouble(edProp1TotalHours.Text, 0)
                dCycles = Util.NullSafeDouble(edProp1TotalCycles.Text, 0)
            Case 7
                lvl = Prop2DetailListView
                sSerialNum = edProp2SerialNum.Text
                sMfg = cbProp2Mfg.Text
                sModel = cbProp2Model.Text
                dHours = Util.NullSafeDouble(edProp2TotalHours.Text, 0)
                dCycles = Util.NullSafeDouble(edProp2TotalCycles.Text, 0)
            Case 8
                lvl = Prop3DetailListView
                sSerialNum = edProp3SerialNum.Text
                sMfg = cbProp3Mfg.Text
                sModel = cbProp3Model.Text
                dHours = Util.NullSafeDouble(edProp3TotalHours.Text, 0)
                dCycles = Util.NullSafeDouble(edProp3TotalCycles.Text, 0)
            Case 9
                lvl = Prop4DetailListView
                sSerialNum = edProp4SerialNum.Text
                sMfg = cbProp4Mfg.Text
                sModel = cbProp4Model.Text
                dHours = Util.NullSafeDouble(edProp4TotalHours.Text, 0)
                dCycles = Util.NullSafeDouble(edProp4TotalCycles.Text, 0)
            Case 10
                lvl = APUDetailListView
                sSerialNum = edAPUSerialNum.Text
                sMfg = cbAPUMfg.Text
                sModel = cbAPUModel.Text
                dHours = Util.NullSafeDouble(edAPUTotalHours.Text, 0)
                dCycles = Util.NullSafeDouble(edAPUTotalCycles.Text, 0)
        End Select

        'set the selected items to be ALL so that the items can be all deleted
        For nItem = 0 To lvl.Items.Count - 1
            ' The move loop below walks every row by index and does not read Selected itself.
            lvl.Items.Item(nItem).Selected = True
        Next

        bRemovedOK = False

        ' For...Next evaluates lvl.Items.Count - 1 once, when the loop starts.
        For nItem = 0 To lvl.Items.Count - 1
            Dim aiRemove As New ACComponent
            acItem = New ACComponent
            ' The New ACComponent is replaced straight away by the row's Tag, so acItem is the
            ' object the list view row holds.
            acItem = lvl.Items(nItem).Tag
            ' A True result counts the item and marks the record changed; a False result is
            ' skipped silently. With five rows and one failure the message reports 4 items moved.
            If aiRemove.MoveAssemblyItemToShelf(acItem, sSerialNum, dHours, dCycles, sMfg, sModel) = True Then
                nRemovedCount = nRemovedCount + 1
                m_bRecordChanged = True
                SetTitleBarText(m_bRecordChanged)
                bRemovedOK = True
            End If
        Next


        'reset the entire page
        If bRemovedOK = True Then
            ' The header is cleared only when at least one item moved; if every move fails, the
            ' page keeps its serial number and other values.
            Select Case nTabPage
                Case 1

                ' Each case blanks the five header boxes of its page and zeroes or empties the
                ' five matching m_SelectedAircraft fields, so the in-memory aircraft agrees with
                ' the page.
                Case 2
                    edEng1SerialNum.Text = ""
                    cbEng1Mfg.Text = ""
                    cbEng1Model.Text = ""
                    edEng1TotalHours.Text = ""
                    edEng1TotalCycles.Text = ""
                    m_SelectedAircraft.Eng1SerialNum = ""
                    m_SelectedAircraft.Eng1Mfg = ""
                    m_SelectedAircraft.Eng1Model = ""
                    m_SelectedAircraft.Eng1Hours = 0.0
                    m_SelectedAircraft.Eng1Cycles = 0.0
                Case 3
                    edEng2SerialNum.Text = ""
                    cbEng2Mfg.Text = ""
                    cbEng2Model.Text = ""
                    edEng2TotalHours.Text = ""
                    edEng2TotalCycles.Text = ""
                    m_SelectedAircraft.Eng2SerialNum = ""
                    m_SelectedAircraft.Eng2Mfg = ""
                    m_SelectedAircraft.Eng2Model = ""
                    m_SelectedAircraft.Eng2Hours = 0.0
                    m_SelectedAircraft.Eng2Cycles = 0.0
                Case 4
                    edEng3SerialNum.Text = ""
                    cbEng3Mfg.Text = ""
                    cbEng3Model.Text = ""
                    edEng3TotalHours.Text = ""
                    edEng3TotalCycles.Text = ""
                    m_SelectedAircraft.Eng3SerialNum = ""
                    m_SelectedAircraft.Eng3Mfg = ""
                    m_SelectedAircraft.Eng3Model = ""
                    m_SelectedAircraft.Eng3Hours = 0.0
                    m_SelectedAircraft.Eng3Cycles = 0.0
                Case 5
                    edEng4SerialNum.Text = ""
                    cbEng4Mfg.Text = ""
                    cbEng4Model.Text = ""
                    edEng4TotalHours.Text = ""
                    edEng4TotalCycles.Text = ""
                    m_SelectedAircraft.Eng4SerialNum = ""
                    m_SelectedAircraft.Eng4Mfg = ""
                    m_SelectedAircraft.Eng4Model = ""
                    m_SelectedAircraft.Eng4Hours = 0.0
                    m_SelectedAircraft.Eng4Cycles = 0.0
                Case 6
                    edProp1SerialNum.Text = ""
                    cbProp1Mfg.Text = ""
                    cbProp1Model.Text = ""
                    edProp1TotalHours.Text = ""
                    edProp1TotalCycles.Text = ""
                    m_SelectedAircraft.Prop1SerialNum = ""
                    m_SelectedAircraft.Prop1Mfg = ""
                    m_SelectedAircraft.Prop1Model = ""
                    m_SelectedAircraft.Prop1Hours = 0.0
                    m_SelectedAircraft.Prop1Cycles = 0.0
                Case 7
                    edProp2SerialNum.Text = ""
                    cbProp2Mfg.Text = ""
                    cbProp2Model.Text = ""
                    edProp2TotalHours.Text = ""
                    edProp2TotalCycles.Text = ""
                    m_SelectedAircraft.Prop2SerialNum = ""
                    m_SelectedAircraft.Prop2Mfg = ""
                    m_SelectedAircraft.Prop2Model = ""
                    m_SelectedAircraft.Prop2Hours = 0.0
                    m_SelectedAircraft.Prop2Cycles = 0.0
                Case 8
                    edProp3SerialNum.Text = ""
                    cbProp3Mfg.Text = ""
                    cbProp3Model.Text = ""
                    edProp3TotalHours.Text = ""
                    edProp3TotalCycles.Text = ""
                    m_SelectedAircraft.Prop3SerialNum = ""
                    m_SelectedAircraft.Prop3Mfg = ""
                    m_SelectedAircraft.Prop3Model = ""
                    m_SelectedAircraft.Prop3Hours = 0.0
                    m_SelectedAircraft.Prop3Cycles = 0.0
                Case 9
                    edProp4SerialNum.Text = ""
                    cbProp4Mfg.Text = ""
                    cbProp4Model.Text = ""
                    edProp4TotalHours.Text = ""
                    edProp4TotalCycles.Text = ""
                    m_SelectedAircraft.Prop4SerialNum = ""
                    m_SelectedAircraft.Prop4Mfg = ""
                    m_SelectedAircraft.Prop4Model = ""
                    m_SelectedAircraft.Prop4Hours = 0.0
                    m_SelectedAircraft.Prop4Cycles = 0.0
                Case 10
                    edAPUSerialNum.Text = ""
                    cbAPUMfg.Text = ""
                    cbAPUModel.Text = ""
                    edAPUTotalHours.Text = ""
                    edAPUTotalCycles.Text = ""
                    m_SelectedAircraft.APUSerialNum = ""
                    m_SelectedAircraft.APUMfg = ""
                    m_SelectedAircraft.APUModel = ""
                    m_SelectedAircraft.APUHours = 0.0
                    m_SelectedAircraft.APUCycles = 0.0
            End Select

            ' The blank and zero arguments passed to UpdateAircraftHeaderInfo with the page number
            ' follow the same order as the MoveAssemblyItemToShelf call above: serial number,
            ' hours, cycles, manufacturer, model.
            aiReset = New Aircraft

            'update the aircraft table with the new info
            aiReset.UpdateAircraftHeaderInfo(m_SelectedAircraft.AircraftID, nTabPage, "", 0, 0, "", "")

        End If

        ' The refresh runs even when no item moved, so the list is redrawn after any attempt.
        RefreshActivePageView(nTabPage, 1)

        If bRemovedOK = True Then
            MessageBox.Show(nRemovedCount & " item(s) have been moved to the assembly shelf.", "Items Moved to Shelf", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Calls the list refresh method for a page number from 1 to 10 and passes nViewItem through;
    ''' any other number refreshes nothing. Because nViewItem defaults to 1, the paste handlers'
    ''' one-argument calls and the shelf handler's explicit 1 behave the same.
    ''' </summary>
    Private Sub RefreshActivePageView(ByVal nTabPage As Integer, Optional ByVal nViewItem As Integer = 1)

        Select Case nTabPage
            Case 1
                RefreshAirframeDetailListView(nViewItem)
            Case 2
                RefreshEng1DetailListView(nViewItem)
            Case 3
                RefreshEng2DetailListView(nViewItem)
            Case 4
                RefreshEng3DetailListView(nViewItem)
            Case 5
                RefreshEng4DetailListView(nViewItem)
            Case 6
                RefreshProp1DetailListView(nViewItem)
            Case 7
                RefreshProp2DetailListView(nViewItem)
            Case 8
                RefreshProp3DetailListView(nViewItem)
            Case 9
                RefreshProp4DetailListView(nViewItem)
            Case 10
                RefreshAPUDetailListView(nViewItem)
        End Select

    End Sub

    ''' <summary>
    ''' Opens the weight and balance dialog for the selected aircraft, seeded from the record
    ''' returned by FindAircraftInWorkDB rather than from m_SelectedAircraft. On OK the three values
    ''' are written back with UpdateAircraft. m_SelectedAircraft is updated only when that write
    ''' succeeds, so the in-memory copy never holds values the stored record rejected.
    ''' </summary>
    Private Sub btnAirframeWeightAndBalance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAirframeWeightAndBalance.Click
        Dim wb As WeightAndBalance = New WeightAndBalance
        wb.AircraftID = m_nSelectedAircraftID

        Dim aiWeight As Aircraft = New Aircraft

        If aiWeight.FindAircraftInWorkDB(m_nSelectedAircraftID, aiWeight) = False Then
            MsgBox("Error retrieving aircraft info.", MsgBoxStyle.Exclamation, "Error")
            aiWeight = Nothing
            Exit Sub
        End If

        wb.EmptyWeight = aiWeight.EmptyWeight
        wb.EmptyWeightCG = aiWeight.EmptyWeightCG
        wb.UsefulLoad = aiWeight.UsefulLoad

        If wb.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' The record is flagged as changed as soon as OK is pressed, before the write result
            ' is known.
            m_bRecordChanged = True
            SetTitleBarText(m_bRecordChanged)
            aiWeight.EmptyWeight = wb.EmptyWeight
            aiWeight.EmptyWeightCG = wb.EmptyWeightCG
            aiWeight.UsefulLoad = wb.UsefulLoad
            If aiWeight.UpdateAircraft(m_nSelectedAircraftID, aiWeight, False) = False Then
                MsgBox("Error updating aircraft record with weight and balance info.", MsgBoxStyle.Critical, "Error")
            Else
                m_SelectedAircraft.EmptyWeight = aiWeight.EmptyWeight
                m_SelectedAircraft.EmptyWeightCG = aiWeight.EmptyWeightCG
                m_SelectedAircraft.UsefulLoad = aiWeight.UsefulLoad
            End If
        End If

    End Sub

    ''' <summary>
    ''' Deletes the current user's registry subtree of saved window positions, after a confirmation
    ''' that defaults to No. OpenSubKey returns Nothing when the key is absent, so DeleteSubKeyTree,
    ''' which throws for a missing key, runs only when the key exists. The key is closed before the
    ''' delete because it was opened only for this check, and the notice appears either way.
    ''' </summary>
    Private Sub ResetWindowLocationsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetWindowLocationsToolStripMenuItem.Click
        If MessageBox.Show("Do you want to reset the default window locations?", "Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim rkWinPos As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\ZalvoNiaWinPos")
        If rkWinPos IsNot Nothing Then
            rkWinPos.Close()
            Registry.CurrentUser.DeleteSubKeyTree("Software\ZalvoNiaWinPos")
        End If
        MsgBox("Default window locations have been reset.", MsgBoxStyle.OkOnly, "Notice")

    End Sub

    ''' <summary>
    ''' Each skin button sets OsSkin1's style and saves a matching number in
    ''' My.Settings.LookAndFeel, from 1 here to 10 for OSXMetallic, saving straight away. The
    ''' number, not the style, is what persists, so a new skin needs a number none of these ten
    ''' handlers uses.
    ''' </summary>
    Private Sub tbXPBlue_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbXPBlue.Click
        OsSkin1.Style = SkinSoft.OSSkin.SkinStyle.XPBlue
        My.Settings.LookAndFeel = 1
        My.Settings.Save()
    End Sub

    Private Sub tbXPOlive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbXPOlive.Click
        OsSkin1.Style = SkinSoft.OSSkin.SkinStyle.XPOlive
        My.Settings.LookAndFeel = 2
        My.Settings.Save()
    End Sub

    Private Sub tbXPMetallic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbXPMetallic.Click
        OsSkin1.Style = SkinSoft.OSSkin.SkinStyle.XPMetallic
        My.Settings.LookAndFeel = 3
        My.Settings.Save()
    End Sub

    Private Sub tbXPRoyale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbXPRoyale.Click
        OsSkin1.Style = SkinSoft.OSSkin.SkinStyle.XPRoyale
        My.Settings.LookAndFeel = 4
        My.Settings.Save()
    End Sub

    Private Sub tbOffice2007Blue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbOffice2007Blue.Click
        OsSkin1.Style = SkinSoft.OSSkin.SkinStyle.Office2007Blue
        My.Settings.LookAndFeel = 5
        My.Settings.Save()
    End Sub

    Private Sub tbOffice2007Black_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbOffice2007Black.Click
        OsSkin1.Style = SkinSoft.OSSkin.SkinStyle.Office2007Black
        My.Settings.LookAndFeel = 6
        My.Settings.Save()
    End Sub

    Private Sub tbVistaAeroClassic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbVistaAeroClassic.Click
        OsSkin1.Style = SkinSoft.OSSkin.SkinStyle.VistaAeroClassic
        My.Settings.LookAndFeel = 7
        My.Settings.Save()
    End Sub

    Private Sub tbOSXAqua_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbOSXAqua.Click
        OsSkin1.Style = SkinSoft.OSSkin.SkinStyle.OSXAqua
        My.Settings.LookAndFeel = 8
        My.Settings.Save()
    End Sub

    Private Sub tbOSXBrushed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbOSXBrushed.Click
        OsSkin1.Style = SkinSoft.OSSkin.SkinStyle.OSXBrushed
        My.Settings.LookAndFeel = 9
        My.Settings.Save()
    End Sub

    Private Sub tbOSXMetallic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbOSXMetallic.Click
        OsSkin1.Style = SkinSoft.OSSkin.SkinStyle.OSXMetallic
        My.Settings.LookAndFeel = 10
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Runs each time the main tab changes, taking the skin off the airframe image and the airframe
    ''' hour meter box each time.
    ''' </summary>
    Private Sub ZalvoNiaMainTabCtl_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZalvoNiaMainTabCtl.SelectedIndexChanged
        OSSkin.RemoveSkin(imgAirframe, False)
        OSSkin.RemoveSkin(edAirframeHourMeter, False)
    End Sub

    ''' <summary>
    ''' Opens the hour meter dialog seeded with the hour meter value, aircraft ID and page number of
    ''' the active detail page, using the same 1 to 10 numbering from GetSelectedTabNumber.
    ''' ShowDialog's return value is not used, and no page is refreshed here.
    ''' </summary>
    Private Sub EditHourToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditHourToolStripMenuItem.Click
        Dim dCurrHours As Double = 0.0

        ' A number outside 1 to 10 leaves dCurrHours at 0.0.
        Select Case GetSelectedTabNumber()
            Case 1
                dCurrHours = Util.NullSafeDouble(edAirframeHourMeter.Text, 0)
            Case 2
                dCurrHours = Util.NullSafeDouble(edEng1HourMeter.Text, 0)
            Case 3
                dCurrHours = Util.NullSafeDouble(edEng2HourMeter.Text, 0)
            Case 4
                dCurrHours = Util.NullSafeDouble(edEng3HourMeter.Text, 0)
            Case 5
                dCurrHours = Util.NullSafeDouble(edEng4HourMeter.Text, 0)
            Case 6
                dCurrHours = Util.NullSafeDouble(edProp1HourMeter.Text, 0)
            Case 7
                dCurrHours = Util.NullSafeDouble(edProp2HourMeter.Text, 0)
            Case 8
                dCurrHours = Util.NullSafeDouble(edProp3HourMeter.Text, 0)
            Case 9
                dCurrHours = Util.NullSafeDouble(edProp4HourMeter.Text, 0)
            Case 10
                dCurrHours = Util.NullSafeDouble(edAPUHourMeter.Text, 0)
        End Select

        Dim hmEdit As HourMeter = New HourMeter

        hmEdit.CurrentHourMeter = dCurrHours
        hmEdit.AircraftID = m_SelectedAircraft.AircraftID
        hmEdit.TabNumber = GetSelectedTabNumber()

        hmEdit.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' PerformClick raises the Click event of the context menu's shelf item, so both menu entries
    ''' run the same action.
    ''' </summary>
    Private Sub RemoveAnItemToShelfToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveAnItemToShelfToolStripMenuItem.Click
        ContextRemoveToShelfToolStripMenuItem.PerformClick()
    End Sub

    Private Sub SetItemImage(ByVal acItem As ACComponent, ByVal lvItem As ListViewItem)
        ' Only highlighted items get the highlight image. Other items keep whatever ImageIndex they
        ' already had.
        If acItem.HighLightItem Then
            lvItem.ImageIndex = K_STATUS_IMAGE.hilight
        End If
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        Dim nID As Integer = 0

        ' Double-clicking a column header gives RowIndex -1, which is ignored here.
        If e.RowIndex < 0 Then
            Exit Sub
        End If

        Dim dgr As DataGridViewRow = DataGridView1.Rows(e.RowIndex)
        Dim dgc As DataGridViewSelectedRowCollection = DataGridView1.SelectedRows


    End Sub

    Private Sub DataGridView1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDown
        ' When security is enabled, only admin users get the context menu; with security off,
        ' every user does.
        If m_bSecurityEnabled And m_userAccessLevel <> K_ACCESS_LEVEL.admin Then
            Exit Sub
        End If

        ' The menu opens only on a right-button press, shown at the mouse position relative to the
        ' grid.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            DetailPageContextMenuStrip.Show(sender, e.Location)
        End If
    End Sub


End Class
