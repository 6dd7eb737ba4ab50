Imports ZalvoNia.BaseObjects
Imports System.Data.OleDb

Public Class CreateAircraft


#Region "MyControls collection"
    ''' <summary>
    ''' ValidateData walks this collection to clear error markers, so it must be populated first.
    ''' </summary>
    Public ReadOnly Property MyControls() As Collection
        Get
          Return m_ControlsCollection.Controls
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Built in the Load handler from this form. Until then it is Nothing, and reading MyControls
    ''' throws.
    ''' </summary>
    Private m_ControlsCollection As ControlsCollection

    ''' <summary>
    ''' Stays 0 unless the save in btnOK_Click succeeds. A caller that gets DialogResult.OK back
    ''' should still check for 0 before using the ID.
    ''' </summary>
    Private m_nAddedAircraftID as Integer = 0
    Public Property AddedAircraftID As Integer
        Get
            Return m_nAddedAircraftID
        End Get
        Set(ByVal value As Integer)
            m_nAddedAircraftID = value
        End Set
    End Property

    '*********************************************************************
    '* Handles the btnOK click event
    '* Validates data and then adds the aircraft to our aircraft
    '* collection
    '*********************************************************************
    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click

        ' Duplicate checks run before ValidateData, so a duplicate is reported even when other
        ' required fields are still empty. Each Exit Sub leaves the dialog open with nothing
        ' saved.
        Dim sRegNum As String = edAircraftRegNum.Text

        'Check for duplicate tail number
        If Not String.IsNullOrEmpty(sRegNum) Then

            ' This instance is used only for the two existence lookups; it is never saved.
            Dim objTempAircraft As New Aircraft

            'Exact entry from user
            If objTempAircraft.AircraftAlreadyExists(sRegNum) Then
                Beep()
                MessageBox.Show("Entered registration number [" & sRegNum & "] already exists.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            'Now check dup without prefix between us,UK and norway 
            'if its a N follwed by number then we try without N
            'if begin 1-9 then we try with N in front
            If sRegNum(0) = "N" Or sRegNum(0) = "n" Then
                ' Any entry starting with N or n loses its first character, whatever follows it.
                ' For example, "N123AB" is looked up again as "123AB".
                sRegNum = sRegNum.Remove(0, 1)
            Else
                ' Every other entry gets an N in front. For example, "123AB" is looked up again as
                ' "N123AB". The two checks together treat "N123AB" and "123AB" as the same
                ' registration.
                sRegNum = "N" & sRegNum
            End If

            ' A second lookup with the adjusted registration. A match here blocks saving just as
            ' an exact match does.
            If objTempAircraft.AircraftAlreadyExists(sRegNum) Then
                Beep()
                ' The message shows the text as typed, not the prefixed or unprefixed variant that
                ' matched.
                MessageBox.Show("Entered registration number [" & edAircraftRegNum.Text & "] already exists.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If


        End If


        'Validate all data except airframe img and photos        
        If ValidateData() = True Then

            'Dialog box is assigned result
            Me.DialogResult = Windows.Forms.DialogResult.OK

            'Initialize TempNewAircraft
            Dim TempNewAircraft As New Aircraft

            'User parameters
            TempNewAircraft.TailNum = edAircraftRegNum.Text
            TempNewAircraft.CreatedBy = edCreatedBy.Text
            TempNewAircraft.LastUpdatedOn = Now
            ' The checkbox records rotorcraft, so fixed-wing is its inverse.
            TempNewAircraft.IsFixedWing = Not (cbIsRotorcraft.Checked)
            ' NumericUpDown values are Decimal in the range 0 to 4 set in the designer, and are
            ' converted when assigned.
            Util.TakeTypedNumber(numEngineCount)
            Util.TakeTypedNumber(numPropCount)
            TempNewAircraft.EngineCount = numEngineCount.Value
            TempNewAircraft.PropCount = numPropCount.Value

            'Miscellaneous parameters
            TempNewAircraft.AirframeHours = Util.NullSafeDouble(edAirframeActHours.Text, 0)
            TempNewAircraft.AirframeAvgHours = Util.NullSafeDouble(edAirframeAvgHours.Text, 0)


            'Airframe fields
            TempNewAircraft.AirframeCycles = Util.NullSafeDouble(edAirframeActCycles.Text, 0)
            TempNewAircraft.AirframeAvgCycles = Util.NullSafeDouble(edAirframeAvgCycles.Text, 0)
            ' The RIN boxes are disabled unless Rotorcraft is checked, but their text is read here
            ' either way. A fixed-wing aircraft is saved with the blank actual RIN and the average
            ' of "1" set in the designer, unless the values were changed while the box was
            ' checked.
            TempNewAircraft.AirframeRIN = Util.NullSafeDouble(edAirframeActRIN.Text, 0)
            TempNewAircraft.AirframeAvgRIN = Util.NullSafeDouble(edAirframeAvgRIN.Text, 0)
            TempNewAircraft.AirframeHours = Util.NullSafeDouble(edAirframeActHours.Text, 0)
            TempNewAircraft.AirframeAvgHours = Util.NullSafeDouble(edAirframeAvgHours.Text, 0)
            ' The hour meter text has already been given a separator and fraction by
            ' edHourMeter_Leave, if the box was ever left.
            TempNewAircraft.AirframeHourMeter = Util.NullSafeDouble(edHourMeter.Text, 0)
            TempNewAircraft.AirframeLandings = Util.NullSafeDouble(edAirframeActLandings.Text, 0)
            TempNewAircraft.AirframeAvgLandings = Util.NullSafeDouble(edAirframeAvgLandings.Text, 0)

            'Engine1 fields
            TempNewAircraft.Eng1Hours = Util.NullSafeDouble(edEng1ActHours.Text, 0)
            ' Rows beyond the selected engine or prop count are read here too. The ValueChanged
            ' handlers reset those rows to a blank actual and averages of "1", so those values are
            ' what gets saved for unused units.
            TempNewAircraft.Eng1AvgHours = Util.NullSafeDouble(edEng1AvgHours.Text, 0)
            TempNewAircraft.Eng1Cycles = Util.NullSafeDouble(edEng1ActCycles.Text, 0)
            TempNewAircraft.Eng1AvgCycles = Util.NullSafeDouble(edEng1AvgCycles.Text, 0)

            'Engine2 fields
            TempNewAircraft.Eng2Hours = Util.NullSafeDouble(edEng2ActHours.Text, 0)
            TempNewAircraft.Eng2AvgHours = Util.NullSafeDouble(edEng2AvgHours.Text, 0)
            TempNewAircraft.Eng2Cycles = Util.NullSafeDouble(edEng2ActCycles.Text, 0)
            TempNewAircraft.Eng2AvgCycles = Util.NullSafeDouble(edEng2AvgCycles.Text, 0)

            'Engine3 fields
            TempNewAircraft.Eng3Hours = Util.NullSafeDouble(edEng3ActHours.Text, 0)
            TempNewAircraft.Eng3AvgHours = Util.NullSafeDouble(edEng3AvgHours.Text, 0)
            TempNewAircraft.Eng3Cycles = Util.NullSafeDouble(edEng3ActCycles.Text, 0)
            TempNewAircraft.Eng3AvgCycles = Util.NullSafeDouble(edEng3AvgCycles.Text, 0)

            'Engine4 fields
            TempNewAircraft.Eng4Hours = Util.NullSafeDouble(edEng4ActHours.Text, 0)
            TempNewAircraft.Eng4AvgHours = Util.NullSafeDouble(edEng4AvgHours.Text, 0)
            TempNewAircraft.Eng4Cycles = Util.NullSafeDouble(edEng4ActCycles.Text, 0)
            TempNewAircraft.Eng4AvgCycles = Util.NullSafeDouble(edEng4AvgCycles.Text, 0)

            'Prop1 fields
            TempNewAircraft.Prop1Hours = Util.NullSafeDouble(edProp1ActHours.Text, 0)
            TempNewAircraft.Prop1AvgHours = Util.NullSafeDouble(edProp1AvgHours.Text, 0)
            TempNewAircraft.Prop1Cycles = Util.NullSafeDouble(edProp1ActCycles.Text, 0)
            TempNewAircraft.Prop1AvgCycles = Util.NullSafeDouble(edProp1AvgCycles.Text, 0)

            'Prop2 fields
            TempNewAircraft.Prop2Hours = Util.NullSafeDouble(edProp2ActHours.Text, 0)
            TempNewAircraft.Prop2AvgHours = Util.NullSafeDouble(edProp2AvgHours.Text, 0)
            TempNewAircraft.Prop2Cycles = Util.NullSafeDouble(edProp2ActCycles.Text, 0)
            TempNewAircraft.Prop2AvgCycles = Util.NullSafeDouble(edProp2AvgCycles.Text, 0)

            'Prop3 fields
            TempNewAircraft.Prop3Hours = Util.NullSafeDouble(edProp3ActHours.Text, 0)
            TempNewAircraft.Prop3AvgHours = Util.NullSafeDouble(edProp3AvgHours.Text, 0)
            TempNewAircraft.Prop3Cycles = Util.NullSafeDouble(edProp3ActCycles.Text, 0)
            TempNewAircraft.Prop3AvgCycles = Util.NullSafeDouble(edProp3AvgCycles.Text, 0)


            'Prop4 fields
            TempNewAircraft.Prop4Hours = Util.NullSafeDouble(edProp4ActHours.Text, 0)
            TempNewAircraft.Prop4AvgHours = Util.NullSafeDouble(edProp4AvgHours.Text, 0)
            TempNewAircraft.Prop4Cycles = Util.NullSafeDouble(edProp4ActCycles.Text, 0)
            TempNewAircraft.Prop4AvgCycles = Util.NullSafeDouble(edProp4AvgCycles.Text, 0)

            'Declare our connection
            Dim conn As New OleDbConnection

            'Update data and close our connection
            If (TempNewAircraft.AddAircraft(TempNewAircraft, conn) = True) Then
                ' The new ID is read on the same connection, right after AddAircraft returns True
                ' and before Close. When the add returns False, AddedAircraftID stays 0.
                m_nAddedAircraftID = TempNewAircraft.GetLastAddedAircraftID(conn)
            End If
            ' Runs whether or not the add succeeded. Closing an OleDbConnection that is already
            ' closed does nothing.
            conn.Close()

            'Close our form
            Me.Close()
        End If
    End Sub

    '*********************************************************************
    '* Validates all user input on our wizard
    '* Returns true/false to signify valid data
    '*********************************************************************
    Private Function ValidateData() As Boolean

        'Assume validity...
        Dim bDataIsValid As Boolean = True

        ' Checks only that fields are non-empty, not that they hold numbers. Required fields are
        ' registration, creator, airframe actual hours, and the actual and average hours of each
        ' engine and prop up to the selected counts. Cycles, landings, RIN and hour meter are
        ' never required.
        Dim NewAircraftControl As Control


        'Clear our error providers
        For Each NewAircraftControl In MyControls
            ' Clears the error icons left from the previous OK click. MyControls is only filled in
            ' the Load handler, so this loop must not run before the form has loaded.
            WizErrMsg.SetError(NewAircraftControl, "")
        Next


        '******************************************************************
        'Check that user has input fields required to create an aircraft
        '******************************************************************

        'Airframe Reg # is required
        If String.IsNullOrEmpty(edAircraftRegNum.Text) Then
            WizErrMsg.SetError(edAircraftRegNum, "Registration # required")
            bDataIsValid = False
        Else
            WizErrMsg.SetError(edAircraftRegNum, "")
        End If

        'Created By is required
        If String.IsNullOrEmpty(edCreatedBy.Text) Then
            WizErrMsg.SetError(edCreatedBy, "Created By required")
            bDataIsValid = False
        Else
            WizErrMsg.SetError(edCreatedBy, "")
        End If

        'Airframe Hours are required
        If String.IsNullOrEmpty(edAirframeActHours.Text) Then
            WizErrMsg.SetError(edAirframeActHours, "Airframe hours required")
            bDataIsValid = False
        Else
            WizErrMsg.SetError(edAirframeActHours, "")
        End If

        'Find out how many engines we own... then check that user entered hours
        ' for engines 1-4 (as applicable)
        Select Case CInt(numEngineCount.Value)
            ' Each case re-checks every lower-numbered engine, because a count of n means engines
            ' 1 to n. A count of 0 matches no case, so no engine field is required. Raising the
            ' designer maximum of 4 needs a matching case here and in numEngineCount_ValueChanged.
            Case 1
                If String.IsNullOrEmpty(edEng1ActHours.Text) Then
                    WizErrMsg.SetError(edEng1ActHours, "Engine hours required")
                    bDataIsValid = False
                Else
                    WizErrMsg.SetError(edEng1ActHours, "")
                End If
                If String.IsNullOrEmpty(edEng1AvgHours.Text) Then
                    WizErrMsg.SetError(edEng1AvgHours, "Engine hours required")
                    bDataIsValid = False
                Else
                    WizErrMsg.SetError(edEng1AvgHours, "")
                End If
            Case 2
                If String.IsNullOrEmpty(edEng1ActHours.Text) Then
                    WizErrMsg.SetError(edEng1ActHours, "Engine hours required")
                    bDataIsValid = False
                Else
                    WizErrMsg.SetError(edEng1ActHours, "")
                End If
                If String.IsNullOrEmpty(edEng1AvgHours.Text) Then
                    WizErrMsg.SetError(edEng1AvgHours, "Engine hours required")
                    bDataIsValid = False
                Else
                    WizErrMsg.SetError(edEng1AvgHours, "")
                End If
                If String.IsNullOrEmpty(edEng2ActHours.Text) Then
                    WizErrMsg.SetError(edEng2ActHours, "Engine hours required")
                    bDataIsValid = False
                Else
                    WizErrMsg.SetError(edEng2ActHours, "")
                End If
                If String.IsNullOrEmpty(edEng2AvgHours.Text) Then
                    WizErrMsg.SetError(edEng2AvgHours, "Engine hours required")
                    bDataIsValid = False
                Else
                    WizErrMsg.SetError(edEng2AvgHours, "")
                End If
            Case 3
                If String.IsNullOrEmpty(edEng1ActHours.Text) Then
                    WizErrMsg.SetError(edEng1ActHours, "Engine hours required")
                    bDataIsValid = False
                Else
                    WizErrMsg.SetError(edEng1ActHours, "")
                End If
                If String.IsNullOrEmpty(edEng1AvgHours.Text) Then
                    WizErrMsg.SetError(edEng1AvgHours, "Engine hours required")
                    bDataIsValid = False
                Else
                    WizErrMsg.SetError(edEng1AvgHours, "")
                End If
                If String.IsNullOrEmpty(edEng2ActHours.Text) Then
                    WizErrMsg.SetError(edEng2ActHours, "Engine hours required")
                    bDataIsValid = False
                Else
                    WizErrMsg.SetError(edEng2ActHours, "")
                End If
                If String.IsNullOrEmpty(edEng2AvgHours.Text) Then
                    WizErrMsg.SetError(edEng2AvgHours, "Engine hours required")
                    bDataIsValid = False
                Else
                    WizErrMsg.SetError(edEng2AvgHours, "")
                End If
                If String.IsNullOrEmpty(edEng3ActHours.Text) Then
                    WizErrMsg.SetError(edEng3ActHours, "Engine hours required")
                    bDataIsValid = False
                Else
                    WizErrMsg.SetError(edEng3ActHours, "")
                End If
                If String.IsNullOrEmpty(edEng3AvgHours.Text) Then
                    WizErrMsg.SetError(edEng3AvgHours, "Engine hours required")
                    bDataIsValid = False
                Else
                    WizErrMsg.SetError(edEng3AvgHours, "")
                End If
            Case 4
                If String.IsNullOrEmpty(edEng1ActHours.Text) Then
                    WizErrMsg.SetError(edEng1ActHours, "Engine hours required")
                    bDataIsValid = False
                Else
                    WizErrMsg.SetError(edEng1ActHours, "")
                End If
                If String.IsNullOrEmpty(edEng1AvgHours.Text) Then
                    WizErrMsg.SetError(edEng1AvgHours, "Engine hours required")
                    bDataIsValid = False
                Else
                    WizErrMsg.SetError(edEng1AvgHours, "")
                End If
                If String.IsNullOrEmpty(edEng2ActHours.Text) Then
                    WizErrMsg.SetError(edEng2ActHours, "Engine hours required")
                    bDataIsValid = False
                Else
                    WizErrMsg.SetError(edEng2ActHours, "")
                End If
                If String.IsNullOrEmpty(edEng2AvgHours.Text) Then
                    WizErrMsg.SetError(edEng2AvgHours, "Engine hours required")
                    bDataIsValid = False
                Else
                    WizErrMsg.SetError(edEng2AvgHours, "")
                End If
                If String.IsNullOrEmpty(edEng3ActHours.Text) Then
                    WizErrMsg.SetError(edEng3ActHours, "Engine hours required")
                    bDataIsValid = False
                Else
                    WizErrMsg.SetError(edEng3ActHours, "")
                End If
                If String.IsNullOrEmpty(edEng3AvgHours.Text) Then
                    WizErrMsg.SetError(edEng3AvgHours, "Engine hours required")
                    bDataIsValid = False
                Else
                    WizErrMsg.SetError(edEng3AvgHours, "")
                End If
                If String.IsNullOrEmpty(edEng4ActHours.Text) Then
                    WizErrMsg.SetError(edEng4ActHours, "Engine hours required")
                    bDataIsValid = False
                Else
                    WizErrMsg.SetError(edEng4ActHours, "")
                End If
                If String.IsNullOrEmpty(edEng4AvgHours.Text) Then
                    WizErrMsg.SetError(edEng4AvgHours, "Engine hours required")
                    bDataIsValid = False
                Else
                    WizErrMsg.SetError(edEng4AvgHours, "")
                End If
        End Select

        'Find out how many props we own... then check that user entered hours
        ' for props 1-4 (as applicable)
        Select Case CInt(numPropCount.Value)
            ' Same pattern as the engines: a count of n requires props 1 to n, and a count of 0
            ' requires none.
            Case 1
                If String.IsNullOrEmpty(edProp1ActHours.Text) Then
                    WizErrMsg.SetError(edProp1ActHours, "Prop hours required")
                    bDataIsValid = False
                Else
                    WizErrMsg.SetError(edProp1ActHours, "")
                End If
                If String.IsNullOrEmpty(edProp1AvgHours.Text) Then
                    WizErrMsg.SetError(edProp1AvgHours, "Prop hours required")
                    bDataIsValid = False
                Else
                    WizErrMsg.SetError(edProp1AvgHours, "")
                End If
            Case 2
                If String.IsNullOrEmpty(edProp1ActHours.Text) Then
                    WizErrMsg.SetError(edProp1ActHours, "Prop hours required")
                    bDataIsValid = False
                Else
                    WizErrMsg.SetError(edProp1ActHours, "")
                End If
                If String.IsNullOrEmpty(edProp1AvgHours.Text) Then
                    WizErrMsg.SetError(edProp1AvgHours, "Prop hours required")
                    bDataIsValid = False
                Else
                    WizErrMsg.SetError(edProp1AvgHours, "")
                End If
                If String.IsNullOrEmpty(edProp2ActHours.Text) Then
                    WizErrMsg.SetError(edProp2ActHours, "Prop hours required")
                    bDataIsValid = False
                Else
                    WizErrMsg.SetError(edProp2ActHours, "")
                End If
                If String.IsNullOrEmpty(edProp2AvgHours.Text) Then
                    WizErrMsg.SetError(edProp2AvgHours, "Prop hours required")
                    bDataIsValid = False
                Else
                    WizErrMsg.SetError(edProp2AvgHours, "")
                End If
            Case 3
                If String.IsNullOrEmpty(edProp1ActHours.Text) Then
                    WizErrMsg.SetError(edProp1ActHours, "Prop hours required")
                    bDataIsValid = False
                Else
                    WizErrMsg.SetError(edProp1ActHours, "")
                End If
                If String.IsNullOrEmpty(edProp1AvgHours.Text) Then
                    WizErrMsg.SetError(edProp1AvgHours, "Prop hours required")
                    bDataIsValid = False
                Else
                    WizErrMsg.SetError(edProp1AvgHours, "")
                End If
                If String.IsNullOrEmpty(edProp2ActHours.Text) Then
                    WizErrMsg.SetError(edProp2ActHours, "Prop hours required")
                    bDataIsValid = False
                Else
                    WizErrMsg.SetError(edProp2ActHours, "")
                End If
                If String.IsNullOrEmpty(edProp2AvgHours.Text) Then
                    WizErrMsg.SetError(edProp2AvgHours, "Prop hours required")
                    bDataIsValid = False
                Else
                    WizErrMsg.SetError(edProp2AvgHours, "")
                End If
                If String.IsNullOrEmpty(edProp3ActHours.Text) Then
                    WizErrMsg.SetError(edProp3ActHours, "Prop hours required")
                    bDataIsValid = False
                Else
                    WizErrMsg.SetError(edProp3ActHours, "")
                End If
                If String.IsNullOrEmpty(edProp3AvgHours.Text) Then
                    WizErrMsg.SetError(edProp3AvgHours, "Prop hours required")
                    bDataIsValid = False
                Else
                    WizErrMsg.SetError(edProp3AvgHours, "")
                End If
            Case 4
                If String.IsNullOrEmpty(edProp1ActHours.Text) Then
                    WizErrMsg.SetError(edProp1ActHours, "Prop hours required")
                    bDataIsValid = False
                Else
                    WizErrMsg.SetError(edProp1ActHours, "")
                End If
                If String.IsNullOrEmpty(edProp1AvgHours.Text) Then
                    WizErrMsg.SetError(edProp1AvgHours, "Prop hours required")
                    bDataIsValid = False
                Else
                    WizErrMsg.SetError(edProp1AvgHours, "")
                End If
                If String.IsNullOrEmpty(edProp2ActHours.Text) Then
                    WizErrMsg.SetError(edProp2ActHours, "Prop hours required")
                    bDataIsValid = False
                Else
                    WizErrMsg.SetError(edProp2ActHours, "")
                End If
                If String.IsNullOrEmpty(edProp2AvgHours.Text) Then
                    WizErrMsg.SetError(edProp2AvgHours, "Prop hours required")
                    bDataIsValid = False
                Else
                    WizErrMsg.SetError(edProp2AvgHours, "")
                End If
                If String.IsNullOrEmpty(edProp3ActHours.Text) Then
                    WizErrMsg.SetError(edProp3ActHours, "Prop hours required")
                    bDataIsValid = False
                Else
                    WizErrMsg.SetError(edProp3ActHours, "")
                End If
                If String.IsNullOrEmpty(edProp3AvgHours.Text) Then
                    WizErrMsg.SetError(edProp3AvgHours, "Prop hours required")
                    bDataIsValid = False
                Else
                    WizErrMsg.SetError(edProp3AvgHours, "")
                End If
                If String.IsNullOrEmpty(edProp4ActHours.Text) Then
                    WizErrMsg.SetError(edProp4ActHours, "Prop hours required")
                    bDataIsValid = False
                Else
                    WizErrMsg.SetError(edProp4ActHours, "")
                End If
                If String.IsNullOrEmpty(edProp4AvgHours.Text) Then
                    WizErrMsg.SetError(edProp4AvgHours, "Prop hours required")
                    bDataIsValid = False
                Else
                    WizErrMsg.SetError(edProp4AvgHours, "")
                End If
        End Select

        'Play sound only if error
        If bDataIsValid = False Then
            ' Beeps once per failed attempt, however many fields are flagged.
            Beep()
        End If
        Return bDataIsValid

    End Function

    ''' <summary>
    ''' For counts below 4, the engine rows above the count become read-only, with the actual fields
    ''' cleared and the averages set back to "1". Lowering the count therefore discards anything
    ''' typed in the dropped rows. Case 4 only unlocks the rows and leaves their text as it was.
    ''' ReadOnly is used rather than Enabled, so the locked boxes can still receive focus from the
    ''' Leave handlers below.
    ''' </summary>
    Private Sub numEngineCount_ValueChanged(sender As System.Object, e As System.EventArgs) Handles numEngineCount.ValueChanged

        ' 0 engines selected
        ' disable engine textboxes
        ' set avg hours, cycles, rin to 1
        ' (should be asterisked on (*) (other field)
        Select Case numEngineCount.Value
            Case 0
                'disable eng1 fields
                edEng1ActHours.ReadOnly = True
                edEng1AvgHours.ReadOnly = True
                edEng1ActCycles.ReadOnly = True
                edEng1AvgCycles.ReadOnly = True
                'Set eng1 fields to null
                edEng1ActHours.Text = ""
                edEng1AvgHours.Text = "1"
                edEng1ActCycles.Text = ""
                edEng1AvgCycles.Text = "1"
                'disable eng2 fields
                edEng2ActHours.ReadOnly = True
                edEng2AvgHours.ReadOnly = True
                edEng2ActCycles.ReadOnly = True
                edEng2AvgCycles.ReadOnly = True
                'Set eng2 fields to null
                edEng2ActHours.Text = ""
                edEng2AvgHours.Text = "1"
                edEng2ActCycles.Text = ""
                edEng2AvgCycles.Text = "1"
                'disable eng3 fields
                edEng3ActHours.ReadOnly = True
                edEng3AvgHours.ReadOnly = True
                edEng3ActCycles.ReadOnly = True
                edEng3AvgCycles.ReadOnly = True
                'Set eng3 fields to null
                edEng3ActHours.Text = ""
                edEng3AvgHours.Text = "1"
                edEng3ActCycles.Text = ""
                edEng3AvgCycles.Text = "1"
                'disable eng4 fields
                edEng4ActHours.ReadOnly = True
                edEng4AvgHours.ReadOnly = True
                edEng4ActCycles.ReadOnly = True
                edEng4AvgCycles.ReadOnly = True
                'Set eng4 fields to null
                edEng4ActHours.Text = ""
                edEng4AvgHours.Text = "1"
                edEng4ActCycles.Text = ""
                edEng4AvgCycles.Text = "1"
                'end case 0...
                ' 1 engine selected
                ' enable eng1 fields
                ' disable all other engine fields
                ' set avg hours, cycles, rin to 1
                ' (should be asterisked on (*) (other field)
            Case 1
                'enable eng1 fields
                edEng1ActHours.ReadOnly = False
                edEng1AvgHours.ReadOnly = False
                edEng1ActCycles.ReadOnly = False
                edEng1AvgCycles.ReadOnly = False
                'disable eng2 fields
                edEng2ActHours.ReadOnly = True
                edEng2AvgHours.ReadOnly = True
                edEng2ActCycles.ReadOnly = True
                edEng2AvgCycles.ReadOnly = True
                'Set eng2 fields to null
                edEng2ActHours.Text = ""
                edEng2AvgHours.Text = "1"
                edEng2ActCycles.Text = ""
                edEng2AvgCycles.Text = "1"
                'disable eng3 fields
                edEng3ActHours.ReadOnly = True
                edEng3AvgHours.ReadOnly = True
                edEng3ActCycles.ReadOnly = True
                edEng3AvgCycles.ReadOnly = True
                'Set eng3 fields to null
                edEng3ActHours.Text = ""
                edEng3AvgHours.Text = "1"
                edEng3ActCycles.Text = ""
                edEng3AvgCycles.Text = "1"
                'disable eng4 fields
                edEng4ActHours.ReadOnly = True
                edEng4AvgHours.ReadOnly = True
                edEng4ActCycles.ReadOnly = True
                edEng4AvgCycles.ReadOnly = True
                'Set eng4 fields to null
                edEng4ActHours.Text = ""
                edEng4AvgHours.Text = "1"
                edEng4ActCycles.Text = ""
                edEng4AvgCycles.Text = "1"
                'end case 1...
                ' 2 engines selected
                ' enable eng1-2
                ' disable all other engine fields
                ' set avg hours, cycles, rin to 1
            Case 2
                'enable eng1-2 fields
                edEng1ActHours.ReadOnly = False
                edEng1AvgHours.ReadOnly = False
                edEng1ActCycles.ReadOnly = False
                edEng1AvgCycles.ReadOnly = False
                'enable eng2 fields
                edEng2ActHours.ReadOnly = False
                edEng2AvgHours.ReadOnly = False
                edEng2ActCycles.ReadOnly = False
                edEng2AvgCycles.ReadOnly = False
                'disable eng3 fields
                edEng3ActHours.ReadOnly = True
                edEng3AvgHours.ReadOnly = True
                edEng3ActCycles.ReadOnly = True
                edEng3AvgCycles.ReadOnly = True
                'Set eng3 fields to null
                edEng3ActHours.Text = ""
                edEng3AvgHours.Text = "1"
                edEng3ActCycles.Text = ""
                edEng3AvgCycles.Text = "1"
                'disable eng4 fields
                edEng4ActHours.ReadOnly = True
                edEng4AvgHours.ReadOnly = True
                edEng4ActCycles.ReadOnly = True
                edEng4AvgCycles.ReadOnly = True
                'Set eng4 fields to null
                edEng4ActHours.Text = ""
                edEng4AvgHours.Text = "1"
                edEng4ActCycles.Text = ""
                edEng4AvgCycles.Text = "1"
                'end case 2...
                ' 3 engines selected
                ' enable eng1-3
                ' disable all other engine fields
                ' set avg hours, cycles, rin to 1
            Case 3
                'enable eng1 fields
                edEng1ActHours.ReadOnly = False
                edEng1AvgHours.ReadOnly = False
                edEng1ActCycles.ReadOnly = False
                edEng1AvgCycles.ReadOnly = False
                'enable eng2 fields
                edEng2ActHours.ReadOnly = False
                edEng2AvgHours.ReadOnly = False
                edEng2ActCycles.ReadOnly = False
                edEng2AvgCycles.ReadOnly = False
                'enable eng3 fields
                edEng3ActHours.ReadOnly = False
                edEng3AvgHours.ReadOnly = False
                edEng3ActCycles.ReadOnly = False
                edEng3AvgCycles.ReadOnly = False
                'disable eng4 fields
                edEng4ActHours.ReadOnly = True
                edEng4AvgHours.ReadOnly = True
                edEng4ActCycles.ReadOnly = True
                edEng4AvgCycles.ReadOnly = True
                'Set eng4 fields to null
                edEng4ActHours.Text = ""
                edEng4AvgHours.Text = "1"
                edEng4ActCycles.Text = ""
                edEng4AvgCycles.Text = "1"
                'end case 3...
                ' 4 engines selected
                ' enable eng1-4
                ' set avg hours, cycles, rin to 1
            Case 4
                'enable eng1-4 fields
                edEng1ActHours.ReadOnly = False
                edEng1AvgHours.ReadOnly = False
                edEng1ActCycles.ReadOnly = False
                edEng1AvgCycles.ReadOnly = False
                'enable eng2 fields
                edEng2ActHours.ReadOnly = False
                edEng2AvgHours.ReadOnly = False
                edEng2ActCycles.ReadOnly = False
                edEng2AvgCycles.ReadOnly = False
                'enable eng3 fields
                edEng3ActHours.ReadOnly = False
                edEng3AvgHours.ReadOnly = False
                edEng3ActCycles.ReadOnly = False
                edEng3AvgCycles.ReadOnly = False
                'enable eng4 fields
                edEng4ActHours.ReadOnly = False
                edEng4AvgHours.ReadOnly = False
                edEng4ActCycles.ReadOnly = False
                edEng4AvgCycles.ReadOnly = False
        End Select

    End Sub

    ''' <summary>
    ''' Mirrors numEngineCount_ValueChanged for the four prop rows: rows above the count are locked
    ''' and reset to a blank actual and averages of "1".
    ''' </summary>
    Private Sub numPropCount_ValueChanged(sender As System.Object, e As System.EventArgs) Handles numPropCount.ValueChanged

        ' O props selected
        ' disable prop textboxes
        ' set avg hours, cycles, rin to 1
        ' (should be asterisked on (*) (other field)
        Select Case numPropCount.Value
            Case 0
                'disable prop 1 fields
                edProp1ActHours.ReadOnly = True
                edProp1AvgHours.ReadOnly = True
                edProp1ActCycles.ReadOnly = True
                edProp1AvgCycles.ReadOnly = True
                'Set prop 1 fields to null
                edProp1ActHours.Text = ""
                edProp1AvgHours.Text = "1"
                edProp1ActCycles.Text = ""
                edProp1AvgCycles.Text = "1"

                'disable prop 2 fields
                edProp2ActHours.ReadOnly = True
                edProp2AvgHours.ReadOnly = True
                edProp2ActCycles.ReadOnly = True
                edProp2AvgCycles.ReadOnly = True
                'Set prop 2 fields to null
                edProp2ActHours.Text = ""
                edProp2AvgHours.Text = "1"
                edProp2ActCycles.Text = ""
                edProp2AvgCycles.Text = "1"

                'disable prop 3 fields
                edProp3ActHours.ReadOnly = True
                edProp3AvgHours.ReadOnly = True
                edProp3ActCycles.ReadOnly = True
                edProp3AvgCycles.ReadOnly = True
                'Set prop 3 fields to null
                edProp3ActHours.Text = ""
                edProp3AvgHours.Text = "1"
                edProp3ActCycles.Text = ""
                edProp3AvgCycles.Text = "1"

                'disable prop 4 fields
                edProp4ActHours.ReadOnly = True
                edProp4AvgHours.ReadOnly = True
                edProp4ActCycles.ReadOnly = True
                edProp4AvgCycles.ReadOnly = True
                'Set prop 4 fields to null
                edProp4ActHours.Text = ""
                edProp4AvgHours.Text = "1"
                edProp4ActCycles.Text = ""
                edProp4AvgCycles.Text = "1"
                'end case 0...


                ' 1 prop selected
                ' enable prop 1 fields
                ' disable all other prop fields
                ' set avg hours, cycles, rin to 1
            Case 1
                'enable prop 1 fields
                edProp1ActHours.ReadOnly = False
                edProp1AvgHours.ReadOnly = False
                edProp1ActCycles.ReadOnly = False
                edProp1AvgCycles.ReadOnly = False
                'disable prop 2 fields
                edProp2ActHours.ReadOnly = True
                edProp2AvgHours.ReadOnly = True
                edProp2ActCycles.ReadOnly = True
                edProp2AvgCycles.ReadOnly = True
                'Set prop 2 fields to null
                edProp2ActHours.Text = ""
                edProp2AvgHours.Text = "1"
                edProp2ActCycles.Text = ""
                edProp2AvgCycles.Text = "1"
                'disable prop 3 fields
                edProp3ActHours.ReadOnly = True
                edProp3AvgHours.ReadOnly = True
                edProp3ActCycles.ReadOnly = True
                edProp3AvgCycles.ReadOnly = True
                'Set prop 3 fields to null
                edProp3ActHours.Text = ""
                edProp3AvgHours.Text = "1"
                edProp3ActCycles.Text = ""
                edProp3AvgCycles.Text = "1"
                'disable prop 4 fields
                edProp4ActHours.ReadOnly = True
                edProp4AvgHours.ReadOnly = True
                edProp4ActCycles.ReadOnly = True
                edProp4AvgCycles.ReadOnly = True
                'Set prop 4 fields to null
                edProp4ActHours.Text = ""
                edProp4AvgHours.Text = "1"
                edProp4ActCycles.Text = ""
                edProp4AvgCycles.Text = "1"
                'end case 1...


                ' 2 props selected
                ' enable prop 1-2 fields
                ' disable all other prop fields
                ' set avg hours, cycles, rin to 1
            Case 2
                'enable prop 1-2 fields
                'enable prop 1 fields
                edProp1ActHours.ReadOnly = False
                edProp1AvgHours.ReadOnly = False
                edProp1ActCycles.ReadOnly = False
                edProp1AvgCycles.ReadOnly = False
                'enable prop 2 fields
                edProp2ActHours.ReadOnly = False
                edProp2AvgHours.ReadOnly = False
                edProp2ActCycles.ReadOnly = False
                edProp2AvgCycles.ReadOnly = False
                'disable prop 3 fields
                edProp3ActHours.ReadOnly = True
                edProp3AvgHours.ReadOnly = True
                edProp3ActCycles.ReadOnly = True
                edProp3AvgCycles.ReadOnly = True
                'Set prop 3 fields to null
                edProp3ActHours.Text = ""
                edProp3AvgHours.Text = "1"
                edProp3ActCycles.Text = ""
                edProp3AvgCycles.Text = "1"
                'disable prop 4 fields
                edProp4ActHours.ReadOnly = True
                edProp4AvgHours.ReadOnly = True
                edProp4ActCycles.ReadOnly = True
                edProp4AvgCycles.ReadOnly = True
                'Set prop 4 fields to null
                edProp4ActHours.Text = ""
                edProp4AvgHours.Text = "1"
                edProp4ActCycles.Text = ""
                edProp4AvgCycles.Text = "1"
                'end case 2...

                ' 3 props selected
                ' enable prop 1-3 fields
                ' disable all other prop fields
                ' set avg hours, cycles, rin to 1
            Case 3
                'enable prop 1-3 fields
                'enable prop 1 fields
                edProp1ActHours.ReadOnly = False
                edProp1AvgHours.ReadOnly = False
                edProp1ActCycles.ReadOnly = False
                edProp1AvgCycles.ReadOnly = False
                'enable prop 2 fields
                edProp2ActHours.ReadOnly = False
                edProp2AvgHours.ReadOnly = False
                edProp2ActCycles.ReadOnly = False
                edProp2AvgCycles.ReadOnly = False
                'enable prop 3 fields
                edProp3ActHours.ReadOnly = False
                edProp3AvgHours.ReadOnly = False
                edProp3ActCycles.ReadOnly = False
                edProp3AvgCycles.ReadOnly = False
                'disable prop 4 fields
                edProp4ActHours.ReadOnly = True
                edProp4AvgHours.ReadOnly = True
                edProp4ActCycles.ReadOnly = True
                edProp4AvgCycles.ReadOnly = True
                'Set prop 4 fields to null
                edProp4ActHours.Text = ""
                edProp4AvgHours.Text = "1"
                edProp4ActCycles.Text = ""
                edProp4AvgCycles.Text = "1"
                'end case 3...

                ' 4 props selected
                ' enable prop 1-4 fields
            Case 4
                'enable prop 1-4 fields
                'enable prop 1 fields
                edProp1ActHours.ReadOnly = False
                edProp1AvgHours.ReadOnly = False
                edProp1ActCycles.ReadOnly = False
                edProp1AvgCycles.ReadOnly = False
                'enable prop 2 fields
                edProp2ActHours.ReadOnly = False
                edProp2AvgHours.ReadOnly = False
                edProp2ActCycles.ReadOnly = False
                edProp2AvgCycles.ReadOnly = False
                'enable prop 3 fields
                edProp3ActHours.ReadOnly = False
                edProp3AvgHours.ReadOnly = False
                edProp3ActCycles.ReadOnly = False
                edProp3AvgCycles.ReadOnly = False
                'enable prop 4 fields
                edProp4ActHours.ReadOnly = False
                edProp4AvgHours.ReadOnly = False
                edProp4ActCycles.ReadOnly = False
                edProp4AvgCycles.ReadOnly = False
        End Select
    End Sub

    ''' <summary>
    ''' Must run before any OK click, because ValidateData depends on the controls collection
    ''' created here.
    ''' </summary>
    Private Sub NewAircraft_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        'Declare our collection and add our controls to it
        m_ControlsCollection = New ControlsCollection(Me)

        'Set focus to our registration number field
        edAircraftRegNum.Focus()

    End Sub
    '*********************************************************************
    '* Handles leaving the Hour Meter Textbox
    '*********************************************************************
    Private Sub edHourMeter_Leave(sender As Object, e As System.EventArgs) Handles edHourMeter.Leave
        ' null check, user may leave any blank, 
        ' ensure there is time so it gets in dB with primary dec and zero
        If String.IsNullOrEmpty(edHourMeter.Text) Then
            ' A blank hour meter becomes zero with the current separator, for example "0.0" when
            ' the separator is ".".
            edHourMeter.Text = "0" & ZalvoNia.m_sDecimalSep & "0"
        End If

        ' Ensure they have a decimal and a number 
        ' after ie 1 hr = 1.0 on all cells 
        If edHourMeter.Text.IndexOf(ZalvoNia.m_sDecimalSep) = -1 Then
            ' A whole number gains a zero fraction, for example "12" becomes "12.0". This keeps
            ' every stored value in the same form.
            edHourMeter.Text &= ZalvoNia.m_sDecimalSep & "0"
        End If

        ' Copies the normalised text into the read-only black display box below the input.
        staticHourMeter.Text = edHourMeter.Text

    End Sub

    '*********************************************************************
    '* Handles field Key Press
    '*********************************************************************
    Private Sub edTextField_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles edHourMeter.KeyPress

        ' Starts False, so the separator test below decides the outcome.
        Dim blStatus As Boolean

        ' Toggle blstatus on and off using a few Or conditions
        If Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) = True Then
            ' this won't change the value of blstatus
        Else

            ' The separator is accepted only when the box holds none yet, so at most one separator
            ' can be typed. For example, typing "12.5" works, but a second "." is dropped.
            blStatus = (e.KeyChar = ZalvoNia.m_sDecimalSep _
               And sender.text.indexof(ZalvoNia.m_sDecimalSep) = -1)

            ' Toggle on 
            If blStatus Then
            Else
                ' Marking the key handled discards every other character, such as letters, signs
                ' and spaces. Digits and control keys like Backspace fall through the first branch
                ' untouched.
                e.Handled = True
            End If
        End If

    End Sub

    '*********************************************************************
    '* Handles leaving edAircraftRegNum textbox
    '*********************************************************************
    Private Sub edAircraftRegNum_Leave(sender As Object, e As System.EventArgs) Handles edAircraftRegNum.Leave
        'Clean out apostrophes and check for duplicate tailnumbers
        Dim sRegNum As String = edAircraftRegNum.Text
        ' An empty box is left alone. The indexing of the first character below relies on this
        ' check.
        If String.IsNullOrEmpty(sRegNum) Then
            Exit Sub
        End If
        
        ' Replaces every single quote with an acute accent, so no ' reaches the stored
        ' registration or the duplicate lookups. This only happens when focus leaves the box.
        sRegNum = sRegNum.Replace("'", "´")
        edAircraftRegNum.text = sRegNum

        Dim objTempAircraft As New Aircraft

        'Exact entry from user
        If objTempAircraft.AircraftAlreadyExists(sRegNum) Then
            ' A match here only warns and does not stop, so a second warning can follow for the
            ' prefixed variant. Nothing here blocks the user; the same checks in btnOK_Click are
            ' the ones that prevent saving.
            MessageBox.Show("Entered registration number [" & sRegNum & "] already exists.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If


        'Now check dup without prefix between us,UK and norway 
        'if its a N follwed by number then we try without N
        'if begin 1-9 then we try with N in front

        If sRegNum(0) = "N" Or sRegNum(0) = "n" Then
            ' Same prefix rule as in btnOK_Click: a leading N or n is dropped, otherwise an N is
            ' added in front.
            sRegNum = sRegNum.Remove(0, 1)
        Else
            sRegNum = "N" & sRegNum
        End If

        If objTempAircraft.AircraftAlreadyExists(sRegNum) Then
            Beep()
            MessageBox.Show("Entered registration number [" & edAircraftRegNum.Text & "] already exists.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

    End Sub


    '*********************************************************************
    '* Handles Is Rotorcraft call which allows user to enter Rin values
    ' for a rotorcraft
    '*********************************************************************
    Private Sub cbIsRotorcraft_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cbIsRotorcraft.CheckedChanged
        'Enable the Airframe RIN & RIN avg text box if this component is a rotorcraft
        edAirframeActRIN.Enabled = cbIsRotorcraft.Checked
        edAirframeAvgRIN.Enabled = cbIsRotorcraft.Checked
    End Sub

    '*********************************************************************
    '* Handles help information for RIN read outs
    '*********************************************************************
    Private Sub btnRINHelp_Click(sender As System.Object, e As System.EventArgs) Handles btnRINHelp.Click
        MessageBox.Show("Related to rotorcraft, the Retirement Index Number (or RIN) is the total number" & vbCrLf & "of load cycles for a component since new." _
                        & vbCrLf & vbCrLf & "Manufacturers use a component's RIN, in conjunction with a RIN factor, to determine" _
                        & vbCrLf & "when the component should be retired.", "About RIN", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    '*********************************************************************
    '* Handles leaving edCreatedBy textbox
    '*********************************************************************
    Private Sub edCreatedBy_Leave(sender As Object, e As System.EventArgs) Handles edCreatedBy.Leave
        Dim sCreatedBy As String = ""

        sCreatedBy = edCreatedBy.Text
        ' Nothing to clean when the box is empty. ValidateData reports the missing value on OK.
        If String.IsNullOrEmpty(sCreatedBy) Then
            Exit Sub
        End If

        ' Same quote replacement as the registration box, applied only when focus leaves this box.
        sCreatedBy = sCreatedBy.Replace("'", "´")
        edCreatedBy.text = sCreatedBy

    End Sub

    '*********************************************************************
    '* Handles lost focus on engine 1 active hours.  Sends focus to averages
    '* for quick data entry
    '*********************************************************************
    Private Sub edEng1ActHours_Leave(sender As Object, e As System.EventArgs) Handles edEng1ActHours.Leave
        ' Leave fires on any exit from the box, including a mouse click elsewhere. Focus is then
        ' moved to engine 1 average hours regardless of where the user went.
        edEng1AvgHours.Focus()
    End Sub

    '*********************************************************************
    '* Handles lost focus on engine 1 average cycles.  Sends focus to
    '* engine 2 for quick data entry
    '*********************************************************************
    Private Sub edEng1AvgCycles_Leave(sender As Object, e As System.EventArgs) Handles edEng1AvgCycles.Leave
        ' Jumps to the next engine row even when that row is read-only, since read-only boxes
        ' still accept focus.
        edEng2ActHours.Focus()
    End Sub

    '*********************************************************************
    '* Handles lost focus on engine 2 average cycles.  Sends focus to
    '* engine 3 for quick data entry
    '*********************************************************************
    Private Sub edEng2AvgCycles_Leave(sender As Object, e As System.EventArgs) Handles edEng2AvgCycles.Leave
        edEng3ActHours.Focus()
    End Sub

    '*********************************************************************
    '* Handles lost focus on engine 3 average cycles.  Sends focus to
    '* engine 4 for quick data entry
    '*********************************************************************
    Private Sub edEng3AvgCycles_Leave(sender As Object, e As System.EventArgs) Handles edEng3AvgCycles.Leave
        edEng4ActHours.Focus()
    End Sub

    '*********************************************************************
    '* Handles lost focus on engine 4 average cycles.  Sends focus to
    '* prop 1 for quick data entry
    '*********************************************************************
    Private Sub edEng4AvgCycles_Leave(sender As Object, e As System.EventArgs) Handles edEng4AvgCycles.Leave
        ' After the last engine row, entry continues with prop 1 whatever the engine count is.
        edProp1ActHours.Focus()
    End Sub

    '*********************************************************************
    '* Handles lost focus on prop 1 average cycles.  Sends focus to
    '* prop 2 for quick data entry
    '*********************************************************************
    Private Sub edProp1AvgCycles_Leave(sender As Object, e As System.EventArgs) Handles edProp1AvgCycles.Leave
        edProp2ActHours.Focus()
    End Sub

    '*********************************************************************
    '* Handles lost focus on prop 2 average cycles.  Sends focus to
    '* prop 3 for quick data entry
    '*********************************************************************
    Private Sub edProp2AvgCycles_Leave(sender As Object, e As System.EventArgs) Handles edProp2AvgCycles.Leave
        edProp3ActHours.Focus()
    End Sub

    '*********************************************************************
    '* Handles lost focus on prop 3 average cycles.  Sends focus to
    '* prop 4 for quick data entry
    '*********************************************************************
    Private Sub edProp3AvgCycles_Leave(sender As Object, e As System.EventArgs) Handles edProp3AvgCycles.Leave
        edProp4ActHours.Focus()
    End Sub

    '*********************************************************************
    '* Handles lost focus on prop 4 average cycles.  Sends focus to OK
    '* button
    '*********************************************************************
    Private Sub edProp4AvgCycles_Leave(sender As Object, e As System.EventArgs) Handles edProp4AvgCycles.Leave
        ' Ends the chain on OK, so pressing Enter or Space next triggers btnOK_Click.
        btnOK.Focus()
    End Sub

    '*********************************************************************
    '* Handles lost focus on airframe average landings.  Sends focus to
    '* eng 1 for hours
    '*********************************************************************
    Private Sub edAirframeAvgLandings_Leave(sender As Object, e As System.EventArgs) Handles edAirframeAvgLandings.Leave
        ' Moves from the airframe block straight into engine 1.
        edEng1ActHours.Focus()
    End Sub
End Class
