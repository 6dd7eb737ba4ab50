Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports Main = ZalvoNia.ZalvoNia

''' <summary>
''' The items of an opened aircraft's sections, on an aircraft made with the CreateAircraft
''' wizard and opened from the list; then CreateItem's validation, the due state
''' the lists show for each track-by, and the five-document limit.
''' </summary>
Public Class ItemJobTests

    ''' <summary>
    ''' Section names in the order the tests treat as tab order: index 0 is the airframe (TabNumber
    ''' 1 in the Components table) and index n is TabNumber n + 1, so Eng3 at index 3 is TabNumber
    ''' 4.
    ''' </summary>
    Private Shared ReadOnly Sections As String() = {"Airframe", "Eng1", "Eng2", "Eng3", "Eng4", "Prop1", "Prop2", "Prop3", "Prop4", "APU"}

#Region "Helpers"

    ''' <summary>
    ''' The fixture's Start, then File >
    ''' New (the wizard: 1000 hours, 200 cycles, 300 RIN, 400 landings, four engines and props at
    ''' 500 hours) and the aircraft opened from the list.
    ''' </summary>
    Private Shared Function StartWithAircraft(ByVal watcher As ModalWatcher, ByVal tail As String) As Main
        ' The handler is set before the New button is clicked, because the wizard comes up during
        ' that click and must be filled and closed by the handler before the click returns.
        Dim form As Main = Start(watcher)
        watcher.OnDialog = Sub(f As Form)
                               ' The cast fails with an exception if any dialog other than the
                               ' CreateAircraft wizard appears while this handler is set.
                               Dim w As Global.ZalvoNia.CreateAircraft = CType(f, Global.ZalvoNia.CreateAircraft)
                               w.edAircraftRegNum.Text = tail
                               w.edCreatedBy.Text = "Tester"
                               w.edAirframeActHours.Text = "1000"
                               w.edAirframeActCycles.Text = "200"
                               w.edAirframeActRIN.Text = "300"
                               w.edAirframeActLandings.Text = "400"
                               ' Four engines and four props are set so that every section in
                               ' Sections has a page to fill.
                               w.numEngineCount.Value = 4
                               w.numPropCount.Value = 4
                               For Each n As String In {"Eng1", "Eng2", "Eng3", "Eng4", "Prop1", "Prop2", "Prop3", "Prop4"}
                                   ' Find with True searches nested containers, so the composed
                                   ' names (for example edEng1ActHours) are found inside the
                                   ' wizard's group boxes; indexing (0) throws if a name is
                                   ' absent.
                                   w.Controls.Find("ed" & n & "ActHours", True)(0).Text = "500"
                                   ' An average of 1 per day is given to each engine and prop,
                                   ' which is the usage rate the due-state test relies on.
                                   w.Controls.Find("ed" & n & "AvgHours", True)(0).Text = "1"
                               Next
                               w.btnOK.PerformClick()
                           End Sub
        form.NewAircraftSelectToolStripBtn.PerformClick()
        ' The aircraft is opened straight after creation so that every test starts with the detail
        ' view of a known aircraft.
        OpenAircraft(form, watcher, tail)
        Return form
    End Function

    ''' <summary>The aircraft selected in the list and opened with the toolbar's Open, exclusive use.</summary>
    Private Shared Sub OpenAircraft(ByVal form As Main, ByVal watcher As ModalWatcher, ByVal tail As String)
        ' Opening an aircraft asks for the kind of use; the handler answers with Exclusive.
        watcher.OnDialog = Sub(f As Form) CType(f, Global.ZalvoNia.ExclusiveUseOption).btnExclusive.PerformClick()
        For Each row As ListViewItem In form.AllAircraftListView.Items
            ' Every row is set explicitly: a row is selected when any of its cells equals the
            ' tail, and all other rows are deselected, so an earlier selection cannot carry over.
            row.Selected = row.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Any(Function(s) s.Text = tail)
        Next
        form.OpenAircraftSelectToolStripBtn.PerformClick()
        ' The handler is cleared so that a later unexpected dialog is not answered by this one.
        watcher.OnDialog = Nothing
    End Sub

    ''' <summary>
    ''' The toolbar's Save; then the aircraft list's tab (a click on its header focuses the tab
    ''' control; the last-flight reminder is answered No) and the aircraft opened again.
    ''' </summary>
    Private Shared Sub SaveAndReopen(ByVal form As Main, ByVal watcher As ModalWatcher, ByVal tail As String)
        ' Save runs before the tab change, so that what the reopened view shows comes from the
        ' saved data.
        form.SaveAircraftDetailToolStripBtn.PerformClick()
        ' The last-flight reminder that appears on leaving the detail view is answered No by
        ' setting the form's DialogResult.
        watcher.OnDialog = Sub(f As Form) f.DialogResult = DialogResult.No
        form.ZalvoNiaMainTabCtl.Focus()
        form.ZalvoNiaMainTabCtl.SelectedTab = form.AircraftListTabPage
        ' Showing the list removes the detail tab; the assertion confirms the aircraft was really
        ' closed before it is opened again.
        Assert.False(form.ZalvoNiaMainTabCtl.TabPages.Contains(form.DetailTabPage))
        OpenAircraft(form, watcher, tail)
    End Sub

    Private Shared Function List(ByVal form As Main, ByVal section As String) As ListView
        ' Each section's list is named <section>DetailListView, for example
        ' AirframeDetailListView; the recursive Find throws if the section has no list.
        Return CType(form.Controls.Find(section & "DetailListView", True)(0), ListView)
    End Function

    ''' <summary>The descriptions a section's list shows, top to bottom.</summary>
    Private Shared Function Rows(ByVal form As Main, ByVal section As String) As String()
        ' Sub-item 4 is the Item (description) column; the other helpers and the search test use
        ' the same index.
        Return List(form, section).Items.Cast(Of ListViewItem)().Select(Function(r) r.SubItems(4).Text).ToArray()
    End Function

    Private Shared Function Row(ByVal form As Main, ByVal section As String, ByVal desc As String) As ListViewItem
        ' Single throws when no row or more than one row shows the description, so tests must use
        ' unique descriptions within a section.
        Return List(form, section).Items.Cast(Of ListViewItem)().Single(Function(r) r.SubItems(4).Text = desc)
    End Function

    Private Shared Sub ShowSection(ByVal form As Main, ByVal section As String)
        ' Selecting the section's page (Detail<section>TabPage) in TabControl2 makes it the
        ' current section, which Add, Paste and the context menu act on.
        form.TabControl2.SelectedTab = CType(form.Controls.Find("Detail" & section & "TabPage", True)(0), TabPage)
    End Sub

    Private Shared Function Button(ByVal form As Main, ByVal section As String, ByVal action As String) As Button
        ' Buttons are named btn<section><action>, for example btnAirframeAddItem or
        ' btnEng4DeleteItem.
        Return CType(form.Controls.Find("btn" & section & action, True)(0), Button)
    End Function

    ''' <summary>Selects the rows of a section's list that show these descriptions, as a click would.</summary>
    Private Shared Sub SelectRows(ByVal form As Main, ByVal section As String, ByVal ParamArray descs As String())
        For Each r As ListViewItem In List(form, section).Items
            ' Every row is set, so calling this with no descriptions clears the selection, which
            ' is how AddItem makes sure the item is appended.
            r.Selected = descs.Contains(r.SubItems(4).Text)
        Next
    End Sub

    ''' <summary>Raises a control's event through its protected On... method, as the control does.</summary>
    Private Shared Sub Raise(ByVal c As Control, ByVal onEvent As String, ByVal e As EventArgs)
        ' The method is looked up by the exact runtime type of e, so EventArgs.Empty finds
        ' OnClick(EventArgs) and a DragEventArgs finds OnDragDrop(DragEventArgs); the control's
        ' own handlers then run just as for a real event.
        c.GetType().GetMethod(onEvent, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
    End Sub

    ''' <summary>Fills CreateItem: type, description, track-by and the interval or due date of its page.</summary>
    Private Shared Sub FillItem(ByVal d As Global.ZalvoNia.CreateItem, ByVal type As String, ByVal desc As String, ByVal trackBy As String, ByVal interval As String)
        d.cbItemType.Text = type
        d.edItemDesc.Text = desc
        ' The track-by radio buttons are named radio<trackBy>, for example radioHours or
        ' radioDateOnly.
        CType(d.Controls.Find("radio" & trackBy, True)(0), RadioButton).Checked = True
        ' A component keeps its date and its life-of-part on different controls from the other
        ' item types, so both the track-by and the type select the field.
        If trackBy = "DateOnly" Then
            If type = "Component" Then d.dtCompDate_DueDate.Text = interval Else d.dtItemDate_DueDate.Text = interval
        ElseIf type = "Component" Then
            ' For a component the interval is the life of part; the first test checks that it is
            ' stored in the LifeOfPart column (400 for the airframe component).
            d.edCompGen_LOP.Text = interval
        Else
            d.edItemGen_Interval.Text = interval
        End If
    End Sub

    ''' <summary>Adds an item through the section's Add New Item button, with no row selected.</summary>
    Private Shared Sub AddItem(ByVal form As Main, ByVal watcher As ModalWatcher, ByVal section As String, ByVal desc As String, _
                               Optional ByVal type As String = "AD", Optional ByVal trackBy As String = "Hours", Optional ByVal interval As String = "100", _
                               Optional ByVal more As Action(Of Global.ZalvoNia.CreateItem) = Nothing)
        ShowSection(form, section)
        ' Clearing the selection first makes Add New Item append at the end of the section instead
        ' of acting relative to a selected row.
        SelectRows(form, section)
        watcher.OnDialog = Sub(f As Form)
                               Dim d As Global.ZalvoNia.CreateItem = CType(f, Global.ZalvoNia.CreateItem)
                               FillItem(d, type, desc, trackBy, interval)
                               ' The optional action sets extra fields (serial number, installed
                               ' value, usage) after the common ones and before OK.
                               If more IsNot Nothing Then more(d)
                               d.btnOK.PerformClick()
                           End Sub
        Button(form, section, "AddItem").PerformClick()
        watcher.OnDialog = Nothing
    End Sub

    ''' <summary>The stored, non-deleted rows of the work database with their descriptions decrypted.</summary>
    Private Shared Function Stored(ByVal sql As String) As DataTable
        ' Query reads the work database that the open aircraft is edited in, which is why the
        ' tests can check stored rows before any save.
        Dim t As DataTable = Query(Main.m_WorkDBPath, sql)
        Dim reg As New Global.ZalvoNia.Registration
        For Each r As DataRow In t.Rows
            ' Descriptions are stored encrypted, so they are decrypted here; a query without a
            ' Description column returns its values unchanged.
            If t.Columns.Contains("Description") Then r("Description") = reg.Decrypt(CStr(r("Description")))
        Next
        Return t
    End Function

    ''' <summary>Drags with the mouse (xdotool) from one row's centre to another's, pumping the window meanwhile.</summary>
    Private Shared Sub DragRow(ByVal lv As ListView, ByVal fromRow As Integer, ByVal toRow As Integer)
        ' X = 60 lies inside the first columns; Y is the vertical centre of the row, so the press
        ' lands on the row itself.
        Dim a As Drawing.Point = lv.PointToScreen(New Drawing.Point(60, lv.Items(fromRow).Bounds.Top + lv.Items(fromRow).Bounds.Height \ 2))
        Dim b As Drawing.Point = lv.PointToScreen(New Drawing.Point(60, lv.Items(toRow).Bounds.Top + lv.Items(toRow).Bounds.Height \ 2))
        ' The real mouse is driven because the list's drag-and-drop needs genuine button and move
        ' messages: press on the source row, move 8 px down to start a drag, then move to the
        ' target row and 1 px lower before releasing, with pauses between steps.
        Dim p As Process = Process.Start("xdotool", String.Format("mousemove {0} {1} mousedown 1 sleep 0.3 mousemove {0} {2} sleep 0.3 mousemove {3} {4} sleep 0.5 mousemove {3} {5} sleep 0.5 mouseup 1", a.X, a.Y, a.Y + 8, b.X, b.Y, b.Y + 1))
        Dim sw As Stopwatch = Stopwatch.StartNew()
        ' The loop pumps messages the whole time so that the list's drag events run on this
        ' thread; it waits at least 3.5 s after xdotool exits and gives up after 8 s in any case.
        Do Until (p.HasExited AndAlso sw.ElapsedMilliseconds > 3500) OrElse sw.ElapsedMilliseconds > 8000
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>A mouse click on a column's header where the list shows it on the screen.</summary>
    Private Shared Sub ClickHeader(ByVal lv As ListView, ByVal column As Integer)
        ' X is the summed width of the columns before the requested one plus half its own width,
        ' which is the centre of that header; Y = 6 falls in the header strip. For widths 40, 80,
        ' 60 and column 2, X = 120 + 30 = 150.
        MouseClick(lv, New Point(lv.Columns.Cast(Of ColumnHeader)().Take(column).Sum(Function(c) c.Width) + lv.Columns(column).Width \ 2, 6))
    End Sub

    ''' <summary>The open modeless window of this type (the calculator and the text search are not modal).</summary>
    Private Shared Function OpenForm(Of T As Form)() As T
        ' The pending messages are pumped first so that a window opened by the last click is
        ' listed; Single throws if none or more than one such window is open.
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of T)().Single()
    End Function

