Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports Main = ZalvoNia.ZalvoNia
Imports Comp = ZalvoNia.ACComponent

''' <summary>
''' An aircraft made with the New Aircraft wizard and opened from the list, its section lists, editing and saving, usage logging, the hour meter, weight and balance, the
''' quick due list, leaving the detail page and closing the program.
''' </summary>
Public Class DetailJobTests

#Region "Helpers"

    ''' <summary>
    ''' The main window with a new aircraft (2 engines, 2 props; airframe 1000 h at 2 h a day, 800
    ''' cycles, 900 landings, meter 500) made by File > New and opened from the aircraft list.
    ''' </summary>
    Private Shared Function OpenNewAircraft(ByVal watcher As ModalWatcher) As Main
        Dim form As Main = Start(watcher)
        ' Flags a window of an earlier test left, as a fresh process has them.
        Main.m_bRecordChanged = False
        ' The ignore flag is set before the wizard runs. The test that checks the window title
        ' starts with no "- modified" mark, so no change is flagged while the new aircraft's
        ' fields are loaded.
        Main.m_bIgnoreTextChange = True

        ' The caller's dialog handler is kept so it can be put back once the wizard has closed.
        ' The handler below then applies only to the New Aircraft wizard and not to any dialog
        ' opened later.
        Dim previous As Action(Of Form) = watcher.OnDialog
        ' Fills the wizard as a user would. With 2 engines and 2 props, only Eng1, Eng2, Prop1 and
        ' Prop2 get starting hours, so Eng3, Eng4, Prop3, Prop4 and the APU begin at zero. Later
        ' tests depend on that: for example 400 h engines become 440 h after a 40 h airframe
        ' addition, and untouched units stay at 0.
        watcher.OnDialog = Sub(f As Form)
                               Dim w = CType(f, Global.ZalvoNia.CreateAircraft)
                               w.edAircraftRegNum.Text = "N200DT"
                               w.edCreatedBy.Text = "Tester"
                               w.numEngineCount.Value = 2
                               w.numPropCount.Value = 2
                               w.edAirframeActHours.Text = "1000"
                               w.edAirframeAvgHours.Text = "2"
                               w.edAirframeActCycles.Text = "800"
                               w.edAirframeActLandings.Text = "900"
                               w.edHourMeter.Text = "500"
                               ' The per-unit boxes are reached by building the name, for example
                               ' "edEng1ActHours" and "edProp2AvgHours". Field then reads them by
                               ' reflection, so one loop covers all four units.
                               For Each n As String In {"Eng1", "Eng2", "Prop1", "Prop2"}
                                   Field(Of TextBox)(w, "ed" & n & "ActHours").Text = "400"
                                   Field(Of TextBox)(w, "ed" & n & "AvgHours").Text = "2"
                               Next
                               ' Clicking OK closes the wizard and returns control to the toolbar
                               ' click that opened it.
                               w.btnOK.PerformClick()
                           End Sub
        ' The click opens the wizard modally and the handler above fills it in. By the next line
        ' the aircraft exists and the aircraft list shows it.
        form.NewAircraftSelectToolStripBtn.PerformClick()

        watcher.OnDialog = previous
        ' A fresh aircraft is the only row, so item 0 is the one just made. It has to be selected
        ' before Open can act on it.
        form.AllAircraftListView.Items(0).Selected = True
        form.OpenAircraftSelectToolStripBtn.PerformClick()
        ' Lets pending window messages run, so the detail page is fully loaded before a test reads
        ' its controls.
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>
    ''' Reads a control of another form by its underlying WithEvents field, whose name is the
    ''' control name with a leading underscore. If no such field exists, GetField gives Nothing and
    ''' the GetValue call throws. A wrong name therefore fails the test at once.
    ''' </summary>
    Private Shared Function Field(Of T)(ByVal o As Object, ByVal name As String) As T
        Return CType(o.GetType().GetField("_" & name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(o), T)
    End Function

    ''' <summary>
    ''' A section's Add New Item button, the dialog's new item stored with AddComponent as
    ''' CreateItem's OK does (its aircraft, tab and index).
    ''' </summary>
    Private Shared Sub AddItem(ByVal form As Main, ByVal watcher As ModalWatcher, ByVal page As TabPage, ByVal add As Button, ByVal desc As String,
                               ByVal trackBy As Integer, ByVal life As String, Optional ByVal itemType As Integer = 0,
                               Optional ByVal projected As String = "", Optional ByVal onCondition As Boolean = False)
        ' Selecting the section first matters, because the dialog takes its TabNumber and
        ' ItemIndex from the section that is active when Add New Item is clicked.
        form.TabControl2.SelectedTab = page
        ' As in OpenNewAircraft, the earlier handler is saved here and restored once the click
        ' returns, so this handler only serves this one CreateItem dialog.
        Dim previous As Action(Of Form) = watcher.OnDialog
        watcher.OnDialog = Sub(f As Form)
                               Dim dlg = CType(f, Global.ZalvoNia.CreateItem)
                               ' Builds the row directly and stores it with AddComponent instead
                               ' of typing into the dialog's fields. The dialog supplies only the
                               ' tab and the next index, so items from several AddItem calls in
                               ' one section get consecutive indexes.
                               Dim c As New Comp()
                               ' Ties the item to the aircraft the detail page has open, which is
                               ' the one OpenNewAircraft created.
                               c.AircraftID = Main.m_nSelectedAircraftID
                               c.TabNumber = dlg.TabNumber
                               c.ItemIndex = dlg.ItemIndex
                               c.Desc = desc
                               c.ItemType = itemType
                               c.TrackBy = trackBy
                               c.LifeOfPart = life
                               ' Installed at 0 h means the whole LifeOfPart value is compared
                               ' against the section's running total. For example, a life of
                               ' "1010" on a 1000 h airframe leaves 10 h.
                               c.InstalledAtHours = "0"
                               c.ProjectedDate = projected
                               c.IsOnConditionItem = onCondition
                               c.EnteredOn = Now
                               Assert.True(c.AddComponent(c, False))
                               ' Setting DialogResult to OK closes the dialog and tells the main
                               ' window an item was added, so the section list is refreshed with
                               ' it.
                               dlg.DialogResult = DialogResult.OK
                           End Sub
        add.PerformClick()
        watcher.OnDialog = previous
    End Sub

    ''' <summary>
    ''' Queries the working database. Usage additions, hour meter edits and weight figures land
    ''' there first, and they reach the primary database only when the aircraft is saved, as the
    ''' tests compare.
    ''' </summary>
    Private Shared Function Work(ByVal sql As String) As DataTable
        Return Query(Main.m_WorkDBPath, sql)
    End Function

    ''' <summary>
    ''' Queries the primary database, which holds what Save has written and the record's RecLocked
    ''' flag.
    ''' </summary>
    Private Shared Function Primary(ByVal sql As String) As DataTable
        Return Query(Main.m_PrimaryDBPath, sql)
    End Function

#End Region

    ''' <summary>The items most tests use: airframe at 1000 h, 2 h a day, AlertDays 7.</summary>
    Private Shared Sub AddAirframeItems(ByVal form As Main, ByVal watcher As ModalWatcher)
        ' The five items cover each status the section list colours. Their order here is the row
        ' order the list test checks, from row 0 "Spent" to row 4 "Watch".
        Dim page As TabPage = form.DetailAirframeTabPage, add As Button = form.btnAirframeAddItem
        AddItem(form, watcher, page, add, "Spent", Comp._TrackBy.Hours, "1000") ' 0 h left: overdue
        AddItem(form, watcher, page, add, "Soon", Comp._TrackBy.Hours, "1010")  ' 10 h = 5 days: pending
        AddItem(form, watcher, page, add, "Later", Comp._TrackBy.Hours, "2000") ' 500 days
        AddItem(form, watcher, page, add, "No life", Comp._TrackBy.Hours, "")   ' incomplete
        AddItem(form, watcher, page, add, "Watch", Comp._TrackBy.Hours, "1000", onCondition:=True)
    End Sub

    ''' <summary>
    ''' The due colour is read from sub-item 3. The tests compare that cell's BackColor to tell
    ''' overdue, pending and incomplete rows apart.
    ''' </summary>
    Private Shared Function RowColor(ByVal list As ListView, ByVal row As Integer) As Color
        Return list.Items(row).SubItems(3).BackColor
    End Function

    <Fact>
    Public Sub SectionLists_ShowTheirItemsColouredByDueStatus_WithCaptionsImagesAndTooltips()
        Using watcher As New ModalWatcher()
            Dim form As Main = OpenNewAircraft(watcher)
            Try
                AddAirframeItems(form, watcher)
                ' Eng 1 is at 400 h and 2 h a day, so a life of 410 leaves 10 h, which is 5 days.
                ' That gives the yellow pending colour, just like "Soon" on the airframe.
                AddItem(form, watcher, form.DetailEng1TabPage, form.btnEng1AddItem, "Eng soon", Comp._TrackBy.Hours, "410")
                ' A calendar item whose projected date was yesterday is already past, so Prop 2's
                ' only row is red. The APU item 100 days ahead is not.
                AddItem(form, watcher, form.DetailProp2TabPage, form.btnProp2AddItem, "Prop date", Comp._TrackBy.CalDate, "", projected:=Now.AddDays(-1).ToShortDateString)
                AddItem(form, watcher, form.DetailAPUTabPage, form.btnAPUAddItem, "APU date", Comp._TrackBy.CalDate, "", projected:=Now.AddDays(100).ToShortDateString)

                Dim af As ListView = form.AirframeDetailListView
                ' Sub-item 4 holds the description. The rows stay in the order the items were
                ' added.
                Assert.Equal({"Spent", "Soon", "Later", "No life", "Watch"}, af.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(4).Text).ToArray())
                Assert.Equal(Color.Red, RowColor(af, 0))
                Assert.Equal(Color.Yellow, RowColor(af, 1))
                Assert.NotEqual(Color.Red, RowColor(af, 2))
                Assert.NotEqual(Color.Yellow, RowColor(af, 2))
                ' "No life" has an empty LifeOfPart, so no due time can be worked out. Its row
                ' gets SkyBlue rather than a due colour.
                Assert.Equal(Color.SkyBlue, RowColor(af, 3))
                ' "Watch" has the same 1000 h life as the red "Spent" row, but being on-condition
                ' keeps it from being coloured overdue. Sub-item 2 carries its mark instead.
                Assert.NotEqual(Color.Red, RowColor(af, 4))
                Assert.NotEqual("", af.Items(4).SubItems(2).Text) ' on-condition mark
                Assert.Equal(Color.Yellow, RowColor(form.Eng1DetailListView, 0))
                Assert.Equal(Color.Red, RowColor(form.Prop2DetailListView, 0))
                Assert.NotEqual(Color.Red, RowColor(form.APUDetailListView, 0))
                Assert.Equal(0, form.Eng2DetailListView.Items.Count)

                ' All ten section tabs stay present, captioned, even though the aircraft was made
                ' with only two engines and two props.
                Assert.Equal({"Airframe", "Eng 1", "Eng 2", "Eng 3", "Eng 4", "Prop 1", "Prop 2", "Prop 3", "Prop 4", "APU"},
                             form.TabControl2.TabPages.Cast(Of TabPage).Select(Function(p) p.Text).ToArray())
                ' The notes label follows the selected section. The last AddItem call selected the
                ' APU tab, so it reads "APU Notes".
                Assert.Equal("APU Notes", form.labelNotes.Text)
                Assert.NotNull(form.imgAirframe.Image)
                Assert.NotNull(form.imgEng1.Image)
                Assert.NotNull(form.imgProp4.Image)

                ' Hovering over the selected on-condition row shows why it is marked.
                form.TabControl2.SelectedTab = form.DetailAirframeTabPage
                af.Items(4).Selected = True
                ' ListView's protected OnItemMouseHover is called by reflection to raise the hover
                ' event without a real mouse. The form's hover handler then sets the tooltip on
                ' the list.
                GetType(ListView).GetMethod("OnItemMouseHover", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(af, {New ListViewItemMouseHoverEventArgs(af.Items(4))})
                Assert.Contains("On Condition", form.DetailPageToolTip.GetToolTip(af))
                ' No message containing "found" may have appeared while the lists were built and
                ' hovered.
                Assert.Empty(watcher.Messages.Where(Function(m) m.Contains("found")))
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub EditingHeaderCustomerSectionAndNotes_MarksModified_AndSaveStoresThem()
        Using watcher As New ModalWatcher()
            Dim form As Main = OpenNewAircraft(watcher)
            Try
                ' The title starts unmarked because OpenNewAircraft set the change flags to a
                ' clean state before loading.
                Assert.DoesNotContain("modified", form.Text)
                form.AircraftViewsTabCtl.SelectedTab = form.CustomerAircraftViewTabPage
                ' Each box is focused before its text changes, as it would be when a user types,
                ' before the title is checked for the modified mark.
                form.edCustomerName.Focus()
                form.edCustomerName.Text = "Ann Pilot"
                Assert.Contains("- modified", form.Text)

                form.AircraftViewsTabCtl.SelectedTab = form.TabViewAircraftViewTabPage
                form.edCreatedBy.Focus()
                form.edCreatedBy.Text = "Mechanic"
                ' The one notes box is shared by the sections. With Eng 1 selected, its text
                ' belongs to Eng 1. After switching to the airframe, the same box holds airframe
                ' notes. The save below puts them in the separate Eng1Notes and AirframeNotes
                ' columns.
                form.TabControl2.SelectedTab = form.DetailEng1TabPage
                form.edEng1SerialNum.Focus()
                form.edEng1SerialNum.Text = "E-1234"
                form.edNotes.Focus()
                form.edNotes.Text = "Eng 1 notes"
                form.TabControl2.SelectedTab = form.DetailAirframeTabPage
                form.edNotes.Focus()
                form.edNotes.Text = "Airframe notes"

                ' Saving writes the edits to the primary database and clears the "- modified" mark
                ' from the title.
                form.SaveAircraftDetailToolStripBtn.PerformClick()

                Assert.DoesNotContain("modified", form.Text)
                Dim row As DataRow = Primary("select CustName, CreatedBy, Eng1SerialNum, Eng1Notes, AirframeNotes from Aircraft").Rows(0)
                Assert.Equal("Ann Pilot", row("CustName"))
                Assert.Equal("Mechanic", row("CreatedBy"))
                Assert.Equal("E-1234", row("Eng1SerialNum"))
                Assert.Equal("Eng 1 notes", row("Eng1Notes"))
                Assert.Equal("Airframe notes", row("AirframeNotes"))

                ' The Last Flight date alone is a change too.
                form.dtLastFlight.Focus()
                form.dtLastFlight.Value = Today.AddDays(-3)
                Assert.Contains("- modified", form.Text)
                form.SaveAircraftDetailToolStripBtn.PerformClick()
                ' The date is read back cast to text and parsed with CDate. Only the date part is
                ' compared, so the time of day the picker holds doesn't matter.
                Assert.Equal(Today.AddDays(-3), CDate(Primary("select cast(LastFlightDate as text) from Aircraft").Rows(0)(0)).Date)
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub LeavingDetailPage_AsksToSave_RemindsOfLastFlight_ThenUnlocks()
        ' Counts how often the Last Flight reminder opens. Each step asserts the count to show
        ' whether the reminder appeared.
        Dim reminders As Integer = 0
        ' Picks which reminder button the watcher clicks. It is assigned before each step, so one
        ' handler can answer Yes, then No.
        Dim answer As Func(Of Global.ZalvoNia.LastFlightDateReminder, Button) = Nothing
        Using watcher As New ModalWatcher(Sub(f As Form)
                                              ' Only the reminder form is handled here. Other
                                              ' dialogs and message boxes are left to the
                                              ' watcher's queued answers.
                                              If Not TypeOf f Is Global.ZalvoNia.LastFlightDateReminder Then Return
                                              reminders += 1
                                              answer(CType(f, Global.ZalvoNia.LastFlightDateReminder)).PerformClick()
                                          End Sub)
            ' The reminder is switched on so leaving the page shows it. The Finally block resets
            ' the setting and saves it, so later tests start the same way.
            Global.ZalvoNia.My.MySettings.Default.HideLastFlightDateReminder = False
            Dim form As Main = OpenNewAircraft(watcher)
            ' RecLocked in the primary database shows whether the aircraft is held open. Opening
            ' it sets the flag, and leaving the detail page clears it.
            Dim locked = Function() CBool(Primary("select RecLocked from Aircraft").Rows(0)(0))
            Try
                Assert.True(locked())
                form.AircraftViewsTabCtl.SelectedTab = form.CustomerAircraftViewTabPage
                form.edCustomerCity.Focus()
                form.edCustomerCity.Text = "Reno"

                ' Not saving, then "Yes" to the reminder: the user stays to enter the date.
                answer = Function(r) r.btnYes
                ' The queued No answers the "save your changes?" prompt that comes up because the
                ' city was edited. The edit is dropped, and the reminder follows.
                watcher.Answers.Enqueue(DialogResult.No)
                form.ZalvoNiaMainTabCtl.SelectedTab = form.AircraftListTabPage
                Assert.Equal("Do you want to save your changes?", watcher.Messages.Last())
                Assert.Equal(1, reminders)
                ' Answering Yes to the reminder keeps the user on the detail page to enter the
                ' date. The tab change is undone and the record stays locked.
                Assert.Same(form.DetailTabPage, form.ZalvoNiaMainTabCtl.SelectedTab)
                Assert.True(locked())

                ' With the date entered the page is left and the aircraft unlocked, unsaved.
                form.dtLastFlight.Value = Today
                ' With today's date entered, the reminder stays closed, so the count is still 1.
                ' The detail tab is removed and the lock is released. City stays empty in the
                ' primary database because the edit was never saved.
                form.ZalvoNiaMainTabCtl.SelectedTab = form.AircraftListTabPage
                Assert.Equal(1, reminders)
                Assert.False(form.ZalvoNiaMainTabCtl.TabPages.Contains(form.DetailTabPage))
                Assert.False(locked())
                Assert.Equal("", Primary("select City from Aircraft").Rows(0)(0).ToString())

                ' Opened again and left at once: "No" to the reminder goes on and unlocks.
                Dim before As Integer = watcher.Messages.Count
                form.AllAircraftListView.Items(0).Selected = True
                form.OpenAircraftSelectToolStripBtn.PerformClick()
                Assert.True(locked())
                answer = Function(r) r.btnNo
                form.ZalvoNiaMainTabCtl.SelectedTab = form.AircraftListTabPage
                ' Pending messages are let through before the checks, so the page removal and
                ' unlock that follow the No answer have taken effect.
                Application.DoEvents()
                Assert.Equal(2, reminders)
                Assert.False(form.ZalvoNiaMainTabCtl.TabPages.Contains(form.DetailTabPage))
                Assert.False(locked())
                Assert.Equal(before, watcher.Messages.Count)

                ' The reminder hidden: leaving unlocks without it.
                Global.ZalvoNia.My.MySettings.Default.HideLastFlightDateReminder = True
                form.AllAircraftListView.Items(0).Selected = True
                form.OpenAircraftSelectToolStripBtn.PerformClick()
                form.ZalvoNiaMainTabCtl.SelectedTab = form.AircraftListTabPage
                Assert.Equal(2, reminders)
                Assert.False(locked())
            Finally
                Global.ZalvoNia.My.MySettings.Default.HideLastFlightDateReminder = False
                Global.ZalvoNia.My.MySettings.Default.Save()
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Exit_AsksToClose_WarnsOfUnsavedChanges_UnlocksAndKeepsLayout()
        ' The close prompt is switched on so Exit shows CloseApplicationPrompt, which each step
        ' below answers through OnDialog.
        Global.ZalvoNia.My.MySettings.Default.HideConfirmAppCloseReminder = False
        Using watcher As New ModalWatcher()
            Dim form As Main = OpenNewAircraft(watcher)
            Try
                form.edCreatedBy.Focus()
                form.edCreatedBy.Text = "Changed"
                ' A column width of 151 is set here. The final check shows that closing stores it
                ' in the ACListCol2Width setting.
                form.AllAircraftListView.Columns(2).Width = 151

                ' No to the close prompt keeps the program open.
                watcher.OnDialog = Sub(f As Form) CType(f, Global.ZalvoNia.CloseApplicationPrompt).btnNo.PerformClick()
                ' Answering No at the close prompt leaves the window visible.
                form.ExitToolStripMenuItem.PerformClick()
                Assert.True(form.Visible)

                ' Yes, then No to losing the changes, keeps it open too.
                watcher.OnDialog = Sub(f As Form) CType(f, Global.ZalvoNia.CloseApplicationPrompt).btnYes.PerformClick()
                ' Yes at the close prompt brings up the unsaved-changes warning, and the queued No
                ' keeps the program open. The record stays locked because the detail page is still
                ' open.
                watcher.Answers.Enqueue(DialogResult.No)
                form.ExitToolStripMenuItem.PerformClick()
                Assert.StartsWith("Aircraft information changed.", watcher.Messages.Last())
                Assert.True(form.Visible)
                Assert.True(CBool(Primary("select RecLocked from Aircraft").Rows(0)(0)))

                ' This time Yes at the warning lets the close go ahead. The window is hidden,
                ' RecLocked is cleared, the column width is saved and the window width is written
                ' under the current user's registry key.
                watcher.Answers.Enqueue(DialogResult.Yes)
                form.ExitToolStripMenuItem.PerformClick()
                Assert.False(form.Visible)
                Assert.False(CBool(Primary("select RecLocked from Aircraft").Rows(0)(0)))
                Assert.Equal(151, Global.ZalvoNia.My.MySettings.Default.ACListCol2Width)
                Using key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\ZalvoNiaWinPos\ZalvoNia")
                    Assert.Equal(form.Width.ToString(), key.GetValue("Width").ToString())
                End Using
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    ''' <summary>Add Hours: enters the hours to add, Calculate, Apply.</summary>
    Private Shared Sub AddHoursWith(ByVal watcher As ModalWatcher, ByVal hours As String)
        ' Only the handler is set here. The caller clicks an Add Hours button next. The handler
        ' types the hours into the box, runs Calculate, then confirms with OK.
        watcher.OnDialog = Sub(f As Form)
                               Dim d = CType(f, Global.ZalvoNia.AddHours)
                               d.edTotalHours.Text = hours
                               d.btnCalculate.PerformClick()
                               d.btnOK.PerformClick()
                           End Sub
    End Sub

    <Fact>
    Public Sub AirframeAddHours_RaisesTotalsMeterEnginesPropsAndHourItems()
        Using watcher As New ModalWatcher()
            Dim form As Main = OpenNewAircraft(watcher)
            Try
                ' Components track their own accumulated usage, so each AddHours call can be
                ' checked by that item's AccumUsage.
                AddItem(form, watcher, form.DetailAirframeTabPage, form.btnAirframeAddItem, "Part", Comp._TrackBy.Hours, "2000", itemType:=_ItemType.Component)
                AddItem(form, watcher, form.DetailAirframeTabPage, form.btnAirframeAddItem, "Cycles part", Comp._TrackBy.Cycles, "2000", itemType:=_ItemType.Component)
                AddItem(form, watcher, form.DetailEng2TabPage, form.btnEng2AddItem, "Eng part", Comp._TrackBy.Hours, "2000", itemType:=_ItemType.Component)
                form.TabControl2.SelectedTab = form.DetailAirframeTabPage

                ' 40 h is added to the airframe, which has 1000 h on its total and 500 on its
                ' meter.
                AddHoursWith(watcher, "40")
                form.btnAirframeAddHours.PerformClick()

                ' Worked through: total 1000 + 40 = 1040, shown as "1,040.0". Meter 500 + 40 =
                ' 540. Eng 2 and Prop 1 go from 400 to 440. Eng 3, Eng 4, Prop 3 and Prop 4 stay
                ' at 0.
                Assert.Equal("1,040.0", form.edAirframeTotalHours.Text)
                Assert.Equal("540.00", form.edAirframeHourMeter.Text)
                Assert.Equal("440.0", form.edEng2TotalHours.Text)
                Assert.Equal("440.0", form.edProp1TotalHours.Text)
                Assert.Contains("- modified", form.Text)
                Dim ac As DataRow = Work("select AirframeHours, Eng1Hours, Eng2Hours, Eng3Hours, Eng4Hours, Prop1Hours, Prop2Hours, Prop3Hours, Prop4Hours from Aircraft").Rows(0)
                Assert.Equal(1040.0, ac("AirframeHours"))
                Assert.Equal({440.0, 440.0, 0.0, 0.0, 440.0, 440.0, 0.0, 0.0},
                             {ac("Eng1Hours"), ac("Eng2Hours"), ac("Eng3Hours"), ac("Eng4Hours"), ac("Prop1Hours"), ac("Prop2Hours"), ac("Prop3Hours"), ac("Prop4Hours")})
                Dim items As DataTable = Work("select AccumUsage from Components order by ID")
                ' The hours-tracked airframe part and the Eng 2 part each gain 40. The
                ' cycles-tracked part stays empty, because adding hours touches only hours items.
                Assert.Equal({"40", "", "40"}, items.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()).ToArray())

                form.SaveAircraftDetailToolStripBtn.PerformClick()
                ' The new meter reading reaches the primary database only after Save.
                Assert.Equal(540.0, Primary("select AirframeHourMeter from Aircraft").Rows(0)(0))
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AirframeAddCyclesLandingsAndRIN_RaiseTheirTotalsAndTheirItems()
        Using watcher As New ModalWatcher()
            Dim form As Main = OpenNewAircraft(watcher)
            Try
                Dim page As TabPage = form.DetailAirframeTabPage, add As Button = form.btnAirframeAddItem
                AddItem(form, watcher, page, add, "Cycles", Comp._TrackBy.Cycles, "2000", itemType:=_ItemType.Component)
                AddItem(form, watcher, page, add, "Landings", Comp._TrackBy.Landings, "2000", itemType:=_ItemType.Component)
                AddItem(form, watcher, page, add, "RIN", Comp._TrackBy.RIN, "2000", itemType:=_ItemType.Component)

                ' Each usage dialog gets its own handler just before its button is clicked: 5
                ' cycles, 3 landings, then 2.5 RIN.
                watcher.OnDialog = Sub(f As Form)
                                       Dim d = CType(f, Global.ZalvoNia.AddCycles)
                                       d.edTotalCycles.Text = "5"
                                       d.btnOK.PerformClick()
                                   End Sub
                form.btnAirframeAddCycles.PerformClick()
                watcher.OnDialog = Sub(f As Form)
                                       Dim d = CType(f, Global.ZalvoNia.AddLandings)
                                       d.edTotalLandings.Text = "3"
                                       d.btnOK.PerformClick()
                                   End Sub
                form.btnAirframeAddLandings.PerformClick()
                watcher.OnDialog = Sub(f As Form)
                                       Dim d = CType(f, Global.ZalvoNia.AddRIN)
                                       d.edTotalRIN.Text = "2.5"
                                       d.btnOK.PerformClick()
                                   End Sub
                form.btnAirframeAddRIN.PerformClick()

                ' Worked through: cycles 800 + 5 = 805, landings 900 + 3 = 903, RIN 0 + 2.5.
                Assert.Equal("805.0", form.edAirframeTotalCycles.Text)
                Assert.Equal("903", form.edAirframeTotalLandings.Text)
                Assert.Equal("2.5", form.edAirframeTotalRIN.Text)
                Dim ac As DataRow = Work("select AirframeCycles, AirframeRIN, AirframeLandings, Eng1Cycles, Prop2Cycles, Eng3Cycles, Prop3Cycles from Aircraft").Rows(0)
                Assert.Equal({805.0, 2.5}, {ac("AirframeCycles"), ac("AirframeRIN")})
                Assert.Equal(903, CInt(ac("AirframeLandings")))
                ' Airframe cycles also raise the installed engines and props, which go from 0 to
                ' 5. Eng 3 and Prop 3 stay at 0.
                Assert.Equal({5.0, 5.0, 0.0, 0.0}, {ac("Eng1Cycles"), ac("Prop2Cycles"), ac("Eng3Cycles"), ac("Prop3Cycles")})
                Dim items As DataTable = Work("select AccumUsage from Components order by ID")
                ' Each component gains only the usage it is tracked by: 5 cycles, 3 landings and
                ' 2.5 RIN, in the order the items were added.
                Assert.Equal({"5", "3", "2.5"}, items.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()).ToArray())
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub EngineePropAndApuAddHoursAndCycles_RaiseTheirOwnTotalsAndItems()
        Using watcher As New ModalWatcher()
            Dim form As Main = OpenNewAircraft(watcher)
            Try
                Dim units() As String = {"Eng1", "Eng2", "Eng3", "Eng4", "Prop1", "Prop2", "Prop3", "Prop4", "APU"}
                AddItem(form, watcher, form.DetailProp3TabPage, form.btnProp3AddItem, "Prop hours", Comp._TrackBy.Hours, "2000", itemType:=_ItemType.Component)
                AddItem(form, watcher, form.DetailAPUTabPage, form.btnAPUAddItem, "APU cycles", Comp._TrackBy.Cycles, "2000", itemType:=_ItemType.Component)
                For Each unit As String In units
                    ' The section's tab page and buttons are found through the form's non-public
                    ' properties. The names are built from the unit, for example
                    ' "DetailProp3TabPage" and "btnProp3AddHours", so one loop covers all nine
                    ' units.
                    form.TabControl2.SelectedTab = CType(GetType(Main).GetProperty("Detail" & unit & "TabPage", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form), TabPage)
                    AddHoursWith(watcher, "5")
                    CType(GetType(Main).GetProperty("btn" & unit & "AddHours", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form), Button).PerformClick()
                    watcher.OnDialog = Sub(f As Form)
                                           Dim d = CType(f, Global.ZalvoNia.AddCycles)
                                           d.edTotalCycles.Text = "2"
                                           d.btnOK.PerformClick()
                                       End Sub
                    CType(GetType(Main).GetProperty("btn" & unit & "AddCycles", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form), Button).PerformClick()
                Next

                Dim ac As DataRow = Work("select " & String.Join(", ", units.Select(Function(u) u & "Hours, " & u & "Cycles")) & ", AirframeHours from Aircraft").Rows(0)
                For Each unit As String In units
                    ' Each unit gets 5 h. Eng 1, Eng 2, Prop 1 and Prop 2 started at 400 and end
                    ' at 405. Units 3, 4 and the APU started at 0 and end at 5. Each unit gets 2
                    ' cycles.
                    Dim hours As Double = If(unit.EndsWith("1") Or unit.EndsWith("2"), 405.0, 5.0)
                    Assert.Equal(hours, ac(unit & "Hours"))
                    Assert.Equal(2.0, ac(unit & "Cycles"))
                Next
                Assert.Equal("5.0", form.edAPUTotalHours.Text)
                Assert.Equal("5.00", form.edAPUHourMeter.Text)
                ' Hours added on a unit's own tab leave the airframe total at 1000.
                Assert.Equal(1000.0, ac("AirframeHours"))
                Dim items As DataTable = Work("select AccumUsage from Components order by ID")
                ' Only the Prop 3 hours item and the APU cycles item gain usage: 5 and 2.
                Assert.Equal({"5", "2"}, items.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()).ToArray())
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub EditHourMeter_SetsTheActiveSectionsMeter()
        Using watcher As New ModalWatcher()
            Dim form As Main = OpenNewAircraft(watcher)
            Try
                ' The hour meter dialog acts on whichever section is selected, so Eng 2 is chosen
                ' first. Its meter starts at 0.00 because the wizard set only the airframe meter.
                form.TabControl2.SelectedTab = form.DetailEng2TabPage
                watcher.OnDialog = Sub(f As Form)
                                       Dim d = CType(f, Global.ZalvoNia.HourMeter)
                                       Assert.Equal("0.00", d.edCurrentHourMeter.Text)
                                       d.edNewHourMeter.Text = "123.45"
                                       d.btnApply.PerformClick()
                                   End Sub
                form.EditHourToolStripMenuItem.PerformClick()

                Assert.Equal(123.45, Work("select Eng2HourMeter from Aircraft").Rows(0)(0))
                Assert.Equal(123.45, Global.ZalvoNia.Util.NullSafeDouble(form.edEng2HourMeter.Text, 0))
                Assert.Contains("- modified", form.Text)
                ' A cleared field is refused and the meter kept.
                watcher.OnDialog = Sub(f As Form)
                                       Dim d = CType(f, Global.ZalvoNia.HourMeter)
                                       d.edNewHourMeter.Text = ""
                                       ' Apply with an empty box shows "Invalid hour meter value."
                                       ' and leaves the dialog open. The two clicks are therefore
                                       ' handed to watcher.Later, and Cancel then closes the
                                       ' dialog. The stored 123.45 stays unchanged.
                                       watcher.Later(f, Sub()
                                                            d.btnApply.PerformClick()
                                                            d.btnCancel.PerformClick()
                                                        End Sub)
                                   End Sub
                form.EditHourToolStripMenuItem.PerformClick()
                Assert.Equal("Invalid hour meter value.", watcher.Messages.Last())
                Assert.Equal(123.45, Work("select Eng2HourMeter from Aircraft").Rows(0)(0))
                ' After Save, the 123.45 meter is in the primary database as well.
                form.SaveAircraftDetailToolStripBtn.PerformClick()
                Assert.Equal(123.45, Primary("select Eng2HourMeter from Aircraft").Rows(0)(0))
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub WeightAndBalance_StoresTheFigures()
        Using watcher As New ModalWatcher()
            Dim form As Main = OpenNewAircraft(watcher)
            Try
                watcher.OnDialog = Sub(f As Form)
                                       Dim d = CType(f, Global.ZalvoNia.WeightAndBalance)
                                       d.edEmptyWeight.Text = "1650"
                                       d.edEmptyWeightCG.Text = "39.5"
                                       d.edUsefulLoad.Text = "900"
                                       d.btnOK.PerformClick()
                                   End Sub
                form.btnAirframeWeightAndBalance.PerformClick()

                Dim ac As DataRow = Work("select EmptyWeight, EmptyWeightCG, UsefulLoad from Aircraft").Rows(0)
                ' The three figures come back from the working row as text, in the column order of
                ' the query.
                Assert.Equal({"1650", "39.5", "900"}, ac.ItemArray.Select(Function(v) v.ToString()).ToArray())
                Assert.Contains("- modified", form.Text)

                ' The dialog opens on the stored figures.
                Dim shown As String = ""
                ' Reopening the dialog shows the stored figures. Cancel closes it without changing
                ' them.
                watcher.OnDialog = Sub(f As Form)
                                       shown = CType(f, Global.ZalvoNia.WeightAndBalance).edEmptyWeight.Text
                                       CType(f, Global.ZalvoNia.WeightAndBalance).btnCancel.PerformClick()
                                   End Sub
                form.btnAirframeWeightAndBalance.PerformClick()
                Assert.Equal("1650", shown)
                form.SaveAircraftDetailToolStripBtn.PerformClick()
                Assert.Equal("1650", Primary("select EmptyWeight from Aircraft").Rows(0)(0))
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub QuickDueList_ListsItemsDueWithinTheForecast_LeavingOutOnCondition()
        Using watcher As New ModalWatcher()
            Dim form As Main = OpenNewAircraft(watcher)
            Try
                AddAirframeItems(form, watcher)
                form.AircraftViewsTabCtl.SelectedTab = form.DueListAircraftViewTabPage
                Dim names = Function() form.QuickDueListView.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToArray()
                ' The forecast starts at 30 days. "Spent" (0 days) and "Soon" (5 days) are within
                ' it. "No life" is listed because it has no life to judge. "Later" (500 days)
                ' falls outside, and the on-condition "Watch" is left out.
                Assert.Equal(30D, form.numQuickDueListDaysForecast.Value)
                Assert.Equal({"Spent", "Soon", "No life"}, names())
                ' Column 10 of the "Soon" row reads 5, the days its 10 h leave at 2 h a day.
                Assert.Equal("5", form.QuickDueListView.Items(1).SubItems(10).Text)

                ' Typed and taken (as Enter does), then typed again and Refresh clicked at once.
                form.numQuickDueListDaysForecast.Text = "7"
                ' The first text of 7 is taken before 600 replaces it. Refresh, clicked straight
                ' away, must use 600, which brings "Later" at 500 days into the list.
                form.numQuickDueListDaysForecast.Text = "600"
                form.btnDetailQuickDueRefresh.PerformClick()
                Assert.Equal({"Spent", "Soon", "Later", "No life"}, names())

                ' A row selected in the list stays selected for Work Card (its reminder cancelled).
                form.QuickDueListView.Focus()
                form.QuickDueListView.Items(1).Selected = True
                form.btnDetailQuickDueWorkCard.Focus()
                ' The row selected before focus moved to the button is still selected after Work
                ' Card is clicked. No "Please select the items" message appears.
                form.btnDetailQuickDueWorkCard.PerformClick()
                Assert.Equal(1, form.QuickDueListView.SelectedItems.Count)
                Assert.Empty(watcher.Messages.Where(Function(m) m.StartsWith("Please select the items")))
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

#Region "Rules"

    ''' <summary>An item of the opened aircraft, in memory.</summary>
    Private Shared Function Item(ByVal tab As Integer, ByVal trackBy As Integer, ByVal life As String, Optional ByVal projected As String = "") As Comp
        ' No AircraftID is set and nothing is stored. IsItemDue works out the due figures on this
        ' object only.
        Dim c As New Comp()
        c.TabNumber = tab
        c.TrackBy = trackBy
        c.LifeOfPart = life
        c.InstalledAtHours = "0"
        c.ProjectedDate = projected
        Return c
    End Function

    <Fact>
    Public Sub IsItemDue_ForecastsDaysFromUsageOrTheSoonerDate()
        Using watcher As New ModalWatcher()
            Dim form As Main = OpenNewAircraft(watcher)
            Try
                ' Airframe 1000 h at 2 h a day: 10 h left is 5 days.
                Dim c As Comp = Item(Comp._Tabs.Airframe, Comp._TrackBy.Hours, "1010")
                ' With 10 h left at 2 h a day, the item is 5 days away. An alert window of 4 days
                ' returns 0 (not due). A window of 5 returns a nonzero value. DaysRemaining and
                ' UnitsRemaining are written back to the item.
                Assert.Equal(0, form.IsItemDue(c, 4))
                Assert.Equal(5.0, c.DaysRemaining)
                Assert.Equal(10.0, c.UnitsRemaining)
                Assert.NotEqual(0, form.IsItemDue(c, 5))

                ' A stored date sooner than the usage estimate wins.
                c = Item(Comp._Tabs.Airframe, Comp._TrackBy.Hours, "1010", Now.AddDays(2).ToShortDateString)
                ' The date 2 days ahead comes before the 5 days the usage gives, so it wins.
                ' DaysRemaining lands between 1 and 2 because the short date drops the time of
                ' day.
                Assert.NotEqual(0, form.IsItemDue(c, 2))
                Assert.InRange(c.DaysRemaining, 1.0, 2.0)

                ' A component counts its own accumulated usage.
                c = Item(Comp._Tabs.Airframe, Comp._TrackBy.Hours, "1010")
                c.ItemType = _ItemType.Component
                ' An accumulated usage of 1008 against a life of 1010 leaves 2 h, which is 1 day
                ' at 2 h a day.
                c.AccumUsage = "1008"
                form.IsItemDue(c, 0)
                Assert.Equal(1.0, c.DaysRemaining)

                ' Engine items use the engine's totals: Eng 1 at 400 h, 2 h a day.
                c = Item(Comp._Tabs.Engine1, Comp._TrackBy.Hours, "440")
                ' Eng 1 is at 400 h, so a life of 440 leaves 40 h, which is 40 / 2 = 20 days.
                form.IsItemDue(c, 0)
                Assert.Equal(20.0, c.DaysRemaining)

                ' A propeller item tracked by RIN with its life used up and no stored date is due.
                Assert.NotEqual(0, form.IsItemDue(Item(Comp._Tabs.Prop1, Comp._TrackBy.RIN, "0"), 0))

                ' Date items: past is due, the on-condition date never is.
                Assert.NotEqual(0, form.IsItemDue(Item(Comp._Tabs.Prop2, Comp._TrackBy.CalDate, "", Now.AddDays(-3).ToShortDateString), 0))
                ' A date 45 days ahead is outside a 30-day window, so the result is 0.
                Assert.Equal(0, form.IsItemDue(Item(Comp._Tabs.Airframe, Comp._TrackBy.CalDate, "", Now.AddDays(45).ToShortDateString), 30))
                ' The on-condition date and the on-condition string never count as due, even with
                ' a window of 100000 days.
                Assert.Equal(0, form.IsItemDue(Item(Comp._Tabs.Airframe, Comp._TrackBy.CalDate, "", Main.K_ON_CONDITION_DATE), 100000))
                Assert.Equal(0, form.IsItemDue(Item(Comp._Tabs.APU, Comp._TrackBy.CalDate, "", Main.K_ON_CONDITION_STR), 100000))
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AddHours_HourMeterEntry_AddsTheMetersRiseAndRefusesNegativeOrZeroReadings()
        Using watcher As New ModalWatcher()
            ' The dialog is used on its own here. TotalHours and HourMeter are set by hand in
            ' place of values from the main window.
            Dim d As New Global.ZalvoNia.AddHours()
            d.TotalHours = 1000
            d.HourMeter = 500
            d.Show()
            d.radioEnterHourMeter.Checked = True
            d.edHourMeter.Text = "520"
            ' In hour meter mode, the hours to add are the meter's rise: 520 − 500 = 20. The total
            ' becomes 1000 + 20 = 1020, and the meter takes the entered 520.
            d.btnCalculate.PerformClick()
            d.btnOK.PerformClick()
            Assert.Equal(20.0, d.HoursToAdd)
            Assert.Equal(1020.0, d.TotalHours)
            Assert.Equal(520.0, d.HourMeter)

            d = New Global.ZalvoNia.AddHours()
            d.HourMeter = 500
            d.Show()
            d.radioEnterHourMeter.Checked = True
            d.edHourMeter.Text = "-1"
            d.btnCalculate.PerformClick()
            ' A reading below zero gets its message and the dialog closes.
            Assert.Equal("May not set hour meter value to less than zero.", watcher.Messages.Last())
            Assert.False(d.Visible)

            d = New Global.ZalvoNia.AddHours()
            d.HourMeter = 500
            d.Show()
            d.radioEnterHourMeter.Checked = True
            d.edHourMeter.Text = "0"
            ' A zero reading asks for confirmation. Answering No leaves OK disabled, so nothing
            ' can be applied.
            watcher.Answers.Enqueue(DialogResult.No)
            d.btnCalculate.PerformClick()
            Assert.StartsWith("Are you sure you want to set the Hour Meter hours to zero?", watcher.Messages.Last())
            Assert.False(d.btnOK.Enabled)
            d.Dispose()
        End Using
        DropHiddenMainForm()
    End Sub

    ''' <summary>What a key typed into the box does: True when the box refuses it.</summary>
    Private Shared Function Refuses(ByVal box As TextBox, ByVal key As Char) As Boolean
        ' The protected OnKeyPress is called by reflection so the box's KeyPress handlers run on
        ' the key. A handler that sets Handled rejects the character.
        Dim e As New KeyPressEventArgs(key)
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {e})
        Return e.Handled
    End Function

    <Fact>
    Public Sub UsageBoxes_RefuseLettersAndAMinusAfterTheFirstCharacter()
        Using d As New Global.ZalvoNia.AddHours(), c As New Global.ZalvoNia.AddCycles(), r As New Global.ZalvoNia.AddRIN(), m As New Global.ZalvoNia.HourMeter()
            Assert.True(Refuses(d.edTotalHours, "a"c))
            Assert.False(Refuses(d.edTotalHours, "7"c))
            ' A minus is accepted only as the first character. Once "4" is in the box, the same
            ' key is refused.
            Assert.False(Refuses(d.edTotalHours, "-"c))
            d.edTotalHours.Text = "4"
            Assert.True(Refuses(d.edTotalHours, "-"c))
            Assert.True(Refuses(c.edTotalCycles, "x"c))
            Assert.True(Refuses(r.edTotalRIN, "x"c))
            ' The new hour meter box refuses a minus even when empty, but it still takes digits.
            Assert.True(Refuses(m.edNewHourMeter, "-"c))
            Assert.False(Refuses(m.edNewHourMeter, "1"c))
        End Using
        DropHiddenMainForm()
    End Sub

#End Region

End Class
