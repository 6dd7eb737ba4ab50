' Loads one aircraft record by numeric ID from the work Access database through OLE DB and copies
' its columns onto the Aircraft object the caller passes in. The query text is built into the
' shared instance field m_sSQLCmd, a DataSet is filled through a data adapter on a connection
' opened from ZalvoNia.m_WorkConnStr, the connection is closed, and then only the first returned
' row is read. Most columns go through the Util NullSafe helpers with a fallback value, but the
' two date columns are converted with CDate. On success SetTabText is called on the current
' instance and True is returned; when no row matches, a warning box is shown and False is
' returned.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Security.Cryptography

Partial Public Class Aircraft

    'Purpose	:	Find an aircraft in ZalvoNiaWork.mdb from its aircraft ID specified
    'Arguments	:	Integer nAircraftID
    '				Aircraft aircraftItem (as reference object)
    Public Function FindAircraftInWorkDB(ByVal nAircraftID As Integer, _
        ByRef aircraftItem As Aircraft) As Boolean

        ' bRet is only set to True at the very end. The no-row path returns False directly instead
        ' of using it.
        Dim bRet As Boolean = False

        ' The integer is formatted with ToString, so the SQL holds only digits and an optional
        ' minus sign. For example, 42 gives "select * from Aircraft where ID = 42". This
        ' overwrites whatever m_sSQLCmd held before the call.
        m_sSQLCmd = "select * from Aircraft where ID = " + nAircraftID.ToString()

        ' The connection is opened outside the Try block. If Open throws, the exception reaches
        ' the caller and aircraftItem is left untouched.
        Dim sourceConn As New System.Data.OleDb.OleDbConnection(ZalvoNia.m_WorkConnStr)
        sourceConn.Open()

        ' The adapter is given a connection that is already open, and Fill leaves an already open
        ' connection open. That is why the Finally block below must close it explicitly.
        Dim AircraftDBAdapter As New System.Data.OleDb.OleDbDataAdapter(m_sSQLCmd, sourceConn)
        Dim AircraftDataSet = New DataSet

        Try
            ' The table is named "Aircraft" here, and the later Tables("Aircraft") lookups depend
            ' on that exact name. If Fill throws, the Finally block still closes the connection
            ' before the exception propagates.
            AircraftDBAdapter.Fill(AircraftDataSet, "Aircraft")
        Finally
            sourceConn.Close()
        End Try

        Dim AircraftCount As Integer
        ' Zero rows means the ID does not exist in the work database.
        AircraftCount = AircraftDataSet.Tables("Aircraft").Rows.Count
        If AircraftCount = 0 Then
            ' The warning is modal, so the method does not return until the user dismisses it.
            ' aircraftItem is not modified on this path.
            MessageBox.Show("No aircraft record found in work DB during search!", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        Dim drCurrent As DataRow

        ' Only row 0 is used. If several rows carried the same ID, the others would be ignored.
        drCurrent = AircraftDataSet.Tables("Aircraft").Rows(0)

        ' Each column name used below must exist in the filled table, because DataRow's string
        ' indexer throws ArgumentException for an unknown column. Renaming a database column
        ' therefore means editing its line here. The second argument to each NullSafe helper is
        ' the fallback value: -1 for IDs and counts, "" for text, 0 for numeric readings.
        aircraftItem.AircraftID = Util.NullSafeInteger(drCurrent("ID"), -1)
        aircraftItem.TailNum = Util.NullSafeString(drCurrent("TailNum"), "")
        ' The NullSafeBoolean calls take no fallback argument, so what a null IsFixedWing becomes
        ' depends on Util alone.
        aircraftItem.IsFixedWing = Util.NullSafeBoolean(drCurrent("IsFixedWing"))

        ' CustNotes is assigned here and again in the notes block from the same column, so both
        ' assignments yield the same value.
        aircraftItem.CustName = Util.NullSafeString(drCurrent("CustName"), "")
        aircraftItem.CustCompany = Util.NullSafeString(drCurrent("CustCompany"), "")
        aircraftItem.Addr1 = Util.NullSafeString(drCurrent("Addr1"), "")
        aircraftItem.Addr2 = Util.NullSafeString(drCurrent("Addr2"), "")
        aircraftItem.City = Util.NullSafeString(drCurrent("City"), "")
        aircraftItem.State = Util.NullSafeString(drCurrent("State"), "")
        aircraftItem.ZIP = Util.NullSafeString(drCurrent("ZIP"), "")
        aircraftItem.Country = Util.NullSafeString(drCurrent("Country"), "")
        aircraftItem.Phone = Util.NullSafeString(drCurrent("Phone"), "")
        aircraftItem.Fax = Util.NullSafeString(drCurrent("Fax"), "")
        aircraftItem.Email = Util.NullSafeString(drCurrent("Email"), "")
        aircraftItem.CustNotes = Util.NullSafeString(drCurrent("CustNotes"), "")

        aircraftItem.CreatedBy = Util.NullSafeString(drCurrent("CreatedBy"), "")
        ' These two dates are converted with CDate and no null guard. A DBNull in LastUpdatedOn or
        ' LastFlightDate raises InvalidCastException, and because the fields above are already
        ' assigned, aircraftItem is left partly updated.
        aircraftItem.LastUpdatedOn = CDate(drCurrent("LastUpdatedOn"))
        aircraftItem.LastFlightDate = CDate(drCurrent("LastFlightDate"))
        ' The weight and load columns are kept as strings, not numbers, so a null becomes ""
        ' rather than 0.
        aircraftItem.EmptyWeight = Util.NullSafeString(drCurrent("EmptyWeight"), "")
        aircraftItem.EmptyWeightCG = Util.NullSafeString(drCurrent("EmptyWeightCG"), "")
        aircraftItem.UsefulLoad = Util.NullSafeString(drCurrent("UsefulLoad"), "")

        aircraftItem.EngineCount = Util.NullSafeInteger(drCurrent("EngineCount"), -1)
        aircraftItem.PropCount = Util.NullSafeInteger(drCurrent("PropCount"), -1)

        ' load tab label and image from database
        aircraftItem.Tab1Text = Util.NullSafeString(drCurrent("Tab1Text"), "")
        ' Ten pairs of tab label and image values are read as strings, and a missing value becomes
        ' "".
        aircraftItem.Tab1Image = Util.NullSafeString(drCurrent("Tab1Image"), "")
        aircraftItem.Tab2Text = Util.NullSafeString(drCurrent("Tab2Text"), "")
        aircraftItem.Tab2Image = Util.NullSafeString(drCurrent("Tab2Image"), "")
        aircraftItem.Tab3Text = Util.NullSafeString(drCurrent("Tab3Text"), "")
        aircraftItem.Tab3Image = Util.NullSafeString(drCurrent("Tab3Image"), "")
        aircraftItem.Tab4Text = Util.NullSafeString(drCurrent("Tab4Text"), "")
        aircraftItem.Tab4Image = Util.NullSafeString(drCurrent("Tab4Image"), "")
        aircraftItem.Tab5Text = Util.NullSafeString(drCurrent("Tab5Text"), "")
        aircraftItem.Tab5Image = Util.NullSafeString(drCurrent("Tab5Image"), "")
        aircraftItem.Tab6Text = Util.NullSafeString(drCurrent("Tab6Text"), "")
        aircraftItem.Tab6Image = Util.NullSafeString(drCurrent("Tab6Image"), "")
        aircraftItem.Tab7Text = Util.NullSafeString(drCurrent("Tab7Text"), "")
        aircraftItem.Tab7Image = Util.NullSafeString(drCurrent("Tab7Image"), "")
        aircraftItem.Tab8Text = Util.NullSafeString(drCurrent("Tab8Text"), "")
        aircraftItem.Tab8Image = Util.NullSafeString(drCurrent("Tab8Image"), "")
        aircraftItem.Tab9Text = Util.NullSafeString(drCurrent("Tab9Text"), "")
        aircraftItem.Tab9Image = Util.NullSafeString(drCurrent("Tab9Image"), "")
        aircraftItem.Tab10Text = Util.NullSafeString(drCurrent("Tab10Text"), "")
        aircraftItem.Tab10Image = Util.NullSafeString(drCurrent("Tab10Image"), "")

        'Airframe
        aircraftItem.AirframeMfg = Util.NullSafeString(drCurrent("AirframeMfg"), "")
        aircraftItem.AirframeModel = Util.NullSafeString(drCurrent("AirframeModel"), "")
        aircraftItem.AirframeSerialNum = Util.NullSafeString(drCurrent("AirframeSerialNum"), "")

        ' Hours, averages, cycles and meter readings are read as Double with a fallback of 0.
        aircraftItem.AirframeHours = Util.NullSafeDouble(drCurrent("AirframeHours"), 0)
        aircraftItem.AirframeAvgHours = Util.NullSafeDouble(drCurrent("AirframeAvgHours"), 0)

        aircraftItem.AirframeCycles = Util.NullSafeDouble(drCurrent("AirframeCycles"), 0)
        aircraftItem.AirframeAvgCycles = Util.NullSafeDouble(drCurrent("AirframeAvgCycles"), 0)

        aircraftItem.AirframeRIN = Util.NullSafeDouble(drCurrent("AirframeRIN"), 0)
        aircraftItem.AirframeAvgRIN = Util.NullSafeDouble(drCurrent("AirframeAvgRIN"), 0)

        ' The landings total is read as an Integer while its average is read as a Double.
        aircraftItem.AirframeLandings = Util.NullSafeInteger(drCurrent("AirframeLandings"), 0)
        aircraftItem.AirframeAvgLandings = Util.NullSafeDouble(drCurrent("AirframeAvgLandings"), 0)

        aircraftItem.AirframeHourMeter = Util.NullSafeDouble(drCurrent("AirframeHourMeter"), 0)

        ' All four engine slots are read whatever EngineCount holds. Slots the row leaves null
        ' come back as "" or 0.
        aircraftItem.Eng1Mfg = Util.NullSafeString(drCurrent("Eng1Mfg"), "")
        aircraftItem.Eng1Model = Util.NullSafeString(drCurrent("Eng1Model"), "")
        aircraftItem.Eng2Mfg = Util.NullSafeString(drCurrent("Eng2Mfg"), "")
        aircraftItem.Eng2Model = Util.NullSafeString(drCurrent("Eng2Model"), "")
        aircraftItem.Eng3Mfg = Util.NullSafeString(drCurrent("Eng3Mfg"), "")
        aircraftItem.Eng3Model = Util.NullSafeString(drCurrent("Eng3Model"), "")
        aircraftItem.Eng4Mfg = Util.NullSafeString(drCurrent("Eng4Mfg"), "")
        aircraftItem.Eng4Model = Util.NullSafeString(drCurrent("Eng4Model"), "")

        aircraftItem.Eng1SerialNum = Util.NullSafeString(drCurrent("Eng1SerialNum"), "")
        aircraftItem.Eng2SerialNum = Util.NullSafeString(drCurrent("Eng2SerialNum"), "")
        aircraftItem.Eng3SerialNum = Util.NullSafeString(drCurrent("Eng3SerialNum"), "")
        aircraftItem.Eng4SerialNum = Util.NullSafeString(drCurrent("Eng4SerialNum"), "")

        ' Engine hours, averages, cycles and hour-meter values use the same Double-with-0 rule as
        ' the airframe values.
        aircraftItem.Eng1Hours = Util.NullSafeDouble(drCurrent("Eng1Hours"), 0)
        aircraftItem.Eng2Hours = Util.NullSafeDouble(drCurrent("Eng2Hours"), 0)
        aircraftItem.Eng3Hours = Util.NullSafeDouble(drCurrent("Eng3Hours"), 0)
        aircraftItem.Eng4Hours = Util.NullSafeDouble(drCurrent("Eng4Hours"), 0)

        aircraftItem.Eng1AvgHours = Util.NullSafeDouble(drCurrent("Eng1AvgHours"), 0)
        aircraftItem.Eng2AvgHours = Util.NullSafeDouble(drCurrent("Eng2AvgHours"), 0)
        aircraftItem.Eng3AvgHours = Util.NullSafeDouble(drCurrent("Eng3AvgHours"), 0)
        aircraftItem.Eng4AvgHours = Util.NullSafeDouble(drCurrent("Eng4AvgHours"), 0)

        aircraftItem.Eng1Cycles = Util.NullSafeDouble(drCurrent("Eng1Cycles"), 0)
        aircraftItem.Eng2Cycles = Util.NullSafeDouble(drCurrent("Eng2Cycles"), 0)
        aircraftItem.Eng3Cycles = Util.NullSafeDouble(drCurrent("Eng3Cycles"), 0)
        aircraftItem.Eng4Cycles = Util.NullSafeDouble(drCurrent("Eng4Cycles"), 0)

        aircraftItem.Eng1AvgCycles = Util.NullSafeDouble(drCurrent("Eng1AvgCycles"), 0)
        aircraftItem.Eng2AvgCycles = Util.NullSafeDouble(drCurrent("Eng2AvgCycles"), 0)
        aircraftItem.Eng3AvgCycles = Util.NullSafeDouble(drCurrent("Eng3AvgCycles"), 0)
        aircraftItem.Eng4AvgCycles = Util.NullSafeDouble(drCurrent("Eng4AvgCycles"), 0)

        aircraftItem.Eng1HourMeter = Util.NullSafeDouble(drCurrent("Eng1HourMeter"), 0)
        aircraftItem.Eng2HourMeter = Util.NullSafeDouble(drCurrent("Eng2HourMeter"), 0)
        aircraftItem.Eng3HourMeter = Util.NullSafeDouble(drCurrent("Eng3HourMeter"), 0)
        aircraftItem.Eng4HourMeter = Util.NullSafeDouble(drCurrent("Eng4HourMeter"), 0)

        ' Engine locations are free text.
        aircraftItem.Eng1Location = Util.NullSafeString(drCurrent("Eng1Location"), "")
        aircraftItem.Eng2Location = Util.NullSafeString(drCurrent("Eng2Location"), "")
        aircraftItem.Eng3Location = Util.NullSafeString(drCurrent("Eng3Location"), "")
        aircraftItem.Eng4Location = Util.NullSafeString(drCurrent("Eng4Location"), "")

        ' All four propeller slots are read whatever PropCount holds, following the same pattern
        ' as the engines.
        aircraftItem.Prop1Mfg = Util.NullSafeString(drCurrent("Prop1Mfg"), "")
        aircraftItem.Prop1Model = Util.NullSafeString(drCurrent("Prop1Model"), "")
        aircraftItem.Prop2Mfg = Util.NullSafeString(drCurrent("Prop2Mfg"), "")
        aircraftItem.Prop2Model = Util.NullSafeString(drCurrent("Prop2Model"), "")
        aircraftItem.Prop3Mfg = Util.NullSafeString(drCurrent("Prop3Mfg"), "")
        aircraftItem.Prop3Model = Util.NullSafeString(drCurrent("Prop3Model"), "")
        aircraftItem.Prop4Mfg = Util.NullSafeString(drCurrent("Prop4Mfg"), "")
        aircraftItem.Prop4Model = Util.NullSafeString(drCurrent("Prop4Model"), "")

        aircraftItem.Prop1Location = Util.NullSafeString(drCurrent("Prop1Location"), "")
        aircraftItem.Prop2Location = Util.NullSafeString(drCurrent("Prop2Location"), "")
        aircraftItem.Prop3Location = Util.NullSafeString(drCurrent("Prop3Location"), "")
        aircraftItem.Prop4Location = Util.NullSafeString(drCurrent("Prop4Location"), "")

        ' The APU location is read here among the propeller fields; the rest of the APU data
        ' follows below.
        aircraftItem.APULocation = Util.NullSafeString(drCurrent("APULocation"), "")

        aircraftItem.Prop1SerialNum = Util.NullSafeString(drCurrent("Prop1SerialNum"), "")
        aircraftItem.Prop2SerialNum = Util.NullSafeString(drCurrent("Prop2SerialNum"), "")
        aircraftItem.Prop3SerialNum = Util.NullSafeString(drCurrent("Prop3SerialNum"), "")
        aircraftItem.Prop4SerialNum = Util.NullSafeString(drCurrent("Prop4SerialNum"), "")

        ' Propeller numeric readings fall back to 0 when null.
        aircraftItem.Prop1Hours = Util.NullSafeDouble(drCurrent("Prop1Hours"), 0)
        aircraftItem.Prop2Hours = Util.NullSafeDouble(drCurrent("Prop2Hours"), 0)
        aircraftItem.Prop3Hours = Util.NullSafeDouble(drCurrent("Prop3Hours"), 0)
        aircraftItem.Prop4Hours = Util.NullSafeDouble(drCurrent("Prop4Hours"), 0)

        aircraftItem.Prop1AvgHours = Util.NullSafeDouble(drCurrent("Prop1AvgHours"), 0)
        aircraftItem.Prop2AvgHours = Util.NullSafeDouble(drCurrent("Prop2AvgHours"), 0)
        aircraftItem.Prop3AvgHours = Util.NullSafeDouble(drCurrent("Prop3AvgHours"), 0)
        aircraftItem.Prop4AvgHours = Util.NullSafeDouble(drCurrent("Prop4AvgHours"), 0)

        aircraftItem.Prop1Cycles = Util.NullSafeDouble(drCurrent("Prop1Cycles"), 0)
        aircraftItem.Prop2Cycles = Util.NullSafeDouble(drCurrent("Prop2Cycles"), 0)
        aircraftItem.Prop3Cycles = Util.NullSafeDouble(drCurrent("Prop3Cycles"), 0)
        aircraftItem.Prop4Cycles = Util.NullSafeDouble(drCurrent("Prop4Cycles"), 0)

        aircraftItem.Prop1AvgCycles = Util.NullSafeDouble(drCurrent("Prop1AvgCycles"), 0)
        aircraftItem.Prop2AvgCycles = Util.NullSafeDouble(drCurrent("Prop2AvgCycles"), 0)
        aircraftItem.Prop3AvgCycles = Util.NullSafeDouble(drCurrent("Prop3AvgCycles"), 0)
        aircraftItem.Prop4AvgCycles = Util.NullSafeDouble(drCurrent("Prop4AvgCycles"), 0)

        aircraftItem.Prop1HourMeter = Util.NullSafeDouble(drCurrent("Prop1HourMeter"), 0)
        aircraftItem.Prop2HourMeter = Util.NullSafeDouble(drCurrent("Prop2HourMeter"), 0)
        aircraftItem.Prop3HourMeter = Util.NullSafeDouble(drCurrent("Prop3HourMeter"), 0)
        aircraftItem.Prop4HourMeter = Util.NullSafeDouble(drCurrent("Prop4HourMeter"), 0)

        ' APU
        aircraftItem.APUMfg = Util.NullSafeString(drCurrent("APUMfg"), "")
        ' The APU has a single slot with the same set of text and numeric fields as one engine
        ' slot.
        aircraftItem.APUModel = Util.NullSafeString(drCurrent("APUModel"), "")
        aircraftItem.APUSerialNum = Util.NullSafeString(drCurrent("APUSerialNum"), "")

        aircraftItem.APUHours = Util.NullSafeDouble(drCurrent("APUHours"), 0)
        aircraftItem.APUAvgHours = Util.NullSafeDouble(drCurrent("APUAvgHours"), 0)

        aircraftItem.APUCycles = Util.NullSafeDouble(drCurrent("APUCycles"), 0)
        aircraftItem.APUAvgCycles = Util.NullSafeDouble(drCurrent("APUAvgCycles"), 0)

        aircraftItem.APUHourMeter = Util.NullSafeDouble(drCurrent("APUHourMeter"), 0)

        ' load notes
        aircraftItem.CustNotes = Util.NullSafeString(drCurrent("CustNotes"), "")
        ' The component notes are plain strings and fall back to "" when null.
        aircraftItem.AirframeNotes = Util.NullSafeString(drCurrent("AirframeNotes"), "")
        aircraftItem.Eng1Notes = Util.NullSafeString(drCurrent("Eng1Notes"), "")
        aircraftItem.Eng2Notes = Util.NullSafeString(drCurrent("Eng2Notes"), "")
        aircraftItem.Eng3Notes = Util.NullSafeString(drCurrent("Eng3Notes"), "")
        aircraftItem.Eng4Notes = Util.NullSafeString(drCurrent("Eng4Notes"), "")

        aircraftItem.Prop1Notes = Util.NullSafeString(drCurrent("Prop1Notes"), "")
        aircraftItem.Prop2Notes = Util.NullSafeString(drCurrent("Prop2Notes"), "")
        aircraftItem.Prop3Notes = Util.NullSafeString(drCurrent("Prop3Notes"), "")
        aircraftItem.Prop4Notes = Util.NullSafeString(drCurrent("Prop4Notes"), "")

        aircraftItem.APUNotes = Util.NullSafeString(drCurrent("APUNotes"), "")

        ' Lock status
        aircraftItem.RecLocked = Util.NullSafeBoolean(drCurrent("RecLocked"))
        ' The lock state is copied exactly as stored. Nothing in this method checks or changes
        ' RecLocked before loading, so a locked record is still returned.
        aircraftItem.LockedBy = Util.NullSafeString(drCurrent("LockedBy"), "")
        ' LockedAt is read as an Integer with -1 as its fallback.
        aircraftItem.LockedAt = Util.NullSafeInteger(drCurrent("LockedAt"), -1)

        ' SetTabText is invoked on Me, not on aircraftItem, and only on the success path after
        ' every column has been copied.
        Me.SetTabText()
        bRet = True
        ' This point is reached only when a row was found and every conversion above succeeded.
        Return bRet

    End Function


End Class
