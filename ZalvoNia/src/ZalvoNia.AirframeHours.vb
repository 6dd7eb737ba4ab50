' Records added flight hours and cycles for the selected aircraft and writes the form back to the
' stored aircraft record. Each Add button shows a dialog that is seeded from the airframe boxes.
' The dialog returns a new airframe total and an increment. The handler saves the aircraft through
' Aircraft.UpdateAircraft, then pushes the increment into the tracked items of the airframe and of
' each counted engine and propeller through the matching AddIn routines. AirframeAddIn walks the
' airframe list view, advances and saves each item whose TrackBy equals the code it is given, and
' redraws the list. UpdateAircraft copies every field on the form into the aircraft object and
' saves it only while the record is being edited or created and is locked by this session.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Imports System.Math
Imports DevExpress.XtraPrinting
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.Net.WebRequestMethods

Partial Public Class ZalvoNia
	Inherits System.Windows.Forms.Form


	''' <summary>
	''' Takes the new airframe total and hour meter from the AddHours dialog and spreads HoursToAdd
	''' to the aircraft, its airframe items, and each engine and propeller counted by numEngineCount
	''' and numPropCount. If the dialog does not return OK, nothing is changed.
	''' </summary>
	Private Sub AirframeAddHoursButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAirframeAddHours.Click

		' Both count controls go through Util.TakeTypedNumber before any Value is read, because
		' every later branch in this handler is chosen by those Values.
		Util.TakeTypedNumber(numEngineCount)
		Util.TakeTypedNumber(numPropCount)
		Dim AddHoursForm As New AddHours()
		AddHoursForm.TotalHours = NullSafeDouble(edAirframeTotalHours.Text, 0)
		AddHoursForm.HourMeter = NullSafeDouble(edAirframeHourMeter.Text, 0)
		If AddHoursForm.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Return
        ' m_bIgnoreTextChange stays False while the airframe total and hour meter boxes are
        ' rewritten, and it is set back to True only after both writes.
        m_bIgnoreTextChange = False
		' N1 gives one decimal with group separators, so 1234.56 shows as 1,234.6 under a
		' comma-grouping culture. AirframeHours is then read from this reformatted text, not from
		' the dialog value.
		edAirframeTotalHours.Text = String.Format("{0:N1}", AddHoursForm.TotalHours)
		m_SelectedAircraft.AirframeHours = NullSafeDouble(edAirframeTotalHours.Text, 0)
        ' Engine and propeller slots 1 to 3 use >=, so a count of 2 updates slots 1 and 2. Slot 4
        ' uses =, so a count above 4 reaches no fourth slot, and a count of 0 reaches none.
        If (numEngineCount.Value >= 1) Then m_SelectedAircraft.Eng1Hours += AddHoursForm.HoursToAdd
        If (numEngineCount.Value >= 2) Then m_SelectedAircraft.Eng2Hours += AddHoursForm.HoursToAdd
        If (numEngineCount.Value >= 3) Then m_SelectedAircraft.Eng3Hours += AddHoursForm.HoursToAdd
        If (numEngineCount.Value = 4) Then m_SelectedAircraft.Eng4Hours += AddHoursForm.HoursToAdd
        If (numPropCount.Value >= 1) Then m_SelectedAircraft.Prop1Hours += AddHoursForm.HoursToAdd
        If (numPropCount.Value >= 2) Then m_SelectedAircraft.Prop2Hours += AddHoursForm.HoursToAdd
        If (numPropCount.Value >= 3) Then m_SelectedAircraft.Prop3Hours += AddHoursForm.HoursToAdd
		If (numPropCount.Value = 4) Then m_SelectedAircraft.Prop4Hours += AddHoursForm.HoursToAdd
		' The hour meter box uses 0.00, two decimals without grouping, so 12.3 shows as 12.30.
		edAirframeHourMeter.Text = String.Format("{0:0.00}", AddHoursForm.HourMeter)
        m_bIgnoreTextChange = True

		' This save carries the increments made just above and the new airframe total. It runs
		' before the engine and propeller blocks below, so their HourMeter values and recomputed
		' totals are not part of it.
		Dim acUpdate As New Aircraft
		acUpdate.UpdateAircraft(m_SelectedAircraft.AircraftID, m_SelectedAircraft, False)

		' Code 0 makes AirframeAddIn advance only the airframe items whose TrackBy is 0.
		AirframeAddIn(AddHoursForm.HoursToAdd, 0)
		' These two accumulators are shared by every block below, and each block reloads them from
		' its own boxes before use.
		Dim curTotalHours As Double = 0.0
		Dim curTotalHourMeter As Double = 0.0
		If (numEngineCount.Value >= 1) Then
			curTotalHours = NullSafeDouble(edEng1TotalHours.Text, 0)
			curTotalHourMeter = NullSafeDouble(edEng1HourMeter.Text, 0)
			' The engine total is rebuilt from the box text plus HoursToAdd and replaces the value
			' incremented above. Example: box 500.0, hour meter 80.00, HoursToAdd 2.5 give
			' Eng1Hours 502.5 shown as 502.5 and Eng1HourMeter 82.5 shown as 82.50.
			m_SelectedAircraft.Eng1Hours = curTotalHours + AddHoursForm.HoursToAdd
			m_SelectedAircraft.Eng1HourMeter = curTotalHourMeter + AddHoursForm.HoursToAdd
			edEng1TotalHours.Text = String.Format("{0:N1}", m_SelectedAircraft.Eng1Hours)
			edEng1HourMeter.Text = String.Format("{0:0.00}", m_SelectedAircraft.Eng1HourMeter)
			' The engine's own items receive the same increment with code 0, as the airframe items
			' did.
			Eng1AddIn(AddHoursForm.HoursToAdd, 0)
		End If
		If (numEngineCount.Value >= 2) Then
			curTotalHours = NullSafeDouble(edEng2TotalHours.Text, 0)
			curTotalHourMeter = NullSafeDouble(edEng2HourMeter.Text, 0)
			m_SelectedAircraft.Eng2Hours = curTotalHours + AddHoursForm.HoursToAdd
			m_SelectedAircraft.Eng2HourMeter = curTotalHourMeter + AddHoursForm.HoursToAdd
			edEng2TotalHours.Text = String.Format("{0:N1}", m_SelectedAircraft.Eng2Hours)
			edEng2HourMeter.Text = String.Format("{0:0.00}", m_SelectedAircraft.Eng2HourMeter)
			Eng2AddIn(AddHoursForm.HoursToAdd, 0)
		End If
		If (numEngineCount.Value >= 3) Then
			curTotalHours = NullSafeDouble(edEng3TotalHours.Text, 0)
			curTotalHourMeter = NullSafeDouble(edEng3HourMeter.Text, 0)
			m_SelectedAircraft.Eng3Hours = curTotalHours + AddHoursForm.HoursToAdd
			m_SelectedAircraft.Eng3HourMeter = curTotalHourMeter + AddHoursForm.HoursToAdd
			edEng3TotalHours.Text = String.Format("{0:N1}", m_SelectedAircraft.Eng3Hours)
			edEng3HourMeter.Text = String.Format("{0:0.00}", m_SelectedAircraft.Eng3HourMeter)
			Eng3AddIn(AddHoursForm.HoursToAdd, 0)
		End If
		If (numEngineCount.Value = 4) Then
			curTotalHours = NullSafeDouble(edEng4TotalHours.Text, 0)
			curTotalHourMeter = NullSafeDouble(edEng4HourMeter.Text, 0)
			m_SelectedAircraft.Eng4Hours = curTotalHours + AddHoursForm.HoursToAdd
			m_SelectedAircraft.Eng4HourMeter = curTotalHourMeter + AddHoursForm.HoursToAdd
			edEng4TotalHours.Text = String.Format("{0:N1}", m_SelectedAircraft.Eng4Hours)
			edEng4HourMeter.Text = String.Format("{0:0.00}", m_SelectedAircraft.Eng4HourMeter)
			Eng4AddIn(AddHoursForm.HoursToAdd, 0)
		End If
		' The propeller blocks repeat the engine pattern, with numPropCount choosing the slots.
		If (numPropCount.Value >= 1) Then
			curTotalHours = NullSafeDouble(edProp1TotalHours.Text, 0)
			curTotalHourMeter = NullSafeDouble(edProp1HourMeter.Text, 0)
			m_SelectedAircraft.Prop1Hours = curTotalHours + AddHoursForm.HoursToAdd
			m_SelectedAircraft.Prop1HourMeter = curTotalHourMeter + AddHoursForm.HoursToAdd
			edProp1TotalHours.Text = String.Format("{0:N1}", m_SelectedAircraft.Prop1Hours)
			edProp1HourMeter.Text = String.Format("{0:0.00}", m_SelectedAircraft.Prop1HourMeter)
			Prop1AddIn(AddHoursForm.HoursToAdd, 0)
		End If
		If (numPropCount.Value >= 2) Then
			curTotalHours = NullSafeDouble(edProp2TotalHours.Text, 0)
			curTotalHourMeter = NullSafeDouble(edProp2HourMeter.Text, 0)
			m_SelectedAircraft.Prop2Hours = curTotalHours + AddHoursForm.HoursToAdd
			m_SelectedAircraft.Prop2HourMeter = curTotalHourMeter + AddHoursForm.HoursToAdd
			edProp2TotalHours.Text = String.Format("{0:N1}", m_SelectedAircraft.Prop2Hours)
			edProp2HourMeter.Text = String.Format("{0:0.00}", m_SelectedAircraft.Prop2HourMeter)
			Prop2AddIn(AddHoursForm.HoursToAdd, 0)
		End If
		If (numPropCount.Value >= 3) Then
			curTotalHours = NullSafeDouble(edProp3TotalHours.Text, 0)
			curTotalHourMeter = NullSafeDouble(edProp3HourMeter.Text, 0)
			m_SelectedAircraft.Prop3Hours = curTotalHours + AddHoursForm.HoursToAdd
			m_SelectedAircraft.Prop3HourMeter = curTotalHourMeter + AddHoursForm.HoursToAdd
			edProp3TotalHours.Text = String.Format("{0:N1}", m_SelectedAircraft.Prop3Hours)
			edProp3HourMeter.Text = String.Format("{0:0.00}", m_SelectedAircraft.Prop3HourMeter)
			Prop3AddIn(AddHoursForm.HoursToAdd, 0)
		End If
		If (numPropCount.Value = 4) Then
			curTotalHours = NullSafeDouble(edProp4TotalHours.Text, 0)
			curTotalHourMeter = NullSafeDouble(edProp4HourMeter.Text, 0)
			m_SelectedAircraft.Prop4Hours = curTotalHours + AddHoursForm.HoursToAdd
			m_SelectedAircraft.Prop4HourMeter = curTotalHourMeter + AddHoursForm.HoursToAdd
			edProp4TotalHours.Text = String.Format("{0:N1}", m_SelectedAircraft.Prop4Hours)
			edProp4HourMeter.Text = String.Format("{0:0.00}", m_SelectedAircraft.Prop4HourMeter)
			Prop4AddIn(AddHoursForm.HoursToAdd, 0)
		End If

	End Sub

	''' <summary>
	''' Adds dAdd to the usage figures of each airframe list item whose TrackBy equals nTrackBy,
	''' writes each changed item through UpdateComponent, and redraws the list once at the end.
	''' Codes 0, 1, 2 and 4 are handled. Any other code, 3 included, shows a warning and returns
	''' without saving or refreshing.
	''' </summary>
	Private Sub AirframeAddIn(ByVal dAdd As Double, ByVal nTrackBy As Integer)
		' The ACComponent created here is replaced by the first Tag read in a loop. The
		' accumulators are reused from item to item.
		Dim objACComponent As New ACComponent
		Dim dCurUsage As Double = 0.0
		Dim dResults As Double
		Dim dCurSinceNewHours As Double = 0.0
		Dim dCurSinceOHHours As Double = 0.0
		dResults = 0.0

		Select Case nTrackBy
			Case 0 'By A/C Hours
				' Each row's Tag is read as an ACComponent, and rows whose TrackBy differs from
				' the case are left untouched. An empty list saves nothing but still reaches the
				' refresh.
				For i As Integer = 0 To AirframeDetailListView.Items.Count - 1
					objACComponent = AirframeDetailListView.Items(i).Tag
					If objACComponent.TrackBy = 0 Then
						' Component items advance AccumUsage and SinceNewHours, and advance
						' SinceOHHours only when CompliedViaOH is True. The figures are held as
						' text, parsed through NullSafeDouble, and written back with ToString:
						' AccumUsage 12.5 plus dAdd 1.5 is stored as 14.
						If objACComponent.ItemType = _ItemType.Component Then
							dCurUsage = NullSafeDouble(objACComponent.AccumUsage, 0)
							dResults = dAdd + dCurUsage
							objACComponent.AccumUsage = dResults.ToString
							dCurSinceNewHours = NullSafeDouble(objACComponent.SinceNewHours, 0)
							dResults = dAdd + dCurSinceNewHours
							objACComponent.SinceNewHours = dResults.ToString
							If objACComponent.CompliedViaOH = True Then
								dCurSinceOHHours = NullSafeDouble(objACComponent.SinceOHHours, 0)
								dResults = dCurSinceOHHours + dAdd
								objACComponent.SinceOHHours = dResults.ToString
							End If

							' UpdateComponent receives the item's own ComponentID, giving one
							' database write per matching item.
							Dim objUpdateComponent As New ACComponent
							objUpdateComponent = objACComponent
							objUpdateComponent.UpdateComponent(objUpdateComponent.ComponentID, objUpdateComponent)
						Else
							' For items that are not components, each add resets AccumUsage to 0.0
							' and advances only SinceNewHours.
							objACComponent.AccumUsage = 0.0
							dResults = NullSafeDouble(objACComponent.SinceNewHours, 0)
							dResults = dResults + dAdd
							objACComponent.SinceNewHours = dResults.ToString
							'Write the updated data for this One Time Time Compliance Items to the database
							Dim objUpdateComponent As New ACComponent
							objUpdateComponent = objACComponent
							objUpdateComponent.UpdateComponent(objUpdateComponent.ComponentID, objUpdateComponent)
						End If
					End If
				Next
			' Case 1 repeats the steps of case 0 for items with TrackBy 1; the cycles handler in
			' this file passes this code.
			Case 1
				For i As Integer = 0 To AirframeDetailListView.Items.Count - 1
					objACComponent = AirframeDetailListView.Items(i).Tag
					If objACComponent.TrackBy = 1 Then
						If objACComponent.ItemType = _ItemType.Component Then
							dCurUsage = NullSafeDouble(objACComponent.AccumUsage, 0)
							dResults = dAdd + dCurUsage
							objACComponent.AccumUsage = dResults.ToString
							dCurSinceNewHours = NullSafeDouble(objACComponent.SinceNewHours, 0)
							dResults = dAdd + dCurSinceNewHours
							objACComponent.SinceNewHours = dResults.ToString
							If objACComponent.CompliedViaOH = True Then
								dCurSinceOHHours = NullSafeDouble(objACComponent.SinceOHHours, 0)
								dResults = dCurSinceOHHours + dAdd
								objACComponent.SinceOHHours = dResults.ToString
							End If

							Dim objUpdateComponent As New ACComponent
							objUpdateComponent = objACComponent
							objUpdateComponent.UpdateComponent(objUpdateComponent.ComponentID, objUpdateComponent)
						Else
							objACComponent.AccumUsage = 0.0
							dResults = NullSafeDouble(objACComponent.SinceNewHours, 0)
							dResults = dResults + dAdd
							objACComponent.SinceNewHours = dResults.ToString
							'Write the updated data for this One Time Time Compliance Items to the database
							Dim objUpdateComponent As New ACComponent
							objUpdateComponent = objACComponent
							objUpdateComponent.UpdateComponent(objUpdateComponent.ComponentID, objUpdateComponent)
						End If
					End If
				Next
			' Case 2 repeats the same steps for TrackBy 2; neither handler in this file passes 2.
			Case 2
				For i As Integer = 0 To AirframeDetailListView.Items.Count - 1
					objACComponent = AirframeDetailListView.Items(i).Tag
					If objACComponent.TrackBy = 2 Then
						If objACComponent.ItemType = _ItemType.Component Then
							dCurUsage = NullSafeDouble(objACComponent.AccumUsage, 0)
							dResults = dAdd + dCurUsage
							objACComponent.AccumUsage = dResults.ToString
							dCurSinceNewHours = NullSafeDouble(objACComponent.SinceNewHours, 0)
							dResults = dAdd + dCurSinceNewHours
							objACComponent.SinceNewHours = dResults.ToString
							If objACComponent.CompliedViaOH = True Then
								dCurSinceOHHours = NullSafeDouble(objACComponent.SinceOHHours, 0)
								dResults = dCurSinceOHHours + dAdd
								objACComponent.SinceOHHours = dResults.ToString
							End If

							Dim objUpdateComponent As New ACComponent
							objUpdateComponent = objACComponent
							objUpdateComponent.UpdateComponent(objUpdateComponent.ComponentID, objUpdateComponent)
						Else
							objACComponent.AccumUsage = 0.0
							dResults = NullSafeDouble(objACComponent.SinceNewHours, 0)
							dResults = dResults + dAdd
							objACComponent.SinceNewHours = dResults.ToString
							'Write the updated data for this One Time Time Compliance Items to the database
							Dim objUpdateComponent As New ACComponent
							objUpdateComponent = objACComponent
							objUpdateComponent.UpdateComponent(objUpdateComponent.ComponentID, objUpdateComponent)
						End If
					End If
				Next
			' Case 4 floors AccumUsage and SinceNewHours at zero. Example: AccumUsage 2 with dAdd
			' -3 sums to -1 and is stored as 0.
			Case 4
				For i As Integer = 0 To AirframeDetailListView.Items.Count - 1
					objACComponent = AirframeDetailListView.Items(i).Tag
					If objACComponent.TrackBy = 4 Then
						If objACComponent.ItemType = _ItemType.Component Then
							dCurUsage = NullSafeDouble(objACComponent.AccumUsage, 0)
							dResults = dAdd + dCurUsage
							If dResults < 0.0 Then dResults = 0.0
							objACComponent.AccumUsage = dResults.ToString
							dCurSinceNewHours = NullSafeDouble(objACComponent.SinceNewHours, 0)
							dResults = dAdd + dCurSinceNewHours
							If dResults < 0.0 Then dResults = 0.0
							objACComponent.SinceNewHours = dResults.ToString
							' SinceOHHours is summed here without the zero floor that the two
							' figures above get.
							If objACComponent.CompliedViaOH = True Then
								dCurSinceOHHours = NullSafeDouble(objACComponent.SinceOHHours, 0)
								dResults = dCurSinceOHHours + dAdd
								objACComponent.SinceOHHours = dResults.ToString
							End If

							Dim objUpdateComponent As New ACComponent
							objUpdateComponent = objACComponent
							objUpdateComponent.UpdateComponent(objUpdateComponent.ComponentID, objUpdateComponent)
						Else
							objACComponent.AccumUsage = 0.0
							dResults = NullSafeDouble(objACComponent.SinceNewHours, 0)
							dResults = dResults + dAdd
							If dResults < 0.0 Then dResults = 0.0
							objACComponent.SinceNewHours = dResults.ToString
							'Write the updated data for this One Time Time Compliance Items to the database
							Dim objUpdateComponent As New ACComponent
							objUpdateComponent = objACComponent
							objUpdateComponent.UpdateComponent(objUpdateComponent.ComponentID, objUpdateComponent)
						End If
					End If
				Next
			' Return here skips the list refresh below.
			Case Else
				MsgBox("AirframeAddIn() encounted invalid nTrackBy: " & nTrackBy, MsgBoxStyle.Exclamation, "Warning")
				Return

		End Select
		' The refresh runs once, after the loop of any handled case.
		RefreshAirframeDetailListView(0)
	End Sub

	''' <summary>
	''' Follows the hours handler's flow for cycles. The AddCycles dialog is seeded with the
	''' airframe cycles and returns the new TotalCycles and the increment AddTotalCycles. The
	''' increment goes to the aircraft, to airframe items with TrackBy 1, and to each counted engine
	''' and propeller. There is no hour meter in this flow.
	''' </summary>
	Private Sub AirframeAddCycles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAirframeAddCycles.Click

		Util.TakeTypedNumber(numEngineCount)
		Util.TakeTypedNumber(numPropCount)
		Dim AddCyclesForm As New AddCycles()
		AddCyclesForm.TotalCycles = NullSafeDouble(edAirframeTotalCycles.Text, 0)
		If AddCyclesForm.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Return
        ' Here m_bIgnoreTextChange returns to True right after the airframe cycles box is written,
        ' before any engine or propeller box changes.
        m_bIgnoreTextChange = False
        ' Cycles use N1 as well, so 1503 shows as 1,503.0.
        edAirframeTotalCycles.Text = String.Format("{0:N1}", AddCyclesForm.TotalCycles)
        m_SelectedAircraft.AirframeCycles = NullSafeDouble(edAirframeTotalCycles.Text, 0)
        m_bIgnoreTextChange = True

        ' These increments are included in the save below. The later blocks then replace each
        ' counted slot with its box value plus AddTotalCycles.
        If numEngineCount.Value >= 1 Then m_SelectedAircraft.Eng1Cycles += AddCyclesForm.AddTotalCycles
        If numEngineCount.Value >= 2 Then m_SelectedAircraft.Eng2Cycles += AddCyclesForm.AddTotalCycles
        If numEngineCount.Value >= 3 Then m_SelectedAircraft.Eng3Cycles += AddCyclesForm.AddTotalCycles
        If numEngineCount.Value = 4 Then m_SelectedAircraft.Eng4Cycles += AddCyclesForm.AddTotalCycles
        If numPropCount.Value >= 1 Then m_SelectedAircraft.Prop1Cycles += AddCyclesForm.AddTotalCycles
        If numPropCount.Value >= 2 Then m_SelectedAircraft.Prop2Cycles += AddCyclesForm.AddTotalCycles
        If numPropCount.Value >= 3 Then m_SelectedAircraft.Prop3Cycles += AddCyclesForm.AddTotalCycles
        If numPropCount.Value = 4 Then m_SelectedAircraft.Prop4Cycles += AddCyclesForm.AddTotalCycles

		' The save runs before the airframe items and the engine and propeller boxes are updated
		' below.
		Dim acUpdate As New Aircraft
		acUpdate.UpdateAircraft(m_SelectedAircraft.AircraftID, m_SelectedAircraft, False)

		AirframeAddIn(AddCyclesForm.AddTotalCycles, 1)
		Dim curTotalCycles As Double = 0.0
		' Example: engine 1 box 200.0 with AddTotalCycles 3 gives Eng1Cycles 203, shown as 203.0,
		' and Eng1AddIn receives 3 with code 1.
		If numEngineCount.Value >= 1 Then
			curTotalCycles = NullSafeDouble(edEng1TotalCycles.Text, 0)
			m_SelectedAircraft.Eng1Cycles = curTotalCycles + AddCyclesForm.AddTotalCycles
			edEng1TotalCycles.Text = String.Format("{0:N1}", m_SelectedAircraft.Eng1Cycles)
			Eng1AddIn(AddCyclesForm.AddTotalCycles, 1)
		End If
		If (numEngineCount.Value >= 2) Then
			curTotalCycles = NullSafeDouble(edEng2TotalCycles.Text, 0)
			m_SelectedAircraft.Eng2Cycles = curTotalCycles + AddCyclesForm.AddTotalCycles
			edEng2TotalCycles.Text = String.Format("{0:N1}", m_SelectedAircraft.Eng2Cycles)
			Eng2AddIn(AddCyclesForm.AddTotalCycles, 1)
		End If
		If (numEngineCount.Value >= 3) Then
			curTotalCycles = NullSafeDouble(edEng3TotalCycles.Text, 0)
			m_SelectedAircraft.Eng3Cycles = curTotalCycles + AddCyclesForm.AddTotalCycles
			edEng3TotalCycles.Text = String.Format("{0:N1}", m_SelectedAircraft.Eng3Cycles)
			Eng3AddIn(AddCyclesForm.AddTotalCycles, 1)
		End If
		If (numEngineCount.Value = 4) Then
			curTotalCycles = NullSafeDouble(edEng4TotalCycles.Text, 0)
			m_SelectedAircraft.Eng4Cycles = curTotalCycles + AddCyclesForm.AddTotalCycles
			edEng4TotalCycles.Text = String.Format("{0:N1}", m_SelectedAircraft.Eng4Cycles)
			Eng4AddIn(AddCyclesForm.AddTotalCycles, 1)
		End If
		If (numPropCount.Value >= 1) Then
			curTotalCycles = NullSafeDouble(edProp1TotalCycles.Text, 0)
			m_SelectedAircraft.Prop1Cycles = curTotalCycles + AddCyclesForm.AddTotalCycles
			edProp1TotalCycles.Text = String.Format("{0:N1}", m_SelectedAircraft.Prop1Cycles)
			Prop1AddIn(AddCyclesForm.AddTotalCycles, 1)
		End If
		If (numPropCount.Value >= 2) Then
			curTotalCycles = NullSafeDouble(edProp2TotalCycles.Text, 0)
			m_SelectedAircraft.Prop2Cycles = curTotalCycles + AddCyclesForm.AddTotalCycles
			edProp2TotalCycles.Text = String.Format("{0:N1}", m_SelectedAircraft.Prop2Cycles)
			Prop2AddIn(AddCyclesForm.AddTotalCycles, 1)
		End If
		If (numPropCount.Value >= 3) Then
			curTotalCycles = NullSafeDouble(edProp3TotalCycles.Text, 0)
			m_SelectedAircraft.Prop3Cycles = curTotalCycles + AddCyclesForm.AddTotalCycles
			edProp3TotalCycles.Text = String.Format("{0:N1}", m_SelectedAircraft.Prop3Cycles)
			Prop3AddIn(AddCyclesForm.AddTotalCycles, 1)
		End If
		If (numPropCount.Value = 4) Then
			curTotalCycles = NullSafeDouble(edProp4TotalCycles.Text, 0)
			m_SelectedAircraft.Prop4Cycles = curTotalCycles + AddCyclesForm.AddTotalCycles
			edProp4TotalCycles.Text = String.Format("{0:N1}", m_SelectedAircraft.Prop4Cycles)
			Prop4AddIn(AddCyclesForm.AddTotalCycles, 1)
		End If

	End Sub

	''' <summary>
	''' Copies every field on the form into the aircraft object, normalizes the phone and fax text,
	''' stores the visible tab's notes into its section, and saves when the edit state and lock
	''' allow it. The return value is True on every path, whether or not a save ran.
	''' </summary>
	Private Function UpdateAircraft() As Boolean
		Dim retVal As Boolean = True

		Dim objAircraft As New Aircraft
		Dim objUpdateAircraft As Aircraft
        ' Starting from m_SelectedAircraft means any property not assigned below keeps its current
        ' value. AircraftID is taken from m_nSelectedAircraftID.
        objAircraft = m_SelectedAircraft
		objAircraft.AircraftID = m_nSelectedAircraftID

		objAircraft.TailNum = edTailNum.Text
		objAircraft.CustName = edCustomerName.Text
		objAircraft.CustCompany = edCustomerCompany.Text
		objAircraft.Addr1 = edCustomerAddr1.Text
		objAircraft.Addr2 = edCustomerAddr2.Text
		objAircraft.City = edCustomerCity.Text
		objAircraft.State = edCustomerState.Text
		objAircraft.ZIP = edCustomerZip.Text
		objAircraft.Country = edCustomerCountry.Text
		objAircraft.Phone = edCustomerPhone.Text
		objAircraft.Fax = edCustomerFax.Text
		objAircraft.Email = edCustomerEmail.Text
		objAircraft.CustNotes = edCustomerNotes.Text
		objAircraft.LastFlightDate = dtLastFlight.Value
		' The counts go through Util.TakeTypedNumber here too, before their Values are stored.
		Util.TakeTypedNumber(numEngineCount)
		Util.TakeTypedNumber(numPropCount)
		objAircraft.EngineCount = numEngineCount.Value
		objAircraft.PropCount = numPropCount.Value

		' Phone and fax are rewritten in this order: '.' becomes '-', '(' is removed, ')' becomes
		' '-', a space becomes '-', then '--' becomes '-'. Example: (123) 456.7890 passes through
		' 123--456-7890 and ends as 123-456-7890. The last Replace is a single pass, so three
		' dashes in a row leave two.
		objAircraft.Phone = objAircraft.Phone.Replace(".", "-")
		objAircraft.Phone = objAircraft.Phone.Replace("(", "")
		objAircraft.Phone = objAircraft.Phone.Replace(")", "-")
		objAircraft.Phone = objAircraft.Phone.Replace(" ", "-")
		objAircraft.Phone = objAircraft.Phone.Replace("--", "-")
		objAircraft.Fax = objAircraft.Fax.Replace(".", "-")
		objAircraft.Fax = objAircraft.Fax.Replace("(", "")
		objAircraft.Fax = objAircraft.Fax.Replace(")", "-")
		objAircraft.Fax = objAircraft.Fax.Replace(" ", "-")
		objAircraft.Fax = objAircraft.Fax.Replace("--", "-")

		objAircraft.CreatedBy = edCreatedBy.Text
		' The numeric boxes go through NullSafeDouble, except landings, which go through
		' NullSafeInteger.
		objAircraft.AirframeHours = NullSafeDouble(edAirframeTotalHours.Text, 0)
		objAircraft.AirframeCycles = NullSafeDouble(edAirframeTotalCycles.Text, 0)
		objAircraft.AirframeRIN = NullSafeDouble(edAirframeTotalRIN.Text, 0)
		objAircraft.AirframeAvgRIN = NullSafeDouble(edAirframeAvgRINDay.Text, 0)
		objAircraft.AirframeSerialNum = edAirframeSerialNum.Text
		objAircraft.AirframeHourMeter = NullSafeDouble(edAirframeHourMeter.Text, 0)
		objAircraft.AirframeAvgHours = NullSafeDouble(edAirframeAvgHoursDay.Text, 0)
		objAircraft.AirframeAvgCycles = NullSafeDouble(edAirframeAvgCyclesDay.Text, 0)
		objAircraft.AirframeLandings = NullSafeInteger(edAirframeTotalLandings.Text, 0)
		objAircraft.AirframeAvgLandings = NullSafeDouble(edAirframeAvgLandingsDay.Text, 0)
		objAircraft.AirframeMfg = cbAirframeMfg.Text
		objAircraft.AirframeModel = cbAirframeModel.Text
		' Each section's notes are kept as its tab is left; those of the section shown are still in
		' edNotes.
		CallByName(m_SelectedAircraft, {"AirframeNotes", "Eng1Notes", "Eng2Notes", "Eng3Notes", "Eng4Notes", "Prop1Notes", "Prop2Notes", "Prop3Notes", "Prop4Notes", "APUNotes"}(GetSelectedTabNumber() - 1), CallType.Set, edNotes.Text)
		' Each section's notes are taken from m_SelectedAircraft rather than from a box, so the
		' value set just above reaches objAircraft.
		objAircraft.AirframeNotes = m_SelectedAircraft.AirframeNotes
		' All four engine sections, all four propeller sections and the APU section are copied
		' whatever the count controls say.
		objAircraft.Eng1Hours = NullSafeDouble(edEng1TotalHours.Text, 0)
		objAircraft.Eng1Cycles = NullSafeDouble(edEng1TotalCycles.Text, 0)
		objAircraft.Eng1AvgHours = NullSafeDouble(edEng1AvgHoursDay.Text, 0)
		objAircraft.Eng1AvgCycles = NullSafeDouble(edEng1AvgCyclesDay.Text, 0)
		objAircraft.Eng1SerialNum = edEng1SerialNum.Text
		objAircraft.Eng1HourMeter = NullSafeDouble(edEng1HourMeter.Text, 0)
		objAircraft.Eng1Mfg = cbEng1Mfg.Text
		objAircraft.Eng1Model = cbEng1Model.Text
		objAircraft.Eng1Notes = m_SelectedAircraft.Eng1Notes
		objAircraft.Eng2Hours = NullSafeDouble(edEng2TotalHours.Text, 0)
		objAircraft.Eng2Cycles = NullSafeDouble(edEng2TotalCycles.Text, 0)
		objAircraft.Eng2AvgHours = NullSafeDouble(edEng2AvgHoursDay.Text, 0)
		objAircraft.Eng2AvgCycles = NullSafeDouble(edEng2AvgCyclesDay.Text, 0)
		objAircraft.Eng2SerialNum = edEng2SerialNum.Text
		objAircraft.Eng2HourMeter = NullSafeDouble(edEng2HourMeter.Text, 0)
		objAircraft.Eng2Mfg = cbEng2Mfg.Text
		objAircraft.Eng2Model = cbEng2Model.Text
		objAircraft.Eng2Notes = m_SelectedAircraft.Eng2Notes
		objAircraft.Eng3Hours = NullSafeDouble(edEng3TotalHours.Text, 0)
		objAircraft.Eng3Cycles = NullSafeDouble(edEng3TotalCycles.Text, 0)
		objAircraft.Eng3AvgHours = NullSafeDouble(edEng3AvgHoursDay.Text, 0)
		objAircraft.Eng3AvgCycles = NullSafeDouble(edEng3AvgCyclesDay.Text, 0)
		objAircraft.Eng3SerialNum = edEng3SerialNum.Text
		objAircraft.Eng3HourMeter = NullSafeDouble(edEng3HourMeter.Text, 0)
		objAircraft.Eng3Mfg = cbEng3Mfg.Text
		objAircraft.Eng3Model = cbEng3Model.Text
		objAircraft.Eng3Notes = m_SelectedAircraft.Eng3Notes
		objAircraft.Eng4Hours = NullSafeDouble(edEng4TotalHours.Text, 0)
		objAircraft.Eng4Cycles = NullSafeDouble(edEng4TotalCycles.Text, 0)
		objAircraft.Eng4AvgHours = NullSafeDouble(edEng4AvgHoursDay.Text, 0)
		objAircraft.Eng4AvgCycles = NullSafeDouble(edEng4AvgCyclesDay.Text, 0)
		objAircraft.Eng4SerialNum = edEng4SerialNum.Text
		objAircraft.Eng4HourMeter = NullSafeDouble(edEng4HourMeter.Text, 0)
		objAircraft.Eng4Mfg = cbEng4Mfg.Text
		objAircraft.Eng4Model = cbEng4Model.Text
		objAircraft.Eng4Notes = m_SelectedAircraft.Eng4Notes
		objAircraft.Prop1Hours = NullSafeDouble(edProp1TotalHours.Text, 0)
		objAircraft.Prop1Cycles = NullSafeDouble(edProp1TotalCycles.Text, 0)
		objAircraft.Prop1AvgHours = NullSafeDouble(edProp1AvgHoursDay.Text, 0)
		objAircraft.Prop1AvgCycles = NullSafeDouble(edProp1AvgCyclesDay.Text, 0)
		objAircraft.Prop1SerialNum = edProp1SerialNum.Text
		objAircraft.Prop1HourMeter = NullSafeDouble(edProp1HourMeter.Text, 0)
		objAircraft.Prop1Mfg = cbProp1Mfg.Text
		objAircraft.Prop1Model = cbProp1Model.Text
		objAircraft.Prop1Notes = m_SelectedAircraft.Prop1Notes
		objAircraft.Prop2Hours = NullSafeDouble(edProp2TotalHours.Text, 0)
		objAircraft.Prop2Cycles = NullSafeDouble(edProp2TotalCycles.Text, 0)
		objAircraft.Prop2AvgHours = NullSafeDouble(edProp2AvgHoursDay.Text, 0)
		objAircraft.Prop2AvgCycles = NullSafeDouble(edProp2AvgCyclesDay.Text, 0)
		objAircraft.Prop2SerialNum = edProp2SerialNum.Text
		objAircraft.Prop2HourMeter = NullSafeDouble(edProp2HourMeter.Text, 0)
		objAircraft.Prop2Mfg = cbProp2Mfg.Text
		objAircraft.Prop2Model = cbProp2Model.Text
		objAircraft.Prop2Notes = m_SelectedAircraft.Prop2Notes
		objAircraft.Prop3Hours = NullSafeDouble(edProp3TotalHours.Text, 0)
		objAircraft.Prop3Cycles = NullSafeDouble(edProp3TotalCycles.Text, 0)
		objAircraft.Prop3AvgHours = NullSafeDouble(edProp3AvgHoursDay.Text, 0)
		objAircraft.Prop3AvgCycles = NullSafeDouble(edProp3AvgCyclesDay.Text, 0)
		objAircraft.Prop3SerialNum = edProp3SerialNum.Text
		objAircraft.Prop3HourMeter = NullSafeDouble(edProp3HourMeter.Text, 0)
		objAircraft.Prop3Mfg = cbProp3Mfg.Text
		objAircraft.Prop3Model = cbProp3Model.Text
		objAircraft.Prop3Notes = m_SelectedAircraft.Prop3Notes
		objAircraft.Prop4Hours = NullSafeDouble(edProp4TotalHours.Text, 0)
		objAircraft.Prop4Cycles = NullSafeDouble(edProp4TotalCycles.Text, 0)
		objAircraft.Prop4AvgHours = NullSafeDouble(edProp4AvgHoursDay.Text, 0)
		objAircraft.Prop4AvgCycles = NullSafeDouble(edProp4AvgCyclesDay.Text, 0)
		objAircraft.Prop4SerialNum = edProp4SerialNum.Text
		objAircraft.Prop4HourMeter = NullSafeDouble(edProp4HourMeter.Text, 0)
		objAircraft.Prop4Mfg = cbProp4Mfg.Text
		objAircraft.Prop4Model = cbProp4Model.Text
		objAircraft.Prop4Notes = m_SelectedAircraft.Prop4Notes
		objAircraft.APUHours = NullSafeDouble(edAPUTotalHours.Text, 0)
		objAircraft.APUCycles = NullSafeDouble(edAPUTotalCycles.Text, 0)
		objAircraft.APUAvgHours = NullSafeDouble(edAPUAvgHoursDay.Text, 0)
		objAircraft.APUAvgCycles = NullSafeDouble(edAPUAvgCyclesDay.Text, 0)
		objAircraft.APUSerialNum = edAPUSerialNum.Text
		objAircraft.APUHourMeter = NullSafeDouble(edAPUHourMeter.Text, 0)
		objAircraft.APUMfg = cbAPUMfg.Text
		objAircraft.APUModel = cbAPUModel.Text
		objAircraft.APUNotes = m_SelectedAircraft.APUNotes

		' objUpdateAircraft only serves to make the UpdateAircraft call; the data written is
		' objAircraft.
		objUpdateAircraft = New Aircraft
		' A write happens only when the mod state is dataModEDIT or dataModNEW, RecLocked is set,
		' and LockedAt equals MySessionTime. And and Or evaluate every operand. After the write,
		' UpdatePrimaryDB receives the same AircraftID. Otherwise nothing is written, and True is
		' still returned.
		If ((m_aircraftModState = K_DATA_MOD_STATE.dataModEDIT) Or (m_aircraftModState = K_DATA_MOD_STATE.dataModNEW)) And objAircraft.RecLocked And (objAircraft.LockedAt = MySessionTime) Then
			objUpdateAircraft.UpdateAircraft(objAircraft.AircraftID, objAircraft, False)
			UpdatePrimaryDB(objAircraft.AircraftID)
		End If

		Return retVal
	End Function
End Class
