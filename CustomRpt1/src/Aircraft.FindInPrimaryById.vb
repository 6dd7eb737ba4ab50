' Looks up one aircraft that is not flagged deleted, by its numeric ID, in the database named by
' m_PrimaryConnStr, and copies the columns of the first matching row onto an Aircraft object the
' caller supplies. The method writes the query into the m_sSQLCmd field and opens an OLE DB
' connection. It fills a DataSet through a data adapter and closes the connection before any row
' is read, so the field mapping works on an in-memory copy. Each column goes through a Util helper
' together with a fallback value, except the two date columns, which use CDate directly. The
' Boolean result tells the caller whether the object was filled.
Imports System.Data.OleDb

Partial Public Class Aircraft
    ''' <summary>
    ''' Returns True only after every listed column has been copied, and False when no row matches.
    ''' aircraftItem is dereferenced but never reassigned, so the caller must pass an existing
    ''' instance, which may be an object other than Me. If it is Nothing, the first assignment
    ''' throws a NullReferenceException.
    ''' </summary>
    Public Function FindAircraftInPrimaryDB(ByVal nAircraftID As Integer, ByRef aircraftItem As Aircraft) As Boolean
        ' Sets the default result through the function-name variable. That variable becomes True
        ' only at the last step, so any path that leaves early reports False.
        FindAircraftInPrimaryDB = False
        ' The Integer ID is turned into digits and appended to the text, so ID 42 gives "... and
        ' ID = 42". The field is overwritten on every call. Rows with Deleted set to True are
        ' excluded, so a soft-deleted aircraft counts the same as a missing one.
        m_sSQLCmd = "select * from Aircraft where Deleted=False and ID = " & CStr(nAircraftID)

        Dim dbConn As New OleDbConnection(m_PrimaryConnStr)
        ' The connection is opened explicitly. An OLE DB adapter leaves an already-open connection
        ' open after Fill, which is why the Close call below is needed.
        dbConn.Open()

        Dim dbCmd As New OleDbDataAdapter(m_sSQLCmd, dbConn)
        Dim data_set As New DataSet()
        ' Fill creates a DataTable named "Aircraft" in the DataSet. The row count and the row
        ' lookup below both find the table by this exact name, so all three names must stay in
        ' step.
        dbCmd.Fill(data_set, "Aircraft")

        ' Closing here is possible because the adapter has already copied the results into memory.
        ' Everything below reads only the DataSet.
        dbConn.Close()

        Dim rowCnt As Integer = data_set.Tables("Aircraft").Rows.Count
        ' When nothing matches, the user sees a modal warning and aircraftItem keeps its previous
        ' values untouched.
        If rowCnt = 0 Then
            MessageBox.Show("No aircraft records found during search!", "Warning", MessageBoxButtons.OK)
            Return False
        End If

        ' Only the first row is used. The query has no ORDER BY, so if several rows shared an ID,
        ' which one comes first is not defined by this code.
        Dim row As DataRow = data_set.Tables("Aircraft").Rows(0)

        ' Because the query uses select *, every column name indexed from here on must exist in
        ' the table. A missing name makes the DataRow indexer throw before the method can return.
        aircraftItem.AircraftID = Util.NullSafeInteger(row("ID"), -1)
        aircraftItem.TailNum = Util.NullSafeString(row("TailNum"), "")
        aircraftItem.IsFixedWing = Util.NullSafeBoolean(row("IsFixedWing"))
        aircraftItem.CustName = Util.NullSafeString(row("CustName"), "")
        aircraftItem.CustCompany = Util.NullSafeString(row("CustCompany"), "")
        aircraftItem.Addr1 = Util.NullSafeString(row("Addr1"), "")
        aircraftItem.Addr2 = Util.NullSafeString(row("Addr2"), "")
        aircraftItem.City = Util.NullSafeString(row("City"), "")
        aircraftItem.State = Util.NullSafeString(row("State"), "")
        aircraftItem.ZIP = Util.NullSafeString(row("ZIP"), "")
        aircraftItem.Country = Util.NullSafeString(row("Country"), "")
        aircraftItem.Phone = Util.NullSafeString(row("Phone"), "")
        aircraftItem.Fax = Util.NullSafeString(row("Fax"), "")
        aircraftItem.Email = Util.NullSafeString(row("Email"), "")
        aircraftItem.CustNotes = Util.NullSafeString(row("CustNotes"), "")
        aircraftItem.CreatedBy = Util.NullSafeString(row("CreatedBy"), "")
        ' Unlike the other columns, both dates are converted with CDate and no fallback. These
        ' columns must hold non-null date values, or the conversion throws and the method never
        ' reaches its True result.
        aircraftItem.LastUpdatedOn = CDate(row("LastUpdatedOn"))
        aircraftItem.LastFlightDate = CDate(row("LastFlightDate"))


        ' The weight and CG columns are copied as text, with an empty string as the fallback, not
        ' parsed as numbers.
        aircraftItem.EmptyWeight = Util.NullSafeString(row("EmptyWeight"), "")
        aircraftItem.EmptyWeightCG = Util.NullSafeString(row("EmptyWeightCG"), "")
        aircraftItem.UsefulLoad = Util.NullSafeString(row("UsefulLoad"), "")
        ' Engine and propeller counts fall back to -1, which a caller can tell apart from a stored
        ' count of 0.
        aircraftItem.EngineCount = Util.NullSafeInteger(row("EngineCount"), -1)
        aircraftItem.PropCount = Util.NullSafeInteger(row("PropCount"), -1)
        ' Ten numbered text and image pairs, Tab1 to Tab10, each falling back to an empty string.
        aircraftItem.Tab1Text = Util.NullSafeString(row("Tab1Text"), "")
        aircraftItem.Tab1Image = Util.NullSafeString(row("Tab1Image"), "")
        aircraftItem.Tab2Text = Util.NullSafeString(row("Tab2Text"), "")
        aircraftItem.Tab2Image = Util.NullSafeString(row("Tab2Image"), "")
        aircraftItem.Tab3Text = Util.NullSafeString(row("Tab3Text"), "")
        aircraftItem.Tab3Image = Util.NullSafeString(row("Tab3Image"), "")
        aircraftItem.Tab4Text = Util.NullSafeString(row("Tab4Text"), "")
        aircraftItem.Tab4Image = Util.NullSafeString(row("Tab4Image"), "")
        aircraftItem.Tab5Text = Util.NullSafeString(row("Tab5Text"), "")
        aircraftItem.Tab5Image = Util.NullSafeString(row("Tab5Image"), "")
        aircraftItem.Tab6Text = Util.NullSafeString(row("Tab6Text"), "")
        aircraftItem.Tab6Image = Util.NullSafeString(row("Tab6Image"), "")
        aircraftItem.Tab7Text = Util.NullSafeString(row("Tab7Text"), "")
        aircraftItem.Tab7Image = Util.NullSafeString(row("Tab7Image"), "")
        aircraftItem.Tab8Text = Util.NullSafeString(row("Tab8Text"), "")
        aircraftItem.Tab8Image = Util.NullSafeString(row("Tab8Image"), "")
        aircraftItem.Tab9Text = Util.NullSafeString(row("Tab9Text"), "")
        aircraftItem.Tab9Image = Util.NullSafeString(row("Tab9Image"), "")
        aircraftItem.Tab10Text = Util.NullSafeString(row("Tab10Text"), "")
        aircraftItem.Tab10Image = Util.NullSafeString(row("Tab10Image"), "")

        aircraftItem.AirframeMfg = Util.NullSafeString(row("AirframeMfg"), "")
        aircraftItem.AirframeModel = Util.NullSafeString(row("AirframeModel"), "")
        aircraftItem.AirframeSerialNum = Util.NullSafeString(row("AirframeSerialNum"), "")
        ' Airframe usage figures fall back to 0, so a null reading and a true zero look the same
        ' once loaded.
        aircraftItem.AirframeHours = Util.NullSafeDouble(row("AirframeHours"), 0)
        aircraftItem.AirframeAvgHours = Util.NullSafeDouble(row("AirframeAvgHours"), 0)
        aircraftItem.AirframeCycles = Util.NullSafeDouble(row("AirframeCycles"), 0)
        aircraftItem.AirframeAvgCycles = Util.NullSafeDouble(row("AirframeAvgCycles"), 0)
        aircraftItem.AirframeRIN = Util.NullSafeDouble(row("AirframeRIN"), 0)
        aircraftItem.AirframeAvgRIN = Util.NullSafeDouble(row("AirframeAvgRIN"), 0)
        ' Landings are read as an Integer while average landings are read as a Double. Each column
        ' uses the helper that matches its destination type.
        aircraftItem.AirframeLandings = Util.NullSafeInteger(row("AirframeLandings"), 0)
        aircraftItem.AirframeAvgLandings = Util.NullSafeDouble(row("AirframeAvgLandings"), 0)
        aircraftItem.AirframeHourMeter = Util.NullSafeDouble(row("AirframeHourMeter"), 0)

        ' Engine fields are grouped by attribute across slots 1 to 4, not engine by engine. Adding
        ' an engine attribute means adding one line per slot in each group.
        aircraftItem.Eng1Mfg = Util.NullSafeString(row("Eng1Mfg"), "")
        aircraftItem.Eng1Model = Util.NullSafeString(row("Eng1Model"), "")
        aircraftItem.Eng2Mfg = Util.NullSafeString(row("Eng2Mfg"), "")
        aircraftItem.Eng2Model = Util.NullSafeString(row("Eng2Model"), "")
        aircraftItem.Eng3Mfg = Util.NullSafeString(row("Eng3Mfg"), "")
        aircraftItem.Eng3Model = Util.NullSafeString(row("Eng3Model"), "")
        aircraftItem.Eng4Mfg = Util.NullSafeString(row("Eng4Mfg"), "")
        aircraftItem.Eng4Model = Util.NullSafeString(row("Eng4Model"), "")
        aircraftItem.Eng1SerialNum = Util.NullSafeString(row("Eng1SerialNum"), "")
        aircraftItem.Eng2SerialNum = Util.NullSafeString(row("Eng2SerialNum"), "")
        aircraftItem.Eng3SerialNum = Util.NullSafeString(row("Eng3SerialNum"), "")
        aircraftItem.Eng4SerialNum = Util.NullSafeString(row("Eng4SerialNum"), "")
        ' Engine hours, averages, cycles and hour-meter values are numeric and fall back to 0.
        ' Manufacturer, model, serial and location are text and fall back to an empty string.
        aircraftItem.Eng1Hours = Util.NullSafeDouble(row("Eng1Hours"), 0)
        aircraftItem.Eng2Hours = Util.NullSafeDouble(row("Eng2Hours"), 0)
        aircraftItem.Eng3Hours = Util.NullSafeDouble(row("Eng3Hours"), 0)
        aircraftItem.Eng4Hours = Util.NullSafeDouble(row("Eng4Hours"), 0)
        aircraftItem.Eng1AvgHours = Util.NullSafeDouble(row("Eng1AvgHours"), 0)
        aircraftItem.Eng2AvgHours = Util.NullSafeDouble(row("Eng2AvgHours"), 0)
        aircraftItem.Eng3AvgHours = Util.NullSafeDouble(row("Eng3AvgHours"), 0)
        aircraftItem.Eng4AvgHours = Util.NullSafeDouble(row("Eng4AvgHours"), 0)
        aircraftItem.Eng1Cycles = Util.NullSafeDouble(row("Eng1Cycles"), 0)
        aircraftItem.Eng2Cycles = Util.NullSafeDouble(row("Eng2Cycles"), 0)
        aircraftItem.Eng3Cycles = Util.NullSafeDouble(row("Eng3Cycles"), 0)
        aircraftItem.Eng4Cycles = Util.NullSafeDouble(row("Eng4Cycles"), 0)
        aircraftItem.Eng1AvgCycles = Util.NullSafeDouble(row("Eng1AvgCycles"), 0)
        aircraftItem.Eng2AvgCycles = Util.NullSafeDouble(row("Eng2AvgCycles"), 0)
        aircraftItem.Eng3AvgCycles = Util.NullSafeDouble(row("Eng3AvgCycles"), 0)
        aircraftItem.Eng4AvgCycles = Util.NullSafeDouble(row("Eng4AvgCycles"), 0)
        aircraftItem.Eng1HourMeter = Util.NullSafeDouble(row("Eng1HourMeter"), 0)
        aircraftItem.Eng2HourMeter = Util.NullSafeDouble(row("Eng2HourMeter"), 0)
        aircraftItem.Eng3HourMeter = Util.NullSafeDouble(row("Eng3HourMeter"), 0)
        aircraftItem.Eng4HourMeter = Util.NullSafeDouble(row("Eng4HourMeter"), 0)
        aircraftItem.Eng1Location = Util.NullSafeString(row("Eng1Location"), "")
        aircraftItem.Eng2Location = Util.NullSafeString(row("Eng2Location"), "")
        aircraftItem.Eng3Location = Util.NullSafeString(row("Eng3Location"), "")
        aircraftItem.Eng4Location = Util.NullSafeString(row("Eng4Location"), "")

        aircraftItem.Prop1Mfg = Util.NullSafeString(row("Prop1Mfg"), "")
        aircraftItem.Prop1Model = Util.NullSafeString(row("Prop1Model"), "")
        aircraftItem.Prop2Mfg = Util.NullSafeString(row("Prop2Mfg"), "")
        aircraftItem.Prop2Model = Util.NullSafeString(row("Prop2Model"), "")
        aircraftItem.Prop3Mfg = Util.NullSafeString(row("Prop3Mfg"), "")
        aircraftItem.Prop3Model = Util.NullSafeString(row("Prop3Model"), "")
        aircraftItem.Prop4Mfg = Util.NullSafeString(row("Prop4Mfg"), "")
        aircraftItem.Prop4Model = Util.NullSafeString(row("Prop4Model"), "")
        aircraftItem.Prop1Location = Util.NullSafeString(row("Prop1Location"), "")
        aircraftItem.Prop2Location = Util.NullSafeString(row("Prop2Location"), "")
        aircraftItem.Prop3Location = Util.NullSafeString(row("Prop3Location"), "")
        aircraftItem.Prop4Location = Util.NullSafeString(row("Prop4Location"), "")
        ' The APU location is read here among the propeller locations. Its other APU fields are
        ' read in their own group further down.
        aircraftItem.APULocation = Util.NullSafeString(row("APULocation"), "")

        aircraftItem.Prop1SerialNum = Util.NullSafeString(row("Prop1SerialNum"), "")
        aircraftItem.Prop2SerialNum = Util.NullSafeString(row("Prop2SerialNum"), "")
        aircraftItem.Prop3SerialNum = Util.NullSafeString(row("Prop3SerialNum"), "")
        aircraftItem.Prop4SerialNum = Util.NullSafeString(row("Prop4SerialNum"), "")
        ' The propeller numeric fields follow the same order and fallbacks as the engine block:
        ' hours, average hours, cycles, average cycles, then hour meter.
        aircraftItem.Prop1Hours = Util.NullSafeDouble(row("Prop1Hours"), 0)
        aircraftItem.Prop2Hours = Util.NullSafeDouble(row("Prop2Hours"), 0)
        aircraftItem.Prop3Hours = Util.NullSafeDouble(row("Prop3Hours"), 0)
        aircraftItem.Prop4Hours = Util.NullSafeDouble(row("Prop4Hours"), 0)
        aircraftItem.Prop1AvgHours = Util.NullSafeDouble(row("Prop1AvgHours"), 0)
        aircraftItem.Prop2AvgHours = Util.NullSafeDouble(row("Prop2AvgHours"), 0)
        aircraftItem.Prop3AvgHours = Util.NullSafeDouble(row("Prop3AvgHours"), 0)
        aircraftItem.Prop4AvgHours = Util.NullSafeDouble(row("Prop4AvgHours"), 0)
        aircraftItem.Prop1Cycles = Util.NullSafeDouble(row("Prop1Cycles"), 0)
        aircraftItem.Prop2Cycles = Util.NullSafeDouble(row("Prop2Cycles"), 0)
        aircraftItem.Prop3Cycles = Util.NullSafeDouble(row("Prop3Cycles"), 0)
        aircraftItem.Prop4Cycles = Util.NullSafeDouble(row("Prop4Cycles"), 0)
        aircraftItem.Prop1AvgCycles = Util.NullSafeDouble(row("Prop1AvgCycles"), 0)
        aircraftItem.Prop2AvgCycles = Util.NullSafeDouble(row("Prop2AvgCycles"), 0)
        aircraftItem.Prop3AvgCycles = Util.NullSafeDouble(row("Prop3AvgCycles"), 0)
        aircraftItem.Prop4AvgCycles = Util.NullSafeDouble(row("Prop4AvgCycles"), 0)
        aircraftItem.Prop1HourMeter = Util.NullSafeDouble(row("Prop1HourMeter"), 0)
        aircraftItem.Prop2HourMeter = Util.NullSafeDouble(row("Prop2HourMeter"), 0)
        aircraftItem.Prop3HourMeter = Util.NullSafeDouble(row("Prop3HourMeter"), 0)
        aircraftItem.Prop4HourMeter = Util.NullSafeDouble(row("Prop4HourMeter"), 0)

        ' The APU is a single unit, with no slot number, but it has the same set of usage fields
        ' as an engine slot.
        aircraftItem.APUMfg = Util.NullSafeString(row("APUMfg"), "")
        aircraftItem.APUModel = Util.NullSafeString(row("APUModel"), "")
        aircraftItem.APUSerialNum = Util.NullSafeString(row("APUSerialNum"), "")
        aircraftItem.APUHours = Util.NullSafeDouble(row("APUHours"), 0)
        aircraftItem.APUAvgHours = Util.NullSafeDouble(row("APUAvgHours"), 0)
        aircraftItem.APUCycles = Util.NullSafeDouble(row("APUCycles"), 0)
        aircraftItem.APUAvgCycles = Util.NullSafeDouble(row("APUAvgCycles"), 0)
        aircraftItem.APUHourMeter = Util.NullSafeDouble(row("APUHourMeter"), 0)

        aircraftItem.CustNotes = Util.NullSafeString(row("CustNotes"), "")
        ' The notes columns are free text per component, each falling back to an empty string.
        aircraftItem.AirframeNotes = Util.NullSafeString(row("AirframeNotes"), "")
        aircraftItem.Eng1Notes = Util.NullSafeString(row("Eng1Notes"), "")
        aircraftItem.Eng2Notes = Util.NullSafeString(row("Eng2Notes"), "")
        aircraftItem.Eng3Notes = Util.NullSafeString(row("Eng3Notes"), "")
        aircraftItem.Eng4Notes = Util.NullSafeString(row("Eng4Notes"), "")
        aircraftItem.Prop1Notes = Util.NullSafeString(row("Prop1Notes"), "")
        aircraftItem.Prop2Notes = Util.NullSafeString(row("Prop2Notes"), "")
        aircraftItem.Prop3Notes = Util.NullSafeString(row("Prop3Notes"), "")
        aircraftItem.Prop4Notes = Util.NullSafeString(row("Prop4Notes"), "")
        aircraftItem.APUNotes = Util.NullSafeString(row("APUNotes"), "")

        ' The lock state is copied as stored. LockedAt is read as an Integer with a -1 fallback.
        ' This method only reports the lock and neither sets nor checks it.
        aircraftItem.RecLocked = Util.NullSafeBoolean(row("RecLocked"))
        aircraftItem.LockedBy = Util.NullSafeString(row("LockedBy"), "")
        aircraftItem.LockedAt = Util.NullSafeInteger(row("LockedAt"), -1)

        ' Reached only when the row existed and every column read and conversion above succeeded.
        FindAircraftInPrimaryDB = True
    End Function

End Class
