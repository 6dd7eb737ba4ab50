Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports Main = ZalvoNia.ZalvoNia
Imports Comp = ZalvoNia.ACComponent

''' <summary>
''' Back up and restore the database (Tools > Database Utilities), export an aircraft and import
''' it with Import ZalvoNia Files / Import ZalvoNia 2.x Files; then the rules they rest on.
''' </summary>
Public Class DataManagementJobTests

    ''' <summary>
    ''' Adds one aircraft before backing up, so the backup file has a row whose tail number can be
    ''' read back out of it.
    ''' </summary>
    <Fact>
    Public Sub Backup_CopiesTheOpenDatabaseToTheFileTheUserPicks()
        Using watcher As New ModalWatcher()
            Dim form As Main = Start(watcher)
            Try
                NewAircraft(form, watcher, "N101BK")
                ' Backup passes this path to the Browse file dialog through Choose, so the file
                ' gets the exact name and extension given here.
                Dim bak As String = Path.Combine(NewTempDir(), "fleet.mbk")
                Backup(form, watcher, bak)

                ' The success text is a fixed prefix followed by the chosen path, so only the
                ' prefix is matched.
                Assert.Contains(watcher.Messages, Function(m) m.StartsWith("Database backed up to:"))
                ' Query opens the backup as a database in its own right; finding N101BK in it
                ' shows the file holds the data and not just an empty copy.
                Assert.Equal("N101BK", Query(bak, "select TailNum from Aircraft").Rows(0)(0))
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Restore_CopiesTheBackupOverTheChosenFile_WhichFileOpenThenWorksOn()
        ' Declared outside both Using blocks so the one form outlives the first watcher, and
        ' Finally can finish it whichever block fails.
        Dim form As Main = Nothing
        ' A new file in a fresh directory, so Restore finds no existing target and queues no Yes
        ' for a replace prompt.
        Dim restored As String = Path.Combine(NewTempDir(), "restored.mdb")
        Try
            Using watcher As New ModalWatcher()
                form = Start(watcher)
                NewAircraft(form, watcher, "N102RS")
                Dim bak As String = Path.Combine(NewTempDir(), "fleet.mbk")
                Backup(form, watcher, bak)
                ' The form still works on the original database here; the restored file is only
                ' checked to exist.
                Restore(form, watcher, bak, restored)
                Assert.Contains(watcher.Messages, Function(m) m.StartsWith("Database restored to:"))
                Assert.True(File.Exists(restored))
            End Using
            ' As the message says: File > Open the restored database.
            Using watcher As New ModalWatcher()
                ' A second watcher handles the File > Open dialogs once the first watcher has been
                ' disposed.
                OpenDatabase(form, watcher, restored)
            End Using

            ' m_PrimaryDBPath is shared state and now names the restored file, not the database
            ' the form started with.
            Assert.Equal(restored, Main.m_PrimaryDBPath)
            ' Only N102RS is listed because the backup was taken right after that aircraft was
            ' added.
            Assert.Equal({"N102RS"}, Tails(form))
        Finally
            If form IsNot Nothing Then Finish(form)
        End Try
    End Sub

    <Fact>
    Public Sub ExportAircraft_WritesTheAircraftAndItsItems_DescriptionsEncrypted()
        Using watcher As New ModalWatcher()
            Dim form As Main = Start(watcher)
            Try
                ' The export needs an aircraft and two items so the component count and the
                ' descriptions can be checked.
                NewAircraft(form, watcher, "N103EX")
                AddItems(form, watcher, "Oil filter", "Spark plugs")
                Dim mxl As String = Path.Combine(NewTempDir(), "n103ex.mxl")
                ' plain is False, so no Ctrl key event reaches the Export button and the default
                ' (non-plain) format is written.
                Export(form, watcher, "N103EX", mxl, False)

                ' The count message is the last one recorded, and it carries more text around the
                ' count and path, so Contains is used.
                Assert.Contains("2 components written to " & mxl, watcher.Messages(watcher.Messages.Count - 1))
                Dim doc As New Xml.XmlDocument()
                doc.Load(mxl)
                Assert.Equal("Aircraft", doc.DocumentElement.Name)
                Assert.Equal("N103EX", doc.SelectSingleNode("/Aircraft/TailNum").InnerText)
                ' The XPath takes every Description under every Components element, so two nodes
                ' mean both items were written.
                Dim descs As List(Of String) = doc.SelectNodes("/Aircraft/Components/Description").Cast(Of Xml.XmlNode)().Select(Function(n) n.InnerText).ToList()
                Assert.Equal(2, descs.Count)
                ' The typed text is not in the file, so the descriptions are not written as
                ' entered.
                Assert.DoesNotContain("Oil filter", descs)
                ' The file holds them as the database does.
                Assert.Equal(Rows(Main.m_PrimaryDBPath, "select Description from Components order by ItemIndex"), descs)
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    ''' <summary>Export from one database, then Import ZalvoNia Files into another.</summary>
    <Fact>
    Public Sub ImportZalvoNiaFiles_ReadsAnExportIntoAnotherDatabase_SameAircraftAndItems()
        ' The export path is made outside both Using blocks so the second form can import the file
        ' the first one wrote.
        Dim mxl As String = Path.Combine(NewTempDir(), "n104rt.mxl")
        ' Kept because m_PrimaryDBPath is shared and the next Start replaces it.
        Dim source As String
        Using watcher As New ModalWatcher()
            Dim form As Main = Start(watcher)
            Try
                NewAircraft(form, watcher, "N104RT")
                AddItems(form, watcher, "Oil filter", "Spark plugs")
                Export(form, watcher, "N104RT", mxl, False)
                source = Main.m_PrimaryDBPath
            Finally
                Finish(form)
            End Try
        End Using

        Using watcher As New ModalWatcher()
            Dim form As Main = Start(watcher)
            Try
                ' A second Start must give another database; otherwise the comparisons below would
                ' read one file against itself.
                Assert.NotEqual(source, Main.m_PrimaryDBPath)
                ' An empty tail leaves the import to the tail held in the file.
                Import(form, watcher, form.ImportZalvoNiaFilesToolStripMenuItem, mxl, "")

                ' The whole message is matched, including the two spaces after the count sentence.
                Assert.Contains("2 items imported.  Please review to make certain aircraft was correctly imported.", watcher.Messages)
                Assert.Equal({"N104RT"}, Tails(form))
                ' Only these columns are compared; row identifiers are not among them. Rows joins
                ' each row into one string, so the lists must match row by row.
                Const aircraft As String = "TailNum, IsFixedWing, CreatedBy, EngineCount, PropCount, AirframeHours, Eng1Hours, Prop1Hours, Tab1Text"
                Assert.Equal(Rows(source, "select " & aircraft & " from Aircraft"), Rows(Main.m_PrimaryDBPath, "select " & aircraft & " from Aircraft"))
                ' The constant already holds the from and order by clauses, so the same text
                ' follows select on both sides and both lists come back ordered by ItemIndex.
                Const items As String = "TabNumber, ItemIndex, ItemType, Description, AssyPartNum, TrackBy from Components order by ItemIndex"
                Assert.Equal(Rows(source, "select " & items), Rows(Main.m_PrimaryDBPath, "select " & items))
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    ''' <summary>Ctrl held on Export writes plain descriptions; the 2.x import reads them under a new tail.</summary>
    <Fact>
    Public Sub ImportZalvoNia2xFiles_ReadsAPlainExportUnderTheTypedTail()
        Using watcher As New ModalWatcher()
            Dim form As Main = Start(watcher)
            Try
                NewAircraft(form, watcher, "N105PL")
                AddItems(form, watcher, "Oil filter", "Spark plugs")
                Dim mxl As String = Path.Combine(NewTempDir(), "n105pl.mxl")
                ' plain is True, so Export first sends the Ctrl key event to the Export button.
                Export(form, watcher, "N105PL", mxl, True)
                Dim doc As New Xml.XmlDocument()
                doc.Load(mxl)
                ' The plain format uses the root element Aircraft-CLR instead of Aircraft.
                Assert.Equal("Aircraft-CLR", doc.DocumentElement.Name)
                ' SelectSingleNode returns the first Description, which is the first item, stored
                ' here as typed.
                Assert.Equal("Oil filter", doc.SelectSingleNode("/Aircraft-CLR/Components/Description").InnerText)

                ' The 2.x import takes the tail typed into the dialog, so the same items come in
                ' under N205PL beside the existing N105PL.
                Import(form, watcher, form.ImportZalvoNia2xFilesToolStripMenuItem, mxl, "N205PL")

                Assert.Contains("[N205PL] will be used as the tail number for the imported file.", watcher.Messages)
                Assert.Equal({"N105PL", "N205PL"}, Tails(form))
                ' {0} takes the tail; the join keeps only components whose AircraftID matches that
                ' aircraft's ID, ordered by ItemIndex so the two lists line up.
                Dim sql As String = "select c.Description from Components c join Aircraft a on a.ID = c.AircraftID where a.TailNum = '{0}' order by c.ItemIndex"
                ' Both aircraft end up with the same stored Description values, so the plain file
                ' is read back into the database's own form.
                Assert.Equal(Rows(Main.m_PrimaryDBPath, String.Format(sql, "N105PL")), Rows(Main.m_PrimaryDBPath, String.Format(sql, "N205PL")))
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ImportZalvoNiaFiles_RefusedWhileAnAircraftIsLocked()
        Using watcher As New ModalWatcher()
            Dim form As Main = Start(watcher)
            Try
                NewAircraft(form, watcher, "N106LK")
                ' Another workstation has N106LK open: its lock is in the shared database.
                Query(Main.m_PrimaryDBPath, "update Aircraft set RecLocked = 1, LockedBy = 'hangar\\other', LockedAt = 1")
                ' shown records whether any dialog opened; the handler cancels it so an unexpected
                ' import dialog would close instead of blocking the test.
                Dim shown As Boolean = False
                watcher.OnDialog = Sub(f As Form)
                                       shown = True
                                       f.DialogResult = DialogResult.Cancel
                                   End Sub

                form.ImportZalvoNiaFilesToolStripMenuItem.PerformClick()

                ' The refusal comes before the import dialog is shown.
                Assert.False(shown)
                Assert.Contains(watcher.Messages, Function(m) m.StartsWith("Unable to import new aircraft records while aircraft records are being used."))
                ' Column 1 of the first row still shows the check mark, so the refusal left the
                ' other workstation's lock in place.
                Assert.Equal("√", form.AllAircraftListView.Items(0).SubItems(1).Text)
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ImportAircraft_AFileThatIsNotAnAircraftFile_AddsNothing()
        Using watcher As New ModalWatcher()
            Dim form As Main = Start(watcher)
            Try
                Dim other As String = Path.Combine(NewTempDir(), "workorder.mxl")
                ' The file is well-formed XML with a TailNum, but its root is WorkOrder instead of
                ' an aircraft root.
                File.WriteAllText(other, "<?xml version=""1.0""?><WorkOrder><TailNum>N107WO</TailNum><Task>Oil change</Task></WorkOrder>")

                Import(form, watcher, form.ImportZalvoNiaFilesToolStripMenuItem, other, "")

                Assert.Empty(Tails(form))
                ' 0L matches the Long the count cell holds; a boxed Integer 0 would not be Equal
                ' to it.
                Assert.Equal(0L, Query(Main.m_PrimaryDBPath, "select count(*) from Aircraft").Rows(0)(0))
                ' No item count is reported for a file that adds nothing.
                Assert.DoesNotContain(watcher.Messages, Function(m) m.Contains("items imported"))
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Restore_OverTheOpenDatabase_TheProgramGoesOnWithTheRestoredData()
        Using watcher As New ModalWatcher()
            Dim form As Main = Start(watcher)
            Try
                NewAircraft(form, watcher, "N108KP")
                Dim bak As String = Path.Combine(NewTempDir(), "fleet.mbk")
                ' The backup holds only N108KP.
                Backup(form, watcher, bak)
                ' N108GO exists only in the open database, after the backup.
                NewAircraft(form, watcher, "N108GO")
                Assert.Equal({"N108GO", "N108KP"}, Tails(form))

                ' The target is the open database itself, so Restore queues Yes for the replace
                ' question.
                Restore(form, watcher, bak, Main.m_PrimaryDBPath)
                Assert.Contains("Selected database already exists." & vbNewLine & "Do you want to replace it?", watcher.Messages)
                ' Refresh rereads the list from the file that was just overwritten.
                form.RefreshToolStripMenuItem.PerformClick()
                Assert.Equal({"N108KP"}, Tails(form))

                ' A new aircraft can still be added after the restore, and it is listed beside the
                ' restored one.
                NewAircraft(form, watcher, "N108NW")
                Assert.Equal({"N108KP", "N108NW"}, Tails(form))
            Finally
                Finish(form)
            End Try
        End Using
    End Sub

