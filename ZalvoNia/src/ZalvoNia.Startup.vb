' Starts up the main window and runs its aircraft list. The load handler works through a fixed
' sequence: it sets up the work and settings file paths, runs the date and registration checks,
' applies the skin, handles login and access levels, opens the default database, fills the lookup
' combos and finally starts a timer. Every path choice depends on IsRemoteSession: a remote
' session uses the per-user local application data folder, and any other session uses the shared
' common application data folder. RefreshAircraftListView rebuilds the list from m_AircraftList
' and keeps each Aircraft in its row's Tag, which the open and new handlers read back to find a
' record. Opening an aircraft checks its lock, picks exclusive or shared mode, loads it and shows
' the detail tab; saving and closing removes that tab again.
Option Explicit On
Option Strict On

Imports System.Environment
Imports System.Runtime.InteropServices.Marshal
Imports System.Reflection.BindingFlags
Imports System.Drawing.Image
Imports System.Drawing.Bitmap
Imports SkinSoft.OSSkin
Imports DevExpress.XtraEditors
Imports DevExpress.Skins
Imports DevExpress.LookAndFeel

Imports System.Windows.Forms
Imports System.Drawing

Imports System.IO
Imports System.Xml
Imports System.Threading


Imports ZalvoNia.Utilities


Partial Public Class ZalvoNia
    Inherits System.Windows.Forms.Form


    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' When the flag is set, values from an earlier settings store are pulled in, then the flag
        ' is cleared and saved so the copy happens only once.
        If My.Settings.ShouldUpgrade Then
            My.Settings.Upgrade()
            My.Settings.ShouldUpgrade = False
            My.Settings.Save()
        End If

        ' The work file is kept per user under a remote session and in the shared data folder
        ' otherwise; its connection string is the base string with that path appended.
        If IsRemoteSession() Then
            m_WorkDBPath = Path.Combine(Application.LocalUserAppDataPath, "ZalvoNia\_ZalvoNiaTMP.bin")
        Else
            m_WorkDBPath = Path.Combine(GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ZalvoNia\_ZalvoNiaTMP.bin")
        End If
        m_WorkConnStr = K_CONN_BASE_STR & m_WorkDBPath

        Dim time_now As Date = Date.Now
        ' Seconds and milliseconds are joined as text before the conversion. For example, second 7
        ' and millisecond 45 give "745" and so 745. The seconds come from time_now, while the
        ' milliseconds come from a separate Date.Now read.
        MySessionTime = CLng(time_now.Second & Date.Now.Millisecond)

        ' A failed date check hides the form and ends the process through Environment.Exit, so no
        ' later startup step runs.
        If Not (Registration.IsSystemDateSane) Then
            Visible = False
            Windows.Forms.MessageBox.Show("Internal system fault!  Please report to Tech Support at 800.555.0199." & vbNewLine & vbNewLine & _
                                          "Application will now close.", "ZalvoNia System Error", _
                                          MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Environment.Exit(0)
            Exit Sub

        End If

        ' Any exception from GetUniqueID, of any kind, ends the process after the error 8 message;
        ' the call's result is not kept here.
        Try
            Registration.GetUniqueID()
        Catch
            MessageBox.Show("Error (8) during registration.  Please report to Tech Support at 800.555.0199." & vbNewLine & vbNewLine & _
                            "Application will now close.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Environment.Exit(0)

        End Try

        CheckAppStatus()
        ' The decimal separator is cached from the current thread's culture, for example "," under
        ' many European cultures.
        m_sDecimalSep = Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator

        ' A settings store keyed by this registry path and the form's Name is created and then
        ' applied to this form.
        FormSettings = New FormSettingStore("Software\ZalvoNiaWinPos\", Name)
        FormSettings.ApplySettings(Me)

        With OsSkin1
            .TargetControls = (CType(3, SkinSoft.OSSkin.TargetControls))
            ' LookAndFeel values 1 through 10 each pick a style; any other value falls back to
            ' style 5, the same style as case 6.
            Select Case My.Settings.LookAndFeel
                Case 1 : .Style = (CType(0, SkinSoft.OSSkin.SkinStyle))      ' Flat 1
                Case 2 : .Style = (CType(2, SkinSoft.OSSkin.SkinStyle))      ' Flat 2
                Case 3 : .Style = (CType(1, SkinSoft.OSSkin.SkinStyle))      ' 3D Look
                Case 4 : .Style = (CType(3, SkinSoft.OSSkin.SkinStyle))      ' Window-XP
                Case 5 : .Style = (CType(4, SkinSoft.OSSkin.SkinStyle))      ' 3D Look 2
                Case 6 : .Style = (CType(5, SkinSoft.OSSkin.SkinStyle))      ' Vista
                Case 7 : .Style = (CType(10, SkinSoft.OSSkin.SkinStyle))      ' SoftSkin
                Case 8 : .Style = (CType(14, SkinSoft.OSSkin.SkinStyle))      ' Ultima
                Case 9 : .Style = (CType(20, SkinSoft.OSSkin.SkinStyle))      '  Black Citrus
                Case 10 : .Style = (CType(19, SkinSoft.OSSkin.SkinStyle))      ' Remember Metro -- NO LONGER AVAILABLE
                Case Else : .Style = (CType(5, SkinSoft.OSSkin.SkinStyle))
            End Select
        End With
        ' m_bExclusiveUse starts from the saved setting, but opening a locked aircraft can turn it
        ' off for that record.
        m_bExclusiveUse = Util.NullSafeBoolean(My.Settings.ExclusiveUse)

        SetTitleBarText(False)
        ' These database commands start disabled; EnableApplicationContextItems turns the same
        ' four items back on when passed True.
        DatabaseUtilitiesToolStripMenuItem.Enabled = False
        ImportZalvoNiaFilesToolStripMenuItem.Enabled = False
        ImportZalvoNia2xFilesToolStripMenuItem.Enabled = False
        ExportAircraftDetailsToolStripMenuItem.Enabled = False

        ' A remote session writes the per-user settings and default database paths into
        ' My.Settings and saves them, so the default-database open further down uses the per-user
        ' file.
        If IsRemoteSession() Then
            m_SettingsDBPath = Path.Combine(Application.LocalUserAppDataPath, "ZalvoNia\ZalvoNia.db")
            My.Settings.DatabasePath = m_SettingsDBPath
            My.Settings.DefaultDatabase = Path.Combine(Application.LocalUserAppDataPath, "ZalvoNia\ZalvoNiaData.mdb")
            My.Settings.Save()
        Else
            m_SettingsDBPath = Path.Combine(GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ZalvoNia\ZalvoNia.db")
        End If
        m_SettingsConnString = m_SettingsConnString & m_SettingsDBPath

        ' IsSecurityEnabled reports whether the security state could be read; m_bSecurityEnabled
        ' is passed in and then decides which login branch runs.
        Dim securityToggler As New ManageUsers
        If Not securityToggler.IsSecurityEnabled(m_bSecurityEnabled) Then
            MessageBox.Show("Error retrieving security state.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Close()
        End If
        ' With security on, cancelling the login ends the process. Otherwise the user name and
        ' level label the status menu, and view-only users lose both save buttons. Every level
        ' other than admin loses the Tools, Utilities and New menus; for example, a Limited user
        ' can save changes but cannot create aircraft.
        If m_bSecurityEnabled Then
            Dim frmLogin As Login = New Login
            If frmLogin.ShowDialog(Me) = DialogResult.Cancel Then
                DialogResult = Windows.Forms.DialogResult.Cancel
                Environment.Exit(0)
                Exit Sub
            End If
            LoggedInUserToolStripMenuItem.Visible = True
            m_sUserName = frmLogin.UserName
            SaveAircraftDetailToolStripBtn.Enabled = True
            SaveCloseAircraftDetailToolStripBtn.Enabled = True
            Dim userLevel As String
            Select Case frmLogin.UserAccessLevel
                Case K_ACCESS_LEVEL.admin : userLevel = "Administrator"
                Case K_ACCESS_LEVEL.pilotLevel : userLevel = "Limited"
                Case K_ACCESS_LEVEL.viewOnly
                    userLevel = "View Only"
                    SaveAircraftDetailToolStripBtn.Enabled = False
                    SaveCloseAircraftDetailToolStripBtn.Enabled = False
                Case Else : userLevel = "Unknown Type!"
            End Select
            LoggedInUserToolStripMenuItem.Text = m_sUserName & " logged in as " & userLevel
            m_userAccessLevel = frmLogin.UserAccessLevel
            Select Case Me.m_userAccessLevel
                Case K_ACCESS_LEVEL.admin
                Case Else
                    Me.ToolsToolStripMenuItem.Enabled = False
                    UtilitiesToolStripMenuItem.Enabled = False
                    NewToolStripMenuItem.Enabled = False
            End Select

        Else
            LoggedInUserToolStripMenuItem.Visible = False
        End If

        ' A remote session hides the path, open, database utility and registration commands, to
        ' match the per-user paths set above.
        If IsRemoteSession() Then
            SetNetworkPathToolStripMenuItem.Visible = False
            OpenDBToolStripMenuItem.Visible = False
            DatabaseUtilitiesToolStripMenuItem.Visible = False
            RegisterThisProductToolStripMenuItem.Visible = False
        End If

        ' The detail tab is hidden at startup and is added back only when an aircraft is opened.
        ZalvoNiaMainTabCtl.TabPages.Remove(DetailTabPage)

        ' An empty DefaultDatabase shows the no-database panel and a hint in the status bar.
        ' Otherwise the file is opened with False as the second argument, whereas the File menu
        ' open passes True.
        If Not String.IsNullOrEmpty(My.Settings.DefaultDatabase) Then
            OpenFile(My.Settings.DefaultDatabase, False)
            PanelNoDBSelected.Visible = False
            PanelDBOpen.Visible = True
            AppToolStripStatus.Text = "Ready"
        Else
            PanelNoDBSelected.Visible = True
            PanelDBOpen.Visible = False
            AppToolStripStatus.Text = "To start, select 'Open ZalvoNia Database' from the 'File' menu"
        End If

        ' The lookup combos are filled whether or not a database was opened above.
        LoadAirframeMfgCombo()
        LoadAirframeModelCombo()
        LoadEngineMfgCombo()
        LoadEngineModelCombo()
        LoadPropMfgCombo()
        LoadPropModelCombo()
        LoadAPUMfgCombo()
        LoadAPUModelCombo()

        NetworkConnectionToolStripMenuItem.ToolTipText = "Network connection - click to view path"

        ' The fleet reporter item is shown only when an executable with that name sits in the
        ' application's folder.
        If File.Exists(Path.Combine(My.Application.Info.DirectoryPath, "FR.exe")) Then
            FleetReporterToolStripMenuItem.Visible = True
        Else
            FleetReporterToolStripMenuItem.Visible = False
        End If

        Dim ut As New Utilities.Util
        ' The customer number is sent with the access log below.
        Dim customerNumber As String = ut.GetCustomerNum("ZalvoNia", Application.ProductVersion)
        Dim daysRemaining As Integer = ut.GetDaysRemaining("ZALVONIA", Application.ProductVersion)

        ' When the PhoneHome setting is missing, it is created as True and saved. The access log
        ' is written only if a short 500 ms ping succeeds and the setting is true. Any exception
        ' in this block is swallowed, so startup goes on without a network.
        Dim phoneHome As Boolean = True
        Try
            If IsNothing(My.Settings("PhoneHome")) Then
                My.Settings.PhoneHome = True
                My.Settings.Save()
            End If
            phoneHome = My.Settings.PhoneHome
            If My.Computer.Network.Ping("checkip.dyndns.org", 500) Then 'use small local wifi value because ping will block for up to 5 sec before timeout
                'If there IS an internet connection...  go ahead
                If phoneHome Then
                    Dim service1 As New ServiceReference1.Service1Client
                    service1.Init(9516547)
                    service1.WriteAccessLog(customerNumber, "SomeMachineID", "xxx", GetMachineIP())

                End If
            End If
        Catch ex As Exception

        End Try

        ' The timer starts with a 200 ms interval; m_bAppLoaded is set last, after every earlier
        ' step of this handler has run.
        AppLoadedTimer.Enabled = True
        AppLoadedTimer.Interval = 200
        AppLoadedTimer.Start()

        m_bAppLoaded = True

    End Sub
    ''' <summary>
    ''' Wires the network status item to a handler on MenuItemHandlers instead of using a Handles
    ''' clause; calling this twice would attach the handler twice.
    ''' </summary>
    Private Sub AttachEventHandlers()

        AddHandler NetworkConnectionToolStripMenuItem.Click, AddressOf MenuItemHandlers.NetworkConnectionToolStripMenuItem_Click

    End Sub

    ''' <summary>
    ''' Returns without touching the list when no database is connected. The view-only lockouts are
    ''' applied again on every refresh.
    ''' </summary>
    Public Sub RefreshAircraftListView()
        If Me.m_bConnectedToDB = False Then Exit Sub

        UnlockSystemToolStripMenuItem.Enabled = True

        If m_userAccessLevel = K_ACCESS_LEVEL.viewOnly Then
            NewToolStripMenuItem.Enabled = False
            NewAircraftSelectToolStripBtn.Enabled = False
            DeleteAircraftSelectToolStripBtn.Enabled = False
            DatabaseUtilitiesToolStripMenuItem.Enabled = False
            ImportZalvoNiaFilesToolStripMenuItem.Enabled = False
            ImportZalvoNia2xFilesToolStripMenuItem.Enabled = False
            ExportAircraftDetailsToolStripMenuItem.Enabled = False
        End If
        Me.Cursor = Cursors.WaitCursor
        ' The list is rebuilt from scratch: m_AircraftList is cleared and refilled by
        ' LoadAircrafts. A failed load only beeps, and the loop below still runs over whatever
        ' m_AircraftList holds.
        Me.m_AircraftList.Clear()
        Me.AllAircraftListView.Items.Clear()
        Dim tmpAircraft As Aircraft = New Aircraft
        Dim aircraft As Aircraft = New Aircraft
        If (Not (aircraft.LoadAircrafts(Me.m_AircraftList))) Then
            Beep()
        End If

        ' eoCount also acts as a new front column cntr:
        Dim eoCount As Integer = 1       ' so MS Even/Odd styling works

        For Each tmpAircraft In Me.m_AircraftList
            ' The first column shows a three-digit running number; the first row gets "001", the
            ' twelfth "012", and past 999 the number grows to four digits.
            Dim LVItem As ListViewItem = Me.AllAircraftListView.Items.Add(String.Format("{0:000}", eoCount))
            ' Per-subitem styling is turned on so the lock column alone can be drawn bold and red.
            LVItem.UseItemStyleForSubItems = False

            ' "locked" Column 
            If tmpAircraft.RecLocked Then
                LVItem.SubItems.Add("√")
            Else
                LVItem.SubItems.Add("")
            End If

            LVItem.SubItems.Add(tmpAircraft.TailNum)
            LVItem.SubItems.Add(tmpAircraft.CustName)
            LVItem.SubItems.Add(String.Format("{0:N2}", tmpAircraft.AirframeHours))
            ' The date 1/1/2001 is treated as no recorded flight and is shown as a blank cell.
            If tmpAircraft.LastFlightDate = CDate("#1/1/2001#") Then
                LVItem.SubItems.Add("")
            Else
                LVItem.SubItems.Add(tmpAircraft.LastFlightDate.ToShortDateString)
            End If
            LVItem.SubItems.Add(tmpAircraft.AirframeNotes)

            ' special formatting for lock status
            If tmpAircraft.RecLocked Then
                Dim fnt As Font = LVItem.Font
                ' Subitem 1 is the lock column, which sits right after the counter.
                LVItem.SubItems.Item(1).Font = New Font(fnt.Name, fnt.Size, FontStyle.Bold, GraphicsUnit.Point)
                LVItem.SubItems.Item(1).ForeColor = Color.Red
            End If

            ' remember the aircraft in case we want to pick it up later:
            LVItem.Tag = tmpAircraft

            eoCount += 1

        Next

        ' fix column layouts in case user has messed with them:
        RestoreAircraftListColumnLocations()

        Me.Cursor = Cursors.Default


    End Sub
    ''' <summary>
    ''' Stores the seven column widths. If an exception occurs partway, for example with fewer than
    ''' seven columns, the widths read before it are kept and the settings are still saved.
    ''' </summary>
    Private Sub SaveAircraftListColumnLocations()
        Try
            My.Settings.ACListCol0Width = Me.AllAircraftListView.Columns(0).Width
            My.Settings.ACListCol1Width = Me.AllAircraftListView.Columns(1).Width
            My.Settings.ACListCol2Width = Me.AllAircraftListView.Columns(2).Width
            My.Settings.ACListCol3Width = Me.AllAircraftListView.Columns(3).Width
            My.Settings.ACListCol4Width = Me.AllAircraftListView.Columns(4).Width
            My.Settings.ACListCol5Width = Me.AllAircraftListView.Columns(5).Width
            My.Settings.ACListCol6Width = Me.AllAircraftListView.Columns(6).Width
        Catch
        End Try
        My.Settings.Save()

    End Sub
    ''' <summary>
    ''' Applies the saved widths, with defaults of 30, 50, 125 and then 100 for each other column.
    ''' Columns 5 and 6 each have their own Try, so a failure there falls back to 100 while the
    ''' other widths stay. If the outer block fails, no width is applied, but the last column is
    ''' still set to -2, which makes a ListView size it to fill the remaining width.
    ''' </summary>
    Private Sub RestoreAircraftListColumnLocations()
        Try
            Dim defaultsArr(Me.AllAircraftListView.Columns.Count + 1) As Integer   ' +1 for the new column
            defaultsArr(0) = Util.NullSafeInteger(My.Settings.ACListCol0Width, 30)        ' col0 width
            defaultsArr(1) = Util.NullSafeInteger(My.Settings.ACListCol1Width, 50)        ' col1 width
            defaultsArr(2) = Util.NullSafeInteger(My.Settings.ACListCol2Width, 125)        ' col2 width
            defaultsArr(3) = Util.NullSafeInteger(My.Settings.ACListCol3Width, 100)        ' col3 width
            defaultsArr(4) = Util.NullSafeInteger(My.Settings.ACListCol4Width, 100)        ' col4 width
            Try
                defaultsArr(5) = Util.NullSafeInteger(My.Settings.ACListCol5Width, 100)        ' col5 width
            Catch
                defaultsArr(5) = 100
            End Try
            Try
                defaultsArr(6) = Util.NullSafeInteger(My.Settings.ACListCol6Width, 100)        ' col6 width
            Catch
                defaultsArr(6) = 100
            End Try
            Me.AllAircraftListView.Columns(0).Width = defaultsArr(0)
            Me.AllAircraftListView.Columns(1).Width = defaultsArr(1)
            Me.AllAircraftListView.Columns(2).Width = defaultsArr(2)
            Me.AllAircraftListView.Columns(3).Width = defaultsArr(3)
            Me.AllAircraftListView.Columns(4).Width = defaultsArr(4)
            Me.AllAircraftListView.Columns(5).Width = defaultsArr(5)
            Me.AllAircraftListView.Columns(6).Width = defaultsArr(6)

        Catch
        End Try
        Me.AllAircraftListView.Columns(Me.AllAircraftListView.Columns.Count - 1).Width = -2   ' autosize last column

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click

        Me.Close()


    End Sub

    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click
        Dim frmAppOptions As New AppOptions
        ' The options dialog gets whichever aircraft was last opened, which is Nothing if none has
        ' been opened.
        frmAppOptions.SelectedAircraft = Me.m_SelectedAircraft
        frmAppOptions.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Also runs for the toolbar's new button. On OK, the new record's ID becomes the selection,
    ''' the state becomes NEW and the list is rebuilt. The detail and customer pages are cleared
    ''' either way.
    ''' </summary>
    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click, NewAircraftSelectToolStripBtn.Click
        Dim frmCreateAircraft As CreateAircraft = New CreateAircraft
        frmCreateAircraft.edCreatedBy.Text = m_sUserName
        If (frmCreateAircraft.ShowDialog(Me) = DialogResult.OK) Then
            Me.m_nSelectedAircraftID = frmCreateAircraft.AddedAircraftID
            Me.m_aircraftModState = K_DATA_MOD_STATE.dataModNEW
            Me.RefreshAircraftListView()
            AppToolStripStatus.Text = "Aircraft record added"
        End If

        ClearAircraftDetailPage(False)
        ClearCustomerInfoPage(False)

        Dim idx As Integer = 0
        Dim selAc As Aircraft = Nothing
        ' Selects the row whose tagged aircraft ID matches m_nSelectedAircraftID; after a cancel,
        ' that is whichever ID was selected before.
        For idx = 0 To AllAircraftListView.Items.Count - 1
            selAc = CType(AllAircraftListView.Items(idx).Tag, Aircraft)
            If selAc.AircraftID = m_nSelectedAircraftID Then
                AllAircraftListView.Items(idx).Selected = True
                Exit For
            End If
        Next

    End Sub
    ''' <summary>
    ''' Only the two primary path fields change here, and the function returns True in every case,
    ''' so its result cannot show a bad path.
    ''' </summary>
    Private Function SetDBPath(ByVal sDatabasePath As String) As Boolean

        Dim bDatabaseUpdated As Boolean = True
        ' A bare file name with no backslash resolves under the ZalvoNia data folder. For example,
        ' "Fleet.mdb" becomes "<app data>\ZalvoNia\Fleet.mdb". Any path containing a backslash is
        ' used as given.
        If sDatabasePath.Contains("\") = False Then
            If IsRemoteSession() Then
                m_PrimaryDBPath = Path.Combine(Application.LocalUserAppDataPath, "ZalvoNia")
            Else
                m_PrimaryDBPath = Path.Combine(GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ZalvoNia")
            End If
            m_PrimaryDBPath = Path.Combine(m_PrimaryDBPath, sDatabasePath)
        Else
            m_PrimaryDBPath = sDatabasePath
        End If
        m_PrimaryConnStr = K_CONN_BASE_STR & m_PrimaryDBPath
        Return (bDatabaseUpdated)

    End Function


    ''' <summary>
    ''' Copies the file to .bak, overwriting any earlier copy, and removes a leftover .tmp file. The
    ''' database is then compacted into .tmp through the late-bound JRO engine, and the original is
    ''' replaced by deleting it and moving .tmp into its place. The .bak copy is made outside any
    ''' Try, so a failure there reaches the caller.
    ''' </summary>
    Private Function CompactDatabase() As Boolean
        Dim CompactSuccess As Boolean = True
        File.Copy(m_PrimaryDBPath, m_PrimaryDBPath & ".bak", True)

        If File.Exists(m_PrimaryDBPath & ".tmp") Then
            Try
                System.IO.File.Delete(m_PrimaryDBPath & ".tmp")
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
                Return (False)
            End Try
        End If

        Dim oJetEngine As Object
        oJetEngine = CreateObject("JRO.JetEngine")

        Dim oArgs() As Object = {m_PrimaryConnStr, _
                                 K_CONN_BASE_STR & m_PrimaryDBPath & ".tmp ;Jet OLEDB:Engine Type=5"}
        Try
            ' InvokeMember wraps errors from the COM call in a TargetInvocationException, which is
            ' why the inner exception's message is shown. If this step fails, the original file is
            ' untouched.
            oJetEngine.GetType.InvokeMember("CompactDatabase", _
                                             InvokeMethod, _
                                            Nothing, _
                                            oJetEngine, _
                                            oArgs)
        Catch ex As Exception
            MsgBox("Error during database compact." & vbNewLine & _
                   ex.InnerException.Message, _
                    MsgBoxStyle.Critical, "Database Compact Incomplete")
            Return False
        End Try

        Try

            ' If the delete succeeds but the move fails, the data survives only in the .tmp and
            ' .bak files.
            System.IO.File.Delete(m_PrimaryDBPath)
            System.IO.File.Move((m_PrimaryDBPath & ".tmp"), m_PrimaryDBPath)

            'Garbage collection
            If IsComObject(oJetEngine) Then ReleaseComObject(oJetEngine)
        Catch ex As Exception
            CompactSuccess = False
            MsgBox("Error during database compact." & vbNewLine & _
                   ex.Message, _
                   MsgBoxStyle.Critical, "Database Compact Incomplete")
        End Try
        oJetEngine = Nothing

        If CompactSuccess = True Then
            MsgBox("Database compact has completed.", MsgBoxStyle.Information, "Compacting Complete")
        End If


        Return CompactSuccess

    End Function


    Private Sub OpenDBToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenDBToolStripMenuItem.Click

        ' The dialog starts in the shared data folder.
        ConnectDatabaseDlg.InitialDirectory = Path.Combine(GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ZalvoNia")

        If ConnectDatabaseDlg.ShowDialog(Me) <> DialogResult.OK Then Return

        ' The view switches back to the list and the detail tab is removed before the new file
        ' opens, so no page from the previous database stays on screen.
        ZalvoNiaMainTabCtl.SelectedTab = AircraftListTabPage
        ZalvoNiaMainTabCtl.TabPages.Remove(DetailTabPage)

        OpenFile(ConnectDatabaseDlg.FileName, True)
    End Sub
    ''' <summary>
    ''' A single flag shows one panel, hides the other, and turns the database-dependent commands on
    ''' or off together.
    ''' </summary>
    Private Sub EnableApplicationContextItems(ByVal bEnableItems As Boolean)

        PanelDBOpen.Visible = bEnableItems
        PanelNoDBSelected.Visible = Not bEnableItems
        NewToolStripMenuItem.Enabled = bEnableItems
        OpenAircraftSelectToolStripBtn.Enabled = bEnableItems
        NewAircraftSelectToolStripBtn.Enabled = bEnableItems
        DeleteAircraftSelectToolStripBtn.Enabled = bEnableItems
        DatabaseUtilitiesToolStripMenuItem.Enabled = bEnableItems
        ImportZalvoNiaFilesToolStripMenuItem.Enabled = bEnableItems
        ImportZalvoNia2xFilesToolStripMenuItem.Enabled = bEnableItems
        ExportAircraftDetailsToolStripMenuItem.Enabled = bEnableItems
        RefreshToolStripMenuItem.Enabled = bEnableItems

    End Sub
    
    ''' <summary>
    ''' Also runs when a list row is double-clicked. Only the first selected row counts, and the
    ''' edit state flags and m_SelectedItemsList are reset before any check.
    ''' </summary>
    Private Sub OpenAircraftSelectToolStripBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenAircraftSelectToolStripBtn.Click, AllAircraftListView.DoubleClick

        m_bLastFlightDateChanged = False
        m_bPageLoaded = False
        m_SelectedItemsList.Clear()

        Dim selectedItems As ListView.SelectedListViewItemCollection = Me.AllAircraftListView.SelectedItems
        If selectedItems.Count = 0 Then Exit Sub
        Dim selectedAircraft As Aircraft = CType(selectedItems(0).Tag, Aircraft)
        Me.m_nSelectedAircraftID = selectedAircraft.AircraftID

        ' set up aircraft with current data from database [CRUCIAL] or mods overwrite later
        Me.m_SelectedAircraft = New Aircraft
        Me.m_SelectedAircraft.AircraftID = Me.m_nSelectedAircraftID

        Dim bIsLocked As Boolean = False
        ' Any exception from the lock check is treated as a record that no longer exists: the
        ' selection is cleared and the list is rebuilt.
        Try
            bIsLocked = Me.m_SelectedAircraft.IsAircraftLocked(Me.m_SelectedAircraft)
        Catch e1 As Exception
            Me.m_SelectedAircraft = Nothing
            Me.m_nSelectedAircraftID = 0
            Windows.Forms.MessageBox.Show("Unable to locate selected aircraft (has another user deleted it?).", "Could Not Open Selected Aircraft", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.RefreshAircraftListView()
            Exit Sub
        End Try


        ' For a locked record, No clears the selection and refreshes the list. Yes continues in
        ' shared mode by clearing m_bExclusiveUse.
        If bIsLocked Then
            Dim dlgResult As DialogResult = Windows.Forms.MessageBox.Show("Aircraft record being used by [ " & Me.m_SelectedAircraft.LockedBy & _
                                                                          " ]." & vbNewLine & vbNewLine & _
                                                                          "You will NOT be able to save changes to the information." & _
                                                                          vbNewLine & vbNewLine & "Do you want to continue anyway?", "Record Locked!", _
                                                                          MessageBoxButtons.YesNo, MessageBoxIcon.Warning, _
                                                                          MessageBoxDefaultButton.Button2)
            If dlgResult = DialogResult.No Then
                Me.m_SelectedAircraft = Nothing
                Me.m_nSelectedAircraftID = 0
                Me.RefreshAircraftListView()
                Exit Sub
            Else
                m_bExclusiveUse = False
            End If
        End If

        ' For an unlocked record with the ExclusiveUse setting off, the open-mode dialog is shown
        ' unless security is on and the user is view-only; Cancel there aborts the open. With the
        ' setting on, exclusive mode is forced.
        If Not bIsLocked Then
            If Not My.Settings.ExclusiveUse Then
                If (Not m_bSecurityEnabled) Or (m_bSecurityEnabled And Not m_userAccessLevel = K_ACCESS_LEVEL.viewOnly) Then
                    ' if in exclusive use or aircraft locked, we don't need to display option so skip form
                    Dim OpenModeForm As New ExclusiveUseOption
                    Dim dresult As DialogResult = OpenModeForm.ShowDialog(Me)
                    If dresult = Windows.Forms.DialogResult.Cancel Then Exit Sub
                End If
            Else
                m_bExclusiveUse = True
            End If
        End If

        ' Loads the full record into m_SelectedAircraft in whichever mode was chosen above.
        Me.m_SelectedAircraft.FindAircraft(Me.m_nSelectedAircraftID, Me.m_SelectedAircraft, m_bExclusiveUse)

        ' View-only users get the VIEW state; every other level gets EDIT.
        If Me.m_userAccessLevel = K_ACCESS_LEVEL.viewOnly Then
            Me.m_aircraftModState = K_DATA_MOD_STATE.dataModVIEW
        Else
            Me.m_aircraftModState = K_DATA_MOD_STATE.dataModEDIT
        End If

        If Not ZalvoNiaMainTabCtl.TabPages.Contains(DetailTabPage) Then
            ZalvoNiaMainTabCtl.TabPages.Add(DetailTabPage)
        End If
        
        ' Saving is blocked for view-only users and for any shared-mode open. For example, a
        ' Limited user who chose Yes on a locked record gets the lock icon and disabled save
        ' buttons. Both icons are loaded as resources tied to this form's type.
        If m_userAccessLevel = K_ACCESS_LEVEL.viewOnly Or Not m_bExclusiveUse Then
            imgLockStatus.Image = New Bitmap(Me.GetType, "document_lock.png")
            DetailPageToolTip.SetToolTip(imgLockStatus, "You can't save changes to this aircraft")
            SaveAircraftDetailToolStripBtn.Enabled = False
            SaveCloseAircraftDetailToolStripBtn.Enabled = False
            UtilitiesToolStripMenuItem.Enabled = False
        Else
            imgLockStatus.Image = New Bitmap(Me.GetType, "document_edit.png")
            DetailPageToolTip.SetToolTip(imgLockStatus, "Press the 'Save' button above to keep your changes")
            SaveAircraftDetailToolStripBtn.Enabled = True
            SaveCloseAircraftDetailToolStripBtn.Enabled = True
            UtilitiesToolStripMenuItem.Enabled = True
        End If

        ' Every component edit and delete button starts disabled each time an aircraft is opened.
        btnAirframeEditItem.Enabled = False
        btnAirframeDeleteItem.Enabled = False
        btnEng1EditItem.Enabled = False
        btnEng1DeleteItem.Enabled = False
        btnEng2EditItem.Enabled = False
        btnEng2DeleteItem.Enabled = False
        btnEng3EditItem.Enabled = False
        btnEng3DeleteItem.Enabled = False
        btnEng4EditItem.Enabled = False
        btnEng4DeleteItem.Enabled = False
        btnProp1EditItem.Enabled = False
        btnProp1DeleteItem.Enabled = False
        btnProp2EditItem.Enabled = False
        btnProp2DeleteItem.Enabled = False
        btnProp3EditItem.Enabled = False
        btnProp3DeleteItem.Enabled = False
        btnProp4EditItem.Enabled = False
        btnProp4DeleteItem.Enabled = False
        btnAPUEditItem.Enabled = False
        btnAPUDeleteItem.Enabled = False

        SetTabLabels()
        SetTabImages()

        ' reset forecast item days so we won't have some goofy leftover value in there
        numQuickDueListDaysForecast.Value = 30

        With Me.m_SelectedAircraft
            edNotes.Text = .AirframeNotes
        End With

        ' select aircraft view and detail tab pages to get current's form field values loaded and control states
        TabControl2.SelectedTab = DetailAirframeTabPage

        ZalvoNiaMainTabCtl.SelectedTab = DetailTabPage

        Me.SetTitleBarText(False)
        Me.AppToolStripStatus.Text = "Ready"

    End Sub

    Private Sub ReportBuilderAircraftDetailToolStripBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportBuilderAircraftDetailToolStripBtn.Click
        Dim rpt As New ReportBuilder
        ReportBuilder.ShowDialog(Me)
    End Sub
    Private Sub SaveCloseAircraftDetailToolStripBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveCloseAircraftDetailToolStripBtn.Click
        ' The last-flight flag is set before saving, whereas opening an aircraft clears it. The
        ' view then returns to the list and the detail tab is removed.
        Me.m_bLastFlightDateChanged = True
        SaveAircraftDetail()
        Me.AircraftViewsTabCtl.SelectedTab = Me.TabViewAircraftViewTabPage
        Me.ZalvoNiaMainTabCtl.SelectedTab = Me.AircraftListTabPage
        Me.AircraftViewsTabCtl.SelectedTab = Me.TabViewAircraftViewTabPage
        Me.ZalvoNiaMainTabCtl.TabPages.Remove(Me.DetailTabPage)
        Me.m_bPageLoaded = True
        m_bIgnoreTextChange = True
    End Sub

    Private Sub SaveAircraftDetailToolStripBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAircraftDetailToolStripBtn.Click
        ' Unlike save-and-close, this leaves the current tab in place after saving.
        Dim TabPg As TabPage = Me.ZalvoNiaMainTabCtl.SelectedTab
        Me.ZalvoNiaMainTabCtl.SelectedTab = TabPg
        SaveAircraftDetail()
    End Sub


End Class