#End Region

#Region "Jobs"

    ''' <summary>
    ''' Adds one item of every type and track-by to the airframe and one to each other section,
    ''' inserts one more below a selected row, then checks order, stored codes, encryption and the
    ''' lists after save and reopen.
    ''' </summary>
    <Fact>
    Public Sub AddItem_EverySectionTypeAndTrackBy_IsStoredEncryptedAndKeptBySave()
        Using watcher As New ModalWatcher()
            Dim form As Main = StartWithAircraft(watcher, "N29AD")
            Try
                Dim adds As New List(Of String()) From {
                    New String() {"Airframe", "AD", "Hours", "100"},
                    New String() {"Airframe", "Service Info", "Cycles", "200"},
                    New String() {"Airframe", "Inspection", "RIN", "300"},
                    New String() {"Airframe", "Component", "Landings", "400"},
                    New String() {"Airframe", "Publication", "DateOnly", Today.AddDays(90).ToShortDateString()}}
                Dim types As String() = {"AD", "Service Info", "Inspection", "Component", "Publication"}
                For n As Integer = 1 To 9
                    ' For n = 1 to 9 the type cycles with n Mod 5 and multiples of 3 are tracked
                    ' by date n days ahead: n = 3 gives Eng3, Component, DateOnly, Today + 3; n =
                    ' 4 gives Eng4, Publication, Cycles, 50.
                    adds.Add({Sections(n), types(n Mod 5), If(n Mod 3 = 0, "DateOnly", If(n Mod 2 = 0, "Cycles", "Hours")), If(n Mod 3 = 0, Today.AddDays(n).ToShortDateString(), "50")})
                Next
                For Each a As String() In adds
                    ' Each description is section, type and track-by, for example "Eng1 Service
                    ' Info Hours", which makes every description unique.
                    AddItem(form, watcher, a(0), a(0) & " " & a(1) & " " & a(2), a(1), a(2), a(3))
                Next
                ' Right-click Insert New with the second row selected: the item goes in below it.
                ShowSection(form, "Airframe")
                SelectRows(form, "Airframe", "Airframe Service Info Cycles")
                watcher.OnDialog = Sub(f As Form)
                                       FillItem(CType(f, Global.ZalvoNia.CreateItem), "AD", "Inserted AD", "Hours", "10")
                                       CType(f, Global.ZalvoNia.CreateItem).btnOK.PerformClick()
                                   End Sub
                form.ContextInsertNewToolStripMenuItem.PerformClick()

                ' The inserted item appears third, directly below the selected second row, and the
                ' rows after it move down by one.
                Dim airframe As String() = {"Airframe AD Hours", "Airframe Service Info Cycles", "Inserted AD", "Airframe Inspection RIN", "Airframe Component Landings", "Airframe Publication DateOnly"}
                Assert.Equal(airframe, Rows(form, "Airframe"))
                ' The stored rows are ordered by tab, then by position in the tab, with ID only as
                ' a tie-break; that order is what the following assertions index into.
                Dim t As DataTable = Stored("select Description, TabNumber, ItemType, TrackBy, LifeOfPart, ProjectedDate, DueDate from Components where Deleted=0 order by TabNumber, ItemIndex, ID")
                ' The airframe's ItemIndex values run 0 to 5 without gaps, so inserting renumbers
                ' the rows below the insertion point.
                Assert.Equal({0, 1, 2, 3, 4, 5}, Stored("select ItemIndex from Components where Deleted=0 and TabNumber=1 order by ItemIndex").Rows.Cast(Of DataRow)().Select(Function(r) CInt(r(0)))) ' renumbered with the new item
                Assert.Equal(airframe.Concat(adds.Skip(5).Select(Function(a) a(0) & " " & a(1) & " " & a(2))), t.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("Description"))))
                ' The stored type codes in airframe order (AD, Service Info, Inspection,
                ' Component, Publication) are 0, 1, 3, 2, 4, so Component is 2 and Inspection is
                ' 3.
                Assert.Equal({0, 1, 3, 2, 4}, t.Rows.Cast(Of DataRow)().Where(Function(r) CInt(r("TabNumber")) = 1 AndAlso CStr(r("Description")) <> "Inserted AD").Select(Function(r) CInt(r("ItemType"))))
                ' The track-by codes in the same order (Hours, Cycles, RIN, Landings, DateOnly)
                ' are 0, 1, 2, 4, 3.
                Assert.Equal({0, 1, 2, 4, 3}, t.Rows.Cast(Of DataRow)().Where(Function(r) CInt(r("TabNumber")) = 1 AndAlso CStr(r("Description")) <> "Inserted AD").Select(Function(r) CInt(r("TrackBy"))))
                ' Row 4 is the airframe component, whose life of part of 400 is stored as given.
                Assert.Equal("400", t.Rows(4)("LifeOfPart"))
                ' Row 5 is the airframe publication tracked by date; its date is stored as
                ' ProjectedDate.
                Assert.Equal(Today.AddDays(90).ToShortDateString(), t.Rows(5)("ProjectedDate"))
                ' A component tracked by date stores its date in DueDate instead; this is the Eng3
                ' item from n = 3, due Today + 3.
                Assert.Equal(Today.AddDays(3).ToShortDateString(), t.Select("TabNumber = 4")(0)("DueDate")) ' the Eng3 component, by date
                ' The raw table is read without decryption, so the airframe's description text
                ' must not appear in it.
                Assert.DoesNotContain("Airframe", CStr(Query(Main.m_WorkDBPath, "select Description from Components").Rows(0)(0))) ' stored encrypted

                SaveAndReopen(form, watcher, "N29AD")
                Assert.Equal(airframe, Rows(form, "Airframe"))
                For n As Integer = 1 To 9
                    ' adds(n + 4) is the item added to Sections(n), since the first five entries
                    ' of adds belong to the airframe; each other section shows just its one item.
                    Assert.Equal({adds(n + 4)(0) & " " & adds(n + 4)(1) & " " & adds(n + 4)(2)}, Rows(form, Sections(n)))
                Next
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Opens an existing item by double-clicking its row and edits its description and interval.
    ''' </summary>
    <Fact>
    Public Sub EditItem_ByDoubleClick_UpdatesTheItem()
        Using watcher As New ModalWatcher()
            Dim form As Main = StartWithAircraft(watcher, "N30ED")
            Try
                AddItem(form, watcher, "Prop3", "Blade inspection")
                SelectRows(form, "Prop3", "Blade inspection")
                watcher.OnDialog = Sub(f As Form)
                                       Dim d As Global.ZalvoNia.CreateItem = CType(f, Global.ZalvoNia.CreateItem)
                                       Assert.Equal("Edit Item", d.Text)
                                       Assert.Equal("Blade inspection", d.edItemDesc.Text)
                                       d.edItemDesc.Text = "Blade and hub inspection"
                                       d.edItemGen_Interval.Text = "250"
                                       d.btnOK.PerformClick()
                                   End Sub
                ' With the row selected, the list's double-click opens CreateItem in edit mode on
                ' that item.
                Raise(List(form, "Prop3"), "OnDoubleClick", EventArgs.Empty)
                Assert.Equal({"Blade and hub inspection"}, Rows(form, "Prop3"))
                ' The edited interval is stored in LifeOfPart at once, before any save; this
                ' aircraft has only one item, so row 0 is that item.
                Assert.Equal("250", Stored("select LifeOfPart from Components").Rows(0)(0))

                SaveAndReopen(form, watcher, "N30ED")
                Assert.Equal({"Blade and hub inspection"}, Rows(form, "Prop3"))
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Deletes two of three selected items after confirmation.
    ''' </summary>
    <Fact>
    Public Sub DeleteItems_WithTheDeleteButton_RemovesTheSelectedRows()
        Using watcher As New ModalWatcher()
            Dim form As Main = StartWithAircraft(watcher, "N31DL")
            Try
                For Each d As String In {"Oil change", "Spark plugs", "Magneto timing"}
                    AddItem(form, watcher, "Eng4", d)
                Next
                SelectRows(form, "Eng4", "Oil change", "Magneto timing")
                ' The queued Yes answers the delete confirmation.
                watcher.Answers.Enqueue(DialogResult.Yes)
                Button(form, "Eng4", "DeleteItem").PerformClick()
                Assert.Equal({"Spark plugs"}, Rows(form, "Eng4"))
                ' The deleted rows are kept in the table with Deleted = 1, and the other queries
                ' filter on that flag.
                Assert.Equal(2, Query(Main.m_WorkDBPath, "select ID from Components where Deleted=1").Rows.Count)

                SaveAndReopen(form, watcher, "N31DL")
                Assert.Equal({"Spark plugs"}, Rows(form, "Eng4"))
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Copies two airframe items, pastes them into the APU and inserts a copy of one below itself,
    ''' checking that copies keep their fields.
    ''' </summary>
    <Fact>
    Public Sub CopyPasteAndInsertCopy_FromTheRightClickMenu_AddCopies()
        Using watcher As New ModalWatcher()
            Dim form As Main = StartWithAircraft(watcher, "N32CP")
            Try
                AddItem(form, watcher, "Airframe", "Pitot heat")
                AddItem(form, watcher, "Airframe", "ELT battery", "Component", "Hours", "50")
                SelectRows(form, "Airframe", "Pitot heat", "ELT battery")
                form.ContextCopyToolStripMenuItem.PerformClick()
                ShowSection(form, "APU")
                ' Paste puts the copied rows into the section whose page is showing, here the APU.
                form.ContextPasteToolStripMenuItem.PerformClick()
                Assert.Equal({"Pitot heat", "ELT battery"}, Rows(form, "APU"))

                ShowSection(form, "Airframe")
                SelectRows(form, "Airframe", "ELT battery")
                ' Insert Copy duplicates the selected row; the copy appears directly below it.
                form.ContextInsertCopyToolStripMenuItem.PerformClick()
                Assert.Equal({"Pitot heat", "ELT battery", "ELT battery"}, Rows(form, "Airframe"))
                ' Component type (2), Hours (0) and life of part 50 select the ELT battery rows:
                ' the original, the APU copy and the inserted copy, so both ways of copying keep
                ' type, track-by and interval.
                Assert.Equal({2, 2, 2}, Stored("select ItemType from Components where Description <> '' and TrackBy = 0 and LifeOfPart = '50'").Rows.Cast(Of DataRow)().Select(Function(r) CInt(r(0))))

                SaveAndReopen(form, watcher, "N32CP")
                Assert.Equal({"Pitot heat", "ELT battery", "ELT battery"}, Rows(form, "Airframe"))
                Assert.Equal({"Pitot heat", "ELT battery"}, Rows(form, "APU"))
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Drags the first of three rows onto the third and checks the new order on screen, in storage
    ''' and after reopening.
    ''' </summary>
    <Fact>
    Public Sub Reorder_DragARowDown_RenumbersTheSection()
        Using watcher As New ModalWatcher()
            Dim form As Main = StartWithAircraft(watcher, "N33RD")
            Try
                For Each d As String In {"Alpha", "Bravo", "Charlie"}
                    AddItem(form, watcher, "Eng2", d)
                Next
                SelectRows(form, "Eng2", "Alpha")
                ' Dropping Alpha on the third row leaves it between Bravo and Charlie, as the
                ' following assertions expect.
                DragRow(List(form, "Eng2"), 0, 2)
                Assert.Equal({"Bravo", "Alpha", "Charlie"}, Rows(form, "Eng2"))
                ' Only Eng2 has items here, so ordering by ItemIndex alone shows that the stored
                ' indexes were rewritten to match the list.
                Assert.Equal({"Bravo", "Alpha", "Charlie"}, Stored("select Description from Components order by ItemIndex").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))))

                SaveAndReopen(form, watcher, "N33RD")
                Assert.Equal({"Bravo", "Alpha", "Charlie"}, Rows(form, "Eng2"))
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Adds one document by Browse and one by dropping a file, opens and removes the first, and
    ''' checks the slots, the stored copy and the opener's argument.
    ''' </summary>
    <Fact>
    Public Sub Documents_BrowseDropOpenRemove_KeepTheItemsDocuments()
        Dim dir As String = NewTempDir()
        Dim manual As String = Path.Combine(dir, "manual.txt")
        Dim drawing As String = Path.Combine(dir, "drawing.txt")
        File.WriteAllText(manual, "manual")
        File.WriteAllText(drawing, "drawing")
        ' The desktop's opener, as Open hands the document to it: it notes what it was given.
        File.WriteAllText(Path.Combine(dir, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > """ & Path.Combine(dir, "opened") & """" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(dir, "xdg-open")).WaitForExit()
        Dim searchPath As String = Environment.GetEnvironmentVariable("PATH")
        ' Prepending the folder to PATH makes this script the xdg-open that is found first; PATH
        ' is restored in Finally.
        Environment.SetEnvironmentVariable("PATH", dir & ":" & searchPath)
        Using watcher As New ModalWatcher()
            Dim form As Main = StartWithAircraft(watcher, "N34DC")
            Try
                AddItem(form, watcher, "Airframe", "Landing gear")
                SelectRows(form, "Airframe", "Landing gear")
                Dim docs As String() = Nothing
                ' The work is posted with BeginInvoke so that it runs from the dialog's own
                ' message loop once it is showing, where the nested dialogs it opens can be
                ' handled in turn.
                watcher.OnDialog = Sub(f As Form) f.BeginInvoke(New MethodInvoker(Sub()
                                       Dim d As Global.ZalvoNia.CreateItem = CType(f, Global.ZalvoNia.CreateItem)
                                       ' Browse: the file dialog, then AddItemDocument asks for a description.
                                       watcher.OnDialog = Sub(g As Form)
                                                              If TypeOf g Is Global.ZalvoNia.AddItemDocument Then
                                                                  CType(g, Global.ZalvoNia.AddItemDocument).edDocumentDesc.Text = "Maintenance manual"
                                                                  CType(g, Global.ZalvoNia.AddItemDocument).btnOK.PerformClick()
                                                              Else
                                                                  ChooseFile(g, manual)
                                                              End If
                                                          End Sub
                                       d.btnBrowseDocuments.PerformClick()
                                       ' Drop: a file dragged from the desktop onto the list.
                                       watcher.OnDialog = Sub(g As Form)
                                                              CType(g, Global.ZalvoNia.AddItemDocument).edDocumentDesc.Text = "Drawing"
                                                              CType(g, Global.ZalvoNia.AddItemDocument).btnOK.PerformClick()
                                                          End Sub
                                       Dim data As New DataObject(DataFormats.FileDrop, New String() {drawing})
                                       ' The drop carries the drawing's path as a file list, with
                                       ' Copy both allowed and chosen, as a drag from the desktop
                                       ' would.
                                       Raise(d.DocumentsListView, "OnDragDrop", New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
                                       ' The document list is captured before the removal, so both
                                       ' descriptions must appear in it.
                                       docs = d.DocumentsListView.Items.Cast(Of ListViewItem)().Select(Function(r) r.Text).ToArray()
                                       ' Open the first, then remove it.
                                       d.DocumentsListView.Items(0).Selected = True
                                       d.btnOpenDocument.PerformClick()
                                       ' The queued Yes answers the confirmation that Delete asks.
                                       watcher.Answers.Enqueue(DialogResult.Yes)
                                       d.btnDeleteDocument.PerformClick()
                                       d.btnOK.PerformClick()
                                   End Sub))
                ' Edit Item opens CreateItem on the selected row; this call returns after OK
                ' closes it.
                Button(form, "Airframe", "EditItem").PerformClick()
                Assert.Equal({"Maintenance manual", "Drawing"}, docs)
                Dim t As DataTable = Stored("select DocDesc1, DocName1, DocDesc2, DocName2 from Components")
                ' Removing the first document empties slot 1 and leaves the drawing in slot 2, so
                ' slots are not moved together.
                Assert.Equal("", t.Rows(0)("DocDesc1"))
                Assert.Equal("Drawing", t.Rows(0)("DocDesc2"))
                ' The stored name in DocName2 refers to a copy in a Documents folder beside the
                ' primary database.
                Dim copy As String = Path.Combine(Path.GetDirectoryName(Main.m_PrimaryDBPath), "Documents", CStr(t.Rows(0)("DocName2")))
                ' The copy holds the dropped file's content, so the document was copied and not
                ' only referenced.
                Assert.Equal("drawing", File.ReadAllText(copy))

                SaveAndReopen(form, watcher, "N34DC")
                SelectRows(form, "Airframe", "Landing gear")
                watcher.OnDialog = Sub(f As Form)
                                       docs = CType(f, Global.ZalvoNia.CreateItem).DocumentsListView.Items.Cast(Of ListViewItem)().Select(Function(r) r.Text).ToArray()
                                       ' The dialog is only read and then cancelled, so nothing
                                       ' changes.
                                       f.DialogResult = DialogResult.Cancel
                                   End Sub
                Button(form, "Airframe", "EditItem").PerformClick()
                Assert.Equal({"Drawing"}, docs)
                Dim sw As Stopwatch = Stopwatch.StartNew()
                ' The opener runs as a separate process, so the test polls for its output for up
                ' to 5 s.
                Do Until File.Exists(Path.Combine(dir, "opened")) OrElse sw.ElapsedMilliseconds > 5000
                    Threading.Thread.Sleep(50)
                Loop
                ' The opened file holds the path Open passed; reading that path must give the
                ' manual's content.
                Assert.Equal("manual", File.ReadAllText(File.ReadAllText(Path.Combine(dir, "opened")).Trim()))
            Finally
                Finish(form)
                Environment.SetEnvironmentVariable("PATH", searchPath)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Drives the date calculator opened from CreateItem through days, months and years, then
    ''' copies the result to the clipboard.
    ''' </summary>
    <Fact>
    Public Sub DateCalculator_FromCreateItem_AddsDaysMonthsYearsAndCopies()
        Using watcher As New ModalWatcher()
            Dim form As Main = StartWithAircraft(watcher, "N35DT")
            Try
                Dim results As New List(Of String)
                Dim copied As String = Nothing
                watcher.OnDialog = Sub(f As Form) f.BeginInvoke(New MethodInvoker(Sub()
                                       ' The calculator is opened by a click on the image and is
                                       ' modeless, so it is found among the open forms instead of
                                       ' through the dialog handler.
                                       Raise(CType(f, Global.ZalvoNia.CreateItem).imgCalculator, "OnClick", EventArgs.Empty)
                                       Dim c As Global.ZalvoNia.DateIntervalCalculator = OpenForm(Of Global.ZalvoNia.DateIntervalCalculator)()
                                       ' 31 January 2024 is chosen because a month later falls
                                       ' past the end of a leap February.
                                       c.dateInitialDate.Value = New Date(2024, 1, 31)
                                       ' Typed and taken (as Enter does), then typed again and Calculate clicked at once.
                                       c.numInterval.Text = "3"
                                       c.numInterval.Text = "30"
                                       c.btnCalculate.PerformClick()
                                       ' 30 days from 31 January 2024 is 1 March 2024 (29 days
                                       ' reach 29 February), so the result shows that the second
                                       ' value, 30, was used rather than 3.
                                       results.Add(c.edCalculatedDueDate.Text)
                                       c.radioMonths.Checked = True
                                       c.numInterval.Value = 1
                                       c.btnCalculate.PerformClick()
                                       ' One month from 31 January gives 29 February 2024: the day
                                       ' is cut back to the last day of the shorter month.
                                       results.Add(c.edCalculatedDueDate.Text)
                                       c.radioYears.Checked = True
                                       c.numInterval.Value = 2
                                       c.btnCalculate.PerformClick()
                                       ' Two years from 31 January 2024 gives 31 January 2026.
                                       results.Add(c.edCalculatedDueDate.Text)
                                       c.btnCopy.PerformClick()
                                       ' The clipboard is read right after Copy, while the last
                                       ' result, the two-year date, is still in it.
                                       copied = Clipboard.GetText()
                                       c.Close()
                                       f.DialogResult = DialogResult.Cancel
                                   End Sub))
                Button(form, "Airframe", "AddItem").PerformClick()
                Assert.Equal({New Date(2024, 3, 1), New Date(2024, 2, 29), New Date(2026, 1, 31)}.Select(Function(d) d.ToShortDateString()), results)
                Assert.Equal(New Date(2026, 1, 31).ToShortDateString(), copied)
                ' Copy also reports with a message, recorded among the watcher's messages.
                Assert.Contains("Calculated date has been placed on clipboard.", watcher.Messages)
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Shows the component card of a component item, prints its report and checks that a
    ''' non-component item is refused.
    ''' </summary>
    <Fact>
    Public Sub ComponentCard_ForAComponent_ShowsTheCardAndItsReport()
        Using watcher As New ModalWatcher()
            Dim form As Main = StartWithAircraft(watcher, "N36CC")
            Try
                ' The component has life of part 1500 and 120 hours since new; the card shows
                ' these values.
                AddItem(form, watcher, "Eng1", "Starter", "Component", "Hours", "1500", Sub(d)
                                                                                          d.edAssyPartNum.Text = "ST-1"
                                                                                          d.edSerialNum.Text = "SN42"
                                                                                          d.edCompGen_SinceNew.Text = "120"
                                                                                      End Sub)
                AddItem(form, watcher, "Eng1", "Oil filter AD")
                Dim card As New List(Of String)
                Dim report As String = Nothing
                watcher.OnDialog = Sub(f As Form)
                                       If TypeOf f Is Global.ZalvoNia.ComponentCard Then
                                           Dim c As Global.ZalvoNia.ComponentCard = CType(f, Global.ZalvoNia.ComponentCard)
                                           card.AddRange({c.edRegistrationNum.Text, c.edPartName.Text, c.edMNPartNum.Text, c.edSerialNum.Text, c.edTotalHours.Text, c.edLifeOfPart.Text, c.edTSOH.Text})
                                           ' Print is posted so that the card's handler returns
                                           ' first; the report window it opens then goes to the
                                           ' other branch.
                                           c.BeginInvoke(New MethodInvoker(AddressOf c.btnPrint.PerformClick))
                                       Else
                                           Dim v As Control = f.Controls.Find("ReportViewer1", True)(0)
                                           ' The report viewer's text is taken from its child
                                           ' controls, joined with spaces, only to check that the
                                           ' part name appears.
                                           report = String.Join(" ", v.Controls.Cast(Of Control)().Select(Function(x) x.Text))
                                           f.Close()
                                           ' Once the report is closed, the card still open behind
                                           ' it is closed with its own Close button.
                                           Application.OpenForms.OfType(Of Global.ZalvoNia.ComponentCard)().Single().btnClose.PerformClick()
                                       End If
                                   End Sub
                ShowSection(form, "Eng1")
                SelectRows(form, "Eng1", "Starter")
                form.ContextComponentCardToolStripMenuItem.PerformClick()
                ' The card shows registration, part name, part number, serial number, total hours
                ' 120 (the since-new value), life of part 1500 and N/A for time since overhaul.
                Assert.Equal({"N36CC", "Starter", "ST-1", "SN42", "120", "1500", "N/A"}, card)
                Assert.Contains("Starter", report)

                SelectRows(form, "Eng1", "Oil filter AD")
                form.ContextComponentCardToolStripMenuItem.PerformClick()
                ' The AD is not a component, so the card is refused with a message instead of a
                ' dialog.
                Assert.StartsWith("Selected item is not a component.", watcher.Messages.Last())
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Opens the text search from the Item column's header and steps through the matches.
    ''' </summary>
    <Fact>
    Public Sub TextSearch_FromAColumnHeader_FindsAndFindsNext()
        Using watcher As New ModalWatcher()
            Dim form As Main = StartWithAircraft(watcher, "N37TS")
            Try
                For Each d As String In {"Nose gear strut", "Fuel pump", "Main gear strut"}
                    AddItem(form, watcher, "Prop1", d)
                Next
                ' Opened a second time, the user clicks the Item column's header.
                SaveAndReopen(form, watcher, "N37TS")
                ShowSection(form, "Prop1")
                ' Column 4 is the Item column, whose header opens the search.
                ClickHeader(List(form, "Prop1"), 4)
                Dim search As Global.ZalvoNia.TextSearch = OpenForm(Of Global.ZalvoNia.TextSearch)()
                ' Upper-case STRUT is expected to match lower-case "strut", so the search ignores
                ' case.
                search.edSearchString.Text = "STRUT"
                search.btnSearch.PerformClick()
                ' The first match from the top is the only row selected.
                Assert.Equal({"Nose gear strut"}, List(form, "Prop1").SelectedItems.Cast(Of ListViewItem)().Select(Function(r) r.SubItems(4).Text))
                search.btnFindNext.PerformClick()
                ' Find Next moves on to the next match, skipping "Fuel pump".
                Assert.True(Row(form, "Prop1", "Main gear strut").Selected)
                search.btnFindNext.PerformClick()
                ' A third search finds no further match and reports "Text not found.".
                Assert.Equal("Text not found.", watcher.Messages.Last())
                search.Close()
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

