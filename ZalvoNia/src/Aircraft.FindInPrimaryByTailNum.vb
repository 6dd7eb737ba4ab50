' Looks up one aircraft record by tail number in the primary OleDb database and copies its columns
' onto a caller-supplied Aircraft object. The query runs through a data adapter into a DataSet
' table named Aircraft and skips rows flagged as deleted. The connection is closed as soon as the
' fill ends. An empty result shows a warning box and returns False with the target untouched;
' otherwise the first row is mapped field by field and True is returned. After mapping, SetTabText
' runs on the instance the method was called on, which is the same object as the target only when
' the caller passes Me.
Partial Public Class Aircraft


    ''' <summary>
    ''' aircraftItem must already be an existing instance, because the method only sets its
    ''' properties and never creates one. Passing Nothing fails at the first assignment after a
    ''' match. ByRef lets the caller see the changes, though a reference-type argument would carry
    ''' them even ByVal.
    ''' </summary>
    Public Function FindAircraftInPrimaryDB(ByVal sTailNum As String, _
                                            ByRef aircraftItem As Aircraft) As Boolean

        ' bRetVal becomes True only on the success path at the end. The no-match path returns
        ' False directly.
        Dim bRetVal As Boolean = False

        Dim iCount As Integer

        ' The query text is kept in the m_sSQLCmd field, so each call overwrites whatever command
        ' text an earlier method left there. The single ? is a positional OleDb placeholder, and
        ' Deleted = False keeps soft-deleted rows out of the search.
        m_sSQLCmd = "select * from Aircraft where Deleted = False and TailNum = ?"

        Dim Conn As New OleDb.OleDbConnection(m_PrimaryConnStr) 'opens db connection
        ' Open sits outside the Try, so a failure to connect throws straight to the caller with
        ' nothing to close. From here on, the Finally below owns closing the connection.
        Conn.Open()
        Dim da As New OleDb.OleDbDataAdapter(m_sSQLCmd, Conn) 'new data adapter
        ' OleDb binds parameters by position, not by the name given here. A Nothing tail number is
        ' sent as an empty string, so the query still runs and can match only rows whose TailNum
        ' is empty.
        da.SelectCommand.Parameters.AddWithValue("?", If(sTailNum, String.Empty))
        Dim aircraftDataSet As New DataSet 'creates a new dataset

        Try
            ' Fill adds a table named Aircraft to the DataSet, and the same name is used below to
            ' read it back, so both must change together. Any error from Fill still reaches the
            ' caller, but only after the Finally has closed the connection.
            da.Fill(aircraftDataSet, "Aircraft")
        Finally
            Conn.Close()
        End Try

        iCount = aircraftDataSet.Tables("Aircraft").Rows.Count
        ' With no match, the caller's object keeps its previous values and the user sees a modal
        ' warning before False comes back. A caller that shows its own not-found message would
        ' therefore show two.
        If (iCount = 0) Then
            MessageBox.Show("No aircraft records found during search!", "Warning", MessageBoxButtons.OK)
            Return False
        End If

        ' Only the first row is used. The query has no ORDER BY, so if several non-deleted rows
        ' share a tail number, the one used depends on the order the provider returns them.
        Dim r As DataRow = aircraftDataSet.Tables("Aircraft").Rows(0)

        ' Each column passes through a Util helper with a fallback chosen per field: -1 for ID,
        ' EngineCount, PropCount and LockedAt, 0 for hour, cycle and meter figures, and an empty
        ' string for text. Every named column must exist in the select * result, or the row lookup
        ' throws.
        aircraftItem.AircraftID = Util.NullSafeInteger(r("ID"), -1)
        aircraftItem.TailNum = Util.NullSafeString(r("TailNum"), "")
        aircraftItem.IsFixedWing = Util.NullSafeBoolean(r("IsFixedWing"))
        aircraftItem.CustName = Util.NullSafeString(r("CustName"), "")
        aircraftItem.CustCompany = Util.NullSafeString(r("CustCompany"), "")
        aircraftItem.Addr1 = Util.NullSafeString(r("Addr1"), "")
        aircraftItem.Addr2 = Util.NullSafeString(r("Addr2"), "")
        aircraftItem.City = Util.NullSafeString(r("City"), "")
        aircraftItem.State = Util.NullSafeString(r("State"), "")
        aircraftItem.ZIP = Util.NullSafeString(r("ZIP"), "")
        aircraftItem.Country = Util.NullSafeString(r("Country"), "")
        aircraftItem.Phone = Util.NullSafeString(r("Phone"), "")
        aircraftItem.Fax = Util.NullSafeString(r("Fax"), "")
        aircraftItem.Email = Util.NullSafeString(r("Email"), "")
        aircraftItem.CustNotes = Util.NullSafeString(r("CustNotes"), "")
        aircraftItem.CreatedBy = Util.NullSafeString(r("CreatedBy"), "")
        ' These two dates go through CDate rather than a Util helper. A DBNull in LastUpdatedOn or
        ' LastFlightDate makes CDate throw InvalidCastException, and the call then fails after the
        ' earlier fields of aircraftItem have already been set.
        aircraftItem.LastUpdatedOn = CDate(r("LastUpdatedOn"))
        aircraftItem.LastFlightDate = CDate(r("LastFlightDate"))

        ' Weight and load figures are copied as text, not numbers, so any arithmetic on them needs
        ' its own conversion.
        aircraftItem.EmptyWeight = Util.NullSafeString(r("EmptyWeight"), "")
        aircraftItem.EmptyWeightCG = Util.NullSafeString(r("EmptyWeightCG"), "")
        aircraftItem.UsefulLoad = Util.NullSafeString(r("UsefulLoad"), "")

        aircraftItem.EngineCount = Util.NullSafeInteger(r("EngineCount"), -1)
        aircraftItem.PropCount = Util.NullSafeInteger(r("PropCount"), -1)

        aircraftItem.Tab1Text = Util.NullSafeString(r("Tab1Text"), "")
        aircraftItem.Tab1Image = Util.NullSafeString(r("Tab1Image"), "")
        aircraftItem.Tab2Text = Util.NullSafeString(r("Tab2Text"), "")
        aircraftItem.Tab2Image = Util.NullSafeString(r("Tab2Image"), "")
        aircraftItem.Tab3Text = Util.NullSafeString(r("Tab3Text"), "")
        aircraftItem.Tab3Image = Util.NullSafeString(r("Tab3Image"), "")
        aircraftItem.Tab4Text = Util.NullSafeString(r("Tab4Text"), "")
        aircraftItem.Tab4Image = Util.NullSafeString(r("Tab4Image"), "")
        aircraftItem.Tab5Text = Util.NullSafeString(r("Tab5Text"), "")
        aircraftItem.Tab5Image = Util.NullSafeString(r("Tab5Image"), "")
        aircraftItem.Tab6Text = Util.NullSafeString(r("Tab6Text"), "")
        aircraftItem.Tab6Image = Util.NullSafeString(r("Tab6Image"), "")
        aircraftItem.Tab7Text = Util.NullSafeString(r("Tab7Text"), "")
        aircraftItem.Tab7Image = Util.NullSafeString(r("Tab7Image"), "")
        aircraftItem.Tab8Text = Util.NullSafeString(r("Tab8Text"), "")
        aircraftItem.Tab8Image = Util.NullSafeString(r("Tab8Image"), "")
        aircraftItem.Tab9Text = Util.NullSafeString(r("Tab9Text"), "")
        aircraftItem.Tab9Image = Util.NullSafeString(r("Tab9Image"), "")
        aircraftItem.Tab10Text = Util.NullSafeString(r("Tab10Text"), "")
        aircraftItem.Tab10Image = Util.NullSafeString(r("Tab10Image"), "")

        aircraftItem.AirframeMfg = Util.NullSafeString(r("AirframeMfg"), "")
        aircraftItem.AirframeModel = Util.NullSafeString(r("AirframeModel"), "")
        aircraftItem.AirframeSerialNum = Util.NullSafeString(r("AirframeSerialNum"), "")

        aircraftItem.AirframeHours = Util.NullSafeDouble(r("AirframeHours"), 0)
        aircraftItem.AirframeAvgHours = Util.NullSafeDouble(r("AirframeAvgHours"), 0)
        aircraftItem.AirframeCycles = Util.NullSafeDouble(r("AirframeCycles"), 0)
        aircraftItem.AirframeAvgCycles = Util.NullSafeDouble(r("AirframeAvgCycles"), 0)
        aircraftItem.AirframeRIN = Util.NullSafeDouble(r("AirframeRIN"), 0)
        aircraftItem.AirframeAvgRIN = Util.NullSafeDouble(r("AirframeAvgRIN"), 0)
        ' Landings is the one usage counter read as an Integer. The average beside it and the hour
        ' and cycle figures around it are Doubles.
        aircraftItem.AirframeLandings = Util.NullSafeInteger(r("AirframeLandings"), 0)
        aircraftItem.AirframeAvgLandings = Util.NullSafeDouble(r("AirframeAvgLandings"), 0)
        aircraftItem.AirframeHourMeter = Util.NullSafeDouble(r("AirframeHourMeter"), 0)

        ' Engine and propeller data come in four fixed slots each. All four slots are read
        ' whatever EngineCount and PropCount say, so unused slots carry their stored values or
        ' fallbacks.
        aircraftItem.Eng1Mfg = Util.NullSafeString(r("Eng1Mfg"), "")
        aircraftItem.Eng1Model = Util.NullSafeString(r("Eng1Model"), "")
        aircraftItem.Eng2Mfg = Util.NullSafeString(r("Eng2Mfg"), "")
        aircraftItem.Eng2Model = Util.NullSafeString(r("Eng2Model"), "")
        aircraftItem.Eng3Mfg = Util.NullSafeString(r("Eng3Mfg"), "")
        aircraftItem.Eng3Model = Util.NullSafeString(r("Eng3Model"), "")
        aircraftItem.Eng4Mfg = Util.NullSafeString(r("Eng4Mfg"), "")
        aircraftItem.Eng4Model = Util.NullSafeString(r("Eng4Model"), "")
        aircraftItem.Eng1SerialNum = Util.NullSafeString(r("Eng1SerialNum"), "")
        aircraftItem.Eng2SerialNum = Util.NullSafeString(r("Eng2SerialNum"), "")
        aircraftItem.Eng3SerialNum = Util.NullSafeString(r("Eng3SerialNum"), "")
        aircraftItem.Eng4SerialNum = Util.NullSafeString(r("Eng4SerialNum"), "")

        aircraftItem.Eng1Hours = Util.NullSafeDouble(r("Eng1Hours"), 0)
        aircraftItem.Eng2Hours = Util.NullSafeDouble(r("Eng2Hours"), 0)
        aircraftItem.Eng3Hours = Util.NullSafeDouble(r("Eng3Hours"), 0)
        aircraftItem.Eng4Hours = Util.NullSafeDouble(r("Eng4Hours"), 0)

        aircraftItem.Eng1AvgHours = Util.NullSafeDouble(r("Eng1AvgHours"), 0)
        aircraftItem.Eng2AvgHours = Util.NullSafeDouble(r("Eng2AvgHours"), 0)
        aircraftItem.Eng3AvgHours = Util.NullSafeDouble(r("Eng3AvgHours"), 0)
        aircraftItem.Eng4AvgHours = Util.NullSafeDouble(r("Eng4AvgHours"), 0)

        aircraftItem.Eng1Cycles = Util.NullSafeDouble(r("Eng1Cycles"), 0)
        aircraftItem.Eng2Cycles = Util.NullSafeDouble(r("Eng2Cycles"), 0)
        aircraftItem.Eng3Cycles = Util.NullSafeDouble(r("Eng3Cycles"), 0)
        aircraftItem.Eng4Cycles = Util.NullSafeDouble(r("Eng4Cycles"), 0)

        aircraftItem.Eng1AvgCycles = Util.NullSafeDouble(r("Eng1AvgCycles"), 0)
        aircraftItem.Eng2AvgCycles = Util.NullSafeDouble(r("Eng2AvgCycles"), 0)
        aircraftItem.Eng3AvgCycles = Util.NullSafeDouble(r("Eng3AvgCycles"), 0)
        aircraftItem.Eng4AvgCycles = Util.NullSafeDouble(r("Eng4AvgCycles"), 0)

        aircraftItem.Eng1HourMeter = Util.NullSafeDouble(r("Eng1HourMeter"), 0)
        aircraftItem.Eng2HourMeter = Util.NullSafeDouble(r("Eng2HourMeter"), 0)
        aircraftItem.Eng3HourMeter = Util.NullSafeDouble(r("Eng3HourMeter"), 0)
        aircraftItem.Eng4HourMeter = Util.NullSafeDouble(r("Eng4HourMeter"), 0)

        aircraftItem.Eng1Location = Util.NullSafeString(r("Eng1Location"), "")
        aircraftItem.Eng2Location = Util.NullSafeString(r("Eng2Location"), "")
        aircraftItem.Eng3Location = Util.NullSafeString(r("Eng3Location"), "")
        aircraftItem.Eng4Location = Util.NullSafeString(r("Eng4Location"), "")

        aircraftItem.Prop1Mfg = Util.NullSafeString(r("Prop1Mfg"), "")
        aircraftItem.Prop1Model = Util.NullSafeString(r("Prop1Model"), "")
        aircraftItem.Prop2Mfg = Util.NullSafeString(r("Prop2Mfg"), "")
        aircraftItem.Prop2Model = Util.NullSafeString(r("Prop2Model"), "")
        aircraftItem.Prop3Mfg = Util.NullSafeString(r("Prop3Mfg"), "")
        aircraftItem.Prop3Model = Util.NullSafeString(r("Prop3Model"), "")
        aircraftItem.Prop4Mfg = Util.NullSafeString(r("Prop4Mfg"), "")
        aircraftItem.Prop4Model = Util.NullSafeString(r("Prop4Model"), "")

        aircraftItem.Prop1Location = Util.NullSafeString(r("Prop1Location"), "")
        aircraftItem.Prop2Location = Util.NullSafeString(r("Prop2Location"), "")
        aircraftItem.Prop3Location = Util.NullSafeString(r("Prop3Location"), "")
        aircraftItem.Prop4Location = Util.NullSafeString(r("Prop4Location"), "")
        aircraftItem.APULocation = Util.NullSafeString(r("APULocation"), "")

        aircraftItem.Prop1SerialNum = Util.NullSafeString(r("Prop1SerialNum"), "")
        aircraftItem.Prop2SerialNum = Util.NullSafeString(r("Prop2SerialNum"), "")
        aircraftItem.Prop3SerialNum = Util.NullSafeString(r("Prop3SerialNum"), "")
        aircraftItem.Prop4SerialNum = Util.NullSafeString(r("Prop4SerialNum"), "")

        aircraftItem.Prop1Hours = Util.NullSafeDouble(r("Prop1Hours"), 0)
        aircraftItem.Prop2Hours = Util.NullSafeDouble(r("Prop2Hours"), 0)
        aircraftItem.Prop3Hours = Util.NullSafeDouble(r("Prop3Hours"), 0)
        aircraftItem.Prop4Hours = Util.NullSafeDouble(r("Prop4Hours"), 0)

        aircraftItem.Prop1AvgHours = Util.NullSafeDouble(r("Prop1AvgHours"), 0)
        aircraftItem.Prop2AvgHours = Util.NullSafeDouble(r("Prop2AvgHours"), 0)
        aircraftItem.Prop3AvgHours = Util.NullSafeDouble(r("Prop3AvgHours"), 0)
        aircraftItem.Prop4AvgHours = Util.NullSafeDouble(r("Prop4AvgHours"), 0)

        aircraftItem.Prop1Cycles = Util.NullSafeDouble(r("Prop1Cycles"), 0)
        aircraftItem.Prop2Cycles = Util.NullSafeDouble(r("Prop2Cycles"), 0)
        aircraftItem.Prop3Cycles = Util.NullSafeDouble(r("Prop3Cycles"), 0)
        aircraftItem.Prop4Cycles = Util.NullSafeDouble(r("Prop4Cycles"), 0)

        aircraftItem.Prop1AvgCycles = Util.NullSafeDouble(r("Prop1AvgCycles"), 0)
        aircraftItem.Prop2AvgCycles = Util.NullSafeDouble(r("Prop2AvgCycles"), 0)
        aircraftItem.Prop3AvgCycles = Util.NullSafeDouble(r("Prop3AvgCycles"), 0)
        aircraftItem.Prop4AvgCycles = Util.NullSafeDouble(r("Prop4AvgCycles"), 0)

        aircraftItem.Prop1HourMeter = Util.NullSafeDouble(r("Prop1HourMeter"), 0)
        aircraftItem.Prop2HourMeter = Util.NullSafeDouble(r("Prop2HourMeter"), 0)
        aircraftItem.Prop3HourMeter = Util.NullSafeDouble(r("Prop3HourMeter"), 0)
        aircraftItem.Prop4HourMeter = Util.NullSafeDouble(r("Prop4HourMeter"), 0)

        aircraftItem.APUMfg = Util.NullSafeString(r("APUMfg"), "")
        aircraftItem.APUModel = Util.NullSafeString(r("APUModel"), "")
        aircraftItem.APUSerialNum = Util.NullSafeString(r("APUSerialNum"), "")
        aircraftItem.APUHours = Util.NullSafeDouble(r("APUHours"), 0)
        aircraftItem.APUAvgHours = Util.NullSafeDouble(r("APUAvgHours"), 0)
        aircraftItem.APUCycles = Util.NullSafeDouble(r("APUCycles"), 0)
        aircraftItem.APUAvgCycles = Util.NullSafeDouble(r("APUAvgCycles"), 0)
        aircraftItem.APUHourMeter = Util.NullSafeDouble(r("APUHourMeter"), 0)

        aircraftItem.CustNotes = Util.NullSafeString(r("CustNotes"), "")

        aircraftItem.AirframeNotes = Util.NullSafeString(r("AirframeNotes"), "")
        aircraftItem.Eng1Notes = Util.NullSafeString(r("Eng1Notes"), "")
        aircraftItem.Eng2Notes = Util.NullSafeString(r("Eng2Notes"), "")
        aircraftItem.Eng3Notes = Util.NullSafeString(r("Eng3Notes"), "")
        aircraftItem.Eng4Notes = Util.NullSafeString(r("Eng4Notes"), "")
        aircraftItem.Prop1Notes = Util.NullSafeString(r("Prop1Notes"), "")
        aircraftItem.Prop2Notes = Util.NullSafeString(r("Prop2Notes"), "")
        aircraftItem.Prop3Notes = Util.NullSafeString(r("Prop3Notes"), "")
        aircraftItem.Prop4Notes = Util.NullSafeString(r("Prop4Notes"), "")
        aircraftItem.APUNotes = Util.NullSafeString(r("APUNotes"), "")

        ' The lock fields are copied as stored. Nothing here checks or sets the lock, so loading a
        ' record this way does not claim it.
        aircraftItem.RecLocked = Util.NullSafeBoolean(r("RecLocked"))
        aircraftItem.LockedBy = Util.NullSafeString(r("LockedBy"), "")
        aircraftItem.LockedAt = Util.NullSafeInteger(r("LockedAt"), -1)

        ' SetTabText runs only after every field is copied. It sees the freshly loaded record only
        ' when aircraftItem is Me; for any other target it works on this instance's own fields.
        Me.SetTabText()

        bRetVal = True

        ' True here means a row was found and every field was copied. Database and conversion
        ' failures surface as exceptions, not as a False return.
        Return bRetVal

    End Function

End Class
