' Event handlers and helpers on the main aircraft form that act on the component detail tabs and
' on the menus. The ten detail tabs (airframe, four engines, four propellers, APU) are identified
' both by TabControl2's selected page and by a number from 1 to 10. GetSelectedTabNumber,
' btnAddItem_Click and UpdateActivePageItemNumbers use the same mapping, so their orders must stay
' in step. Adding an item opens CreateItem in add mode, then refreshes that tab's list, rewrites
' each row's stored index from its list position and refreshes again. The form flags
' m_bPageLoaded, m_bIgnoreTextChange, m_bNewAircraft and m_bRecordChanged decide when an edit
' marks the record modified in the title bar.
Option Strict Off

Imports System
Imports System.Drawing
Imports System.Data
Imports System.Data.OleDb
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Threading
Imports gCursor
Imports System.Security.Principal
Imports SkinSoft.OSSkin


Partial Public Class ZalvoNia
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a work card from the rows selected in the quick due list. Each row's Tag holds an
    ''' ACComponent, which is given the current aircraft ID and reloaded by FindComponent before it
    ''' goes into the list handed to WorkCard. A row whose lookup fails is reported and left out, so
    ''' the card can open with fewer items than were selected, or with none.
    ''' </summary>
    Private Sub btnDetailQuickDueWorkCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetailQuickDueWorkCard.Click

        Dim cmpList As ArrayList

        'Get selected items from quick due component view
        Dim listitems As ListView.SelectedListViewItemCollection
        Dim selItem As ListViewItem

        listitems = QuickDueListView.SelectedItems
        ' With nothing selected, the handler stops before any dialog opens or the cursor changes.
        If listitems.Count = 0 Then
            MsgBox("Please select the items to include on your" & vbCrLf & _
                   "work card and try again." & vbCrLf & vbCrLf & _
                   "NOTE: To select more than one item, hold down" & vbCrLf & _
                   "the CTRL key and click on the lines to include.", _
                   MsgBoxStyle.Exclamation, "Notice")
            Exit Sub
        End If

        ' The reminder dialog shows unless the user setting hides it; cancelling it ends the
        ' handler before the wait cursor is set.
        If My.Settings.HideWorkCardReminder = False Then
            Dim inst As New WorkCardInfo
            If inst.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        Me.Cursor = Cursors.WaitCursor
        Dim cmp As ACComponent

        ' The capacity is the selection count, which is the most the list can hold.
        cmpList = New ArrayList(listitems.Count)
        For Each selItem In listitems

            cmp = New ACComponent
            ' The Tag is assigned without a cast, which Option Strict Off allows; it must hold an
            ' ACComponent.
            cmp = selItem.Tag
            cmp.AircraftID = m_SelectedAircraft.AircraftID
            ' FindComponent is also given cmp as its output, so on success the same object holds
            ' the reloaded details when it is added.
            If cmp.FindComponent(cmp.ComponentID, cmp) = True Then
                cmpList.Add(cmp)
            Else
                MsgBox("Error retrieving item details.", MsgBoxStyle.Exclamation)
            End If
        Next selItem

        'Open Work Card form
        Dim wc As New WorkCard

        wc.ComponentList = cmpList

        ' The components carry m_SelectedAircraft's ID, while the card's aircraft is looked up by
        ' the text in the tail number box.
        wc.AircraftItem = New Aircraft
        wc.AircraftItem.TailNum = Me.edTailNum.Text
        ' The cursor is reset on this path because the reset at the end of the handler is skipped.
        If wc.AircraftItem.FindAircraftInWorkDB(wc.AircraftItem.TailNum, wc.AircraftItem) = False Then
            MsgBox("Error retrieving Aircraft details for selected item.", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' ShowDialog blocks until the card closes, so the wait cursor stays on the main form the
        ' whole time the card is open.
        wc.ShowDialog(Me)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' After the shelved items dialog closes, all ten detail lists are reloaded with 0, whichever
    ''' tab is showing.
    ''' </summary>
    Private Sub ShelvedItemsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShelvedItemsToolStripMenuItem.Click

        Dim insts As New ShelvedItems
        insts.ShowDialog(Me)
        RefreshAirframeDetailListView(0)
        RefreshEng1DetailListView(0)
        RefreshEng2DetailListView(0)
        RefreshEng3DetailListView(0)
        RefreshEng4DetailListView(0)
        RefreshProp1DetailListView(0)
        RefreshProp2DetailListView(0)
        RefreshProp3DetailListView(0)
        RefreshProp4DetailListView(0)
        RefreshAPUDetailListView(0)

    End Sub

    ''' <summary>
    ''' Raises the notes box above nearby controls and makes it four times the tail number box
    ''' height. It then clears m_bIgnoreTextChange, so typing in the box marks the record changed
    ''' through edControl_ItemChanged. The close button is created only on the first entry. Later
    ''' entries find it as the box's first child control and only move it to the bottom-right
    ''' corner.
    ''' </summary>
    Private Sub edNotes_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edNotes.Enter

        m_bIgnoreTextChange = False
        Me.edNotes.BringToFront()
        Me.edNotes.Height = Me.edTailNum.Height * 4

        If Me.edNotes.Controls.Count > 0 Then
            Me.edNotes.Controls(0).Location = New Point(Me.edNotes.Width - 36, Me.edNotes.Size.Height - 20)
            Exit Sub
        End If

        ' This branch runs only when the box has no child controls yet, so the Click handler below
        ' is added once.
        Dim c As New Button
        c.Image = My.Resources.close
        c.Parent = Me.edNotes
        c.Size = New Size(16, 16)
        c.Location = New Point(Me.edNotes.Width - 36, Me.edNotes.Size.Height - 20)
        Me.DetailPageToolTip.SetToolTip(c, "Close notes window")
        ' ShowAlways applies to the whole DetailPageToolTip, so every tip it holds then shows even
        ' when the form is not active.
        Me.DetailPageToolTip.ShowAlways = True
        c.Cursor = Cursors.Arrow
        ' TabStop is off so that tabbing through the form does not stop on the close button.
        c.TabStop = False
        AddHandler c.Click, AddressOf FlattenNotesEditBox

    End Sub

    ''' <summary>
    ''' Collapses the notes box to one line height and moves focus to the tail number box. It does
    ''' not store the text itself; that is done in edNotes_Leave.
    ''' </summary>
    Private Sub FlattenNotesEditBox(ByVal sender As Object, ByVal e As System.EventArgs)

        Me.edNotes.SendToBack()
        Me.edNotes.Height = Me.edTailNum.Height
        Me.edTailNum.Focus()

    End Sub

    ''' <summary>
    ''' Collapses the box and writes its text into the notes field of m_SelectedAircraft that
    ''' matches the selected detail tab. If the selected page is none of the ten tabs, nothing is
    ''' stored. m_bIgnoreTextChange is set again at the end, so text changes after leaving are not
    ''' counted as edits until the box is entered again.
    ''' </summary>
    Private Sub edNotes_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edNotes.Leave

        Me.edNotes.SendToBack()
        Me.edNotes.Height = Me.edTailNum.Height

        If Me.TabControl2.SelectedTab.Equals(DetailAirframeTabPage) Then
            m_SelectedAircraft.AirframeNotes = edNotes.Text
        ElseIf Me.TabControl2.SelectedTab.Equals(DetailEng1TabPage) Then
            m_SelectedAircraft.Eng1Notes = edNotes.Text
        ElseIf Me.TabControl2.SelectedTab.Equals(DetailEng2TabPage) Then
            m_SelectedAircraft.Eng2Notes = edNotes.Text
        ElseIf Me.TabControl2.SelectedTab.Equals(DetailEng3TabPage) Then
            m_SelectedAircraft.Eng3Notes = edNotes.Text
        ElseIf Me.TabControl2.SelectedTab.Equals(DetailEng4TabPage) Then
            m_SelectedAircraft.Eng4Notes = edNotes.Text
        ElseIf Me.TabControl2.SelectedTab.Equals(DetailProp1TabPage) Then
            m_SelectedAircraft.Prop1Notes = edNotes.Text
        ElseIf Me.TabControl2.SelectedTab.Equals(DetailProp2TabPage) Then
            m_SelectedAircraft.Prop2Notes = edNotes.Text
        ElseIf Me.TabControl2.SelectedTab.Equals(DetailProp3TabPage) Then
            m_SelectedAircraft.Prop3Notes = edNotes.Text
        ElseIf Me.TabControl2.SelectedTab.Equals(DetailProp4TabPage) Then
            m_SelectedAircraft.Prop4Notes = edNotes.Text
        ElseIf Me.TabControl2.SelectedTab.Equals(DetailAPUTabPage) Then
            m_SelectedAircraft.APUNotes = edNotes.Text
        End If

        m_bIgnoreTextChange = True

    End Sub

    ''' <summary>
    ''' Maps the selected detail tab to a number: 1 is the airframe, 2 to 5 are engines 1 to 4, 6 to
    ''' 9 are propellers 1 to 4, 10 is the APU, and 0 is any other page. These match the TabNumber
    ''' values set in btnAddItem_Click and the cases in UpdateActivePageItemNumbers.
    ''' </summary>
    Public Function GetSelectedTabNumber() As Integer

        Dim num As Integer = 0

        If Me.TabControl2.SelectedTab.Equals(DetailAirframeTabPage) Then
            num = 1
        ElseIf Me.TabControl2.SelectedTab.Equals(DetailEng1TabPage) Then
            num = 2
        ElseIf Me.TabControl2.SelectedTab.Equals(DetailEng2TabPage) Then
            num = 3
        ElseIf Me.TabControl2.SelectedTab.Equals(DetailEng3TabPage) Then
            num = 4
        ElseIf Me.TabControl2.SelectedTab.Equals(DetailEng4TabPage) Then
            num = 5
        ElseIf Me.TabControl2.SelectedTab.Equals(DetailProp1TabPage) Then
            num = 6
        ElseIf Me.TabControl2.SelectedTab.Equals(DetailProp2TabPage) Then
            num = 7
        ElseIf Me.TabControl2.SelectedTab.Equals(DetailProp3TabPage) Then
            num = 8
        ElseIf Me.TabControl2.SelectedTab.Equals(DetailProp4TabPage) Then
            num = 9
        ElseIf Me.TabControl2.SelectedTab.Equals(DetailAPUTabPage) Then
            num = 10
        End If

        Return (num)

    End Function

    ''' <summary>
    ''' Opens CreateItem in add mode for the selected detail tab. It passes the tab number and that
    ''' component's total hours and cycles; the airframe tab also passes RIN and landings. The
    ''' dialog also gets the position of the selected row.
    ''' </summary>
    Private Sub btnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAirframeAddItem.Click, btnEng1AddItem.Click, btnEng2AddItem.Click, btnEng3AddItem.Click, btnEng4AddItem.Click, btnProp1AddItem.Click, btnProp2AddItem.Click, btnProp3AddItem.Click, btnProp4AddItem.Click, btnAPUAddItem.Click

        'Check user permissions
        If m_userAccessLevel = K_ACCESS_LEVEL.viewOnly Or m_bSecurityEnabled And Not (m_userAccessLevel = K_ACCESS_LEVEL.admin) Then
            ' Reached when the level is view-only, or when security is on and the user is not
            ' admin. And binds tighter than Or, and both sides are always evaluated. For example,
            ' with security on, a user whose level is neither view-only nor admin is also stopped
            ' here.
            Beep()
            MessageBox.Show("Functionality unavailable to View-Only users.", "Notice", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Asterisk)
            Exit Sub
        End If

        'Must be DialogResult.OK to accept data.

        'Get selected item from listview
        Dim dlg As New CreateItem
        Dim listitems As ListView.SelectedListViewItemCollection = Nothing

        dlg.Mode = CreateItem._Mode.K_MODE_ADD

        ' The wait cursor stays on while CreateItem is open and through the refreshes, and is
        ' reset at the end whatever the dialog returns.
        Me.Cursor = Cursors.WaitCursor

        If Me.TabControl2.SelectedTab.Equals(DetailAirframeTabPage) Then

            listitems = Me.AirframeDetailListView.SelectedItems
            dlg.TabNumber = 1
            dlg.TotalHours = Me.edAirframeTotalHours.Text
            dlg.TotalCycles = Me.edAirframeTotalCycles.Text
            dlg.TotalRIN = Me.edAirframeTotalRIN.Text
            dlg.TotalLandings = Me.edAirframeTotalLandings.Text

            Try
                ' An empty selection makes SelectedItems(0) throw, so the Catch falls back to the
                ' row count. For example, with five rows and none selected ItemIndex is 5, and
                ' with the third row selected it is 2. The other tabs use the same pattern.
                dlg.ItemIndex = Me.AirframeDetailListView.SelectedItems(0).Index + 0
            Catch ex As Exception
                dlg.ItemIndex = Me.AirframeDetailListView.Items.Count
            End Try

        ElseIf Me.TabControl2.SelectedTab.Equals(DetailEng1TabPage) Then

            listitems = Me.Eng1DetailListView.SelectedItems
            dlg.TabNumber = 2
            dlg.TotalHours = Me.edEng1TotalHours.Text
            dlg.TotalCycles = Me.edEng1TotalCycles.Text
            ' Only the engine 1 branch sets ListItemCount.
            dlg.ListItemCount = Me.Eng1DetailListView.Items.Count
            Try
                dlg.ItemIndex = Me.Eng1DetailListView.SelectedItems(0).Index + 0
            Catch ex As Exception
                dlg.ItemIndex = Me.Eng1DetailListView.Items.Count
            End Try

        ElseIf Me.TabControl2.SelectedTab.Equals(DetailEng2TabPage) Then

            listitems = Me.Eng2DetailListView.SelectedItems
            dlg.TabNumber = 3
            dlg.TotalHours = Me.edEng2TotalHours.Text
            dlg.TotalCycles = Me.edEng2TotalCycles.Text
            Try
                dlg.ItemIndex = Me.Eng2DetailListView.SelectedItems(0).Index + 0
            Catch ex As Exception
                dlg.ItemIndex = Me.Eng2DetailListView.Items.Count
            End Try

        ElseIf Me.TabControl2.SelectedTab.Equals(DetailEng3TabPage) Then

            listitems = Me.Eng3DetailListView.SelectedItems
            dlg.TabNumber = 4
            dlg.TotalHours = Me.edEng3TotalHours.Text
            dlg.TotalCycles = Me.edEng3TotalCycles.Text
            Try
                dlg.ItemIndex = Me.Eng3DetailListView.SelectedItems(0).Index + 0
            Catch ex As Exception
                dlg.ItemIndex = Me.Eng3DetailListView.Items.Count
            End Try

        ElseIf Me.TabControl2.SelectedTab.Equals(DetailEng4TabPage) Then

            listitems = Me.Eng4DetailListView.SelectedItems
            dlg.TabNumber = 5
            dlg.TotalHours = Me.edEng4TotalHours.Text
            dlg.TotalCycles = Me.edEng4TotalCycles.Text
            Try
                dlg.ItemIndex = Me.Eng4DetailListView.SelectedItems(0).Index + 0
            Catch ex As Exception
                dlg.ItemIndex = Me.Eng4DetailListView.Items.Count
            End Try

        ElseIf Me.TabControl2.SelectedTab.Equals(DetailProp1TabPage) Then

            listitems = Me.Prop1DetailListView.SelectedItems
            dlg.TabNumber = 6
            dlg.TotalHours = Me.edProp1TotalHours.Text
            dlg.TotalCycles = Me.edProp1TotalCycles.Text
            Try
                dlg.ItemIndex = Me.Prop1DetailListView.SelectedItems(0).Index + 0
            Catch ex As Exception
                dlg.ItemIndex = Me.Prop1DetailListView.Items.Count
            End Try

        ElseIf Me.TabControl2.SelectedTab.Equals(DetailProp2TabPage) Then

            listitems = Me.Prop2DetailListView.SelectedItems
            dlg.TabNumber = 7
            dlg.TotalHours = Me.edProp2TotalHours.Text
            dlg.TotalCycles = Me.edProp2TotalCycles.Text
            Try
                dlg.ItemIndex = Me.Prop2DetailListView.SelectedItems(0).Index + 0
            Catch ex As Exception
                dlg.ItemIndex = Me.Prop2DetailListView.Items.Count
            End Try

        ElseIf Me.TabControl2.SelectedTab.Equals(DetailProp3TabPage) Then

            listitems = Me.Prop3DetailListView.SelectedItems
            dlg.TabNumber = 8
            dlg.TotalHours = Me.edProp3TotalHours.Text
            dlg.TotalCycles = Me.edProp3TotalCycles.Text
            Try
                dlg.ItemIndex = Me.Prop3DetailListView.SelectedItems(0).Index + 0
            Catch ex As Exception
                dlg.ItemIndex = Me.Prop3DetailListView.Items.Count
            End Try

        ElseIf Me.TabControl2.SelectedTab.Equals(DetailProp4TabPage) Then

            listitems = Me.Prop4DetailListView.SelectedItems
            dlg.TabNumber = 9
            dlg.TotalHours = Me.edProp4TotalHours.Text
            dlg.TotalCycles = Me.edProp4TotalCycles.Text
            Try
                dlg.ItemIndex = Me.Prop4DetailListView.SelectedItems(0).Index + 0
            Catch ex As Exception
                dlg.ItemIndex = Me.Prop4DetailListView.Items.Count
            End Try

        ElseIf Me.TabControl2.SelectedTab.Equals(DetailAPUTabPage) Then

            listitems = Me.APUDetailListView.SelectedItems
            dlg.TabNumber = 10
            dlg.TotalHours = Me.edAPUTotalHours.Text
            dlg.TotalCycles = Me.edAPUTotalCycles.Text
            Try
                dlg.ItemIndex = Me.APUDetailListView.SelectedItems(0).Index + 0
            Catch ex As Exception
                dlg.ItemIndex = Me.APUDetailListView.Items.Count
            End Try

        End If

        ' The view is refreshed so it holds the new item, the list is renumbered from those rows,
        ' then the view is refreshed again. The renumbering needs the tab number the dialog was
        ' opened with.
        If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

            dlg.Visible = False

            RefreshActivePageView(dlg.TabNumber, 1)

            'Update all item numbers from selected one until end of list.
            UpdateActivePageItemNumbers(dlg.TabNumber)

            'Refresh the current list view.
            RefreshActivePageView(dlg.TabNumber, 1)

        End If

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Rewrites each component's stored index to its zero-based position in the tab's list view.
    ''' The list must therefore already show the current rows in the wanted order before this runs.
    ''' For example, if the refreshed list reads A, X, B, C, those components get 0, 1, 2 and 3.
    ''' </summary>
    Private Sub UpdateActivePageItemNumbers(ByVal nTabNumber As Integer)

        'Update the item numbers in the component database
        'to sequential numbers. Note that item numbers must
        'be updated anytime one is deleted or reordered. Otherwise,
        'the item number and index value will be inaccurate. The item number
        'is used as the primary sort order value.

        Dim lvw As ListView = Nothing
        Dim cn As OleDbConnection
        Dim comp As New ACComponent

        ' nTabNumber must be from 1 to 10. Any other value leaves lvw as Nothing, and the loop
        ' below then throws.
        Select Case nTabNumber
            Case 1
                lvw = Me.AirframeDetailListView
            Case 2
                lvw = Me.Eng1DetailListView
            Case 3
                lvw = Me.Eng2DetailListView
            Case 4
                lvw = Me.Eng3DetailListView
            Case 5
                lvw = Me.Eng4DetailListView
            Case 6
                lvw = Me.Prop1DetailListView
            Case 7
                lvw = Me.Prop2DetailListView
            Case 8
                lvw = Me.Prop3DetailListView
            Case 9
                lvw = Me.Prop4DetailListView
            Case 10
                lvw = Me.APUDetailListView
        End Select

        'Cycle through list in listview and update the
        'itemnum and itemindex columns in the database
        'to sequential numbers. This ensures correct order.
        Dim lvItem As ListViewItem
        Dim lvItemComp As ACComponent
        Dim num As Integer = 0

        cn = Nothing
        ' GetWorkDBConnection fills cn by reference. One connection serves every update and is
        ' closed and disposed after the loop.
        Util.GetWorkDBConnection(cn)

        For Each lvItem In lvw.Items
            lvItemComp = lvItem.Tag
            ' comp only supplies the UpdateComponentItemIndex call. The ID comes from each row's
            ' Tag, and num is the row's zero-based position.
            comp.UpdateComponentItemIndex(cn, lvItemComp.ComponentID, num)
            num = num + 1
        Next lvItem

        cn.Close()
        cn.Dispose()
        cn = Nothing

    End Sub

    ''' <summary>
    ''' Starts the external registration program found beside the executable. If the product is
    ''' registered and GetDaysRemaining reports more than 16 days for this version, the user is told
    ''' so and nothing is started. With 16 days or fewer, or when the product is not registered, the
    ''' program is started.
    ''' </summary>
    Sub DoAppRegistration()

        Dim reg As New Registration

        If reg.IsApplicationRegistered() Then
            Dim days As Integer
            Dim utilInst As New Util

            days = utilInst.GetDaysRemaining("ZalvoNia", Application.ProductVersion)
            If days > 16 Then
                MessageBox.Show("This product has already been registered.", "ZalvoNia™", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Asterisk)
                Exit Sub
            End If
        End If

        Try

            Dim appPath As String

            appPath = IO.Path.Combine(My.Application.Info.DirectoryPath, K_REGISTRATION_APP)
            ' A missing program is reported with its full path, and the handler stops.
            If Not File.Exists(appPath) Then
                Dim msg As String = String.Format("Registration app not found [{0}].{1}{1}Please report!", appPath, vbCrLf)
                MessageBox.Show(msg, "Error", _
                                        MessageBoxButtons.OK, _
                                        MessageBoxIcon.Error)
                Exit Sub
            End If

            'Close any running registration app before launching a new one.
            If Not IsNothing(_RegistrationProcess) Then
                If _RegistrationProcess.HasExited = False Then
                    _RegistrationProcess.Kill()
                    While _RegistrationProcess.HasExited = False
                        Thread.Sleep(250)
                    End While
                    _RegistrationProcess = Nothing
                End If
            End If

            ' The field keeps the new Process so that a later call can find and stop it.
            _RegistrationProcess = Nothing
            _RegistrationProcess = Process.Start(appPath)

        Catch ex As Exception
            ' Any exception from the file check, Kill or Process.Start is shown with its message,
            ' and the method ends.
            MessageBox.Show("Error with registration manager: " + ex.Message, "Error", _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Error)
            Exit Sub
        End Try


    End Sub

    Private Sub RegisterThisProductToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegisterThisProductToolStripMenuItem.Click

        DoAppRegistration()

    End Sub

    Private Sub ShowRenewNotice()

        Dim dtEndDate As Date
        dtEndDate = Date.Now

    End Sub

    Private Sub ShelvedAssembliesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShelvedAssembliesToolStripMenuItem.Click

        Dim inst As New SelectAssembly
        inst.ShowDialog(Me)

    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click

        Dim inst As New AboutZalvonia
        inst.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' One handler serves the menu item and every add-manufacturer and add-model button on the
    ''' tabs; each opens the same ManageMfgModels dialog.
    ''' </summary>
    Private Sub EditDropdownListsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditDropdownListsToolStripMenuItem.Click, btnAirframeAddMfg.Click, btnAirframeAddModel.Click, btnEng1AddModel.Click, Button6.Click, btnEng2AddMfg.Click, btnEng2AddModel.Click, btnEng3AddMfg.Click, btnEng3AddModel.Click, btnEng4AddMfg.Click, btnEng4AddModel.Click, btnProp1AddMfg.Click, btnProp1AddModel.Click, btnProp2AddMfg.Click, btnProp2AddModel.Click, btnProp3AddMfg.Click, btnProp3AddModel.Click, btnProp4AddMfg.Click, btnProp4AddModel.Click, btnAPUAddMfg.Click, btnAPUAddModel.Click

        Dim inst As New ManageMfgModels
        inst.ShowDialog(Me)

    End Sub

    Private Sub ManageUsersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManageUsersToolStripMenuItem.Click

        Dim inst As New ManageUsers
        inst.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' Returns True only when all of these hold: the file opens through OleDb with K_CONN_BASE_STR,
    ''' its DBInfo table can be read, the table has at least one row, and every row has a readable
    ''' Version column. For a missing file the message says it will be removed from the list, but
    ''' this function only shows the message and returns False.
    ''' </summary>
    Private Function VerifyDBIsZalvoNiaData(ByVal sZalvoNiaDataPath As String) As Boolean

        'Make sure selected file is actually an ZalvoNia database file if it exists.
        Dim bIsDBFile As Boolean = True
        Dim d1Connection As New OleDbConnection(K_CONN_BASE_STR & sZalvoNiaDataPath)
        Try
            d1Connection.Open()
        Catch oleEx As OleDb.OleDbException
            ' The missing-file case is detected by matching the start of the exception's message
            ' text.
            If oleEx.Message.StartsWith("Could not find file") Then
                MessageBox.Show("Selected database file - " & sZalvoNiaDataPath & " - not found and will be removed from the list.", "File Not Found", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show(oleEx.Message, "Error Opening Database", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return (False)
        End Try
        Dim tableName As String = "DBInfo"
        Dim TableSQLString As String = "Select * FROM " & tableName
        Dim adapter As New OleDbDataAdapter(TableSQLString, d1Connection)
        Dim ds As New DataSet
        Try
            ' Any failure while filling from DBInfo, such as the table not existing, makes the
            ' result False. The connection is closed whether or not the fill succeeds.
            adapter.Fill(ds, "dbinfo")
        Catch ex As Exception
            bIsDBFile = False
        Finally
            d1Connection.Close()
            d1Connection.Dispose()
            d1Connection = Nothing
        End Try

        If bIsDBFile = False Then
            Return (bIsDBFile)
        Else

            'Try to pull Version from the DBInfoTable.
            'If it doesn't exist or the 'select' fails,
            'then it's not an ZalvoNia db file.
            Dim itemsCount As Integer
            Dim tRow As DataRow

            ' An empty DBInfo table means the file is not an ZalvoNia database.
            itemsCount = ds.Tables("dbinfo").Rows.Count
            If itemsCount = 0 Then
                Return (False)
            End If

            tRow = ds.Tables("dbinfo").Rows(0)

            ' Reading Version only shows that the column exists; its value is never compared. A
            ' missing column throws, and the Catch turns that into False.
            For Each tRow In ds.Tables("dbinfo").Rows
                Try
                    Dim VersionInfo As String
                    VersionInfo = Util.NullSafeString(tRow.Item("Version"), "")
                Catch ex As Exception
                    bIsDBFile = False
                End Try
            Next

            ds.Dispose()
            ds = Nothing

            Return (bIsDBFile)

        End If 'If bIsDBFile

    End Function

    ''' <summary>
    ''' Shared change handler for many fields. An edit counts only after m_bPageLoaded is set and
    ''' while m_bIgnoreTextChange is off; then the record is flagged and the title bar gets the
    ''' modified marker. For a new aircraft, the first change sets m_bPageLoaded itself.
    ''' m_bNewAircraft is cleared on every call, so that happens only once.
    ''' </summary>
    Private Sub edControl_ItemChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edCreatedBy.TextChanged, edNotes.TextChanged, edTailNum.TextChanged, _
     dtLastFlight.ValueChanged, edCustomerEmail.TextChanged, edCustomerFax.TextChanged, _
     edCustomerState.TextChanged, edCustomerCompany.TextChanged, edCustomerAddr1.TextChanged, _
     edCustomerNotes.TextChanged, edCustomerZip.TextChanged, edCustomerPhone.TextChanged, _
     edCustomerCity.TextChanged, edCustomerCountry.TextChanged, edCustomerAddr2.TextChanged, _
     edCustomerName.TextChanged, edAirframeHourMeter.TextChanged, edAirframeSerialNum.TextChanged, _
     edAirframeTotalCycles.TextChanged, edAirframeAvgCyclesDay.TextChanged, edAirframeTotalHours.TextChanged, _
     edAirframeAvgHoursDay.TextChanged, cbAirframeMfg.TextChanged, cbAirframeModel.TextChanged, _
     edEng1SerialNum.TextChanged, edEng1TotalCycles.TextChanged, edEng1AvgCyclesDay.TextChanged, _
     edEng1TotalHours.TextChanged, edEng1AvgHoursDay.TextChanged, cbEng1Model.TextChanged, _
     cbEng1Model.SelectedIndexChanged, cbEng1Mfg.TextChanged, cbEng1Mfg.SelectedIndexChanged, _
     cbAPUModel.TextChanged, cbAPUModel.SelectedIndexChanged, cbAPUMfg.TextChanged, _
     cbAPUMfg.SelectedIndexChanged, edAirframeTotalLandings.TextChanged, edAirframeAvgLandingsDay.TextChanged, _
     edAirframeTotalRIN.TextChanged, edAirframeAvgRINDay.TextChanged

        'This is top-level handler that handles all field
        'changes on the form. Fields that need further
        'processing, BEFORE or AFTER record information
        'changes, must have individual handlers.

        If m_bNewAircraft Then
            m_bPageLoaded = True
        End If

        If m_bPageLoaded Then
            If m_bIgnoreTextChange = False Then
                m_bRecordChanged = True
                SetTitleBarText(True)
            End If
        End If

        ' sender is late-bound, so Name is read at run time. The last-flight flag is set even
        ' while m_bIgnoreTextChange is on.
        If sender.Name = "dtLastFlight" And m_bPageLoaded Then
            m_bLastFlightDateChanged = True
        End If

        m_bNewAircraft = False

    End Sub

    ''' <summary>
    ''' Shows the tail number in brackets when the selected aircraft has one, plus " - modified"
    ''' when bModified is True. For example, tail N1 with bModified True gives the title, then "
    ''' [N1]   - modified". With no aircraft selected, only the application title is shown and
    ''' bModified is ignored.
    ''' </summary>
    Sub SetTitleBarText(ByVal bModified As Boolean)

        'Always add component name to detail page but overall program name and
        'modified notice to main app title bar.
        If m_SelectedAircraft Is Nothing Then
            Me.Text = My.Application.Info.Title
            Exit Sub
        End If

        ' A Nothing TailNum throws on Length, and the Catch then shows the title without the
        ' bracket part.
        Try
            If m_SelectedAircraft.TailNum.Length > 0 Then
                Me.Text = My.Application.Info.Title & "  [" & m_SelectedAircraft.TailNum & "]  " & IIf(bModified, " - modified", "")
            Else
                Me.Text = My.Application.Info.Title & IIf(bModified, " - modified", "")
            End If
        Catch ex As Exception
            Me.Text = My.Application.Info.Title & IIf(bModified, " - modified", "")
        End Try

    End Sub

    Private Sub CompactToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        CompactDatabase()

    End Sub

    Private Sub BackupDatabaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackupDatabaseToolStripMenuItem.Click

        Dim dbBackupExt As String = ""

        ' The suffix joins the current short date and long time. Slashes, dots, commas and colons
        ' are turned into hyphens, and spaces are removed, whatever the culture's date and time
        ' format.
        dbBackupExt = "_" & Now.ToShortDateString & "_" & Now.ToLongTimeString
        dbBackupExt = dbBackupExt.Replace("/", "-")
        dbBackupExt = dbBackupExt.Replace(".", "-")
        dbBackupExt = dbBackupExt.Replace(",", "-")
        dbBackupExt = dbBackupExt.Replace(":", "-")
        dbBackupExt = dbBackupExt.Replace(" ", "")

        Dim inst As New BackupDatabase
        ' Only the primary database path is passed to BackupDatabase.
        inst.DatabaseName = m_PrimaryDBPath
        inst.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' Reloads the aircraft list first so the lock flags are current, and refuses to import while
    ''' any listed aircraft has RecLocked set. After the import dialog closes, whatever its result,
    ''' the record is marked unchanged, the title loses the modified marker and the list is
    ''' reloaded.
    ''' </summary>
    Private Sub ImportZalvoNiaFilesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportZalvoNiaFilesToolStripMenuItem.Click

        RefreshAircraftListView()

        Dim inst As Aircraft
        For Each x As ListViewItem In Me.AllAircraftListView.Items
            ' Each row's Tag holds an Aircraft, assigned here without a cast.
            inst = x.Tag
            If inst.RecLocked Then
                MessageBox.Show("Unable to import new aircraft records while aircraft records are being used." & vbCrLf + vbCrLf + "Please try to import again when no records are in use.", "Notice", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Next

        Dim fmInst As New ImportAircraft
        Dim res As DialogResult

        res = fmInst.ShowDialog(Me)
        If res = Windows.Forms.DialogResult.OK Then

        End If

        m_bRecordChanged = False
        SetTitleBarText(False)
        RefreshAircraftListView()

        Exit Sub

    End Sub

End Class