#End Region

#Region "Rules"

    ''' <summary>
    ''' Checks CreateItem's rules: description required, numeric key filtering and date fields that
    ''' keep only real dates, then saves a date-tracked item.
    ''' </summary>
    <Fact>
    Public Sub CreateItem_Validation_DescriptionRequiredNumbersOnlyDatesAsDates()
        Using watcher As New ModalWatcher()
            Dim form As Main = StartWithAircraft(watcher, "N90VA")
            Try
                Dim errorText As String = Nothing
                Dim stillOpen As Boolean
                Dim handled As New List(Of Boolean)
                Dim dueDate As String = Nothing
                watcher.OnDialog = Sub(f As Form) f.BeginInvoke(New MethodInvoker(Sub()
                                       Dim d As Global.ZalvoNia.CreateItem = CType(f, Global.ZalvoNia.CreateItem)
                                       ' The description is required: OK keeps the dialog open and marks the field.
                                       FillItem(d, "AD", "", "Hours", "100")
                                       d.btnOK.PerformClick()
                                       errorText = d.ErrMsg.GetError(d.edItemDesc)
                                       ' The dialog is still open only if it is visible and OK did
                                       ' not set a DialogResult.
                                       stillOpen = d.Visible AndAlso d.DialogResult = DialogResult.None
                                       ' Numeric fields take digits, one decimal separator and a leading minus only.
                                       For Each k As Char In "5a..-"
                                           Dim e As New KeyPressEventArgs(k)
                                           Raise(d.edItemGen_Interval, "OnKeyPress", e)
                                           handled.Add(e.Handled)
                                           ' An accepted character is appended by hand, so that
                                           ' the next key is checked against the text a real text
                                           ' box would hold.
                                           If Not e.Handled Then d.edItemGen_Interval.Text &= k
                                       Next
                                       Dim minus As New KeyPressEventArgs("-"c)
                                       d.edItemGen_Interval.Text = ""
                                       ' On an empty field "-" is accepted as a leading minus, the
                                       ' sixth and last False.
                                       Raise(d.edItemGen_Interval, "OnKeyPress", minus)
                                       handled.Add(minus.Handled)
                                       ' A date typed in a date field is kept as a date; text that is no date is not.
                                       FillItem(d, "AD", "Annual inspection", "DateOnly", "March 5, 2027")
                                       ' Focus is moved into the date field and out again so that
                                       ' its leave handling turns the typed text into a date.
                                       d.dtItemDate_DueDate.Focus()
                                       d.edItemDesc.Focus()
                                       ' Month 31 is no date, so after leaving the field the text
                                       ' goes back to the last valid date, 5 March 2027, as the
                                       ' assertion expects.
                                       d.dtItemDate_DueDate.Text = "31/31/2027"
                                       d.dtItemDate_DueDate.Focus()
                                       d.edItemDesc.Focus()
                                       dueDate = d.dtItemDate_DueDate.Text
                                       d.btnOK.PerformClick()
                                   End Sub))
                Button(form, "Airframe", "AddItem").PerformClick()
                Assert.Equal("Item description required", errorText)
                Assert.True(stillOpen)
                Assert.Equal({False, True, False, True, True, False}, handled)
                Assert.Equal(New Date(2027, 3, 5).ToShortDateString(), dueDate)
                Assert.Equal({"Annual inspection"}, Rows(form, "Airframe"))
                ' The date item stores its date as ProjectedDate in the short date format.
                Assert.Equal(New Date(2027, 3, 5).ToShortDateString(), Query(Main.m_WorkDBPath, "select ProjectedDate from Components").Rows(0)(0))
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' The row colours of the detail lists: overdue red, due within the alert days (7) yellow. The
    ''' airframe (1000 h, 200 cycles, 300 RIN, 400 landings, 1 a day each) takes each track-by.
    ''' </summary>
    <Fact>
    Public Sub DueState_ForEachTrackBy_ColoursTheRows()
        Using watcher As New ModalWatcher()
            Dim form As Main = StartWithAircraft(watcher, "N91DU")
            Try
                Dim totals As New Dictionary(Of String, Integer) From {{"Hours", 1000}, {"Cycles", 200}, {"RIN", 300}, {"Landings", 400}}
                For Each kv As KeyValuePair(Of String, Integer) In totals
                    Dim total As Integer = kv.Value
                    AddItem(form, watcher, "Airframe", kv.Key & " later", "AD", kv.Key, "100")
                    AddItem(form, watcher, "Airframe", kv.Key & " soon", "AD", kv.Key, "5")
                    ' total is copied into a local before the lambda so that the value used is
                    ' that of this loop pass.
                    AddItem(form, watcher, "Airframe", kv.Key & " overdue", "AD", kv.Key, "10", Sub(d) d.edItemGen_InstalledCW.Text = (total - 50).ToString())
                Next
                AddItem(form, watcher, "Airframe", "Date later", "AD", "DateOnly", Today.AddDays(100).ToShortDateString())
                AddItem(form, watcher, "Airframe", "Date soon", "AD", "DateOnly", Today.AddDays(3).ToShortDateString())
                AddItem(form, watcher, "Airframe", "Date overdue", "AD", "DateOnly", Today.AddDays(-1).ToShortDateString())
                ' The component is overdue because its accumulated usage of 150 is past its life
                ' of part of 100.
                AddItem(form, watcher, "Airframe", "Component overdue", "Component", "Hours", "100", Sub(d) d.edAccumUsage.Text = "150")
                ' The engine counts its own 500 hours: installed at 400 with interval 50 it was
                ' due at 450, which is past.
                AddItem(form, watcher, "Eng1", "Engine overdue", "AD", "Hours", "50", Sub(d) d.edItemGen_InstalledCW.Text = "400")
                AddItem(form, watcher, "APU", "APU overdue", "Inspection", "DateOnly", Today.AddDays(-10).ToShortDateString())

                For Each name As String In {"Hours", "Cycles", "RIN", "Landings", "Date"}
                    ' Only the description cell's back colour is checked; the "later" rows must be
                    ' neither red nor yellow.
                    Assert.NotEqual(Drawing.Color.Red, Row(form, "Airframe", name & " later").SubItems(4).BackColor)
                    Assert.NotEqual(Drawing.Color.Yellow, Row(form, "Airframe", name & " later").SubItems(4).BackColor)
                    Assert.Equal(Drawing.Color.Yellow, Row(form, "Airframe", name & " soon").SubItems(4).BackColor)
                    Assert.Equal(Drawing.Color.Red, Row(form, "Airframe", name & " overdue").SubItems(4).BackColor)
                Next
                Assert.Equal(Drawing.Color.Red, Row(form, "Airframe", "Component overdue").SubItems(4).BackColor)
                Assert.Equal(Drawing.Color.Red, Row(form, "Eng1", "Engine overdue").SubItems(4).BackColor)
                Assert.Equal(Drawing.Color.Red, Row(form, "APU", "APU overdue").SubItems(4).BackColor)
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Drops six files on a new item and then on a saved one, checking that documents need a stored
    ''' item and that no more than five are kept.
    ''' </summary>
    <Fact>
    Public Sub Documents_FiveAtMost_AndOnlyOnASavedItem()
        Dim dir As String = NewTempDir()
        ' Six files are prepared for five slots, so the last one must be turned away.
        Dim files As String() = Enumerable.Range(1, 6).Select(Function(n) Path.Combine(dir, "doc" & n & ".txt")).ToArray()
        For Each f As String In files
            File.WriteAllText(f, f)
        Next
        Using watcher As New ModalWatcher()
            Dim form As Main = StartWithAircraft(watcher, "N92DL")
            Try
                ' All six files arrive in one drop, so each one asks for its own description.
                Dim drop As Action(Of Global.ZalvoNia.CreateItem) = Sub(d) Raise(d.DocumentsListView, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, files), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
                ' A new item has no place for documents yet.
                ShowSection(form, "Prop2")
                watcher.OnDialog = Sub(f As Form) f.BeginInvoke(New MethodInvoker(Sub()
                                                                                   Dim d As Global.ZalvoNia.CreateItem = CType(f, Global.ZalvoNia.CreateItem)
                                                                                   FillItem(d, "AD", "Propeller overhaul", "Hours", "100")
                                                                                   ' On an item not yet added the drop is refused with
                                                                                   ' a message and no document dialog appears.
                                                                                   drop(d)
                                                                                   d.btnOK.PerformClick()
                                                                               End Sub))
                Button(form, "Prop2", "AddItem").PerformClick()
                Assert.Contains("Please add this component first before attempting to add documents to it.", watcher.Messages)

                Dim n As Integer = 0
                Dim shown As Integer
                ' browse starts True, so the later assertion shows that the Browse button was
                ' disabled once the slots were full.
                Dim browse As Boolean = True
                SelectRows(form, "Prop2", "Propeller overhaul")
                watcher.OnDialog = Sub(f As Form)
                                       If TypeOf f Is Global.ZalvoNia.CreateItem Then
                                           f.BeginInvoke(New MethodInvoker(Sub()
                                                                               Dim d As Global.ZalvoNia.CreateItem = CType(f, Global.ZalvoNia.CreateItem)
                                                                               drop(d)
                                                                               shown = d.DocumentsListView.Items.Count
                                                                               browse = d.btnBrowseDocuments.Enabled
                                                                               d.btnOK.PerformClick()
                                                                           End Sub))
                                       Else
                                           ' n counts every AddItemDocument dialog, including the
                                           ' sixth that cannot be stored, and numbers the
                                           ' descriptions.
                                           n += 1
                                           Dim a As Global.ZalvoNia.AddItemDocument = CType(f, Global.ZalvoNia.AddItemDocument)
                                           a.edDocumentDesc.Text = "Document " & n
                                           a.BeginInvoke(New MethodInvoker(Sub()
                                                                               a.btnOK.PerformClick()
                                                                               ' When no slot is left, OK does not close the
                                                                               ' dialog, so it is cancelled to let the remaining
                                                                               ' drop finish.
                                                                               If a.Visible Then a.btnCancel.PerformClick() ' no slot left: the dialog stays
                                                                           End Sub))
                                       End If
                                   End Sub
                Button(form, "Prop2", "EditItem").PerformClick()
                Assert.Equal(6, n)
                ' The list shows five documents after the drop, one per slot.
                Assert.Equal(5, shown)
                Assert.False(browse)
                Assert.Contains("No space to store requested document, so document will not be stored.", watcher.Messages)
                Dim t As DataTable = Query(Main.m_WorkDBPath, "select DocDesc1, DocDesc2, DocDesc3, DocDesc4, DocDesc5 from Components")
                ' The five slots hold the first five documents in the order dropped; the
                ' descriptions are compared as read from the table.
                Assert.Equal({"Document 1", "Document 2", "Document 3", "Document 4", "Document 5"}, t.Rows(0).ItemArray.Select(Function(v) CStr(v)))
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

#End Region

End Class
