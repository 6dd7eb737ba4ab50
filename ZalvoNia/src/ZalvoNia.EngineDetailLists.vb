' Rebuilds the maintenance-item lists for engines 2, 3 and 4 and propeller 1 of the selected
' aircraft, with one refresh method per list that follows the same steps. Each method clears its
' list view and its matching m_…ItemsList, then reloads that list from m_SelectedAircraft through
' ACComponent.LoadComponents. For each loaded component it works out the days remaining from the
' form's hours or cycles text boxes, adds a row of descriptive columns, and colours the row as
' overdue, pending or incomplete. The component is kept in the row's Tag. Afterwards the Edit and
' Delete buttons follow the current selection, and the row given by nViewItem is scrolled into
' view.
Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Imports ZalvoNia.Localisation
Imports ZalvoNia.ZalvoNiaSvcProxy


Partial Public Class ZalvoNia
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Edit and Delete buttons for the engine 2 list; RefreshEng2DetailListView sets their Enabled
    ''' state from whether any row is selected once the rebuild ends.
    ''' </summary>
    Friend WithEvents btnEng2DeleteItem As System.Windows.Forms.Button
    Friend WithEvents btnEng2EditItem As System.Windows.Forms.Button
    ''' <summary>
    ''' Engine 2 per-day averages for cycles and hours; their text is parsed on every refresh and
    ''' passed to SetDaysRemaining for cycle-tracked and hour-tracked items.
    ''' </summary>
    Friend WithEvents edEng2AvgCyclesDay As System.Windows.Forms.TextBox
    Friend WithEvents edEng2AvgHoursDay As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Engine 3 counterparts of the controls above, used the same way by RefreshEng3DetailListView.
    ''' </summary>
    Friend WithEvents btnEng3DeleteItem As System.Windows.Forms.Button
    Friend WithEvents btnEng3EditItem As System.Windows.Forms.Button
    Friend WithEvents edEng3AvgCyclesDay As System.Windows.Forms.TextBox
    Friend WithEvents edEng3AvgHoursDay As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Edit and Delete buttons for the engine 4 list, enabled from its selection at the end of
    ''' RefreshEng4DetailListView.
    ''' </summary>
    Friend WithEvents btnEng4DeleteItem As System.Windows.Forms.Button
    Friend WithEvents btnEng4EditItem As System.Windows.Forms.Button
    ''' <summary>
    ''' Propeller 1 buttons and per-day average text boxes, used by RefreshProp1DetailListView as
    ''' the engine controls are used by the engine refreshes.
    ''' </summary>
    Friend WithEvents btnProp1DeleteItem As System.Windows.Forms.Button
    Friend WithEvents btnProp1EditItem As System.Windows.Forms.Button
    Friend WithEvents edProp1AvgCyclesDay As System.Windows.Forms.TextBox
    Friend WithEvents edProp1AvgHoursDay As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Reloads engine 2 components and repopulates Eng2DetailListView; nViewItem is the row index
    ''' scrolled into view at the end, and an index outside the rows is ignored.
    ''' </summary>
    Public Sub RefreshEng2DetailListView(Optional ByVal nViewItem As Integer = 0)

        Dim nItemNo As Integer
        Dim oItem As ACComponent
        Dim newItem As ListViewItem
        Dim sHighLightSymbol As String = Nothing
        Dim sIsOnConditionSymbol As String = Nothing
        Dim sIsFlightStatusSymbol As String = Nothing
        Dim fFontClone As Font

        Dim dRemaining As Double
        Dim dAverage As Double
        Dim structItemTimes As ACComponent._ItemTimes

        sIsFlightStatusSymbol = Nothing
        ' The wait cursor and BeginUpdate bracket the whole rebuild, so the list repaints once
        ' after EndUpdate rather than once per added row.
        Cursor = Cursors.WaitCursor
        Eng2DetailListView.BeginUpdate()
        Eng2DetailListView.Items.Clear()

        ' This instance only runs LoadComponents, and the For Each below reassigns oItem. The list
        ' is cleared first so the load replaces the previous contents instead of appending to
        ' them. The value 3 is what sets this load apart from the other lists, which pass 4, 5 and
        ' 6.
        oItem = New ACComponent()
        m_eng2ItemsList.Clear()
        oItem.LoadComponents(m_SelectedAircraft, m_eng2ItemsList, 3, False, False)
        ' Row numbers start at 1 and follow the order in which LoadComponents filled the list.
        nItemNo = 1

        For Each oItem In m_eng2ItemsList

            ' The text boxes are read afresh for every item, with 0 passed as the default, so the
            ' figures always reflect the text as it stands when the refresh runs.
            structItemTimes.dEng2AvgHours = Util.NullSafeDouble(edEng2AvgHoursDay.Text, 0)
            structItemTimes.dEng2TotalHours = Util.NullSafeDouble(edEng2TotalHours.Text, 0)
            structItemTimes.dEng2AvgCycles = Util.NullSafeDouble(edEng2AvgCyclesDay.Text, 0)
            structItemTimes.dEng2TotalCycles = Util.NullSafeDouble(edEng2TotalCycles.Text, 0)

            ' These are reset for each item, so consumable and unused tracking passes 0 and 0
            ' rather than the previous item's figures.
            dRemaining = 0.0
            dAverage = 0.0

            ' Picks the counter pair that matches how the item is tracked. For example, an
            ' hours-tracked item with total hours 1200 and average 6 per day calls
            ' SetDaysRemaining(1200, 6, item), while a cycles-tracked item gets the total and
            ' average cycles instead.
            Select Case oItem.TrackBy
                Case _TrackBy.trbyHours
                    dRemaining = structItemTimes.dEng2TotalHours
                    dAverage = structItemTimes.dEng2AvgHours
                Case _TrackBy.trbyCycles
                    dRemaining = structItemTimes.dEng2TotalCycles
                    dAverage = structItemTimes.dEng2AvgCycles
                Case _TrackBy.trbyConsumables
                Case _TrackBy.trbyUnused
            End Select

            ' The ElseIf tests below read DaysRemaining, so this call has to come before the
            ' colouring.
            oItem.SetDaysRemaining(dRemaining, dAverage, oItem)

            '******************************************************************
            'START - User definable highlighting colour row (Yellow or Green)
            sHighLightSymbol = ""
            ' Each symbol is cleared per item, so a tick from the previous row never carries over.
            sIsOnConditionSymbol = ""
            sIsFlightStatusSymbol = ""

            If oItem.HighLightItem Then
                sHighLightSymbol = "√"
            End If
            If oItem.IsOnConditionItem Then
                sIsOnConditionSymbol = "√"
            End If


            ' Only the flight-status and on-condition ticks go into the row, as subitems 1 and 2.
            If oItem.IsFlightStatusItem Then
                sIsFlightStatusSymbol = "√"
            End If
            'END - User definable highlighting colour row (Yellow or Green)
            '******************************************************************

            newItem = Nothing
            newItem = Eng2DetailListView.Items.Add("")
            ' Without this, the ListView draws every subitem with the row's font and colours, so
            ' the bold ticks and the per-column BackColor set below would not show.
            newItem.UseItemStyleForSubItems = False

            newItem.SubItems.Add(sIsFlightStatusSymbol)
            newItem.SubItems.Add(sIsOnConditionSymbol)
            ' The custom format puts two literal spaces before a number padded to three digits:
            ' item 7 shows as "  007" and item 42 as "  042", and from 1000 on the number simply
            ' grows wider.
            newItem.SubItems.Add(String.Format("{0:  000}", nItemNo))

            ' After the number come description, type, ATA, location, part number, serial number
            ' and notes, giving eleven columns indexed 0 to 10. The colouring loops start at index
            ' 3, the item number, and leave the first three columns plain.
            newItem.SubItems.Add(oItem.Desc)
            newItem.SubItems.Add(oItem.ItemTypeStrVal(oItem.ItemType))
            newItem.SubItems.Add(oItem.ATA)
            newItem.SubItems.Add(oItem.Location)
            newItem.SubItems.Add(oItem.AssyPartNum)
            newItem.SubItems.Add(oItem.SerialNum)
            newItem.SubItems.Add(oItem.Notes)

            'Bold the highlight column         
            fFontClone = newItem.SubItems(1).Font
            ' Both tick columns get a new bold font built from subitem 1's name and size, so they
            ' differ from the rest of the row only in weight.
            newItem.SubItems(1).Font = New System.Drawing.Font(fFontClone.Name, fFontClone.Size, FontStyle.Bold, GraphicsUnit.Point)
            newItem.SubItems(2).Font = New System.Drawing.Font(fFontClone.Name, fFontClone.Size, FontStyle.Bold, GraphicsUnit.Point)

            '**************************************
            'NON ON CONDITION COMPONENT
            '**************************************
            If oItem.IsOnConditionItem = False Then
                ' Overdue by days takes precedence. Otherwise the row is pending when days remain
                ' and IsItemDue, checked against the AlertDays setting, reports the item as due.
                If IsItemDue(oItem, _RemainingCriteria.rmDays, False) Then
                    oItem.DueStatus = _DueStatus.duOverdue
                    For nIdxColumn As Integer = 3 To (newItem.SubItems.Count - 1)
                        newItem.SubItems(nIdxColumn).BackColor = K_COLOR_OVERDUE
                    Next
                ElseIf (oItem.DaysRemaining > 0) And IsItemDue(oItem, My.Settings.AlertDays, True) Then
                    oItem.DueStatus = _DueStatus.duPending
                    For nIdxColumn As Integer = 3 To (newItem.SubItems.Count - 1)
                        newItem.SubItems(nIdxColumn).BackColor = K_COLOR_PENDING
                    Next
                Else
                    'NOP - nothing required
                End If
            End If

            '*****************************************************
            'ITEM INCOMPLETE -  NO LAST DATE OR TIME ESTABLISHED
            '*****************************************************
            If Not IsItemComplete(oItem) Then
                ' This runs after the first due block and overwrites its colours whatever the
                ' on-condition setting. Any DueStatus the first block set on an incomplete item
                ' stays as it is.
                For nIdxColumn As Integer = 3 To (newItem.SubItems.Count - 1)
                    newItem.SubItems(nIdxColumn).BackColor = K_COLOR_INCOMPLETE
                Next
            End If

            ' Complete items not on condition get the same overdue or pending result as in the
            ' first block. Incomplete items are excluded here, so the incomplete colour set just
            ' above survives for them.
            If oItem.IsOnConditionItem = False And IsItemComplete(oItem) Then
                If IsItemDue(oItem, _RemainingCriteria.rmDays, False) Then ' Overdue
                    oItem.DueStatus = _DueStatus.duOverdue
                    For nIdxColumn As Integer = 3 To (newItem.SubItems.Count - 1)
                        newItem.SubItems(nIdxColumn).BackColor = K_COLOR_OVERDUE
                    Next

                ElseIf (oItem.DaysRemaining > 0) And IsItemDue(oItem, My.Settings.AlertDays, True) Then 'Days Possibly or Hrs/Cycles overdue
                    oItem.DueStatus = _DueStatus.duPending
                    For nIdxColumn As Integer = 3 To (newItem.SubItems.Count - 1)
                        newItem.SubItems(nIdxColumn).BackColor = K_COLOR_PENDING
                    Next
                Else
                    'NOP - nothing required
                End If
            End If

            ' Called once DueStatus is settled for this item.
            SetItemImage(oItem, newItem)

            ' The new ACComponent is replaced at once, so the Tag ends up holding oItem from
            ' m_eng2ItemsList, and code that reads a selected row's Tag gets the component shown
            ' in that row.
            Dim oTmpItem = New ACComponent
            oTmpItem = oItem
            newItem.Tag = oTmpItem
            ' The counter rises only after a row has been added, so the numbers shown stay
            ' consecutive.
            nItemNo = nItemNo + 1

        Next

        Eng2DetailListView.EndUpdate()
        Cursor = Cursors.Default

        ' Every row was just re-added unselected, so after a rebuild both buttons normally end up
        ' disabled until a row is selected.
        btnEng2EditItem.Enabled = (Eng2DetailListView.SelectedItems.Count <> 0)
        btnEng2DeleteItem.Enabled = (Eng2DetailListView.SelectedItems.Count <> 0)


        ' Highlight last edited item
        If Eng2DetailListView.Items.Count <> 0 Then
            Try
                ' EnsureVisible throws for an index outside the rows, for example nViewItem 12
                ' when only 10 rows were loaded. The empty Catch lets the refresh finish without
                ' scrolling, and the Count check skips the call when nothing was loaded.
                Eng2DetailListView.EnsureVisible(nViewItem)
            Catch ex As Exception

            End Try
        End If

    End Sub

    ''' <summary>
    ''' Same rebuild as the engine 2 refresh, applied to Eng3DetailListView, m_eng3ItemsList and the
    ''' engine 3 text boxes.
    ''' </summary>
    Public Sub RefreshEng3DetailListView(Optional ByVal nViewItem As Integer = 0)

        Dim nItemNo As Integer
        Dim oItem As ACComponent
        Dim newItem As ListViewItem
        Dim sHighLightSymbol As String = Nothing
        Dim sIsOnConditionSymbol As String = Nothing
        Dim sIsFlightStatusSymbol As String = Nothing
        Dim fFontClone As Font

        Dim dRemaining As Double
        Dim dAverage As Double
        Dim structItemTimes As ACComponent._ItemTimes

        sIsFlightStatusSymbol = Nothing
        Cursor = Cursors.WaitCursor
        Eng3DetailListView.BeginUpdate()
        Eng3DetailListView.Items.Clear()

        oItem = New ACComponent()
        m_eng3ItemsList.Clear()
        ' The load passes 4 here, which is what separates this list's components from those of the
        ' other refresh methods.
        oItem.LoadComponents(m_SelectedAircraft, m_eng3ItemsList, 4, False, False)
        nItemNo = 1

        For Each oItem In m_eng3ItemsList

            ' Only the engine 3 fields of the struct are filled; the select below reads only
            ' these.
            structItemTimes.dEng3AvgHours = Util.NullSafeDouble(edEng3AvgHoursDay.Text, 0)
            structItemTimes.dEng3TotalHours = Util.NullSafeDouble(edEng3TotalHours.Text, 0)
            structItemTimes.dEng3AvgCycles = Util.NullSafeDouble(edEng3AvgCyclesDay.Text, 0)
            structItemTimes.dEng3TotalCycles = Util.NullSafeDouble(edEng3TotalCycles.Text, 0)

            dRemaining = 0.0
            dAverage = 0.0

            ' Consumable and unused items keep 0 and 0. For example, total cycles 3000 and 4
            ' cycles per day on a cycles-tracked item give SetDaysRemaining(3000, 4, item).
            Select Case oItem.TrackBy
                Case _TrackBy.trbyHours
                    dRemaining = structItemTimes.dEng3TotalHours
                    dAverage = structItemTimes.dEng3AvgHours
                Case _TrackBy.trbyCycles
                    dRemaining = structItemTimes.dEng3TotalCycles
                    dAverage = structItemTimes.dEng3AvgCycles
                Case _TrackBy.trbyConsumables
                Case _TrackBy.trbyUnused
            End Select

            oItem.SetDaysRemaining(dRemaining, dAverage, oItem)

            '******************************************************************
            'START - User definable highlighting colour row (Yellow or Green)
            sHighLightSymbol = ""
            sIsOnConditionSymbol = ""
            sIsFlightStatusSymbol = ""

            If oItem.HighLightItem Then
                sHighLightSymbol = "√"
            End If
            If oItem.IsOnConditionItem Then
                sIsOnConditionSymbol = "√"
            End If


            If oItem.IsFlightStatusItem Then
                sIsFlightStatusSymbol = "√"
            End If
            'END - User definable highlighting colour row (Yellow or Green)
            '******************************************************************

            newItem = Nothing
            newItem = Eng3DetailListView.Items.Add("")
            ' Needed for the per-subitem fonts and back colours below to take effect.
            newItem.UseItemStyleForSubItems = False

            newItem.SubItems.Add(sIsFlightStatusSymbol)
            newItem.SubItems.Add(sIsOnConditionSymbol)
            newItem.SubItems.Add(String.Format("{0:  000}", nItemNo))

            newItem.SubItems.Add(oItem.Desc)
            newItem.SubItems.Add(oItem.ItemTypeStrVal(oItem.ItemType))
            newItem.SubItems.Add(oItem.ATA)
            newItem.SubItems.Add(oItem.Location)
            newItem.SubItems.Add(oItem.AssyPartNum)
            newItem.SubItems.Add(oItem.SerialNum)
            newItem.SubItems.Add(oItem.Notes)

            'Bold the highlight column         
            fFontClone = newItem.SubItems(1).Font
            newItem.SubItems(1).Font = New System.Drawing.Font(fFontClone.Name, fFontClone.Size, FontStyle.Bold, GraphicsUnit.Point)
            newItem.SubItems(2).Font = New System.Drawing.Font(fFontClone.Name, fFontClone.Size, FontStyle.Bold, GraphicsUnit.Point)

            '**************************************
            'NON ON CONDITION COMPONENT
            '**************************************
            If oItem.IsOnConditionItem = False Then
                If IsItemDue(oItem, _RemainingCriteria.rmDays, False) Then
                    oItem.DueStatus = _DueStatus.duOverdue
                    For nIdxColumn As Integer = 3 To (newItem.SubItems.Count - 1)
                        newItem.SubItems(nIdxColumn).BackColor = K_COLOR_OVERDUE
                    Next
                ElseIf (oItem.DaysRemaining > 0) And IsItemDue(oItem, My.Settings.AlertDays, True) Then
                    oItem.DueStatus = _DueStatus.duPending
                    For nIdxColumn As Integer = 3 To (newItem.SubItems.Count - 1)
                        newItem.SubItems(nIdxColumn).BackColor = K_COLOR_PENDING
                    Next
                Else
                    'NOP - nothing required
                End If
            End If

            '*****************************************************
            'ITEM INCOMPLETE -  NO LAST DATE OR TIME ESTABLISHED
            '*****************************************************
            If Not IsItemComplete(oItem) Then
                ' The incomplete colour overrides the overdue or pending colour from the block
                ' above. For on-condition items it is the only colour the row can get.
                For nIdxColumn As Integer = 3 To (newItem.SubItems.Count - 1)
                    newItem.SubItems(nIdxColumn).BackColor = K_COLOR_INCOMPLETE
                Next
            End If

            ' This second pass colours only complete items, so the final colour order is
            ' incomplete first, then overdue, then pending.
            If oItem.IsOnConditionItem = False And IsItemComplete(oItem) Then
                If IsItemDue(oItem, _RemainingCriteria.rmDays, False) Then ' Overdue
                    oItem.DueStatus = _DueStatus.duOverdue
                    For nIdxColumn As Integer = 3 To (newItem.SubItems.Count - 1)
                        newItem.SubItems(nIdxColumn).BackColor = K_COLOR_OVERDUE
                    Next

                ElseIf (oItem.DaysRemaining > 0) And IsItemDue(oItem, My.Settings.AlertDays, True) Then 'Days Possibly or Hrs/Cycles overdue
                    oItem.DueStatus = _DueStatus.duPending
                    For nIdxColumn As Integer = 3 To (newItem.SubItems.Count - 1)
                        newItem.SubItems(nIdxColumn).BackColor = K_COLOR_PENDING
                    Next
                Else
                    'NOP - nothing required
                End If
            End If

            SetItemImage(oItem, newItem)

            ' The Tag ends up holding the component from m_eng3ItemsList, not the freshly created
            ' instance.
            Dim oTmpItem = New ACComponent
            oTmpItem = oItem
            newItem.Tag = oTmpItem
            nItemNo = nItemNo + 1

        Next

        Eng3DetailListView.EndUpdate()
        Cursor = Cursors.Default

        ' Both buttons follow the selection after the rebuild, which is empty because every row is
        ' new.
        btnEng3EditItem.Enabled = (Eng3DetailListView.SelectedItems.Count <> 0)
        btnEng3DeleteItem.Enabled = (Eng3DetailListView.SelectedItems.Count <> 0)


        ' Highlight last edited item
        If Eng3DetailListView.Items.Count <> 0 Then
            Try
                ' An out-of-range nViewItem throws here and is swallowed, leaving the list at its
                ' default scroll position.
                Eng3DetailListView.EnsureVisible(nViewItem)
            Catch ex As Exception

            End Try
        End If

    End Sub

    ''' <summary>
    ''' Engine 4 version of the same rebuild, working on Eng4DetailListView, m_eng4ItemsList and the
    ''' engine 4 text boxes.
    ''' </summary>
    Public Sub RefreshEng4DetailListView(Optional ByVal nViewItem As Integer = 0)

        Dim nItemNo As Integer
        Dim oItem As ACComponent
        Dim newItem As ListViewItem
        Dim sHighLightSymbol As String = Nothing
        Dim sIsOnConditionSymbol As String = Nothing
        Dim sIsFlightStatusSymbol As String = Nothing
        Dim fFontClone As Font

        Dim dRemaining As Double
        Dim dAverage As Double
        Dim structItemTimes As ACComponent._ItemTimes

        sIsFlightStatusSymbol = Nothing
        Cursor = Cursors.WaitCursor
        Eng4DetailListView.BeginUpdate()
        Eng4DetailListView.Items.Clear()

        oItem = New ACComponent()
        m_eng4ItemsList.Clear()
        ' The load passes 5 here; the list is cleared first so the call refills it rather than
        ' appending to it.
        oItem.LoadComponents(m_SelectedAircraft, m_eng4ItemsList, 5, False, False)
        nItemNo = 1

        For Each oItem In m_eng4ItemsList

            ' Text that is empty or not a number takes the 0 default, and an hours-tracked item
            ' then receives 0 for both its total and its average.
            structItemTimes.dEng4AvgHours = Util.NullSafeDouble(edEng4AvgHoursDay.Text, 0)
            structItemTimes.dEng4TotalHours = Util.NullSafeDouble(edEng4TotalHours.Text, 0)
            structItemTimes.dEng4AvgCycles = Util.NullSafeDouble(edEng4AvgCyclesDay.Text, 0)
            structItemTimes.dEng4TotalCycles = Util.NullSafeDouble(edEng4TotalCycles.Text, 0)

            dRemaining = 0.0
            dAverage = 0.0

            ' Only hours and cycles feed the calculation; the other tracking kinds keep the zeros
            ' set just above.
            Select Case oItem.TrackBy
                Case _TrackBy.trbyHours
                    dRemaining = structItemTimes.dEng4TotalHours
                    dAverage = structItemTimes.dEng4AvgHours
                Case _TrackBy.trbyCycles
                    dRemaining = structItemTimes.dEng4TotalCycles
                    dAverage = structItemTimes.dEng4AvgCycles
                Case _TrackBy.trbyConsumables
                Case _TrackBy.trbyUnused
            End Select

            oItem.SetDaysRemaining(dRemaining, dAverage, oItem)

            '******************************************************************
            'START - User definable highlighting colour row (Yellow or Green)
            sHighLightSymbol = ""
            sIsOnConditionSymbol = ""
            sIsFlightStatusSymbol = ""

            If oItem.HighLightItem Then
                sHighLightSymbol = "√"
            End If
            If oItem.IsOnConditionItem Then
                sIsOnConditionSymbol = "√"
            End If


            If oItem.IsFlightStatusItem Then
                sIsFlightStatusSymbol = "√"
            End If
            'END - User definable highlighting colour row (Yellow or Green)
            '******************************************************************

            newItem = Nothing
            newItem = Eng4DetailListView.Items.Add("")
            ' The row must not inherit its own style; otherwise the coloured columns and bold
            ' ticks would be drawn with the row's defaults.
            newItem.UseItemStyleForSubItems = False

            newItem.SubItems.Add(sIsFlightStatusSymbol)
            newItem.SubItems.Add(sIsOnConditionSymbol)
            ' Item 3 shows as "  003"; the leading spaces are literal characters in the format,
            ' not padding from the list view.
            newItem.SubItems.Add(String.Format("{0:  000}", nItemNo))

            newItem.SubItems.Add(oItem.Desc)
            newItem.SubItems.Add(oItem.ItemTypeStrVal(oItem.ItemType))
            newItem.SubItems.Add(oItem.ATA)
            newItem.SubItems.Add(oItem.Location)
            newItem.SubItems.Add(oItem.AssyPartNum)
            newItem.SubItems.Add(oItem.SerialNum)
            newItem.SubItems.Add(oItem.Notes)

            'Bold the highlight column         
            fFontClone = newItem.SubItems(1).Font
            newItem.SubItems(1).Font = New System.Drawing.Font(fFontClone.Name, fFontClone.Size, FontStyle.Bold, GraphicsUnit.Point)
            newItem.SubItems(2).Font = New System.Drawing.Font(fFontClone.Name, fFontClone.Size, FontStyle.Bold, GraphicsUnit.Point)

            '**************************************
            'NON ON CONDITION COMPONENT
            '**************************************
            If oItem.IsOnConditionItem = False Then
                If IsItemDue(oItem, _RemainingCriteria.rmDays, False) Then
                    oItem.DueStatus = _DueStatus.duOverdue
                    For nIdxColumn As Integer = 3 To (newItem.SubItems.Count - 1)
                        newItem.SubItems(nIdxColumn).BackColor = K_COLOR_OVERDUE
                    Next
                ElseIf (oItem.DaysRemaining > 0) And IsItemDue(oItem, My.Settings.AlertDays, True) Then
                    oItem.DueStatus = _DueStatus.duPending
                    For nIdxColumn As Integer = 3 To (newItem.SubItems.Count - 1)
                        newItem.SubItems(nIdxColumn).BackColor = K_COLOR_PENDING
                    Next
                Else
                    'NOP - nothing required
                End If
            End If

            '*****************************************************
            'ITEM INCOMPLETE -  NO LAST DATE OR TIME ESTABLISHED
            '*****************************************************
            If Not IsItemComplete(oItem) Then
                ' The loop runs from index 3 to the last of the eleven columns, so only the item
                ' number through notes are coloured.
                For nIdxColumn As Integer = 3 To (newItem.SubItems.Count - 1)
                    newItem.SubItems(nIdxColumn).BackColor = K_COLOR_INCOMPLETE
                Next
            End If

            ' An item that is both complete and not on condition is checked a second time here,
            ' which gives the same DueStatus and colour as the first check.
            If oItem.IsOnConditionItem = False And IsItemComplete(oItem) Then
                If IsItemDue(oItem, _RemainingCriteria.rmDays, False) Then ' Overdue
                    oItem.DueStatus = _DueStatus.duOverdue
                    For nIdxColumn As Integer = 3 To (newItem.SubItems.Count - 1)
                        newItem.SubItems(nIdxColumn).BackColor = K_COLOR_OVERDUE
                    Next

                ElseIf (oItem.DaysRemaining > 0) And IsItemDue(oItem, My.Settings.AlertDays, True) Then 'Days Possibly or Hrs/Cycles overdue
                    oItem.DueStatus = _DueStatus.duPending
                    For nIdxColumn As Integer = 3 To (newItem.SubItems.Count - 1)
                        newItem.SubItems(nIdxColumn).BackColor = K_COLOR_PENDING
                    Next
                Else
                    'NOP - nothing required
                End If
            End If

            SetItemImage(oItem, newItem)

            ' Whatever handles the engine 4 buttons can read the component back from the selected
            ' row's Tag.
            Dim oTmpItem = New ACComponent
            oTmpItem = oItem
            newItem.Tag = oTmpItem
            nItemNo = nItemNo + 1

        Next

        Eng4DetailListView.EndUpdate()
        Cursor = Cursors.Default

        ' The Edit and Delete buttons depend on a selected row because they act on that row's
        ' component.
        btnEng4EditItem.Enabled = (Eng4DetailListView.SelectedItems.Count <> 0)
        btnEng4DeleteItem.Enabled = (Eng4DetailListView.SelectedItems.Count <> 0)


        ' Highlight last edited item
        If Eng4DetailListView.Items.Count <> 0 Then
            Try
                ' Passing 0, the default, scrolls back to the first row.
                Eng4DetailListView.EnsureVisible(nViewItem)
            Catch ex As Exception

            End Try
        End If

    End Sub

    ''' <summary>
    ''' Propeller 1 version of the rebuild, working on Prop1DetailListView, m_prop1ItemsList and the
    ''' propeller 1 text boxes.
    ''' </summary>
    Public Sub RefreshProp1DetailListView(Optional ByVal nViewItem As Integer = 0)

        Dim nItemNo As Integer
        Dim oItem As ACComponent
        Dim newItem As ListViewItem
        Dim sHighLightSymbol As String = Nothing
        Dim sIsOnConditionSymbol As String = Nothing
        Dim sIsFlightStatusSymbol As String = Nothing
        Dim fFontClone As Font

        Dim dRemaining As Double
        Dim dAverage As Double
        Dim structItemTimes As ACComponent._ItemTimes

        sIsFlightStatusSymbol = Nothing
        Cursor = Cursors.WaitCursor
        Prop1DetailListView.BeginUpdate()
        Prop1DetailListView.Items.Clear()

        oItem = New ACComponent()
        m_prop1ItemsList.Clear()
        ' The load passes 6 here; like the other calls it reads from m_SelectedAircraft, so that
        ' aircraft has to be set before the refresh.
        oItem.LoadComponents(m_SelectedAircraft, m_prop1ItemsList, 6, False, False)
        nItemNo = 1

        For Each oItem In m_prop1ItemsList

            ' The propeller totals and averages are parsed once per item from the text boxes as
            ' they stand.
            structItemTimes.dProp1AvgHours = Util.NullSafeDouble(edProp1AvgHoursDay.Text, 0)
            structItemTimes.dProp1TotalHours = Util.NullSafeDouble(edProp1TotalHours.Text, 0)
            structItemTimes.dProp1AvgCycles = Util.NullSafeDouble(edProp1AvgCyclesDay.Text, 0)
            structItemTimes.dProp1TotalCycles = Util.NullSafeDouble(edProp1TotalCycles.Text, 0)

            dRemaining = 0.0
            dAverage = 0.0

            ' For example, a propeller item tracked by hours with total 800 and average 2 per day
            ' calls SetDaysRemaining(800, 2, item).
            Select Case oItem.TrackBy
                Case _TrackBy.trbyHours
                    dRemaining = structItemTimes.dProp1TotalHours
                    dAverage = structItemTimes.dProp1AvgHours
                Case _TrackBy.trbyCycles
                    dRemaining = structItemTimes.dProp1TotalCycles
                    dAverage = structItemTimes.dProp1AvgCycles
                Case _TrackBy.trbyConsumables
                Case _TrackBy.trbyUnused
            End Select

            oItem.SetDaysRemaining(dRemaining, dAverage, oItem)

            '******************************************************************
            'START - User definable highlighting colour row (Yellow or Green)
            sHighLightSymbol = ""
            sIsOnConditionSymbol = ""
            sIsFlightStatusSymbol = ""

            If oItem.HighLightItem Then
                sHighLightSymbol = "√"
            End If
            If oItem.IsOnConditionItem Then
                sIsOnConditionSymbol = "√"
            End If


            If oItem.IsFlightStatusItem Then
                sIsFlightStatusSymbol = "√"
            End If
            'END - User definable highlighting colour row (Yellow or Green)
            '******************************************************************

            newItem = Nothing
            newItem = Prop1DetailListView.Items.Add("")
            ' Per-subitem styling only works with this set to False.
            newItem.UseItemStyleForSubItems = False

            newItem.SubItems.Add(sIsFlightStatusSymbol)
            newItem.SubItems.Add(sIsOnConditionSymbol)
            newItem.SubItems.Add(String.Format("{0:  000}", nItemNo))

            newItem.SubItems.Add(oItem.Desc)
            newItem.SubItems.Add(oItem.ItemTypeStrVal(oItem.ItemType))
            newItem.SubItems.Add(oItem.ATA)
            newItem.SubItems.Add(oItem.Location)
            newItem.SubItems.Add(oItem.AssyPartNum)
            newItem.SubItems.Add(oItem.SerialNum)
            newItem.SubItems.Add(oItem.Notes)

            'Bold the highlight column         
            fFontClone = newItem.SubItems(1).Font
            newItem.SubItems(1).Font = New System.Drawing.Font(fFontClone.Name, fFontClone.Size, FontStyle.Bold, GraphicsUnit.Point)
            newItem.SubItems(2).Font = New System.Drawing.Font(fFontClone.Name, fFontClone.Size, FontStyle.Bold, GraphicsUnit.Point)

            '**************************************
            'NON ON CONDITION COMPONENT
            '**************************************
            If oItem.IsOnConditionItem = False Then
                If IsItemDue(oItem, _RemainingCriteria.rmDays, False) Then
                    oItem.DueStatus = _DueStatus.duOverdue
                    For nIdxColumn As Integer = 3 To (newItem.SubItems.Count - 1)
                        newItem.SubItems(nIdxColumn).BackColor = K_COLOR_OVERDUE
                    Next
                ElseIf (oItem.DaysRemaining > 0) And IsItemDue(oItem, My.Settings.AlertDays, True) Then
                    oItem.DueStatus = _DueStatus.duPending
                    For nIdxColumn As Integer = 3 To (newItem.SubItems.Count - 1)
                        newItem.SubItems(nIdxColumn).BackColor = K_COLOR_PENDING
                    Next
                Else
                    'NOP - nothing required
                End If
            End If

            '*****************************************************
            'ITEM INCOMPLETE -  NO LAST DATE OR TIME ESTABLISHED
            '*****************************************************
            If Not IsItemComplete(oItem) Then
                ' Incomplete items always end up with this colour, since the block below skips
                ' them.
                For nIdxColumn As Integer = 3 To (newItem.SubItems.Count - 1)
                    newItem.SubItems(nIdxColumn).BackColor = K_COLOR_INCOMPLETE
                Next
            End If

            ' This repeats the overdue-then-pending order of the first block for complete items,
            ' so the last colour written is the one shown.
            If oItem.IsOnConditionItem = False And IsItemComplete(oItem) Then
                If IsItemDue(oItem, _RemainingCriteria.rmDays, False) Then ' Overdue
                    oItem.DueStatus = _DueStatus.duOverdue
                    For nIdxColumn As Integer = 3 To (newItem.SubItems.Count - 1)
                        newItem.SubItems(nIdxColumn).BackColor = K_COLOR_OVERDUE
                    Next

                ElseIf (oItem.DaysRemaining > 0) And IsItemDue(oItem, My.Settings.AlertDays, True) Then 'Days Possibly or Hrs/Cycles overdue
                    oItem.DueStatus = _DueStatus.duPending
                    For nIdxColumn As Integer = 3 To (newItem.SubItems.Count - 1)
                        newItem.SubItems(nIdxColumn).BackColor = K_COLOR_PENDING
                    Next
                Else
                    'NOP - nothing required
                End If
            End If

            SetItemImage(oItem, newItem)

            ' The Tag holds the component from m_prop1ItemsList, the same one whose DueStatus was
            ' just set.
            Dim oTmpItem = New ACComponent
            oTmpItem = oItem
            newItem.Tag = oTmpItem
            nItemNo = nItemNo + 1

        Next

        Prop1DetailListView.EndUpdate()
        Cursor = Cursors.Default

        ' Both buttons follow the selection, which is empty right after the rebuild.
        btnProp1EditItem.Enabled = (Prop1DetailListView.SelectedItems.Count <> 0)
        btnProp1DeleteItem.Enabled = (Prop1DetailListView.SelectedItems.Count <> 0)


        ' Highlight last edited item
        If Prop1DetailListView.Items.Count <> 0 Then
            Try
                ' Errors from an out-of-range nViewItem are swallowed, so the refresh still
                ' completes.
                Prop1DetailListView.EnsureVisible(nViewItem)
            Catch ex As Exception

            End Try
        End If

    End Sub
End Class
