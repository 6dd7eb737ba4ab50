Imports System.IO
Imports System.Windows.Forms
Imports Xunit
Imports Main = ZalvoNia.ZalvoNia

''' <summary>
''' Jobs of the Tools, Utilities and Help menus: users and login, options, dropdown lists, skins,
''' window locations, my information, network path and connection, registration and the trial,
''' help, release notes and about.
''' </summary>
Public Class SettingsJobTests

    ''' <summary>
    ''' Runs a dialog's steps from its own message loop, so that the dialogs and messages they open
    ''' are answered too (the watcher's timer does not tick again while it runs a step).
    ''' </summary>
    Private Shared Sub Later(ByVal f As Form, ByVal steps As Action)
        ' BeginInvoke posts the steps to the dialog's message queue and returns at once, so the
        ' OnDialog handler finishes first. The steps then run inside the dialog's modal loop,
        ' where any dialog or message box they open can be shown and answered.
        f.BeginInvoke(steps)
    End Sub

    ''' <summary>The installed settings database, the one the start reads.</summary>
    Private Shared ReadOnly InstalledSettings As String = Path.Combine(InstallDir, "ZalvoNia.db")

    ''' <summary>
    ''' Starts the main window with the installed settings database replaced by the given one for
    ''' the start (restored afterwards), answering the Login dialog with each of the given name and
    ''' password pairs in turn.
    ''' </summary>
    Private Shared Function StartWithLogin(ByVal watcher As ModalWatcher, ByVal settings As String, ByVal ParamArray logins As String()) As Main
        ' The temporary copy lets the Finally block put the installed database back, even when
        ' Start throws.
        Dim saved As String = Path.GetTempFileName()
        File.Copy(InstalledSettings, saved, True)
        ' Names and passwords alternate in the queue, and each attempt dequeues two of them, so
        ' logins must come in pairs. For example, ("Admin", "wrong", "Admin", "admin") gives two
        ' attempts.
        Dim tries As New Queue(Of String)(logins)
        ' This handler acts only on the Login dialog and leaves every other dialog alone.
        watcher.OnDialog = Sub(f As Form)
                               If TypeOf f Is Global.ZalvoNia.Login Then
                                   Later(f, Sub()
                                                Dim login = CType(f, Global.ZalvoNia.Login)
                                                ' A refused pair leaves the dialog visible, so the
                                                ' loop tries the next pair. An accepted pair hides
                                                ' the dialog and ends the loop. The loop also ends
                                                ' when the queue is empty.
                                                Do While f.Visible AndAlso tries.Count > 0
                                                    login.edUserName.Text = tries.Dequeue()
                                                    login.edUserPassword.Text = tries.Dequeue()
                                                    login.btnOK.PerformClick()
                                                Loop
                                            End Sub)
                               End If
                           End Sub
        ' The copy is inside Try so that the restore in Finally runs even if the copy or the start
        ' fails.
        Try
            File.Copy(settings, InstalledSettings, True)
            Return Start(watcher)
        Finally
            ' The restore runs as soon as Start returns, so the test's own asserts run against the
            ' running window and not against the swapped file. OnDialog is cleared next, so later
            ' dialogs in the test are not treated as logins.
            File.Copy(saved, InstalledSettings, True)
            watcher.OnDialog = Nothing
        End Try
    End Function

    ''' <summary>Closes the window and puts back what a login start leaves in the shared fields.</summary>
    Private Shared Sub FinishLogin(ByVal form As Main)
        ' m_userAccessLevel and m_sUserName are shared fields, so they outlive the closed form.
        ' They are reset so that the next test starts with no one logged in.
        Finish(form)
        Main.m_userAccessLevel = Main.K_ACCESS_LEVEL.kUndefined
        Main.m_sUserName = ""
    End Sub

    ''' <summary>
    ''' A settings database of its own, made from the schema, with the given users added (name,
    ''' password, access level).
    ''' </summary>
    Private Shared Function SettingsWithUsers(ByVal securityOn As Boolean, ByVal ParamArray users As Object()()) As String
        ' Query binds its arguments to the "?" placeholders in order.
        Dim file As String = Path.Combine(NewData(), "ZalvoNia.db")
        ' The flag is stored as 1 or 0.
        Query(file, "UPDATE AppInfo SET SecurityEnabled=?", If(securityOn, 1, 0))
        For Each user As Object() In users
            ' Each user array binds to name, password and level in that order. Callers pass the
            ' level as an Integer through CInt.
            Query(file, "INSERT INTO UserAccess (UserName, UserPassword, UserAccessLevel) VALUES (?, ?, ?)", user)
        Next
        Return file
    End Function

    ''' <summary>File > New: creates an aircraft with no engines or props through the program's dialog.</summary>
    Private Shared Sub NewAircraft(ByVal form As Main, ByVal watcher As ModalWatcher, ByVal tail As String)
        ' The previous handler is kept and put back, because the handler below casts every dialog
        ' to CreateAircraft. It can stay set only while the New command runs.
        Dim previous As Action(Of Form) = watcher.OnDialog
        watcher.OnDialog = Sub(f As Form)
                               Dim c = CType(f, Global.ZalvoNia.CreateAircraft)
                               c.edAircraftRegNum.Text = tail
                               c.edCreatedBy.Text = "tester"
                               c.edAirframeActHours.Text = "100"
                               c.numEngineCount.Value = 0
                               c.numPropCount.Value = 0
                               c.btnOK.PerformClick()
                           End Sub
        ' PerformClick runs the menu handler synchronously. The modal CreateAircraft dialog is
        ' answered inside it, so the aircraft exists when this line returns.
        form.NewToolStripMenuItem.PerformClick()
        watcher.OnDialog = previous
    End Sub

    ''' <summary>
    ''' Opens the first aircraft of the list as the Open button does.
    ''' </summary>
    Private Shared Sub OpenFirstAircraft(ByVal form As Main)
        ' Item 0 must exist, so callers create an aircraft first.
        form.AllAircraftListView.Items(0).Selected = True
        form.OpenAircraftSelectToolStripBtn.PerformClick()
    End Sub

    ''' <summary>Closes the window and forgets the opened aircraft (the shared fields keep it).</summary>
    Private Shared Sub FinishAircraft(ByVal form As Main)
        ' The selected aircraft lives in shared fields, so it is cleared here to keep it from
        ' reaching later tests.
        Finish(form)
        Main.m_SelectedAircraft = Nothing
        Main.m_nSelectedAircraftID = 0
    End Sub

    ''' <summary>Clicks a page's node in the Options tree.</summary>
    Private Shared Sub Pick(ByVal options As Global.ZalvoNia.AppOptions, ByVal node As String)
        ' Nodes(0) is the root of the tree, and Nodes(node) finds its child by Name key. Setting
        ' SelectedNode shows that page the way a click does.
        options.SettingsTreeView.SelectedNode = options.SettingsTreeView.Nodes(0).Nodes(node)
    End Sub

    '---------------------------------------------------------------- jobs

    <Fact>
    Public Sub ManageUsers_AddEditDelete_AdminStaysFixed()
        ' shown gathers the user list as it reads after the add, and then the item count after the
        ' delete. The expected result is Admin, pilot1, 1.
        Dim shown As New List(Of String)
        Dim adminFixed As Boolean = False
        Using watcher As New ModalWatcher()
            Dim form As Main = Start(watcher)
            Try
                ' The path is kept so the test can read the settings database directly while the
                ' dialog is still open.
                Dim db As String = Main.m_SettingsDBPath
                ' AddUser is opened by btnAdd from inside ManageUsers. Both dialogs are handled
                ' here, and the type check tells them apart.
                watcher.OnDialog = Sub(f As Form)
                                       If TypeOf f Is Global.ZalvoNia.AddUser Then
                                           Dim a = CType(f, Global.ZalvoNia.AddUser)
                                           a.edUserName.Text = "pilot1"
                                           a.edUserPassword.Text = "secret"
                                           a.radioPilot.Checked = True
                                           a.btnOK.PerformClick()
                                       ElseIf TypeOf f Is Global.ZalvoNia.ManageUsers Then
                                           Dim m = CType(f, Global.ZalvoNia.ManageUsers)
                                           ' The steps run inside the ManageUsers loop, so the
                                           ' nested AddUser dialog and the delete confirmation are
                                           ' both answered.
                                           watcher.Later(f, Sub()
                                                                m.btnAdd.PerformClick()
                                                                shown.AddRange(m.lbUsers.Items.Cast(Of Object).Select(Function(u) m.lbUsers.GetItemText(u)))
                                                                ' Read right after the add. The test expects the
                                                                ' name box read-only and Delete disabled at this
                                                                ' point.
                                                                adminFixed = m.edUserName.ReadOnly AndAlso Not m.btnDelete.Enabled
                                                                ' Index 1 is pilot1, because the list reads Admin,
                                                                ' pilot1.
                                                                m.lbUsers.SelectedIndex = 1
                                                                ' The quote in the password checks that it is stored
                                                                ' literally. The assert below expects the View Only
                                                                ' level to be stored as 3 and the password to read
                                                                ' "o'ther".
                                                                m.edUserPassword.Text = "o'ther"
                                                                m.radioViewOnly.Checked = True
                                                                m.btnSave.PerformClick()
                                                                Assert.Equal("3 o'ther", Query(db, "SELECT UserAccessLevel || ' ' || UserPassword FROM UserAccess WHERE UserName='pilot1'").Rows(0)(0))
                                                                ' Yes is queued before Delete so that the
                                                                ' confirmation box raised by Delete is answered Yes.
                                                                watcher.Answers.Enqueue(DialogResult.Yes)
                                                                m.lbUsers.SelectedIndex = 1
                                                                m.btnDelete.PerformClick()
                                                                shown.Add(m.lbUsers.Items.Count.ToString())
                                                                ' Cancel only closes the dialog. Save and Delete
                                                                ' have already written to the database.
                                                                m.btnCancel.PerformClick()
                                                            End Sub)
                                       End If
                                   End Sub
                ' This returns only after ManageUsers is closed by the steps above.
                form.ManageUsersToolStripMenuItem.PerformClick()
                watcher.AssertNoFailures()
                Assert.Equal({"Admin", "pilot1", "1"}, shown)
                Assert.True(adminFixed)
                Assert.Contains("Information updated for pilot1", watcher.Messages)
                ' group_concat returns just "Admin" only when Admin is the one row left.
                Assert.Equal("Admin", Query(db, "SELECT group_concat(UserName) FROM UserAccess").Rows(0)(0))
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Two starts: the first turns security on through Options, and the second starts with that
    ''' database and has to log in.
    ''' </summary>
    <Fact>
    Public Sub Options_EnableSecurity_NextStartAsksForLoginAndRefusesAWrongOne()
        Dim settings As String
        Using watcher As New ModalWatcher()
            Dim form As Main = Start(watcher)
            Try
                ' The running instance's settings path is kept, so the second start can copy that
                ' same file over the installed one.
                settings = Main.m_SettingsDBPath
                watcher.OnDialog = Sub(f As Form)
                                       Later(f, Sub()
                                                    Dim o = CType(f, Global.ZalvoNia.AppOptions)
                                                    Pick(o, "NodeSecurity")
                                                    ' The Yes answers the confirmation raised by the
                                                    ' enable button.
                                                    watcher.Answers.Enqueue(DialogResult.Yes)
                                                    o.btnSecurityEnableSecurity.PerformClick()
                                                    ' Closing from inside the steps ends the Options
                                                    ' modal loop, so the PerformClick below returns.
                                                    o.Close()
                                                End Sub)
                                   End Sub
                form.OptionsToolStripMenuItem.PerformClick()
                Assert.Equal(True, Query(settings, "SELECT SecurityEnabled FROM AppInfo").Rows(0)(0))
            Finally
                Finish(form)
            End Try
        End Using

        Using watcher As New ModalWatcher()
            ' The first pair is wrong and the second is right, so the login loop makes two
            ' attempts.
            Dim form As Main = StartWithLogin(watcher, settings, "Admin", "wrong", "Admin", "admin")
            Try
                Assert.Contains("Invalid user name or password.  Please try again.", watcher.Messages)
                Assert.True(form.LoggedInUserToolStripMenuItem.Visible)
                Assert.Equal("Admin logged in as Administrator", form.LoggedInUserToolStripMenuItem.Text)
                ' Tools stays enabled for Administrator. Compare the Limited and View Only case,
                ' where it is disabled.
                Assert.True(form.ToolsToolStripMenuItem.Enabled)
            Finally
                FinishLogin(form)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' An aircraft is created and opened before Options is shown, so that the tab label change has
    ''' an open aircraft to apply to.
    ''' </summary>
    <Fact>
    Public Sub Options_AlertDaysExclusiveUseRefreshAndTabLabels()
        ' Both values are user settings that get saved, so they are restored in Finally.
        Dim alertDays As Integer = Global.ZalvoNia.My.MySettings.Default.AlertDays
        Dim refresh As Integer = Global.ZalvoNia.My.MySettings.Default.AircraftListRefreshInterval
        Using watcher As New ModalWatcher()
            Dim form As Main = Start(watcher)
            Try
                NewAircraft(form, watcher, "N100OP")
                watcher.OnDialog = Sub(f As Form)
                                       ' Opening the aircraft raises the exclusive-use question.
                                       ' Choosing exclusive use opens it for editing.
                                       If TypeOf f Is Global.ZalvoNia.ExclusiveUseOption Then
                                           CType(f, Global.ZalvoNia.ExclusiveUseOption).btnExclusive.PerformClick()
                                       ElseIf TypeOf f Is Global.ZalvoNia.AppOptions Then
                                           Later(f, Sub()
                                                        Dim o = CType(f, Global.ZalvoNia.AppOptions)
                                                        o.numAlertDays.Value = 21
                                                        o.btnAlertDaysSave.PerformClick()
                                                        Pick(o, "NodeExclusiveUse")
                                                        ' Exclusive use is checked in two places afterwards:
                                                        ' the AppInfo row and the ExclusiveUse setting.
                                                        o.btnExclusiveUseYes.PerformClick()
                                                        Pick(o, "NodeRefresh")
                                                        ' The interval is given in seconds. The assert below
                                                        ' expects the timer at 45 × 1000 = 45000
                                                        ' milliseconds.
                                                        o.numRefreshInterval.Value = 45
                                                        o.TabControl1.SelectedTab = o.ManageTabsPage
                                                        o.edAirframeLabel.Text = "Fuselage"
                                                        ' The "(none)" item is expected to be stored as the
                                                        ' text of Tab1Image.
                                                        o.comboAirframeImagePath.SelectedItem = "(none)"
                                                        ' Only Close is pressed on these pages. The asserts
                                                        ' show the refresh interval and tab values still
                                                        ' take effect.
                                                        o.Close()
                                                    End Sub)
                                       End If
                                   End Sub
                OpenFirstAircraft(form)
                form.OptionsToolStripMenuItem.PerformClick()
                Assert.Equal(21, Global.ZalvoNia.My.MySettings.Default.AlertDays)
                Assert.Equal(True, Query(Main.m_SettingsDBPath, "SELECT ExclusiveUse FROM AppInfo").Rows(0)(0))
                Assert.True(Global.ZalvoNia.My.MySettings.Default.ExclusiveUse)
                Assert.Equal(45000, form.RefreshTimer.Interval)
                Assert.Equal("Fuselage", form.DetailAirframeTabPage.Text)
                ' The label and image are read from the work database's Aircraft row. There is one
                ' aircraft, so Rows(0) is it.
                Assert.Equal("Fuselage (none)", Query(Main.m_WorkDBPath, "SELECT Tab1Text || ' ' || Tab1Image FROM Aircraft").Rows(0)(0))
            Finally
                Global.ZalvoNia.My.MySettings.Default.AlertDays = alertDays
                Global.ZalvoNia.My.MySettings.Default.AircraftListRefreshInterval = refresh
                Global.ZalvoNia.My.MySettings.Default.ExclusiveUse = False
                ' Save writes the restored values back, since user settings persist from run to
                ' run.
                Global.ZalvoNia.My.MySettings.Default.Save()
                ' FinishAircraft also clears the shared selected aircraft.
                FinishAircraft(form)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Once the menu item grants exclusive use, opening an aircraft must not ask the exclusive-use
    ''' question at all.
    ''' </summary>
    <Fact>
    Public Sub AlwaysGrantExclusiveUse_OpensTheAircraftForSavingWithoutAsking()
        ' asked turns True only if the ExclusiveUseOption dialog appears.
        Dim asked As Boolean = False
        Using watcher As New ModalWatcher()
            Dim form As Main = Start(watcher)
            Try
                NewAircraft(form, watcher, "N200EX")
                watcher.OnDialog = Sub(f As Form)
                                       If TypeOf f Is Global.ZalvoNia.ExclusiveUse Then
                                           Dim x = CType(f, Global.ZalvoNia.ExclusiveUse)
                                           x.radioYes.Checked = True
                                           x.btnOK.PerformClick()
                                       ElseIf TypeOf f Is Global.ZalvoNia.ExclusiveUseOption Then
                                           asked = True
                                           ' Setting DialogResult on a modal form closes it. If
                                           ' the question does appear, the test then fails on the
                                           ' assert rather than hanging.
                                           f.DialogResult = DialogResult.Cancel
                                       End If
                                   End Sub
                form.AlwaysGrantExclusiveUseToolStripMenuItem.PerformClick()
                OpenFirstAircraft(form)
                Assert.False(asked)
                ' An enabled Save button shows the aircraft was opened for editing.
                Assert.True(form.SaveAircraftDetailToolStripBtn.Enabled)
                Assert.True(Global.ZalvoNia.My.MySettings.Default.ExclusiveUse)
            Finally
                Global.ZalvoNia.My.MySettings.Default.ExclusiveUse = False
                Global.ZalvoNia.My.MySettings.Default.Save()
                FinishAircraft(form)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Eight lists, manufacturer and model for each of four tabs, are filled through their Add
    ''' dialogs. One engine manufacturer and one APU model are then deleted.
    ''' </summary>
    <Fact>
    Public Sub EditDropdownLists_AddAndDeleteNames_DetailCombosListThem()
        Dim lists As New List(Of String)
        Using watcher As New ModalWatcher()
            Dim form As Main = Start(watcher)
            Try
                ' The queue order matches the dialog order. Four manufacturer tabs come first,
                ' then four model tabs, then a second manufacturer for tab 0 ("Piper").
                Dim names As New Queue(Of String)({"Cessna", "Lycoming", "Hartzell", "Honeywell", "172S", "O-360", "HC-C2YK", "GTCP36", "Piper"})
                watcher.OnDialog = Sub(f As Form)
                                       If TypeOf f Is Global.ZalvoNia.AddManufacturer Then
                                           CType(f, Global.ZalvoNia.AddManufacturer).edManufacturerName.Text = names.Dequeue()
                                           CType(f, Global.ZalvoNia.AddManufacturer).btnOK.PerformClick()
                                       ElseIf TypeOf f Is Global.ZalvoNia.AddModel Then
                                           CType(f, Global.ZalvoNia.AddModel).edModelName.Text = names.Dequeue()
                                           CType(f, Global.ZalvoNia.AddModel).btnOK.PerformClick()
                                       ElseIf TypeOf f Is Global.ZalvoNia.ManageMfgModels Then
                                           Later(f, Sub()
                                                        Dim m = CType(f, Global.ZalvoNia.ManageMfgModels)
                                                        ' The selected tab decides which list btnMfgAddNew
                                                        ' adds to. Each AddManufacturer dialog takes the
                                                        ' next name from the queue.
                                                        For i As Integer = 0 To 3
                                                            m.MfgTabCtl.SelectedIndex = i
                                                            m.btnMfgAddNew.PerformClick()
                                                        Next
                                                        For i As Integer = 0 To 3
                                                            m.ModelTabCtl.SelectedIndex = i
                                                            m.btnModelAdd.PerformClick()
                                                        Next
                                                        m.MfgTabCtl.SelectedIndex = 0
                                                        ' The second name on tab 0 is why the first list is
                                                        ' expected to read "Cessna,Piper".
                                                        m.btnMfgAddNew.PerformClick()
                                                        ' The eight lists are read in the order of the
                                                        ' expected array below, manufacturers first and then
                                                        ' models.
                                                        For Each lv As ListView In {m.MfgAirframeListView, m.MfgEngineListView, m.MfgPropListView, m.MfgAPUListView, m.ModelAirframeListView, m.ModelEngineListView, m.ModelPropListView, m.ModelAPUListView}
                                                            lists.Add(String.Join(",", lv.Items.Cast(Of ListViewItem).Select(Function(it) it.Text)))
                                                        Next
                                                        ' delete the engine manufacturer and the APU model
                                                        m.MfgTabCtl.SelectedIndex = 1
                                                        m.MfgEngineListView.Items(0).Selected = True
                                                        ' One Yes is queued for each delete, for the
                                                        ' confirmation each one raises.
                                                        watcher.Answers.Enqueue(DialogResult.Yes)
                                                        m.btnMfgDelete.PerformClick()
                                                        m.ModelTabCtl.SelectedIndex = 3
                                                        m.ModelAPUListView.Items(0).Selected = True
                                                        watcher.Answers.Enqueue(DialogResult.Yes)
                                                        m.btnModelDelete.PerformClick()
                                                        ' Each of these lists held one item, so "0 0" means
                                                        ' both deletes removed their row.
                                                        lists.Add(m.MfgEngineListView.Items.Count & " " & m.ModelAPUListView.Items.Count)
                                                        m.btnClose.PerformClick()
                                                    End Sub)
                                       End If
                                   End Sub
                form.EditDropdownListsToolStripMenuItem.PerformClick()
                Assert.Equal({"Cessna,Piper", "Lycoming", "Hartzell", "Honeywell", "172S", "O-360", "HC-C2YK", "GTCP36", "0 0"}, lists)
                ' After the dialog closes, the main form's airframe combos list what was added.
                ' The model combo holds only the airframe model.
                Assert.Equal({"Cessna", "Piper"}, form.cbAirframeMfg.Items.Cast(Of String)())
                Assert.Equal({"172S"}, form.cbAirframeModel.Items.Cast(Of String)())
                ' The empty result means no engine manufacturer name is left in MfgItems.
                Assert.Equal("", Query(Main.m_SettingsDBPath, "SELECT group_concat(MfgEngineName, '') FROM MfgItems").Rows(0)(0))
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Only the skin is changed, so the start uses no data database.
    ''' </summary>
    <Fact>
    Public Sub SelectSkin_KeepsTheChoiceInLookAndFeel()
        Dim look As Integer = Global.ZalvoNia.My.MySettings.Default.LookAndFeel
        Using watcher As New ModalWatcher()
            Dim form As Main = Start(watcher, withDatabase:=False)
            Try
                ' The choice is stored as 6 in LookAndFeel and applied to the OsSkin1 style at the
                ' same time.
                form.tbOffice2007Black.PerformClick()
                Assert.Equal(6, Global.ZalvoNia.My.MySettings.Default.LookAndFeel)
                Assert.Equal(SkinSoft.OSSkin.SkinStyle.Office2007Black, form.OsSkin1.Style)
            Finally
                Global.ZalvoNia.My.MySettings.Default.LookAndFeel = look
                Global.ZalvoNia.My.MySettings.Default.Save()
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ResetWindowLocations_RemovesTheStoredPositions()
        Using watcher As New ModalWatcher()
            Dim form As Main = Start(watcher, withDatabase:=False)
            Try
                ' The start is expected to have stored window positions under this key already.
                Assert.NotNull(Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\ZalvoNiaWinPos"))
                ' Yes answers the confirmation asked before the reset.
                watcher.Answers.Enqueue(DialogResult.Yes)
                form.ResetWindowLocationsToolStripMenuItem.PerformClick()
                Assert.Contains("Default window locations have been reset.", watcher.Messages)
                Assert.Null(Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\ZalvoNiaWinPos"))
                ' Again, with no positions stored.
                watcher.Answers.Enqueue(DialogResult.Yes)
                ' With the key already gone, the reset still reports success, so the message count
                ' reaches 2.
                form.ResetWindowLocationsToolStripMenuItem.PerformClick()
                Assert.Equal(2, watcher.Messages.Where(Function(m) m = "Default window locations have been reset.").Count())
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub MyInformation_OKKeepsTheFields()
        Dim company As String = Global.ZalvoNia.My.MySettings.Default.MyCompany
        ' seen records the company box after each showing. Empty means the first showing.
        Dim seen As String = ""
        Using watcher As New ModalWatcher()
            Dim form As Main = Start(watcher, withDatabase:=False)
            Try
                watcher.OnDialog = Sub(f As Form)
                                       Dim i = CType(f, Global.ZalvoNia.MyInfo)
                                       If seen = "" Then
                                           i.edCompanyName.Text = "Acme Aviation"
                                           i.btnOK.PerformClick()
                                       Else
                                           i.btnCancel.PerformClick()
                                       End If
                                       ' Read after the button. On the second showing the box
                                       ' already holds the value kept by the first OK, so Cancel
                                       ' still reads "Acme Aviation".
                                       seen &= i.edCompanyName.Text & ";"
                                   End Sub
                form.MyInformationToolStripMenuItem.PerformClick()
                form.MyInformationToolStripMenuItem.PerformClick()
                Assert.Equal("Acme Aviation;Acme Aviation;", seen)
            Finally
                ' Restored and saved, because OK wrote the company into the user settings.
                Global.ZalvoNia.My.MySettings.Default.MyCompany = company
                Global.ZalvoNia.My.MySettings.Default.Save()
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub SetNetworkPath_OpensAMappedPath_ConnectionIndicatorShowsItsMessage()
        Using watcher As New ModalWatcher()
            Dim form As Main = Start(watcher, withDatabase:=False)
            Try
                ' The file lies in a fresh data folder and does not have to be on a network drive.
                Dim data As String = Path.Combine(NewData(), "ZalvoNiaData.mdb")
                watcher.OnDialog = Sub(f As Form)
                                       ' Browse opens a file chooser, which the else branch
                                       ' answers with ChooseFile. OK then applies the chosen path.
                                       If TypeOf f Is Global.ZalvoNia.NetworkPath Then
                                           Later(f, Sub()
                                                        CType(f, Global.ZalvoNia.NetworkPath).btnBrowse.PerformClick()
                                                        CType(f, Global.ZalvoNia.NetworkPath).btnOK.PerformClick()
                                                    End Sub)
                                       Else
                                           ChooseFile(f, data)
                                       End If
                                   End Sub
                ' Queued before the click, because the question comes while the menu handler runs.
                watcher.Answers.Enqueue(DialogResult.No) ' not the default database
                form.SetNetworkPathToolStripMenuItem.PerformClick()
                Assert.Equal(data, Main.m_PrimaryDBPath)
                Assert.True(form.PanelDBOpen.Visible)
                ' The indicator stays only for a file on a network drive.
                Assert.Equal(New DriveInfo(data).DriveType = DriveType.Network, form.NetworkConnectionToolStripMenuItem.Visible)

                ' The count before the click lets Single check for exactly one new message.
                Dim before As Integer = watcher.Messages.Count
                form.NetworkConnectionToolStripMenuItem.PerformClick()
                ' The test expects this text for the chosen file, on whatever drive it lies.
                Assert.StartsWith("No network connection found for drive ", watcher.Messages.Skip(before).Single())
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' First the licence tool is found and closed. Then it is moved away, and the same menu item
    ''' must report the missing path.
    ''' </summary>
    <Fact>
    Public Sub RegisterThisProduct_StartsTheLicenceTool_OrSaysItIsMissing()
        Using watcher As New ModalWatcher()
            Dim form As Main = Start(watcher, withDatabase:=False)
            ' The tool is looked for in the application's own directory.
            Dim tool As String = Path.Combine(Global.ZalvoNia.My.MyProject.Application.Info.DirectoryPath, "ZalvoNiaTool.exe")
            Try
                form.RegisterThisProductToolStripMenuItem.PerformClick()
                ' FindWindow waits up to 30 seconds and gives "" when no window is found.
                Dim window As String = FindWindow("ZalvoNiaTool", 30000)
                Assert.NotEqual("", window)
                PressKey(window, "Escape")
                ' Escape closes the tool, and its process must exit within 30 seconds.
                Assert.True(form._RegistrationProcess.WaitForExit(30000))
                Assert.Empty(watcher.Messages)

                ' With the file renamed, the second click finds no tool. The message must name its
                ' full path in brackets.
                File.Move(tool, tool & ".away")
                form.RegisterThisProductToolStripMenuItem.PerformClick()
                Assert.StartsWith("Registration app not found [" & tool & "]", watcher.Messages.Single())
            Finally
                ' The file is moved back and any leftover tool process is killed, so later tests
                ' find the tool in place.
                If File.Exists(tool & ".away") Then File.Move(tool & ".away", tool)
                If form._RegistrationProcess IsNot Nothing AndAlso Not form._RegistrationProcess.HasExited Then form._RegistrationProcess.Kill()
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub HelpAndReleaseNotes_MissingFiles_ShowTheirMessages_AboutShows()
        Dim about As String = ""
        Using watcher As New ModalWatcher()
            Dim form As Main = Start(watcher, withDatabase:=False)
            Try
                ' Only About opens a dialog. Help and release notes show messages when their files
                ' are missing.
                watcher.OnDialog = Sub(f As Form)
                                       about = f.Text
                                       CType(f, Global.ZalvoNia.AboutZalvonia).OKButton.PerformClick()
                                   End Sub
                form.HelpContentsToolStripMenuItem.PerformClick()
                form.ReleaseNotesToolStripMenuItem.PerformClick()
                form.AboutToolStripMenuItem.PerformClick()
                ' The messages arrive in click order.
                Assert.Equal({"Help file ZalvoNia.chm not found.", "Release notes file: ReleaseNotes.pdf not found."}, watcher.Messages)
                Assert.StartsWith("About ", about)
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    '---------------------------------------------------------------- rules

    <Fact>
    Public Sub ValidateUser_WrongPasswordRefused_CaseIgnoredAsTheDatabaseComparesText()
        Using watcher As New ModalWatcher()
            Dim form As Main = Start(watcher, withDatabase:=False)
            Try
                ' ManageUsers is created but never shown. ValidateUser is called directly against
                ' the settings of the started window.
                Dim users As New Global.ZalvoNia.ManageUsers
                Dim level As Global.ZalvoNia.ManageUsers.K_ACCESS_LEVEL
                Assert.False(users.ValidateUser("Admin", "wrong", level))
                Assert.False(users.ValidateUser("nobody", "admin", level))
                ' The check ignores case: "ADMIN" with "Admin" is accepted, and UserName gives
                ' back the stored spelling, "Admin".
                Assert.True(users.ValidateUser("ADMIN", "Admin", level))
                Assert.Equal("Admin", users.UserName)
                ' The level comes back through the ByRef argument.
                Assert.Equal(Global.ZalvoNia.ManageUsers.K_ACCESS_LEVEL.admin, level)
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Each user gets a fresh start from the same settings file. Both users lose Tools, Utilities
    ''' and New, and only the Limited user keeps Save.
    ''' </summary>
    <Fact>
    Public Sub Login_LimitedAndViewOnlyUsers_LoseToolsUtilitiesNewAndSave()
        ' One settings file with security on serves both cases. Levels are passed as Integers.
        Dim settings As String = SettingsWithUsers(True, {"pilot", "p1", CInt(Main.K_ACCESS_LEVEL.pilotLevel)}, {"viewer", "v1", CInt(Main.K_ACCESS_LEVEL.viewOnly)})
        ' Name and Pwd are the login. Level is the text expected in the menu. Save is the expected
        ' state of the Save button.
        For Each c In {New With {.Name = "pilot", .Pwd = "p1", .Level = "Limited", .Save = True},
                       New With {.Name = "viewer", .Pwd = "v1", .Level = "View Only", .Save = False}}
            Using watcher As New ModalWatcher()
                ' Only one pair is given, so the login must succeed on the first try.
                Dim form As Main = StartWithLogin(watcher, settings, c.Name, c.Pwd)
                Try
                    Assert.Equal(c.Name & " logged in as " & c.Level, form.LoggedInUserToolStripMenuItem.Text)
                    Assert.False(form.ToolsToolStripMenuItem.Enabled)
                    Assert.False(form.UtilitiesToolStripMenuItem.Enabled)
                    Assert.False(form.NewToolStripMenuItem.Enabled)
                    Assert.Equal(c.Save, form.SaveAircraftDetailToolStripBtn.Enabled)
                Finally
                    FinishLogin(form)
                End Try
            End Using
        Next
    End Sub

    <Fact>
    Public Sub Login_Cancel_EndsTheProgram()
        ' The registry is cleared first, and the run then expects the ZalvoNia Trial window before
        ' the Login window.
        ClearRegistry()
        ' The database is saved and restored here by hand, because the program runs as its own
        ' process and not through Start.
        Dim saved As String = Path.GetTempFileName()
        File.Copy(InstalledSettings, saved, True)
        Try
            File.Copy(SettingsWithUsers(True), InstalledSettings, True)
            Dim p As Process = StartProgram(Path.Combine(BinDir, "ZalvoNia2.exe"), "")
            ' The trial window may take up to 60 seconds to appear. Return dismisses it.
            PressKey(FindWindow("ZalvoNia Trial", 60000), "Return")
            Dim login As String = FindWindow("ZalvoNia Login", 30000)
            Assert.NotEqual("", login)
            ' Escape cancels the login. The process must then exit within 30 seconds with exit
            ' code 0.
            PressKey(login, "Escape")
            Assert.True(p.WaitForExit(30000))
            Assert.Equal(0, p.ExitCode)
        Finally
            File.Copy(saved, InstalledSettings, True)
        End Try
    End Sub

    <Fact>
    Public Sub ExpiredTrial_StopsAtTheDemoDialog()
        ClearRegistry()
        ' The value ends in the date 31 days before today, in yyyyMMdd form. With it set, the run
        ' must show Trial Expired after the trial window.
        SetMachineValue("Software\Policies\Maintr", "SystemSID", "S-1-5-1-" & Date.Today.AddDays(-31).ToString("yyyyMMdd"))
        Dim p As Process = StartProgram(Path.Combine(BinDir, "ZalvoNia2.exe"), "")
        Try
            Dim demo As String = FindWindow("ZalvoNia Trial", 60000)
            Assert.NotEqual("", demo)
            PressKey(demo, "Return")
            Dim expired As String = FindWindow("Trial Expired", 30000)
            Assert.NotEqual("", expired)
            PressKey(expired, "Return")
            ' After Trial Expired is dismissed, the program must still be running two seconds
            ' later, with the same trial window found again.
            Assert.False(p.WaitForExit(2000))
            Assert.Equal(demo, FindWindow("ZalvoNia Trial", 1000))
        Finally
            ' The program does not exit by itself in this case, so it is killed.
            If Not p.HasExited Then p.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub SetNetworkPath_UncPathRefused()
        ' The stored path is saved first and restored in Finally.
        Dim path As String = Global.ZalvoNia.My.MySettings.Default.DatabasePath
        Using watcher As New ModalWatcher()
            Dim form As Main = Start(watcher, withDatabase:=False)
            Try
                ' The handler presses OK without typing anything. The UNC value is put into
                ' DatabasePath just before the menu is clicked.
                watcher.OnDialog = Sub(f As Form) CType(f, Global.ZalvoNia.NetworkPath).btnOK.PerformClick()
                Global.ZalvoNia.My.MySettings.Default.DatabasePath = "\\server\share\ZalvoNiaData.mdb"
                form.SetNetworkPathToolStripMenuItem.PerformClick()
                Assert.StartsWith("The network path must be MAPPED.", watcher.Messages.Single())
                ' After the refusal, the window still shows that no database is selected.
                Assert.True(form.PanelNoDBSelected.Visible)
            Finally
                Global.ZalvoNia.My.MySettings.Default.DatabasePath = path
                Global.ZalvoNia.My.MySettings.Default.Save()
                Finish(form)
            End Try
        End Using
    End Sub

End Class
