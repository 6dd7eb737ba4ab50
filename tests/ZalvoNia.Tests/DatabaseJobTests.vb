Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms
Imports Xunit
Imports Main = ZalvoNia.ZalvoNia

''' <summary>
''' The aircraft list against real files: list, new, open, delete, unlock all, save, compact, and
''' the rules of opening a database and an aircraft.
''' </summary>
Public Class DatabaseJobTests

    ''' <summary>
    ''' With no where clause this locks every aircraft under another machine's name at session 4242;
    ''' callers may append further assignments and a where clause to narrow it.
    ''' </summary>
    Private Const K_OTHER_LOCK As String = "update Aircraft set RecLocked=1, LockedBy='OTHERPC\pilot', LockedAt=4242"

    ''' <summary>File > New: fills the CreateAircraft wizard and presses OK (Cancel if it stays open).</summary>
    Private Shared Sub NewAircraft(ByVal form As Main, ByVal watcher As ModalWatcher, ByVal tail As String)
        ' The caller's handler is kept and restored after the click, so one wizard does not
        ' replace it for good.
        Dim previous As Action(Of Form) = watcher.OnDialog
        watcher.OnDialog = Sub(f As Form)
                               Dim wiz As Global.ZalvoNia.CreateAircraft = CType(f, Global.ZalvoNia.CreateAircraft)
                               wiz.edAircraftRegNum.Text = tail
                               wiz.edCreatedBy.Text = "Tester"
                               ' 1234.5 airframe hours shows as 1,234.50 in the list and 1,234.5
                               ' in the detail page.
                               wiz.edAirframeActHours.Text = "1234.5"
                               wiz.edEng1ActHours.Text = "100"
                               wiz.edProp1ActHours.Text = "50"
                               ' Later, so the watcher can answer the message boxes of OK.
                               wiz.BeginInvoke(New Action(Sub()
                                                              wiz.btnOK.PerformClick()
                                                              ' If OK's checks keep the wizard open, as for a
                                                              ' duplicate tail, Cancel closes it so the menu click
                                                              ' returns.
                                                              If wiz.Visible Then wiz.btnCancel.PerformClick()
                                                          End Sub))
                           End Sub
        ' Blocks until the wizard closes; the handler above fills it meanwhile.
        form.NewToolStripMenuItem.PerformClick()
        watcher.OnDialog = previous
    End Sub

    Private Shared Function Row(ByVal form As Main, ByVal tail As String) As ListViewItem
        ' Returns Nothing when no row has the tail, so callers that use the result at once then
        ' throw.
        Return form.AllAircraftListView.Items.Cast(Of ListViewItem)().FirstOrDefault(Function(i) i.SubItems(2).Text = tail)
    End Function

    Private Shared Function Cells(ByVal item As ListViewItem) As String()
        Return item.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text).ToArray()
    End Function

    ''' <summary>
    ''' Selects the aircraft in the list and presses the toolbar's Open, choosing Exclusive if
    ''' ExclusiveUseOption asks (returns whether it did); then the focus goes into the detail page,
    ''' as the user's first click does.
    ''' </summary>
    Private Shared Function OpenAircraft(ByVal form As Main, ByVal watcher As ModalWatcher, ByVal tail As String) As Boolean
        Dim asked As Boolean = False
        Dim previous As Action(Of Form) = watcher.OnDialog
        ' Any dialog during the open is taken as ExclusiveUseOption; asked records that the
        ' question came.
        watcher.OnDialog = Sub(f As Form)
                               asked = True
                               CType(f, Global.ZalvoNia.ExclusiveUseOption).btnExclusive.PerformClick()
                           End Sub
        Row(form, tail).Selected = True
        form.OpenAircraftSelectToolStripBtn.PerformClick()
        watcher.OnDialog = previous
        ' Activating the form and focusing a detail field, then running DoEvents, lets the focus
        ' events the program reacts to run before the test goes on.
        form.Activate()
        form.edAirframeSerialNum.Focus()
        Application.DoEvents()
        Return asked
    End Function

    Private Shared Function PrimaryAircraft() As DataRow
        ' Rows(0) is the first aircraft row; the tests using it hold one aircraft, or read the one
        ' they mean first.
        Return Query(Main.m_PrimaryDBPath, "select ID, TailNum, CustName, RecLocked, LockedAt, Deleted from Aircraft").Rows(0)
    End Function

    ' ---- jobs ----

    <Fact>
    Public Sub NewAircraft_WizardOK_AddsItToPrimaryAndTheListSelectsIt()
        Using watcher As New ModalWatcher()
            Dim form As Main = Start(watcher)
            Try
                NewAircraft(form, watcher, "N123AB")

                ' Cells: row number, empty Locked mark, tail, a single space for no customer,
                ' hours with thousands separator and two decimals, no last flight, no notes.
                Assert.Equal({"001", "", "N123AB", " ", "1,234.50", "", ""}, Cells(Row(form, "N123AB")))
                Assert.True(Row(form, "N123AB").Selected)
                ' Both sides go through CLng so the comparison does not depend on the two values'
                ' types.
                Assert.Equal(CLng(Main.m_nSelectedAircraftID), CLng(PrimaryAircraft()("ID")))
                Assert.Equal("Aircraft record added", form.AppToolStripStatus.Text)
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub OpenAircraft_ExclusiveUse_LocksItCopiesItToWorkAndFillsTheDetail()
        Using watcher As New ModalWatcher()
            Dim form As Main = Start(watcher)
            Try
                NewAircraft(form, watcher, "N123AB")
                ' Assumes the first aircraft in the new database got ID 1, and gives it one
                ' component.
                Query(Main.m_PrimaryDBPath, "insert into Components (AircraftID, TabNumber, ItemIndex, Description, EnteredOn) values (1, 1, 1, '', '1/2/2024')")
                ' With ExclusiveUse False, opening asks the ExclusiveUseOption question; the
                ' shared setting is put back to True in Finally.
                Global.ZalvoNia.My.MySettings.Default.ExclusiveUse = False
                ' True means the question was asked and Exclusive was chosen.
                Assert.True(OpenAircraft(form, watcher, "N123AB"))
                Assert.Same(form.DetailTabPage, form.ZalvoNiaMainTabCtl.SelectedTab)
                Assert.Equal("N123AB", form.edTailNum.Text)
                Assert.Equal("1,234.5", form.edAirframeTotalHours.Text)
                Assert.True(form.SaveAircraftDetailToolStripBtn.Enabled)
                Assert.True(CBool(PrimaryAircraft()("RecLocked")))
                ' LockedAt holds this session's time, so the lock can be told apart from another
                ' session's.
                Assert.Equal(Main.MySessionTime, CLng(PrimaryAircraft()("LockedAt")))
                ' The open copies the aircraft and its component into the work database.
                Assert.Equal("N123AB", Query(Main.m_WorkDBPath, "select TailNum from Aircraft").Rows(0)(0))
                Assert.Equal(1L, Query(Main.m_WorkDBPath, "select count(*) from Components where AircraftID=1").Rows(0)(0))
            Finally
                Global.ZalvoNia.My.MySettings.Default.ExclusiveUse = True
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub SaveAndClose_WritesTheEditsBackToPrimaryUnlocksAndListsThem()
        Using watcher As New ModalWatcher()
            Dim form As Main = Start(watcher)
            Try
                NewAircraft(form, watcher, "N123AB")
                OpenAircraft(form, watcher, "N123AB")
                form.edCustomerName.Text = "Jane Pilot"
                form.dtLastFlight.Value = New Date(2024, 3, 15)
                ' Save + Close writes the work copy back, releases the lock and removes the detail
                ' page.
                form.SaveCloseAircraftDetailToolStripBtn.PerformClick()

                Assert.False(form.ZalvoNiaMainTabCtl.TabPages.Contains(form.DetailTabPage))
                Assert.Equal("Jane Pilot", PrimaryAircraft()("CustName"))
                Assert.False(CBool(PrimaryAircraft()("RecLocked")))
                ' The last-flight cell uses the short date format, so the expected text is built
                ' the same way.
                Assert.Equal({"001", "", "N123AB", "Jane Pilot", "1,234.50", New Date(2024, 3, 15).ToShortDateString(), ""}, Cells(Row(form, "N123AB")))
                ' Messages past the first two would be unexpected boxes raised by the save.
                Assert.Empty(watcher.Messages.Skip(2))
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub DeleteAircraft_FromToolbar_FlagsItDeletedAndTheListDropsIt()
        Using watcher As New ModalWatcher()
            Dim form As Main = Start(watcher)
            Try
                NewAircraft(form, watcher, "N123AB")
                Query(Main.m_PrimaryDBPath, "insert into Components (AircraftID, TabNumber, ItemIndex, Description, EnteredOn) values (1, 1, 1, '', '1/2/2024')")
                ' Answers the delete confirmation; NewAircraft left the new row selected, so the
                ' toolbar acts on it.
                watcher.Answers.Enqueue(DialogResult.Yes)
                form.DeleteAircraftSelectToolStripBtn.PerformClick()

                Assert.Equal("Delete aircraft record for [ N123AB ]?", watcher.Messages.Last())
                Assert.Equal(0, form.AllAircraftListView.Items.Count)
                ' The row is flagged Deleted, not removed, and its component is flagged too.
                Assert.True(CBool(PrimaryAircraft()("Deleted")))
                Assert.True(CBool(Query(Main.m_PrimaryDBPath, "select Deleted from Components").Rows(0)(0)))
                Assert.Equal("Aircraft record deleted", form.AppToolStripStatus.Text)
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub UnlockSystem_TypingUnlock_ClearsEveryLockAndTheListShowsIt()
        Using watcher As New ModalWatcher()
            Dim form As Main = Start(watcher)
            Try
                NewAircraft(form, watcher, "N123AB")
                Query(Main.m_PrimaryDBPath, K_OTHER_LOCK)
                watcher.OnDialog = Sub(f As Form)
                                       Dim dlg As Global.ZalvoNia.SuperUnlock = CType(f, Global.ZalvoNia.SuperUnlock)
                                       dlg.edCode.Text = "Unlock"
                                       ' Deferring OK lets the watcher take the message box OK
                                       ' raises.
                                       dlg.BeginInvoke(New Action(AddressOf dlg.btnOK.PerformClick)) ' its message box needs the watcher
                                   End Sub
                form.UnlockSystemToolStripMenuItem.PerformClick()

                Assert.Equal("Database has been unlocked.", watcher.Messages.Last())
                Assert.False(CBool(PrimaryAircraft()("RecLocked")))
                ' After the unlock and relisting, column 1 no longer shows the check mark.
                Assert.Equal("", Row(form, "N123AB").SubItems(1).Text)
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub CompactDatabase_FromToolsMenu_KeepsABackupAndCompacts()
        Using watcher As New ModalWatcher()
            Dim form As Main = Start(watcher)
            Try
                NewAircraft(form, watcher, "N123AB")
                ' The file's Unix permissions are read before the compact so they can be checked
                ' afterwards.
                Dim mode As Mono.Unix.FileAccessPermissions = New Mono.Unix.UnixFileInfo(Main.m_PrimaryDBPath).FileAccessPermissions
                ' Answers are used in order: OK for the first box the compact shows, Yes for the
                ' second.
                watcher.Answers.Enqueue(DialogResult.OK)
                watcher.Answers.Enqueue(DialogResult.Yes)
                form.CompactDatabaseToolStripMenuItem.PerformClick()

                Assert.Equal("Database compact has completed.", watcher.Messages.Last())
                Assert.Equal(mode, New Mono.Unix.UnixFileInfo(Main.m_PrimaryDBPath).FileAccessPermissions) ' install.sh's a+rw kept
                ' The .bak copy is kept while the .tmp file is gone, and the aircraft is still in
                ' the compacted file.
                Assert.True(File.Exists(Main.m_PrimaryDBPath & ".bak"))
                Assert.False(File.Exists(Main.m_PrimaryDBPath & ".tmp"))
                Assert.Equal("N123AB", PrimaryAircraft()("TailNum"))
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub RefreshList_ShowsLockTailCustomerHoursLastFlightAndNotes()
        Using watcher As New ModalWatcher()
            Dim form As Main = Start(watcher)
            Try
                NewAircraft(form, watcher, "N123AB")
                NewAircraft(form, watcher, "G-ABCD")
                form.AllAircraftListView.Focus()
                Application.DoEvents()
                ' The appended assignments and where clause put the other machine's lock, a
                ' customer and notes on G-ABCD only.
                Query(Main.m_PrimaryDBPath, K_OTHER_LOCK & ", CustName='Jane Pilot', AirframeNotes='Annual due' where TailNum='G-ABCD'")
                ' F5 in the list, as the program's message loop hands the key down to it.
                Dim key As Message = Message.Create(form.AllAircraftListView.Handle, &H100, New IntPtr(Keys.F5), IntPtr.Zero)
                ' &H100 is the Windows key-down message and the key code goes in wParam, so the
                ' list sees F5 as if typed.
                form.AllAircraftListView.PreProcessMessage(key)

                ' Row numbers follow list order: G-ABCD now comes first as 001 and N123AB second
                ' as 002.
                Assert.Equal({"002", "", "N123AB", " ", "1,234.50", "", ""}, Cells(Row(form, "N123AB")))
                Assert.Equal({"001", "√", "G-ABCD", "Jane Pilot", "1,234.50", "", "Annual due"}, Cells(Row(form, "G-ABCD")))
                ' A lock held by another session shows its check mark in red.
                Assert.Equal(Color.Red, Row(form, "G-ABCD").SubItems(1).ForeColor)
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    ' ---- rules the jobs rest on ----

    <Fact>
    Public Sub OpenDatabase_FileWithoutDBInfo_IsRefused()
        Using watcher As New ModalWatcher()
            ' Starts with no database, so the refused file leaves the program unconnected with the
            ' no-database panel shown.
            Dim form As Main = Start(watcher, withDatabase:=False)
            Try
                Dim other As String = Path.Combine(NewTempDir(), "Other.mdb")
                ' Query creates Other.mdb with an Aircraft table but no DBInfo table.
                Query(other, "create table Aircraft (ID integer)")
                OpenDatabase(form, watcher, other)

                Assert.Contains("is not a valid ZalvoNia database.", watcher.Messages.Last())
                Assert.False(Main.m_bConnectedToDB)
                Assert.True(form.PanelNoDBSelected.Visible)
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub OpenDatabase_MissingFile_SaysNotFoundAndCreatesNothing()
        Using watcher As New ModalWatcher()
            Dim form As Main = Start(watcher)
            Try
                Dim missing As String = Path.Combine(NewTempDir(), "Missing.mdb")
                watcher.OnDialog = Sub(f As Form)
                                       CType(f, Global.ZalvoNia.NetworkPath).DatabasePath = missing
                                       CType(f, Global.ZalvoNia.NetworkPath).btnOK.PerformClick()
                                   End Sub
                form.SetNetworkPathToolStripMenuItem.PerformClick()

                Assert.Contains("Selected database file - " & missing & " - not found and will be removed from the list.", watcher.Messages)
                ' The missing file is reported and dropped from the list, and no new database is
                ' made in its place.
                Assert.False(File.Exists(missing))
                Assert.False(Main.m_bConnectedToDB)
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub OpenDatabase_OlderFileWithoutLockColumns_GainsThemAndListsItsAircraft()
        Using watcher As New ModalWatcher()
            Dim form As Main = Start(watcher, withDatabase:=False)
            Try
                Dim older As String = Path.Combine(NewData(), "ZalvoNiaData.mdb")
                Query(older, "insert into Aircraft (TailNum, LastUpdatedOn, LastFlightDate) values ('N1', '1/2/2024', '1/1/0001')")
                ' Dropping the three lock columns from both tables makes the file look like an
                ' older database.
                For Each table As String In {"Aircraft", "Components"}
                    For Each column As String In {"RecLocked", "LockedBy", "LockedAt"}
                        Query(older, "alter table " & table & " drop column " & column)
                    Next
                Next
                OpenDatabase(form, watcher, older)

                Assert.True(Main.m_bConnectedToDB)
                ' Selecting the three columns succeeds only if opening added them back to each
                ' table.
                Assert.Equal(3, Query(older, "select RecLocked, LockedBy, LockedAt from Aircraft").Columns.Count)
                Assert.Equal(3, Query(older, "select RecLocked, LockedBy, LockedAt from Components").Columns.Count)
                Assert.Equal("Locked", form.AllAircraftListView.Columns(1).Text)
                ' Only the first three cells are checked: row number, empty lock mark and tail.
                Assert.Equal({"001", "", "N1"}, Cells(Row(form, "N1")).Take(3))
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub NewAircraft_TailThatExistsWithOrWithoutN_IsRefused()
        Using watcher As New ModalWatcher()
            Dim form As Main = Start(watcher)
            Try
                NewAircraft(form, watcher, "N123AB")
                ' 123ab differs from N123AB only by the leading N and by case, and is still
                ' refused.
                NewAircraft(form, watcher, "123ab")

                ' The message shows the tail as typed, not as stored.
                Assert.Equal("Entered registration number [123ab] already exists.", watcher.Messages.Last())
                Assert.Equal(1, form.AllAircraftListView.Items.Count)
                ' Still one row in the file, so the refused wizard wrote nothing.
                Assert.Equal(1, Query(Main.m_PrimaryDBPath, "select ID from Aircraft").Rows.Count)
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub OpenAircraft_LockedByAnotherSession_OpensReadOnlyAndKeepsTheirLock()
        Using watcher As New ModalWatcher()
            Dim form As Main = Start(watcher)
            Try
                NewAircraft(form, watcher, "N123AB")
                Query(Main.m_PrimaryDBPath, K_OTHER_LOCK)
                ' Answers the "being used" message; no exclusive-use question comes, so
                ' OpenAircraft returns False.
                watcher.Answers.Enqueue(DialogResult.Yes)
                Assert.False(OpenAircraft(form, watcher, "N123AB"))

                Assert.StartsWith("Aircraft record being used by [ OTHERPC\pilot ].", watcher.Messages.Last())
                Assert.Same(form.DetailTabPage, form.ZalvoNiaMainTabCtl.SelectedTab)
                ' Read-only: both save buttons are disabled.
                Assert.False(form.SaveAircraftDetailToolStripBtn.Enabled)
                Assert.False(form.SaveCloseAircraftDetailToolStripBtn.Enabled)
                ' LockedAt is still 4242, so opening did not take over the other session's lock.
                Assert.Equal(4242L, CLng(PrimaryAircraft()("LockedAt")))
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub DeleteAndCompact_WithAnAircraftLocked_AreRefused()
        Using watcher As New ModalWatcher()
            Dim form As Main = Start(watcher)
            Try
                NewAircraft(form, watcher, "N123AB")
                Query(Main.m_PrimaryDBPath, K_OTHER_LOCK)
                ' Refresh so the list knows of the lock before Delete is pressed.
                form.RefreshToolStripMenuItem.PerformClick()
                Row(form, "N123AB").Selected = True
                form.DeleteAircraftSelectToolStripBtn.PerformClick()
                Assert.Equal("Aircraft [ N123AB ] is locked by [ OTHERPC\pilot ] and can't be deleted.", watcher.Messages.Last())
                form.CompactDatabaseToolStripMenuItem.PerformClick()
                Assert.StartsWith("It's not possible to compact the database since at least one aircraft record is locked.", watcher.Messages.Last())

                Assert.False(CBool(PrimaryAircraft()("Deleted")))
                ' No .bak file, so the compact stopped before making its backup.
                Assert.False(File.Exists(Main.m_PrimaryDBPath & ".bak"))
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Save_ThenBackIntoTheDetailPage_ReloadsTheOpenAircraftAndSavesAgain()
        Using watcher As New ModalWatcher()
            Dim form As Main = Start(watcher)
            Try
                NewAircraft(form, watcher, "N123AB")
                OpenAircraft(form, watcher, "N123AB")
                form.edCustomerName.Text = "Jane Pilot"
                ' Save keeps the aircraft open; moving focus back into the detail page reloads it
                ' from the database.
                form.SaveAircraftDetailToolStripBtn.PerformClick()
                form.ZalvoNiaMainTabCtl.Focus()
                form.edAirframeSerialNum.Focus()
                Application.DoEvents()
                ' The reload shows the saved name, and the second save below must go through
                ' without extra message boxes.
                Assert.Equal("Jane Pilot", form.edCustomerName.Text)
                form.edCustomerName.Text = "John Owner"
                form.SaveAircraftDetailToolStripBtn.PerformClick()

                Assert.Empty(watcher.Messages.Skip(2))
                Assert.Equal("John Owner", PrimaryAircraft()("CustName"))
                Assert.Equal("Aircraft record updated", form.AppToolStripStatus.Text)
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub SetNetworkPath_WithAnAircraftOpen_UnlocksItAndReopensTheDatabase()
        Using watcher As New ModalWatcher()
            Dim form As Main = Start(watcher)
            Try
                NewAircraft(form, watcher, "N123AB")
                OpenAircraft(form, watcher, "N123AB")
                ' Two dialogs come in turn: the last-flight reminder is answered No, then
                ' NetworkPath is given the same primary path.
                watcher.OnDialog = Sub(f As Form)
                                       If TypeOf f Is Global.ZalvoNia.LastFlightDateReminder Then
                                           CType(f, Global.ZalvoNia.LastFlightDateReminder).btnNo.PerformClick()
                                       Else
                                           CType(f, Global.ZalvoNia.NetworkPath).DatabasePath = Main.m_PrimaryDBPath
                                           CType(f, Global.ZalvoNia.NetworkPath).btnOK.PerformClick()
                                       End If
                                   End Sub
                watcher.Answers.Enqueue(DialogResult.No) ' not the default database
                form.SetNetworkPathToolStripMenuItem.PerformClick()

                ' Only the aircraft list tab is left, so the open aircraft was closed.
                Assert.Equal({form.AircraftListTabPage}, form.ZalvoNiaMainTabCtl.TabPages.Cast(Of TabPage)())
                ' Its lock was released before the database was reopened.
                Assert.False(CBool(PrimaryAircraft()("RecLocked")))
                Assert.True(Main.m_bConnectedToDB)
                Assert.Equal("N123AB", Row(form, "N123AB").SubItems(2).Text)
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

End Class
