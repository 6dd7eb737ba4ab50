' The constructor builds the form, ends the process on a server operating system unless a registry
' policy override exists, and then calls GetMachineIP. The handlers open dialogs and an external
' tool, report the network share behind the database drive, and allow database compaction only
' after a lock check and two confirmations. After a drag inside any detail list, the new row order
' is written to the database. Handlers mark the record as changed through m_bRecordChanged and
' SetTitleBarText, and the drag code puts the list being dragged in Source.
Imports System.IO
Imports System.Data.OleDb
Imports System.ComponentModel

Imports gListviewControl


Partial Public Class ZalvoNia
    Inherits System.Windows.Forms.Form

    Public m_sDecimalSep As String = "."

    'ZalvoNia status colors for records
    Private K_COLOR_HIGHLIGHT As Color = Color.Magenta
    Private K_COLOR_PENDING As Color = Color.Yellow
    Private K_COLOR_OVERDUE As Color = Color.Red
    Private K_COLOR_INCOMPLETE As Color = Color.SkyBlue

    Public _RegistrationProcess As Process = Nothing

    ''' <summary>
    ''' There is one list for each detail page, matching the ten detail list views that share the
    ''' drag handlers below, plus one list for the current selection.
    ''' </summary>
    Private m_airframeItemsList As New ArrayList
    Private m_eng1ItemsList As New ArrayList
    Private m_eng2ItemsList As New ArrayList
    Private m_eng3ItemsList As New ArrayList
    Private m_eng4ItemsList As New ArrayList
    Private m_prop1ItemsList As New ArrayList
    Private m_prop2ItemsList As New ArrayList
    Private m_prop3ItemsList As New ArrayList
    Private m_prop4ItemsList As New ArrayList
    Private m_APUItemsList As New ArrayList
    Private m_SelectedItemsList As New ArrayList

    ''' <summary>
    ''' InitializeComponent has to run first so that the controls exist before anything else touches
    ''' the form.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

        ' The OS check comes before GetMachineIP, so a refused machine never reaches it.
        If OS.IsWindowsServer() AndAlso Not IgnoreOS() Then
            Dim messageStrg As String = "ZalvoNia is not compatible with server operating systems." & vbCrLf & _
                                        "To purchase a server license for [" & My.Computer.Name & "] or for" & vbCrLf & _
                                        "additional support, contact Contoso Support at 555.010.0100." & vbCrLf & vbCrLf & _
                                        "Application will close."
            MessageBox.Show(messageStrg, "ZalvoNia Not Compatible with Operating System", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Environment.Exit ends the whole process with code 727, not just this form, so no
            ' further startup code runs.
            Environment.Exit(727)
        End If

        GetMachineIP()

    End Sub

    ''' <summary>
    ''' Returns True only when the HKLM policy key exists and holds a value named "Override",
    ''' whatever that value contains. A missing key or a missing value gives False.
    ''' </summary>
    Private Function IgnoreOS() As Boolean

        Dim regKey As Microsoft.Win32.RegistryKey = Nothing

        ' The key is opened with ReadSubTree, so this check only needs read access to the policy
        ' branch.
        regKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Policies\AppSetting", Microsoft.Win32.RegistryKeyPermissionCheck.ReadSubTree)

        If IsNothing(regKey) Then
            Return False
        End If

        If Not IsNothing(regKey.GetValue("Override")) Then
            Return True
        End If

        Return False

    End Function

    Private Sub AirframeDetailListView_ItemMouseHover(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemMouseHoverEventArgs) Handles AirframeDetailListView.ItemMouseHover

        Dim AirFrameListView As ListView = CType(sender, ListView)
        Dim compo As ACComponent
        Dim tempStrg As String
        Dim blnShowTooltip As Boolean
        Dim pt As Point
        pt = AirframeDetailListView.PointToClient(Cursor.Position)

        blnShowTooltip = False

        ' Reading sub-items 0 to 3 acts as a probe. If no row is selected, or the selected row has
        ' fewer than four columns, the exception leaves the handler before the tooltip is touched.
        Try
            tempStrg = AirFrameListView.SelectedItems(0).SubItems(0).Text
            tempStrg = AirFrameListView.SelectedItems(0).SubItems(1).Text
            tempStrg = AirFrameListView.SelectedItems(0).SubItems(2).Text
            tempStrg = AirFrameListView.SelectedItems(0).SubItems(3).Text
        Catch
            Exit Sub
        End Try

        ' The tooltip describes the selected row, not necessarily the row under the cursor, and it
        ' expects the row's Tag to be an ACComponent.
        compo = AirFrameListView.SelectedItems(0).Tag

        ' Each set flag adds a newline and then its label, so the text starts on a new line. A
        ' highlighted on-condition item gives a newline, "User High-Lighted", a newline, "On
        ' Condition".
        tempStrg = ""

        If compo.HighLightItem = True Then
            blnShowTooltip = True
            tempStrg = tempStrg & vbNewLine & "User High-Lighted"
        End If

        If compo.IsOnConditionItem = True Then
            blnShowTooltip = True
            tempStrg = tempStrg & vbNewLine & "On Condition"
        End If

        If compo.IsFlightStatusItem = True Then
            blnShowTooltip = True
            tempStrg = tempStrg & vbNewLine & "Flight Status"
        End If

        ' With no flags set, the tooltip is turned off so that text from an earlier row does not
        ' appear.
        If blnShowTooltip = False Then
            DetailPageToolTip.Active = False
            Exit Sub
        End If

        DetailPageToolTip.Active = True

        DetailPageToolTip.SetToolTip(AirframeDetailListView, tempStrg)
        DetailPageToolTip.ShowAlways = True

    End Sub

    ''' <summary>
    ''' Both numeric controls share this handler. Changes made while the page is still loading are
    ''' ignored, and only changes made after m_bPageLoaded is set mark the record dirty.
    ''' </summary>
    Private Sub numEngineCount_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numPropCount.ValueChanged, numEngineCount.ValueChanged

        If m_bPageLoaded = True Then
            m_bRecordChanged = True
            SetTitleBarText(True)
        End If

    End Sub

    Private Sub MyInformationToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyInformationToolStripMenuItem.Click

        Dim frmInfoForm As New MyInfo
        frmInfoForm.ShowDialog(Me)

    End Sub

    Private Sub FleetReporterToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FleetReporterToolStripMenuItem.Click

        Dim process As Diagnostics.Process = New Diagnostics.Process

        Try
            ' FR.exe is looked for only in the application's own directory.
            process.StartInfo.FileName = My.Application.Info.DirectoryPath & "\FR.exe"
            process.StartInfo.CreateNoWindow = True 'Do not create a window for this application
            process.Start()
        Catch ex As Win32Exception
            ' Only native error 2 gets a message. A Win32Exception with any other code is caught
            ' here and produces no message.
            If ex.NativeErrorCode = 2 Then 'Win32 Error 2 = File not found
                MsgBox("FleetReporter application not found.", MsgBoxStyle.Critical)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    Private Sub AlwaysGrantExclusiveUseToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AlwaysGrantExclusiveUseToolStripMenuItem.Click

        Dim frmEX As New ExclusiveUse
        frmEX.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' Shows which remote computer the drive letter of the primary database path is mapped to.
    ''' </summary>
    Private Sub NetworkConnectionToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NetworkConnectionToolStripMenuItem.Click

        If String.IsNullOrEmpty(m_PrimaryDBPath) = True Then
            MessageBox.Show("Network path invalid.  Was the other computer disconnected?", "No Network Path", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If m_PrimaryDBPath.Length < 2 Then
            MessageBox.Show("Network path invalid.  Please close ZalvoNia and try your connection again.", "Network Path Invalid", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim allocatedSpace As Long
        ' Takes the drive part of the database path, e.g. "Z:\Data\zalvonia.mdb" gives "Z:". This is
        ' why paths shorter than two characters are rejected above.
        Dim networkPath As String = m_PrimaryDBPath.Substring(0, 2)

        ' The same 255 is used for the blank buffer and for the length given to WNetGetConnection,
        ' which writes the remote name into that buffer.
        allocatedSpace = 255

        Dim serverNameStrg As String = Space(CInt(allocatedSpace))

        Dim nRetCode As Long = WNetGetConnection(networkPath, serverNameStrg, allocatedSpace)
        ' A nonzero return code means no remote name was obtained for the drive, for example when
        ' it is a local drive or is no longer mapped.
        If nRetCode <> 0 Then
            MessageBox.Show("No network connection found for drive " & networkPath & ".", "Network Connection", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim statusMessageStrg As String = "Have network connection to computer: " & serverNameStrg

        MessageBox.Show(statusMessageStrg, "Network Connection", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Compaction goes ahead only when no listed aircraft is locked and the user passes two
    ''' confirmations.
    ''' </summary>
    Private Sub CompactDatabaseToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CompactDatabaseToolStripMenuItem.Click

        Dim bAnyLocked As Boolean
        Dim thisAircraft As Aircraft
        Dim thisRow As ListViewItem

        ' The list is refreshed first so that the lock check sees the current set of aircraft.
        RefreshAircraftListView()

        bAnyLocked = False

        ' The loop stops at the first locked aircraft. If the lock check throws, the exception is
        ' swallowed and that aircraft counts as unlocked, because bAnyLocked is still False at
        ' that point.
        For Each thisRow In AllAircraftListView.Items
            thisAircraft = thisRow.Tag
            Try
                bAnyLocked = thisAircraft.IsAircraftLocked(thisAircraft)
                If bAnyLocked = True Then Exit For
            Catch ex As Exception
            End Try
        Next

        If bAnyLocked = True Then
            MessageBox.Show("It's not possible to compact the database since at " & _
                            "least one aircraft record is locked." & vbCrLf & _
                            "You can try to compact the database again when it's no longer locked.", _
                            "Database Locked!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If MessageBox.Show("You can compact the ZalvoNia database to improve system performance." & vbCrLf & vbCrLf & _
                           "Please make certain that no other users are using ZalvoNia before continuing!", "Compact Database", _
                            MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.Cancel Then


            MessageBox.Show("Database will NOT be compacted.", "Notice", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            ' The default button is No (Button2), so pressing Enter at this prompt cancels the
            ' compaction.
            If MessageBox.Show("Do you want to compact the database now?", "Please Confirm", MessageBoxButtons.YesNo, _
                                MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then

                MessageBox.Show("Database will NOT be compacted.", "Notice", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub

            Else

                CompactDatabase()

            End If


        End If


    End Sub

    ''' <summary>
    ''' Once the form is visible, the variable ZalvoNiaLoaded is set to "True". The timer is then
    ''' stopped and disposed, so this happens only once.
    ''' </summary>
    Private Sub AppLoadedTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AppLoadedTimer.Tick

        If Me.Visible = True Then
            SetEnvironmentVariable("ZalvoNiaLoaded", "True")

            AppLoadedTimer.Stop()
            AppLoadedTimer.Enabled = False
            AppLoadedTimer.Dispose()

        End If


    End Sub

    ''' <summary>
    ''' The aircraft list is refreshed only when the unlock dialog returns OK.
    ''' </summary>
    Private Sub UnlockSystemToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UnlockSystemToolStripMenuItem.Click

        Dim fSuperUnlock As New SuperUnlock
        Dim DRes As DialogResult

        DRes = fSuperUnlock.ShowDialog(Me)

        If DRes = Windows.Forms.DialogResult.OK Then
            RefreshAircraftListView()
        End If

    End Sub

#Region "gListViewDragging"

    ''' <summary>
    ''' All ten detail lists share this handler and hand the drag to gListView_DragHelper.
    ''' </summary>
    Private Sub DetailListView_ItemDrag(ByVal Sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles AirframeDetailListView.ItemDrag, Eng1DetailListView.ItemDrag, Eng2DetailListView.ItemDrag, Eng3DetailListView.ItemDrag, Eng4DetailListView.ItemDrag, Prop1DetailListView.ItemDrag, Prop2DetailListView.ItemDrag, Prop3DetailListView.ItemDrag, Prop4DetailListView.ItemDrag, APUDetailListView.ItemDrag
        Dim Glist As gListView = CType(Sender, gListView)

        gListView_DragHelper(Glist)

    End Sub

    Private Sub GListView_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles AirframeDetailListView.DragOver, Eng1DetailListView.DragOver, Eng2DetailListView.DragOver, Eng3DetailListView.DragOver, Eng4DetailListView.DragOver, Prop1DetailListView.DragOver, Prop2DetailListView.DragOver, Prop3DetailListView.DragOver, Prop4DetailListView.DragOver, APUDetailListView.DragOver

    End Sub

    ''' <summary>
    ''' Runs a drag that starts in one of the detail lists. It then stores each component row's new
    ''' on-screen position as its item index in the database and refreshes the page.
    ''' </summary>
    Public Sub gListView_DragHelper(ByVal glist As gListView, _
                                     Optional ByVal allowedEffect As DragDropEffects = DragDropEffects.Copy Or DragDropEffects.Move)

        Dim intS As Integer
        Dim thisAircraft As Aircraft
        Dim selectedItemsList As ArrayList
        Dim thisComponent As ACComponent
        Dim i As Integer
        Dim bDataChanged As Boolean
        Dim conn As OleDbConnection = Nothing
        Dim bDBConnected As Boolean

        ' The index of the first selected row is kept so that the refreshed page can return to
        ' that position.
        intS = (CType(glist, gListView)).SelectedItems(0).Index

        selectedItemsList = New ArrayList
        For Each oItem As ListViewItem In (CType(glist, gListView)).SelectedItems
            selectedItemsList.Add(oItem.Text)
        Next

        ' Source holds the list that started the drag.
        Source = glist

        ' A single row is dragged as a ListViewItem, and several rows as the SelectedItems
        ' collection. DoDragDrop returns only when the drag is over, so the code below sees the
        ' order after the drop.
        If selectedItemsList.Count = 1 Then
            glist.DoDragDrop(CType(glist, gListView).SelectedItems(0), allowedEffect)
        Else
            glist.DoDragDrop(CType(glist, gListView).SelectedItems, allowedEffect)
        End If

        glist.Refresh()

        ' The record is marked changed after every drag, whether or not the rows moved.
        m_bRecordChanged = True
        SetTitleBarText(True)

        thisAircraft = New Aircraft
        thisComponent = New ACComponent
        i = 1

        bDataChanged = False

        ' One connection is used for all the index updates and is closed after the loop.
        bDBConnected = Util.GetWorkDBConnection(conn)

        'switch to wait-cursor
        Cursor = Cursors.WaitCursor

        ' Rows are numbered from 1 in display order. If the third row is dropped at the top, it is
        ' stored as 1 and the former first and second rows become 2 and 3.
        For Each li As ListViewItem In glist.Items

            If TypeOf li.Tag Is ACComponent Then
                bDataChanged = True

                thisComponent = CType(li.Tag, ACComponent)
                thisComponent.UpdateComponentItemIndex(conn, thisComponent.ComponentID, i)

            ElseIf TypeOf li.Tag Is Aircraft Then
                thisAircraft = CType(li.Tag, Aircraft)
            End If

            ' The counter also moves on for rows tagged with an Aircraft, so each stored number
            ' matches the row's position in the list.
            i += 1

        Next

        conn.Close()
        conn.Dispose()
        conn = Nothing

        'switch back from wait-cursor
        Cursor = Cursors.Default

        Dim intSTab As Integer = GetSelectedTabNumber()

        ' The page is refreshed only when at least one component row was renumbered, and the
        ' refresh uses the current tab and the index saved before the drag.
        If bDataChanged Then
            RefreshActivePageView(intSTab, intS)
        End If

    End Sub

#End Region

    Private Sub ImportZalvoNia2xFilesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImportZalvoNia2xFilesToolStripMenuItem.Click

        Dim oForm As New ImportAircraft
        oForm.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' Only the first selected aircraft is exported. Its Tag supplies the ID and tail number given
    ''' to the export dialog.
    ''' </summary>
    Private Sub ExportAircraftDetailsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExportAircraftDetailsToolStripMenuItem.Click

        Dim oForm As ExportAircraft

        Dim selectedItems As ListView.SelectedListViewItemCollection = AllAircraftListView.SelectedItems

        If selectedItems.Count = 0 Then
            MessageBox.Show("Please select an aircraft from the list to export and try again.", "No aircraft selected", _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim item As ListViewItem = selectedItems.Item(0)
        Dim oAircraft As Aircraft = CType(item.Tag, Aircraft)
        oForm = New ExportAircraft

        oForm.AircraftID = oAircraft.AircraftID
        oForm.TailNum = oAircraft.TailNum

        oForm.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' On every tick of this timer, the application status is checked again.
    ''' </summary>
    Private Sub AppExpiredTimer_Tick_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AppExpiredTimer.Tick

        'Check application status
        CheckAppStatus()

    End Sub

    ''' <summary>
    ''' Each member has a fixed integer value, so a conversion to or from Integer always gives the
    ''' same number for the same state.
    ''' </summary>
    Public Enum K_DATA_MOD_STATE As Integer
        dataModVIEW = 0
        dataModNEW = 1
        dataModEDIT = 2
        dataModDELETE = 3
    End Enum

    Public Enum K_ACCESS_LEVEL As Integer
        kUndefined = 0
        admin = 1
        pilotLevel = 2
        viewOnly = 3
    End Enum

    Public Enum K_STATUS_IMAGE As Integer
        flightstatus = 0
        hilight = 1
        onCondition = 2
    End Enum


End Class
