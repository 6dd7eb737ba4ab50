' Collects usage additions through dialogs, restricts numeric typing, saves notes when leaving a
' tab, and runs the context menu of the component detail lists. Each Add handler seeds its dialog
' from the part's text boxes. If the user presses OK, it writes the formatted totals back and
' reads them into m_SelectedAircraft. It then saves the record through Aircraft.UpdateAircraft and
' calls the part's AddIn routine last. The context menu handlers find the list view of the detail
' tab selected in TabControl2 and treat each ListViewItem's Tag as an ACComponent. The shared form
' state is m_SelectedAircraft, m_bIgnoreTextChange, m_SelectedItemsList and m_bRecordChanged.
Imports ZalvoNia.Util

Partial Public Class ZalvoNia
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Usage text boxes for the third and fourth props and the APU; the Add handlers below read
    ''' them to seed dialogs and rewrite them with the totals the dialogs return.
    ''' </summary>
    Friend WithEvents edProp3HourMeter As System.Windows.Forms.TextBox
    Friend WithEvents edProp3TotalCycles As System.Windows.Forms.TextBox
    Friend WithEvents edProp3TotalHours As System.Windows.Forms.TextBox
    Friend WithEvents edProp4HourMeter As System.Windows.Forms.TextBox
    Friend WithEvents edProp4TotalCycles As System.Windows.Forms.TextBox
    Friend WithEvents edProp4TotalHours As System.Windows.Forms.TextBox
    Friend WithEvents edAPUHourMeter As System.Windows.Forms.TextBox
    Friend WithEvents edAPUTotalCycles As System.Windows.Forms.TextBox
    Friend WithEvents edAPUTotalHours As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Opens AddHours with the current Prop3 total and hour meter, then on OK writes back the new
    ''' values, saves the aircraft and passes the added amount with code 0 to Prop3AddIn.
    ''' </summary>
    Private Sub btnProp3AddHours_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProp3AddHours.Click
        'get current values 
        Dim addHoursForm As New AddHours
        Dim dAddHours As Double
        ' Both values come from the displayed text, so the dialog starts from what the user sees,
        ' with 0 used when NullSafeDouble falls back on its default.
        addHoursForm.TotalHours = NullSafeDouble(edProp3TotalHours.Text, 0)
        addHoursForm.HourMeter = NullSafeDouble(edProp3HourMeter.Text, 0)
        If addHoursForm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' The flag is cleared while the text boxes are rewritten and set again afterwards, the
            ' same False-then-True pattern as the Enter and Leave handlers below.
            m_bIgnoreTextChange = False
            ' Total hours show one decimal with group separators and the hour meter shows two
            ' fixed decimals; for example 1234.56 displays as "1,234.6" where the culture groups
            ' with commas, and 512.3 as "512.30".
            edProp3TotalHours.Text = String.Format("{0:N1}", addHoursForm.TotalHours)
            edProp3HourMeter.Text = String.Format("{0:0.00}", addHoursForm.HourMeter)
            ' The stored total is parsed back from the formatted text rather than taken from the
            ' dialog, so the aircraft holds the one-decimal value shown on screen.
            m_SelectedAircraft.Prop3Hours = NullSafeDouble(edProp3TotalHours.Text, 0)
            m_bIgnoreTextChange = True
            ' The amount added depends on which mode the dialog used: a directly entered hour
            ' count, or the change in the hour meter; for example, a meter moved from 512.30 to
            ' 515.80 adds 3.5 hours.
            If addHoursForm.AddHoursChecked Then
                dAddHours = addHoursForm.AddTotalHours
            Else
                dAddHours = addHoursForm.AddHourMeter - addHoursForm.m_dOriginalHourMeter
            End If

            Dim oAircraft As New Aircraft()
            ' The aircraft is saved before Prop3AddIn runs, so that call comes after the new total
            ' is already in the stored record.
            oAircraft.UpdateAircraft(m_SelectedAircraft.AircraftID, m_SelectedAircraft, False)

            Prop3AddIn(dAddHours, 0)
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the hours button, but for cycles: the new total is shown with one decimal,
    ''' stored in Prop3Cycles, saved, and the added cycles go to Prop3AddIn with code 1.
    ''' </summary>
    Private Sub btnProp3AddCycles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProp3AddCycles.Click
        Dim addCyclesForm As New AddCycles
        addCyclesForm.TotalCycles = NullSafeDouble(edProp3TotalCycles.Text, 0)
        If addCyclesForm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            m_bIgnoreTextChange = False
            edProp3TotalCycles.Text = String.Format("{0:N1}", addCyclesForm.TotalCycles)
            m_SelectedAircraft.Prop3Cycles = NullSafeDouble(edProp3TotalCycles.Text, 0)
            m_bIgnoreTextChange = True
            Dim oAircraft As New Aircraft()
            oAircraft.UpdateAircraft(m_SelectedAircraft.AircraftID, m_SelectedAircraft, False)
            Prop3AddIn(addCyclesForm.AddTotalCycles, 1)
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the Prop3 hours handler for the fourth prop: same dialog, the same two ways of
    ''' deriving the added hours, and Prop4AddIn is called after the save with code 0.
    ''' </summary>
    Private Sub btnProp4AddHours_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProp4AddHours.Click
        Dim addHoursForm As New AddHours
        Dim dAddHours As Double
        addHoursForm.TotalHours = NullSafeDouble(edProp4TotalHours.Text, 0)
        addHoursForm.HourMeter = NullSafeDouble(edProp4HourMeter.Text, 0)
        If addHoursForm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            m_bIgnoreTextChange = False
            edProp4TotalHours.Text = String.Format("{0:N1}", addHoursForm.TotalHours)
            edProp4HourMeter.Text = String.Format("{0:0.00}", addHoursForm.HourMeter)
            m_SelectedAircraft.Prop4Hours = NullSafeDouble(edProp4TotalHours.Text, 0)
            m_bIgnoreTextChange = True
            If addHoursForm.AddHoursChecked Then
                dAddHours = addHoursForm.AddTotalHours
            Else
                dAddHours = addHoursForm.AddHourMeter - addHoursForm.m_dOriginalHourMeter
            End If
            Dim oAircraft As New Aircraft()
            oAircraft.UpdateAircraft(m_SelectedAircraft.AircraftID, m_SelectedAircraft, False)
            Prop4AddIn(dAddHours, 0)
        End If
    End Sub

    ''' <summary>
    ''' Cycles counterpart for the fourth prop; the total is read back from the one-decimal text
    ''' into Prop4Cycles before the save, then Prop4AddIn gets the added cycles with code 1.
    ''' </summary>
    Private Sub btnProp4AddCycles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProp4AddCycles.Click
        Dim addCyclesForm As New AddCycles
        addCyclesForm.TotalCycles = NullSafeDouble(edProp4TotalCycles.Text, 0)
        If addCyclesForm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            m_bIgnoreTextChange = False
            edProp4TotalCycles.Text = String.Format("{0:N1}", addCyclesForm.TotalCycles)
            m_SelectedAircraft.Prop4Cycles = NullSafeDouble(edProp4TotalCycles.Text, 0)

            m_bIgnoreTextChange = True
            Dim oAircraft As New Aircraft()
            oAircraft.UpdateAircraft(m_SelectedAircraft.AircraftID, m_SelectedAircraft, False)
            Prop4AddIn(addCyclesForm.AddTotalCycles, 1)
        End If
    End Sub

    ''' <summary>
    ''' APU version of the hours flow; APUHours receives the parsed display total, and APUAddIn runs
    ''' last with the derived added hours and code 0.
    ''' </summary>
    Private Sub btnAPUAddHours_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAPUAddHours.Click

        Dim addHoursForm As New AddHours
        Dim dAddHours As Double
        addHoursForm.TotalHours = NullSafeDouble(edAPUTotalHours.Text, 0)
        addHoursForm.HourMeter = NullSafeDouble(edAPUHourMeter.Text, 0)
        If addHoursForm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            m_bIgnoreTextChange = False
            edAPUTotalHours.Text = String.Format("{0:N1}", addHoursForm.TotalHours)
            edAPUHourMeter.Text = String.Format("{0:0.00}", addHoursForm.HourMeter)
            m_SelectedAircraft.APUHours = NullSafeDouble(edAPUTotalHours.Text, 0)
            m_bIgnoreTextChange = True
            If addHoursForm.AddHoursChecked Then
                dAddHours = addHoursForm.AddTotalHours
            Else
                ' With the meter mode the difference is taken against the meter value the dialog
                ' holds as its original, not against the text box, so a meter edit inside the
                ' dialog counts only once.
                dAddHours = addHoursForm.AddHourMeter - addHoursForm.m_dOriginalHourMeter
            End If
            Dim oAircraft As New Aircraft()
            oAircraft.UpdateAircraft(m_SelectedAircraft.AircraftID, m_SelectedAircraft, False)
            APUAddIn(dAddHours, 0)
        End If

    End Sub

    ''' <summary>
    ''' APU cycles follow the same steps: write the formatted total, copy it into APUCycles, save,
    ''' then pass the added cycles to APUAddIn with code 1.
    ''' </summary>
    Private Sub btnAPUAddCycles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAPUAddCycles.Click
        Dim addCyclesForm As New AddCycles
        addCyclesForm.TotalCycles = NullSafeDouble(edAPUTotalCycles.Text, 0)
        If addCyclesForm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            m_bIgnoreTextChange = False
            edAPUTotalCycles.Text = String.Format("{0:N1}", addCyclesForm.TotalCycles)
            m_SelectedAircraft.APUCycles = NullSafeDouble(edAPUTotalCycles.Text, 0)

            m_bIgnoreTextChange = True
            Dim oAircraft As New Aircraft()
            oAircraft.UpdateAircraft(m_SelectedAircraft.AircraftID, m_SelectedAircraft, False)
            APUAddIn(addCyclesForm.AddTotalCycles, 1)
        End If
    End Sub

    ''' <summary>
    ''' Landings are whole numbers: they are parsed with NullSafeInteger and shown with "{0:N0}", so
    ''' 1234 displays as "1,234" where commas group digits, and are then parsed back into
    ''' AirframeLandings.
    ''' </summary>
    Private Sub btnAirframeAddLandings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAirframeAddLandings.Click
        Dim addLandingsForm As New AddLandings
        addLandingsForm.TotalLandings = NullSafeInteger(edAirframeTotalLandings.Text, 0)
        If addLandingsForm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            m_bIgnoreTextChange = False
            edAirframeTotalLandings.Text = String.Format("{0:N0}", addLandingsForm.TotalLandings)
            m_SelectedAircraft.AirframeLandings = NullSafeInteger(edAirframeTotalLandings.Text, 0)

            m_bIgnoreTextChange = True
            Dim oAircraft As New Aircraft()
            oAircraft.UpdateAircraft(m_SelectedAircraft.AircraftID, m_SelectedAircraft, False)
            ' Airframe additions share one AddIn routine, so the second argument tells the kinds
            ' apart: this handler passes 4 and the RIN handler passes 2.
            AirframeAddIn(addLandingsForm.AddTotalLandings, 4)
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the airframe RIN value, kept as a Double with one decimal and passed to
    ''' AirframeAddIn with code 2 after the aircraft is saved.
    ''' </summary>
    Private Sub btnAirframeAddRIN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAirframeAddRIN.Click

        Dim addRINForm As New AddRIN
        addRINForm.TotalRIN = NullSafeDouble(edAirframeTotalRIN.Text, 0)
        If addRINForm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            m_bIgnoreTextChange = False
            edAirframeTotalRIN.Text = String.Format("{0:N1}", addRINForm.TotalRIN)
            m_SelectedAircraft.AirframeRIN = NullSafeDouble(edAirframeTotalRIN.Text, 0)

            m_bIgnoreTextChange = True
            Dim oAircraft As New Aircraft()
            oAircraft.UpdateAircraft(m_SelectedAircraft.AircraftID, m_SelectedAircraft, False)
            AirframeAddIn(addRINForm.AddTotalRIN, 2)
        End If
    End Sub


    ''' <summary>
    ''' Clears m_bIgnoreTextChange whenever one of the listed edit controls gains focus; the four
    ''' combo boxes also route SelectedIndexChanged here, so a selection change clears it too.
    ''' </summary>
    Private Sub edTextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles edCreatedBy.Enter, edNotes.Enter, edTailNum.Enter, dtLastFlight.Enter, _
     edCustomerEmail.Enter, edCustomerFax.Enter, edCustomerState.Enter, edCustomerCompany.Enter, _
     edCustomerAddr1.Enter, edCustomerNotes.Enter, edCustomerZip.Enter, edCustomerPhone.Enter, _
     edCustomerCity.Enter, edCustomerCountry.Enter, edCustomerAddr2.Enter, edCustomerName.Enter, _
     edAirframeHourMeter.Enter, edAirframeSerialNum.Enter, edAirframeTotalCycles.Enter, edAirframeAvgCyclesDay.Enter, _
     edAirframeTotalHours.Enter, edAirframeAvgHoursDay.Enter, cbAirframeMfg.Enter, cbAirframeModel.Enter, _
     edEng1SerialNum.Enter, edEng1TotalCycles.Enter, edEng1AvgCyclesDay.Enter, edEng1TotalHours.Enter, _
     edEng1AvgHoursDay.Enter, cbEng1Model.Enter, cbEng1Model.SelectedIndexChanged, cbEng1Mfg.Enter, _
     cbEng1Mfg.SelectedIndexChanged, cbAPUModel.Enter, cbAPUModel.SelectedIndexChanged, cbAPUMfg.Enter, _
     cbAPUMfg.SelectedIndexChanged, edAirframeTotalLandings.Enter, edAirframeAvgLandingsDay.Enter, _
     edAirframeTotalRIN.Enter, edAirframeAvgRINDay.Enter

        m_bIgnoreTextChange = False
    End Sub

    ''' <summary>
    ''' Sets m_bIgnoreTextChange again when focus leaves the same controls; because the four combos
    ''' also send SelectedIndexChanged to this handler, a selection change runs both this and the
    ''' Enter handler.
    ''' </summary>
    Private Sub edTextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles edCreatedBy.Leave, edNotes.Leave, edTailNum.Leave, dtLastFlight.Leave, _
     edCustomerEmail.Leave, edCustomerFax.Leave, edCustomerState.Leave, edCustomerCompany.Leave, _
     edCustomerAddr1.Leave, edCustomerNotes.Leave, edCustomerZip.Leave, edCustomerPhone.Leave, _
     edCustomerCity.Leave, edCustomerCountry.Leave, edCustomerAddr2.Leave, edCustomerName.Leave, _
     edAirframeHourMeter.Leave, edAirframeSerialNum.Leave, edAirframeTotalCycles.Leave, edAirframeAvgCyclesDay.Leave, _
     edAirframeTotalHours.Leave, edAirframeAvgHoursDay.Leave, cbAirframeMfg.Leave, cbAirframeModel.Leave, _
     edEng1SerialNum.Leave, edEng1TotalCycles.Leave, edEng1AvgCyclesDay.Leave, edEng1TotalHours.Leave, _
     edEng1AvgHoursDay.Leave, cbEng1Model.Leave, cbEng1Model.SelectedIndexChanged, cbEng1Mfg.Leave, _
     cbEng1Mfg.SelectedIndexChanged, cbAPUModel.Leave, cbAPUModel.SelectedIndexChanged, cbAPUMfg.Leave, _
     cbAPUMfg.SelectedIndexChanged, edAirframeTotalLandings.Leave, edAirframeAvgLandingsDay.Leave, _
     edAirframeTotalRIN.Leave, edAirframeAvgRINDay.Leave

        m_bIgnoreTextChange = True
    End Sub

    ''' <summary>
    ''' Filters keystrokes in numeric fields, chosen by the control's name rather than by a list of
    ''' controls, so renaming a control changes whether it is filtered.
    ''' </summary>
    Private Sub edTextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles _
     edCreatedBy.KeyPress, edNotes.KeyPress, edTailNum.KeyPress, edCustomerEmail.KeyPress, _
     edCustomerFax.KeyPress, edCustomerState.KeyPress, edCustomerCompany.KeyPress, edCustomerAddr1.KeyPress, _
     edCustomerNotes.KeyPress, edCustomerZip.KeyPress, edCustomerPhone.KeyPress, edCustomerCity.KeyPress, _
     edCustomerCountry.KeyPress, edCustomerAddr2.KeyPress, edCustomerName.KeyPress, edAirframeHourMeter.KeyPress, _
     edAirframeSerialNum.KeyPress, edAirframeTotalCycles.KeyPress, edAirframeAvgCyclesDay.KeyPress, edAirframeTotalHours.KeyPress, _
     edAirframeAvgHoursDay.KeyPress, cbAirframeMfg.KeyPress, cbAirframeModel.KeyPress, edEng1SerialNum.KeyPress, _
     edEng1TotalCycles.KeyPress, edEng1AvgCyclesDay.KeyPress, edEng1TotalHours.KeyPress, edEng1AvgHoursDay.KeyPress, _
     cbEng1Model.KeyPress, cbEng1Mfg.KeyPress, cbAPUModel.KeyPress, cbAPUMfg.KeyPress, _
     edAirframeTotalLandings.KeyPress, edAirframeAvgLandingsDay.KeyPress, edAirframeTotalRIN.KeyPress, edAirframeAvgRINDay.KeyPress

        ' The name is read through late binding on sender, which works for every TextBox and
        ' ComboBox listed above because both expose Name.
        Dim sObjectName As String = sender.name
        sObjectName = sObjectName.ToLower
        ' Only names containing one of these six fragments are filtered; edAirframeTotalLandings,
        ' edAirframeTotalRIN and edAirframeHourMeter contain none of them, so keys typed there
        ' pass unchecked.
        If (sObjectName.Contains("avghoursday") Or sObjectName.Contains("totalhours") Or sObjectName.Contains("avgcyclesday") Or sObjectName.Contains("totalcycles") Or _
              sObjectName.Contains("avgrin") Or sObjectName.Contains("avglandings")) _
            AndAlso (Not Char.IsDigit(e.KeyChar) And (Not Char.IsControl(e.KeyChar))) Then
            'numeric textboxes handled here
            If e.KeyChar <> m_sDecimalSep Then
                ' Setting Handled stops the character from reaching the box; the beep signals that
                ' the key was refused.
                e.Handled = True ' if it is not a number then cancel it.
                Beep()
            Else
                ' Check if it is a decimal point
                Dim bCheckForAnotherSeparator = (e.KeyChar = m_sDecimalSep)
                ' A second separator is refused when the text already has one, for example typing
                ' the separator into "12.5".
                If bCheckForAnotherSeparator And sender.text.indexof(m_sDecimalSep) <> -1 Then
                    ' The key is still allowed when the whole text is selected, because typing
                    ' then replaces the entire value; selecting only part of it, such as "2.5"
                    ' inside "12.5", still blocks the key.
                    If sender.selectedText <> sender.text Then
                        ' If there is no selected Text and there is already a decimal separator in  
                        ' the text then handle the keystroke. 
                        e.Handled = True
                        Beep()
                    End If
                End If
            End If
        End If
    End Sub


    Private Sub DueListAircraftViewTabPage_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DueListAircraftViewTabPage.Leave
    End Sub

    ''' <summary>
    ''' Double-clicking any of the ten detail lists opens the same edit path as the context menu's
    ''' Edit item.
    ''' </summary>
    Private Sub HandleDetailListView_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AirframeDetailListView.DoubleClick, Eng1DetailListView.DoubleClick, Eng2DetailListView.DoubleClick, Eng3DetailListView.DoubleClick, Eng4DetailListView.DoubleClick, Prop1DetailListView.DoubleClick, Prop2DetailListView.DoubleClick, Prop3DetailListView.DoubleClick, Prop4DetailListView.DoubleClick, APUDetailListView.DoubleClick
        EditSelectedItem()
    End Sub

    ''' <summary>
    ''' All detail tabs share one edNotes box, so each tab's Leave handler copies whatever it holds
    ''' at that moment into the notes field of the part that tab represents.
    ''' </summary>
    Private Sub DetailAirframeTabPage_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DetailAirframeTabPage.Leave
        m_SelectedAircraft.AirframeNotes = edNotes.Text
    End Sub

    Private Sub DetailEng1TabPage_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DetailEng1TabPage.Leave
        m_SelectedAircraft.Eng1Notes = edNotes.Text
    End Sub

    Private Sub DetailEng2TabPage_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DetailEng2TabPage.Leave
        m_SelectedAircraft.Eng2Notes = edNotes.Text
    End Sub

    Private Sub DetailEng3TabPage_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DetailEng3TabPage.Leave
        m_SelectedAircraft.Eng3Notes = edNotes.Text
    End Sub

    Private Sub DetailEng4TabPage_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DetailEng4TabPage.Leave
        m_SelectedAircraft.Eng4Notes = edNotes.Text
    End Sub

    Private Sub DetailProp1TabPage_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DetailProp1TabPage.Leave
        m_SelectedAircraft.Prop1Notes = edNotes.Text
    End Sub

    Private Sub DetailProp2TabPage_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DetailProp2TabPage.Leave
        m_SelectedAircraft.Prop2Notes = edNotes.Text
    End Sub

    Private Sub DetailProp3TabPage_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DetailProp3TabPage.Leave
        m_SelectedAircraft.Prop3Notes = edNotes.Text
    End Sub

    Private Sub DetailProp4TabPage_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DetailProp4TabPage.Leave
        m_SelectedAircraft.Prop4Notes = edNotes.Text
    End Sub

    Private Sub DetailAPUTabPage_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DetailAPUTabPage.Leave
        m_SelectedAircraft.APUNotes = edNotes.Text
    End Sub


    ''' <summary>
    ''' The Edit and Delete menu items delegate to EditSelectedItem and DeleteSelectedItem, which
    ''' choose the list themselves.
    ''' </summary>
    Private Sub ContextEditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextEditToolStripMenuItem.Click
        EditSelectedItem()
    End Sub

    Private Sub ContextDeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextDeleteToolStripMenuItem.Click
        DeleteSelectedItem()
    End Sub


    ''' <summary>
    ''' Picks the selection from the list view on the detail tab currently shown in TabControl2,
    ''' requires at least one selected row, then opens the component card for it.
    ''' </summary>
    Private Sub ContextComponentCardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextComponentCardToolStripMenuItem.Click
        Dim selectedListItems As Windows.Forms.ListView.SelectedListViewItemCollection = Nothing
        If TabControl2.SelectedTab.Equals(DetailAirframeTabPage) Then
            selectedListItems = AirframeDetailListView.SelectedItems
        ElseIf TabControl2.SelectedTab.Equals(DetailEng1TabPage) Then
            selectedListItems = Eng1DetailListView.SelectedItems
        ElseIf TabControl2.SelectedTab.Equals(DetailEng2TabPage) Then
            selectedListItems = Eng2DetailListView.SelectedItems
        ElseIf TabControl2.SelectedTab.Equals(DetailEng3TabPage) Then
            selectedListItems = Eng3DetailListView.SelectedItems
        ElseIf TabControl2.SelectedTab.Equals(DetailEng4TabPage) Then
            selectedListItems = Eng4DetailListView.SelectedItems
        ElseIf TabControl2.SelectedTab.Equals(DetailProp1TabPage) Then
            selectedListItems = Prop1DetailListView.SelectedItems
        ElseIf TabControl2.SelectedTab.Equals(DetailProp2TabPage) Then
            selectedListItems = Prop2DetailListView.SelectedItems
        ElseIf TabControl2.SelectedTab.Equals(DetailProp3TabPage) Then
            selectedListItems = Prop3DetailListView.SelectedItems
        ElseIf TabControl2.SelectedTab.Equals(DetailProp4TabPage) Then
            selectedListItems = Prop4DetailListView.SelectedItems
        ElseIf TabControl2.SelectedTab.Equals(DetailAPUTabPage) Then
            selectedListItems = APUDetailListView.SelectedItems
        End If
        ' An empty selection stops here with a warning before DisplayComponentCard is called.
        If selectedListItems.Count = 0 Then
            MsgBox("Please select a Component item and try again.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Warning")
            Exit Sub
        End If

        DisplayComponentCard(selectedListItems)
    End Sub

    ''' <summary>
    ''' Builds and shows a ComponentCard for the first selected row only; any other selected rows
    ''' are ignored.
    ''' </summary>
    Private Sub DisplayComponentCard(ByVal SelectedListItems As Windows.Forms.ListView.SelectedListViewItemCollection)


        ' The row's Tag is only used for its ComponentID; the component is then reloaded by that
        ' ID, so the card shows the stored values rather than the copy attached to the list row.
        Dim original As ACComponent = CType(SelectedListItems(0).Tag, ACComponent)
        Dim iComp As Integer = original.ComponentID

        Dim component As New ACComponent()
        ' If the lookup fails, a message names the ID and nothing is shown.
        If Not component.FindComponent(iComp, component) Then
            MsgBox("Unable to retrieve component detail for selected component Id: " & iComp, MsgBoxStyle.Critical, Nothing)
            Exit Sub
        End If
        ' The card is only for items whose type text is exactly "Component"; String.Compare here
        ' is case-sensitive, so any other type text is refused with a notice.
        If String.Compare(component.ItemTypeStrVal(component.ItemType), "Component") <> 0 Then
            Beep()
            MsgBox("Selected item is not a component." & vbCrLf & _
                   "Please select a Component item and try again.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Notice")

            Exit Sub
        End If


        Dim paper As New ComponentCard
        paper.LifeOfPart = component.LifeOfPart
        ' The registration number comes from the form's tail number box, not from the component
        ' record.
        paper.RegistrationNum = edTailNum.Text
        paper.PartName = component.Desc
        paper.MNPartNum = component.AssyPartNum
        paper.ATA = component.ATA
        paper.SerialNum = component.SerialNum
        paper.Overhauled = component.CompliedViaOH
        paper.TotalHours = component.SinceNewHours
        ' Time since overhaul only applies to parts complied with by overhaul; for others the card
        ' shows "N/A" instead of the stored hours.
        If component.CompliedViaOH Then
            paper.TSOH = component.SinceOHHours
        Else
            paper.TSOH = "N/A"
        End If
        Dim dInstall As Date
        ' DateInstalled is shown as the install date only when it parses as a date; otherwise
        ' the field is left blank.
        If DateTime.TryParse(component.DateInstalled, dInstall) Then
            paper.DateInstalled = component.DateInstalled
        Else
            paper.DateInstalled = ""
        End If

        paper.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' Reuses the Add Item button handler unchanged, passing on the menu's sender and event args.
    ''' </summary>
    Private Sub ContextInsertNewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextInsertNewToolStripMenuItem.Click

        btnAddItem_Click(sender, e)

    End Sub

    ''' <summary>
    ''' Moves the rows selected in the current detail list to the shelf, then, if MoveItemToShelf
    ''' returns True, reports it and reloads only that tab's list.
    ''' </summary>
    Private Sub ContextRemoveToShelfToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextRemoveToShelfToolStripMenuItem.Click
        Dim selectedListItems As Windows.Forms.ListView.SelectedListViewItemCollection = Nothing
        If TabControl2.SelectedTab.Equals(DetailAirframeTabPage) Then
            selectedListItems = AirframeDetailListView.SelectedItems
        ElseIf TabControl2.SelectedTab.Equals(DetailEng1TabPage) Then
            selectedListItems = Eng1DetailListView.SelectedItems
        ElseIf TabControl2.SelectedTab.Equals(DetailEng2TabPage) Then
            selectedListItems = Eng2DetailListView.SelectedItems
        ElseIf TabControl2.SelectedTab.Equals(DetailEng3TabPage) Then
            selectedListItems = Eng3DetailListView.SelectedItems
        ElseIf TabControl2.SelectedTab.Equals(DetailEng4TabPage) Then
            selectedListItems = Eng4DetailListView.SelectedItems
        ElseIf TabControl2.SelectedTab.Equals(DetailProp1TabPage) Then
            selectedListItems = Prop1DetailListView.SelectedItems
        ElseIf TabControl2.SelectedTab.Equals(DetailProp2TabPage) Then
            selectedListItems = Prop2DetailListView.SelectedItems
        ElseIf TabControl2.SelectedTab.Equals(DetailProp3TabPage) Then
            selectedListItems = Prop3DetailListView.SelectedItems
        ElseIf TabControl2.SelectedTab.Equals(DetailProp4TabPage) Then
            selectedListItems = Prop4DetailListView.SelectedItems
        ElseIf TabControl2.SelectedTab.Equals(DetailAPUTabPage) Then
            selectedListItems = APUDetailListView.SelectedItems
        End If
        ' With nothing selected the user is told to select an item and no shelf or delete work
        ' starts.
        If selectedListItems.Count = 0 Then
            MsgBox("Please select an item to move to the shelf and try again.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Notice")
            Exit Sub
        End If


        If MoveItemToShelf(selectedListItems) Then
            MessageBox.Show("Item(s) moved to shelf.", "Item(s) Shelved", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' Only the list on the tab still showing is refreshed, each with argument 0, since the
            ' moved rows came from that list.
            If TabControl2.SelectedTab.Equals(DetailAirframeTabPage) Then
                RefreshAirframeDetailListView(0)
            ElseIf TabControl2.SelectedTab.Equals(DetailEng1TabPage) Then
                RefreshEng1DetailListView(0)
            ElseIf TabControl2.SelectedTab.Equals(DetailEng2TabPage) Then
                RefreshEng2DetailListView(0)
            ElseIf TabControl2.SelectedTab.Equals(DetailEng3TabPage) Then
                RefreshEng3DetailListView(0)
            ElseIf TabControl2.SelectedTab.Equals(DetailEng4TabPage) Then
                RefreshEng4DetailListView(0)
            ElseIf TabControl2.SelectedTab.Equals(DetailProp1TabPage) Then
                RefreshProp1DetailListView(0)
            ElseIf TabControl2.SelectedTab.Equals(DetailProp2TabPage) Then
                RefreshProp2DetailListView(0)
            ElseIf TabControl2.SelectedTab.Equals(DetailProp3TabPage) Then
                RefreshProp3DetailListView(0)
            ElseIf TabControl2.SelectedTab.Equals(DetailProp4TabPage) Then
                RefreshProp4DetailListView(0)

            ElseIf TabControl2.SelectedTab.Equals(DetailAPUTabPage) Then
                RefreshAPUDetailListView(0)
            End If
        End If


    End Sub

    ''' <summary>
    ''' Copies every selected component into the shelf collection, saves that collection once, then
    ''' deletes the originals from the aircraft and marks the record as changed.
    ''' </summary>
    Private Function MoveItemToShelf(ByVal SelectedListItems As Windows.Forms.ListView.SelectedListViewItemCollection) As Boolean
        Dim bCheckOK As Boolean = True
        Dim bChangesMade As Boolean = False

        Dim iItemCount As Integer = 0

        ' The wait cursor stays up for the whole copy, save and delete sequence and is set back
        ' just before returning.
        Cursor = Cursors.WaitCursor
        ' The existing shelf items are loaded first so the new entries are appended to them and
        ' saved together.
        Dim shelfCompColl As ShelfComponentCollection = ShelfComponentCollection.LoadSingleItems
        For Each item As ListViewItem In SelectedListItems
            Dim original As ACComponent = CType(item.Tag, ACComponent)
            Dim shelfItem As New ShelfComponent
            ' The tail number is taken from the current aircraft, so the shelved item records
            ' which aircraft it came off.
            shelfItem.TailNum = m_SelectedAircraft.TailNum
            shelfItem.AccumUsage = original.AccumUsage
            shelfItem.SeqNum = original.SeqNum
            shelfItem.TabNumber = original.TabNumber
            shelfItem.ItemIndex = original.ItemIndex
            shelfItem.ItemType = original.ItemType
            shelfItem.Desc = original.Desc
            shelfItem.AssyPartNum = original.AssyPartNum
            shelfItem.SerialNum = original.SerialNum
            shelfItem.ATA = original.ATA
            shelfItem.Location = original.Location
            shelfItem.TrackBy = original.TrackBy
            shelfItem.AccumUsage = original.AccumUsage
            shelfItem.SinceNewHours = original.SinceNewHours
            shelfItem.SinceOHHours = original.SinceOHHours
            shelfItem.InstalledAtHours = original.InstalledAtHours
            shelfItem.TOPAtInstall = original.TOPAtInstall
            shelfItem.LifeOfPart = original.LifeOfPart
            shelfItem.ProjectedDate = original.ProjectedDate
            shelfItem.DueDate = original.DueDate
            ' Flag fields pass through NullSafeBoolean, so a value it cannot turn into a Boolean
            ' becomes its default rather than being copied unchanged.
            shelfItem.CompliedViaReplacement = NullSafeBoolean(original.CompliedViaReplacement)
            shelfItem.CompliedViaOH = NullSafeBoolean(original.CompliedViaOH)
            shelfItem.DateInstalled = original.DateInstalled
            shelfItem.Notes = original.Notes
            shelfItem.TaskNotes = original.TaskNotes
            shelfItem.IsShelved = NullSafeBoolean(original.IsShelved)
            shelfItem.IsAssemblyItem = NullSafeBoolean(original.IsAssemblyItem)
            shelfItem.IsFlightStatusItem = NullSafeBoolean(original.IsFlightStatusItem)
            shelfItem.IsOnConditionItem = NullSafeBoolean(original.IsOnConditionItem)
            shelfItem.EnteredBy = original.EnteredBy
            ' EnteredOn is set to the time of shelving instead of copying the original entry time;
            ' EnteredBy is still copied.
            shelfItem.EnteredOn = Now
            shelfItem.SignOffBy = original.SignOffBy
            shelfItem.SignOffCertNum = original.SignOffCertNum
            shelfItem.SignOffDate = original.SignOffDate
            shelfItem.HighLightItem = NullSafeBoolean(original.HighLightItem)
            'assembly information
            shelfItem.AssemblySerialNum = original.AssemblySerialNum
            shelfItem.AssemblySerialNum = original.AssemblySerialNum
            shelfItem.AssemblyMfg = original.AssemblyMfg
            shelfItem.AssemblyModel = original.AssemblyModel
            shelfItem.AssemblyHours = original.AssemblyHours
            shelfItem.AssemblyCycles = original.AssemblyCycles
            'additional documentation
            shelfItem.DocDesc1 = original.DocDesc1
            shelfItem.DocName1 = original.DocName1
            shelfItem.DocDesc2 = original.DocDesc2
            shelfItem.DocName2 = original.DocName2
            shelfItem.DocDesc3 = original.DocDesc3
            shelfItem.DocName3 = original.DocName3
            shelfItem.DocDesc4 = original.DocDesc4
            shelfItem.DocName4 = original.DocName4
            shelfItem.DocDesc5 = original.DocDesc5
            shelfItem.DocName5 = original.DocName5
            shelfItem.IRN = original.IRN

            shelfCompColl.Add(shelfItem)
            bChangesMade = True
        Next
        ' The shelf is saved only if at least one item was added, and it is saved before any
        ' component is deleted.
        If bChangesMade Then
            shelfCompColl.SaveSingleItems()
        End If

        'now delete items from selected aircraft
        Dim oComp As New ACComponent
        ' The second pass deletes each component by ID from the selection collection; the list
        ' view is not changed here, which is why the caller refreshes it.
        For Each item As ListViewItem In SelectedListItems

            'delete this component
            Dim original As ACComponent = CType(item.Tag, ACComponent)
            oComp.DeleteComponent(original.ComponentID)
        Next

        ' Marks the aircraft record as changed and passes True to SetTitleBarText so the title bar
        ' can reflect the pending change.
        m_bRecordChanged = True
        SetTitleBarText(True)

        Cursor = Cursors.Default
        Return bCheckOK


    End Function

    ''' <summary>
    ''' Stores the selected components for a later paste by recording only their ComponentIDs, not
    ''' the component objects.
    ''' </summary>
    Private Sub ContextCopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextCopyToolStripMenuItem.Click

        Dim selectedListItems As Windows.Forms.ListView.SelectedListViewItemCollection = Nothing
        If TabControl2.SelectedTab.Equals(DetailAirframeTabPage) Then
            selectedListItems = AirframeDetailListView.SelectedItems
        ElseIf TabControl2.SelectedTab.Equals(DetailEng1TabPage) Then
            selectedListItems = Eng1DetailListView.SelectedItems
        ElseIf TabControl2.SelectedTab.Equals(DetailEng2TabPage) Then
            selectedListItems = Eng2DetailListView.SelectedItems
        ElseIf TabControl2.SelectedTab.Equals(DetailEng3TabPage) Then
            selectedListItems = Eng3DetailListView.SelectedItems
        ElseIf TabControl2.SelectedTab.Equals(DetailEng4TabPage) Then
            selectedListItems = Eng4DetailListView.SelectedItems
        ElseIf TabControl2.SelectedTab.Equals(DetailProp1TabPage) Then
            selectedListItems = Prop1DetailListView.SelectedItems
        ElseIf TabControl2.SelectedTab.Equals(DetailProp2TabPage) Then
            selectedListItems = Prop2DetailListView.SelectedItems
        ElseIf TabControl2.SelectedTab.Equals(DetailProp3TabPage) Then
            selectedListItems = Prop3DetailListView.SelectedItems
        ElseIf TabControl2.SelectedTab.Equals(DetailProp4TabPage) Then
            selectedListItems = Prop4DetailListView.SelectedItems
        ElseIf TabControl2.SelectedTab.Equals(DetailAPUTabPage) Then
            selectedListItems = APUDetailListView.SelectedItems
        End If
        If selectedListItems.Count = 0 Then
            MsgBox("Please select an item to copy and try again.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Notice")
            Exit Sub
        End If
        ' The previous copy is discarded, so m_SelectedItemsList holds only the IDs from the most
        ' recent Copy, in the order they appear in the selection.
        m_SelectedItemsList.Clear()

        For Each item As ListViewItem In selectedListItems
            Dim original As ACComponent = CType(item.Tag, ACComponent)
            m_SelectedItemsList.Add(original.ComponentID)
        Next

    End Sub

End Class
