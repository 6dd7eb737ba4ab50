' Builds the Prop2, Prop3, Prop4 and APU component lists for the selected aircraft, moves
' components down on whichever detail tab is active, and handles column clicks and tab entry on
' the detail list views. Each refresh method clears its backing ArrayList and reloads it through
' ACComponent.LoadComponents. It then works out days remaining from the hours or cycles typed into
' that section's time boxes, and adds one colored row per component, with the component stored in
' the row's Tag. The move-down handler maps the active tab to its list view and ArrayList.
' MoveMenuItemDown then reorders that ArrayList, writes every component's position back to the
' work database and refreshes the page. Row i of each list view is element i of its ArrayList,
' because rows are added in list order, and the move logic depends on that.
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports System.Data.OleDb
Imports System.IO.Path
Imports ZalvoNia.Util
Imports System.Xml.XPath

Partial Public Class ZalvoNia
    Inherits System.Windows.Forms.Form

#Region " Private Methods "
    ''' <summary>
    ''' Rebuilds Prop2DetailListView from scratch. nViewItem is the row index scrolled into view
    ''' afterwards and defaults to the first row. Both the rows and m_prop2ItemsList are replaced,
    ''' so any row or Tag held from before the call no longer belongs to the list.
    ''' </summary>
    Public Sub RefreshProp2DetailListView(Optional ByVal nViewItem As Integer = 0)
        Me.Cursor = Cursors.WaitCursor
        ' BeginUpdate stops repainting while every row is re-added. The EndUpdate after the loop
        ' has to run to undo it.
        Prop2DetailListView.BeginUpdate()
        Prop2DetailListView.Items.Clear()
        Dim AssocComponent As New ACComponent
        Dim nItem As Integer = 1
        Dim HighLightText As String = Nothing
        Dim OnConditionText As String = Nothing
        Dim FSName As String = Nothing
        ' The shared list is cleared first, so after LoadComponents it holds only what that call
        ' returns for this aircraft. The third argument 7 is what sets this call apart from the
        ' sibling refreshes, which pass 8, 9 and 10.
        m_prop2ItemsList.Clear()
        AssocComponent.LoadComponents(m_SelectedAircraft, m_prop2ItemsList, 7, False, False)
        For Each item As ACComponent In m_prop2ItemsList

            ' Component times
            Dim tComponentTime As ACComponent._ItemTimes
            ' The four Prop2 time boxes are re-read for every component, with 0 passed to
            ' NullSafeDouble as the fallback value. These are the only fields of the structure
            ' filled here, and only they are read below.
            tComponentTime.dProp2AvgHours = Util.NullSafeDouble(edProp2AvgHoursDay.Text, 0)
            tComponentTime.dProp2TotalHours = Util.NullSafeDouble(edProp2TotalHours.Text, 0)
            tComponentTime.dProp2AvgCycles = Util.NullSafeDouble(edProp2AvgCyclesDay.Text, 0)
            tComponentTime.dProp2TotalCycles = Util.NullSafeDouble(edProp2TotalCycles.Text, 0)


            Dim dTotal As Double = 0.0
            Dim dAvg As Double = 0.0

            ' Hours-tracked items pass the total hours and the daily hour average. Cycle-tracked
            ' items pass the cycle figures. On-condition, always-due and any other mode leave both
            ' values at 0. For example, an hours item with total 1200 and average 4 calls
            ' SetDaysRemaining(1200, 4, item), while an always-due item calls it with (0, 0).
            Select Case item.TrackBy
                Case ACComponent.eTrackBy.TRACK_BY_HOURS
                    dTotal = tComponentTime.dProp2TotalHours
                    dAvg = tComponentTime.dProp2AvgHours
                Case ACComponent.eTrackBy.TRACK_BY_CYCLES
                    dTotal = tComponentTime.dProp2TotalCycles
                    dAvg = tComponentTime.dProp2AvgCycles
                Case ACComponent.eTrackBy.TRACK_BY_ON_CONDITION
                Case ACComponent.eTrackBy.TRACK_BY_ALWAYS_DUE
            End Select
            item.SetDaysRemaining(dTotal, dAvg, item)

            ' These variables are declared outside the loop, so they are reset for each row;
            ' otherwise a check mark from one component would carry into the rows after it.
            HighLightText = ""
            OnConditionText = ""
            FSName = ""

            If item.HighLightItem = True Then
                HighLightText = "√"
            End If
            If item.IsOnConditionItem = True Then
                OnConditionText = "√"
            End If
            If item.IsFlightStatusItem = True Then
                FSName = "√"
            End If

            Dim objListItem As ListViewItem = Nothing
            ' Column layout: 0 has blank text (SetItemImage works on the row later), 1 is the
            ' flight-status mark, 2 the on-condition mark, 3 the sequence number, 4 the
            ' description, 5 the type text, 6 ATA, 7 location, 8 part number, 9 serial and 10
            ' notes. The coloring loops below run from 3 to 10, so the first three columns keep
            ' their default back color.
            objListItem = Prop2DetailListView.Items.Add("")
            ' This has to be False for the per-column fonts and back colors set below to show;
            ' with True, every sub-item would draw with the row's own style.
            objListItem.UseItemStyleForSubItems = False
            objListItem.SubItems.Add(FSName)
            objListItem.SubItems.Add(OnConditionText)
            ' The format puts two literal spaces before a zero-padded three-digit number, so nItem
            ' 7 shows as "  007" and 12 as "  012". Values of 1000 and up show all their digits.
            objListItem.SubItems.Add(String.Format("{0:  000}", nItem))
            objListItem.SubItems.Add(item.Desc)
            objListItem.SubItems.Add(item.ItemTypeStrVal(item.ItemType))

            objListItem.SubItems.Add(item.ATA)
            objListItem.SubItems.Add(item.Location)
            objListItem.SubItems.Add(item.AssyPartNum)
            objListItem.SubItems.Add(item.SerialNum)
            objListItem.SubItems.Add(item.Notes)

            ' Bold copies of sub-item 1's font, with the same family and size in point units, are
            ' applied to both check-mark columns.
            Dim objFont As Font = objListItem.SubItems(1).Font
            objListItem.SubItems(1).Font = New Font(objFont.Name, objFont.Size, FontStyle.Bold, GraphicsUnit.Point)
            objListItem.SubItems(2).Font = New Font(objFont.Name, objFont.Size, FontStyle.Bold, GraphicsUnit.Point)

            ' color late and pending items
            If (item.IsOnConditionItem = False) Then
                ' This first pass covers items that are not on-condition. If IsItemDue with 1 and
                ' False is true, the item is overdue and gets DueStatus 2. Otherwise, if it has
                ' days remaining and IsItemDue with the AlertDays setting and True is true, it is
                ' pending and gets DueStatus 1. An item matching neither keeps its existing
                ' DueStatus and its default color.
                If IsItemDue(item, 1, False) Then
                    item.DueStatus = 2
                    For i As Integer = 3 To objListItem.SubItems.Count - 1
                        objListItem.SubItems.Item(i).BackColor = K_COLOR_OVERDUE
                    Next
                ElseIf (item.DaysRemaining > 0) And IsItemDue(item, My.Settings.AlertDays, True) Then
                    item.DueStatus = 1
                    For i As Integer = 3 To objListItem.SubItems.Count - 1
                        objListItem.SubItems.Item(i).BackColor = K_COLOR_PENDING
                    Next
                End If
            End If

            ' An incomplete component gets the incomplete color over columns 3 to 10. This
            ' overrides any overdue or pending color from the first pass, but leaves the DueStatus
            ' set there.
            If (IsItemComplete(item) = False) Then
                For i As Integer = 3 To objListItem.SubItems.Count - 1
                    objListItem.SubItems.Item(i).BackColor = K_COLOR_INCOMPLETE
                Next
            End If

            ' color late and pending items
            If (item.IsOnConditionItem = False) And (IsItemComplete(item) = True) Then
                ' This second pass repeats the due check for complete, non-on-condition items
                ' only. A complete item therefore ends with the overdue or pending color, and an
                ' incomplete one keeps the incomplete color. DueStatus is computed for every
                ' non-on-condition item, but the incomplete color wins over the due colors.
                If IsItemDue(item, 1, False) Then
                    item.DueStatus = 2
                    For i As Integer = 3 To objListItem.SubItems.Count - 1
                        objListItem.SubItems.Item(i).BackColor = K_COLOR_OVERDUE
                    Next
                ElseIf (item.DaysRemaining > 0) And IsItemDue(item, My.Settings.AlertDays, True) Then
                    item.DueStatus = 1
                    For i As Integer = 3 To objListItem.SubItems.Count - 1
                        objListItem.SubItems.Item(i).BackColor = K_COLOR_PENDING
                    Next
                End If
            End If

            ' Runs once all back colors on the row are final.
            SetItemImage(item, objListItem)

            ' The fresh ACComponent created here is replaced by the assignment, so the Tag ends up
            ' holding the loop's component, which can later be read back from the row.
            Dim PopulateComponent As New ACComponent
            PopulateComponent = item
            objListItem.Tag = PopulateComponent
            ' The sequence number restarts at 1 on every refresh and counts rows in list order.
            nItem = nItem + 1
        Next

        Prop2DetailListView.EndUpdate()
        Me.Cursor = Cursors.Default
        ' None of the rows added above is selected, so SelectedItems is empty here and both
        ' buttons end up disabled.
        btnProp2EditItem.Enabled = (Prop2DetailListView.SelectedItems.Count <> 0)
        btnProp2DeleteItem.Enabled = (Prop2DetailListView.SelectedItems.Count <> 0)

        If Prop2DetailListView.Items.Count <> 0 Then
            Try
                ' EnsureVisible throws for an index outside the rows. The empty Catch ignores
                ' that, so a too-large nViewItem leaves the scroll position alone instead of
                ' failing the refresh.
                Prop2DetailListView.EnsureVisible(nViewItem)
            Catch
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Runs the same steps as RefreshProp2DetailListView against Prop3DetailListView,
    ''' m_prop3ItemsList and the Prop3 time boxes, passing 8 to LoadComponents.
    ''' </summary>
    Public Sub RefreshProp3DetailListView(Optional ByVal nViewItem As Integer = 0)
        Me.Cursor = Cursors.WaitCursor
        Prop3DetailListView.BeginUpdate()
        Prop3DetailListView.Items.Clear()
        Dim AssocComponent As New ACComponent
        Dim nItem As Integer = 1
        Dim HighLightText As String = Nothing
        Dim OnConditionText As String = Nothing
        Dim FSName As String = Nothing
        m_prop3ItemsList.Clear()
        ' Clearing before the load keeps rows and list positions aligned one to one, which
        ' MoveMenuItemDown relies on when this tab is active.
        AssocComponent.LoadComponents(m_SelectedAircraft, m_prop3ItemsList, 8, False, False)
        For Each item As ACComponent In m_prop3ItemsList

            ' Component times
            Dim tComponentTime As ACComponent._ItemTimes
            ' Only the dProp3 fields are filled, and the Select Case below reads exactly those
            ' four.
            tComponentTime.dProp3AvgHours = Util.NullSafeDouble(edProp3AvgHoursDay.Text, 0)
            tComponentTime.dProp3TotalHours = Util.NullSafeDouble(edProp3TotalHours.Text, 0)
            tComponentTime.dProp3AvgCycles = Util.NullSafeDouble(edProp3AvgCyclesDay.Text, 0)
            tComponentTime.dProp3TotalCycles = Util.NullSafeDouble(edProp3TotalCycles.Text, 0)


            Dim dTotal As Double = 0.0
            Dim dAvg As Double = 0.0

            Select Case item.TrackBy
                Case ACComponent.eTrackBy.TRACK_BY_HOURS
                    dTotal = tComponentTime.dProp3TotalHours
                    dAvg = tComponentTime.dProp3AvgHours
                Case ACComponent.eTrackBy.TRACK_BY_CYCLES
                    dTotal = tComponentTime.dProp3TotalCycles
                    dAvg = tComponentTime.dProp3AvgCycles
                Case ACComponent.eTrackBy.TRACK_BY_ON_CONDITION
                Case ACComponent.eTrackBy.TRACK_BY_ALWAYS_DUE
            End Select
            ' Items tracked other than by hours or cycles reach this call with total and average
            ' both 0.
            item.SetDaysRemaining(dTotal, dAvg, item)

            HighLightText = ""
            OnConditionText = ""
            FSName = ""

            If item.HighLightItem = True Then
                HighLightText = "√"
            End If
            If item.IsOnConditionItem = True Then
                OnConditionText = "√"
            End If
            If item.IsFlightStatusItem = True Then
                FSName = "√"
            End If

            Dim objListItem As ListViewItem = Nothing
            objListItem = Prop3DetailListView.Items.Add("")
            objListItem.UseItemStyleForSubItems = False
            objListItem.SubItems.Add(FSName)
            objListItem.SubItems.Add(OnConditionText)
            ' Sequence numbers come from the loop counter, not from a stored value, so they always
            ' run from "  001" in the current list order.
            objListItem.SubItems.Add(String.Format("{0:  000}", nItem))
            objListItem.SubItems.Add(item.Desc)
            objListItem.SubItems.Add(item.ItemTypeStrVal(item.ItemType))

            objListItem.SubItems.Add(item.ATA)
            objListItem.SubItems.Add(item.Location)
            objListItem.SubItems.Add(item.AssyPartNum)
            objListItem.SubItems.Add(item.SerialNum)
            objListItem.SubItems.Add(item.Notes)

            Dim objFont As Font = objListItem.SubItems(1).Font
            objListItem.SubItems(1).Font = New Font(objFont.Name, objFont.Size, FontStyle.Bold, GraphicsUnit.Point)
            objListItem.SubItems(2).Font = New Font(objFont.Name, objFont.Size, FontStyle.Bold, GraphicsUnit.Point)

            ' color late and pending items
            If (item.IsOnConditionItem = False) Then
                If IsItemDue(item, 1, False) Then
                    item.DueStatus = 2
                    For i As Integer = 3 To objListItem.SubItems.Count - 1
                        objListItem.SubItems.Item(i).BackColor = K_COLOR_OVERDUE
                    Next
                ElseIf (item.DaysRemaining > 0) And IsItemDue(item, My.Settings.AlertDays, True) Then
                    item.DueStatus = 1
                    For i As Integer = 3 To objListItem.SubItems.Count - 1
                        objListItem.SubItems.Item(i).BackColor = K_COLOR_PENDING
                    Next
                End If
            End If

            ' As in the Prop2 list, the incomplete color overrides the first pass's due colors but
            ' not the DueStatus value.
            If (IsItemComplete(item) = False) Then
                For i As Integer = 3 To objListItem.SubItems.Count - 1
                    objListItem.SubItems.Item(i).BackColor = K_COLOR_INCOMPLETE
                Next
            End If

            ' color late and pending items
            If (item.IsOnConditionItem = False) And (IsItemComplete(item) = True) Then
                ' Only complete items get their due color back in this pass.
                If IsItemDue(item, 1, False) Then
                    item.DueStatus = 2
                    For i As Integer = 3 To objListItem.SubItems.Count - 1
                        objListItem.SubItems.Item(i).BackColor = K_COLOR_OVERDUE
                    Next
                ElseIf (item.DaysRemaining > 0) And IsItemDue(item, My.Settings.AlertDays, True) Then
                    item.DueStatus = 1
                    For i As Integer = 3 To objListItem.SubItems.Count - 1
                        objListItem.SubItems.Item(i).BackColor = K_COLOR_PENDING
                    Next
                End If
            End If

            SetItemImage(item, objListItem)

            Dim PopulateComponent As New ACComponent
            PopulateComponent = item
            objListItem.Tag = PopulateComponent
            nItem = nItem + 1
        Next

        Prop3DetailListView.EndUpdate()
        Me.Cursor = Cursors.Default
        ' Both buttons are disabled here because the rebuilt list has no selection.
        btnProp3EditItem.Enabled = (Prop3DetailListView.SelectedItems.Count <> 0)
        btnProp3DeleteItem.Enabled = (Prop3DetailListView.SelectedItems.Count <> 0)

        If Prop3DetailListView.Items.Count <> 0 Then
            Try
                Prop3DetailListView.EnsureVisible(nViewItem)
            Catch
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Runs the same steps for Prop4DetailListView, m_prop4ItemsList and the Prop4 time boxes,
    ''' passing 9 to LoadComponents.
    ''' </summary>
    Public Sub RefreshProp4DetailListView(Optional ByVal nViewItem As Integer = 0)
        Me.Cursor = Cursors.WaitCursor
        Prop4DetailListView.BeginUpdate()
        Prop4DetailListView.Items.Clear()
        Dim AssocComponent As New ACComponent
        Dim nItem As Integer = 1
        Dim HighLightText As String = Nothing
        Dim OnConditionText As String = Nothing
        Dim FSName As String = Nothing
        m_prop4ItemsList.Clear()
        AssocComponent.LoadComponents(m_SelectedAircraft, m_prop4ItemsList, 9, False, False)
        For Each item As ACComponent In m_prop4ItemsList

            ' Component times
            Dim tComponentTime As ACComponent._ItemTimes
            ' The dProp4 fields are read afresh from the text boxes for every component, so the
            ' current box text is what counts on each refresh.
            tComponentTime.dProp4AvgHours = Util.NullSafeDouble(edProp4AvgHoursDay.Text, 0)
            tComponentTime.dProp4TotalHours = Util.NullSafeDouble(edProp4TotalHours.Text, 0)
            tComponentTime.dProp4AvgCycles = Util.NullSafeDouble(edProp4AvgCyclesDay.Text, 0)
            tComponentTime.dProp4TotalCycles = Util.NullSafeDouble(edProp4TotalCycles.Text, 0)


            Dim dTotal As Double = 0.0
            Dim dAvg As Double = 0.0

            Select Case item.TrackBy
                Case ACComponent.eTrackBy.TRACK_BY_HOURS
                    dTotal = tComponentTime.dProp4TotalHours
                    dAvg = tComponentTime.dProp4AvgHours
                Case ACComponent.eTrackBy.TRACK_BY_CYCLES
                    dTotal = tComponentTime.dProp4TotalCycles
                    dAvg = tComponentTime.dProp4AvgCycles
                Case ACComponent.eTrackBy.TRACK_BY_ON_CONDITION
                Case ACComponent.eTrackBy.TRACK_BY_ALWAYS_DUE
            End Select
            ' The hours or cycles pair chosen above is what this call receives. For example, a
            ' cycles item with total 300 and average 2 passes (300, 2).
            item.SetDaysRemaining(dTotal, dAvg, item)

            HighLightText = ""
            OnConditionText = ""
            FSName = ""

            If item.HighLightItem = True Then
                HighLightText = "√"
            End If
            If item.IsOnConditionItem = True Then
                OnConditionText = "√"
            End If
            If item.IsFlightStatusItem = True Then
                FSName = "√"
            End If

            Dim objListItem As ListViewItem = Nothing
            objListItem = Prop4DetailListView.Items.Add("")
            objListItem.UseItemStyleForSubItems = False
            objListItem.SubItems.Add(FSName)
            objListItem.SubItems.Add(OnConditionText)
            objListItem.SubItems.Add(String.Format("{0:  000}", nItem))
            objListItem.SubItems.Add(item.Desc)
            objListItem.SubItems.Add(item.ItemTypeStrVal(item.ItemType))

            objListItem.SubItems.Add(item.ATA)
            objListItem.SubItems.Add(item.Location)
            objListItem.SubItems.Add(item.AssyPartNum)
            objListItem.SubItems.Add(item.SerialNum)
            objListItem.SubItems.Add(item.Notes)

            Dim objFont As Font = objListItem.SubItems(1).Font
            objListItem.SubItems(1).Font = New Font(objFont.Name, objFont.Size, FontStyle.Bold, GraphicsUnit.Point)
            objListItem.SubItems(2).Font = New Font(objFont.Name, objFont.Size, FontStyle.Bold, GraphicsUnit.Point)

            ' color late and pending items
            If (item.IsOnConditionItem = False) Then
                If IsItemDue(item, 1, False) Then
                    item.DueStatus = 2
                    For i As Integer = 3 To objListItem.SubItems.Count - 1
                        objListItem.SubItems.Item(i).BackColor = K_COLOR_OVERDUE
                    Next
                ElseIf (item.DaysRemaining > 0) And IsItemDue(item, My.Settings.AlertDays, True) Then
                    item.DueStatus = 1
                    For i As Integer = 3 To objListItem.SubItems.Count - 1
                        objListItem.SubItems.Item(i).BackColor = K_COLOR_PENDING
                    Next
                End If
            End If

            If (IsItemComplete(item) = False) Then
                For i As Integer = 3 To objListItem.SubItems.Count - 1
                    objListItem.SubItems.Item(i).BackColor = K_COLOR_INCOMPLETE
                Next
            End If

            ' color late and pending items
            If (item.IsOnConditionItem = False) And (IsItemComplete(item) = True) Then
                ' Re-evaluates overdue and pending for complete items so that their due color
                ' replaces nothing but the default.
                If IsItemDue(item, 1, False) Then
                    item.DueStatus = 2
                    For i As Integer = 3 To objListItem.SubItems.Count - 1
                        objListItem.SubItems.Item(i).BackColor = K_COLOR_OVERDUE
                    Next
                ElseIf (item.DaysRemaining > 0) And IsItemDue(item, My.Settings.AlertDays, True) Then
                    item.DueStatus = 1
                    For i As Integer = 3 To objListItem.SubItems.Count - 1
                        objListItem.SubItems.Item(i).BackColor = K_COLOR_PENDING
                    Next
                End If
            End If

            SetItemImage(item, objListItem)

            Dim PopulateComponent As New ACComponent
            PopulateComponent = item
            objListItem.Tag = PopulateComponent
            nItem = nItem + 1
        Next

        Prop4DetailListView.EndUpdate()
        Me.Cursor = Cursors.Default
        btnProp4EditItem.Enabled = (Prop4DetailListView.SelectedItems.Count <> 0)
        btnProp4DeleteItem.Enabled = (Prop4DetailListView.SelectedItems.Count <> 0)

        If Prop4DetailListView.Items.Count <> 0 Then
            Try
                ' An index beyond the last row is swallowed by the empty Catch.
                Prop4DetailListView.EnsureVisible(nViewItem)
            Catch
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Runs the same steps for APUDetailListView, m_APUItemsList and the APU time boxes, passing 10
    ''' to LoadComponents.
    ''' </summary>
    Public Sub RefreshAPUDetailListView(Optional ByVal nViewItem As Integer = 0)
        Me.Cursor = Cursors.WaitCursor
        APUDetailListView.BeginUpdate()
        APUDetailListView.Items.Clear()
        Dim AssocComponent As New ACComponent
        Dim nItem As Integer = 1
        Dim HighLightText As String = Nothing
        Dim OnConditionText As String = Nothing
        Dim FSName As String = Nothing
        m_APUItemsList.Clear()
        AssocComponent.LoadComponents(m_SelectedAircraft, m_APUItemsList, 10, False, False)
        For Each item As ACComponent In m_APUItemsList

            ' Component times
            Dim tComponentTime As ACComponent._ItemTimes
            ' Only the dAPU fields are set, and the Select Case below reads only those.
            tComponentTime.dAPUAvgHours = Util.NullSafeDouble(edAPUAvgHoursDay.Text, 0)
            tComponentTime.dAPUTotalHours = Util.NullSafeDouble(edAPUTotalHours.Text, 0)
            tComponentTime.dAPUAvgCycles = Util.NullSafeDouble(edAPUAvgCyclesDay.Text, 0)
            tComponentTime.dAPUTotalCycles = Util.NullSafeDouble(edAPUTotalCycles.Text, 0)


            Dim dTotal As Double = 0.0
            Dim dAvg As Double = 0.0

            Select Case item.TrackBy
                Case ACComponent.eTrackBy.TRACK_BY_HOURS
                    dTotal = tComponentTime.dAPUTotalHours
                    dAvg = tComponentTime.dAPUAvgHours
                Case ACComponent.eTrackBy.TRACK_BY_CYCLES
                    dTotal = tComponentTime.dAPUTotalCycles
                    dAvg = tComponentTime.dAPUAvgCycles
                Case ACComponent.eTrackBy.TRACK_BY_ON_CONDITION
                Case ACComponent.eTrackBy.TRACK_BY_ALWAYS_DUE
            End Select
            ' On-condition and always-due items still call this, with 0 for both values.
            item.SetDaysRemaining(dTotal, dAvg, item)

            HighLightText = ""
            OnConditionText = ""
            FSName = ""

            If item.HighLightItem = True Then
                HighLightText = "√"
            End If
            If item.IsOnConditionItem = True Then
                OnConditionText = "√"
            End If
            If item.IsFlightStatusItem = True Then
                FSName = "√"
            End If

            Dim objListItem As ListViewItem = Nothing
            objListItem = APUDetailListView.Items.Add("")
            objListItem.UseItemStyleForSubItems = False
            objListItem.SubItems.Add(FSName)
            objListItem.SubItems.Add(OnConditionText)
            objListItem.SubItems.Add(String.Format("{0:  000}", nItem))
            objListItem.SubItems.Add(item.Desc)
            objListItem.SubItems.Add(item.ItemTypeStrVal(item.ItemType))

            objListItem.SubItems.Add(item.ATA)
            objListItem.SubItems.Add(item.Location)
            objListItem.SubItems.Add(item.AssyPartNum)
            objListItem.SubItems.Add(item.SerialNum)
            objListItem.SubItems.Add(item.Notes)

            Dim objFont As Font = objListItem.SubItems(1).Font
            objListItem.SubItems(1).Font = New Font(objFont.Name, objFont.Size, FontStyle.Bold, GraphicsUnit.Point)
            objListItem.SubItems(2).Font = New Font(objFont.Name, objFont.Size, FontStyle.Bold, GraphicsUnit.Point)

            ' color late and pending items
            If (item.IsOnConditionItem = False) Then
                If IsItemDue(item, 1, False) Then
                    item.DueStatus = 2
                    For i As Integer = 3 To objListItem.SubItems.Count - 1
                        objListItem.SubItems.Item(i).BackColor = K_COLOR_OVERDUE
                    Next
                ElseIf (item.DaysRemaining > 0) And IsItemDue(item, My.Settings.AlertDays, True) Then
                    item.DueStatus = 1
                    For i As Integer = 3 To objListItem.SubItems.Count - 1
                        objListItem.SubItems.Item(i).BackColor = K_COLOR_PENDING
                    Next
                End If
            End If

            ' The incomplete color applies to columns 3 to 10 regardless of whether the item is
            ' on-condition.
            If (IsItemComplete(item) = False) Then
                For i As Integer = 3 To objListItem.SubItems.Count - 1
                    objListItem.SubItems.Item(i).BackColor = K_COLOR_INCOMPLETE
                Next
            End If

            ' color late and pending items
            If (item.IsOnConditionItem = False) And (IsItemComplete(item) = True) Then
                If IsItemDue(item, 1, False) Then
                    item.DueStatus = 2
                    For i As Integer = 3 To objListItem.SubItems.Count - 1
                        objListItem.SubItems.Item(i).BackColor = K_COLOR_OVERDUE
                    Next
                ElseIf (item.DaysRemaining > 0) And IsItemDue(item, My.Settings.AlertDays, True) Then
                    item.DueStatus = 1
                    For i As Integer = 3 To objListItem.SubItems.Count - 1
                        objListItem.SubItems.Item(i).BackColor = K_COLOR_PENDING
                    Next
                End If
            End If

            SetItemImage(item, objListItem)

            Dim PopulateComponent As New ACComponent
            PopulateComponent = item
            ' The row's Tag points at the loop's component, not at the separate instance created a
            ' line earlier.
            objListItem.Tag = PopulateComponent
            nItem = nItem + 1
        Next

        APUDetailListView.EndUpdate()
        Me.Cursor = Cursors.Default
        ' Disabled after every rebuild, since no row is selected.
        btnAPUEditItem.Enabled = (APUDetailListView.SelectedItems.Count <> 0)
        btnAPUDeleteItem.Enabled = (APUDetailListView.SelectedItems.Count <> 0)

        If APUDetailListView.Items.Count <> 0 Then
            Try
                APUDetailListView.EnsureVisible(nViewItem)
            Catch
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Sends the context menu's move-down command to the list view and ArrayList of whichever
    ''' TabControl2 page is selected. The ten pages are tested in order, and the first match
    ''' supplies all three values.
    ''' </summary>
    Private Sub ContextMoveDownToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ContextMoveDownToolStripMenuItem.Click
        Dim SelectedListItems As System.Windows.Forms.ListView.SelectedListViewItemCollection = Nothing
        Dim SelectedListView As ListView = Nothing
        Dim SelectedArrayList As ArrayList = Nothing

        SelectedArrayList = Nothing

        ' Find Selected items from our active tab page
        If TabControl2.SelectedTab.Equals(DetailAirframeTabPage) = True Then
            SelectedListItems = AirframeDetailListView.SelectedItems
            SelectedListView = AirframeDetailListView
            SelectedArrayList = m_airframeItemsList

        ElseIf TabControl2.SelectedTab.Equals(DetailEng1TabPage) = True Then
            SelectedListItems = Eng1DetailListView.SelectedItems
            SelectedListView = Eng1DetailListView
            SelectedArrayList = m_eng1ItemsList

        ElseIf TabControl2.SelectedTab.Equals(DetailEng2TabPage) = True Then
            SelectedListItems = Eng2DetailListView.SelectedItems
            SelectedListView = Eng2DetailListView
            SelectedArrayList = m_eng2ItemsList

        ElseIf TabControl2.SelectedTab.Equals(DetailEng3TabPage) = True Then
            SelectedListItems = Eng3DetailListView.SelectedItems
            SelectedListView = Eng3DetailListView
            SelectedArrayList = m_eng3ItemsList

        ElseIf TabControl2.SelectedTab.Equals(DetailEng4TabPage) = True Then
            SelectedListItems = Eng4DetailListView.SelectedItems
            SelectedListView = Eng4DetailListView
            SelectedArrayList = m_eng4ItemsList

        ElseIf TabControl2.SelectedTab.Equals(DetailProp1TabPage) = True Then
            SelectedListItems = Prop1DetailListView.SelectedItems
            SelectedListView = Prop1DetailListView
            SelectedArrayList = m_prop1ItemsList

        ElseIf TabControl2.SelectedTab.Equals(DetailProp2TabPage) = True Then
            SelectedListItems = Prop2DetailListView.SelectedItems
            SelectedListView = Prop2DetailListView
            SelectedArrayList = m_prop2ItemsList

        ElseIf TabControl2.SelectedTab.Equals(DetailProp3TabPage) = True Then
            SelectedListItems = Prop3DetailListView.SelectedItems
            SelectedListView = Prop3DetailListView
            SelectedArrayList = m_prop3ItemsList

        ElseIf TabControl2.SelectedTab.Equals(DetailProp4TabPage) = True Then
            SelectedListItems = Prop4DetailListView.SelectedItems
            SelectedListView = Prop4DetailListView
            SelectedArrayList = m_prop4ItemsList

        ElseIf TabControl2.SelectedTab.Equals(DetailAPUTabPage) = True Then
            SelectedListItems = APUDetailListView.SelectedItems
            SelectedListView = APUDetailListView
            SelectedArrayList = m_APUItemsList

        End If

        ' With nothing selected, the user is warned and nothing is moved or written.
        If (SelectedListItems.Count = 0) Then
            MsgBox("Please select an item to move down and try again.", MsgBoxStyle.Exclamation, "Warning")
            Return
        End If

        MoveMenuItemDown(SelectedListItems, SelectedListView, SelectedArrayList)
    End Sub
    Private Sub MoveMenuItemDown(ByVal SelectedListItems As System.Windows.Forms.ListView.SelectedListViewItemCollection, ByVal SelectedListView As ListView, ByVal SelectedArrayList As ArrayList)
        ' Only the first selected row moves, and its list-view index is used directly as its
        ' ArrayList index, which holds because the refresh methods add rows in list order.
        Dim nOldSelectedIndex As Integer = SelectedListItems(0).Index
        ' First, lets make sure we can move it down...
        If (nOldSelectedIndex = SelectedListView.Items.Count - 1) Then
            Return
        End If
        ' The record is marked changed and the title bar updated before the database is written.
        m_bRecordChanged = True
        SetTitleBarText(True)
        ' If we are here, lets move our selected item down one space
        Dim SelectedComponent As ACComponent = CType(SelectedArrayList.Item(nOldSelectedIndex), ACComponent)
        ' RemoveAt then Insert at index+1 swaps the item with the one after it. With A,B,C,D and B
        ' at index 1, removing gives A,C,D and inserting at 2 gives A,C,B,D.
        SelectedArrayList.RemoveAt(nOldSelectedIndex)
        SelectedArrayList.Insert(nOldSelectedIndex + 1, SelectedComponent)

        Me.Cursor = Cursors.WaitCursor

        Dim nItem As Integer = 1
        Dim FoundItem As New ACComponent
        Dim UpdateComponent As New ACComponent
        Dim pDBConnection As OleDbConnection = Nothing
        ' A single work-database connection is used for all the index updates and is closed and
        ' disposed right after the loop.
        Dim bError As Boolean = Util.GetWorkDBConnection(pDBConnection)

        ' Every component's stored index is rewritten from 1 upward in the new order, not just the
        ' two swapped ones. So A,C,B,D get 1,2,3,4, and the stored indices stay contiguous.
        For Each FoundItem In SelectedArrayList
            UpdateComponent.UpdateComponentItemIndex(pDBConnection, FoundItem.ComponentID, nItem)
            nItem = nItem + 1
        Next
        pDBConnection.Close()
        pDBConnection.Dispose()
        pDBConnection = Nothing

        ' The refresh methods shown clear the ArrayList and reload it through LoadComponents, so
        ' the in-memory reorder is replaced by whatever that reload returns after the writes
        ' above.
        RefreshActivePageView(GetSelectedTabNumber(), 1)
        Me.Cursor = Cursors.Default
    End Sub

