Option Explicit On

Partial Public Class ZalvoNia
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks run in a fixed order: access, lock, required fields, then system date. Only after all
    ''' pass is UpdateAircraft called. Each failure exits with nothing saved and without refreshing
    ''' the aircraft list.
    ''' </summary>
    Public Sub SaveAircraftDetail()

        ' Common save Function for tab data

        ' Check to make sure we haven't crossed the ZalvoNia security zone
        If m_aircraftModState = K_DATA_MOD_STATE.dataModVIEW _
            Or m_bExclusiveUse = False Then
            ' Both conditions are tested, and either one blocks the save: the record must not be
            ' in view state and this form must hold exclusive use. This runs before any field
            ' check.
            Beep()
            MessageBox.Show("Unable to save since you have View-Only access.", _
                    "Notice", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Saving needs the lock on this aircraft to belong to this session: its LockedAt must
        ' equal MySessionTime, otherwise the message names the current holder from LockedBy.
        If MySessionTime <> m_SelectedAircraft.LockedAt Then
            Beep()
            MessageBox.Show("Unable to save since this aircraft is locked by [ " & m_SelectedAircraft.LockedBy & " ].", _
                    "Notice", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Check for required fields on the first page and force focus when found
        If String.IsNullOrEmpty(edTailNum.Text) Then
            ' Tail number is checked before Created By. Only the first missing field is reported
            ' per attempt, and focus moves to it.
            MessageBox.Show("Registration number must be specified", _
                            "Tail Number Missing", MessageBoxButtons.OK, MessageBoxIcon.Error)
            edTailNum.Focus()
            Exit Sub
        End If
        If String.IsNullOrEmpty(edCreatedBy.Text) Then
            MessageBox.Show("Created By name must be specified", _
                            "Created By Name Missing", MessageBoxButtons.OK, MessageBoxIcon.Error)
            edCreatedBy.Focus()
            Exit Sub
        End If

        ' Clear any of the control errors related to the save,
        ErrAircraftMsg.SetError(edTailNum, "")
        ' These error marks are cleared only once both required fields are filled.
        ErrAircraftMsg.SetError(edCreatedBy, "")

        ' The date check comes after the field checks, so field errors are reported first. On
        ' failure, the status text and cursor are left untouched.
        If Not Registration.IsSystemDateSane Then
            MessageBox.Show("Internal system fault!  Please report to Tech Support at 555.010.0123.", _
                            "ZalvoNia System Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The status and wait cursor are set before UpdateAircraft so they show while it runs.
        AppToolStripStatus.Text = "Saving..."

        Me.Cursor = Cursors.WaitCursor
        
        ' Only a successful update clears m_bRecordChanged and updates the title bar. On failure
        ' the record still counts as changed.
        If UpdateAircraft() Then
            m_bRecordChanged = False
            SetTitleBarText(False)
            AppToolStripStatus.Text = "Aircraft record updated"
        Else
            AppToolStripStatus.Text = "Ready"
        End If
        
        ' The cursor is restored on both paths, and the list refresh after it also runs whether or
        ' not the update succeeded.
        Me.Cursor = Cursors.Default

        ' Always do a refresh list on save
        RefreshAircraftListView()

    End Sub


    ''' <summary>
    ''' Each container is walked on its own because Controls lists only direct children. With
    ''' bStateChangeOnly True, text is kept and only ForeColor is reset.
    ''' </summary>
    Private Sub ClearAircraftDetailPage(ByVal bStateChangeOnly As Boolean)
        Dim MyControl As Control, txtField As TextBox

        ' Clear or reset all fields on the page and either reset the field state
        '   or clear the field contents entirely.
        '   if bStateChangeOnly = TRUE then leave values and just change state to read only (eg after a save)

        For Each MyControl In DetailTabPage.Controls
            ' The name test only skips the color reset; an excluded box is still emptied when
            ' bStateChangeOnly is False, because the text is cleared before the name is checked.
            If TypeOf MyControl Is TextBox Then
                ' Native function to clear a textbox
                If Not bStateChangeOnly Then MyControl.Text = ""
                ' If this is a datefield, force the Lastupdate to read only
                If MyControl.Name <> "edLastUpdatedOn" Then
                    ' Leave the date as it is - always Read-Only
                    txtField = MyControl
                    If m_aircraftModState <> K_DATA_MOD_STATE.dataModVIEW Then
                        ' Some form of add or update
                    End If
                    ' Always reset the color scheme including date
                    MyControl.ForeColor = Color.Black
                End If
            End If
        Next

        For Each MyControl In AirframeGroupBox1.Controls
            If TypeOf MyControl Is TextBox Then
                ' Native function to clear a textbox
                If Not bStateChangeOnly Then MyControl.Text = ""
                ' If this is a datefield, force the Lastupdate to read only
                If MyControl.Name <> "edZZ" Then
                    ' Leave the date as it is - always Read-Only
                    txtField = MyControl
                    If m_aircraftModState <> K_DATA_MOD_STATE.dataModVIEW Then
                        ' Some form of add or update
                    End If
                    ' Always reset the color scheme including date
                    MyControl.ForeColor = Color.Black
                End If
            End If
        Next

        For Each MyControl In AirframeGroupBox2.Controls
            If TypeOf MyControl Is TextBox Then
                ' Native function to clear a textbox
                If Not bStateChangeOnly Then MyControl.Text = ""
                ' If this is a datefield, force the Lastupdate to read only
                If MyControl.Name <> "edZZ" Then
                    ' Leave the date as it is - always Read-Only
                    txtField = MyControl
                    If m_aircraftModState <> K_DATA_MOD_STATE.dataModVIEW Then
                        ' Some form of add or update
                    End If
                    ' Always reset the color scheme including date
                    MyControl.ForeColor = Color.Black
                End If
            ElseIf TypeOf MyControl Is Button Then
                If m_aircraftModState <> K_DATA_MOD_STATE.dataModVIEW Then
                    ' Some form of add or update
                End If
            End If
        Next

        For Each MyControl In AirframeGroupBox3.Controls
            If TypeOf MyControl Is TextBox Then
                ' Native function to clear a textbox
                If Not bStateChangeOnly Then MyControl.Text = ""
                ' If this is a datefield, force the Lastupdate to read only
                If MyControl.Name <> "edZZ" Then
                    ' Leave the date as it is - always Read-Only
                    txtField = MyControl
                    If m_aircraftModState <> K_DATA_MOD_STATE.dataModVIEW Then
                        ' Some form of add or update
                    End If
                    ' Always reset the color scheme including date
                    MyControl.ForeColor = Color.Black
                End If
            ElseIf TypeOf MyControl Is Button Then
                If m_aircraftModState <> K_DATA_MOD_STATE.dataModVIEW Then
                    ' Some form of add or update
                End If
            End If
        Next

        For Each MyControl In DetailAirframeTabPage.Controls
            If TypeOf MyControl Is TextBox Then
                ' Native function to clear a textbox
                If Not bStateChangeOnly Then MyControl.Text = ""
                ' If this is a datefield, force the Lastupdate to read only
                If MyControl.Name <> "edAirframeHourMeter" Then
                    ' Leave the date as it is - always Read-Only
                    txtField = MyControl
                    If m_aircraftModState <> K_DATA_MOD_STATE.dataModVIEW Then
                        ' Some form of add or update
                    End If
                    ' Always reset the color scheme including date
                    MyControl.ForeColor = Color.Black
                End If
            End If
        Next

        ' If this is a state change only, don't alter the currnt contents
        If bStateChangeOnly Then Exit Sub

    End Sub

    ''' <summary>
    ''' Same pattern as the detail page, for the customer tab's direct TextBox children only.
    ''' </summary>
    Private Sub ClearCustomerInfoPage(ByVal bStateChangeOnly As Boolean)
        Dim MyControl As Control, txtField As TextBox

        ' Clear or reset all fields on the page and either reset the field state
        '   or clear the field contents entirely.
        '   if bStateChangeOnly = TRUE then leave values and just change state to read only (eg after a save)

        For Each MyControl In CustomerAircraftViewTabPage.Controls
            If TypeOf MyControl Is TextBox Then
                ' Native function to clear a textbox
                If Not bStateChangeOnly Then MyControl.Text = ""
                ' If this is a datefield, force the Lastupdate to read only
                If MyControl.Name <> "edZZ" Then
                    ' Leave the date as it is - always Read-Only
                    txtField = MyControl
                    If m_aircraftModState <> K_DATA_MOD_STATE.dataModVIEW Then
                        ' Some form of add or update
                    End If
                    ' Always reset the color scheme including date
                    MyControl.ForeColor = Color.Black
                End If
            End If
        Next

        ' If this is a state change only, don't alter the currnt contents
        If bStateChangeOnly Then Exit Sub

    End Sub

    ''' <summary>
    ''' This runs when the tab is entered after an aircraft is opened and loads it from the work
    ''' database.
    ''' </summary>
    Private Sub DetailTabPage_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DetailTabPage.Enter

        Dim lvItem As ListViewItem
        Dim aircraftID As Integer = m_nSelectedAircraftID
        ' Mono raises Enter again whenever focus moves between two parts of the page; a page already
        ' loaded keeps the user's unsaved edits.
        If m_bPageLoaded Then Exit Sub

        With AllAircraftListView
            If .SelectedItems.Count > 0 Then
                ' Only the first selected item is used. Its Tag must hold an Aircraft, or CType
                ' throws InvalidCastException.
                lvItem = .SelectedItems(0)
                ' Retrieve the aircraft ID from the Tag property of the listview item
                aircraftID = (CType(lvItem.Tag, Aircraft)).AircraftID
            End If
        End With
        
        Dim selAircraft As New Aircraft()
        ' A failed lookup exits before m_bPageLoaded or m_SelectedAircraft change, so the previous
        ' aircraft stays on the page. With nothing selected (a save refreshes the list), the open
        ' aircraft is looked up.
        If Not selAircraft.FindAircraftInWorkDB(aircraftID, selAircraft) Then
            Exit Sub
        End If

        ' The flag stays False while the fields are filled and becomes True only after the last
        ' step, so code reading it can tell loading apart from user edits.
        m_bPageLoaded = False

        ' Assign the current object as a module level object 
        m_SelectedAircraft = selAircraft

        ' Load values from m_SelectedAircraft worker object
        ' Starting with customer information
        edTailNum.Text = selAircraft.TailNum
        edCreatedBy.Text = selAircraft.CreatedBy

        edNotes.Text = selAircraft.AirframeNotes
        edLastUpdatedOn.Text = selAircraft.LastUpdatedOn.ToShortDateString
        ' DateTimePicker.Value throws ArgumentOutOfRangeException if the stored date is outside
        ' MinDate and MaxDate.
        dtLastFlight.Value = selAircraft.LastFlightDate
        ' NumericUpDown.Value throws ArgumentOutOfRangeException if the count is outside the
        ' control's Minimum and Maximum. The same applies to numPropCount.
        numEngineCount.Value = selAircraft.EngineCount
        numPropCount.Value = selAircraft.PropCount
        ' The shelf menu items are enabled only after a successful lookup.
        RemoveAnItemToShelfToolStripMenuItem.Enabled = True
        RemoveAnAssemblyToShelfToolStripMenuItem.Enabled = True
        ShelvedAssembliesToolStripMenuItem.Enabled = True
        ShelvedItemsToolStripMenuItem.Enabled = True
        edCustomerName.Text = selAircraft.CustName
        edCustomerCompany.Text = selAircraft.CustCompany
        edCustomerAddr1.Text = selAircraft.Addr1
        edCustomerAddr2.Text = selAircraft.Addr2
        edCustomerCity.Text = selAircraft.City
        edCustomerState.Text = selAircraft.State
        edCustomerZip.Text = selAircraft.ZIP
        edCustomerCountry.Text = selAircraft.Country
        edCustomerPhone.Text = selAircraft.Phone
        edCustomerFax.Text = selAircraft.Fax
        edCustomerEmail.Text = selAircraft.Email
        edCustomerNotes.Text = selAircraft.CustNotes


        ' Airframe details
        cbAirframeMfg.Text = selAircraft.AirframeMfg
        cbAirframeModel.Text = selAircraft.AirframeModel
        edAirframeSerialNum.Text = selAircraft.AirframeSerialNum
        ' N1 uses the current culture's grouping and one decimal, so 1234.56 shows as "1,234.6"
        ' under en-US. Cycles use this format too.
        edAirframeTotalHours.Text = String.Format("{0:N1}", selAircraft.AirframeHours)
        edAirframeAvgHoursDay.Text = String.Format("{0:N1}", selAircraft.AirframeAvgHours)
        edAirframeTotalRIN.Text = String.Format("{0:N1}", selAircraft.AirframeRIN)
        edAirframeAvgRINDay.Text = String.Format("{0:N1}", selAircraft.AirframeAvgRIN)
        edAirframeTotalCycles.Text = String.Format("{0:N1}", selAircraft.AirframeCycles)
        edAirframeAvgCyclesDay.Text = String.Format("{0:N1}", selAircraft.AirframeAvgCycles)
        ' Landings are whole counts: N0 shows 1234 as "1,234".
        edAirframeTotalLandings.Text = String.Format("{0:N0}", selAircraft.AirframeLandings)
        edAirframeAvgLandingsDay.Text = String.Format("{0:N1}", selAircraft.AirframeAvgLandings)
        ' Hour meters use "0.00", which has no group separator, so 1234.5 shows as "1234.50".
        edAirframeHourMeter.Text = String.Format("{0:0.00}", selAircraft.AirframeHourMeter)
        ' Error marks from an earlier save attempt are cleared so they don't carry over to the
        ' newly loaded aircraft.
        ErrAircraftMsg.SetError(edTailNum, "")
        ErrAircraftMsg.SetError(edCreatedBy, "")

        ' Engine details
        cbEng1Mfg.Text = selAircraft.Eng1Mfg
        cbEng1Model.Text = selAircraft.Eng1Model
        cbEng2Mfg.Text = selAircraft.Eng2Mfg
        cbEng2Model.Text = selAircraft.Eng2Model
        cbEng3Mfg.Text = selAircraft.Eng3Mfg
        cbEng3Model.Text = selAircraft.Eng3Model
        cbEng4Mfg.Text = selAircraft.Eng4Mfg
        cbEng4Model.Text = selAircraft.Eng4Model
        edEng1TotalHours.Text = String.Format("{0:N1}", selAircraft.Eng1Hours)
        edEng2TotalHours.Text = String.Format("{0:N1}", selAircraft.Eng2Hours)
        edEng3TotalHours.Text = String.Format("{0:N1}", selAircraft.Eng3Hours)
        edEng4TotalHours.Text = String.Format("{0:N1}", selAircraft.Eng4Hours)
        edEng1TotalCycles.Text = String.Format("{0:N1}", selAircraft.Eng1Cycles)
        edEng2TotalCycles.Text = String.Format("{0:N1}", selAircraft.Eng2Cycles)
        edEng3TotalCycles.Text = String.Format("{0:N1}", selAircraft.Eng3Cycles)
        edEng4TotalCycles.Text = String.Format("{0:N1}", selAircraft.Eng4Cycles)
        edEng1AvgHoursDay.Text = String.Format("{0:N1}", selAircraft.Eng1AvgHours)
        edEng2AvgHoursDay.Text = String.Format("{0:N1}", selAircraft.Eng2AvgHours)
        edEng3AvgHoursDay.Text = String.Format("{0:N1}", selAircraft.Eng3AvgHours)
        edEng4AvgHoursDay.Text = String.Format("{0:N1}", selAircraft.Eng4AvgHours)
        edEng1AvgCyclesDay.Text = String.Format("{0:N1}", selAircraft.Eng1AvgCycles)
        edEng2AvgCyclesDay.Text = String.Format("{0:N1}", selAircraft.Eng2AvgCycles)
        edEng3AvgCyclesDay.Text = String.Format("{0:N1}", selAircraft.Eng3AvgCycles)
        edEng4AvgCyclesDay.Text = String.Format("{0:N1}", selAircraft.Eng4AvgCycles)
        edEng1HourMeter.Text = String.Format("{0:0.00}", selAircraft.Eng1HourMeter)
        edEng2HourMeter.Text = String.Format("{0:0.00}", selAircraft.Eng2HourMeter)
        edEng3HourMeter.Text = String.Format("{0:0.00}", selAircraft.Eng3HourMeter)
        edEng4HourMeter.Text = String.Format("{0:0.00}", selAircraft.Eng4HourMeter)
        edEng1SerialNum.Text = selAircraft.Eng1SerialNum
        edEng2SerialNum.Text = selAircraft.Eng2SerialNum
        edEng3SerialNum.Text = selAircraft.Eng3SerialNum
        edEng4SerialNum.Text = selAircraft.Eng4SerialNum

        ' Prop details
        cbProp1Mfg.Text = selAircraft.Prop1Mfg
        cbProp1Model.Text = selAircraft.Prop1Model
        cbProp2Mfg.Text = selAircraft.Prop2Mfg
        cbProp2Model.Text = selAircraft.Prop2Model
        cbProp3Mfg.Text = selAircraft.Prop3Mfg
        cbProp3Model.Text = selAircraft.Prop3Model
        cbProp4Mfg.Text = selAircraft.Prop4Mfg
        cbProp4Model.Text = selAircraft.Prop4Model
        edProp1TotalHours.Text = String.Format("{0:N1}", selAircraft.Prop1Hours)
        edProp2TotalHours.Text = String.Format("{0:N1}", selAircraft.Prop2Hours)
        edProp3TotalHours.Text = String.Format("{0:N1}", selAircraft.Prop3Hours)
        edProp4TotalHours.Text = String.Format("{0:N1}", selAircraft.Prop4Hours)
        edProp1TotalCycles.Text = String.Format("{0:N1}", selAircraft.Prop1Cycles)
        edProp2TotalCycles.Text = String.Format("{0:N1}", selAircraft.Prop2Cycles)
        edProp3TotalCycles.Text = String.Format("{0:N1}", selAircraft.Prop3Cycles)
        edProp4TotalCycles.Text = String.Format("{0:N1}", selAircraft.Prop4Cycles)
        edProp1AvgHoursDay.Text = String.Format("{0:N1}", selAircraft.Prop1AvgHours)
        edProp2AvgHoursDay.Text = String.Format("{0:N1}", selAircraft.Prop2AvgHours)
        edProp3AvgHoursDay.Text = String.Format("{0:N1}", selAircraft.Prop3AvgHours)
        edProp4AvgHoursDay.Text = String.Format("{0:N1}", selAircraft.Prop4AvgHours)
        edProp1AvgCyclesDay.Text = String.Format("{0:N1}", selAircraft.Prop1AvgCycles)
        edProp2AvgCyclesDay.Text = String.Format("{0:N1}", selAircraft.Prop2AvgCycles)
        edProp3AvgCyclesDay.Text = String.Format("{0:N1}", selAircraft.Prop3AvgCycles)
        edProp4AvgCyclesDay.Text = String.Format("{0:N1}", selAircraft.Prop4AvgCycles)
        edProp1HourMeter.Text = String.Format("{0:0.00}", selAircraft.Prop1HourMeter)
        edProp2HourMeter.Text = String.Format("{0:0.00}", selAircraft.Prop2HourMeter)
        edProp3HourMeter.Text = String.Format("{0:0.00}", selAircraft.Prop3HourMeter)
        edProp4HourMeter.Text = String.Format("{0:0.00}", selAircraft.Prop4HourMeter)
        edProp1SerialNum.Text = selAircraft.Prop1SerialNum
        edProp2SerialNum.Text = selAircraft.Prop2SerialNum
        edProp3SerialNum.Text = selAircraft.Prop3SerialNum
        edProp4SerialNum.Text = selAircraft.Prop4SerialNum

        ' APU details
        cbAPUMfg.Text = selAircraft.APUMfg
        cbAPUModel.Text = selAircraft.APUModel
        edAPUTotalHours.Text = String.Format("{0:N1}", selAircraft.APUHours)
        edAPUTotalCycles.Text = String.Format("{0:N1}", selAircraft.APUCycles)
        edAPUAvgHoursDay.Text = String.Format("{0:N1}", selAircraft.APUAvgHours)
        edAPUAvgCyclesDay.Text = String.Format("{0:N1}", selAircraft.APUAvgCycles)
        edAPUHourMeter.Text = String.Format("{0:0.00}", selAircraft.APUHourMeter)
        edAPUSerialNum.Text = selAircraft.APUSerialNum

        ' Fill the assembly log for each part by default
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

        ' Set the main file menu as appropriate
        RefreshToolStripMenuItem.Enabled = False
        UnlockSystemToolStripMenuItem.Enabled = False

        ' Aircraft detail is loaded
        m_bPageLoaded = True

    End Sub

    ''' <summary>
    ''' The loop reuses manageMfgModels. The first instance only loads the list and is then replaced
    ''' by each element. Every ArrayList element must be a ManageMfgModels, or the loop cast fails.
    ''' </summary>
    Public Sub LoadAirframeMfgCombo()
        Dim colMfgModels As New ArrayList
        Dim manageMfgModels As New ManageMfgModels

        ' First add the manufacturer detail
        manageMfgModels.LoadMfgAirframeList(colMfgModels)

        ' Clearing first lets this run again without repeating entries. The same applies to the
        ' airframe model list.
        cbAirframeMfg.Items.Clear()
        For Each manageMfgModels In colMfgModels
            cbAirframeMfg.Items.Add(manageMfgModels.MfgAirframeName)
        Next
    End Sub

    Public Sub LoadEngineMfgCombo()
        Dim colMfgModels As New ArrayList
        Dim manageMfgModels As New ManageMfgModels

        ' First add the manufacturer detail
        manageMfgModels.LoadMfgEngineList(colMfgModels)
        ' Each name goes to all four engine combos, so their lists hold the same entries in the
        ' same order.
        For Each manageMfgModels In colMfgModels
            cbEng1Mfg.Items.Add(manageMfgModels.MfgEngineName)
            cbEng2Mfg.Items.Add(manageMfgModels.MfgEngineName)
            cbEng3Mfg.Items.Add(manageMfgModels.MfgEngineName)
            cbEng4Mfg.Items.Add(manageMfgModels.MfgEngineName)
        Next

    End Sub

    Public Sub LoadPropMfgCombo()
        Dim colMfgModels As New ArrayList
        Dim manageMfgModels As New ManageMfgModels

        ' First add the manufacturer detail
        manageMfgModels.LoadMfgPropList(colMfgModels)
        ' Each name goes to all four prop combos in the same order.
        For Each manageMfgModels In colMfgModels
            cbProp1Mfg.Items.Add(manageMfgModels.MfgPropName)
            cbProp2Mfg.Items.Add(manageMfgModels.MfgPropName)
            cbProp3Mfg.Items.Add(manageMfgModels.MfgPropName)
            cbProp4Mfg.Items.Add(manageMfgModels.MfgPropName)
        Next

    End Sub

    Public Sub LoadAirframeModelCombo()
        Dim colMfgModels As New ArrayList
        Dim manageMfgModels As New ManageMfgModels

        ' First add the model detail
        manageMfgModels.LoadModelAirframeList(colMfgModels)

        cbAirframeModel.Items.Clear()
        For Each manageMfgModels In colMfgModels
            cbAirframeModel.Items.Add(manageMfgModels.ModelAirframeName)
        Next

    End Sub

    Private Sub LoadEngineModelCombo()
        Dim colMfgModels As New ArrayList
        Dim manageMfgModels As New ManageMfgModels

        ' First add the model detail
        manageMfgModels.LoadModelEngineList(colMfgModels)
        For Each manageMfgModels In colMfgModels
            cbEng1Model.Items.Add(manageMfgModels.ModelEngineName)
            cbEng2Model.Items.Add(manageMfgModels.ModelEngineName)
            cbEng3Model.Items.Add(manageMfgModels.ModelEngineName)
            cbEng4Model.Items.Add(manageMfgModels.ModelEngineName)
        Next

    End Sub

    Private Sub LoadPropModelCombo()
        Dim colMfgModels As New ArrayList
        Dim manageMfgModels As New ManageMfgModels

        ' First add the model detail
        manageMfgModels.LoadModelPropList(colMfgModels)
        For Each manageMfgModels In colMfgModels
            cbProp1Model.Items.Add(manageMfgModels.ModelPropName)
            cbProp2Model.Items.Add(manageMfgModels.ModelPropName)
            cbProp3Model.Items.Add(manageMfgModels.ModelPropName)
            cbProp4Model.Items.Add(manageMfgModels.ModelPropName)
        Next

    End Sub
    
    Private Sub LoadAPUMfgCombo()
        Dim colMfgModels As New ArrayList
        Dim manageMfgModels As New ManageMfgModels

        ' First add the manufacturer detail
        manageMfgModels.LoadMfgAPUList(colMfgModels)
        For Each manageMfgModels In colMfgModels
            cbAPUMfg.Items.Add(manageMfgModels.MfgAPUName)
        Next

    End Sub

    Private Sub LoadAPUModelCombo()
        Dim colMfgModels As New ArrayList
        Dim manageMfgModels As New ManageMfgModels

        ' First add the model detail
        manageMfgModels.LoadModelAPUList(colMfgModels)
        For Each manageMfgModels In colMfgModels
            cbAPUModel.Items.Add(manageMfgModels.ModelAPUName)
        Next

    End Sub

    Private Sub DeleteAircraftSelectToolStripBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteAircraftSelectToolStripBtn.Click

        Dim lvItem As ListViewItem
        Dim delAircraft As New Aircraft
        Dim modState As K_DATA_MOD_STATE

        ' With no selection there is only a beep. No list refresh runs.
        If AllAircraftListView.SelectedItems.Count = 0 Then
            Beep()      ' Force a sound to alert user of the error
            Exit Sub
        End If

        lvItem = AllAircraftListView.SelectedItems(0)
        delAircraft = CType(lvItem.Tag, Aircraft)

        ' Find out if the aircraft is locked before we try to delete
        If delAircraft.RecLocked Then
            MessageBox.Show("Aircraft [ " & delAircraft.TailNum & " ] is locked by [ " & delAircraft.LockedBy & " ] and can't be deleted.", _
                        "Aircraft Locked", _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Exclamation)

            ' A locked aircraft exits here, before the list refresh at the end.
            Exit Sub

        Else

            ' No is the default button, so pressing Enter does not delete.
            If (MessageBox.Show("Delete aircraft record for [ " & delAircraft.TailNum & " ]?", _
                                "Delete Aircraft Record?", _
                                MessageBoxButtons.YesNo, _
                                MessageBoxIcon.Question, _
                                MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No) Then

                ' Exit now if the user backed out
                Exit Sub
            End If

            ' Get the Aircraft ID from the selcted value in the list
            Dim newAircraftID As Integer = delAircraft.AircraftID
            modState = K_DATA_MOD_STATE.dataModVIEW

            Dim workAircraft As New Aircraft
            ' A failed delete gives no message and leaves the status text unchanged.
            If workAircraft.DeleteAircraft(newAircraftID) Then AppToolStripStatus.Text = "Aircraft record deleted"

        End If

        ' The list is refreshed after any confirmed delete attempt, successful or not.
        RefreshAircraftListView()

    End Sub

    ''' <summary>
    ''' Mono does not lay out again the lists of the Detail page when the page is added back for
    ''' the next aircraft, and their rows then cover the column headers: a list is laid out each
    ''' time it is shown.
    ''' </summary>
    Private Sub DetailListView_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles AirframeDetailListView.VisibleChanged, Eng1DetailListView.VisibleChanged, Eng2DetailListView.VisibleChanged, _
     Eng3DetailListView.VisibleChanged, Eng4DetailListView.VisibleChanged, Prop1DetailListView.VisibleChanged, _
     Prop2DetailListView.VisibleChanged, Prop3DetailListView.VisibleChanged, Prop4DetailListView.VisibleChanged, _
     APUDetailListView.VisibleChanged, QuickDueListView.VisibleChanged

        Dim list As ListView = CType(sender, ListView)
        If list.Visible Then
            list.BeginUpdate()
            list.EndUpdate()
        End If
    End Sub

End Class