#Region "Helpers"

    ''' <summary>File > New Aircraft: the wizard with the tail, its creator and the required hours.</summary>
    Private Shared Sub NewAircraft(ByVal form As Main, ByVal watcher As ModalWatcher, ByVal tail As String)
        ' Fills the wizard's required fields, average engine and prop hours included, then presses
        ' OK inside the deferred work so any message boxes OK raises reach the watcher.
        OnDialog(Of Global.ZalvoNia.CreateAircraft)(watcher, Sub(w)
                                                                 w.edAircraftRegNum.Text = tail
                                                                 w.edCreatedBy.Text = "Tester"
                                                                 w.edAirframeActHours.Text = "1200"
                                                                 w.edEng1ActHours.Text = "300"
                                                                 w.edEng1AvgHours.Text = "1"
                                                                 w.edProp1ActHours.Text = "200"
                                                                 w.edProp1AvgHours.Text = "1"
                                                                 w.btnOK.PerformClick()
                                                             End Sub)
        ' The menu opens the wizard modally; the handler set above runs while this call waits.
        form.NewToolStripMenuItem.PerformClick()
        ' Checked only after the modal work has returned.
        watcher.AssertNoFailures()
    End Sub

    ''' <summary>
    ''' Opens the selected (first) aircraft for exclusive use, adds airframe items as CreateItem
    ''' does (AddComponent into the work database) and saves with Save + Close.
    ''' </summary>
    Private Shared Sub AddItems(ByVal form As Main, ByVal watcher As ModalWatcher, ByVal ParamArray descs() As String)
        ' AddItems always works on the first row, so callers must have just one aircraft, or the
        ' wanted one first.
        form.AllAircraftListView.Items(0).Selected = True
        ' Exclusive use keeps the opened aircraft editable, so Save + Close can write the items
        ' back to the primary database.
        OnDialog(Of Global.ZalvoNia.ExclusiveUseOption)(watcher, Sub(d) d.btnExclusive.PerformClick())
        form.OpenAircraftSelectToolStripBtn.PerformClick()
        For i As Integer = 0 To descs.Length - 1
            Dim item As New Global.ZalvoNia.ACComponent
            ' The open sets m_nSelectedAircraftID, which ties each item to the aircraft.
            item.AircraftID = Main.m_nSelectedAircraftID
            item.TabNumber = Comp._Tabs.Airframe
            ' ItemIndex starts at 1: for two descriptions the items get 1 and 2, with part numbers
            ' PN-1 and PN-2.
            item.ItemIndex = i + 1
            item.ItemType = _ItemType.Component
            item.TrackBy = Comp._TrackBy.Cycles
            item.Desc = descs(i)
            item.AssyPartNum = "PN-" & (i + 1)
            item.EnteredOn = Now
            Assert.True(item.AddComponent(item, False))
        Next
        ' The items were written to the work database; only Save + Close puts them into the
        ' primary one that the export and the Rows checks read.
        form.SaveCloseAircraftDetailToolStripBtn.PerformClick()
        watcher.AssertNoFailures()
    End Sub

    ''' <summary>Tools > Database Utilities > Backup Database, Browse to the file, OK.</summary>
    Private Shared Sub Backup(ByVal form As Main, ByVal watcher As ModalWatcher, ByVal file As String)
        OnDialog(Of Global.ZalvoNia.BackupDatabase)(watcher, Sub(d)
                                                                 ' Browse opens a file dialog that Choose answers
                                                                 ' with the file, then OK runs the backup.
                                                                 Choose(file, Sub() d.btnBrowse.PerformClick())
                                                                 d.btnOK.PerformClick()
                                                             End Sub)
        form.BackupDatabaseToolStripMenuItem.PerformClick()
        watcher.AssertNoFailures()
        Assert.True(IO.File.Exists(file))
    End Sub

    ''' <summary>Tools > Database Utilities > Restore Database: from, to, OK (Yes to replacing).</summary>
    Private Shared Sub Restore(ByVal form As Main, ByVal watcher As ModalWatcher, ByVal from As String, ByVal target As String)
        OnDialog(Of Global.ZalvoNia.RestoreDatabase)(watcher, Sub(d)
                                                                  ' Each Browse gets its own Choose, so the two file
                                                                  ' dialogs are answered in turn with the source and
                                                                  ' then the target.
                                                                  Choose(from, Sub() d.btnBrowseRestoreFrom.PerformClick())
                                                                  Choose(target, Sub() d.btnBrowseRestoreDatabaseTo.PerformClick())
                                                                  ' Yes is queued only when a replace question will
                                                                  ' come; an unused answer would stay in the queue for
                                                                  ' a later message box.
                                                                  If File.Exists(target) Then watcher.Answers.Enqueue(DialogResult.Yes)
                                                                  d.btnOK.PerformClick()
                                                              End Sub)
        form.RestoreDatabaseToolStripMenuItem.PerformClick()
        watcher.AssertNoFailures()
    End Sub

    ''' <summary>
    ''' Tools > Export Aircraft Details for the aircraft with this tail: Browse, Export (with Ctrl
    ''' pressed on the Export button first when plain), Close.
    ''' </summary>
    Private Shared Sub Export(ByVal form As Main, ByVal watcher As ModalWatcher, ByVal tail As String, ByVal file As String, ByVal plain As Boolean)
        ' SubItems(2) is the tail column; First throws if no row has this tail.
        form.AllAircraftListView.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(2).Text = tail).Selected = True
        OnDialog(Of Global.ZalvoNia.ExportAircraft)(watcher, Sub(d)
                                                                 Choose(file, Sub() d.btnBrowse.PerformClick())
                                                                 If plain Then
                                                                     ' OnKeyDown is protected on Control, so it is called
                                                                     ' by reflection on the Export button; Keys.Control
                                                                     ' in the data makes the event report Ctrl held, as
                                                                     ' before a real click.
                                                                     GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(d.btnExport, {New KeyEventArgs(Keys.Control Or Keys.Space)})
                                                                 End If
                                                                 d.btnExport.PerformClick()
                                                                 ' Close ends the modal dialog so the menu call can
                                                                 ' return.
                                                                 d.btnClose.PerformClick()
                                                             End Sub)
        form.ExportAircraftDetailsToolStripMenuItem.PerformClick()
        watcher.AssertNoFailures()
    End Sub

    ''' <summary>One of the import menu items: Browse to the file, type the tail (if any), Import, Close.</summary>
    Private Shared Sub Import(ByVal form As Main, ByVal watcher As ModalWatcher, ByVal menuItem As ToolStripMenuItem, ByVal file As String, ByVal tail As String)
        OnDialog(Of Global.ZalvoNia.ImportAircraft)(watcher, Sub(d)
                                                                 Choose(file, Sub() d.btnBrowse.PerformClick())
                                                                 ' An empty tail is typed for the standard import;
                                                                 ' the 2.x import is given the new tail.
                                                                 d.edTailNum.Text = tail
                                                                 d.btnImport.PerformClick()
                                                                 d.btnClose.PerformClick()
                                                             End Sub)
        menuItem.PerformClick()
        watcher.AssertNoFailures()
    End Sub

    ''' <summary>
    ''' Works the program's dialog of type T once the watcher hands it over, after the watcher's
    ''' tick (the dialog opens nested file dialogs and message boxes); other new modal windows are
    ''' left to the watcher that <see cref="Choose"/> starts. A failure closes the dialog and
    ''' fails the test.
    ''' </summary>
    Private Shared Sub OnDialog(Of T As Form)(ByVal watcher As ModalWatcher, ByVal work As Action(Of T))
        ' Forms of other types are ignored here and left to the watcher Choose starts. Later
        ' defers the work past the watcher's tick, so dialogs the work opens can still be
        ' answered.
        watcher.OnDialog = Sub(f As Form)
                               If Not TypeOf f Is T Then Return
                               watcher.Later(f, Sub() work(CType(f, T)))
                           End Sub
    End Sub

    ''' <summary>A file dialog that the action opens is answered with this file (its own watcher).</summary>
    Private Shared Sub Choose(ByVal file As String, ByVal action As Action)
        ' This watcher lives only while the action runs and answers any form it is handed with
        ' ChooseFile; disposing it ends that handling.
        Using w As New ModalWatcher(Sub(f As Form) ChooseFile(f, file))
            action()
        End Using
    End Sub

    Private Shared Function Tails(ByVal form As Main) As String()
        ' Column 2 of each list row is the tail number, read in list order.
        Return form.AllAircraftListView.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(2).Text).ToArray()
    End Function

    Private Shared Function Rows(ByVal file As String, ByVal sql As String) As List(Of String)
        ' Each row becomes one string of its values joined by "|", so two result sets compare with
        ' Assert.Equal row by row.
        Return Query(file, sql).Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray)).ToList()
    End Function

#End Region

End Class
