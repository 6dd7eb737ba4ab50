' Keeps the detail lists for an aircraft's airframe, engines, propellers and APU in step with
' newly logged hours. A single selection handler serves the ten detail list views and turns each
' list's Edit and Delete buttons on or off by the list's Name. The first engine's Add Hours button
' opens the AddHours dialog, writes the returned figures back to the form and to the selected
' aircraft, saves the aircraft, and then passes the hours gained to Eng1AddIn. Each AddIn routine
' walks its own list view, adds those hours to the stored counters of the items whose TrackBy
' matches, saves each item through UpdateComponent and then reloads that list. The lists must
' already hold ACComponent objects in their Tags before any AddIn routine runs.
Imports System.Globalization
Imports gCursor
Imports Microsoft.Win32
Imports Microsoft.Reporting.WinForms
Imports System.Drawing.Printing
Imports gListviewControl
Imports DevExpress.XtraEditors
Imports DevExpress.Utils

Imports System.Math
Imports System.Data.OleDb
Imports SkinSoft.VistaStyleControls

Partial Public Class ZalvoNia
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Edit and Delete buttons for the second to fourth propeller lists and the APU list.
    ''' ToggleEditAndDeleteButtons switches them on and off in pairs, and WithEvents lets Handles
    ''' clauses attach to them.
    ''' </summary>
    Friend WithEvents btnProp2DeleteItem As System.Windows.Forms.Button
    Friend WithEvents btnProp2EditItem As System.Windows.Forms.Button
    Friend WithEvents btnProp3DeleteItem As System.Windows.Forms.Button
    Friend WithEvents btnProp3EditItem As System.Windows.Forms.Button
    Friend WithEvents btnProp4DeleteItem As System.Windows.Forms.Button
    Friend WithEvents btnProp4EditItem As System.Windows.Forms.Button
    ''' <summary>
    ''' The APU pair is driven by the APUDetailListView case, the last branch of the selection
    ''' switch.
    ''' </summary>
    Friend WithEvents btnAPUDeleteItem As System.Windows.Forms.Button
    Friend WithEvents btnAPUEditItem As System.Windows.Forms.Button

    ''' <summary>
    ''' One handler serves all ten detail lists, and sender tells the shared routine which list
    ''' changed so it can pick that list's buttons. A new detail list needs both an entry in this
    ''' Handles clause and a matching Case in ToggleEditAndDeleteButtons.
    ''' </summary>
    Private Sub AircraftDetailListView_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Prop4DetailListView.SelectedIndexChanged, Prop3DetailListView.SelectedIndexChanged, Prop2DetailListView.SelectedIndexChanged, Prop1DetailListView.SelectedIndexChanged, Eng4DetailListView.SelectedIndexChanged, Eng3DetailListView.SelectedIndexChanged, Eng2DetailListView.SelectedIndexChanged, Eng1DetailListView.SelectedIndexChanged, APUDetailListView.SelectedIndexChanged, AirframeDetailListView.SelectedIndexChanged
        ToggleEditAndDeleteButtons(sender)
    End Sub

    ''' <summary>
    ''' Enables a list's Edit and Delete buttons together when at least one row is selected and
    ''' disables both when the selection is empty. With three rows selected both buttons are on, the
    ''' same as with one. The list is found by its Name string, so a list whose Name matches no Case
    ''' changes no button and raises no error.
    ''' </summary>
    Private Sub ToggleEditAndDeleteButtons(ByVal sender As Object)
        Dim listView As System.Windows.Forms.ListView
        ' This is an implicit conversion from Object. A sender that is not a ListView throws
        ' InvalidCastException here instead of being skipped.
        listView = sender

        Dim selectedItemsCount As Integer
        Dim selectedItems As System.Windows.Forms.ListView.SelectedListViewItemCollection
        selectedItems = listView.SelectedItems
        ' The event also fires when rows are deselected, so a count of zero is a normal case and
        ' must switch the buttons off.
        selectedItemsCount = selectedItems.Count

        ' Each Case label must equal the designer Name of its list exactly. If a list view is
        ' renamed without updating its label, that list's buttons stay in their last state.
        Select Case listView.Name
            Case "AirframeDetailListView"
                If (selectedItemsCount = 0) Then
                    Me.btnAirframeEditItem.Enabled = False
                    Me.btnAirframeDeleteItem.Enabled = False
                Else
                    Me.btnAirframeEditItem.Enabled = True
                    Me.btnAirframeDeleteItem.Enabled = True
                End If
            ' The engine and propeller cases below follow the same pattern, each pairing one list
            ' with its own two buttons.
            Case "Eng1DetailListView"
                If (selectedItemsCount = 0) Then
                    Me.btnEng1EditItem.Enabled = False
                    Me.btnEng1DeleteItem.Enabled = False
                Else
                    Me.btnEng1EditItem.Enabled = True
                    Me.btnEng1DeleteItem.Enabled = True
                End If
            Case "Eng2DetailListView"
                If (selectedItemsCount = 0) Then
                    Me.btnEng2EditItem.Enabled = False
                    Me.btnEng2DeleteItem.Enabled = False
                Else
                    Me.btnEng2EditItem.Enabled = True
                    Me.btnEng2DeleteItem.Enabled = True
                End If
            Case "Eng3DetailListView"
                If (selectedItemsCount = 0) Then
                    Me.btnEng3EditItem.Enabled = False
                    Me.btnEng3DeleteItem.Enabled = False
                Else
                    Me.btnEng3EditItem.Enabled = True
                    Me.btnEng3DeleteItem.Enabled = True
                End If
            Case "Eng4DetailListView"
                If (selectedItemsCount = 0) Then
                    Me.btnEng4EditItem.Enabled = False
                    Me.btnEng4DeleteItem.Enabled = False
                Else
                    Me.btnEng4EditItem.Enabled = True
                    Me.btnEng4DeleteItem.Enabled = True
                End If
            Case "Prop1DetailListView"
                If (selectedItemsCount = 0) Then
                    Me.btnProp1EditItem.Enabled = False
                    Me.btnProp1DeleteItem.Enabled = False
                Else
                    Me.btnProp1EditItem.Enabled = True
                    Me.btnProp1DeleteItem.Enabled = True
                End If
            Case "Prop2DetailListView"
                If (selectedItemsCount = 0) Then
                    Me.btnProp2EditItem.Enabled = False
                    Me.btnProp2DeleteItem.Enabled = False
                Else
                    Me.btnProp2EditItem.Enabled = True
                    Me.btnProp2DeleteItem.Enabled = True
                End If
            Case "Prop3DetailListView"
                If (selectedItemsCount = 0) Then
                    Me.btnProp3EditItem.Enabled = False
                    Me.btnProp3DeleteItem.Enabled = False
                Else
                    Me.btnProp3EditItem.Enabled = True
                    Me.btnProp3DeleteItem.Enabled = True
                End If
            Case "Prop4DetailListView"
                If (selectedItemsCount = 0) Then
                    Me.btnProp4EditItem.Enabled = False
                    Me.btnProp4DeleteItem.Enabled = False
                Else
                    Me.btnProp4EditItem.Enabled = True
                    Me.btnProp4DeleteItem.Enabled = True
                End If
            Case "APUDetailListView"
                If (selectedItemsCount = 0) Then
                    Me.btnAPUEditItem.Enabled = False
                    Me.btnAPUDeleteItem.Enabled = False
                Else
                    Me.btnAPUEditItem.Enabled = True
                    Me.btnAPUDeleteItem.Enabled = True
                End If
        End Select


    End Sub

    ''' <summary>
    ''' Records new hours for the first engine. The dialog starts from the values currently shown,
    ''' and on OK the form fields, the aircraft record and the first engine's detail items are
    ''' updated in that order. Cancelling the dialog changes nothing.
    ''' </summary>
    Private Sub btnEng1AddHours_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEng1AddHours.Click
        Dim frm As New AddHours

        Dim dAdd As Double
        ' Both dialog properties are seeded from the current text of the engine's two fields, so
        ' the dialog edits the figures the user sees.
        frm.TotalHours = Util.NullSafeDouble(edEng1TotalHours.Text, 0)
        frm.HourMeter = Util.NullSafeDouble(edEng1HourMeter.Text, 0)

        If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' m_bIgnoreTextChange is False while the two text boxes are rewritten below. It is set
            ' back to True only after the aircraft field has been copied.
            m_bIgnoreTextChange = False
            ' TotalHours is shown with one decimal and group separators (N1), while HourMeter
            ' keeps two decimals without separators. Under an en-US culture, 1234.56 becomes
            ' 1,234.6 and 1234.5 becomes 1234.50.
            edEng1TotalHours.Text = String.Format("{0:N1}", frm.TotalHours)
            edEng1HourMeter.Text = String.Format("{0:0.00}", frm.HourMeter)

            ' Eng1Hours is read back from the formatted text, not from frm.TotalHours, so the
            ' stored figure carries the one-decimal rounding shown in the field.
            m_SelectedAircraft.Eng1Hours = Util.NullSafeDouble(edEng1TotalHours.Text, 0)

            m_bIgnoreTextChange = True

            Dim acUpdate As Aircraft
            dAdd = 0.0
            ' The increment depends on how the user entered time. When AddHoursChecked is set,
            ' AddTotalHours is used as it stands. Otherwise the increment is AddHourMeter minus
            ' m_dOriginalHourMeter, so a meter moved from 1200.50 to 1203.25 gives dAdd = 2.75.
            If (frm.AddHoursChecked) Then dAdd = frm.AddTotalHours Else dAdd = frm.AddHourMeter - frm.m_dOriginalHourMeter


            ' The new Aircraft instance is used only to call UpdateAircraft. The data saved comes
            ' from m_SelectedAircraft, which already holds the new Eng1Hours, so this save must
            ' stay after that assignment.
            acUpdate = New Aircraft
            acUpdate.UpdateAircraft(m_SelectedAircraft.AircraftID, m_SelectedAircraft, False)


            ' This runs only after the aircraft has been saved. Passing 0 as nTrackBy means only
            ' items whose TrackBy is 0 receive the increment; items tracked by 1 or 2 in this list
            ' are not touched by this button.
            Eng1AddIn(dAdd, 0)
        End If
    End Sub
    ''' <summary>
    ''' Adds dAdd to the counters of every item in the first engine's list whose TrackBy equals
    ''' nTrackBy, saves each changed item, and reloads the list. nTrackBy values 0, 1 and 2 run the
    ''' same loop with a different filter. A value of 4 saves nothing but still reloads, and any
    ''' other value, including 3, shows a warning and returns without reloading. Every Tag must hold
    ''' an ACComponent, because a row with an empty or other Tag fails when its TrackBy is read.
    ''' </summary>
    Private Sub Eng1AddIn(ByVal dAdd As Double, ByVal nTrackBy As Integer)

        Dim acComponent As New ACComponent
        ' These working values are reassigned from the current item before each use, so nothing
        ' carries over from one item to the next.
        Dim LastAccumUsage As Double = 0.0
        Dim lastSinceNewHours As Double
        Dim lastSinceOHHours As Double
        Dim dInc As Double = 0.0
        ' The three counting branches are identical line for line apart from the TrackBy they
        ' test. A change to the counter rules has to be made in all three here and again in each
        ' of the other AddIn routines.
        Select Case nTrackBy
            Case 0 'none
                For i As Integer = 0 To Eng1DetailListView.Items.Count - 1
                    acComponent = Eng1DetailListView.Items(i).Tag
                    ' Items tracked another way are skipped entirely and are neither changed nor
                    ' saved.
                    If acComponent.TrackBy = 0 Then
                        ' Component items build up AccumUsage. Other item types have AccumUsage
                        ' reset to zero instead, and both kinds gain dAdd on SinceNewHours.
                        If (acComponent.ItemType = _ItemType.Component) Then
                            LastAccumUsage = Util.NullSafeDouble(acComponent.AccumUsage, 0)
                            ' Counters are stored as text, so each one is parsed, increased and
                            ' written back with Double.ToString, which formats with the current
                            ' culture. An AccumUsage of 10.5 with dAdd 2.75 is saved as 13.25.
                            dInc = dAdd + LastAccumUsage

                            acComponent.AccumUsage = dInc.ToString

                            lastSinceNewHours = Util.NullSafeDouble(acComponent.SinceNewHours, 0)
                            dInc = dAdd + lastSinceNewHours
                            acComponent.SinceNewHours = dInc.ToString

                            ' Since-overhaul hours advance only for items flagged CompliedViaOH.
                            ' Other components keep their stored SinceOHHours as it was, even when
                            ' it is blank.
                            If (acComponent.CompliedViaOH = True) Then
                                lastSinceOHHours = Util.NullSafeDouble(acComponent.SinceOHHours, 0)
                                dInc = lastSinceOHHours + dAdd
                                acComponent.SinceOHHours = dInc.ToString
                            End If

                            Dim acUpdate As New ACComponent

                            ' acUpdate is pointed at the item just modified, so UpdateComponent
                            ' receives the changed values keyed by that item's own ComponentID.
                            ' The New instance on the line above is replaced before it is used.
                            acUpdate = acComponent
                            acUpdate.UpdateComponent(acUpdate.ComponentID, acUpdate)

                        Else
                            ' Non-component items do not build up usage in this routine. Their
                            ' AccumUsage is set to zero on every run instead of being increased.
                            acComponent.AccumUsage = 0.0

                            lastSinceNewHours = Util.NullSafeDouble(acComponent.SinceNewHours, 0)
                            ' For example, a SinceNewHours of 500 with dAdd 2.75 becomes 502.75,
                            ' which is written back as text below.
                            lastSinceNewHours = lastSinceNewHours + dAdd
                            acComponent.SinceNewHours = lastSinceNewHours.ToString

                            Dim acUpdate As New ACComponent

                            acUpdate = acComponent
                            acUpdate.UpdateComponent(acUpdate.ComponentID, acUpdate)

                        End If
                    End If
                Next
            ' Same rules as the TrackBy 0 branch, applied only to items whose TrackBy is 1. dAdd
            ' is added exactly as passed in, with no conversion to the item's tracking unit.
            Case 1 'cycles
                For i As Integer = 0 To Eng1DetailListView.Items.Count - 1
                    acComponent = Eng1DetailListView.Items(i).Tag
                    If acComponent.TrackBy = 1 Then
                        If (acComponent.ItemType = _ItemType.Component) Then
                            LastAccumUsage = Util.NullSafeDouble(acComponent.AccumUsage, 0)
                            dInc = dAdd + LastAccumUsage

                            acComponent.AccumUsage = dInc.ToString

                            lastSinceNewHours = Util.NullSafeDouble(acComponent.SinceNewHours, 0)
                            dInc = dAdd + lastSinceNewHours
                            acComponent.SinceNewHours = dInc.ToString

                            If (acComponent.CompliedViaOH = True) Then
                                lastSinceOHHours = Util.NullSafeDouble(acComponent.SinceOHHours, 0)
                                dInc = lastSinceOHHours + dAdd
                                acComponent.SinceOHHours = dInc.ToString
                            End If

                            Dim acUpdate As New ACComponent

                            acUpdate = acComponent
                            acUpdate.UpdateComponent(acUpdate.ComponentID, acUpdate)
                        Else
                            acComponent.AccumUsage = 0.0

                            lastSinceNewHours = Util.NullSafeDouble(acComponent.SinceNewHours, 0)
                            lastSinceNewHours = lastSinceNewHours + dAdd
                            acComponent.SinceNewHours = lastSinceNewHours.ToString

                            Dim acUpdate As New ACComponent

                            acUpdate = acComponent
                            acUpdate.UpdateComponent(acUpdate.ComponentID, acUpdate)

                        End If
                    End If
                Next
            ' Same rules again for items whose TrackBy is 2: AccumUsage, SinceNewHours and, when
            ' flagged, SinceOHHours each gain the same dAdd.
            Case 2 'calendar
                For i As Integer = 0 To Eng1DetailListView.Items.Count - 1
                    acComponent = Eng1DetailListView.Items(i).Tag
                    If acComponent.TrackBy = 2 Then
                        If (acComponent.ItemType = _ItemType.Component) Then
                            LastAccumUsage = Util.NullSafeDouble(acComponent.AccumUsage, 0)
                            dInc = dAdd + LastAccumUsage

                            acComponent.AccumUsage = dInc.ToString

                            lastSinceNewHours = Util.NullSafeDouble(acComponent.SinceNewHours, 0)
                            dInc = dAdd + lastSinceNewHours
                            acComponent.SinceNewHours = dInc.ToString

                            If (acComponent.CompliedViaOH = True) Then
                                lastSinceOHHours = Util.NullSafeDouble(acComponent.SinceOHHours, 0)
                                dInc = lastSinceOHHours + dAdd
                                acComponent.SinceOHHours = dInc.ToString
                            End If

                            Dim acUpdate As New ACComponent

                            acUpdate = acComponent
                            acUpdate.UpdateComponent(acUpdate.ComponentID, acUpdate)
                        Else
                            acComponent.AccumUsage = 0.0

                            lastSinceNewHours = Util.NullSafeDouble(acComponent.SinceNewHours, 0)
                            lastSinceNewHours = lastSinceNewHours + dAdd
                            acComponent.SinceNewHours = lastSinceNewHours.ToString

                            Dim acUpdate As New ACComponent

                            acUpdate = acComponent
                            acUpdate.UpdateComponent(acUpdate.ComponentID, acUpdate)

                        End If
                    End If
                Next
            ' A value of 4 matches no branch that touches items, but execution continues past the
            ' Select, so the list is still reloaded.
            Case 4 'By Csv ... Don't update
            ' 3 and every other unlisted value reach this branch. Exit Sub skips the reload, so
            ' the list stays as it was.
            Case Else
                MsgBox("Eng1AddIn() encounted invalid nTrackBy: " & nTrackBy, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Warning")
                Exit Sub
        End Select
        ' The list is reloaded once, after every matching item has been saved, rather than after
        ' each item.
        RefreshEng1DetailListView(0)
    End Sub

    ''' <summary>
    ''' Second-engine counterpart of Eng1AddIn. It uses the same TrackBy filter, the same counter
    ''' rules and the same handling of 4 and unlisted values, applied to Eng2DetailListView and
    ''' followed by RefreshEng2DetailListView.
    ''' </summary>
    Private Sub Eng2AddIn(ByVal dAdd As Double, ByVal nTrackBy As Integer)

        Dim acComponent As New ACComponent
        Dim LastAccumUsage As Double = 0.0
        Dim lastSinceNewHours As Double
        Dim lastSinceOHHours As Double
        Dim dInc As Double = 0.0
        Select Case nTrackBy
            Case 0 'none
                For i As Integer = 0 To Eng2DetailListView.Items.Count - 1
                    ' Every row of the second engine's list is read through its Tag, so that list
                    ' must be filled with ACComponent objects before this routine is called.
                    acComponent = Eng2DetailListView.Items(i).Tag
                    If acComponent.TrackBy = 0 Then
                        If (acComponent.ItemType = _ItemType.Component) Then
                            LastAccumUsage = Util.NullSafeDouble(acComponent.AccumUsage, 0)
                            dInc = dAdd + LastAccumUsage

                            acComponent.AccumUsage = dInc.ToString

                            lastSinceNewHours = Util.NullSafeDouble(acComponent.SinceNewHours, 0)
                            dInc = dAdd + lastSinceNewHours
                            acComponent.SinceNewHours = dInc.ToString

                            ' Only items flagged CompliedViaOH gain since-overhaul hours. For
                            ' example, a SinceOHHours of 120 with dAdd 1.5 becomes 121.5.
                            If (acComponent.CompliedViaOH = True) Then
                                lastSinceOHHours = Util.NullSafeDouble(acComponent.SinceOHHours, 0)
                                dInc = lastSinceOHHours + dAdd
                                acComponent.SinceOHHours = dInc.ToString
                            End If

                            Dim acUpdate As New ACComponent

                            acUpdate = acComponent
                            acUpdate.UpdateComponent(acUpdate.ComponentID, acUpdate)

                        Else
                            ' The zero reset for non-component items happens before the save, so
                            ' the stored record holds 0 for AccumUsage after every run that
                            ' matches the item.
                            acComponent.AccumUsage = 0.0

                            lastSinceNewHours = Util.NullSafeDouble(acComponent.SinceNewHours, 0)
                            lastSinceNewHours = lastSinceNewHours + dAdd
                            acComponent.SinceNewHours = lastSinceNewHours.ToString

                            Dim acUpdate As New ACComponent

                            acUpdate = acComponent
                            acUpdate.UpdateComponent(acUpdate.ComponentID, acUpdate)
                        End If
                    End If
                Next
            ' Items with TrackBy 1 get the same three-counter update as in the TrackBy 0 branch
            ' above.
            Case 1 'cycles
                For i As Integer = 0 To Eng2DetailListView.Items.Count - 1
                    acComponent = Eng2DetailListView.Items(i).Tag
                    If acComponent.TrackBy = 1 Then
                        If (acComponent.ItemType = _ItemType.Component) Then
                            LastAccumUsage = Util.NullSafeDouble(acComponent.AccumUsage, 0)
                            dInc = dAdd + LastAccumUsage

                            acComponent.AccumUsage = dInc.ToString

                            lastSinceNewHours = Util.NullSafeDouble(acComponent.SinceNewHours, 0)
                            dInc = dAdd + lastSinceNewHours
                            acComponent.SinceNewHours = dInc.ToString

                            If (acComponent.CompliedViaOH = True) Then
                                lastSinceOHHours = Util.NullSafeDouble(acComponent.SinceOHHours, 0)
                                dInc = lastSinceOHHours + dAdd
                                acComponent.SinceOHHours = dInc.ToString
                            End If

                            Dim acUpdate As New ACComponent

                            acUpdate = acComponent
                            acUpdate.UpdateComponent(acUpdate.ComponentID, acUpdate)
                        Else
                            acComponent.AccumUsage = 0.0

                            lastSinceNewHours = Util.NullSafeDouble(acComponent.SinceNewHours, 0)
                            lastSinceNewHours = lastSinceNewHours + dAdd
                            acComponent.SinceNewHours = lastSinceNewHours.ToString

                            Dim acUpdate As New ACComponent

                            acUpdate = acComponent
                            acUpdate.UpdateComponent(acUpdate.ComponentID, acUpdate)
                        End If
                    End If
                Next
            Case 2 'calendar
                For i As Integer = 0 To Eng2DetailListView.Items.Count - 1
                    acComponent = Eng2DetailListView.Items(i).Tag
                    If acComponent.TrackBy = 2 Then
                        If (acComponent.ItemType = _ItemType.Component) Then
                            LastAccumUsage = Util.NullSafeDouble(acComponent.AccumUsage, 0)
                            dInc = dAdd + LastAccumUsage

                            acComponent.AccumUsage = dInc.ToString

                            lastSinceNewHours = Util.NullSafeDouble(acComponent.SinceNewHours, 0)
                            dInc = dAdd + lastSinceNewHours
                            acComponent.SinceNewHours = dInc.ToString

                            If (acComponent.CompliedViaOH = True) Then
                                lastSinceOHHours = Util.NullSafeDouble(acComponent.SinceOHHours, 0)
                                dInc = lastSinceOHHours + dAdd
                                acComponent.SinceOHHours = dInc.ToString
                            End If

                            Dim acUpdate As New ACComponent

                            acUpdate = acComponent
                            acUpdate.UpdateComponent(acUpdate.ComponentID, acUpdate)
                        Else
                            acComponent.AccumUsage = 0.0

                            lastSinceNewHours = Util.NullSafeDouble(acComponent.SinceNewHours, 0)
                            lastSinceNewHours = lastSinceNewHours + dAdd
                            acComponent.SinceNewHours = lastSinceNewHours.ToString

                            Dim acUpdate As New ACComponent

                            acUpdate = acComponent
                            acUpdate.UpdateComponent(acUpdate.ComponentID, acUpdate)
                        End If
                    End If
                Next
            ' Nothing is written for 4, yet the second engine's list is still reloaded below.
            Case 4 'By Csv ... Don't update
            ' The warning text names this routine and the rejected value, and the early exit
            ' leaves the second engine's list without a reload.
            Case Else
                MsgBox("eng2AddIn() encounted invalid nTrackBy: " & nTrackBy, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Warning")
                Exit Sub
        End Select
        ' The argument 0 is passed on unchanged to the refresh routine for the second engine's
        ' list.
        RefreshEng2DetailListView(0)
    End Sub

    ''' <summary>
    ''' Third-engine counterpart of Eng1AddIn. It applies the same filter and counter rules to
    ''' Eng3DetailListView and ends with RefreshEng3DetailListView.
    ''' </summary>
    Private Sub Eng3AddIn(ByVal dAdd As Double, ByVal nTrackBy As Integer)

        Dim acComponent As New ACComponent
        Dim LastAccumUsage As Double = 0.0
        Dim lastSinceNewHours As Double
        Dim lastSinceOHHours As Double
        Dim dInc As Double = 0.0
        Select Case nTrackBy
            Case 0 'none
                For i As Integer = 0 To Eng3DetailListView.Items.Count - 1
                    ' Rows are read from Eng3DetailListView only; the other engines' lists are not
                    ' touched by this routine.
                    acComponent = Eng3DetailListView.Items(i).Tag
                    If acComponent.TrackBy = 0 Then
                        If (acComponent.ItemType = _ItemType.Component) Then
                            LastAccumUsage = Util.NullSafeDouble(acComponent.AccumUsage, 0)
                            dInc = dAdd + LastAccumUsage

                            acComponent.AccumUsage = dInc.ToString

                            lastSinceNewHours = Util.NullSafeDouble(acComponent.SinceNewHours, 0)
                            dInc = dAdd + lastSinceNewHours
                            acComponent.SinceNewHours = dInc.ToString

                            ' An item that is not flagged CompliedViaOH keeps its SinceOHHours
                            ' exactly as stored, while its other two counters still advance.
                            If (acComponent.CompliedViaOH = True) Then
                                lastSinceOHHours = Util.NullSafeDouble(acComponent.SinceOHHours, 0)
                                dInc = lastSinceOHHours + dAdd
                                acComponent.SinceOHHours = dInc.ToString
                            End If

                            Dim acUpdate As New ACComponent

                            acUpdate = acComponent
                            acUpdate.UpdateComponent(acUpdate.ComponentID, acUpdate)

                        Else
                            ' Every non-component item that matches gets AccumUsage reset to zero
                            ' and is saved, even when dAdd is 0.
                            acComponent.AccumUsage = 0.0

                            lastSinceNewHours = Util.NullSafeDouble(acComponent.SinceNewHours, 0)
                            lastSinceNewHours = lastSinceNewHours + dAdd
                            acComponent.SinceNewHours = lastSinceNewHours.ToString

                            Dim acUpdate As New ACComponent

                            acUpdate = acComponent
                            acUpdate.UpdateComponent(acUpdate.ComponentID, acUpdate)
                        End If
                    End If
                Next
            Case 1 'cycles
                For i As Integer = 0 To Eng3DetailListView.Items.Count - 1
                    acComponent = Eng3DetailListView.Items(i).Tag
                    If acComponent.TrackBy = 1 Then
                        If (acComponent.ItemType = _ItemType.Component) Then
                            LastAccumUsage = Util.NullSafeDouble(acComponent.AccumUsage, 0)
                            dInc = dAdd + LastAccumUsage

                            acComponent.AccumUsage = dInc.ToString

                            lastSinceNewHours = Util.NullSafeDouble(acComponent.SinceNewHours, 0)
                            dInc = dAdd + lastSinceNewHours
                            acComponent.SinceNewHours = dInc.ToString

                            If (acComponent.CompliedViaOH = True) Then
                                lastSinceOHHours = Util.NullSafeDouble(acComponent.SinceOHHours, 0)
                                dInc = lastSinceOHHours + dAdd
                                acComponent.SinceOHHours = dInc.ToString
                            End If

                            Dim acUpdate As New ACComponent

                            acUpdate = acComponent
                            acUpdate.UpdateComponent(acUpdate.ComponentID, acUpdate)
                        Else
                            acComponent.AccumUsage = 0.0

                            lastSinceNewHours = Util.NullSafeDouble(acComponent.SinceNewHours, 0)
                            lastSinceNewHours = lastSinceNewHours + dAdd
                            acComponent.SinceNewHours = lastSinceNewHours.ToString

                            Dim acUpdate As New ACComponent

                            acUpdate = acComponent
                            acUpdate.UpdateComponent(acUpdate.ComponentID, acUpdate)
                        End If
                    End If
                Next
            ' Items with TrackBy 2 on the third engine follow the same steps: increment, optional
            ' overhaul increment, then save through UpdateComponent.
            Case 2 'calendar
                For i As Integer = 0 To Eng3DetailListView.Items.Count - 1
                    acComponent = Eng3DetailListView.Items(i).Tag
                    If acComponent.TrackBy = 2 Then
                        If (acComponent.ItemType = _ItemType.Component) Then
                            LastAccumUsage = Util.NullSafeDouble(acComponent.AccumUsage, 0)
                            dInc = dAdd + LastAccumUsage

                            acComponent.AccumUsage = dInc.ToString

                            lastSinceNewHours = Util.NullSafeDouble(acComponent.SinceNewHours, 0)
                            dInc = dAdd + lastSinceNewHours
                            acComponent.SinceNewHours = dInc.ToString

                            If (acComponent.CompliedViaOH = True) Then
                                lastSinceOHHours = Util.NullSafeDouble(acComponent.SinceOHHours, 0)
                                dInc = lastSinceOHHours + dAdd
                                acComponent.SinceOHHours = dInc.ToString
                            End If

                            Dim acUpdate As New ACComponent

                            acUpdate = acComponent
                            acUpdate.UpdateComponent(acUpdate.ComponentID, acUpdate)
                        Else
                            acComponent.AccumUsage = 0.0

                            lastSinceNewHours = Util.NullSafeDouble(acComponent.SinceNewHours, 0)
                            lastSinceNewHours = lastSinceNewHours + dAdd
                            acComponent.SinceNewHours = lastSinceNewHours.ToString

                            Dim acUpdate As New ACComponent

                            acUpdate = acComponent
                            acUpdate.UpdateComponent(acUpdate.ComponentID, acUpdate)
                        End If
                    End If
                Next
            Case 4 'By Csv ... Don't update
            ' Unlisted values, 3 among them, stop here with a warning before any reload of the
            ' third engine's list.
            Case Else
                MsgBox("eng3AddIn() encounted invalid nTrackBy: " & nTrackBy, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Warning")
                Exit Sub
        End Select
        ' The third engine's list is reloaded only after the Select finishes normally, that is,
        ' for 0, 1, 2 and 4.
        RefreshEng3DetailListView(0)
    End Sub

    ''' <summary>
    ''' Fourth-engine counterpart of Eng1AddIn. It uses Eng4DetailListView and ends with
    ''' RefreshEng4DetailListView.
    ''' </summary>
    Private Sub Eng4AddIn(ByVal dAdd As Double, ByVal nTrackBy As Integer)

        Dim acComponent As New ACComponent
        Dim LastAccumUsage As Double = 0.0
        Dim lastSinceNewHours As Double
        Dim lastSinceOHHours As Double
        Dim dInc As Double = 0.0
        Select Case nTrackBy
            Case 0 'none
                For i As Integer = 0 To Eng4DetailListView.Items.Count - 1
                    ' Each row's Tag supplies the object that is changed and saved, so the list
                    ' must carry ACComponent Tags.
                    acComponent = Eng4DetailListView.Items(i).Tag
                    If acComponent.TrackBy = 0 Then
                        If (acComponent.ItemType = _ItemType.Component) Then
                            LastAccumUsage = Util.NullSafeDouble(acComponent.AccumUsage, 0)
                            dInc = dAdd + LastAccumUsage

                            acComponent.AccumUsage = dInc.ToString

                            lastSinceNewHours = Util.NullSafeDouble(acComponent.SinceNewHours, 0)
                            dInc = dAdd + lastSinceNewHours
                            acComponent.SinceNewHours = dInc.ToString

                            ' The same CompliedViaOH rule as the other engines: since-overhaul
                            ' hours are increased only for flagged components.
                            If (acComponent.CompliedViaOH = True) Then
                                lastSinceOHHours = Util.NullSafeDouble(acComponent.SinceOHHours, 0)
                                dInc = lastSinceOHHours + dAdd
                                acComponent.SinceOHHours = dInc.ToString
                            End If

                            Dim acUpdate As New ACComponent

                            acUpdate = acComponent
                            acUpdate.UpdateComponent(acUpdate.ComponentID, acUpdate)
                        Else
                            ' Non-component rows have their AccumUsage reset to zero instead of
                            ' having hours added to it.
                            acComponent.AccumUsage = 0.0

                            lastSinceNewHours = Util.NullSafeDouble(acComponent.SinceNewHours, 0)
                            lastSinceNewHours = lastSinceNewHours + dAdd
                            acComponent.SinceNewHours = lastSinceNewHours.ToString

                            Dim acUpdate As New ACComponent

                            acUpdate = acComponent
                            acUpdate.UpdateComponent(acUpdate.ComponentID, acUpdate)
                        End If
                    End If
                Next
            ' TrackBy 1 items on the fourth engine receive dAdd on each counter just as in the
            ' branch above.
            Case 1 'cycles
                For i As Integer = 0 To Eng4DetailListView.Items.Count - 1
                    acComponent = Eng4DetailListView.Items(i).Tag
                    If acComponent.TrackBy = 1 Then
                        If (acComponent.ItemType = _ItemType.Component) Then
                            LastAccumUsage = Util.NullSafeDouble(acComponent.AccumUsage, 0)
                            dInc = dAdd + LastAccumUsage

                            acComponent.AccumUsage = dInc.ToString

                            lastSinceNewHours = Util.NullSafeDouble(acComponent.SinceNewHours, 0)
                            dInc = dAdd + lastSinceNewHours
                            acComponent.SinceNewHours = dInc.ToString

                            If (acComponent.CompliedViaOH = True) Then
                                lastSinceOHHours = Util.NullSafeDouble(acComponent.SinceOHHours, 0)
                                dInc = lastSinceOHHours + dAdd
                                acComponent.SinceOHHours = dInc.ToString
                            End If

                            Dim acUpdate As New ACComponent

                            acUpdate = acComponent
                            acUpdate.UpdateComponent(acUpdate.ComponentID, acUpdate)
                        Else
                            acComponent.AccumUsage = 0.0

                            lastSinceNewHours = Util.NullSafeDouble(acComponent.SinceNewHours, 0)
                            lastSinceNewHours = lastSinceNewHours + dAdd
                            acComponent.SinceNewHours = lastSinceNewHours.ToString

                            Dim acUpdate As New ACComponent

                            acUpdate = acComponent
                            acUpdate.UpdateComponent(acUpdate.ComponentID, acUpdate)
                        End If
                    End If
                Next
            Case 2 'calendar
                For i As Integer = 0 To Eng4DetailListView.Items.Count - 1
                    acComponent = Eng4DetailListView.Items(i).Tag
                    If acComponent.TrackBy = 2 Then
                        If (acComponent.ItemType = _ItemType.Component) Then
                            LastAccumUsage = Util.NullSafeDouble(acComponent.AccumUsage, 0)
                            dInc = dAdd + LastAccumUsage

                            acComponent.AccumUsage = dInc.ToString

                            lastSinceNewHours = Util.NullSafeDouble(acComponent.SinceNewHours, 0)
                            dInc = dAdd + lastSinceNewHours
                            acComponent.SinceNewHours = dInc.ToString

                            If (acComponent.CompliedViaOH = True) Then
                                lastSinceOHHours = Util.NullSafeDouble(acComponent.SinceOHHours, 0)
                                dInc = lastSinceOHHours + dAdd
                                acComponent.SinceOHHours = dInc.ToString
                            End If

                            Dim acUpdate As New ACComponent

                            acUpdate = acComponent
                            acUpdate.UpdateComponent(acUpdate.ComponentID, acUpdate)
                        Else
                            acComponent.AccumUsage = 0.0

                            lastSinceNewHours = Util.NullSafeDouble(acComponent.SinceNewHours, 0)
                            lastSinceNewHours = lastSinceNewHours + dAdd
                            acComponent.SinceNewHours = lastSinceNewHours.ToString

                            Dim acUpdate As New ACComponent

                            acUpdate = acComponent
                            acUpdate.UpdateComponent(acUpdate.ComponentID, acUpdate)
                        End If
                    End If
                Next
            ' For 4 the loop is skipped but the fourth engine's list is still reloaded.
            Case 4 'By Csv ... Don't update
            Case Else
                MsgBox("Eng4AddIn() encounted invalid nTrackBy: " & nTrackBy, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Warning")
                Exit Sub
        End Select
        ' Reached for 0, 1, 2 and 4 only; the warning branch exits before this line.
        RefreshEng4DetailListView(0)
    End Sub

    ''' <summary>
    ''' First-propeller counterpart of the engine AddIn routines. It adds dAdd to matching items in
    ''' Prop1DetailListView under the same rules and then calls RefreshProp1DetailListView.
    ''' </summary>
    Private Sub Prop1AddIn(ByVal dAdd As Double, ByVal nTrackBy As Integer)

        Dim acComponent As New ACComponent
        Dim LastAccumUsage As Double = 0.0
        Dim lastSinceNewHours As Double
        Dim lastSinceOHHours As Double
        Dim dInc As Double = 0.0
        Select Case nTrackBy
            Case 0 'none
                For i As Integer = 0 To Prop1DetailListView.Items.Count - 1
                    ' Propeller rows are read from their own list's Tags, so that list must be
                    ' populated with ACComponent objects first.
                    acComponent = Prop1DetailListView.Items(i).Tag
                    If acComponent.TrackBy = 0 Then
                        If (acComponent.ItemType = _ItemType.Component) Then
                            LastAccumUsage = Util.NullSafeDouble(acComponent.AccumUsage, 0)
                            dInc = dAdd + LastAccumUsage

                            acComponent.AccumUsage = dInc.ToString

                            lastSinceNewHours = Util.NullSafeDouble(acComponent.SinceNewHours, 0)
                            dInc = dAdd + lastSinceNewHours
                            acComponent.SinceNewHours = dInc.ToString

                            ' As with the engines, only propeller components flagged CompliedViaOH
                            ' advance SinceOHHours.
                            If (acComponent.CompliedViaOH = True) Then
                                lastSinceOHHours = Util.NullSafeDouble(acComponent.SinceOHHours, 0)
                                dInc = lastSinceOHHours + dAdd
                                acComponent.SinceOHHours = dInc.ToString
                            End If

                            Dim acUpdate As New ACComponent

                            acUpdate = acComponent
                            acUpdate.UpdateComponent(acUpdate.ComponentID, acUpdate)

                        Else
                            ' Non-component propeller items have AccumUsage reset to zero while
                            ' SinceNewHours still gains dAdd.
                            acComponent.AccumUsage = 0.0

                            lastSinceNewHours = Util.NullSafeDouble(acComponent.SinceNewHours, 0)
                            lastSinceNewHours = lastSinceNewHours + dAdd
                            acComponent.SinceNewHours = lastSinceNewHours.ToString

                            Dim acUpdate As New ACComponent

                            acUpdate = acComponent
                            acUpdate.UpdateComponent(acUpdate.ComponentID, acUpdate)
                        End If
                    End If
                Next
            Case 1 'cycles
                For i As Integer = 0 To Prop1DetailListView.Items.Count - 1
                    acComponent = Prop1DetailListView.Items(i).Tag
                    If acComponent.TrackBy = 1 Then
                        If (acComponent.ItemType = _ItemType.Component) Then
                            LastAccumUsage = Util.NullSafeDouble(acComponent.AccumUsage, 0)
                            dInc = dAdd + LastAccumUsage

                            acComponent.AccumUsage = dInc.ToString

                            lastSinceNewHours = Util.NullSafeDouble(acComponent.SinceNewHours, 0)
                            dInc = dAdd + lastSinceNewHours
                            acComponent.SinceNewHours = dInc.ToString

                            If (acComponent.CompliedViaOH = True) Then
                                lastSinceOHHours = Util.NullSafeDouble(acComponent.SinceOHHours, 0)
                                dInc = lastSinceOHHours + dAdd
                                acComponent.SinceOHHours = dInc.ToString
                            End If

                            Dim acUpdate As New ACComponent

                            acUpdate = acComponent
                            acUpdate.UpdateComponent(acUpdate.ComponentID, acUpdate)
                        Else
                            acComponent.AccumUsage = 0.0

                            lastSinceNewHours = Util.NullSafeDouble(acComponent.SinceNewHours, 0)
                            lastSinceNewHours = lastSinceNewHours + dAdd
                            acComponent.SinceNewHours = lastSinceNewHours.ToString

                            Dim acUpdate As New ACComponent

                            acUpdate = acComponent
                            acUpdate.UpdateComponent(acUpdate.ComponentID, acUpdate)
                        End If
                    End If
                Next
            ' Items with TrackBy 2 on the first propeller get the same increments and are saved
            ' one by one.
            Case 2 'calendar
                For i As Integer = 0 To Prop1DetailListView.Items.Count - 1
                    acComponent = Prop1DetailListView.Items(i).Tag
                    If acComponent.TrackBy = 2 Then
                        If (acComponent.ItemType = _ItemType.Component) Then
                            LastAccumUsage = Util.NullSafeDouble(acComponent.AccumUsage, 0)
                            dInc = dAdd + LastAccumUsage

                            acComponent.AccumUsage = dInc.ToString

                            lastSinceNewHours = Util.NullSafeDouble(acComponent.SinceNewHours, 0)
                            dInc = dAdd + lastSinceNewHours
                            acComponent.SinceNewHours = dInc.ToString

                            If (acComponent.CompliedViaOH = True) Then
                                lastSinceOHHours = Util.NullSafeDouble(acComponent.SinceOHHours, 0)
                                dInc = lastSinceOHHours + dAdd
                                acComponent.SinceOHHours = dInc.ToString
                            End If

                            Dim acUpdate As New ACComponent

                            acUpdate = acComponent
                            acUpdate.UpdateComponent(acUpdate.ComponentID, acUpdate)
                        Else
                            acComponent.AccumUsage = 0.0

                            lastSinceNewHours = Util.NullSafeDouble(acComponent.SinceNewHours, 0)
                            lastSinceNewHours = lastSinceNewHours + dAdd
                            acComponent.SinceNewHours = lastSinceNewHours.ToString

                            Dim acUpdate As New ACComponent

                            acUpdate = acComponent
                            acUpdate.UpdateComponent(acUpdate.ComponentID, acUpdate)
                        End If
                    End If
                Next
            ' A value of 4 leaves every propeller item unchanged but still reaches the reload
            ' below.
            Case 4 'By Csv ... Don't update
            Case Else
                MsgBox("Prop1AddIn() encounted invalid nTrackBy: " & nTrackBy, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Warning")
                Exit Sub
        End Select
        ' The first propeller's list is reloaded only after the Select ends normally; the warning
        ' branch exits first.
        RefreshProp1DetailListView(0)
    End Sub

End Class