#End Region

    Private Sub AircraftDetailListView_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles _
            AirframeDetailListView.ColumnClick, _
            Eng1DetailListView.ColumnClick, _
            Eng2DetailListView.ColumnClick, _
            Eng3DetailListView.ColumnClick, _
            Eng4DetailListView.ColumnClick, _
            Prop1DetailListView.ColumnClick, _
            Prop2DetailListView.ColumnClick, _
            Prop3DetailListView.ColumnClick, _
            Prop4DetailListView.ColumnClick, _
            APUDetailListView.ColumnClick

        ' One handler serves all ten detail list views. A header click opens a modeless TextSearch
        ' window, owned by this form, for that zero-based column index; for instance, the
        ' description column passes 4 under the layout built by the refresh methods. Nothing is
        ' sorted here.
        Dim nColumnNumber As Integer = e.Column
        Dim oTextSearch As New TextSearch
        oTextSearch.ColumnToSearch = nColumnNumber
        oTextSearch.Show(Me)

    End Sub
    Private Sub DetailairframeTabPage_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles DetailAirframeTabPage.Enter
        ' The caption is refreshed from the selected aircraft's Tab1Text each time the page is
        ' entered, and the notes label follows it with " Notes" appended.
        DetailAirframeTabPage.Text = m_SelectedAircraft.Tab1Text
        labelNotes.Text = DetailAirframeTabPage.Text & " Notes"
        ' SetTabNotes and SetTabImages run after the label text is set, for the page that has just
        ' become active.
        SetTabNotes()
        SetTabImages()
        ' The skin is removed from the image and the hour meter before the black back color is
        ' assigned to the hour meter.
        SkinSoft.OSSkin.OSSkin.RemoveSkin(imgAirframe, False)
        SkinSoft.OSSkin.OSSkin.RemoveSkin(edAirframeHourMeter, False)
        edAirframeHourMeter.BackColor = Color.Black
    End Sub
    Private Sub DetailEng1TabPage_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles DetailEng1TabPage.Enter
        ' Works like the airframe page, using Tab2Text; after the skin is removed, the hour
        ' meter's back color is left unchanged.
        DetailEng1TabPage.Text = m_SelectedAircraft.Tab2Text
        labelNotes.Text = DetailEng1TabPage.Text & " Notes"
        SetTabNotes()
        SetTabImages()
        SkinSoft.OSSkin.OSSkin.RemoveSkin(imgEng1, False)
        SkinSoft.OSSkin.OSSkin.RemoveSkin(edEng1HourMeter, False)
    End Sub
End Class
