' Moves usage entered through the AddHours and AddCycles dialogs onto an aircraft's engine and
' propeller totals, and then onto the tracked components listed under a unit. Each click handler
' fills a modal dialog from the current text boxes. On OK it writes the dialog's totals back into
' the boxes, copies the displayed value into the shared m_SelectedAircraft, and saves it through
' UpdateAircraft; only then does it pass the increment and a track mode to an AddIn routine. The
' AddIn routines shown here walk the ACComponent objects stored in the Tag of each row of a detail
' list view, add the increment to rows whose TrackBy equals the mode, save each row through
' UpdateComponent, and refresh the list view. Modes 0, 1 and 2 are handled, mode 4 changes
' nothing, and any other value shows a warning and stops before the refresh.
Partial Public Class ZalvoNia
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hour meter, total cycles and total hours boxes for engines 2 to 4. The handlers below read
    ''' them through NullSafeDouble to fill the dialogs, and overwrite them with the formatted
    ''' dialog results.
    ''' </summary>
    Friend WithEvents edEng2HourMeter As System.Windows.Forms.TextBox
    Friend WithEvents edEng2TotalCycles As System.Windows.Forms.TextBox
    Friend WithEvents edEng2TotalHours As System.Windows.Forms.TextBox
    Friend WithEvents edEng3HourMeter As System.Windows.Forms.TextBox
    Friend WithEvents edEng3TotalCycles As System.Windows.Forms.TextBox
    Friend WithEvents edEng3TotalHours As System.Windows.Forms.TextBox
    Friend WithEvents edEng4HourMeter As System.Windows.Forms.TextBox
    Friend WithEvents edEng4TotalCycles As System.Windows.Forms.TextBox
    Friend WithEvents edEng4TotalHours As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Matching boxes for propellers 1 and 2. As the handlers show, the hour meter boxes are
    ''' written with two decimals and the totals with one.
    ''' </summary>
    Friend WithEvents edProp1HourMeter As System.Windows.Forms.TextBox
    Friend WithEvents edProp1TotalCycles As System.Windows.Forms.TextBox
    Friend WithEvents edProp1TotalHours As System.Windows.Forms.TextBox
    Friend WithEvents edProp2HourMeter As System.Windows.Forms.TextBox
    Friend WithEvents edProp2TotalCycles As System.Windows.Forms.TextBox
    Friend WithEvents edProp2TotalHours As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Adds dAdd to every row of Prop2DetailListView whose component has a TrackBy equal to
    ''' nTrackBy, and saves each changed row. The three tracked branches run the same arithmetic and
    ''' differ only in which TrackBy they match. So a cycles call with dAdd 3 skips an hours-tracked
    ''' row and adds 3 to a cycles-tracked one. Every row's Tag is assigned to oACComponent with no
    ''' check, so each row is expected to carry an ACComponent.
    ''' </summary>
    Private Sub Prop2AddIn(ByVal dAdd As Double, ByVal nTrackBy As Integer)
        Dim oACComponent As New ACComponent
        Dim dAccumUsage As Double = 0
        Dim dSinceNewHours As Double = 0
        Dim dSinceOHHours As Double = 0
        ' dTotal is reused as scratch for each sum in turn. Each field is therefore read, added to
        ' and written back before the next sum is computed.
        Dim dTotal As Double = 0

        ' nTrackBy picks the branch. Modes 0, 1 and 2 update matching rows, mode 4 updates nothing
        ' but still reaches the refresh, and any other value returns early.
        Select Case nTrackBy
            Case 0 'hours
                For i = 0 To Prop2DetailListView.Items.Count - 1
                    ' The Tag holds the component object behind the row. The fields below are
                    ' changed on that object, which is then saved and shown again by the refresh
                    ' at the end.
                    oACComponent = Prop2DetailListView.Items(i).Tag
                    If oACComponent.TrackBy = 0 Then 'hours
                        ' Component rows and part rows are advanced differently: a component moves
                        ' up to three counters, while a part moves only SinceNewHours.
                        If oACComponent.ItemType = _ItemType.Component Then
                            ' Worked example: an AccumUsage of 12.5 with dAdd 2 gives 14.5. The
                            ' property is assigned the result of ToString, so it holds the sum as
                            ' text.
                            dAccumUsage = NullSafeDouble(oACComponent.AccumUsage, 0)
                            dTotal = dAdd + dAccumUsage
                            oACComponent.AccumUsage = dTotal.ToString

                            dSinceNewHours = NullSafeDouble(oACComponent.SinceNewHours, 0)
                            dTotal = dAdd + dSinceNewHours
                            oACComponent.SinceNewHours = dTotal.ToString

                            ' The since-overhaul counter advances only when CompliedViaOH is True.
                            ' Otherwise it keeps its old value while AccumUsage and SinceNewHours
                            ' grow.
                            If oACComponent.CompliedViaOH = True Then
                                dSinceOHHours = NullSafeDouble(oACComponent.SinceOHHours, 0)
                                dTotal = dSinceOHHours + dAdd
                                oACComponent.SinceOHHours = dTotal.ToString
                            End If

                            ' oUpdateComponent is assigned oACComponent before it is used.
                            ' UpdateComponent is therefore called with that component's ID and
                            ' with the totals just written to it.
                            Dim oUpdateComponent As New ACComponent
                            oUpdateComponent = oACComponent
                            oUpdateComponent.UpdateComponent(oUpdateComponent.ComponentID, oUpdateComponent)
                        Else  'part
                            ' A part has its accumulated usage set to 0 rather than increased, and
                            ' gets no since-overhaul update. Example: SinceNewHours 40 with dAdd
                            ' 1.5 becomes 41.5, while AccumUsage becomes 0.
                            oACComponent.AccumUsage = 0
                            dTotal = NullSafeDouble(oACComponent.SinceNewHours, 0)
                            dTotal += dAdd
                            oACComponent.SinceNewHours = dTotal.ToString

                            Dim oUpdateComponent As New ACComponent
                            oUpdateComponent = oACComponent
                            oUpdateComponent.UpdateComponent(oUpdateComponent.ComponentID, oUpdateComponent)
                        End If
                    End If
                Next
            ' Performs the same steps as the hours branch on rows tracked by cycles. The increment
            ' still goes into SinceNewHours and SinceOHHours, despite those names.
            Case 1 'cycles
                For i = 0 To Prop2DetailListView.Items.Count - 1
                    oACComponent = Prop2DetailListView.Items(i).Tag
                    If oACComponent.TrackBy = 1 Then 'cycles
                        If oACComponent.ItemType = _ItemType.Component Then
                            dAccumUsage = NullSafeDouble(oACComponent.AccumUsage, 0)
                            dTotal = dAdd + dAccumUsage
                            oACComponent.AccumUsage = dTotal.ToString

                            dSinceNewHours = NullSafeDouble(oACComponent.SinceNewHours, 0)
                            dTotal = dAdd + dSinceNewHours
                            oACComponent.SinceNewHours = dTotal.ToString

                            If oACComponent.CompliedViaOH = True Then
                                dSinceOHHours = NullSafeDouble(oACComponent.SinceOHHours, 0)
                                dTotal = dSinceOHHours + dAdd
                                oACComponent.SinceOHHours = dTotal.ToString
                            End If

                            Dim oUpdateComponent As New ACComponent
                            oUpdateComponent = oACComponent
                            oUpdateComponent.UpdateComponent(oUpdateComponent.ComponentID, oUpdateComponent)
                        Else  'part
                            oACComponent.AccumUsage = 0
                            dTotal = NullSafeDouble(oACComponent.SinceNewHours, 0)
                            dTotal += dAdd
                            oACComponent.SinceNewHours = dTotal.ToString

                            Dim oUpdateComponent As New ACComponent
                            oUpdateComponent = oACComponent
                            oUpdateComponent.UpdateComponent(oUpdateComponent.ComponentID, oUpdateComponent)
                        End If
                    End If
                Next
            ' The calendar branch repeats the same steps for rows whose TrackBy is 2, including
            ' the same part handling.
            Case 2 'calendar
                For i = 0 To Prop2DetailListView.Items.Count - 1
                    oACComponent = Prop2DetailListView.Items(i).Tag
                    If oACComponent.TrackBy = 2 Then 'calendar
                        If oACComponent.ItemType = _ItemType.Component Then
                            dAccumUsage = NullSafeDouble(oACComponent.AccumUsage, 0)
                            dTotal = dAdd + dAccumUsage
                            oACComponent.AccumUsage = dTotal.ToString

                            dSinceNewHours = NullSafeDouble(oACComponent.SinceNewHours, 0)
                            dTotal = dAdd + dSinceNewHours
                            oACComponent.SinceNewHours = dTotal.ToString

                            If oACComponent.CompliedViaOH = True Then
                                dSinceOHHours = NullSafeDouble(oACComponent.SinceOHHours, 0)
                                dTotal = dSinceOHHours + dAdd
                                oACComponent.SinceOHHours = dTotal.ToString
                            End If

                            Dim oUpdateComponent As New ACComponent
                            oUpdateComponent = oACComponent
                            oUpdateComponent.UpdateComponent(oUpdateComponent.ComponentID, oUpdateComponent)
                        Else  'part
                            oACComponent.AccumUsage = 0
                            dTotal = NullSafeDouble(oACComponent.SinceNewHours, 0)
                            dTotal += dAdd
                            oACComponent.SinceNewHours = dTotal.ToString

                            Dim oUpdateComponent As New ACComponent
                            oUpdateComponent = oACComponent
                            oUpdateComponent.UpdateComponent(oUpdateComponent.ComponentID, oUpdateComponent)
                        End If
                    End If
                Next
            ' Mode 4 matches no branch that touches rows, so nothing is saved, but control falls
            ' through to the refresh.
            Case 4 'none, not applicable
            Case Else
                ' Example: nTrackBy 3 lands here. The warning names the value, and the Return
                ' skips the refresh, so the list view stays as it was.
                MsgBox("Prop2AddIn() encounted invalid nTrackBy: " & nTrackBy, MsgBoxStyle.Exclamation, "Warning")
                Return
        End Select

        ' Reached only after a handled mode, once every matching row has been saved.
        RefreshProp2DetailListView(0)
    End Sub

    ''' <summary>
    ''' Performs the same update as Prop2AddIn over the rows of Prop3DetailListView and ends with
    ''' RefreshProp3DetailListView. The counting rules are written out again in each AddIn routine,
    ''' so a change to them has to be made in every copy to keep the routines in step.
    ''' </summary>
    Private Sub Prop3AddIn(ByVal dAdd As Double, ByVal nTrackBy As Integer)
        Dim oACComponent As New ACComponent
        Dim dAccumUsage As Double = 0
        Dim dSinceNewHours As Double = 0
        Dim dSinceOHHours As Double = 0
        Dim dTotal As Double = 0

        Select Case nTrackBy
            Case 0 'hours
                For i = 0 To Prop3DetailListView.Items.Count - 1
                    oACComponent = Prop3DetailListView.Items(i).Tag
                    If oACComponent.TrackBy = 0 Then 'hours
                        If oACComponent.ItemType = _ItemType.Component Then
                            dAccumUsage = NullSafeDouble(oACComponent.AccumUsage, 0)
                            dTotal = dAdd + dAccumUsage
                            oACComponent.AccumUsage = dTotal.ToString

                            dSinceNewHours = NullSafeDouble(oACComponent.SinceNewHours, 0)
                            dTotal = dAdd + dSinceNewHours
                            oACComponent.SinceNewHours = dTotal.ToString

                            ' Example: SinceOHHours 100 and dAdd 2.5 with CompliedViaOH True gives
                            ' 102.5; with CompliedViaOH False the value stays 100.
                            If oACComponent.CompliedViaOH = True Then
                                dSinceOHHours = NullSafeDouble(oACComponent.SinceOHHours, 0)
                                dTotal = dSinceOHHours + dAdd
                                oACComponent.SinceOHHours = dTotal.ToString
                            End If

                            Dim oUpdateComponent As New ACComponent
                            oUpdateComponent = oACComponent
                            oUpdateComponent.UpdateComponent(oUpdateComponent.ComponentID, oUpdateComponent)
                        Else  'part
                            ' Whatever dAdd is, a part's accumulated figure is set to 0 on each
                            ' call; only its since-new counter carries the increment.
                            oACComponent.AccumUsage = 0
                            dTotal = NullSafeDouble(oACComponent.SinceNewHours, 0)
                            dTotal += dAdd
                            oACComponent.SinceNewHours = dTotal.ToString

                            Dim oUpdateComponent As New ACComponent
                            oUpdateComponent = oACComponent
                            oUpdateComponent.UpdateComponent(oUpdateComponent.ComponentID, oUpdateComponent)
                        End If
                    End If
                Next
            ' Cycle-tracked rows in Prop3DetailListView get the same three-counter update for
            ' components or one-counter update for parts.
            Case 1 'cycles
                For i = 0 To Prop3DetailListView.Items.Count - 1
                    oACComponent = Prop3DetailListView.Items(i).Tag
                    If oACComponent.TrackBy = 1 Then 'cycles
                        If oACComponent.ItemType = _ItemType.Component Then
                            dAccumUsage = NullSafeDouble(oACComponent.AccumUsage, 0)
                            dTotal = dAdd + dAccumUsage
                            oACComponent.AccumUsage = dTotal.ToString

                            dSinceNewHours = NullSafeDouble(oACComponent.SinceNewHours, 0)
                            dTotal = dAdd + dSinceNewHours
                            oACComponent.SinceNewHours = dTotal.ToString

                            If oACComponent.CompliedViaOH = True Then
                                dSinceOHHours = NullSafeDouble(oACComponent.SinceOHHours, 0)
                                dTotal = dSinceOHHours + dAdd
                                oACComponent.SinceOHHours = dTotal.ToString
                            End If

                            Dim oUpdateComponent As New ACComponent
                            oUpdateComponent = oACComponent
                            oUpdateComponent.UpdateComponent(oUpdateComponent.ComponentID, oUpdateComponent)
                        Else  'part
                            oACComponent.AccumUsage = 0
                            dTotal = NullSafeDouble(oACComponent.SinceNewHours, 0)
                            dTotal += dAdd
                            oACComponent.SinceNewHours = dTotal.ToString

                            Dim oUpdateComponent As New ACComponent
                            oUpdateComponent = oACComponent
                            oUpdateComponent.UpdateComponent(oUpdateComponent.ComponentID, oUpdateComponent)
                        End If
                    End If
                Next
            ' Calendar-tracked rows get the identical treatment; dAdd is added as a plain number,
            ' whatever unit the caller meant.
            Case 2 'calendar
                For i = 0 To Prop3DetailListView.Items.Count - 1
                    oACComponent = Prop3DetailListView.Items(i).Tag
                    If oACComponent.TrackBy = 2 Then 'calendar
                        If oACComponent.ItemType = _ItemType.Component Then
                            dAccumUsage = NullSafeDouble(oACComponent.AccumUsage, 0)
                            dTotal = dAdd + dAccumUsage
                            oACComponent.AccumUsage = dTotal.ToString

                            dSinceNewHours = NullSafeDouble(oACComponent.SinceNewHours, 0)
                            dTotal = dAdd + dSinceNewHours
                            oACComponent.SinceNewHours = dTotal.ToString

                            If oACComponent.CompliedViaOH = True Then
                                dSinceOHHours = NullSafeDouble(oACComponent.SinceOHHours, 0)
                                dTotal = dSinceOHHours + dAdd
                                oACComponent.SinceOHHours = dTotal.ToString
                            End If

                            Dim oUpdateComponent As New ACComponent
                            oUpdateComponent = oACComponent
                            oUpdateComponent.UpdateComponent(oUpdateComponent.ComponentID, oUpdateComponent)
                        Else  'part
                            oACComponent.AccumUsage = 0
                            dTotal = NullSafeDouble(oACComponent.SinceNewHours, 0)
                            dTotal += dAdd
                            oACComponent.SinceNewHours = dTotal.ToString

                            Dim oUpdateComponent As New ACComponent
                            oUpdateComponent = oACComponent
                            oUpdateComponent.UpdateComponent(oUpdateComponent.ComponentID, oUpdateComponent)
                        End If
                    End If
                Next
            ' This mode is accepted but does no work; the refresh below still runs.
            Case 4 'none, not applicable
            Case Else
                ' Any mode other than 0, 1, 2 or 4, such as 3 or -1, shows this warning and
                ' returns before the list view is refreshed.
                MsgBox("Prop3AddIn() encounted invalid nTrackBy: " & nTrackBy, MsgBoxStyle.Exclamation, "Warning")
                Return
        End Select

        ' Redraws the list from the saved components, so the new counters appear only after every
        ' matching row is done.
        RefreshProp3DetailListView(0)
    End Sub

    ''' <summary>
    ''' Counterpart of the routines above for Prop4DetailListView, with the same branch rules and
    ''' the same early return on an unknown mode.
    ''' </summary>
    Private Sub Prop4AddIn(ByVal dAdd As Double, ByVal nTrackBy As Integer)
        Dim oACComponent As New ACComponent
        Dim dAccumUsage As Double = 0
        Dim dSinceNewHours As Double = 0
        Dim dSinceOHHours As Double = 0
        Dim dTotal As Double = 0

        Select Case nTrackBy
            Case 0 'hours
                For i = 0 To Prop4DetailListView.Items.Count - 1
                    oACComponent = Prop4DetailListView.Items(i).Tag
                    If oACComponent.TrackBy = 0 Then 'hours
                        If oACComponent.ItemType = _ItemType.Component Then
                            ' Example: AccumUsage 0, SinceNewHours 500 and dAdd 0.5 end as 0.5 and
                            ' 500.5. A negative dAdd lowers both counters by the same amount.
                            dAccumUsage = NullSafeDouble(oACComponent.AccumUsage, 0)
                            dTotal = dAdd + dAccumUsage
                            oACComponent.AccumUsage = dTotal.ToString

                            dSinceNewHours = NullSafeDouble(oACComponent.SinceNewHours, 0)
                            dTotal = dAdd + dSinceNewHours
                            oACComponent.SinceNewHours = dTotal.ToString

                            If oACComponent.CompliedViaOH = True Then
                                dSinceOHHours = NullSafeDouble(oACComponent.SinceOHHours, 0)
                                dTotal = dSinceOHHours + dAdd
                                oACComponent.SinceOHHours = dTotal.ToString
                            End If

                            ' Each component row is saved as soon as its counters change, one
                            ' UpdateComponent call per matching row.
                            Dim oUpdateComponent As New ACComponent
                            oUpdateComponent = oACComponent
                            oUpdateComponent.UpdateComponent(oUpdateComponent.ComponentID, oUpdateComponent)
                        Else  'part
                            ' For parts, only the since-new counter grows; since-overhaul is left
                            ' as stored.
                            oACComponent.AccumUsage = 0
                            dTotal = NullSafeDouble(oACComponent.SinceNewHours, 0)
                            dTotal += dAdd
                            oACComponent.SinceNewHours = dTotal.ToString

                            Dim oUpdateComponent As New ACComponent
                            oUpdateComponent = oACComponent
                            oUpdateComponent.UpdateComponent(oUpdateComponent.ComponentID, oUpdateComponent)
                        End If
                    End If
                Next
            ' Cycle-tracked rows of Prop4DetailListView; rows tracked by hours or calendar are
            ' passed over.
            Case 1 'cycles
                For i = 0 To Prop4DetailListView.Items.Count - 1
                    oACComponent = Prop4DetailListView.Items(i).Tag
                    If oACComponent.TrackBy = 1 Then 'cycles
                        If oACComponent.ItemType = _ItemType.Component Then
                            dAccumUsage = NullSafeDouble(oACComponent.AccumUsage, 0)
                            dTotal = dAdd + dAccumUsage
                            oACComponent.AccumUsage = dTotal.ToString

                            dSinceNewHours = NullSafeDouble(oACComponent.SinceNewHours, 0)
                            dTotal = dAdd + dSinceNewHours
                            oACComponent.SinceNewHours = dTotal.ToString

                            If oACComponent.CompliedViaOH = True Then
                                dSinceOHHours = NullSafeDouble(oACComponent.SinceOHHours, 0)
                                dTotal = dSinceOHHours + dAdd
                                oACComponent.SinceOHHours = dTotal.ToString
                            End If

                            Dim oUpdateComponent As New ACComponent
                            oUpdateComponent = oACComponent
                            oUpdateComponent.UpdateComponent(oUpdateComponent.ComponentID, oUpdateComponent)
                        Else  'part
                            oACComponent.AccumUsage = 0
                            dTotal = NullSafeDouble(oACComponent.SinceNewHours, 0)
                            dTotal += dAdd
                            oACComponent.SinceNewHours = dTotal.ToString

                            Dim oUpdateComponent As New ACComponent
                            oUpdateComponent = oACComponent
                            oUpdateComponent.UpdateComponent(oUpdateComponent.ComponentID, oUpdateComponent)
                        End If
                    End If
                Next
            ' Calendar-tracked rows of Prop4DetailListView, handled exactly as in the two branches
            ' above.
            Case 2 'calendar
                For i = 0 To Prop4DetailListView.Items.Count - 1
                    oACComponent = Prop4DetailListView.Items(i).Tag
                    If oACComponent.TrackBy = 2 Then 'calendar
                        If oACComponent.ItemType = _ItemType.Component Then
                            dAccumUsage = NullSafeDouble(oACComponent.AccumUsage, 0)
                            dTotal = dAdd + dAccumUsage
                            oACComponent.AccumUsage = dTotal.ToString

                            dSinceNewHours = NullSafeDouble(oACComponent.SinceNewHours, 0)
                            dTotal = dAdd + dSinceNewHours
                            oACComponent.SinceNewHours = dTotal.ToString

                            If oACComponent.CompliedViaOH = True Then
                                dSinceOHHours = NullSafeDouble(oACComponent.SinceOHHours, 0)
                                dTotal = dSinceOHHours + dAdd
                                oACComponent.SinceOHHours = dTotal.ToString
                            End If

                            Dim oUpdateComponent As New ACComponent
                            oUpdateComponent = oACComponent
                            oUpdateComponent.UpdateComponent(oUpdateComponent.ComponentID, oUpdateComponent)
                        Else  'part
                            oACComponent.AccumUsage = 0
                            dTotal = NullSafeDouble(oACComponent.SinceNewHours, 0)
                            dTotal += dAdd
                            oACComponent.SinceNewHours = dTotal.ToString

                            Dim oUpdateComponent As New ACComponent
                            oUpdateComponent = oACComponent
                            oUpdateComponent.UpdateComponent(oUpdateComponent.ComponentID, oUpdateComponent)
                        End If
                    End If
                Next
            ' No rows are selected for this mode, but RefreshProp4DetailListView is still called.
            Case 4 'none, not applicable
            Case Else
                MsgBox("Prop4AddIn() encounted invalid nTrackBy: " & nTrackBy, MsgBoxStyle.Exclamation, "Warning")
                Return
        End Select

        ' Skipped only when the Case Else branch has returned.
        RefreshProp4DetailListView(0)
    End Sub

    ''' <summary>
    ''' Applies the same per-mode increments to the rows of APUDetailListView, then calls
    ''' RefreshAPUDetailListView. Here too, rows whose TrackBy differs from nTrackBy are left
    ''' unchanged and unsaved.
    ''' </summary>
    Private Sub APUAddIn(ByVal dAdd As Double, ByVal nTrackBy As Integer)
        Dim oACComponent As New ACComponent
        Dim dAccumUsage As Double = 0
        Dim dSinceNewHours As Double = 0
        Dim dSinceOHHours As Double = 0
        Dim dTotal As Double = 0

        Select Case nTrackBy
            Case 0 'hours
                For i = 0 To APUDetailListView.Items.Count - 1
                    oACComponent = APUDetailListView.Items(i).Tag
                    If oACComponent.TrackBy = 0 Then 'hours
                        If oACComponent.ItemType = _ItemType.Component Then
                            dAccumUsage = NullSafeDouble(oACComponent.AccumUsage, 0)
                            dTotal = dAdd + dAccumUsage
                            oACComponent.AccumUsage = dTotal.ToString

                            dSinceNewHours = NullSafeDouble(oACComponent.SinceNewHours, 0)
                            dTotal = dAdd + dSinceNewHours
                            oACComponent.SinceNewHours = dTotal.ToString

                            ' The overhaul flag on each component decides on its own whether
                            ' SinceOHHours moves, so rows in one list can end up with different
                            ' since-overhaul totals.
                            If oACComponent.CompliedViaOH = True Then
                                dSinceOHHours = NullSafeDouble(oACComponent.SinceOHHours, 0)
                                dTotal = dSinceOHHours + dAdd
                                oACComponent.SinceOHHours = dTotal.ToString
                            End If

                            Dim oUpdateComponent As New ACComponent
                            oUpdateComponent = oACComponent
                            oUpdateComponent.UpdateComponent(oUpdateComponent.ComponentID, oUpdateComponent)
                        Else  'part
                            ' APU parts follow the same rule as the other lists: accumulated usage
                            ' is set to 0, and SinceNewHours goes up by dAdd.
                            oACComponent.AccumUsage = 0
                            dTotal = NullSafeDouble(oACComponent.SinceNewHours, 0)
                            dTotal += dAdd
                            oACComponent.SinceNewHours = dTotal.ToString

                            Dim oUpdateComponent As New ACComponent
                            oUpdateComponent = oACComponent
                            oUpdateComponent.UpdateComponent(oUpdateComponent.ComponentID, oUpdateComponent)
                        End If
                    End If
                Next
            ' Cycle-tracked APU rows; the loop visits every row and filters each one by TrackBy.
            Case 1 'cycles
                For i = 0 To APUDetailListView.Items.Count - 1
                    oACComponent = APUDetailListView.Items(i).Tag
                    If oACComponent.TrackBy = 1 Then 'cycles
                        If oACComponent.ItemType = _ItemType.Component Then
                            dAccumUsage = NullSafeDouble(oACComponent.AccumUsage, 0)
                            dTotal = dAdd + dAccumUsage
                            oACComponent.AccumUsage = dTotal.ToString

                            dSinceNewHours = NullSafeDouble(oACComponent.SinceNewHours, 0)
                            dTotal = dAdd + dSinceNewHours
                            oACComponent.SinceNewHours = dTotal.ToString

                            If oACComponent.CompliedViaOH = True Then
                                dSinceOHHours = NullSafeDouble(oACComponent.SinceOHHours, 0)
                                dTotal = dSinceOHHours + dAdd
                                oACComponent.SinceOHHours = dTotal.ToString
                            End If

                            Dim oUpdateComponent As New ACComponent
                            oUpdateComponent = oACComponent
                            oUpdateComponent.UpdateComponent(oUpdateComponent.ComponentID, oUpdateComponent)
                        Else  'part
                            oACComponent.AccumUsage = 0
                            dTotal = NullSafeDouble(oACComponent.SinceNewHours, 0)
                            dTotal += dAdd
                            oACComponent.SinceNewHours = dTotal.ToString

                            Dim oUpdateComponent As New ACComponent
                            oUpdateComponent = oACComponent
                            oUpdateComponent.UpdateComponent(oUpdateComponent.ComponentID, oUpdateComponent)
                        End If
                    End If
                Next
            ' Calendar-tracked APU rows, with the same component and part split.
            Case 2 'calendar
                For i = 0 To APUDetailListView.Items.Count - 1
                    oACComponent = APUDetailListView.Items(i).Tag
                    If oACComponent.TrackBy = 2 Then 'calendar
                        If oACComponent.ItemType = _ItemType.Component Then
                            dAccumUsage = NullSafeDouble(oACComponent.AccumUsage, 0)
                            dTotal = dAdd + dAccumUsage
                            oACComponent.AccumUsage = dTotal.ToString

                            dSinceNewHours = NullSafeDouble(oACComponent.SinceNewHours, 0)
                            dTotal = dAdd + dSinceNewHours
                            oACComponent.SinceNewHours = dTotal.ToString

                            If oACComponent.CompliedViaOH = True Then
                                dSinceOHHours = NullSafeDouble(oACComponent.SinceOHHours, 0)
                                dTotal = dSinceOHHours + dAdd
                                oACComponent.SinceOHHours = dTotal.ToString
                            End If

                            Dim oUpdateComponent As New ACComponent
                            oUpdateComponent = oACComponent
                            oUpdateComponent.UpdateComponent(oUpdateComponent.ComponentID, oUpdateComponent)
                        Else  'part
                            oACComponent.AccumUsage = 0
                            dTotal = NullSafeDouble(oACComponent.SinceNewHours, 0)
                            dTotal += dAdd
                            oACComponent.SinceNewHours = dTotal.ToString

                            Dim oUpdateComponent As New ACComponent
                            oUpdateComponent = oACComponent
                            oUpdateComponent.UpdateComponent(oUpdateComponent.ComponentID, oUpdateComponent)
                        End If
                    End If
                Next
            Case 4 'none, not applicable
            Case Else
                ' Shows the rejected mode in the message, then leaves without saving or
                ' refreshing.
                MsgBox("APUAddIn() encounted invalid nTrackBy: " & nTrackBy, MsgBoxStyle.Exclamation, "Warning")
                Return
        End Select

        ' Runs for modes 0, 1, 2 and 4.
        RefreshAPUDetailListView(0)
    End Sub

    ''' <summary>
    ''' Opens AddCycles filled with engine 1's displayed total. Only an OK result changes anything;
    ''' a cancelled dialog leaves the boxes, the aircraft and the components as they were.
    ''' </summary>
    Private Sub btnEng1AddCycles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEng1AddCycles.Click
        Dim frm As New AddCycles
        ' The box text goes through NullSafeDouble, with 0 as its second argument, before it is
        ' handed to the dialog.
        frm.TotalCycles = NullSafeDouble(edEng1TotalCycles.Text, 0)

        Dim result As DialogResult = frm.ShowDialog(Me)
        If (result = Windows.Forms.DialogResult.OK) Then
            ' m_bIgnoreTextChange is False while the box is rewritten and the aircraft field is
            ' set. It is set True once both are done.
            m_bIgnoreTextChange = False
            ' N1 formatting rounds to one decimal and adds group separators; under an English
            ' culture, 1234.56 shows as 1,234.6.
            edEng1TotalCycles.Text = String.Format("{0:N1}", frm.TotalCycles)
            ' The aircraft field is read back from the formatted text rather than from
            ' frm.TotalCycles, so it holds the rounded display value.
            m_SelectedAircraft.Eng1Cycles = NullSafeDouble(edEng1TotalCycles.Text, 0)
            m_bIgnoreTextChange = True

            'Update Aircraft table
            Dim oAircraft As New Aircraft
            ' The aircraft record is saved before any component row changes, so the unit total is
            ' stored first.
            oAircraft.UpdateAircraft(m_SelectedAircraft.AircraftID, m_SelectedAircraft, False)

            ' Only the dialog's increment, AddTotalCycles, is passed on, with mode 1, so only
            ' cycle-tracked rows advance.
            Eng1AddIn(frm.AddTotalCycles, 1)
        End If
    End Sub

    ''' <summary>
    ''' Opens AddHours with engine 2's total hours and hour meter. On OK it writes both back, saves
    ''' the aircraft, and passes the hours gained to Eng2AddIn with mode 0.
    ''' </summary>
    Private Sub btnEng2AddHours_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEng2AddHours.Click
        Dim frm As New AddHours
        frm.TotalHours = NullSafeDouble(edEng2TotalHours.Text, 0)
        frm.HourMeter = NullSafeDouble(edEng2HourMeter.Text, 0)

        Dim result As DialogResult = frm.ShowDialog(Me)
        If (result = Windows.Forms.DialogResult.OK) Then
            m_bIgnoreTextChange = False
            edEng2TotalHours.Text = String.Format("{0:N1}", frm.TotalHours)
            ' The hour meter keeps two decimals with no grouping, so 1236 shows as 1236.00, while
            ' the total uses N1.
            edEng2HourMeter.Text = String.Format("{0:0.00}", frm.HourMeter)
            m_SelectedAircraft.Eng2Hours = NullSafeDouble(edEng2TotalHours.Text, 0)
            m_bIgnoreTextChange = True

            Dim dAddHours As Double = 0
            ' The increment comes from one of two entries in the dialog: the hours typed directly
            ' when AddHoursChecked is set, or else the meter difference.
            If (frm.AddHoursChecked) Then
                dAddHours = frm.AddTotalHours
            Else
                ' Example: an m_dOriginalHourMeter of 1234.50 and an AddHourMeter of 1236.00 give
                ' 1.5 hours to add. A meter reading below the original gives a negative increment,
                ' which the AddIn step then subtracts from the counters.
                dAddHours = frm.AddHourMeter - frm.m_dOriginalHourMeter
            End If

            'Update Aircraft table
            Dim oAircraft As New Aircraft
            oAircraft.UpdateAircraft(m_SelectedAircraft.AircraftID, m_SelectedAircraft, False)

            ' Mode 0 limits the increment to hours-tracked component rows.
            Eng2AddIn(dAddHours, 0)
        End If
    End Sub

    ''' <summary>
    ''' Cycle entry for engine 2. It fills the dialog, writes back, saves and passes on the
    ''' increment in the same order as the engine 1 handler.
    ''' </summary>
    Private Sub btnEng2AddCycles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEng2AddCycles.Click
        Dim frm As New AddCycles
        frm.TotalCycles = NullSafeDouble(edEng2TotalCycles.Text, 0)

        Dim result As DialogResult = frm.ShowDialog(Me)
        If (result = Windows.Forms.DialogResult.OK) Then
            m_bIgnoreTextChange = False
            edEng2TotalCycles.Text = String.Format("{0:N1}", frm.TotalCycles)
            ' Eng2Cycles takes the rounded one-decimal value shown in the box.
            m_SelectedAircraft.Eng2Cycles = NullSafeDouble(edEng2TotalCycles.Text, 0)
            m_bIgnoreTextChange = True

            'Update Aircraft table
            Dim oAircraft As New Aircraft
            oAircraft.UpdateAircraft(m_SelectedAircraft.AircraftID, m_SelectedAircraft, False)

            ' The increment, not the new total, is what the component rows receive.
            Eng2AddIn(frm.AddTotalCycles, 1)
        End If
    End Sub

    ''' <summary>
    ''' Hours entry for engine 3. The boxes and m_SelectedAircraft are set first, the increment is
    ''' then worked out from the dialog, the aircraft is saved, and only after that does Eng3AddIn
    ''' run.
    ''' </summary>
    Private Sub btnEng3AddHours_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEng3AddHours.Click
        Dim frm As New AddHours
        frm.TotalHours = NullSafeDouble(edEng3TotalHours.Text, 0)
        frm.HourMeter = NullSafeDouble(edEng3HourMeter.Text, 0)

        Dim result As DialogResult = frm.ShowDialog(Me)
        If (result = Windows.Forms.DialogResult.OK) Then
            m_bIgnoreTextChange = False
            edEng3TotalHours.Text = String.Format("{0:N1}", frm.TotalHours)
            ' The hour meter is written with two decimals, the same format the engine 2 handler
            ' uses.
            edEng3HourMeter.Text = String.Format("{0:0.00}", frm.HourMeter)
            m_SelectedAircraft.Eng3Hours = NullSafeDouble(edEng3TotalHours.Text, 0)
            m_bIgnoreTextChange = True

            Dim dAddHours As Double = 0
            If (frm.AddHoursChecked) Then
                dAddHours = frm.AddTotalHours
            Else
                ' Meter mode takes the difference between the entered reading and the reading the
                ' dialog started from; for example, 50.00 minus 48.75 gives 1.25.
                dAddHours = frm.AddHourMeter - frm.m_dOriginalHourMeter
            End If

            'Update Aircraft table
            Dim oAircraft As New Aircraft
            ' The record is saved under the selected aircraft's AircraftID, using the object that
            ' was just updated.
            oAircraft.UpdateAircraft(m_SelectedAircraft.AircraftID, m_SelectedAircraft, False)

            Eng3AddIn(dAddHours, 0)
        End If
    End Sub

    ''' <summary>
    ''' Cycle entry for engine 3; a cancelled dialog leaves everything unchanged.
    ''' </summary>
    Private Sub btnEng3AddCycles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEng3AddCycles.Click
        Dim frm As New AddCycles
        frm.TotalCycles = NullSafeDouble(edEng3TotalCycles.Text, 0)

        Dim result As DialogResult = frm.ShowDialog(Me)
        If (result = Windows.Forms.DialogResult.OK) Then
            m_bIgnoreTextChange = False
            ' The displayed total is replaced by the dialog's new total, not added to it.
            edEng3TotalCycles.Text = String.Format("{0:N1}", frm.TotalCycles)
            m_SelectedAircraft.Eng3Cycles = NullSafeDouble(edEng3TotalCycles.Text, 0)
            m_bIgnoreTextChange = True

            'Update Aircraft table
            Dim oAircraft As New Aircraft
            oAircraft.UpdateAircraft(m_SelectedAircraft.AircraftID, m_SelectedAircraft, False)

            ' AddTotalCycles with mode 1 reaches only the cycle-tracked rows of engine 3.
            Eng3AddIn(frm.AddTotalCycles, 1)
        End If
    End Sub

    ''' <summary>
    ''' Hours entry for engine 4, following the same sequence as engines 2 and 3.
    ''' </summary>
    Private Sub btnEng4AddHours_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEng4AddHours.Click
        Dim frm As New AddHours
        frm.TotalHours = NullSafeDouble(edEng4TotalHours.Text, 0)
        frm.HourMeter = NullSafeDouble(edEng4HourMeter.Text, 0)

        Dim result As DialogResult = frm.ShowDialog(Me)
        If (result = Windows.Forms.DialogResult.OK) Then
            m_bIgnoreTextChange = False
            edEng4TotalHours.Text = String.Format("{0:N1}", frm.TotalHours)
            ' The total box is written first and the meter box second; Eng4Hours is then read back
            ' from the total box only.
            edEng4HourMeter.Text = String.Format("{0:0.00}", frm.HourMeter)
            m_SelectedAircraft.Eng4Hours = NullSafeDouble(edEng4TotalHours.Text, 0)
            m_bIgnoreTextChange = True

            Dim dAddHours As Double = 0
            If (frm.AddHoursChecked) Then
                dAddHours = frm.AddTotalHours
            Else
                ' When AddHoursChecked is false, the increment is based only on the meter and
                ' ignores AddTotalHours.
                dAddHours = frm.AddHourMeter - frm.m_dOriginalHourMeter
            End If

            'Update Aircraft table
            Dim oAircraft As New Aircraft
            oAircraft.UpdateAircraft(m_SelectedAircraft.AircraftID, m_SelectedAircraft, False)

            ' The hours gained go to Eng4AddIn with mode 0, once the aircraft has been saved.
            Eng4AddIn(dAddHours, 0)
        End If
    End Sub

    ''' <summary>
    ''' Cycle entry for engine 4; the dialog starts from the value parsed out of the engine 4 cycles
    ''' box.
    ''' </summary>
    Private Sub btnEng4AddCycles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEng4AddCycles.Click
        Dim frm As New AddCycles
        frm.TotalCycles = NullSafeDouble(edEng4TotalCycles.Text, 0)

        Dim result As DialogResult = frm.ShowDialog(Me)
        If (result = Windows.Forms.DialogResult.OK) Then
            m_bIgnoreTextChange = False
            edEng4TotalCycles.Text = String.Format("{0:N1}", frm.TotalCycles)
            m_SelectedAircraft.Eng4Cycles = NullSafeDouble(edEng4TotalCycles.Text, 0)
            m_bIgnoreTextChange = True

            'Update Aircraft table
            Dim oAircraft As New Aircraft
            oAircraft.UpdateAircraft(m_SelectedAircraft.AircraftID, m_SelectedAircraft, False)

            ' Only the cycles added in the dialog are passed on, under mode 1.
            Eng4AddIn(frm.AddTotalCycles, 1)
        End If
    End Sub

    ''' <summary>
    ''' Hours entry for propeller 1. It writes Prop1Hours on the aircraft and passes the increment
    ''' to Prop1AddIn with mode 0.
    ''' </summary>
    Private Sub btnProp1AddHours_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProp1AddHours.Click
        Dim frm As New AddHours
        frm.TotalHours = NullSafeDouble(edProp1TotalHours.Text, 0)
        frm.HourMeter = NullSafeDouble(edProp1HourMeter.Text, 0)

        Dim result As DialogResult = frm.ShowDialog(Me)
        If (result = Windows.Forms.DialogResult.OK) Then
            m_bIgnoreTextChange = False
            edProp1TotalHours.Text = String.Format("{0:N1}", frm.TotalHours)
            edProp1HourMeter.Text = String.Format("{0:0.00}", frm.HourMeter)
            ' Prop1Hours comes from the one-decimal text, so a dialog total of 812.46 is stored as
            ' 812.5.
            m_SelectedAircraft.Prop1Hours = NullSafeDouble(edProp1TotalHours.Text, 0)
            m_bIgnoreTextChange = True

            Dim dAddHours As Double = 0
            If (frm.AddHoursChecked) Then
                dAddHours = frm.AddTotalHours
            Else
                ' The meter difference can be fractional, because both readings keep their
                ' decimals.
                dAddHours = frm.AddHourMeter - frm.m_dOriginalHourMeter
            End If

            'Update Aircraft table
            Dim oAircraft As New Aircraft
            oAircraft.UpdateAircraft(m_SelectedAircraft.AircraftID, m_SelectedAircraft, False)

            ' The component update comes after the aircraft save, as in the engine handlers.
            Prop1AddIn(dAddHours, 0)
        End If
    End Sub

    ''' <summary>
    ''' Cycle entry for propeller 1, with the same order of writing back, saving and passing on.
    ''' </summary>
    Private Sub btnProp1AddCycles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProp1AddCycles.Click
        Dim frm As New AddCycles
        frm.TotalCycles = NullSafeDouble(edProp1TotalCycles.Text, 0)

        Dim result As DialogResult = frm.ShowDialog(Me)
        If (result = Windows.Forms.DialogResult.OK) Then
            m_bIgnoreTextChange = False
            edProp1TotalCycles.Text = String.Format("{0:N1}", frm.TotalCycles)
            m_SelectedAircraft.Prop1Cycles = NullSafeDouble(edProp1TotalCycles.Text, 0)
            m_bIgnoreTextChange = True

            'Update Aircraft table
            Dim oAircraft As New Aircraft
            oAircraft.UpdateAircraft(m_SelectedAircraft.AircraftID, m_SelectedAircraft, False)

            ' Mode 1 sends the cycles to cycle-tracked rows only.
            Prop1AddIn(frm.AddTotalCycles, 1)
        End If
    End Sub

    ''' <summary>
    ''' Hours entry for propeller 2. The increment ends up in Prop2AddIn above, which advances only
    ''' the hours-tracked rows of Prop2DetailListView.
    ''' </summary>
    Private Sub btnProp2AddHours_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProp2AddHours.Click
        Dim frm As New AddHours
        frm.TotalHours = NullSafeDouble(edProp2TotalHours.Text, 0)
        frm.HourMeter = NullSafeDouble(edProp2HourMeter.Text, 0)

        Dim result As DialogResult = frm.ShowDialog(Me)
        If (result = Windows.Forms.DialogResult.OK) Then
            m_bIgnoreTextChange = False
            edProp2TotalHours.Text = String.Format("{0:N1}", frm.TotalHours)
            edProp2HourMeter.Text = String.Format("{0:0.00}", frm.HourMeter)
            m_SelectedAircraft.Prop2Hours = NullSafeDouble(edProp2TotalHours.Text, 0)
            m_bIgnoreTextChange = True

            Dim dAddHours As Double = 0
            If (frm.AddHoursChecked) Then
                dAddHours = frm.AddTotalHours
            Else
                ' Example: a meter moved from 88.25 to 90.00 gives 1.75. Prop2AddIn then adds that
                ' to each hours-tracked component's AccumUsage and SinceNewHours.
                dAddHours = frm.AddHourMeter - frm.m_dOriginalHourMeter
            End If

            'Update Aircraft table
            Dim oAircraft As New Aircraft
            oAircraft.UpdateAircraft(m_SelectedAircraft.AircraftID, m_SelectedAircraft, False)

            ' Prop2AddIn saves each matching row and refreshes Prop2DetailListView itself.
            Prop2AddIn(dAddHours, 0)
        End If
    End Sub

    ''' <summary>
    ''' Cycle entry for propeller 2. Prop2AddIn with mode 1 advances only rows whose TrackBy is 1,
    ''' and still writes into SinceNewHours.
    ''' </summary>
    Private Sub btnProp2AddCycles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProp2AddCycles.Click
        Dim frm As New AddCycles
        frm.TotalCycles = NullSafeDouble(edProp2TotalCycles.Text, 0)

        Dim result As DialogResult = frm.ShowDialog(Me)
        If (result = Windows.Forms.DialogResult.OK) Then
            m_bIgnoreTextChange = False
            edProp2TotalCycles.Text = String.Format("{0:N1}", frm.TotalCycles)
            ' Prop2Cycles is set from the formatted box text before the aircraft is saved.
            m_SelectedAircraft.Prop2Cycles = NullSafeDouble(edProp2TotalCycles.Text, 0)
            m_bIgnoreTextChange = True

            'Update Aircraft table
            Dim oAircraft As New Aircraft
            oAircraft.UpdateAircraft(m_SelectedAircraft.AircraftID, m_SelectedAircraft, False)

            ' Prop2AddIn refreshes Prop2DetailListView itself once the cycle-tracked rows are
            ' saved.
            Prop2AddIn(frm.AddTotalCycles, 1)
        End If
    End Sub

End Class
