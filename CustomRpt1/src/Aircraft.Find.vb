' Loads one non-deleted aircraft record from an OLE DB database and copies its columns onto an
' Aircraft object that the caller supplies. FindAircraft builds a select statement in the class
' field m_sSQLCmd. It fills a DataSet through a connection opened from m_PrimaryConnStr, closes
' that connection even when the query fails, and then reads only the first returned row. Most
' columns pass through Util NullSafe helpers, which put a fallback value in place of DBNull, so
' the caller sees empty strings, zeros or -1 instead. A record that is not found is reported to
' the user in a message box and gives a False result, not an exception.
Imports System.Data.OleDb

Partial Public Class Aircraft
    ''' <summary>
    ''' The method assigns properties on the instance passed as aircraftItem and never creates one,
    ''' so the caller must pass an existing Aircraft. On a False result that instance is left
    ''' exactly as it was.
    ''' </summary>
    Public Function FindAircraft(ByVal nAircraftID As Integer, ByRef aircraftItem As Aircraft, Optional ByVal bLockRecord As Boolean = False) As Boolean
        ' The flag is set only after the last column has been copied, so an exception during
        ' copying can never produce a True result.
        Dim bAircraftFound As Boolean = False

        ' Set the command text to look for requested aircraft record
        m_sSQLCmd = "select * from Aircraft where Deleted = False and ID = " & nAircraftID.ToString

        ' Create the data adapter to select all columns for the aircraft record
        ' and populate the dataset
        Dim SQLConn As New OleDbConnection(m_PrimaryConnStr)
        Dim dsAircraft As New DataSet()
        ' There is no Catch, so a failure in Open or Fill goes up to the caller. The Finally block
        ' still closes the connection first, so it is not left open.
        Try
            SQLConn.Open()
            ' The adapter runs the text stored in m_sSQLCmd, which this call has just overwritten.
            ' For nAircraftID = 42 the query reads: select * from Aircraft where Deleted = False
            ' and ID = 42.
            Dim dataAdapter As New OleDbDataAdapter(m_sSQLCmd, SQLConn)
            ' Fill names its result table "Aircraft", and the code below looks the table up by
            ' that same name. If one name changes without the other, Tables("Aircraft") returns
            ' Nothing and the row count fails.
            dataAdapter.Fill(dsAircraft, "Aircraft")
        Finally
            SQLConn.Close()
        End Try

        ' Search for the aircraft record
        Dim nMaxRecs As Integer = dsAircraft.Tables("Aircraft").Rows.Count
        ' Zero rows covers two cases: an ID that does not exist, and a row whose Deleted flag is
        ' set, because the query filters those rows out.
        If nMaxRecs = 0 Then
            ' The dialog is raised from inside this data method, so any caller, interactive or
            ' not, gets a message box as well as the False result.
            MessageBox.Show("No aircraft records found during search!")
            Return False
        End If

        ' Found the record for the aircraft ID
        Dim r As DataRow = dsAircraft.Tables("Aircraft").Rows(0)
        ' Only row 0 is read, so if more than one row matched, the others are ignored. Each
        ' NullSafe call gives the value to use when the column is DBNull. A column name that is
        ' not in the table makes the DataRow indexer throw ArgumentException instead, so every
        ' name here must match the table schema.
        aircraftItem.AircraftID = Util.NullSafeInteger(r("ID"), -1)
        aircraftItem.TailNum = Util.NullSafeString(r("TailNum"), "")
        ' NullSafeBoolean takes no explicit fallback here, so a null flag becomes whatever default
        ' that helper returns.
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
        ' These two dates go through CDate with no null handling. Both columns must therefore hold
        ' date values. A DBNull in either one raises InvalidCastException, and aircraftItem keeps
        ' only the fields already assigned above.
        aircraftItem.LastUpdatedOn = CDate(r("LastUpdatedOn"))
        aircraftItem.LastFlightDate = CDate(r("LastFlightDate"))

        ' Weight and CG values are stored as strings, so a null becomes an empty string, not 0.
        ' Any parsing into numbers is left to the code that reads these properties.
        aircraftItem.EmptyWeight = Util.NullSafeString(r("EmptyWeight"), "")
        aircraftItem.EmptyWeightCG = Util.NullSafeString(r("EmptyWeightCG"), "")
        aircraftItem.UsefulLoad = Util.NullSafeString(r("UsefulLoad"), "")

        ' The counts fall back to -1 rather than 0, so a null count can be told apart from a
        ' stored zero.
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
        ' Airframe usage figures fall back to 0 when null, so a missing value reads the same as a
        ' real zero.
        aircraftItem.AirframeHours = Util.NullSafeDouble(r("AirframeHours"), 0)
        aircraftItem.AirframeAvgHours = Util.NullSafeDouble(r("AirframeAvgHours"), 0)
        aircraftItem.AirframeCycles = Util.NullSafeDouble(r("AirframeCycles"), 0)
        aircraftItem.AirframeAvgCycles = Util.NullSafeDouble(r("AirframeAvgCycles"), 0)
        aircraftItem.AirframeRIN = Util.NullSafeDouble(r("AirframeRIN"), 0)
        aircraftItem.AirframeAvgRIN = Util.NullSafeDouble(r("AirframeAvgRIN"), 0)
        ' Landings is the only airframe total read as an Integer. Its average, on the next line,
        ' is read as a Double.
        aircraftItem.AirframeLandings = Util.NullSafeInteger(r("AirframeLandings"), 0)
        aircraftItem.AirframeAvgLandings = Util.NullSafeDouble(r("AirframeAvgLandings"), 0)
        aircraftItem.AirframeHourMeter = Util.NullSafeDouble(r("AirframeHourMeter"), 0)

        ' Engine data is stored in four numbered column sets. Every set is read whatever
        ' EngineCount holds, so unused slots come back as empty strings or 0.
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

        ' Engine hours and cycles, and their averages, follow the same numbered pattern, with 0 as
        ' the fallback for each of the four slots.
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

        ' The hour meter readings are kept separately from the hour totals above. Both are Doubles
        ' that fall back to 0.
        aircraftItem.Eng1HourMeter = Util.NullSafeDouble(r("Eng1HourMeter"), 0)
        aircraftItem.Eng2HourMeter = Util.NullSafeDouble(r("Eng2HourMeter"), 0)
        aircraftItem.Eng3HourMeter = Util.NullSafeDouble(r("Eng3HourMeter"), 0)
        aircraftItem.Eng4HourMeter = Util.NullSafeDouble(r("Eng4HourMeter"), 0)

        ' Engine locations are free text and come back empty when null.
        aircraftItem.Eng1Location = Util.NullSafeString(r("Eng1Location"), "")
        aircraftItem.Eng2Location = Util.NullSafeString(r("Eng2Location"), "")
        aircraftItem.Eng3Location = Util.NullSafeString(r("Eng3Location"), "")
        aircraftItem.Eng4Location = Util.NullSafeString(r("Eng4Location"), "")

        ' Propeller columns repeat the four-slot engine layout. All four slots are read whatever
        ' PropCount holds.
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
        ' APULocation is read together with the propeller locations. The other APU columns are
        ' read further down.
        aircraftItem.APULocation = Util.NullSafeString(r("APULocation"), "")

        aircraftItem.Prop1SerialNum = Util.NullSafeString(r("Prop1SerialNum"), "")
        aircraftItem.Prop2SerialNum = Util.NullSafeString(r("Prop2SerialNum"), "")
        aircraftItem.Prop3SerialNum = Util.NullSafeString(r("Prop3SerialNum"), "")
        aircraftItem.Prop4SerialNum = Util.NullSafeString(r("Prop4SerialNum"), "")

        ' Propeller hours, averages, cycles and hour meters all fall back to 0, matching the
        ' engine figures.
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

        ' The APU has a single set of columns, not numbered slots. Its figures use the same string
        ' and 0 fallbacks as the other components.
        aircraftItem.APUMfg = Util.NullSafeString(r("APUMfg"), "")
        aircraftItem.APUModel = Util.NullSafeString(r("APUModel"), "")
        aircraftItem.APUSerialNum = Util.NullSafeString(r("APUSerialNum"), "")
        aircraftItem.APUHours = Util.NullSafeDouble(r("APUHours"), 0)
        aircraftItem.APUAvgHours = Util.NullSafeDouble(r("APUAvgHours"), 0)
        aircraftItem.APUCycles = Util.NullSafeDouble(r("APUCycles"), 0)
        aircraftItem.APUAvgCycles = Util.NullSafeDouble(r("APUAvgCycles"), 0)
        aircraftItem.APUHourMeter = Util.NullSafeDouble(r("APUHourMeter"), 0)

        aircraftItem.CustNotes = Util.NullSafeString(r("CustNotes"), "")
        ' There is one notes column for the airframe, one for each engine and propeller slot, and
        ' one for the APU. Each comes back empty when null.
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

        ' Record lock status
        aircraftItem.RecLocked = Util.NullSafeBoolean(r("RecLocked"))
        ' The lock columns are only copied into the object. The method does not check RecLocked
        ' before returning, so a locked record is still returned with True. LockedAt falls back to
        ' -1 when null.
        aircraftItem.LockedBy = Util.NullSafeString(r("LockedBy"), "")
        aircraftItem.LockedAt = Util.NullSafeInteger(r("LockedAt"), -1)

        ' This line is reached only when every column above was copied without an exception.
        bAircraftFound = True
        Return bAircraftFound
    End Function

End Class
