' Looks up one non-deleted aircraft record by tail number in the work database and copies its
' columns onto an existing Aircraft object supplied by the caller. It runs a parameterized OleDb
' query, fills a DataSet, and closes the connection before any mapping starts. It then reads the
' first returned row, converting each column through the Util helpers. A missing record produces a
' warning dialog and a False result. A True result means every column was copied.
Partial Public Class Aircraft
    ''' <summary>
    ''' The caller must pass an existing Aircraft in aircraftItem, because the method assigns its
    ''' properties directly and never creates one. On a False return the object is left untouched.
    ''' The return value is True only after the whole row has been copied.
    ''' </summary>
    Public Function FindAircraftInWorkDB(ByVal sTailNum As String, ByRef aircraftItem As Aircraft) As Boolean
        Dim bFound As Boolean = False

        ' The query is stored in the instance field m_sSQLCmd, so that field holds this text after
        ' the call. Rows flagged Deleted are excluded, so a soft-deleted aircraft is reported as
        ' not found.
        m_sSQLCmd = "select * from Aircraft where Deleted = False and TailNum = ?"
        ' The connection is opened before the Try block, so an exception from Open goes straight
        ' to the caller with nothing filled.
        Dim srcConnection As New OleDb.OleDbConnection(m_WorkConnStr)
        srcConnection.Open()
        Dim srcDataAdapter As New OleDb.OleDbDataAdapter(m_sSQLCmd, srcConnection)
        ' OleDb binds parameters by position, not by name, so this single value fills the one ? in
        ' the query. A Nothing tail number is sent as an empty string. In that case the query
        ' matches only rows whose TailNum is an empty string.
        srcDataAdapter.SelectCommand.Parameters.AddWithValue("?", If(sTailNum, ""))
        Dim srcDataSet As New DataSet
        Try
            ' The result table is named "Aircraft" here, and the lookups below use that same name.
            ' Renaming one without the other would break the lookup.
            srcDataAdapter.Fill(srcDataSet, "Aircraft")
        Finally
            ' The Finally block closes the connection even when Fill throws, and the exception
            ' still reaches the caller. All later work uses the in-memory DataSet only.
            srcConnection.Close()
        End Try
        Dim iRowCount As Integer = srcDataSet.Tables("Aircraft").Rows.Count
        ' An empty result means no matching non-deleted tail number exists.
        If iRowCount = 0 Then
            ' The modal warning blocks the calling thread until the user dismisses it, so this
            ' method shows UI as well as returning False.
            MessageBox.Show("No aircraft records found during search!", "Warning", MessageBoxButtons.OK)
            Return False
        End If
        Dim dRow As DataRow
        ' Only the first row is used. The query has no ORDER BY, so if two non-deleted rows share
        ' a tail number, the provider decides which one is returned.
        dRow = srcDataSet.Tables("Aircraft").Rows(0)
        ' Each dRow("name") lookup requires that column to exist in the select * result, because
        ' DataRow throws for an unknown column name. Any renamed or dropped table column therefore
        ' fails here at run time. The second argument to each Util helper is the fallback the code
        ' supplies for that field. ID uses -1.
        aircraftItem.AircraftID = Util.NullSafeInteger(dRow("ID"), -1)
        aircraftItem.TailNum = Util.NullSafeString(dRow("TailNum"), "")
        aircraftItem.IsFixedWing = Util.NullSafeBoolean(dRow("IsFixedWing"))
        aircraftItem.CustName = Util.NullSafeString(dRow("CustName"), "")
        aircraftItem.CustCompany = Util.NullSafeString(dRow("CustCompany"), "")
        aircraftItem.Addr1 = Util.NullSafeString(dRow("Addr1"), "")
        aircraftItem.Addr2 = Util.NullSafeString(dRow("Addr2"), "")
        aircraftItem.City = Util.NullSafeString(dRow("City"), "")
        aircraftItem.State = Util.NullSafeString(dRow("State"), "")
        aircraftItem.ZIP = Util.NullSafeString(dRow("ZIP"), "")
        aircraftItem.Country = Util.NullSafeString(dRow("Country"), "")
        aircraftItem.Phone = Util.NullSafeString(dRow("Phone"), "")
        aircraftItem.Fax = Util.NullSafeString(dRow("Fax"), "")
        aircraftItem.Email = Util.NullSafeString(dRow("Email"), "")
        aircraftItem.CustNotes = Util.NullSafeString(dRow("CustNotes"), "")
        aircraftItem.CreatedBy = Util.NullSafeString(dRow("CreatedBy"), "")
        ' These two dates are converted with CDate and no fallback. A DBNull in LastUpdatedOn or
        ' LastFlightDate therefore throws an InvalidCastException. By then the connection is
        ' closed, and the fields assigned above are already set on aircraftItem, so the caller
        ' gets an exception and a partly filled object.
        aircraftItem.LastUpdatedOn = CDate(dRow("LastUpdatedOn"))
        aircraftItem.LastFlightDate = CDate(dRow("LastFlightDate"))
        ' EmptyWeight, EmptyWeightCG and UsefulLoad are read as strings, not numbers. Any
        ' arithmetic on them needs a separate conversion.
        aircraftItem.EmptyWeight = Util.NullSafeString(dRow("EmptyWeight"), "")
        aircraftItem.EmptyWeightCG = Util.NullSafeString(dRow("EmptyWeightCG"), "")
        aircraftItem.UsefulLoad = Util.NullSafeString(dRow("UsefulLoad"), "")
        ' Both counts use -1 as their fallback, unlike the 0 used for hours and cycles below. A
        ' missing count can therefore be told apart from a stored count of zero.
        aircraftItem.EngineCount = Util.NullSafeInteger(dRow("EngineCount"), -1)
        aircraftItem.PropCount = Util.NullSafeInteger(dRow("PropCount"), -1)
        ' The ten tabs are read as text and image pairs, both as strings with an empty-string
        ' fallback.
        aircraftItem.Tab1Text = Util.NullSafeString(dRow("Tab1Text"), "")
        aircraftItem.Tab1Image = Util.NullSafeString(dRow("Tab1Image"), "")
        aircraftItem.Tab2Text = Util.NullSafeString(dRow("Tab2Text"), "")
        aircraftItem.Tab2Image = Util.NullSafeString(dRow("Tab2Image"), "")
        aircraftItem.Tab3Text = Util.NullSafeString(dRow("Tab3Text"), "")
        aircraftItem.Tab3Image = Util.NullSafeString(dRow("Tab3Image"), "")
        aircraftItem.Tab4Text = Util.NullSafeString(dRow("Tab4Text"), "")
        aircraftItem.Tab4Image = Util.NullSafeString(dRow("Tab4Image"), "")
        aircraftItem.Tab5Text = Util.NullSafeString(dRow("Tab5Text"), "")
        aircraftItem.Tab5Image = Util.NullSafeString(dRow("Tab5Image"), "")
        aircraftItem.Tab6Text = Util.NullSafeString(dRow("Tab6Text"), "")
        aircraftItem.Tab6Image = Util.NullSafeString(dRow("Tab6Image"), "")
        aircraftItem.Tab7Text = Util.NullSafeString(dRow("Tab7Text"), "")
        aircraftItem.Tab7Image = Util.NullSafeString(dRow("Tab7Image"), "")
        aircraftItem.Tab8Text = Util.NullSafeString(dRow("Tab8Text"), "")
        aircraftItem.Tab8Image = Util.NullSafeString(dRow("Tab8Image"), "")
        aircraftItem.Tab9Text = Util.NullSafeString(dRow("Tab9Text"), "")
        aircraftItem.Tab9Image = Util.NullSafeString(dRow("Tab9Image"), "")
        aircraftItem.Tab10Text = Util.NullSafeString(dRow("Tab10Text"), "")
        aircraftItem.Tab10Image = Util.NullSafeString(dRow("Tab10Image"), "")
        aircraftItem.AirframeMfg = Util.NullSafeString(dRow("AirframeMfg"), "")
        aircraftItem.AirframeModel = Util.NullSafeString(dRow("AirframeModel"), "")
        aircraftItem.AirframeSerialNum = Util.NullSafeString(dRow("AirframeSerialNum"), "")
        ' All airframe hour, cycle and RIN figures are read as Double with a 0 fallback. A missing
        ' value is indistinguishable from a real zero.
        aircraftItem.AirframeHours = Util.NullSafeDouble(dRow("AirframeHours"), 0)
        aircraftItem.AirframeAvgHours = Util.NullSafeDouble(dRow("AirframeAvgHours"), 0)
        aircraftItem.AirframeCycles = Util.NullSafeDouble(dRow("AirframeCycles"), 0)
        aircraftItem.AirframeAvgCycles = Util.NullSafeDouble(dRow("AirframeAvgCycles"), 0)
        aircraftItem.AirframeRIN = Util.NullSafeDouble(dRow("AirframeRIN"), 0)
        aircraftItem.AirframeAvgRIN = Util.NullSafeDouble(dRow("AirframeAvgRIN"), 0)
        ' AirframeLandings is the only airframe figure read as Integer, while its average beside
        ' it is read as Double.
        aircraftItem.AirframeLandings = Util.NullSafeInteger(dRow("AirframeLandings"), 0)
        aircraftItem.AirframeAvgLandings = Util.NullSafeDouble(dRow("AirframeAvgLandings"), 0)
        aircraftItem.AirframeHourMeter = Util.NullSafeDouble(dRow("AirframeHourMeter"), 0)
        aircraftItem.Eng1Mfg = Util.NullSafeString(dRow("Eng1Mfg"), "")
        aircraftItem.Eng1Model = Util.NullSafeString(dRow("Eng1Model"), "")
        aircraftItem.Eng2Mfg = Util.NullSafeString(dRow("Eng2Mfg"), "")
        aircraftItem.Eng2Model = Util.NullSafeString(dRow("Eng2Model"), "")
        aircraftItem.Eng3Mfg = Util.NullSafeString(dRow("Eng3Mfg"), "")
        aircraftItem.Eng3Model = Util.NullSafeString(dRow("Eng3Model"), "")
        aircraftItem.Eng4Mfg = Util.NullSafeString(dRow("Eng4Mfg"), "")
        aircraftItem.Eng4Model = Util.NullSafeString(dRow("Eng4Model"), "")

        'Serial number of installed engine
        aircraftItem.Eng1SerialNum = Util.NullSafeString(dRow("Eng1SerialNum"), "")
        aircraftItem.Eng2SerialNum = Util.NullSafeString(dRow("Eng2SerialNum"), "")
        aircraftItem.Eng3SerialNum = Util.NullSafeString(dRow("Eng3SerialNum"), "")
        aircraftItem.Eng4SerialNum = Util.NullSafeString(dRow("Eng4SerialNum"), "")

        'Engine data
        aircraftItem.Eng1Hours = Util.NullSafeDouble(dRow("Eng1Hours"), 0)
        aircraftItem.Eng2Hours = Util.NullSafeDouble(dRow("Eng2Hours"), 0)
        aircraftItem.Eng3Hours = Util.NullSafeDouble(dRow("Eng3Hours"), 0)
        aircraftItem.Eng4Hours = Util.NullSafeDouble(dRow("Eng4Hours"), 0)

        aircraftItem.Eng1AvgHours = Util.NullSafeDouble(dRow("Eng1AvgHours"), 0)
        aircraftItem.Eng2AvgHours = Util.NullSafeDouble(dRow("Eng2AvgHours"), 0)
        aircraftItem.Eng3AvgHours = Util.NullSafeDouble(dRow("Eng3AvgHours"), 0)
        aircraftItem.Eng4AvgHours = Util.NullSafeDouble(dRow("Eng4AvgHours"), 0)
        aircraftItem.Eng1Cycles = Util.NullSafeDouble(dRow("Eng1Cycles"), 0)
        aircraftItem.Eng2Cycles = Util.NullSafeDouble(dRow("Eng2Cycles"), 0)
        aircraftItem.Eng3Cycles = Util.NullSafeDouble(dRow("Eng3Cycles"), 0)
        aircraftItem.Eng4Cycles = Util.NullSafeDouble(dRow("Eng4Cycles"), 0)
        aircraftItem.Eng1AvgCycles = Util.NullSafeDouble(dRow("Eng1AvgCycles"), 0)
        aircraftItem.Eng2AvgCycles = Util.NullSafeDouble(dRow("Eng2AvgCycles"), 0)
        aircraftItem.Eng3AvgCycles = Util.NullSafeDouble(dRow("Eng3AvgCycles"), 0)
        aircraftItem.Eng4AvgCycles = Util.NullSafeDouble(dRow("Eng4AvgCycles"), 0)
        aircraftItem.Eng1HourMeter = Util.NullSafeDouble(dRow("Eng1HourMeter"), 0)
        aircraftItem.Eng2HourMeter = Util.NullSafeDouble(dRow("Eng2HourMeter"), 0)
        aircraftItem.Eng3HourMeter = Util.NullSafeDouble(dRow("Eng3HourMeter"), 0)
        aircraftItem.Eng4HourMeter = Util.NullSafeDouble(dRow("Eng4HourMeter"), 0)
        aircraftItem.Eng1Location = Util.NullSafeString(dRow("Eng1Location"), "")
        aircraftItem.Eng2Location = Util.NullSafeString(dRow("Eng2Location"), "")
        aircraftItem.Eng3Location = Util.NullSafeString(dRow("Eng3Location"), "")
        aircraftItem.Eng4Location = Util.NullSafeString(dRow("Eng4Location"), "")

        'Prop
        aircraftItem.Prop1Mfg = Util.NullSafeString(dRow("Prop1Mfg"), "")
        aircraftItem.Prop1Model = Util.NullSafeString(dRow("Prop1Model"), "")
        aircraftItem.Prop2Mfg = Util.NullSafeString(dRow("Prop2Mfg"), "")
        aircraftItem.Prop2Model = Util.NullSafeString(dRow("Prop2Model"), "")
        aircraftItem.Prop3Mfg = Util.NullSafeString(dRow("Prop3Mfg"), "")
        aircraftItem.Prop3Model = Util.NullSafeString(dRow("Prop3Model"), "")
        aircraftItem.Prop4Mfg = Util.NullSafeString(dRow("Prop4Mfg"), "")
        aircraftItem.Prop4Model = Util.NullSafeString(dRow("Prop4Model"), "")

        'Prop locations
        aircraftItem.Prop1Location = Util.NullSafeString(dRow("Prop1Location"), "")
        aircraftItem.Prop2Location = Util.NullSafeString(dRow("Prop2Location"), "")
        aircraftItem.Prop3Location = Util.NullSafeString(dRow("Prop3Location"), "")
        aircraftItem.Prop4Location = Util.NullSafeString(dRow("Prop4Location"), "")

        'APU location
        aircraftItem.APULocation = Util.NullSafeString(dRow("APULocation"), "")

        'Serial number of installed prop
        aircraftItem.Prop1SerialNum = Util.NullSafeString(dRow("Prop1SerialNum"), "")
        aircraftItem.Prop2SerialNum = Util.NullSafeString(dRow("Prop2SerialNum"), "")
        aircraftItem.Prop3SerialNum = Util.NullSafeString(dRow("Prop3SerialNum"), "")
        aircraftItem.Prop4SerialNum = Util.NullSafeString(dRow("Prop4SerialNum"), "")

        'Prop data
        aircraftItem.Prop1Hours = Util.NullSafeDouble(dRow("Prop1Hours"), 0)
        aircraftItem.Prop2Hours = Util.NullSafeDouble(dRow("Prop2Hours"), 0)
        aircraftItem.Prop3Hours = Util.NullSafeDouble(dRow("Prop3Hours"), 0)
        aircraftItem.Prop4Hours = Util.NullSafeDouble(dRow("Prop4Hours"), 0)
        aircraftItem.Prop1AvgHours = Util.NullSafeDouble(dRow("Prop1AvgHours"), 0)
        aircraftItem.Prop2AvgHours = Util.NullSafeDouble(dRow("Prop2AvgHours"), 0)
        aircraftItem.Prop3AvgHours = Util.NullSafeDouble(dRow("Prop3AvgHours"), 0)
        aircraftItem.Prop4AvgHours = Util.NullSafeDouble(dRow("Prop4AvgHours"), 0)
        aircraftItem.Prop1Cycles = Util.NullSafeDouble(dRow("Prop1Cycles"), 0)
        aircraftItem.Prop2Cycles = Util.NullSafeDouble(dRow("Prop2Cycles"), 0)
        aircraftItem.Prop3Cycles = Util.NullSafeDouble(dRow("Prop3Cycles"), 0)
        aircraftItem.Prop4Cycles = Util.NullSafeDouble(dRow("Prop4Cycles"), 0)
        aircraftItem.Prop1AvgCycles = Util.NullSafeDouble(dRow("Prop1AvgCycles"), 0)
        aircraftItem.Prop2AvgCycles = Util.NullSafeDouble(dRow("Prop2AvgCycles"), 0)
        aircraftItem.Prop3AvgCycles = Util.NullSafeDouble(dRow("Prop3AvgCycles"), 0)
        aircraftItem.Prop4AvgCycles = Util.NullSafeDouble(dRow("Prop4AvgCycles"), 0)
        aircraftItem.Prop1HourMeter = Util.NullSafeDouble(dRow("Prop1HourMeter"), 0)
        aircraftItem.Prop2HourMeter = Util.NullSafeDouble(dRow("Prop2HourMeter"), 0)
        aircraftItem.Prop3HourMeter = Util.NullSafeDouble(dRow("Prop3HourMeter"), 0)
        aircraftItem.Prop4HourMeter = Util.NullSafeDouble(dRow("Prop4HourMeter"), 0)

        'APU 
        aircraftItem.APUMfg = Util.NullSafeString(dRow("APUMfg"), "")
        aircraftItem.APUModel = Util.NullSafeString(dRow("APUModel"), "")

        'Serial number of installed APU
        aircraftItem.APUSerialNum = Util.NullSafeString(dRow("APUSerialNum"), "")

        ' APU figures use the same Double conversion and 0 fallback as the engine and prop values.
        aircraftItem.APUHours = Util.NullSafeDouble(dRow("APUHours"), 0)
        aircraftItem.APUAvgHours = Util.NullSafeDouble(dRow("APUAvgHours"), 0)
        aircraftItem.APUCycles = Util.NullSafeDouble(dRow("APUCycles"), 0)
        aircraftItem.APUAvgCycles = Util.NullSafeDouble(dRow("APUAvgCycles"), 0)
        aircraftItem.APUHourMeter = Util.NullSafeDouble(dRow("APUHourMeter"), 0)

        aircraftItem.CustNotes = Util.NullSafeString(dRow("CustNotes"), "")
        aircraftItem.AirframeNotes = Util.NullSafeString(dRow("AirframeNotes"), "")

        aircraftItem.Eng1Notes = Util.NullSafeString(dRow("Eng1Notes"), "")
        aircraftItem.Eng2Notes = Util.NullSafeString(dRow("Eng2Notes"), "")
        aircraftItem.Eng3Notes = Util.NullSafeString(dRow("Eng3Notes"), "")
        aircraftItem.Eng4Notes = Util.NullSafeString(dRow("Eng4Notes"), "")

        aircraftItem.Prop1Notes = Util.NullSafeString(dRow("Prop1Notes"), "")
        aircraftItem.Prop2Notes = Util.NullSafeString(dRow("Prop2Notes"), "")
        aircraftItem.Prop3Notes = Util.NullSafeString(dRow("Prop3Notes"), "")
        aircraftItem.Prop4Notes = Util.NullSafeString(dRow("Prop4Notes"), "")
        aircraftItem.APUNotes = Util.NullSafeString(dRow("APUNotes"), "")

        ' The lock state is copied as stored, and this method does not check or change it. A
        ' record locked by another user is still returned with RecLocked set.
        aircraftItem.RecLocked = Util.NullSafeBoolean(dRow("RecLocked"))
        aircraftItem.LockedBy = Util.NullSafeString(dRow("LockedBy"), "")
        ' LockedAt is read as an Integer with -1 as its fallback.
        aircraftItem.LockedAt = Util.NullSafeInteger(dRow("LockedAt"), -1)

        ' This point is reached only after every conversion above has succeeded.
        bFound = True
        Return bFound
    End Function

End Class
