Partial Public Class ZalvoNia
    Inherits System.Windows.Forms.Form

    '------------- Class Private Constants -------------------

    '---------------- Class Private Members ---------------------
    Private m_airframeBoldFont As Font = Nothing
    Private m_eng1BoldFont As Font = Nothing

    ''' <summary>
    ''' The bold face of bt, kept in cached for the next row; a cached font of another face or size
    ''' is disposed and made again.
    ''' </summary>
    Private Function BoldFontOf(ByVal bt As Font, ByRef cached As Font) As Font
        If cached Is Nothing OrElse cached.Name <> bt.Name OrElse cached.Size <> bt.Size Then
            If cached IsNot Nothing Then cached.Dispose()
            cached = New Font(bt.Name, bt.Size, FontStyle.Bold, GraphicsUnit.Point)
        End If
        Return cached
    End Function

    '---------------- Class Public Members ----------------------
    '-------------------------------------------------

    Friend WithEvents btnEng1DeleteItem As System.Windows.Forms.Button
    Friend WithEvents btnEng1EditItem As System.Windows.Forms.Button

    ''' <summary>
    ''' Works out days remaining for one component and whether it falls within nForecastDays. It
    ''' writes DueStatus, DaysRemaining and UnitsRemaining back to the item and returns
    ''' CBool(nDueStatus), so the result is only meaningful while NORMAL_ITEM converts to False and
    ''' ITEM_OVERDUE converts to True.
    ''' </summary>
    Private Function IsAPUItemDue(ByRef aircraftItem As ACComponent, nForecastDays As Integer, _
                                  Optional bCheckPending As Boolean = False) As Boolean
        Dim nDueStatus As Integer = NORMAL_ITEM
        Dim timePerDay As Double = 0
        Dim timeSinceInstallation As Double = 0
        Dim totalTime As Double = 0
        Dim timeSinceZero As Double = 0
        Dim lifeOfPart As Double = 0
        ' -777 survives only when TrackBy matches none of the cases below. It is then stored as
        ' the item's DaysRemaining, with UnitsRemaining 0 and a normal status.
        Dim daysRemaining As Double = -777
        Dim sUnits As String = ""
        ' Taken once so that every DateDiff in this call measures from the same instant.
        Dim todayDate As DateTime = Now
        Dim daysDiffProjNow As Integer = 0
        Dim unitsRemaining As Double = 0

        '            timePerDay           time left that item has                                              'Returns True if Item is Due, false otherwise
        'Days Left = ------------ * (	life of item            - time since installation + time since zero )
        '            total time      (AFTT or Engine time )

        '---------------------------------------------------------------------------------------
        'Section 1
        'Notes On Calculations
        '1.  Whereas on MS Access form, the assumption was that all tasks to be compared against, with
        '    exclusion of On_Condition (K_ON_CONDITION_STR) items, were performed at hour zero.
        '    That being the case - we have extended the input setup to include a 'Installed At Hours' value.
        '    Therefore, any "Date" items will be calculated as time elapsed since Aircraft Logbook "Date
        '    entered.  This "Date entered" is displayed in  Aircraft Configuration.
        '
        '    In addition to this date based monitoring, there may be tasks that are based on normal usage
        '    methods.  In this case, time monitoring is the difference between (current Time - "Installed At Hours")
        '    which is converted to days.
        '
        '    Again, in this time-based monitoring, any ancillary date items will be calculated.  But regardless 
        '    of which comes first - 
        '    These calculation as indicated above *will* override normal methods (any date calculation will supercede
        '    other factors). Overrides anything else.
        '
        '    (In later revisions to this computation the values for "Days Difference" are simply totalled and returned
        '    without any conversion.  If any calculation should return a value of zero days or under - it is 
        '    assumed that that item is DUE NOW and therefore should always be color coded RED in the display.
        '
        '    Note too although a "Days Difference" value could reach say 100 days - if this exceeded the forecast
        '    period typically less than 30 days (or thereabouts) it would simply be flagged, stamped with a specific
        '    date value, but not displayed on any current due list up until that date were reached.
        '
        '2  IGNORE "Time Since Zero" at this point - again, task threshholds will typically be at hour-zero readings.
        '---------------------------------------------------------------------------------------

        '---------------------------------------------------------------------------------------
        'Section 2:
        'Jet Engine, APU, General Components, etc... Start Processing
        Select Case aircraftItem.TrackBy
            ' The time, cycles and RIN branches are the same code, so a change to one has to be
            ' repeated in the other two.
            Case TRACKBY_TIME 'Normal, Hour based monitoring
                timePerDay = GetAverageTime(aircraftItem)               'Note below takes into account whether PartsMgr did differential item.
                If aircraftItem.ItemType = ITEM_PARTS_MGR Then           'Just pick up "Accumulated" usage, add to time since zero (usually zero)
                    ' For parts manager items, usage since installation is read directly and
                    ' InstalledAtHours is not used.
                    timeSinceInstallation = NullSafeDouble(aircraftItem.AccumUsage, 0)
                Else
                    totalTime = GetTotalTime(aircraftItem)
                    timeSinceZero = NullSafeDouble(aircraftItem.InstalledAtHours, 0)
                    timeSinceInstallation = totalTime - timeSinceZero
                End If
                lifeOfPart = NullSafeDouble(aircraftItem.LifeOfPart, 0)
                ' Example: total 1200 and installed at 800 gives 400 used. With a life of 500 that
                ' leaves 100 units, and at 2.5 per day that is 40 days.
                daysRemaining = lifeOfPart - timeSinceInstallation     'Time left in life-of-part before due
                ' This keeps the unit value before it is turned into days, and it is negative once
                ' the life is exceeded.
                unitsRemaining = daysRemaining                      'Original amount of DAYS we get to fly part
                ' CInt rounds half to even, so 36.5 becomes 36. It throws OverflowException if the
                ' remaining units fall outside the Int32 range.
                sUnits = CStr(CInt(daysRemaining.ToString))

                ' A part past its life and an item with no average usage both end at 0 days. That
                ' counts as due for any forecast of zero or more days.
                If daysRemaining <= 0 Or timePerDay = 0 Then 'Avoid Div by zero
                    daysRemaining = 0
                Else
                    daysRemaining = daysRemaining / timePerDay      'Plain, old, basic math
                End If

                ' AddDays throws ArgumentOutOfRangeException if the result passes
                ' DateTime.MaxValue, which a very small usage rate per day can cause.
                Dim projDate As DateTime = DateTime.Now        'Often 'dayDue' above is fractional days (35.57 days, for example).  
                projDate = projDate.AddDays(daysRemaining)      'Simple way to convert this to a truncated 'day value is to add that
                Dim dateStr As String                         'to the current 'Calendar' date and work from there.
                If aircraftItem.ItemType = ITEM_PARTS_MGR Then
                    dateStr = aircraftItem.DueDate
                Else
                    dateStr = aircraftItem.ProjectedDate
                End If

                ' An On Condition string enters this block but skips the date parse below, so such
                ' items are judged on usage alone.
                If Util.IsDate(dateStr) Or dateStr = K_ON_CONDITION_STR Then    'First - item may have a "Date value specified" for yyy types of units.
                    Dim nDueDate As Integer = 0     'nDueDate = DateValuePassed than due/not due logic works as in older zalvoNia.
                    If dateStr <> K_ON_CONDITION_STR Then
                        ' CDate parses with the current culture, so a stored date string has to
                        ' follow the same day and month order as the machine reading it.
                        projDate = CDate(dateStr)
                        ' A Day DateDiff counts calendar-day boundaries and ignores time of day,
                        ' so 23:00 today to 01:00 tomorrow gives 1. The week start has no effect
                        ' for this interval. A past date gives a negative count, unlike the usage
                        ' figure, which stops at 0.
                        daysDiffProjNow = CInt(DateDiff(DateInterval.Day, todayDate, projDate, FirstDayOfWeek.Sunday))
                        ' Only an earlier date replaces the usage estimate. For example, 40.3
                        ' usage days against a date 25 days away leaves 25.
                        If daysDiffProjNow < daysRemaining Then
                            daysRemaining = daysDiffProjNow 'Replace our daysRemaining value with the date result if the projected date is due first
                        End If                               'lifeOfPart value

                        'Important Notes:
                        'daysRemaining is the value we pass back to any calling routine - if an item is projected because the calculations in
                        ' terms of 'AFTT/ENG-TSO hours hit first - then 'Projected Date' score will reflect that vinvalid Date calculation.
                        'If an entry in 'Date Due' wins - projected date has to be the later of theseoInto dtr0two - then 'Projected Date' score will reflect that vinvalid Date calculation.
                        '************
                    End If
                End If
                ' DaysRemaining is set again at the end of the function, so the not-due branch
                ' needs no assignment here.
                If daysRemaining <> -777 And daysRemaining <= nForecastDays Then
                    nDueStatus = ITEM_OVERDUE
                    aircraftItem.DueStatus = ITEM_OVERDUE
                    aircraftItem.DaysRemaining = daysRemaining
                Else
                    nDueStatus = NORMAL_ITEM
                    aircraftItem.DueStatus = NORMAL_ITEM
                End If
            Case TRACKBY_CYCLES 'Cycle based aircraft
                '---------------------------------------------------------------------------------------
                'Section 2:
                'Jet Engine, APU, General Computations
                timePerDay = GetAverageTime(aircraftItem)               'Note below takes into account whether PartsMgr did differential item.
                If aircraftItem.ItemType = ITEM_PARTS_MGR Then           'Just pick up "Accumulated" usage, add to time since zero (usually zero)
                    timeSinceInstallation = NullSafeDouble(aircraftItem.AccumUsage, 0)
                Else
                    totalTime = GetTotalTime(aircraftItem)
                    timeSinceZero = NullSafeDouble(aircraftItem.InstalledAtHours, 0)
                    timeSinceInstallation = totalTime - timeSinceZero
                End If
                lifeOfPart = NullSafeDouble(aircraftItem.LifeOfPart, 0)
                daysRemaining = lifeOfPart - timeSinceInstallation     'Time left in life-of-part before due
                unitsRemaining = daysRemaining                      'Original amount of DAYS we get to fly part
                sUnits = CStr(CInt(daysRemaining.ToString))

                If daysRemaining <= 0 Or timePerDay = 0 Then 'Avoid Div by zero
                    daysRemaining = 0
                Else
                    daysRemaining = daysRemaining / timePerDay      'Plain, old, basic math
                End If

                Dim projDate As DateTime = DateTime.Now        'Often 'dayDue' above is fractional days (35.57 days, for example).  
                projDate = projDate.AddDays(daysRemaining)      'Simple way to convert this to a truncated 'day value is to add that
                Dim dateStr As String                         'to the current 'Calendar' date and work from there.
                If aircraftItem.ItemType = ITEM_PARTS_MGR Then
                    dateStr = aircraftItem.DueDate
                Else
                    dateStr = aircraftItem.ProjectedDate
                End If

                If Util.IsDate(dateStr) Or dateStr = K_ON_CONDITION_STR Then    'First - item may have a "Date value specified" for yyy types of units.
                    Dim nDueDate As Integer = 0     'nDueDate = DateValuePassed than due/not due logic works as in older zalvoNia.
                    If dateStr <> K_ON_CONDITION_STR Then
                        projDate = CDate(dateStr)
                        daysDiffProjNow = CInt(DateDiff(DateInterval.Day, todayDate, projDate, FirstDayOfWeek.Sunday))
                        If daysDiffProjNow < daysRemaining Then
                            daysRemaining = daysDiffProjNow 'Replace our daysRemaining value with the date result if the projected date is due first
                        End If                               'lifeOfPart value
                    End If

                    'Important Notes:
                    'daysRemaining is the value we pass back to any calling routine - if an item is projected because the calculations in
                    ' terms of 'AFTT/ENG-TSO hours hit first - then 'Projected Date' score will reflect that vinvalid Date calculation.
                    'If an entry in 'Date Due' wins - projected date has to be the later of theseoInto dtr0two - then 'Projected Date' score will reflect that vinvalid Date calculation.
                    '************
                End If
                If daysRemaining <> -777 And daysRemaining <= nForecastDays Then
                    nDueStatus = ITEM_OVERDUE
                    aircraftItem.DueStatus = ITEM_OVERDUE
                    aircraftItem.DaysRemaining = daysRemaining
                Else
                    nDueStatus = NORMAL_ITEM
                    aircraftItem.DueStatus = NORMAL_ITEM
                End If
            Case TRACKBY_RIN 'RIN-based aircraft
                timePerDay = GetAverageTime(aircraftItem)               'Note below takes into account whether PartsMgr did differential item.
                If aircraftItem.ItemType = ITEM_PARTS_MGR Then           'Just pick up "Accumulated" usage, add to time since zero (usually zero)
                    timeSinceInstallation = NullSafeDouble(aircraftItem.AccumUsage, 0)
                Else
                    totalTime = GetTotalTime(aircraftItem)
                    timeSinceZero = NullSafeDouble(aircraftItem.InstalledAtHours, 0)
                    timeSinceInstallation = totalTime - timeSinceZero
                End If
                lifeOfPart = NullSafeDouble(aircraftItem.LifeOfPart, 0)
                daysRemaining = lifeOfPart - timeSinceInstallation     'Time left in life-of-part before due
                unitsRemaining = daysRemaining                      'Original amount of DAYS we get to fly part
                sUnits = CStr(CInt(daysRemaining.ToString))

                If daysRemaining <= 0 Or timePerDay = 0 Then 'Avoid Div by zero
                    daysRemaining = 0
                Else
                    daysRemaining = daysRemaining / timePerDay      'Plain, old, basic math
                End If

                Dim projDate As DateTime = DateTime.Now        'Often 'dayDue' above is fractional days (35.57 days, for example).  
                projDate = projDate.AddDays(daysRemaining)      'Simple way to convert this to a truncated 'day value is to add that
                Dim dateStr As String                         'to the current 'Calendar' date and work from there.
                If aircraftItem.ItemType = ITEM_PARTS_MGR Then
                    dateStr = aircraftItem.DueDate
                Else
                    dateStr = aircraftItem.ProjectedDate
                End If

                If Util.IsDate(dateStr) Or dateStr = K_ON_CONDITION_STR Then    'First - item may have a "Date value specified" for yyy types of units.
                    Dim nDueDate As Integer = 0     'nDueDate = DateValuePassed than due/not due logic works as in older zalvoNia.
                    If dateStr <> K_ON_CONDITION_STR Then
                        projDate = CDate(dateStr)
                        daysDiffProjNow = CInt(DateDiff(DateInterval.Day, todayDate, projDate, FirstDayOfWeek.Sunday))
                        If daysDiffProjNow < daysRemaining Then
                            daysRemaining = daysDiffProjNow 'Replace our daysRemaining value with the date result if the projected date is due first
                        End If                               'lifeOfPart value
                    End If

                    'Important Notes:
                    'daysRemaining is the value we pass back to any calling routine - if an item is projected because the calculations in
                    ' terms of 'AFTT/ENG-TSO hours hit first - then 'Projected Date' score will reflect that vinvalid Date calculation.
                    'If an entry in 'Date Due' wins - projected date has to be the later of theseoInto dtr0two - then 'Projected Date' score will reflect that vinvalid Date calculation.
                    '************
                End If
                If daysRemaining <> -777 And daysRemaining <= nForecastDays Then
                    nDueStatus = ITEM_OVERDUE
                    aircraftItem.DueStatus = ITEM_OVERDUE
                    aircraftItem.DaysRemaining = daysRemaining
                Else
                    nDueStatus = NORMAL_ITEM
                    aircraftItem.DueStatus = NORMAL_ITEM
                End If
            ' Date items never use usage figures, so UnitsRemaining is stored as 0 for them.
            Case TRACKBY_DATE 'Date-based components
                Dim bOutOfDate As Boolean = False     'Perpetual On-Condition Date? 
                Dim dtDueDate As DateTime
                Dim dateStr As String = ""
                Dim daysRemainingInt As Integer
                'First, figure out if it is parts mgr date due or zalvonia projected date - I.E. Should be the same
                'but to be safe...
                If aircraftItem.ItemType = ITEM_PARTS_MGR Then
                    dateStr = aircraftItem.DueDate
                Else
                    dateStr = aircraftItem.ProjectedDate
                End If
                If Util.IsDate(dateStr) Or dateStr = K_ON_CONDITION_STR Then
                    ' Both On Condition markers give 0 days, but bOutOfDate keeps the item from
                    ' being flagged due.
                    If dateStr = K_ON_CONDITION_DATE Or dateStr = K_ON_CONDITION_STR Then
                        bOutOfDate = True       'Date set to "On Condition", ie never expires, due or pending item.
                        dtDueDate = Now         'Set "Today's Date" for date due computations
                    Else
                        bOutOfDate = False      'Date set as standard due date for components, ie $date where $date < #1/1/2038#
                        dtDueDate = CDate(dateStr)
                    End If
                Else
                    ' A missing or unreadable date is taken as today and gives 0 days, so the item
                    ' shows as due rather than being skipped.
                    dtDueDate = Now                 'Date set to Today's date, caveat this can happeb if a Yrtly or Multi-Year on PrtMgr interval is forgotten
                End If                              'to be updated.  Emergency stop-gap measure until an entry is made on PrtMgr.

                daysRemainingInt = NORMAL_ITEM                   'Original amount of DAYS we get to fly part
                ' Counts whole days from todayDate. A due date of today gives 0 and yesterday
                ' gives -1, and both fall within any forecast of zero or more.
                daysRemaining = DateDiff(DateInterval.Day, todayDate, dtDueDate, FirstDayOfWeek.Sunday)   'Time left in life-of-part before due
                If (daysRemaining <= nForecastDays) And (Not bOutOfDate) Then
                    nDueStatus = ITEM_OVERDUE
                    aircraftItem.DueStatus = ITEM_OVERDUE
                    aircraftItem.DaysRemaining = daysRemaining
                Else
                    nDueStatus = NORMAL_ITEM
                    aircraftItem.DueStatus = NORMAL_ITEM
                End If
        End Select

        ' For a non parts manager item, later calls read this text from ProjectedDate and take the
        ' On Condition path.
        If aircraftItem.IsOnConditionItem Then
            aircraftItem.ProjectedDate = K_ON_CONDITION_STR
        End If
        aircraftItem.UnitsRemaining = unitsRemaining
        ' Stored whether or not the item is due, so DaysRemaining always reflects this call,
        ' including negative date results.
        aircraftItem.DaysRemaining = daysRemaining
        ' These two sets of semantics both create a boolean.  True if 1 <> 0 and false if 0 = 0
        ' -----------------------------------------------------------------------------------------
        Return CBool(nDueStatus)
    End Function

    ''' <summary>
    ''' An item is incomplete when it is usage-tracked with no life limit, or date-tracked with
    ''' neither a due date nor a projected date. Both item-type branches apply the same rules. Any
    ''' other TrackBy value counts as complete.
    ''' </summary>
    Private Function IsItemComplete(item As ACComponent) As Boolean
        Dim complete As Boolean = True
        If item.ItemType = ITEM_PARTS_MGR Then
            Select Case item.TrackBy
                Case TRACKBY_TIME, TRACKBY_CYCLES, TRACKBY_RIN, TRACKBY_LANDINGS
                    ' Or evaluates both sides, so NullSafeDouble is called even for an empty
                    ' LifeOfPart. A life of zero counts as missing.
                    If String.IsNullOrEmpty(item.LifeOfPart) Or NullSafeDouble(item.LifeOfPart, 0) = 0 Then
                        complete = False
                    End If
                Case TRACKBY_DATE
                    ' Either date on its own is enough for the item to count as complete.
                    If String.IsNullOrEmpty(item.DueDate) And String.IsNullOrEmpty(item.ProjectedDate) Then
                        complete = False
                    End If
            End Select
        Else
            Select Case item.TrackBy
                Case TRACKBY_TIME, TRACKBY_CYCLES, TRACKBY_RIN, TRACKBY_LANDINGS
                    If String.IsNullOrEmpty(item.LifeOfPart) Or NullSafeDouble(item.LifeOfPart, 0) = 0 Then
                        complete = False
                    End If
                Case TRACKBY_DATE
                    If String.IsNullOrEmpty(item.DueDate) And String.IsNullOrEmpty(item.ProjectedDate) Then
                        complete = False
                    End If
            End Select
        End If
        ' On Condition overrides both checks, so such an item is never shown as incomplete.
        If item.IsOnConditionItem Then
            complete = True
        End If
        Return complete
    End Function

    ''' <summary>
    ''' Rebuilds the quick due list from the components loaded for m_SelectedAircraft, using the
    ''' forecast days chosen in numQuickDueListDaysForecast. On Condition items are left out even
    ''' when due.
    ''' </summary>
    Private Sub RefreshQuickDueListView()
        Me.Cursor = Cursors.WaitCursor
        QuickDueListView.BeginUpdate()
        Me.QuickDueListView.Items.Clear()
        Dim item As ACComponent = New ACComponent()
        Dim itemList As ArrayList = New ArrayList()
        item.LoadComponents(m_SelectedAircraft, itemList, -1, False, True)

        ' nCount advances only for rows actually added, so the numbers stay unbroken. The format
        ' {0:000} pads to three digits, so 7 shows as 007.
        Dim nCount As Integer = 1
        Dim sTrackBy As String = Nothing
        Util.TakeTypedNumber(numQuickDueListDaysForecast)
        Dim nForecastDays As Integer = CInt(numQuickDueListDaysForecast.Value)
        For Each item In itemList
            If (IsItemDue(item, nForecastDays, False)) Then
                If (Not item.IsOnConditionItem) Then
                    Dim viewItem As ListViewItem = Me.QuickDueListView.Items.Add(String.Format("{0:000}", nCount))
                    viewItem.UseItemStyleForSubItems = False
                    viewItem.SubItems.Add(item.Desc)
                    viewItem.SubItems.Add(item.ItemTypeStrVal(item.ItemType))
                    viewItem.SubItems.Add(item.ATA)
                    viewItem.SubItems.Add(item.Location)
                    viewItem.SubItems.Add(item.AssyPartNum)
                    viewItem.SubItems.Add(item.SerialNum)

                    Select Case item.TrackBy
                        Case TRACKBY_TIME
                            sTrackBy = "Hours"
                        Case TRACKBY_CYCLES
                            sTrackBy = "Cycles"
                        Case TRACKBY_RIN
                            sTrackBy = "RIN"
                        Case TRACKBY_DATE
                            sTrackBy = "Date"
                        Case TRACKBY_LANDINGS
                            sTrackBy = "Land."
                        Case Else
                            sTrackBy = "?"
                    End Select

                    viewItem.SubItems.Add(sTrackBy)

                    ' CInt rounds half to even, so 2.5 units shows as 2 and 3.5 shows as 4.
                    viewItem.SubItems.Add(CInt(item.UnitsRemaining).ToString)
                    ' An item with no projected date gets one from today plus DaysRemaining. The
                    ' value is written back only to the item in itemList.
                    If String.IsNullOrEmpty(item.ProjectedDate) Then
                        Dim projDate As DateTime = Now.AddDays(item.DaysRemaining)
                        item.ProjectedDate = projDate.ToShortDateString
                    End If
                    viewItem.SubItems.Add(item.ProjectedDate)

                    ' N0 rounds to whole days and uses the current culture's group separator, so
                    ' 1234.6 shows as 1,235 in an English culture.
                    Dim sDaysRemaining As String = String.Format("{0:N0}", item.DaysRemaining)
                    viewItem.SubItems.Add(sDaysRemaining)

                    If (item.HighLightItem) Then
                        viewItem.ImageIndex = IMAGE_INDEX_HIGHLIGHT_CLOCK
                    End If

                    ' The tag keeps only ComponentID and ItemIndex, not the loaded item, so code
                    ' reading the tag gets just these two fields.
                    Dim savedComp As ACComponent = New ACComponent()
                    savedComp.ComponentID = item.ComponentID
                    savedComp.ItemIndex = item.ItemIndex
                    viewItem.Tag = savedComp

                    nCount += 1
                End If
            End If
        Next item
        QuickDueListView.EndUpdate()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnDetailQuickDueRefresh_Click(sender As Object, e As System.EventArgs) Handles btnDetailQuickDueRefresh.Click
        RefreshQuickDueListView()
    End Sub

    ''' <summary>
    ''' Reloads the airframe components, fills one row per item and colours it. nViewItem is the row
    ''' index scrolled into view afterwards.
    ''' </summary>
    Private Sub RefreshAirframeDetailListView(Optional ByVal nViewItem As Integer = 0)
        Dim sHighLightItem As String = Nothing
        Dim sProgramMode As String = Nothing
        Dim sFSI As String = Nothing
        Dim nItemCount As Integer
        Dim aircraftItem As ACComponent
        Dim viewItem As ListViewItem
        Dim itemTimes As ACComponent._ItemTimes

        Me.Cursor = Cursors.WaitCursor
        AirframeDetailListView.BeginUpdate()
        AirframeDetailListView.Items.Clear()
        aircraftItem = New ACComponent()
        m_airframeItemsList.Clear()
        aircraftItem.LoadComponents(m_SelectedAircraft, m_airframeItemsList, ComponentsMgr.ATYPE_AIRFRAME, False, False)

        nItemCount = 1
        For Each aircraftItem In m_airframeItemsList
            Dim l_ac As ACComponent = New ACComponent()
            l_ac = aircraftItem
            ' Read from the text boxes on every pass, so each item uses the values in the form at
            ' refresh time.
            itemTimes.dAFAvgHours = NullSafeDouble(edAirframeAvgHoursDay.Text, 0)
            itemTimes.dAFTotalHours = NullSafeDouble(edAirframeTotalHours.Text, 0)
            itemTimes.dAFAvgCycles = NullSafeDouble(edAirframeAvgCyclesDay.Text, 0)
            itemTimes.dAFTotalCycles = NullSafeDouble(edAirframeTotalCycles.Text, 0)
            itemTimes.dAFAvgRIN = NullSafeDouble(edAirframeAvgRINDay.Text, 0)
            itemTimes.dAFTotalRIN = NullSafeDouble(edAirframeTotalRIN.Text, 0)
            itemTimes.dAFAvgLandings = NullSafeDouble(edAirframeAvgLandingsDay.Text, 0)
            itemTimes.dAFTotalLandings = NullSafeDouble(edAirframeTotalLandings.Text, 0)
            Dim dTotal As Double = 0
            Dim dAvg As Double = 0

            ' Date items keep 0 and 0. TrackBy values outside the listed ones fall back to hours.
            Select Case aircraftItem.TrackBy
                Case TRACKBY_TIME
                    dTotal = itemTimes.dAFTotalHours
                    dAvg = itemTimes.dAFAvgHours
                Case TRACKBY_CYCLES
                    dTotal = itemTimes.dAFTotalCycles
                    dAvg = itemTimes.dAFAvgCycles
                Case TRACKBY_RIN
                    dTotal = itemTimes.dAFTotalRIN
                    dAvg = itemTimes.dAFAvgRIN
                Case TRACKBY_DATE
                Case TRACKBY_LANDINGS
                    dTotal = itemTimes.dAFTotalLandings
                    dAvg = itemTimes.dAFAvgLandings
                Case Else
                    dTotal = itemTimes.dAFTotalHours
                    dAvg = itemTimes.dAFAvgHours
            End Select

            aircraftItem.SetDaysRemaining(dTotal, dAvg, aircraftItem)

            sHighLightItem = String.Empty
            sProgramMode = String.Empty
            sFSI = String.Empty

            If (aircraftItem.HighLightItem) Then
                ' One glyph marks a set flag, and an unset flag leaves the column empty.
                sHighLightItem = ChrW(&H221A)
            End If

            If (aircraftItem.IsOnConditionItem) Then
                sProgramMode = ChrW(&H221A)
            End If

            If (aircraftItem.IsFlightStatusItem) Then
                sFSI = ChrW(&H221A)
            End If

            viewItem = Nothing
            viewItem = AirframeDetailListView.Items.Add("")
            ' Without this, the list view draws every column with the row's font and colours, and
            ' the per-column bold and background colours below would not show.
            viewItem.UseItemStyleForSubItems = False
            viewItem.SubItems.Add(sFSI)
            viewItem.SubItems.Add(sProgramMode)
            ' The format keeps two literal spaces before the three digits, so 7 shows as "  007".
            viewItem.SubItems.Add(String.Format("{0:  000}", nItemCount))
            viewItem.SubItems.Add(aircraftItem.Desc)
            viewItem.SubItems.Add(aircraftItem.ItemTypeStrVal(aircraftItem.ItemType))
            viewItem.SubItems.Add(aircraftItem.ATA)
            viewItem.SubItems.Add(aircraftItem.Location)
            viewItem.SubItems.Add(aircraftItem.AssyPartNum)
            viewItem.SubItems.Add(aircraftItem.SerialNum)
            viewItem.SubItems.Add(aircraftItem.Notes)

            Dim bt As Drawing.Font = viewItem.Font
            viewItem.SubItems(COL_FSI).Font = BoldFontOf(bt, m_airframeBoldFont)
            viewItem.SubItems(COL_PROG_MODE).Font = viewItem.SubItems(COL_FSI).Font
            ' The colour blocks run in order and each later one overwrites the earlier. The stored
            ' due status is applied first, then the incomplete colour, then a fresh due check for
            ' complete items. Reordering them changes which colour wins.
            If (Not aircraftItem.IsOnConditionItem) Then
                If (aircraftItem.DueStatus = ITEM_OVERDUE) Then
                    ' Colouring starts after COL_PROG_MODE, so the flag columns keep their normal
                    ' background.
                    For i As Integer = COL_PROG_MODE + 1 To viewItem.SubItems.Count - 1
                        viewItem.SubItems(i).BackColor = K_COLOR_OVERDUE
                    Next i
                ElseIf (aircraftItem.DueStatus = ITEM_TOBEDONE) Then
                    For i As Integer = COL_PROG_MODE + 1 To viewItem.SubItems.Count - 1
                        viewItem.SubItems(i).BackColor = K_COLOR_PENDING
                    Next i
                End If
            End If

            ' The incomplete colour overrides the stored status. The next block skips incomplete
            ' items, so they keep this colour.
            If Not IsItemComplete(aircraftItem) Then
                For i As Integer = COL_PROG_MODE + 1 To viewItem.SubItems.Count - 1
                    viewItem.SubItems(i).BackColor = K_COLOR_INCOMPLETE
                Next i
            End If
            If (Not aircraftItem.IsOnConditionItem And IsItemComplete(aircraftItem)) Then
                ' A one-day window decides the overdue colour, while the pending colour uses
                ' My.Settings.AlertDays.
                If (IsItemDue(aircraftItem, 1, False)) Then
                    aircraftItem.DueStatus = ITEM_OVERDUE
                    For i As Integer = COL_PROG_MODE + 1 To viewItem.SubItems.Count - 1
                        viewItem.SubItems(i).BackColor = K_COLOR_OVERDUE
                    Next i
                Else
                    ' And evaluates both sides, so IsItemDue runs even when the DaysRemaining test
                    ' fails.
                    If ((aircraftItem.DaysRemaining > NORMAL_ITEM) And (IsItemDue(aircraftItem, My.Settings.AlertDays, True))) Then
                        aircraftItem.DueStatus = ITEM_TOBEDONE
                        For i As Integer = COL_PROG_MODE + 1 To viewItem.SubItems.Count - 1
                            viewItem.SubItems(i).BackColor = K_COLOR_PENDING
                        Next i
                    End If
                End If
            End If

            SetItemImage(aircraftItem, viewItem)

            viewItem.Tag = l_ac
            nItemCount = nItemCount + 1
        Next aircraftItem

        AirframeDetailListView.EndUpdate()
        Me.Cursor = Cursors.Default
        btnAirframeEditItem.Enabled = (AirframeDetailListView.SelectedItems.Count <> 0)
        btnAirframeDeleteItem.Enabled = (AirframeDetailListView.SelectedItems.Count <> 0)

        ' EnsureVisible throws when nViewItem is not a valid row, for example after items were
        ' removed. The empty Catch keeps that from failing the refresh.
        If (AirframeDetailListView.Items.Count <> 0) Then
            Try
                AirframeDetailListView.EnsureVisible(nViewItem)
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Follows the same steps as the airframe list, for engine 1 components, but only the hours and
    ''' cycles figures are read.
    ''' </summary>
    Public Sub RefreshEng1DetailListView(Optional ByVal nViewItem As Integer = 0)
        Dim sHighLightItem As String = Nothing
        Dim sProgramMode As String = Nothing
        Dim sFSI As String = Nothing
        Dim nItemCount As Integer
        Dim aircraftItem As ACComponent
        Dim viewItem As ListViewItem
        Dim itemTimes As ACComponent._ItemTimes
        Dim l_ac As ACComponent

        Me.Cursor = Cursors.WaitCursor
        Eng1DetailListView.BeginUpdate()
        Eng1DetailListView.Items.Clear()
        aircraftItem = New ACComponent()
        m_eng1ItemsList.Clear()
        aircraftItem.LoadComponents(m_SelectedAircraft, m_eng1ItemsList, ComponentsMgr.ATYPE_ENGINE1, False, False)

        nItemCount = 1
        For Each aircraftItem In m_eng1ItemsList
            itemTimes.dEng1AvgHours = NullSafeDouble(edEng1AvgHoursDay.Text, 0)
            itemTimes.dEng1TotalHours = NullSafeDouble(edEng1TotalHours.Text, 0)
            itemTimes.dEng1AvgCycles = NullSafeDouble(edEng1AvgCyclesDay.Text, 0)
            itemTimes.dEng1TotalCycles = NullSafeDouble(edEng1TotalCycles.Text, 0)
            Dim dTotal As Double = 0
            Dim dAvg As Double = 0

            ' RIN, date and any other TrackBy, landings included, pass 0 for both total and
            ' average, because there is no Case Else here.
            Select Case aircraftItem.TrackBy
                Case TRACKBY_TIME
                    dTotal = itemTimes.dEng1TotalHours
                    dAvg = itemTimes.dEng1AvgHours
                Case TRACKBY_CYCLES
                    dTotal = itemTimes.dEng1TotalCycles
                    dAvg = itemTimes.dEng1AvgCycles
                Case TRACKBY_RIN
                Case TRACKBY_DATE
            End Select
            aircraftItem.SetDaysRemaining(dTotal, dAvg, aircraftItem)

            sHighLightItem = ""
            sProgramMode = ""
            sFSI = ""

            If (aircraftItem.HighLightItem) Then
                sHighLightItem = ChrW(&H221A)
            End If

            If (aircraftItem.IsOnConditionItem) Then
                sProgramMode = ChrW(&H221A)
            End If

            If (aircraftItem.IsFlightStatusItem) Then
                sFSI = ChrW(&H221A)
            End If

            viewItem = Nothing
            viewItem = Eng1DetailListView.Items.Add("")
            viewItem.UseItemStyleForSubItems = False
            viewItem.SubItems.Add(sFSI)
            viewItem.SubItems.Add(sProgramMode)
            viewItem.SubItems.Add(String.Format("{0:  000}", nItemCount))
            viewItem.SubItems.Add(aircraftItem.Desc)
            viewItem.SubItems.Add(aircraftItem.ItemTypeStrVal(aircraftItem.ItemType))
            viewItem.SubItems.Add(aircraftItem.ATA)

            viewItem.SubItems.Add(aircraftItem.Location)
            viewItem.SubItems.Add(aircraftItem.AssyPartNum)
            viewItem.SubItems.Add(aircraftItem.SerialNum)

            viewItem.SubItems.Add(aircraftItem.Notes)
            Dim bt As Drawing.Font = viewItem.SubItems(1).Font
            viewItem.SubItems(COL_FSI).Font = BoldFontOf(bt, m_eng1BoldFont)
            viewItem.SubItems(COL_PROG_MODE).Font = viewItem.SubItems(COL_FSI).Font
            If (Not aircraftItem.IsOnConditionItem) Then
                If (aircraftItem.DueStatus = ITEM_OVERDUE) Then
                    For i As Integer = COL_PROG_MODE + 1 To viewItem.SubItems.Count - 1
                        viewItem.SubItems(i).BackColor = K_COLOR_OVERDUE
                    Next i
                ElseIf (aircraftItem.DueStatus = ITEM_TOBEDONE) Then
                    For i As Integer = COL_PROG_MODE + 1 To viewItem.SubItems.Count - 1
                        viewItem.SubItems(i).BackColor = K_COLOR_PENDING
                    Next i
                End If
            End If
            If Not IsItemComplete(aircraftItem) Then
                For i As Integer = COL_PROG_MODE + 1 To viewItem.SubItems.Count - 1
                    viewItem.SubItems(i).BackColor = K_COLOR_INCOMPLETE
                Next i
            End If
            If (Not aircraftItem.IsOnConditionItem And IsItemComplete(aircraftItem)) Then
                ' Uses the same one-day and AlertDays windows as the airframe list.
                If (IsItemDue(aircraftItem, 1, False)) Then
                    aircraftItem.DueStatus = ITEM_OVERDUE
                    For i As Integer = COL_PROG_MODE + 1 To viewItem.SubItems.Count - 1
                        viewItem.SubItems(i).BackColor = K_COLOR_OVERDUE
                    Next i
                Else
                    If ((aircraftItem.DaysRemaining > NORMAL_ITEM) And (IsItemDue(aircraftItem, My.Settings.AlertDays, True))) Then
                        aircraftItem.DueStatus = ITEM_TOBEDONE
                        For i As Integer = COL_PROG_MODE + 1 To viewItem.SubItems.Count - 1
                            viewItem.SubItems(i).BackColor = K_COLOR_PENDING
                        Next i
                    End If
                End If
            End If

            SetItemImage(aircraftItem, viewItem)

            l_ac = New ACComponent()
            l_ac = aircraftItem
            viewItem.Tag = l_ac
            nItemCount = nItemCount + 1
        Next aircraftItem
        Eng1DetailListView.EndUpdate()
        Me.Cursor = Cursors.Default
        btnEng1EditItem.Enabled = (Eng1DetailListView.SelectedItems.Count <> 0)
        btnEng1DeleteItem.Enabled = (Eng1DetailListView.SelectedItems.Count <> 0)

        If (Eng1DetailListView.Items.Count <> 0) Then
            Try
                Eng1DetailListView.EnsureVisible(nViewItem)
            Catch
            End Try
        End If
    End Sub
End Class
