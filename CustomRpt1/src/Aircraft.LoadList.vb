' Reads every Aircraft table row whose Deleted flag is False, ordered by TailNum, and appends one
' new Aircraft per row to a list the caller supplies. The query runs on a connection built from
' m_PrimaryConnStr, and the command text is stored in the m_sSQLCmd field first, so that field is
' overwritten on each call. The connection is opened, used to fill a DataSet and closed before any
' row is read, so the copy loop runs entirely on disconnected data. The result is True when at
' least one row was loaded and False when the query returned none. The list is never cleared, so
' items already in it stay ahead of the new ones.
Partial Public Class Aircraft

    ''' <summary>
    ''' The list must already exist, because the method only calls Add on it; the new aircraft
    ''' follow whatever it held before the call.
    ''' </summary>
    Function LoadAircrafts(ByRef aircraftArray As ArrayList) As Boolean
        ' Stays False unless the row-count check below passes, and that default is what the early
        ' exit returns.
        Dim bAns As Boolean = False
        Dim iAircraftCount As Integer
        Dim dsSO As DataSet
        Dim daSO As OleDb.OleDbDataAdapter
        Dim conSO As OleDb.OleDbConnection
        Dim oAircraft As Aircraft
        Dim drSO As DataRow

        ' Rows flagged Deleted are left out. The ascending TailNum order becomes the order of
        ' items added to the list, for example tails "N100" then "N200".
        m_sSQLCmd = "select * from Aircraft where Deleted=False Order by TailNum ASC"

        ' There is no Try block here, so a failure in Open or Fill reaches the caller before
        ' anything is added to the list.
        conSO = New OleDb.OleDbConnection(m_PrimaryConnStr)
        conSO.Open()
        daSO = New OleDb.OleDbDataAdapter(m_sSQLCmd, conSO)
        dsSO = New DataSet
        ' The table is named "Aircraft" here, and both the count and the loop below look it up by
        ' that same name.
        daSO.Fill(dsSO, "Aircraft")
        ' Closed straight after Fill, because every later step reads the in-memory copy and needs
        ' no open connection.
        conSO.Close()
        conSO.Dispose()
        conSO = Nothing

        iAircraftCount = dsSO.Tables("Aircraft").Rows.Count
        ' With zero rows the function returns the initial False and leaves the caller's list as it
        ' was.
        If iAircraftCount = 0 Then
            ' no aircrafts.
            Exit Function
        End If

        ' Set before the loop, so once a row exists the result is True even though the loop is
        ' what adds the items.
        bAns = True

        drSO = dsSO.Tables("Aircraft").Rows(0)
        ' Each row produces exactly one Aircraft, added at the end of its pass, so list positions
        ' follow the query's TailNum order.
        For Each drSO In dsSO.Tables("Aircraft").Rows
            oAircraft = New Aircraft
            oAircraft = New Aircraft
            ' ID, EngineCount, PropCount and LockedAt pass -1 as the second argument to their
            ' helper, while hour, cycle and meter fields pass 0.
            oAircraft.AircraftID = Util.NullSafeInteger(drSO("ID"), -1)
            oAircraft.TailNum = Util.NullSafeString(drSO("TailNum"), "")
            ' The Boolean helper is called with the column value only, unlike the string, integer
            ' and double helpers, which also take a second argument.
            oAircraft.IsFixedWing = Util.NullSafeBoolean(drSO("IsFixedWing"))
            oAircraft.CustName = Util.NullSafeString(drSO("CustName"), "")
            oAircraft.CustCompany = Util.NullSafeString(drSO("CustCompany"), "")
            oAircraft.Addr1 = Util.NullSafeString(drSO("Addr1"), "")
            oAircraft.Addr2 = Util.NullSafeString(drSO("Addr2"), "")
            oAircraft.City = Util.NullSafeString(drSO("City"), "")
            oAircraft.State = Util.NullSafeString(drSO("State"), "")
            oAircraft.ZIP = Util.NullSafeString(drSO("ZIP"), "")
            oAircraft.Country = Util.NullSafeString(drSO("Country"), "")
            oAircraft.Phone = Util.NullSafeString(drSO("Phone"), "")
            oAircraft.Fax = Util.NullSafeString(drSO("Fax"), "")
            oAircraft.Email = Util.NullSafeString(drSO("Email"), "")
            oAircraft.CustNotes = Util.NullSafeString(drSO("CustNotes"), "")
            oAircraft.CreatedBy = Util.NullSafeString(drSO("CreatedBy"), "")
            ' These two dates go through CDate with no null-safe helper, so each row must hold a
            ' value CDate can convert; a DBNull in either column raises an exception and stops the
            ' load partway through the list.
            oAircraft.LastUpdatedOn = CDate(drSO("LastUpdatedOn"))
            oAircraft.LastFlightDate = CDate(drSO("LastFlightDate"))
            ' Engine and propeller counts are copied as stored. The slot fields below are read for
            ' all four positions whatever these counts say.
            oAircraft.EngineCount = Util.NullSafeInteger(drSO("EngineCount"), -1)
            oAircraft.PropCount = Util.NullSafeInteger(drSO("PropCount"), -1)
            ' Ten text and image pairs follow, each read as a string with "" as the second
            ' argument.
            oAircraft.Tab1Text = Util.NullSafeString(drSO("Tab1Text"), "")
            oAircraft.Tab1Image = Util.NullSafeString(drSO("Tab1Image"), "")
            oAircraft.Tab2Text = Util.NullSafeString(drSO("Tab2Text"), "")
            oAircraft.Tab2Image = Util.NullSafeString(drSO("Tab2Image"), "")
            oAircraft.Tab3Text = Util.NullSafeString(drSO("Tab3Text"), "")
            oAircraft.Tab3Image = Util.NullSafeString(drSO("Tab3Image"), "")
            oAircraft.Tab4Text = Util.NullSafeString(drSO("Tab4Text"), "")
            oAircraft.Tab4Image = Util.NullSafeString(drSO("Tab4Image"), "")
            oAircraft.Tab5Text = Util.NullSafeString(drSO("Tab5Text"), "")
            oAircraft.Tab5Image = Util.NullSafeString(drSO("Tab5Image"), "")
            oAircraft.Tab6Text = Util.NullSafeString(drSO("Tab6Text"), "")
            oAircraft.Tab6Image = Util.NullSafeString(drSO("Tab6Image"), "")
            oAircraft.Tab7Text = Util.NullSafeString(drSO("Tab7Text"), "")
            oAircraft.Tab7Image = Util.NullSafeString(drSO("Tab7Image"), "")
            oAircraft.Tab8Text = Util.NullSafeString(drSO("Tab8Text"), "")
            oAircraft.Tab8Image = Util.NullSafeString(drSO("Tab8Image"), "")
            oAircraft.Tab9Text = Util.NullSafeString(drSO("Tab9Text"), "")
            oAircraft.Tab9Image = Util.NullSafeString(drSO("Tab9Image"), "")
            oAircraft.Tab10Text = Util.NullSafeString(drSO("Tab10Text"), "")
            oAircraft.Tab10Image = Util.NullSafeString(drSO("Tab10Image"), "")
            oAircraft.AirframeSerialNum = Util.NullSafeString(drSO("AirframeSerialNum"), "")
            ' Airframe measures are read as Double with 0 as the second argument, except
            ' AirframeLandings, which is read as an Integer.
            oAircraft.AirframeHours = Util.NullSafeDouble(drSO("AirframeHours"), 0)
            oAircraft.AirframeCycles = Util.NullSafeDouble(drSO("AirframeCycles"), 0)
            oAircraft.AirframeRIN = Util.NullSafeDouble(drSO("AirframeRIN"), 0)
            oAircraft.AirframeAvgRIN = Util.NullSafeDouble(drSO("AirframeAvgRIN"), 0)
            oAircraft.AirframeHourMeter = Util.NullSafeDouble(drSO("AirframeHourMeter"), 0)
            oAircraft.AirframeAvgLandings = Util.NullSafeDouble(drSO("AirframeAvgLandings"), 0)
            oAircraft.AirframeLandings = Util.NullSafeInteger(drSO("AirframeLandings"), 0)
            ' Engine slots 1 to 4 are read for every row, so the table must have all of these
            ' columns; reading a column name that does not exist in the DataRow raises an
            ' exception.
            oAircraft.Eng1Mfg = Util.NullSafeString(drSO("Eng1Mfg"), "")
            oAircraft.Eng1Model = Util.NullSafeString(drSO("Eng1Model"), "")
            oAircraft.Eng2Mfg = Util.NullSafeString(drSO("Eng2Mfg"), "")
            oAircraft.Eng2Model = Util.NullSafeString(drSO("Eng2Model"), "")
            oAircraft.Eng3Mfg = Util.NullSafeString(drSO("Eng3Mfg"), "")
            oAircraft.Eng3Model = Util.NullSafeString(drSO("Eng3Model"), "")
            oAircraft.Eng4Mfg = Util.NullSafeString(drSO("Eng4Mfg"), "")
            oAircraft.Eng4Model = Util.NullSafeString(drSO("Eng4Model"), "")
            oAircraft.Eng1SerialNum = Util.NullSafeString(drSO("Eng1SerialNum"), "")
            oAircraft.Eng2SerialNum = Util.NullSafeString(drSO("Eng2SerialNum"), "")
            oAircraft.Eng3SerialNum = Util.NullSafeString(drSO("Eng3SerialNum"), "")
            oAircraft.Eng4SerialNum = Util.NullSafeString(drSO("Eng4SerialNum"), "")
            oAircraft.Eng1Location = Util.NullSafeString(drSO("Eng1Location"), "")
            oAircraft.Eng2Location = Util.NullSafeString(drSO("Eng2Location"), "")
            oAircraft.Eng3Location = Util.NullSafeString(drSO("Eng3Location"), "")
            oAircraft.Eng4Location = Util.NullSafeString(drSO("Eng4Location"), "")
            oAircraft.Eng1Location = Util.NullSafeString(drSO("Eng1Location"), "")
            oAircraft.Eng2Location = Util.NullSafeString(drSO("Eng2Location"), "")
            oAircraft.Eng3Location = Util.NullSafeString(drSO("Eng3Location"), "")
            oAircraft.Eng4Location = Util.NullSafeString(drSO("Eng4Location"), "")
            oAircraft.APULocation = Util.NullSafeString(drSO("APULocation"), "")
            ' Each engine slot gets hours, average hours, cycles, average cycles and an hour
            ' meter, all as Double with 0 as the second argument.
            oAircraft.Eng1Hours = Util.NullSafeDouble(drSO("Eng1Hours"), 0)
            oAircraft.Eng2Hours = Util.NullSafeDouble(drSO("Eng2Hours"), 0)
            oAircraft.Eng3Hours = Util.NullSafeDouble(drSO("Eng3Hours"), 0)
            oAircraft.Eng4Hours = Util.NullSafeDouble(drSO("Eng4Hours"), 0)
            oAircraft.Eng1AvgHours = Util.NullSafeDouble(drSO("Eng1AvgHours"), 0)
            oAircraft.Eng2AvgHours = Util.NullSafeDouble(drSO("Eng2AvgHours"), 0)
            oAircraft.Eng3AvgHours = Util.NullSafeDouble(drSO("Eng3AvgHours"), 0)
            oAircraft.Eng4AvgHours = Util.NullSafeDouble(drSO("Eng4AvgHours"), 0)
            oAircraft.Eng1Cycles = Util.NullSafeDouble(drSO("Eng1Cycles"), 0)
            oAircraft.Eng2Cycles = Util.NullSafeDouble(drSO("Eng2Cycles"), 0)
            oAircraft.Eng3Cycles = Util.NullSafeDouble(drSO("Eng3Cycles"), 0)
            oAircraft.Eng4Cycles = Util.NullSafeDouble(drSO("Eng4Cycles"), 0)
            oAircraft.Eng1AvgCycles = Util.NullSafeDouble(drSO("Eng1AvgCycles"), 0)
            oAircraft.Eng2AvgCycles = Util.NullSafeDouble(drSO("Eng2AvgCycles"), 0)
            oAircraft.Eng3AvgCycles = Util.NullSafeDouble(drSO("Eng3AvgCycles"), 0)
            oAircraft.Eng4AvgCycles = Util.NullSafeDouble(drSO("Eng4AvgCycles"), 0)
            oAircraft.Eng1HourMeter = Util.NullSafeDouble(drSO("Eng1HourMeter"), 0)
            oAircraft.Eng2HourMeter = Util.NullSafeDouble(drSO("Eng2HourMeter"), 0)
            oAircraft.Eng3HourMeter = Util.NullSafeDouble(drSO("Eng3HourMeter"), 0)
            oAircraft.Eng4HourMeter = Util.NullSafeDouble(drSO("Eng4HourMeter"), 0)
            ' Propeller slots 1 to 4 repeat the engine pattern: maker, model and serial strings
            ' first, then the five Double measures.
            oAircraft.Prop1Mfg = Util.NullSafeString(drSO("Prop1Mfg"), "")
            oAircraft.Prop1Model = Util.NullSafeString(drSO("Prop1Model"), "")
            oAircraft.Prop2Mfg = Util.NullSafeString(drSO("Prop2Mfg"), "")
            oAircraft.Prop2Model = Util.NullSafeString(drSO("Prop2Model"), "")
            oAircraft.Prop3Mfg = Util.NullSafeString(drSO("Prop3Mfg"), "")
            oAircraft.Prop3Model = Util.NullSafeString(drSO("Prop3Model"), "")
            oAircraft.Prop4Mfg = Util.NullSafeString(drSO("Prop4Mfg"), "")
            oAircraft.Prop4Model = Util.NullSafeString(drSO("Prop4Model"), "")
            oAircraft.Prop1SerialNum = Util.NullSafeString(drSO("Prop1SerialNum"), "")
            oAircraft.Prop2SerialNum = Util.NullSafeString(drSO("Prop2SerialNum"), "")
            oAircraft.Prop3SerialNum = Util.NullSafeString(drSO("Prop3SerialNum"), "")
            oAircraft.Prop4SerialNum = Util.NullSafeString(drSO("Prop4SerialNum"), "")
            oAircraft.Prop1Hours = Util.NullSafeDouble(drSO("Prop1Hours"), 0)
            oAircraft.Prop2Hours = Util.NullSafeDouble(drSO("Prop2Hours"), 0)
            oAircraft.Prop3Hours = Util.NullSafeDouble(drSO("Prop3Hours"), 0)
            oAircraft.Prop4Hours = Util.NullSafeDouble(drSO("Prop4Hours"), 0)
            oAircraft.Prop1AvgHours = Util.NullSafeDouble(drSO("Prop1AvgHours"), 0)
            oAircraft.Prop2AvgHours = Util.NullSafeDouble(drSO("Prop2AvgHours"), 0)
            oAircraft.Prop3AvgHours = Util.NullSafeDouble(drSO("Prop3AvgHours"), 0)
            oAircraft.Prop4AvgHours = Util.NullSafeDouble(drSO("Prop4AvgHours"), 0)
            oAircraft.Prop1Cycles = Util.NullSafeDouble(drSO("Prop1Cycles"), 0)
            oAircraft.Prop2Cycles = Util.NullSafeDouble(drSO("Prop2Cycles"), 0)
            oAircraft.Prop3Cycles = Util.NullSafeDouble(drSO("Prop3Cycles"), 0)
            oAircraft.Prop4Cycles = Util.NullSafeDouble(drSO("Prop4Cycles"), 0)
            oAircraft.Prop1AvgCycles = Util.NullSafeDouble(drSO("Prop1AvgCycles"), 0)
            oAircraft.Prop2AvgCycles = Util.NullSafeDouble(drSO("Prop2AvgCycles"), 0)
            oAircraft.Prop3AvgCycles = Util.NullSafeDouble(drSO("Prop3AvgCycles"), 0)
            oAircraft.Prop4AvgCycles = Util.NullSafeDouble(drSO("Prop4AvgCycles"), 0)
            oAircraft.Prop1HourMeter = Util.NullSafeDouble(drSO("Prop1HourMeter"), 0)
            oAircraft.Prop2HourMeter = Util.NullSafeDouble(drSO("Prop2HourMeter"), 0)
            oAircraft.Prop3HourMeter = Util.NullSafeDouble(drSO("Prop3HourMeter"), 0)
            oAircraft.Prop4HourMeter = Util.NullSafeDouble(drSO("Prop4HourMeter"), 0)
            ' The single APU gets the same serial, hours, cycles and hour-meter set as one engine
            ' slot. Its location was read earlier with the engine locations.
            oAircraft.APUSerialNum = Util.NullSafeString(drSO("APUSerialNum"), "")
            oAircraft.APUHours = Util.NullSafeDouble(drSO("APUHours"), 0)
            oAircraft.APUAvgHours = Util.NullSafeDouble(drSO("APUAvgHours"), 0)
            oAircraft.APUCycles = Util.NullSafeDouble(drSO("APUCycles"), 0)
            oAircraft.APUAvgCycles = Util.NullSafeDouble(drSO("APUAvgCycles"), 0)
            oAircraft.APUHourMeter = Util.NullSafeDouble(drSO("APUHourMeter"), 0)
            ' Free-text notes are read one per component: airframe, four engines, four propellers
            ' and the APU.
            oAircraft.AirframeNotes = Util.NullSafeString(drSO("AirframeNotes"), "")
            oAircraft.Eng1Notes = Util.NullSafeString(drSO("Eng1Notes"), "")
            oAircraft.Eng2Notes = Util.NullSafeString(drSO("Eng2Notes"), "")
            oAircraft.Eng3Notes = Util.NullSafeString(drSO("Eng3Notes"), "")
            oAircraft.Eng4Notes = Util.NullSafeString(drSO("Eng4Notes"), "")
            oAircraft.Prop1Notes = Util.NullSafeString(drSO("Prop1Notes"), "")
            oAircraft.Prop2Notes = Util.NullSafeString(drSO("Prop2Notes"), "")
            oAircraft.Prop3Notes = Util.NullSafeString(drSO("Prop3Notes"), "")
            oAircraft.Prop4Notes = Util.NullSafeString(drSO("Prop4Notes"), "")
            oAircraft.APUNotes = Util.NullSafeString(drSO("APUNotes"), "")
            ' Lock state is copied as stored, and LockedAt is read as an Integer. This method only
            ' reads these values; it never sets or clears them.
            oAircraft.RecLocked = Util.NullSafeBoolean(drSO("RecLocked"))
            oAircraft.LockedBy = Util.NullSafeString(drSO("LockedBy"), "")
            oAircraft.LockedAt = Util.NullSafeInteger(drSO("LockedAt"), -1)
            ' The object is added only after every field is assigned, so if a conversion fails
            ' mid-row the list holds only the fully built earlier rows.
            aircraftArray.Add(oAircraft)
        Next

        ' The DataSet is released after the loop, once its values have been assigned to the new
        ' Aircraft objects.
        dsSO.Dispose()
        dsSO = Nothing

        Return bAns
    End Function

End Class
