' Adds a new aircraft record to the Aircraft table through OLE DB. AddAircraft first runs
' ValidateAircraft, then opens a connection from m_PrimaryConnStr and binds 143 positional
' parameters, in the same order as the 143 listed columns, into a single INSERT. If validation
' fails, nothing is opened and the method returns False. Otherwise the connection is passed back
' through openedConnection, so a successful insert leaves it open for the caller to reuse or
' close. Insert errors are reported in a message box and turned into a False result rather than
' thrown.
Partial Public Class Aircraft

#Region "Methods"
    ''' <summary>
    ''' Validates the aircraft and inserts it, with its customer, tab, notes,
    ''' airframe, engine, propeller and APU values, into the Aircraft table.
    ''' </summary>
    ''' <param name="updAircraft">Aircraft whose values are inserted.</param>
    ''' <param name="openedConnection">Receives the connection opened for the insert.</param>
    ''' <returns>True/False</returns>
    Public Function AddAircraft(updAircraft As Aircraft, ByRef openedConnection As OleDb.OleDbConnection) As Boolean
        ' The result starts as True and is changed only by the Catch around ExecuteNonQuery. A
        ' validated aircraft whose insert runs without an exception therefore returns True.
        Dim AddAircraftReturn As Boolean = True
        Dim aircraftInfoPart1Succeed As Boolean = True

        Dim conn As OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand
        Dim currentDate As DateTime = Nothing

        currentDate = DateTime.Now

        ' Validation runs before any connection is opened. On failure the method returns
        ' immediately and never assigns openedConnection, so the caller's variable keeps whatever
        ' it held before the call.
        If Not ValidateAircraft(updAircraft) Then
            Return False
        Else
            ' Opening the connection sits outside the Try below. A bad connection string or an
            ' unreachable database raises an exception to the caller instead of returning False,
            ' and openedConnection is not assigned in that case either.
            conn = New OleDb.OleDbConnection(m_PrimaryConnStr)
            conn.Open()
        End If

        ' The INSERT uses "?" placeholders, which OLE DB fills by position, not by name. The
        ' column list and the Values list each hold 143 entries (seven rows of 20 placeholders
        ' plus 3). Adding or removing a column means changing the column list, the placeholder
        ' count and the AddWithValue sequence together, at the same position.
        Dim sql1 As String = _
            "insert into Aircraft (TailNum,IsFixedWing,CustName,CustCompany," & _
                "Addr1,Addr2,City,State,ZIP,Country,Phone,Fax,Email,CustNotes,CreatedBy,LastUpdatedOn,LastFlightDate," & _
                "EngineCount,PropCount,Tab1Text,Tab1Image,Tab2Text,Tab2Image,Tab3Text,Tab3Image,Tab4Text,Tab4Image," & _
                "Tab5Text,Tab5Image,Tab6Text,Tab6Image,Tab7Text,Tab7Image,Tab8Text,Tab8Image,Tab9Text,Tab9Image," & _
                "Tab10Text,Tab10Image,AirframeNotes,Eng1Notes,Eng2Notes,Eng3Notes,Eng4Notes,Prop1Notes,Prop2Notes," & _
                "Prop3Notes,Prop4Notes,APUNotes,AirframeHours,AirframeCycles,AirframeRIN,AirframeSerialNum,AirframeHourMeter," & _
                "Eng1SerialNum,Eng2SerialNum,Eng3SerialNum,Eng4SerialNum,Prop1SerialNum,Prop2SerialNum,Prop3SerialNum,Prop4SerialNum," & _
                "APUSerialNum,Eng1Location,Eng2Location,Eng3Location,Eng4Location,Prop1Location,Prop2Location,Prop3Location," & _
                "Prop4Location,APULocation,Eng1Hours,Eng2Hours,Eng3Hours,Eng4Hours,Prop1Hours,Prop2Hours,Prop3Hours,Prop4Hours,APUHours," & _
                "Eng1Cycles,Eng2Cycles,Eng3Cycles,Eng4Cycles,Prop1Cycles,Prop2Cycles,Prop3Cycles,Prop4Cycles,APUCycles,AirframeAvgHours," & _
                "AirframeAvgCycles,AirframeAvgRIN,AirframeLandings,AirframeAvgLandings,Eng1AvgHours,Eng2AvgHours,Eng3AvgHours,Eng4AvgHours," & _
                "Prop1AvgHours,Prop2AvgHours,Prop3AvgHours,Prop4AvgHours,APUAvgHours,Eng1AvgCycles,Eng2AvgCycles,Eng3AvgCycles,Eng4AvgCycles," & _
                "Prop1AvgCycles,Prop2AvgCycles,Prop3AvgCycles,Prop4AvgCycles,APUAvgCycles,AirframeMfg,AirframeModel,Eng1Mfg,Eng1Model," & _
                "Eng2Mfg,Eng2Model,Eng3Mfg,Eng3Model,Eng4Mfg,Eng4Model,Prop1Mfg,Prop1Model,Prop2Mfg,Prop2Model,Prop3Mfg,Prop3Model,Prop4Mfg," & _
                "Prop4Model,APUMfg,APUModel,Eng1HourMeter,Eng2HourMeter,Eng3HourMeter,Eng4HourMeter,Prop1HourMeter,Prop2HourMeter,Prop3HourMeter," & _
                "Prop4HourMeter,Added,APUHourMeter) " & _
            "Values (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?," & _
                "?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?," & _
                "?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?," & _
                "?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?," & _
                "?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?," & _
                "?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?," & _
                "?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?," & _
                "?,?,?)"

        ' Parameters are attached before CommandText is set. This is harmless because nothing
        ' executes until ExecuteNonQuery, and only the order in which parameters are added decides
        ' which column each value reaches.
        cmd = New OleDb.OleDbCommand
        With cmd
            .Connection = conn
            ' The names passed to AddWithValue only label the parameters; OLE DB ignores them when
            ' binding. Each line here must match the column at the same index in sql1. For
            ' example, the 16th parameter, LastUpdatedOn, lands in the 16th column.
            .Parameters.AddWithValue("TailNum", updAircraft.TailNum)
            .Parameters.AddWithValue("IsFixedWing", updAircraft.IsFixedWing)
            .Parameters.AddWithValue("CustName", updAircraft.CustName)
            .Parameters.AddWithValue("CustCompany", updAircraft.CustCompany)
            .Parameters.AddWithValue("Addr1", updAircraft.Addr1)
            .Parameters.AddWithValue("Addr2", updAircraft.Addr2)
            .Parameters.AddWithValue("City", updAircraft.City)
            .Parameters.AddWithValue("State", updAircraft.State)
            .Parameters.AddWithValue("ZIP", updAircraft.ZIP)
            .Parameters.AddWithValue("Country", updAircraft.Country)
            .Parameters.AddWithValue("Phone", updAircraft.Phone)
            .Parameters.AddWithValue("Fax", updAircraft.Fax)
            .Parameters.AddWithValue("Email", updAircraft.Email)
            .Parameters.AddWithValue("CustNotes", updAircraft.CustNotes)
            .Parameters.AddWithValue("CreatedBy", updAircraft.CreatedBy)
            ' The update stamp is taken from the current clock at insert time, not from the
            ' aircraft object. It is sent as a short-date string in the current culture's format,
            ' so any time of day is dropped.
            .Parameters.AddWithValue("LastUpdatedOn", Now.ToShortDateString)
            ' LastFlightDate is likewise converted to a culture-formatted short-date string before
            ' binding. The database receives text, not a DateTime value, and must convert it to
            ' fit the column.
            .Parameters.AddWithValue("LastFlightDate", updAircraft.LastFlightDate.ToShortDateString)
            ' EngineCount and PropCount are stored as given. All four engine and four propeller
            ' slots below are still bound, whatever these counts say.
            .Parameters.AddWithValue("EngineCount", updAircraft.EngineCount)
            .Parameters.AddWithValue("PropCount", updAircraft.PropCount)

            ' The ten tabs are bound as Text/Image pairs in tab order (Tab1Text, Tab1Image,
            ' Tab2Text and so on), which matches the alternating layout in the column list.
            .Parameters.AddWithValue("Tab1Text", updAircraft.Tab1Text)
            .Parameters.AddWithValue("Tab1Image", updAircraft.Tab1Image)
            .Parameters.AddWithValue("Tab2Text", updAircraft.Tab2Text)
            .Parameters.AddWithValue("Tab2Image", updAircraft.Tab2Image)
            .Parameters.AddWithValue("Tab3Text", updAircraft.Tab3Text)
            .Parameters.AddWithValue("Tab3Image", updAircraft.Tab3Image)
            .Parameters.AddWithValue("Tab4Text", updAircraft.Tab4Text)
            .Parameters.AddWithValue("Tab4Image", updAircraft.Tab4Image)
            .Parameters.AddWithValue("Tab5Text", updAircraft.Tab5Text)
            .Parameters.AddWithValue("Tab5Image", updAircraft.Tab5Image)
            .Parameters.AddWithValue("Tab6Text", updAircraft.Tab6Text)
            .Parameters.AddWithValue("Tab6Image", updAircraft.Tab6Image)
            .Parameters.AddWithValue("Tab7Text", updAircraft.Tab7Text)
            .Parameters.AddWithValue("Tab7Image", updAircraft.Tab7Image)
            .Parameters.AddWithValue("Tab8Text", updAircraft.Tab8Text)
            .Parameters.AddWithValue("Tab8Image", updAircraft.Tab8Image)
            .Parameters.AddWithValue("Tab9Text", updAircraft.Tab9Text)
            .Parameters.AddWithValue("Tab9Image", updAircraft.Tab9Image)
            .Parameters.AddWithValue("Tab10Text", updAircraft.Tab10Text)
            .Parameters.AddWithValue("Tab10Image", updAircraft.Tab10Image)

            ' The notes block runs airframe, engines 1 to 4, propellers 1 to 4, then APU. The
            ' serial, location, hours, cycles, average and hour-meter groups below follow the same
            ' component order. They differ only in whether the APU value is bound next to its
            ' group or apart from it.
            .Parameters.AddWithValue("AirframeNotes", updAircraft.AirframeNotes)
            .Parameters.AddWithValue("Eng1Notes", updAircraft.Eng1Notes)
            .Parameters.AddWithValue("Eng2Notes", updAircraft.Eng2Notes)
            .Parameters.AddWithValue("Eng3Notes", updAircraft.Eng3Notes)
            .Parameters.AddWithValue("Eng4Notes", updAircraft.Eng4Notes)
            .Parameters.AddWithValue("Prop1Notes", updAircraft.Prop1Notes)
            .Parameters.AddWithValue("Prop2Notes", updAircraft.Prop2Notes)
            .Parameters.AddWithValue("Prop3Notes", updAircraft.Prop3Notes)
            .Parameters.AddWithValue("Prop4Notes", updAircraft.Prop4Notes)
            .Parameters.AddWithValue("APUNotes", updAircraft.APUNotes)

            ' The airframe hours, cycles, RIN, serial number and hour meter are bound together
            ' here. The airframe hour meter comes before the engine serials because that is where
            ' the column list places it.
            .Parameters.AddWithValue("AirframeHours", updAircraft.AirframeHours)
            .Parameters.AddWithValue("AirframeCycles", updAircraft.AirframeCycles)
            .Parameters.AddWithValue("AirframeRIN", updAircraft.AirframeRIN)
            .Parameters.AddWithValue("AirframeSerialNum", updAircraft.AirframeSerialNum)
            .Parameters.AddWithValue("AirframeHourMeter", updAircraft.AirframeHourMeter)

            .Parameters.AddWithValue("Eng1SerialNum", updAircraft.Eng1SerialNum)
            .Parameters.AddWithValue("Eng2SerialNum", updAircraft.Eng2SerialNum)
            .Parameters.AddWithValue("Eng3SerialNum", updAircraft.Eng3SerialNum)
            .Parameters.AddWithValue("Eng4SerialNum", updAircraft.Eng4SerialNum)

            .Parameters.AddWithValue("Prop1SerialNum", updAircraft.Prop1SerialNum)
            .Parameters.AddWithValue("Prop2SerialNum", updAircraft.Prop2SerialNum)
            .Parameters.AddWithValue("Prop3SerialNum", updAircraft.Prop3SerialNum)
            .Parameters.AddWithValue("Prop4SerialNum", updAircraft.Prop4SerialNum)

            ' APUSerialNum is bound on its own, after the four propeller serials, to match its
            ' single position in the column list.
            .Parameters.AddWithValue("APUSerialNum", updAircraft.APUSerialNum)

            .Parameters.AddWithValue("Eng1Location", updAircraft.Eng1Location)
            .Parameters.AddWithValue("Eng2Location", updAircraft.Eng2Location)
            .Parameters.AddWithValue("Eng3Location", updAircraft.Eng3Location)
            .Parameters.AddWithValue("Eng4Location", updAircraft.Eng4Location)

            .Parameters.AddWithValue("Prop1Location", updAircraft.Prop1Location)
            .Parameters.AddWithValue("Prop2Location", updAircraft.Prop2Location)
            .Parameters.AddWithValue("Prop3Location", updAircraft.Prop3Location)
            .Parameters.AddWithValue("Prop4Location", updAircraft.Prop4Location)
            .Parameters.AddWithValue("APULocation", updAircraft.APULocation)

            .Parameters.AddWithValue("Eng1Hours", updAircraft.Eng1Hours)
            .Parameters.AddWithValue("Eng2Hours", updAircraft.Eng2Hours)
            .Parameters.AddWithValue("Eng3Hours", updAircraft.Eng3Hours)
            .Parameters.AddWithValue("Eng4Hours", updAircraft.Eng4Hours)

            .Parameters.AddWithValue("Prop1Hours", updAircraft.Prop1Hours)
            .Parameters.AddWithValue("Prop2Hours", updAircraft.Prop2Hours)
            .Parameters.AddWithValue("Prop3Hours", updAircraft.Prop3Hours)
            .Parameters.AddWithValue("Prop4Hours", updAircraft.Prop4Hours)
            .Parameters.AddWithValue("APUHours", updAircraft.APUHours)

            .Parameters.AddWithValue("Eng1Cycles", updAircraft.Eng1Cycles)
            .Parameters.AddWithValue("Eng2Cycles", updAircraft.Eng2Cycles)
            .Parameters.AddWithValue("Eng3Cycles", updAircraft.Eng3Cycles)
            .Parameters.AddWithValue("Eng4Cycles", updAircraft.Eng4Cycles)

            .Parameters.AddWithValue("Prop1Cycles", updAircraft.Prop1Cycles)
            .Parameters.AddWithValue("Prop2Cycles", updAircraft.Prop2Cycles)
            .Parameters.AddWithValue("Prop3Cycles", updAircraft.Prop3Cycles)
            .Parameters.AddWithValue("Prop4Cycles", updAircraft.Prop4Cycles)
            .Parameters.AddWithValue("APUCycles", updAircraft.APUCycles)

            ' The airframe averages are interleaved with AirframeLandings: hours, cycles, RIN,
            ' landings, then average landings. This is the exact order of the corresponding
            ' columns.
            .Parameters.AddWithValue("AirframeAvgHours", updAircraft.AirframeAvgHours)
            .Parameters.AddWithValue("AirframeAvgCycles", updAircraft.AirframeAvgCycles)
            .Parameters.AddWithValue("AirframeAvgRIN", updAircraft.AirframeAvgRIN)
            .Parameters.AddWithValue("AirframeLandings", updAircraft.AirframeLandings)
            .Parameters.AddWithValue("AirframeAvgLandings", updAircraft.AirframeAvgLandings)

            .Parameters.AddWithValue("Eng1AvgHours", updAircraft.Eng1AvgHours)
            .Parameters.AddWithValue("Eng2AvgHours", updAircraft.Eng2AvgHours)
            .Parameters.AddWithValue("Eng3AvgHours", updAircraft.Eng3AvgHours)
            .Parameters.AddWithValue("Eng4AvgHours", updAircraft.Eng4AvgHours)

            .Parameters.AddWithValue("Prop1AvgHours", updAircraft.Prop1AvgHours)
            .Parameters.AddWithValue("Prop2AvgHours", updAircraft.Prop2AvgHours)
            .Parameters.AddWithValue("Prop3AvgHours", updAircraft.Prop3AvgHours)
            .Parameters.AddWithValue("Prop4AvgHours", updAircraft.Prop4AvgHours)
            .Parameters.AddWithValue("APUAvgHours", updAircraft.APUAvgHours)

            .Parameters.AddWithValue("Eng1AvgCycles", updAircraft.Eng1AvgCycles)
            .Parameters.AddWithValue("Eng2AvgCycles", updAircraft.Eng2AvgCycles)
            .Parameters.AddWithValue("Eng3AvgCycles", updAircraft.Eng3AvgCycles)
            .Parameters.AddWithValue("Eng4AvgCycles", updAircraft.Eng4AvgCycles)

            .Parameters.AddWithValue("Prop1AvgCycles", updAircraft.Prop1AvgCycles)
            .Parameters.AddWithValue("Prop2AvgCycles", updAircraft.Prop2AvgCycles)
            .Parameters.AddWithValue("Prop3AvgCycles", updAircraft.Prop3AvgCycles)
            .Parameters.AddWithValue("Prop4AvgCycles", updAircraft.Prop4AvgCycles)
            .Parameters.AddWithValue("APUAvgCycles", updAircraft.APUAvgCycles)

            ' Manufacturer and model are bound as Mfg/Model pairs per component (airframe, each
            ' engine, each propeller, then APU), mirroring the paired columns in sql1.
            .Parameters.AddWithValue("AirframeMfg", updAircraft.AirframeMfg)
            .Parameters.AddWithValue("AirframeModel", updAircraft.AirframeModel)

            .Parameters.AddWithValue("Eng1Mfg", updAircraft.Eng1Mfg)
            .Parameters.AddWithValue("Eng1Model", updAircraft.Eng1Model)
            .Parameters.AddWithValue("Eng2Mfg", updAircraft.Eng2Mfg)
            .Parameters.AddWithValue("Eng2Model", updAircraft.Eng2Model)
            .Parameters.AddWithValue("Eng3Mfg", updAircraft.Eng3Mfg)
            .Parameters.AddWithValue("Eng3Model", updAircraft.Eng3Model)
            .Parameters.AddWithValue("Eng4Mfg", updAircraft.Eng4Mfg)
            .Parameters.AddWithValue("Eng4Model", updAircraft.Eng4Model)

            .Parameters.AddWithValue("Prop1Mfg", updAircraft.Prop1Mfg)
            .Parameters.AddWithValue("Prop1Model", updAircraft.Prop1Model)
            .Parameters.AddWithValue("Prop2Mfg", updAircraft.Prop2Mfg)
            .Parameters.AddWithValue("Prop2Model", updAircraft.Prop2Model)
            .Parameters.AddWithValue("Prop3Mfg", updAircraft.Prop3Mfg)
            .Parameters.AddWithValue("Prop3Model", updAircraft.Prop3Model)
            .Parameters.AddWithValue("Prop4Mfg", updAircraft.Prop4Mfg)
            .Parameters.AddWithValue("Prop4Model", updAircraft.Prop4Model)

            .Parameters.AddWithValue("APUMfg", updAircraft.APUMfg)
            .Parameters.AddWithValue("APUModel", updAircraft.APUModel)

            .Parameters.AddWithValue("Eng1HourMeter", updAircraft.Eng1HourMeter)
            .Parameters.AddWithValue("Eng2HourMeter", updAircraft.Eng2HourMeter)
            .Parameters.AddWithValue("Eng3HourMeter", updAircraft.Eng3HourMeter)
            .Parameters.AddWithValue("Eng4HourMeter", updAircraft.Eng4HourMeter)

            .Parameters.AddWithValue("Prop1HourMeter", updAircraft.Prop1HourMeter)
            .Parameters.AddWithValue("Prop2HourMeter", updAircraft.Prop2HourMeter)
            .Parameters.AddWithValue("Prop3HourMeter", updAircraft.Prop3HourMeter)
            .Parameters.AddWithValue("Prop4HourMeter", updAircraft.Prop4HourMeter)

            ' Added is always inserted as True for records created here. It is bound before
            ' APUHourMeter because that is the order of the last two columns, not the grouping of
            ' the hour meters above.
            .Parameters.AddWithValue("Added", True)
            .Parameters.AddWithValue("APUHourMeter", updAircraft.APUHourMeter)

            ' The command text is assigned last, just before execution. The parameter list must
            ' already hold all 143 values by now.
            .CommandText = sql1
            Try
                ' Only the execution itself is guarded. Failures while building parameters or
                ' opening the connection are not caught here.
                .ExecuteNonQuery()
            Catch ex As Exception
                ' On a failed insert the connection is closed before the error is shown. The same,
                ' now closed, connection object is still handed back through openedConnection
                ' below.
                conn.Close()
                AddAircraftReturn = False
                ' The exception message is shown to the user in a modal dialog, and the exception
                ' is not rethrown. Callers learn of the failure only through the False return
                ' value.
                MessageBox.Show(ex.Message, "Error Adding Aircraft", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End With

        ' Both success and insert failure reach this assignment. After success the caller receives
        ' an open connection and becomes responsible for closing it. After a caught insert error
        ' the caller receives the already closed connection.
        openedConnection = conn

        ' True means validation passed and the insert raised no exception. False means validation
        ' failed or the insert threw; the two cases can be told apart by whether openedConnection
        ' was set.
        Return AddAircraftReturn
    End Function
#End Region
End Class
