Imports System.IO
Imports System.Windows.Forms
Imports Xunit
Imports Main = ZalvoNia.ZalvoNia
Imports Comp = ZalvoNia.ACComponent

''' <summary>
''' Items and assemblies of an opened aircraft to the shelf (Shelf.xml,
''' ShelfAssembly.xml in CommonApplicationData\ZalvoNia) and back.
''' </summary>
Public Class ShelfJobTests

    <Fact>
    Public Sub RemoveToShelf_WritesShelfFileAndTakesItemsOffTheAircraft()
        ' The Using order matters on the way out: the watcher is disposed first, so no late tick
        ' can answer a window while ShelfFiles puts the earlier shelf files back.
        Using shelf As New ShelfFiles(), watcher As New ModalWatcher()
            Dim form As Main = Start(watcher)
            Try
                ' AddItem gives each item an ItemIndex equal to the current count of Components
                ' rows. Oil filter therefore gets 0 and Magneto gets 1, and the list shows them in
                ' that order.
                OpenWithEngineItems(form, watcher, "N38SH", "Oil filter", "Magneto")
                Assert.Equal("Oil filter,Magneto", Listed(form.Eng1DetailListView))

                ' Items(0) is Oil filter, the first description that Listed reported.
                form.Eng1DetailListView.Items(0).Selected = True
                form.ContextRemoveToShelfToolStripMenuItem.PerformClick()

                ' Open cleared the start's and the open's messages, so Messages holds only what
                ' this job showed.
                Assert.Contains("Item(s) moved to shelf.", watcher.Messages)
                Assert.Equal("Magneto", Listed(form.Eng1DetailListView))
                Assert.Contains("Oil filter", File.ReadAllText(shelf.Item("Shelf.xml")))
                ' Of the two component rows, only Magneto's is left with Deleted=0 once Oil filter
                ' has gone to the shelf.
                Assert.Equal(1L, Query(Main.m_WorkDBPath, "select count(*) from Components where Deleted=0").Rows(0)(0))
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ShelvedItems_RestoresChosenItemToChosenSection_KeepingACopy()
        Using shelf As New ShelfFiles(), watcher As New ModalWatcher()
            Dim form As Main = Start(watcher)
            Try
                OpenWithEngineItems(form, watcher, "N39SH", "Oil filter")
                form.Eng1DetailListView.Items(0).Selected = True
                ' This is the main-menu command rather than the context-menu one used in the first
                ' test. The list must be empty afterwards all the same.
                form.RemoveAnItemToShelfToolStripMenuItem.PerformClick()
                Assert.Equal(0, form.Eng1DetailListView.Items.Count)

                ' The value -1 lets the later assertion tell apart a dialog that never opened from
                ' a list that was empty.
                Dim shown As Integer = -1
                ' The watcher calls this from its timer tick when the ShelvedItems dialog shows
                ' modally. It sets up the selection and options at once but leaves the buttons to
                ' Later, because Restore opens a confirmation box that a later tick must answer.
                watcher.OnDialog = Sub(f As Form)
                                       Dim dlg As Global.ZalvoNia.ShelvedItems = CType(f, Global.ZalvoNia.ShelvedItems)
                                       dlg.ShelvedItemsTabCtl.SelectedTab = dlg.ShelvedEnginePage
                                       shown = dlg.ShelvedEngineListView.Items.Count
                                       dlg.ShelvedEngineListView.Items(0).Selected = True
                                       ' Prop 1 is the target section. The assertions below expect
                                       ' its tab text in the question and TabNumber 6 in the
                                       ' database, while the engine 1 section is tab 2.
                                       dlg.radioProp1Restore.PerformClick()
                                       dlg.checkLeaveCopyOnShelf.Checked = True
                                       ' The Yes is queued before Restore runs, so it answers the
                                       ' restore confirmation. Any box after it gets OK.
                                       watcher.Answers.Enqueue(DialogResult.Yes)
                                       Later(dlg, Sub()
                                                      dlg.btnRestore.PerformClick()
                                                      dlg.btnCancel.PerformClick()
                                                  End Sub)
                                   End Sub
                ' PerformClick returns only after the dialog closes. The watcher's ticks and the
                ' deferred buttons all run inside that modal loop.
                form.ShelvedItemsToolStripMenuItem.PerformClick()

                Assert.Equal(1, shown)
                Assert.Contains("Do you wish to restore selected items to " & Main.m_SelectedAircraft.Tab6Text & "?", watcher.Messages)
                Assert.Equal("Oil filter", Listed(form.Prop1DetailListView))
                ' Rows(0) is the one row left with Deleted=0. Tab 6 shows it was written into the
                ' chosen section, not into its own engine section.
                Assert.Equal(6L, Query(Main.m_WorkDBPath, "select TabNumber from Components where Deleted=0").Rows(0)(0))
                ' The copy stays on the shelf because checkLeaveCopyOnShelf was ticked.
                Assert.Contains("Oil filter", File.ReadAllText(shelf.Item("Shelf.xml")))
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub RemoveAssemblyToShelf_WritesItemsAndHeaderAndClearsTheSection()
        Using shelf As New ShelfFiles(), watcher As New ModalWatcher()
            Dim form As Main = Start(watcher)
            Try
                OpenWithEngineItems(form, watcher, "N40SH", "Oil filter", "Magneto")
                ' NewAircraft set the engine serial to "E-" & tail, so N40SH shows E-N40SH. This
                ' is the header the assembly must carry to the shelf.
                Assert.Equal("E-N40SH", form.edEng1SerialNum.Text)

                ' This Yes answers the first message box the job opens. Any box after it gets OK.
                watcher.Answers.Enqueue(DialogResult.Yes)
                form.RemoveAnAssemblyToShelfToolStripMenuItem.PerformClick()

                ' The count in the message, 2, matches the two items that were in the engine 1
                ' section.
                Assert.Contains("2 item(s) have been moved to the assembly shelf.", watcher.Messages)
                Assert.Equal(0, form.Eng1DetailListView.Items.Count)
                Assert.Equal("", form.edEng1SerialNum.Text)
                Dim xml As String = File.ReadAllText(shelf.Item("ShelfAssembly.xml"))
                ' The section header's serial is written into ShelfAssembly.xml beside the items,
                ' under AssemblySerialNum.
                Assert.Contains("<AssemblySerialNum>E-N40SH</AssemblySerialNum>", xml)
                Assert.Contains("Magneto", xml)
                ' Shelved assembly items stay in the work database, flagged IsShelved=1 and
                ' IsAssemblyItem=1.
                Assert.Equal(2L, Query(Main.m_WorkDBPath, "select count(*) from Components where IsShelved=1 and IsAssemblyItem=1").Rows(0)(0))
                ' Clearing the header empties the serial both on screen and in the Aircraft row
                ' read here.
                Assert.Equal("", Query(Main.m_WorkDBPath, "select Eng1SerialNum from Aircraft").Rows(0)(0))
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ShelvedAssemblies_RestoresAnAssemblyWithItsHeaderOnAnotherAircraft()
        Using shelf As New ShelfFiles(), watcher As New ModalWatcher()
            Dim form As Main = Start(watcher)
            Try
                OpenWithEngineItems(form, watcher, "N41SH", "Oil filter", "Magneto")
                watcher.Answers.Enqueue(DialogResult.Yes)
                form.RemoveAnAssemblyToShelfToolStripMenuItem.PerformClick()

                ' With withEngine False the second aircraft has no engine serial, maker or model.
                ' Any header that shows up afterwards must come from the shelf.
                Dim other As Integer = NewAircraft(form, "N41XX", withEngine:=False)
                ' Opening the other aircraft also clears the messages from the removal.
                Open(form, watcher, other)
                Assert.Equal(0, form.Eng1DetailListView.Items.Count)
                Dim assemblies As String = "", items As Integer = -1
                ' One handler serves both windows of this job, the SelectAssembly chooser and the
                ' ShelvedAssemblies list, and tells them apart by type.
                watcher.OnDialog = Sub(f As Form)
                                       If TypeOf f Is Global.ZalvoNia.SelectAssembly Then
                                           Dim sel As Global.ZalvoNia.SelectAssembly = CType(f, Global.ZalvoNia.SelectAssembly)
                                           ' The chooser's first row is joined with "|". The
                                           ' expected text N41SH|2|Lycoming|O-360|E-N41SH holds
                                           ' the source tail, tab 2 for engine 1, and the header's
                                           ' maker, model and serial.
                                           assemblies = String.Join("|", sel.lbAircraft.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(c) c.Text))
                                           Later(sel, Sub()
                                                          ' OK goes to the shelved assembly list. Cancel then
                                                          ' closes the chooser so the menu click returns.
                                                          sel.btnOK.PerformClick()
                                                          sel.btnCancel.PerformClick()
                                                      End Sub)
                                       Else
                                           Dim dlg As Global.ZalvoNia.ShelvedAssemblies = CType(f, Global.ZalvoNia.ShelvedAssemblies)
                                           items = dlg.ShelvedAssemblyListView.Items.Count
                                           dlg.btnSelectAll.PerformClick()
                                           ' Ticking this makes the restore copy the shelved
                                           ' header E-N41SH onto the other aircraft's engine 1.
                                           dlg.checkRestoreHeaderInfo.Checked = True
                                           Later(dlg, Sub()
                                                          dlg.btnRestore.PerformClick()
                                                          dlg.btnCancel.PerformClick()
                                                      End Sub)
                                       End If
                                   End Sub
                form.ShelvedAssembliesToolStripMenuItem.PerformClick()

                Assert.Equal("N41SH|2|Lycoming|O-360|E-N41SH", assemblies)
                Assert.Equal(2, items)
                Assert.Contains("2 assembly item(s) restored.", watcher.Messages)
                Assert.Equal("Oil filter,Magneto", Listed(form.Eng1DetailListView))
                Assert.Equal("E-N41SH", form.edEng1SerialNum.Text)
                ' The ? placeholder is bound to the other aircraft's id. Both restored rows must
                ' belong to it, sit in tab 2 and no longer be shelved.
                Assert.Equal(2L, Query(Main.m_WorkDBPath, "select count(*) from Components where AircraftID=? and TabNumber=2 and IsShelved=0", other).Rows(0)(0))
                Assert.Equal("E-N41SH", Query(Main.m_WorkDBPath, "select Eng1SerialNum from Aircraft").Rows(0)(0))
                ' With no copy left on the shelf, the restored items are gone from
                ' ShelfAssembly.xml.
                Assert.DoesNotContain("Magneto", File.ReadAllText(shelf.Item("ShelfAssembly.xml")))
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    ' ---- the rules the jobs rest on ----

    <Fact>
    Public Sub RemoveAssemblyToShelf_RefusesTheAirframe()
        Using shelf As New ShelfFiles(), watcher As New ModalWatcher()
            Dim form As Main = Start(watcher)
            Try
                Open(form, watcher, NewAircraft(form, "N42SH"))
                ' The airframe section has an item, so the refusal cannot come from an empty
                ' section.
                AddItem(Comp._Tabs.Airframe, "Pitot tube")
                ' The command works on the section whose tab is selected, here the airframe.
                form.TabControl2.SelectedTab = form.DetailAirframeTabPage

                form.RemoveAnAssemblyToShelfToolStripMenuItem.PerformClick()

                ' Single also checks that the refusal is the only message box shown.
                Assert.StartsWith("It's not possible to save the airframe assembly to the shelf.", watcher.Messages.Single())
                ' The refusal happens before anything is written: no assembly file, and no rows
                ' flagged as shelved.
                Assert.False(File.Exists(shelf.Item("ShelfAssembly.xml")))
                Assert.Equal(0L, Query(Main.m_WorkDBPath, "select count(*) from Components where IsShelved=1").Rows(0)(0))
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ShelvedAssemblies_RestoreToASectionWithItems_AddsBesideThemAndKeepsItsHeader()
        Using shelf As New ShelfFiles(), watcher As New ModalWatcher()
            Dim form As Main = Start(watcher)
            Try
                OpenWithEngineItems(form, watcher, "N43SH", "Oil filter")
                watcher.Answers.Enqueue(DialogResult.Yes)
                form.RemoveAnAssemblyToShelfToolStripMenuItem.PerformClick()
                ' Starter is added after the assembly was shelved, so the restore lands in a
                ' section that already has an item.
                AddItem(Comp._Tabs.Engine1, "Starter")
                Dim header As New Global.ZalvoNia.Aircraft
                ' This gives engine 1 a new header directly in the data, which the restore must
                ' leave in place.
                header.UpdateAircraftHeaderInfo(Main.m_nSelectedAircraftID, Comp._Tabs.Engine1, "E-NEW", 10, 5, "Continental", "IO-520")
                ' The refresh makes the list show Starter before the restore.
                form.RefreshEng1DetailListView(0)

                watcher.OnDialog = Sub(f As Form)
                                       If TypeOf f Is Global.ZalvoNia.SelectAssembly Then
                                           Dim sel As Global.ZalvoNia.SelectAssembly = CType(f, Global.ZalvoNia.SelectAssembly)
                                           Later(sel, Sub()
                                                          sel.btnOK.PerformClick()
                                                          sel.btnCancel.PerformClick()
                                                      End Sub)
                                       Else
                                           Dim dlg As Global.ZalvoNia.ShelvedAssemblies = CType(f, Global.ZalvoNia.ShelvedAssemblies)
                                           dlg.btnSelectAll.PerformClick()
                                           ' Unticking the header restore keeps E-NEW rather than
                                           ' the shelved E-N43SH.
                                           dlg.checkRestoreHeaderInfo.Checked = False
                                           ' With a copy left on the shelf, Oil filter must still
                                           ' be in ShelfAssembly.xml afterwards.
                                           dlg.checkLeaveCopyOnShelf.Checked = True
                                           Later(dlg, Sub()
                                                          dlg.btnRestore.PerformClick()
                                                          dlg.btnCancel.PerformClick()
                                                      End Sub)
                                       End If
                                   End Sub
                form.ShelvedAssembliesToolStripMenuItem.PerformClick()

                ' The restored Oil filter joins Starter rather than replacing it. Oil filter has
                ' the lower ItemIndex (0 against 1).
                Assert.Equal("Oil filter,Starter", Listed(form.Eng1DetailListView))
                Assert.Equal("E-NEW", form.edEng1SerialNum.Text)
                Assert.Equal("E-NEW", Query(Main.m_WorkDBPath, "select Eng1SerialNum from Aircraft").Rows(0)(0))
                Assert.Contains("Oil filter", File.ReadAllText(shelf.Item("ShelfAssembly.xml")))
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub MissingShelfFiles_ShowEmptyShelves()
        Using shelf As New ShelfFiles(), watcher As New ModalWatcher()
            Dim form As Main = Start(watcher)
            Try
                Open(form, watcher, NewAircraft(form, "N44SH"))
                ' Both values start opposite to what the test expects, so they pass only if the
                ' handlers really ran.
                Dim shown As Integer = -1, canOpen As Boolean = True
                watcher.OnDialog = Sub(f As Form)
                                       Dim dlg As Global.ZalvoNia.ShelvedItems = CType(f, Global.ZalvoNia.ShelvedItems)
                                       ' The four lists are summed, so any item on any shelf page
                                       ' would make the total above 0.
                                       shown = dlg.ShelvedAirframeListView.Items.Count + dlg.ShelvedEngineListView.Items.Count + dlg.ShelvedPropListView.Items.Count + dlg.ShelvedAPUListView.Items.Count
                                       Later(dlg, Sub()
                                                      ' Restore with nothing selected gives the first
                                                      ' expected message. Cancel then closes the dialog.
                                                      dlg.btnRestore.PerformClick()
                                                      dlg.btnCancel.PerformClick()
                                                  End Sub)
                                   End Sub
                form.ShelvedItemsToolStripMenuItem.PerformClick()
                ' Its Load tells of the empty shelf, so the dialog is answered once it is shown.
                watcher.OnDialog = Sub(f As Form)
                                       ' For the chooser, the handler does its work in Shown
                                       ' rather than at once, so the chooser is read after its
                                       ' Load has run.
                                       Dim sel As Global.ZalvoNia.SelectAssembly = CType(f, Global.ZalvoNia.SelectAssembly)
                                       AddHandler sel.Shown, Sub()
                                                                 canOpen = sel.btnOK.Enabled
                                                                 sel.btnCancel.PerformClick()
                                                             End Sub
                                   End Sub
                form.ShelvedAssembliesToolStripMenuItem.PerformClick()

                Assert.Equal(0, shown)
                Assert.False(canOpen)
                ' The order is checked as well: first the empty item shelf's Restore message, then
                ' the chooser's message about the empty assembly shelf.
                Assert.Equal({"Please select an item to restore and try again.", "No Items Found on Assembly Shelf."}, watcher.Messages)
                ' Opening and using the empty shelf dialog must not create Shelf.xml.
                Assert.False(File.Exists(shelf.Item("Shelf.xml")))
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub RemoveToShelf_AfterANewStart_KeepsTheItemsShelvedBefore()
        Using shelf As New ShelfFiles(), watcher As New ModalWatcher()
            Dim form As Main = Start(watcher)
            Try
                OpenWithEngineItems(form, watcher, "N45SH", "Oil filter", "Magneto")
                form.Eng1DetailListView.Items(0).Selected = True
                form.RemoveAnItemToShelfToolStripMenuItem.PerformClick()
                ' The shelf's file names as they stand when the program starts again.
                For Each name As String In {"SingleItemShelfFileName", "SingleItemShelfFileBackupName", "AssemblyShelfFileName", "AssemblyShelfFileBackupName"}
                    ' Each static field is reset to Nothing through reflection; the first Nothing
                    ' is the target, since the fields are Shared. The second removal must then
                    ' work the file names out again and add to the shelf already on disk rather
                    ' than start a new one.
                    GetType(Global.ZalvoNia.ShelfComponentCollection).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, Nothing)
                Next

                ' Oil filter left the list earlier, so Items(0) is now Magneto.
                form.Eng1DetailListView.Items(0).Selected = True
                form.RemoveAnItemToShelfToolStripMenuItem.PerformClick()

                ' Both names in the file show that the second save kept the first item.
                Dim xml As String = File.ReadAllText(shelf.Item("Shelf.xml"))
                Assert.Contains("Oil filter", xml)
                Assert.Contains("Magneto", xml)

                ' A save cut short leaves the file unreadable: the load fails and the backup stays.
                Dim backup As String = File.ReadAllText(shelf.Item("ShelfBack.xml"))
                ' Integer division keeps the first half, so a 1000-character file becomes 500
                ' characters.
                File.WriteAllText(shelf.Item("Shelf.xml"), xml.Substring(0, xml.Length \ 2))
                ' ThrowsAny also accepts types derived from InvalidOperationException.
                Assert.ThrowsAny(Of InvalidOperationException)(Function() Global.ZalvoNia.ShelfComponentCollection.LoadSingleItems())
                ' The failed load must leave ShelfBack.xml byte for byte as it was before the file
                ' was cut.
                Assert.Equal(backup, File.ReadAllText(shelf.Item("ShelfBack.xml")))
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    ' ---- helpers: an aircraft made as the New Aircraft wizard makes it, opened as the user opens it ----

    ''' <summary>The item descriptions a section's list shows, in order.</summary>
    Private Function Listed(ByVal list As ListView) As String
        ' SubItems(4) is the description column. Rows are joined with commas and no spaces, so an
        ' empty list gives "".
        Return String.Join(",", list.Items.Cast(Of ListViewItem)().Select(Function(row) row.SubItems(4).Text))
    End Function

    ''' <summary>
    ''' Runs a dialog's buttons after the watcher's tick returns, so that the watcher also answers
    ''' the message boxes and dialogs they open.
    ''' </summary>
    Private Sub Later(ByVal dialog As Form, ByVal buttons As Action)
        ' BeginInvoke only posts the action to the dialog's message queue. It runs after the
        ' current tick returns, while the dialog's modal loop is still pumping.
        dialog.BeginInvoke(buttons)
    End Sub

    ''' <summary>Adds an aircraft to the primary database as CreateAircraft's OK does, and lists it.</summary>
    Private Function NewAircraft(ByVal form As Main, ByVal tail As String, Optional ByVal withEngine As Boolean = True) As Integer
        Dim ac As New Global.ZalvoNia.Aircraft
        ac.TailNum = tail
        ac.CreatedBy = "Admin"
        ac.LastUpdatedOn = Now
        ac.IsFixedWing = True
        ac.EngineCount = 1
        ac.PropCount = 1
        ac.AirframeHours = 1200
        ac.Eng1Hours = 800
        ac.Eng1Cycles = 400
        If withEngine Then
            ' The serial is built from the tail, so N41SH gives E-N41SH. The tests expect exactly
            ' this in the header, the chooser row and the shelf file.
            ac.Eng1SerialNum = "E-" & tail
            ac.Eng1Mfg = "Lycoming"
            ac.Eng1Model = "O-360"
        End If
        Dim conn As Object = Nothing ' the program's own OleDbConnection (the stand-in compiled into it)
        ' conn goes in as Nothing. AddAircraft must hand back the connection it used, since the
        ' next call uses it and it is closed afterwards; being Object, Close is late-bound.
        Assert.True(ac.AddAircraft(ac, conn))
        ' The new id is read on the same connection right after the insert.
        Dim id As Integer = ac.GetLastAddedAircraftID(conn)
        conn.Close()
        ' The refresh puts the new aircraft into AllAircraftListView, where Open looks for it.
        form.RefreshAircraftListView()
        Return id
    End Function

    ''' <summary>
    ''' Makes an aircraft, opens it, adds the items to engine 1 and shows that section.
    ''' </summary>
    Private Sub OpenWithEngineItems(ByVal form As Main, ByVal watcher As ModalWatcher, ByVal tail As String, ParamArray ByVal descs As String())
        Open(form, watcher, NewAircraft(form, tail))
        For Each desc As String In descs
            AddItem(Comp._Tabs.Engine1, desc)
        Next
        form.RefreshEng1DetailListView(0)
        ' The engine 1 tab is selected because the shelf commands act on the selected section.
        form.TabControl2.SelectedTab = form.DetailEng1TabPage
    End Sub

    ''' <summary>Selects the aircraft in the list and opens it for exclusive use (toolbar Open).</summary>
    Private Sub Open(ByVal form As Main, ByVal watcher As ModalWatcher, ByVal id As Integer)
        form.ZalvoNiaMainTabCtl.SelectedTab = form.AircraftListTabPage
        For Each item As ListViewItem In form.AllAircraftListView.Items
            ' Every row is set, so only the matching aircraft is selected and any earlier
            ' selection is cleared. Tag holds the row's Aircraft.
            item.Selected = CType(item.Tag, Global.ZalvoNia.Aircraft).AircraftID = id
        Next
        ' The test's own handler is kept aside while the exclusive-use question is answered, and
        ' put back after.
        Dim previous As Action(Of Form) = watcher.OnDialog
        ' The open asks how the aircraft is to be used. Exclusive is chosen.
        watcher.OnDialog = Sub(f As Form) CType(f, Global.ZalvoNia.ExclusiveUseOption).btnExclusive.PerformClick()
        form.OpenAircraftSelectToolStripBtn.PerformClick()
        watcher.OnDialog = previous
        watcher.Messages.Clear() ' the start's and the open's; a test reads its job's
    End Sub

    ''' <summary>Adds an item to the open aircraft's section in the work database, as CreateItem's OK does.</summary>
    Private Sub AddItem(ByVal tab As Integer, ByVal desc As String)
        Dim item As New Global.ZalvoNia.ACComponent
        item.AircraftID = Main.m_nSelectedAircraftID
        item.TabNumber = tab
        ' The count covers all rows in Components, deleted or shelved ones included. The third
        ' item added to a new work database gets 2.
        item.ItemIndex = CInt(Query(Main.m_WorkDBPath, "select count(*) from Components").Rows(0)(0))
        item.ItemType = _ItemType.ServiceInfo
        item.Desc = desc
        item.AssyPartNum = "P-" & desc
        item.EnteredOn = Now
        Assert.True(item.AddComponent(item, False))
    End Sub

End Class

''' <summary>
''' The shelf files live in the fixed CommonApplicationData\ZalvoNia folder: a test starts with
''' none and puts back what was there when it ends.
''' </summary>
Friend Class ShelfFiles
    Implements IDisposable

    ''' <summary>
    ''' Original file contents, keyed by full path, held in memory until Dispose writes them back.
    ''' </summary>
    Private ReadOnly m_saved As New Dictionary(Of String, Byte())

    Public Sub New()
        For Each name As String In {"Shelf.xml", "ShelfBack.xml", "ShelfAssembly.xml", "ShelfAssemblyBack.xml"}
            Dim file As String = Item(name)
            If IO.File.Exists(file) Then
                ' Each existing shelf file is read into memory and deleted, so every test starts
                ' with no shelf at all.
                m_saved(file) = IO.File.ReadAllBytes(file)
                IO.File.Delete(file)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Gives the full path of a named shelf file in InstallDir. The tests use it to read files and
    ''' check that they exist.
    ''' </summary>
    Public Function Item(ByVal name As String) As String
        Return Path.Combine(InstallDir, name)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each name As String In {"Shelf.xml", "ShelfBack.xml", "ShelfAssembly.xml", "ShelfAssemblyBack.xml"}
            ' File.Delete raises no error for a file that is not there, so each of the four is
            ' removed whether or not the test made it.
            IO.File.Delete(Item(name))
        Next
        For Each pair As KeyValuePair(Of String, Byte()) In m_saved
            ' Only files that existed before the test are written back. The others stay absent.
            IO.File.WriteAllBytes(pair.Key, pair.Value)
        Next
    End Sub

End Class
