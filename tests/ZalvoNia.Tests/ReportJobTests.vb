Imports System.IO
Imports System.Windows.Forms
Imports Xunit
Imports Main = ZalvoNia.ZalvoNia
Imports RB = ZalvoNia.ReportBuilder
Imports Comp = ZalvoNia.ACComponent

''' <summary>
''' The reports of an aircraft made and opened through the main window, the component card's
''' among them, as they reach the report viewer.
''' </summary>
Public Class ReportJobTests

    ''' <summary>
    ''' The items due within the default 30-day forecast once both the airframe and engine sections
    ''' are checked, in description order: Annual inspection (5 days), Brake assembly (10), Magneto
    ''' AD (15) and ELT battery (20). Dome light is due in 3 days but is absent because it was added
    ''' as an on-condition item.
    ''' </summary>
    Private Shared ReadOnly DueTogether As String() = {"Annual inspection", "Brake assembly", "ELT battery", "Magneto AD"}
    ''' <summary>
    ''' All eight items StartWithAircraft adds, in description order, including those due well past
    ''' any forecast (Cabin placards at 100 days, Oxygen bottle at 200) and the on-condition Dome
    ''' light.
    ''' </summary>
    Private Shared ReadOnly EveryItem As String() = {"Annual inspection", "Brake assembly", "Cabin placards", "Dome light", "ELT battery", "Fuel pump", "Magneto AD", "Oxygen bottle"}

    ''' <summary>
    ''' Each of the three ways into Report Builder must open a dialog that already shows the section
    ''' captions, the due-list style and a 30-day forecast, without the test choosing any of these.
    ''' </summary>
    <Fact>
    Public Sub ReportBuilder_OpensFromToolbarFilePrintAndQuickDuePrint()
        ' KeptWorkFile copies the installed work database before the aircraft is created, because
        ' opening one refills that file, and restores it when the Using block ends.
        Using work As New KeptWorkFile(), watcher As New ModalWatcher()
            Dim form As Main = StartWithAircraft(watcher)
            Try
                ' The three entry points are the toolbar button, the File > Print menu item, and
                ' the Print button of the Quick Due page.
                For Each open As Action In {Sub() form.ReportBuilderAircraftDetailToolStripBtn.PerformClick(),
                                            Sub() form.PrintToolStripMenuItem.PerformClick(),
                                            Sub()
                                                ' The Quick Due print button sits on the due-list
                                                ' tab page, so that page is selected before the
                                                ' button is clicked.
                                                form.AircraftViewsTabCtl.SelectedTab = form.DueListAircraftViewTabPage
                                                form.btnDetailQuickDuePrint.PerformClick()
                                            End Sub}
                    ' This is reset on each pass. If an entry point opened no dialog, seen stays
                    ' Nothing and the assertions below fail instead of checking the previous
                    ' pass's dialog.
                    Dim seen As RB = Nothing
                    ' The dialog is read and cancelled straight away, so the click in open()
                    ' returns and the checks can run on the captured instance.
                    watcher.OnDialog = Sub(f As Form)
                                           seen = CType(f, RB)
                                           seen.btnCancel.PerformClick()
                                       End Sub
                    open()
                    ' This checks the caption text of the section boxes, not whether they are
                    ' checked.
                    Assert.Equal({"Airframe", "Eng 1", "APU"}, {seen.cbAirframe.Text, seen.cbEng1.Text, seen.cbAPU.Text})
                    Assert.Equal("Due List Style Report", seen.comboReportStyle.Text)
                    Assert.Equal(30D, seen.numForecastDays.Value)
                    ' Without disposing the default instance, the next entry point would reuse
                    ' this dialog rather than show a newly built one.
                    Global.ZalvoNia.My.MyProject.Forms.ReportBuilder.Dispose()
                Next
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Style index 0 or 1, crossed with whether sections are printed separately, picks one of four
    ''' report forms. All four must list the same due items and carry the same header parameters.
    ''' </summary>
    <Theory>
    <InlineData(0, False, "RBStandardDueList")>
    <InlineData(0, True, "RBDueListBySection")>
    <InlineData(1, False, "RBStandardDueListSig")>
    <InlineData(1, True, "RBDueListBySectionSig")>
    Public Sub DueListStyles_ShowTheDueItemsWithTheAirframeHeading(ByVal style As Integer, ByVal separately As Boolean, ByVal formName As String)
        Using work As New KeptWorkFile(), watcher As New ModalWatcher()
            Dim form As Main = StartWithAircraft(watcher)
            Try
                Dim report As Form = ViewReport(form, watcher, Sub(rb As RB)
                                                                   rb.comboReportStyle.SelectedIndex = style
                                                                   ' The sections-separately option is clicked rather
                                                                   ' than just set, so that its click handler runs as
                                                                   ' it would for a user.
                                                                   If separately Then rb.radioSectionsSeparately.PerformClick()
                                                                   rb.radioSortByDesc.Checked = True
                                                                   rb.cbAirframe.Checked = True
                                                                   rb.cbEng1.Checked = True
                                                               End Sub)
                ' The report's form type, looked up by name, shows which of the four layouts the
                ' choices led to.
                Assert.Equal(formName, report.GetType().Name)
                Assert.Equal(DueTogether, Rows(report))
                Assert.Equal("N123RB", Param(report, "paramTailNum"))
                ' The 1000 airframe hours entered in the wizard come back with a group separator
                ' and one decimal.
                Assert.Equal("1,000.0", Param(report, "paramAFTotalTime"))
                ' No forecast value is set here, so the parameter carries the 30 days the dialog
                ' opens with.
                Assert.Equal("30", Param(report, "paramForecastDays"))
                Assert.Equal(Now.ToShortDateString, Param(report, "paramStartDate"))
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Styles 2 to 4 list every item of the checked sections whatever its due date, so the result
    ''' is EveryItem rather than DueTogether.
    ''' </summary>
    <Theory>
    <InlineData(2, "RBSummaryReport")>
    <InlineData(3, "RBStatusReport")>
    <InlineData(4, "RBDetailReport")>
    Public Sub ListingStyles_ShowEveryItemOfTheChosenSections(ByVal style As Integer, ByVal formName As String)
        Using work As New KeptWorkFile(), watcher As New ModalWatcher()
            Dim form As Main = StartWithAircraft(watcher)
            Try
                Dim report As Form = ViewReport(form, watcher, Sub(rb As RB)
                                                                   rb.comboReportStyle.SelectedIndex = style
                                                                   rb.cbAirframe.Checked = True
                                                                   rb.cbEng1.Checked = True
                                                               End Sub)
                Assert.Equal(formName, report.GetType().Name)
                Assert.Equal(EveryItem, Rows(report))
                Assert.Equal("N123RB", Param(report, "paramTailNum"))
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Each of these two styles keeps only items with its own flag. With every section selected,
    ''' ELT battery is the only flight-status item and Dome light the only on-condition item.
    ''' </summary>
    <Fact>
    Public Sub FlightStatusAndOnConditionStyles_ShowOnlyTheirItems()
        Using work As New KeptWorkFile(), watcher As New ModalWatcher()
            Dim form As Main = StartWithAircraft(watcher)
            Try
                Dim flight As Form = ViewReport(form, watcher, Sub(rb As RB)
                                                                   rb.comboReportStyle.SelectedIndex = 5
                                                                   rb.btnSelectAll.PerformClick()
                                                               End Sub)
                Dim onCondition As Form = ViewReport(form, watcher, Sub(rb As RB)
                                                                        rb.comboReportStyle.SelectedIndex = 6
                                                                        rb.btnSelectAll.PerformClick()
                                                                    End Sub)
                Assert.Equal({"ELT battery"}, Rows(flight))
                Assert.Equal({"Dome light"}, Rows(onCondition))
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' This drives the Quick Due page with the mouse, as a user would, and checks that the work
    ''' card holds exactly the selected rows.
    ''' </summary>
    <Fact>
    Public Sub WorkCard_ShowsTheItemsSelectedInTheQuickDueList()
        Using work As New KeptWorkFile(), watcher As New ModalWatcher()
            Dim form As Main = StartWithAircraft(watcher)
            Try
                ' With the reminder not hidden, a WorkCardInfo dialog comes before the card. The
                ' handler accepts it so that the card itself opens.
                Global.ZalvoNia.My.Settings.HideWorkCardReminder = False
                Dim card As Form = Nothing
                watcher.OnDialog = Sub(f As Form)
                                       ' The reminder is confirmed through its AcceptButton. Any
                                       ' other dialog is taken to be the card, kept for the
                                       ' checks, and closed so the click returns.
                                       If TypeOf f Is Global.ZalvoNia.WorkCardInfo Then
                                           f.AcceptButton.PerformClick()
                                       Else
                                           card = f
                                           f.Close()
                                       End If
                                   End Sub
                ' With the mouse: Work Card with no row selected gives its notice; then a row clicked,
                ' a second one added to the selection, and Work Card again.
                Dim tabs As TabControl = form.AircraftViewsTabCtl
                ' This clicks 10 pixels right and 5 down from the corner of the due-list tab's
                ' header, which selects that page as a real click would.
                MouseClick(tabs, tabs.GetTabRect(tabs.TabPages.IndexOf(form.DueListAircraftViewTabPage)).Location + New Size(10, 5))
                ' Nothing is selected yet, so the button must give its notice instead of opening a
                ' card.
                MouseClick(form.btnDetailQuickDueWorkCard, New Point(10, 10))
                Assert.StartsWith("Please select the items", watcher.Messages.Last())
                Dim dueRows As List(Of ListViewItem) = form.QuickDueListView.Items.Cast(Of ListViewItem)().ToList()
                ' Sub-item 1 holds the description. Clicking at x = 200, 5 pixels below the top of
                ' the Annual inspection row, selects that row alone.
                MouseClick(form.QuickDueListView, New Point(200, dueRows.Single(Function(r) r.SubItems(1).Text = "Annual inspection").Bounds.Top + 5))
                ' Magneto AD is added to the selection without clearing Annual inspection, so the
                ' card gets two rows.
                dueRows.Single(Function(r) r.SubItems(1).Text = "Magneto AD").Selected = True
                MouseClick(form.btnDetailQuickDueWorkCard, New Point(10, 10))

                Assert.Equal("WorkCard", card.GetType().Name)
                ' The card lists its items in its second data source (index 1), not in the first
                ' one that Rows reads by default.
                Assert.Equal({"Annual inspection", "Magneto AD"}, Rows(card, 1))
                Assert.Equal("N123RB", Param(card, "paramTailNum"))
                ' Engine 1 hours come back as "500", with no decimal, unlike the airframe total
                ' time in the due-list reports.
                Assert.Equal("500", Param(card, "paramEng1Hours"))
                Assert.Equal("Eng 1", Param(card, "paramEng1Label"))
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub WorkCard_ReminderHiddenOrCancelled()
        Using work As New KeptWorkFile(), watcher As New ModalWatcher()
            Dim form As Main = StartWithAircraft(watcher)
            Try
                Dim shown As New List(Of String)
                ' Every dialog is recorded by type name and cancelled, so the list shows which
                ' dialogs each click led to.
                watcher.OnDialog = Sub(f As Form)
                                       shown.Add(f.GetType().Name)
                                       f.DialogResult = DialogResult.Cancel
                                   End Sub
                ' Only Brake assembly is selected, so the work card button has something to print.
                SelectQuickDueRows(form, "Brake assembly")
                Global.ZalvoNia.My.Settings.HideWorkCardReminder = False
                ' With the reminder shown, the first click opens WorkCardInfo. Cancelling it must
                ' stop there, with no card opened.
                form.btnDetailQuickDueWorkCard.PerformClick()
                Global.ZalvoNia.My.Settings.HideWorkCardReminder = True
                ' With the reminder hidden, the card opens directly. This gives the second and
                ' last entry in shown.
                form.btnDetailQuickDueWorkCard.PerformClick()
                ' Passing no descriptions deselects every row, so the third click must show the
                ' notice and open no dialog.
                SelectQuickDueRows(form)
                form.btnDetailQuickDueWorkCard.PerformClick()

                Assert.Equal({"WorkCardInfo", "WorkCard"}, shown)
                Assert.StartsWith("Please select the items", watcher.Messages.Last())
            Finally
                ' The reminder setting is put back even when an assertion failed, so later tests
                ' see the reminder again.
                Global.ZalvoNia.My.Settings.HideWorkCardReminder = False
                Finish(form)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Custom report slot 1 (style index 9) runs CustomRpt1.exe as a child process. The test checks
    ''' the program's command line, not anything inside it.
    ''' </summary>
    <Fact>
    Public Sub CustomReport1_StartsCustomRpt1WithTheAircraftAndChoices()
        Using work As New KeptWorkFile(), watcher As New ModalWatcher()
            Dim form As Main = StartWithAircraft(watcher)
            Try
                ViewReport(form, watcher, Sub(rb As RB)
                                              rb.comboReportStyle.SelectedIndex = 9
                                              rb.cbAirframe.Checked = True
                                              rb.radioSortByATA.Checked = True
                                              rb.radioSortDescending.Checked = True
                                          End Sub)
                ' A non-empty result means a window with this title was found. The exact waiting
                ' behaviour is that of the FindWindow helper.
                Dim window As String = FindWindow("Custom Report", 30000)
                ' The program is stopped first and its command line kept, so the checks below
                ' cannot leave it running.
                Dim args As String() = StopStartedProgram("CustomRpt1.exe")
                Assert.NotEqual("", window)
                ' Element 0 of the command line is the process that runs the executable. Element 1
                ' must be CustomRpt1.exe in the test's own base directory.
                Assert.Equal(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CustomRpt1.exe"), args(1))
                ' Element 2 carries the tail number. Elements 11 to 15 must match the values this
                ' set of choices produced.
                Assert.Equal({"N123RB", "2", "8", "4", "2", "30"}, {args(2), args(11), args(12), args(13), args(14), args(15)})
                ' The full command line must have exactly 88 elements.
                Assert.Equal(88, args.Length)
                ' The program exists, so no "missing" notice may have been shown.
                Assert.Empty(watcher.Messages.Where(Function(m) m.Contains("missing")))
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Slots 10 and 11 have no program next to the tests. Each View must open no report form and
    ''' show the missing-file notice once.
    ''' </summary>
    <Fact>
    Public Sub CustomReports2And3_ReportTheirProgramMissing()
        Using work As New KeptWorkFile(), watcher As New ModalWatcher()
            Dim form As Main = StartWithAircraft(watcher)
            Try
                For Each slot As Integer In {10, 11}
                    Assert.Null(ViewReport(form, watcher, Sub(rb As RB)
                                                              rb.comboReportStyle.SelectedIndex = slot
                                                              rb.cbAirframe.Checked = True
                                                          End Sub))
                Next
                ' This counts exact text matches, so both slots must give the same notice and
                ' neither may be silent.
                Assert.Equal(2, watcher.Messages.Where(Function(m) m = "Custom reporting support file missing, so report will not be created.").Count())
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub SetCustomReports_NamesAndClearsTheSlotsOfTheStyleList()
        Using work As New KeptWorkFile(), watcher As New ModalWatcher()
            Dim form As Main = StartWithAircraft(watcher)
            Dim saved As String() = Nothing
            Try
                ' As on a fresh install, no user settings file holds the names yet.
                Dim files As Configuration.ExeConfigurationFileMap = ProgramSettingsFiles()
                ' Deleting both user settings files and reloading leaves the custom report names
                ' at their defaults before the test sets any.
                File.Delete(files.LocalUserConfigFilename)
                File.Delete(files.RoamingUserConfigFilename)
                Global.ZalvoNia.My.Settings.Reload()
                Dim styles As String() = Nothing
                ' The handler drives a chain of three dialogs: Report Builder, the custom report
                ' list it opens from style index 8, and the description editor opened by Edit.
                watcher.OnDialog = Sub(f As Form)
                                       If TypeOf f Is RB Then
                                           Dim rb As RB = CType(f, RB)
                                           ' BeginInvoke delays the choices until the dialog's own
                                           ' message loop runs, after ShowDialog has started. The
                                           ' style items are read only after the nested update
                                           ' dialog has closed.
                                           rb.BeginInvoke(New Action(Sub()
                                                                         rb.comboReportStyle.SelectedIndex = 8
                                                                         styles = rb.comboReportStyle.Items.Cast(Of String)().ToArray()
                                                                         rb.btnCancel.PerformClick()
                                                                     End Sub))
                                       ElseIf TypeOf f Is Global.ZalvoNia.UpdateCustomReport Then
                                           Dim u = CType(f, Global.ZalvoNia.UpdateCustomReport)
                                           u.BeginInvoke(New Action(Sub()
                                                                        ' Editing slot 0 opens SetCustomRptDescription,
                                                                        ' which the branch below fills in and confirms.
                                                                        u.lbCustomReport.SelectedIndex = 0
                                                                        u.btnEdit.PerformClick()
                                                                        u.lbCustomReport.SelectedIndex = 2
                                                                        ' A Yes answer is queued before Delete, for the
                                                                        ' confirmation that deleting slot 2 asks for.
                                                                        watcher.Answers.Enqueue(DialogResult.Yes)
                                                                        u.btnDelete.PerformClick()
                                                                        u.btnOK.PerformClick()
                                                                    End Sub))
                                       ElseIf TypeOf f Is Global.ZalvoNia.SetCustomRptDescription Then
                                           Dim d = CType(f, Global.ZalvoNia.SetCustomRptDescription)
                                           ' The text is typed with straight apostrophes. The
                                           ' checks below expect the stored name to hold ´ in
                                           ' their place.
                                           d.edCustomDescription.Text = "Parts 'A' Order"
                                           d.btnOK.PerformClick()
                                       End If
                                   End Sub
                ' The current names are kept so the Finally block can restore and save them. It is
                ' still Nothing if the test fails before this line.
                saved = {Global.ZalvoNia.My.Settings.Custom1RptDesc, Global.ZalvoNia.My.Settings.Custom2RptDesc, Global.ZalvoNia.My.Settings.Custom3RptDesc}
                ' Slot 2 is named before the dialog opens, so the style list and the saved
                ' settings must both carry it.
                Global.ZalvoNia.My.Settings.Custom2RptDesc = "Weekly"
                Global.ZalvoNia.My.Settings.Custom3RptDesc = "Monthly"
                form.ReportBuilderAircraftDetailToolStripBtn.PerformClick()
                Global.ZalvoNia.My.MyProject.Forms.ReportBuilder.Dispose()

                ' The style list entries from index 9 on are the three custom slots, each with a
                ' leading space. Slot 3 is back to its default name after the delete.
                Assert.Equal({" Parts ´A´ Order", " Weekly", " Custom Report 3"}, styles.Skip(9))
                Assert.Equal("Parts ´A´ Order", Global.ZalvoNia.My.Settings.Custom1RptDesc)
                ' A new start reads them back from the user's settings file.
                Global.ZalvoNia.My.Settings.Reload()
                ' Reload rereads the settings file, so matching values here show the names were
                ' saved to disk and not just held in memory.
                Assert.Equal({"Parts ´A´ Order", "Weekly", "Custom Report 3"}, {Global.ZalvoNia.My.Settings.Custom1RptDesc, Global.ZalvoNia.My.Settings.Custom2RptDesc, Global.ZalvoNia.My.Settings.Custom3RptDesc})
            Finally
                ' Nothing is restored when saved was never filled, so the names are not
                ' overwritten with Nothing.
                If saved IsNot Nothing Then
                    Global.ZalvoNia.My.Settings.Custom1RptDesc = saved(0)
                    Global.ZalvoNia.My.Settings.Custom2RptDesc = saved(1)
                    Global.ZalvoNia.My.Settings.Custom3RptDesc = saved(2)
                    Global.ZalvoNia.My.Settings.Save()
                End If
                Finish(form)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' The component card is printed from its own Print button. The report must show the very card
    ''' object, not a copy of its values.
    ''' </summary>
    <Fact>
    Public Sub ComponentCardReport_ShowsTheCardOfAComponent()
        Using work As New KeptWorkFile(), watcher As New ModalWatcher()
            Dim form As Main = StartWithAircraft(watcher)
            Try
                Dim c As New Global.ZalvoNia.ACComponent
                ' FindComponent fills c from the record with Brake assembly's ID. c is passed both
                ' as the receiver and as the object to fill.
                Assert.True(c.FindComponent(ComponentIdOf("Brake assembly"), c))
                Dim report As Form = Nothing
                watcher.OnDialog = Sub(f As Form)
                                       report = f
                                       f.Close()
                                   End Sub
                ' The card as ZalvoNia.DisplayComponentCard fills it, printed from its Print button.
                Using card As New Global.ZalvoNia.ComponentCard With {.RegistrationNum = form.edTailNum.Text, .PartName = c.Desc, .ATA = c.ATA, .SerialNum = c.SerialNum, .TSOH = "N/A"}
                    card.Show()
                    card.btnPrint.PerformClick()
                    ' Data source 0 is a BindingSource whose list holds exactly one ComponentCard.
                    ' Single fails if there are none or more than one.
                    Dim shown = CType(Viewer(report).LocalReport.DataSources(0).Value, BindingSource).List.Cast(Of Global.ZalvoNia.ComponentCard)().Single()
                    ' Same checks identity, so the card must be bound as it is.
                    Assert.Same(card, shown)
                    Assert.Equal({"N123RB", "Brake assembly", "32-40", "N/A"}, {shown.RegistrationNum, shown.PartName, shown.ATA, shown.TSOH})
                End Using
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    ' ---- The rules the reports rest on ----

    <Fact>
    Public Sub Sections_OnlyCheckedSectionsAreLoaded_ASingleOneHeadsTheReport()
        ' Only the checked sections feed a report. When a single section is checked, its own hours
        ' take the airframe-time slot of the header.
        Using work As New KeptWorkFile(), watcher As New ModalWatcher()
            Dim form As Main = StartWithAircraft(watcher)
            Try
                ' With only the airframe checked, the due list keeps its three items due within 30
                ' days, leaving out Magneto AD (engine) and the on-condition Dome light.
                Dim airframe As Form = ViewReport(form, watcher, Sub(rb As RB) rb.cbAirframe.Checked = True)
                Dim engine As Form = ViewReport(form, watcher, Sub(rb As RB)
                                                                   rb.cbAirframe.Checked = False
                                                                   rb.cbEng1.Checked = True
                                                               End Sub)
                ' With no section checked, View must open no report and give the notice checked
                ' below.
                Dim none As Form = ViewReport(form, watcher, Sub(rb As RB) rb.btnSelectNone.PerformClick())

                Assert.Equal({"Annual inspection", "Brake assembly", "ELT battery"}, Rows(airframe))
                Assert.Equal({"Magneto AD"}, Rows(engine))
                ' With only engine 1 checked, the airframe-time parameter shows the engine's 500
                ' hours and the airframe RIN shows n/a.
                Assert.Equal({"500.0", "n/a"}, {Param(engine, "paramAFTotalTime"), Param(engine, "paramAFRIN")})
                Assert.Null(none)
                Assert.Equal("Please specify the sections that you want to include and try again.", watcher.Messages.Last())
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Sort_FieldAndOrderApplyToTheWholeList()
        Using work As New KeptWorkFile(), watcher As New ModalWatcher()
            Dim form As Main = StartWithAircraft(watcher)
            Try
                ' This is the due-list style with every section selected, sorted by ATA
                ' descending: 74-00, 32-40, 25-60, 05-10.
                Dim byAta As Form = ViewReport(form, watcher, Sub(rb As RB)
                                                                  rb.btnSelectAll.PerformClick()
                                                                  rb.radioSortByATA.Checked = True
                                                                  rb.radioSortDescending.Checked = True
                                                              End Sub)
                ' The status style sorted by days remaining, ascending. Dome light comes first
                ' because its days remaining are 0 (see the on-condition test), then 5, 10, 15,
                ' 20, 60, 100 and 200 days.
                Dim byDays As Form = ViewReport(form, watcher, Sub(rb As RB)
                                                                   rb.comboReportStyle.SelectedIndex = 3
                                                                   rb.btnSelectAll.PerformClick()
                                                                   rb.radioSortByDaysRemaining.Checked = True
                                                               End Sub)

                Assert.Equal({"Magneto AD", "Brake assembly", "ELT battery", "Annual inspection"}, Rows(byAta))
                Assert.Equal({"Dome light", "Annual inspection", "Brake assembly", "Magneto AD", "ELT battery", "Fuel pump", "Cabin placards", "Oxygen bottle"}, Rows(byDays))
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Forecast_TheWindowEndsTheChosenDaysFromToday()
        Using work As New KeptWorkFile(), watcher As New ModalWatcher()
            Dim form As Main = StartWithAircraft(watcher)
            Try
                ' A 7-day window keeps only Annual inspection (5 days). Dome light at 3 days is
                ' left out as an on-condition item.
                Dim week As Form = ViewReport(form, watcher, Sub(rb As RB)
                                                                 rb.btnSelectAll.PerformClick()
                                                                 rb.numForecastDays.Value = 7
                                                             End Sub)
                ' A 90-day window keeps the items due in 5, 10, 15, 20 and 60 days, listed by
                ' description, and drops Cabin placards (100) and Oxygen bottle (200).
                Dim quarter As Form = ViewReport(form, watcher, Sub(rb As RB)
                                                                    rb.btnSelectAll.PerformClick()
                                                                    rb.numForecastDays.Value = 90
                                                                End Sub)

                Assert.Equal({"Annual inspection"}, Rows(week))
                ' The end date is today plus the chosen days, in short date form.
                Assert.Equal({"7", Now.AddDays(7).ToShortDateString}, {Param(week, "paramForecastDays"), Param(week, "paramEndDate")})
                Assert.Equal({"Annual inspection", "Brake assembly", "ELT battery", "Fuel pump", "Magneto AD"}, Rows(quarter))
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub OnCondition_ItemsShowNoDaysRemainingInTheStatusReport()
        Using work As New KeptWorkFile(), watcher As New ModalWatcher()
            Dim form As Main = StartWithAircraft(watcher)
            Try
                ' Dome light was given a date 3 days out, yet as an on-condition item the status
                ' report must show no days remaining and a text in place of a date.
                Dim status As Form = ViewReport(form, watcher, Sub(rb As RB)
                                                                   rb.comboReportStyle.SelectedIndex = 3
                                                                   rb.cbAirframe.Checked = True
                                                               End Sub)
                Dim dome As Global.ZalvoNia.ACComponent = RowItems(status).Single(Function(c) c.Desc = "Dome light")

                Assert.Equal(0.0, dome.DaysRemaining)
                Assert.Equal("On Condition", dome.ProjectedDate)
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    ' ---- Helpers ----

    ''' <summary>
    ''' Opens Report Builder from the toolbar, makes the choices, presses View and returns the
    ''' report form that opened (closed again), or Nothing when none opened.
    ''' </summary>
    Private Function ViewReport(ByVal form As Main, ByVal watcher As ModalWatcher, ByVal choose As Action(Of RB)) As Form
        ' This stays Nothing unless View opened a second form, which is how callers detect that no
        ' report was made.
        Dim report As Form = Nothing
        watcher.OnDialog = Sub(f As Form)
                               If TypeOf f Is RB Then
                                   Dim rb As RB = CType(f, RB)
                                   ' The choices and the two clicks go through watcher.Later on
                                   ' the open builder, not straight inside the handler.
                                   watcher.Later(rb, Sub()
                                                         choose(rb)
                                                         ' View opens the report, which the Else branch
                                                         ' captures. Cancel then closes the builder so the
                                                         ' toolbar click can return.
                                                         rb.btnView.PerformClick()
                                                         rb.btnCancel.PerformClick()
                                                     End Sub)
                               Else
                                   ' Any form other than the builder is the report. It is closed
                                   ' at once so the View click returns, but it stays readable for
                                   ' the checks.
                                   report = f
                                   f.Close()
                               End If
                           End Sub
        form.ReportBuilderAircraftDetailToolStripBtn.PerformClick()
        ' The closed dialog stays the default instance; a fresh one opens next time.
        Global.ZalvoNia.My.MyProject.Forms.ReportBuilder.Dispose()
        watcher.AssertNoFailures()
        Return report
    End Function

    Private Shared Sub SelectQuickDueRows(ByVal form As Main, ParamArray ByVal descriptions As String())
        ' The list is refreshed on its own page before any selection is made, so the rows match
        ' the current items.
        form.AircraftViewsTabCtl.SelectedTab = form.DueListAircraftViewTabPage
        form.btnDetailQuickDueRefresh.PerformClick()
        For Each row As ListViewItem In form.QuickDueListView.Items
            ' Each row is set, not just added: rows not named are deselected. Passing no
            ' descriptions clears the whole selection.
            row.Selected = descriptions.Contains(row.SubItems(1).Text)
        Next
    End Sub

    Private Shared Function ComponentIdOf(ByVal description As String) As Integer
        Dim c As New Global.ZalvoNia.ACComponent
        Dim items As New ArrayList
        ' This loads the selected aircraft's items sorted by description, ascending, into the
        ' ArrayList.
        c.LoadComponentsForReport(Main.m_nSelectedAircraftID, items, -1, Global.ZalvoNia.Defs.K_SORTBY_DESCRIPTION, Global.ZalvoNia.Defs.K_SORT_ORDER_ASCENDING)
        ' Single throws when no item, or more than one item, has this description, so the
        ' descriptions used here must be unique.
        Return items.Cast(Of Global.ZalvoNia.ACComponent)().Single(Function(i) i.Desc = description).ComponentID
    End Function

End Class

''' <summary>
''' The aircraft the report tests use, made and opened through the main window, and what a report
''' form hands to the viewer.
''' </summary>
Friend Module ReportAircraft

    ''' <summary>
    ''' The work database that opening an aircraft fills (Support.BackupRecords) and CustomRpt1
    ''' reads: a fixed file in the installed data folder.
    ''' </summary>
    Public ReadOnly WorkFile As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ZalvoNia\_ZalvoNiaTMP.bin")

    ''' <summary>
    ''' Starts the main window, makes N123RB
    ''' with the CreateAircraft wizard (1000 airframe hours at 2 a day, engine 500, prop 300),
    ''' opens it and adds its items as CreateItem does.
    ''' </summary>
    Public Function StartWithAircraft(ByVal watcher As ModalWatcher) As Main
        ' The wizard values become the report header figures the tests check, for example
        ' "1,000.0" airframe time and "500" engine 1 hours.
        Dim form As Main = Start(watcher)
        watcher.OnDialog = Sub(f As Form)
                               ' The creation wizard gets its fields filled and is confirmed. The
                               ' exclusive-use question that follows is answered Exclusive.
                               If TypeOf f Is Global.ZalvoNia.CreateAircraft Then
                                   Dim w = CType(f, Global.ZalvoNia.CreateAircraft)
                                   w.edAircraftRegNum.Text = "N123RB"
                                   w.edCreatedBy.Text = "Tester"
                                   w.edAirframeActHours.Text = "1000"
                                   w.edAirframeAvgHours.Text = "2"
                                   w.edEng1ActHours.Text = "500"
                                   w.edProp1ActHours.Text = "300"
                                   w.btnOK.PerformClick()
                               ElseIf TypeOf f Is Global.ZalvoNia.ExclusiveUseOption Then
                                   CType(f, Global.ZalvoNia.ExclusiveUseOption).btnExclusive.PerformClick()
                               End If
                           End Sub
        ' The aircraft is created first and then opened. Items can only be added once it is open,
        ' because AddItem uses the selected aircraft's ID.
        form.NewAircraftSelectToolStripBtn.PerformClick()
        form.OpenAircraftSelectToolStripBtn.PerformClick()
        ' The handler is cleared so later dialogs are not fed the wizard answers.
        watcher.OnDialog = Nothing
        Assert.Equal("N123RB", form.edTailNum.Text)

        ' The due days set here drive every expected list: Dome light 3, Annual 5, Brake 10,
        ' Magneto 15, ELT 20, Fuel pump 60, Cabin placards 100, Oxygen 200. Only Magneto AD is on
        ' engine 1.
        AddItem(Comp._Tabs.Airframe, "Brake assembly", _ItemType.Component, 10, "32-40")
        AddItem(Comp._Tabs.Airframe, "Annual inspection", _ItemType.Inspection, 5, "05-10")
        AddItem(Comp._Tabs.Airframe, "Cabin placards", _ItemType.Inspection, 100, "11-00")
        AddItem(Comp._Tabs.Airframe, "Dome light", _ItemType.Component, 3, "33-10", onCondition:=True)
        AddItem(Comp._Tabs.Airframe, "ELT battery", _ItemType.Component, 20, "25-60", flightStatus:=True)
        AddItem(Comp._Tabs.Airframe, "Fuel pump", _ItemType.Component, 60, "28-20")
        AddItem(Comp._Tabs.Airframe, "Oxygen bottle", _ItemType.Component, 200, "35-10")
        AddItem(Comp._Tabs.Engine1, "Magneto AD", _ItemType.AD, 15, "74-00")
        Return form
    End Function

    ''' <summary>
    ''' A date-tracked item due the given days from today: a component keeps its date as DueDate,
    ''' other types as ProjectedDate (CreateItem.SetUpdatedValues).
    ''' </summary>
    Private Sub AddItem(ByVal tab As Integer, ByVal description As String, ByVal itemType As Integer, ByVal dueInDays As Integer, ByVal ata As String,
                        Optional ByVal onCondition As Boolean = False, Optional ByVal flightStatus As Boolean = False)
        ' Each item is tracked by date only, so its due day alone decides whether it falls in a
        ' forecast window.
        Dim c As New Global.ZalvoNia.ACComponent
        c.AircraftID = Main.m_nSelectedAircraftID
        c.TabNumber = tab
        c.ItemIndex = 1
        c.Desc = description
        c.ItemType = itemType
        c.ATA = ata
        c.TrackBy = Global.ZalvoNia.ACComponent._TrackBy.DateOnly
        ' Components store the date as DueDate, every other type as ProjectedDate. Both are today
        ' plus the given days, in short date form.
        If itemType = Global.ZalvoNia._ItemType.Component Then
            c.DueDate = Now.AddDays(dueInDays).ToShortDateString
        Else
            c.ProjectedDate = Now.AddDays(dueInDays).ToShortDateString
        End If
        c.IsOnConditionItem = onCondition
        c.IsFlightStatusItem = flightStatus
        c.EnteredBy = "Tester"
        c.EnteredOn = Now
        ' AddComponent must report success. Otherwise the test stops here instead of failing later
        ' on a missing row.
        Assert.True(c.AddComponent(c, False))
    End Sub

    Public Function Viewer(ByVal report As Form) As Microsoft.Reporting.WinForms.ReportViewer
        ' Single makes this fail unless the report form holds exactly one viewer among its direct
        ' controls.
        Return report.Controls.OfType(Of Microsoft.Reporting.WinForms.ReportViewer)().Single()
    End Function

    Public Function Param(ByVal report As Form, ByVal name As String) As String
        ' This returns the named parameter's value. Single fails if the report has no parameter
        ' with that name.
        Return Viewer(report).LocalReport.GetParameters().Single(Function(p) p.Name = name).Value
    End Function

    ''' <summary>The items of a report's data source (the first unless told).</summary>
    Public Function RowItems(ByVal report As Form, Optional ByVal source As Integer = 0) As Global.ZalvoNia.ACComponent()
        ' The chosen data source must wrap a BindingSource of ACComponent items. They are returned
        ' in the order the report will show them.
        Return CType(Viewer(report).LocalReport.DataSources(source).Value, BindingSource).List.Cast(Of Global.ZalvoNia.ACComponent)().ToArray()
    End Function

    Public Function Rows(ByVal report As Form, Optional ByVal source As Integer = 0) As String()
        ' Only descriptions are returned, in data-source order, so comparing with an expected
        ' array checks both content and sort order.
        Return RowItems(report, source).Select(Function(c) c.Desc).ToArray()
    End Function

    ''' <summary>
    ''' Stops a program that this process started (found by its file name among this process's
    ''' children) and returns its command line.
    ''' </summary>
    Public Function StopStartedProgram(ByVal exeName As String) As String()
        ' Children are found through the Linux /proc tree by comparing each process's parent ID
        ' with this one.
        Dim me_ As Integer = Process.GetCurrentProcess().Id
        For Each dir As String In Directory.GetDirectories("/proc")
            Dim pid As Integer
            ' Only numeric directory names under /proc are processes; all other entries are
            ' skipped.
            If Not Integer.TryParse(Path.GetFileName(dir), pid) Then Continue For
            Try
                ' cmdline separates arguments with NUL characters. The trailing NUL is trimmed
                ' first so no empty last element is produced.
                Dim args As String() = File.ReadAllText(Path.Combine(dir, "cmdline")).TrimEnd(ChrW(0)).Split(ChrW(0))
                ' stat reads "pid (name) state ppid ...". Splitting after the last ")" copes with
                ' spaces in the name. For "42 (a b) S 7 ...", the rest trims to "S 7 ...", so
                ' field 1 is "7".
                Dim parent As String = File.ReadAllText(Path.Combine(dir, "stat")).Split(")"c).Last().Trim().Split(" "c)(1)
                ' Element 1 is checked because element 0 is the runtime that hosts the executable.
                If parent = me_.ToString() AndAlso args.Length > 1 AndAlso args(1).EndsWith(exeName) Then
                    ' The process is killed before its command line is returned, so a failing
                    ' assertion cannot leave it running.
                    Process.GetProcessById(pid).Kill()
                    Return args
                End If
            Catch ex As IOException
            End Try
        Next
        ' An empty array means no matching child was found. The caller's args(1) then fails.
        Return {}
    End Function

End Module

''' <summary>
''' Keeps the installed work database as it was: opening an aircraft refills that fixed file.
''' </summary>
Friend Class KeptWorkFile
    Implements IDisposable

    ''' <summary>
    ''' The bytes are read when the object is created, before StartWithAircraft overwrites the file,
    ''' or Nothing if the file did not exist.
    ''' </summary>
    Private ReadOnly m_saved As Byte() = If(File.Exists(WorkFile), File.ReadAllBytes(WorkFile), Nothing)

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The saved copy is written back over the file. When there was no file to begin with,
        ' nothing is written.
        If m_saved IsNot Nothing Then File.WriteAllBytes(WorkFile, m_saved)
    End Sub

End Class
