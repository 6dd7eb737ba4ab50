' Loads one aircraft row that is not flagged Deleted from the primary OLE DB database and copies
' its columns, one by one, into an Aircraft object the caller supplies. Each nullable column
' passes through a NullSafe helper, so the target object is filled with a fallback value instead
' of DBNull. After the copy, the method calls SetTabText on this instance. It then calls
' LockAircraft when the caller asked for a lock and the stored row is not already locked, and
' finally calls BackupRecords for the same ID. If no row matches, a message box is shown and the
' method returns False without touching the target object.
Imports System.Data.OleDb

Partial Public Class Aircraft

    ''' <summary>
    ''' Returns True once a row has been copied into aircraftItem and False when no row matches.
    ''' aircraftItem must already be an instance, because the code assigns its properties and never
    ''' replaces it, so the caller's object is changed in place. bLockRecord defaults to False,
    ''' which skips the lock step.
    ''' </summary>
    Public Function FindAircraft(ByVal nAircraftID As Integer, ByRef aircraftItem As Aircraft, Optional ByVal bLockRecord As Boolean = False) As Boolean

        ' retVal becomes True only after the whole copy has run; the not-found branch returns
        ' False directly instead of going through this variable.
        Dim retVal As Boolean = False

        'Find aircraft record using passed in aircraftID
        m_sSQLCmd = "select * from Aircraft where Deleted = False and ID = " + nAircraftID.ToString

        ' The query held in the class field m_sSQLCmd is rebuilt on every call and filters on
        ' Deleted = False. A soft-deleted aircraft therefore takes the not-found path below, just
        ' like an ID that does not exist.
        Dim DBConn As New OleDbConnection(m_PrimaryConnStr)
        ' The connection is opened before the Try block, so if Open fails the exception leaves the
        ' method before any query or copy happens.
        DBConn.Open()

        ' The adapter is handed a connection that is already open, and Fill leaves such a
        ' connection open; the explicit Close in the Finally block is what releases it.
        Dim DBAdapter As New OleDbDataAdapter(m_sSQLCmd, DBConn)
        Dim ds As New DataSet
        Try
            ' The table is named Aircraft here, and the row count and row lookups below rely on
            ' that same name.
            DBAdapter.Fill(ds, "Aircraft")
        Finally
            ' Closing in Finally releases the connection even when Fill throws; the exception
            ' still propagates to the caller.
            DBConn.Close()
        End Try

        Dim nRows As Integer = ds.Tables("Aircraft").Rows.Count
        ' On zero rows, the user sees a message box and aircraftItem keeps whatever values it held
        ' before the call.
        If nRows = 0 Then
            MessageBox.Show("No aircraft records found during search!")
            Return False
        End If

        'Get first record
        Dim dr As DataRow
        ' Only the first row is read; if the ID filter ever returned several rows, the rest would
        ' be ignored.
        dr = ds.Tables("Aircraft").Rows(0)

        ' The second argument to each NullSafe helper is its fallback. ID, EngineCount, PropCount
        ' and LockedAt fall back to -1, text columns to an empty string, and hour, cycle and meter
        ' values to 0. For example, a NULL EngineCount ends up as -1, while a NULL Eng1Hours ends
        ' up as 0.
        aircraftItem.AircraftID = NullSafeInteger(dr("ID"), -1)
        aircraftItem.TailNum = NullSafeString(dr("TailNum"), "")
        ' NullSafeBoolean is called without a fallback argument, both here and for RecLocked
        ' further down.
        aircraftItem.IsFixedWing = NullSafeBoolean(dr("IsFixedWing"))
        aircraftItem.CustName = NullSafeString(dr("CustName"), "")
        aircraftItem.CustCompany = NullSafeString(dr("CustCompany"), "")
        aircraftItem.Addr1 = NullSafeString(dr("Addr1"), "")
        aircraftItem.Addr2 = NullSafeString(dr("Addr2"), "")
        aircraftItem.City = NullSafeString(dr("City"), "")
        aircraftItem.State = NullSafeString(dr("State"), "")
        aircraftItem.ZIP = NullSafeString(dr("ZIP"), "")
        aircraftItem.Country = NullSafeString(dr("Country"), "")
        aircraftItem.Phone = NullSafeString(dr("Phone"), "")
        aircraftItem.Fax = NullSafeString(dr("Fax"), "")
        aircraftItem.Email = NullSafeString(dr("Email"), "")
        aircraftItem.CustNotes = NullSafeString(dr("CustNotes"), "")
        aircraftItem.CreatedBy = NullSafeString(dr("CreatedBy"), "")
        ' These two dates use CDate directly instead of a NullSafe helper, so a DBNull in
        ' LastUpdatedOn or LastFlightDate makes CDate throw InvalidCastException. Fields assigned
        ' before this point would already be set when that happens.
        aircraftItem.LastUpdatedOn = CDate(dr("LastUpdatedOn"))
        aircraftItem.LastFlightDate = CDate(dr("LastFlightDate"))
        ' The weight and useful load columns are copied as strings with an empty-string fallback,
        ' not as numbers.
        aircraftItem.EmptyWeight = NullSafeString(dr("EmptyWeight"), "")
        aircraftItem.EmptyWeightCG = NullSafeString(dr("EmptyWeightCG"), "")
        aircraftItem.UsefulLoad = NullSafeString(dr("UsefulLoad"), "")
        aircraftItem.EngineCount = NullSafeInteger(dr("EngineCount"), -1)
        aircraftItem.PropCount = NullSafeInteger(dr("PropCount"), -1)
        aircraftItem.Tab1Text = NullSafeString(dr("Tab1Text"), "")
        aircraftItem.Tab1Image = NullSafeString(dr("Tab1Image"), "")
        aircraftItem.Tab2Text = NullSafeString(dr("Tab2Text"), "")
        aircraftItem.Tab2Image = NullSafeString(dr("Tab2Image"), "")
        aircraftItem.Tab3Text = NullSafeString(dr("Tab3Text"), "")
        aircraftItem.Tab3Image = NullSafeString(dr("Tab3Image"), "")
        aircraftItem.Tab4Text = NullSafeString(dr("Tab4Text"), "")
        aircraftItem.Tab4Image = NullSafeString(dr("Tab4Image"), "")
        aircraftItem.Tab5Text = NullSafeString(dr("Tab5Text"), "")
        aircraftItem.Tab5Image = NullSafeString(dr("Tab5Image"), "")
        aircraftItem.Tab6Text = NullSafeString(dr("Tab6Text"), "")
        aircraftItem.Tab6Image = NullSafeString(dr("Tab6Image"), "")
        aircraftItem.Tab7Text = NullSafeString(dr("Tab7Text"), "")
        aircraftItem.Tab7Image = NullSafeString(dr("Tab7Image"), "")
        aircraftItem.Tab8Text = NullSafeString(dr("Tab8Text"), "")
        aircraftItem.Tab8Image = NullSafeString(dr("Tab8Image"), "")
        aircraftItem.Tab9Text = NullSafeString(dr("Tab9Text"), "")
        aircraftItem.Tab9Image = NullSafeString(dr("Tab9Image"), "")
        aircraftItem.Tab10Text = NullSafeString(dr("Tab10Text"), "")
        aircraftItem.Tab10Image = NullSafeString(dr("Tab10Image"), "")

        aircraftItem.AirframeMfg = NullSafeString(dr("AirframeMfg"), "")
        aircraftItem.AirframeModel = NullSafeString(dr("AirframeModel"), "")
        aircraftItem.AirframeSerialNum = NullSafeString(dr("AirframeSerialNum"), "")
        ' Airframe hours, cycles, RIN and their averages are read as Double. AirframeLandings is
        ' read as Integer, while its average is a Double.
        aircraftItem.AirframeHours = NullSafeDouble(dr("AirframeHours"), 0)
        aircraftItem.AirframeAvgHours = NullSafeDouble(dr("AirframeAvgHours"), 0)
        aircraftItem.AirframeCycles = NullSafeDouble(dr("AirframeCycles"), 0)
        aircraftItem.AirframeAvgCycles = NullSafeDouble(dr("AirframeAvgCycles"), 0)
        aircraftItem.AirframeRIN = NullSafeDouble(dr("AirframeRIN"), 0)
        aircraftItem.AirframeAvgRIN = NullSafeDouble(dr("AirframeAvgRIN"), 0)
        aircraftItem.AirframeLandings = NullSafeInteger(dr("AirframeLandings"), 0)
        aircraftItem.AirframeAvgLandings = NullSafeDouble(dr("AirframeAvgLandings"), 0)
        aircraftItem.AirframeHourMeter = NullSafeDouble(dr("AirframeHourMeter"), 0)

        ' All four engine slots are read no matter what EngineCount holds, so unused slots simply
        ' receive empty strings or 0 when their columns are NULL.
        aircraftItem.Eng1Mfg = NullSafeString(dr("Eng1Mfg"), "")
        aircraftItem.Eng1Model = NullSafeString(dr("Eng1Model"), "")
        aircraftItem.Eng2Mfg = NullSafeString(dr("Eng2Mfg"), "")
        aircraftItem.Eng2Model = NullSafeString(dr("Eng2Model"), "")
        aircraftItem.Eng3Mfg = NullSafeString(dr("Eng3Mfg"), "")
        aircraftItem.Eng3Model = NullSafeString(dr("Eng3Model"), "")
        aircraftItem.Eng4Mfg = NullSafeString(dr("Eng4Mfg"), "")
        aircraftItem.Eng4Model = NullSafeString(dr("Eng4Model"), "")
        aircraftItem.Eng1SerialNum = NullSafeString(dr("Eng1SerialNum"), "")
        aircraftItem.Eng2SerialNum = NullSafeString(dr("Eng2SerialNum"), "")
        aircraftItem.Eng3SerialNum = NullSafeString(dr("Eng3SerialNum"), "")
        aircraftItem.Eng4SerialNum = NullSafeString(dr("Eng4SerialNum"), "")
        aircraftItem.Eng1Hours = NullSafeDouble(dr("Eng1Hours"), 0)
        aircraftItem.Eng2Hours = NullSafeDouble(dr("Eng2Hours"), 0)
        aircraftItem.Eng3Hours = NullSafeDouble(dr("Eng3Hours"), 0)
        aircraftItem.Eng4Hours = NullSafeDouble(dr("Eng4Hours"), 0)
        aircraftItem.Eng1AvgHours = NullSafeDouble(dr("Eng1AvgHours"), 0)
        aircraftItem.Eng2AvgHours = NullSafeDouble(dr("Eng2AvgHours"), 0)
        aircraftItem.Eng3AvgHours = NullSafeDouble(dr("Eng3AvgHours"), 0)
        aircraftItem.Eng4AvgHours = NullSafeDouble(dr("Eng4AvgHours"), 0)
        aircraftItem.Eng1Cycles = NullSafeDouble(dr("Eng1Cycles"), 0)
        aircraftItem.Eng2Cycles = NullSafeDouble(dr("Eng2Cycles"), 0)
        aircraftItem.Eng3Cycles = NullSafeDouble(dr("Eng3Cycles"), 0)
        aircraftItem.Eng4Cycles = NullSafeDouble(dr("Eng4Cycles"), 0)
        aircraftItem.Eng1AvgCycles = NullSafeDouble(dr("Eng1AvgCycles"), 0)
        aircraftItem.Eng2AvgCycles = NullSafeDouble(dr("Eng2AvgCycles"), 0)
        aircraftItem.Eng3AvgCycles = NullSafeDouble(dr("Eng3AvgCycles"), 0)
        aircraftItem.Eng4AvgCycles = NullSafeDouble(dr("Eng4AvgCycles"), 0)
        aircraftItem.Eng1HourMeter = NullSafeDouble(dr("Eng1HourMeter"), 0)
        aircraftItem.Eng2HourMeter = NullSafeDouble(dr("Eng2HourMeter"), 0)
        aircraftItem.Eng3HourMeter = NullSafeDouble(dr("Eng3HourMeter"), 0)
        aircraftItem.Eng4HourMeter = NullSafeDouble(dr("Eng4HourMeter"), 0)
        aircraftItem.Eng1Location = NullSafeString(dr("Eng1Location"), "")
        aircraftItem.Eng2Location = NullSafeString(dr("Eng2Location"), "")
        aircraftItem.Eng3Location = NullSafeString(dr("Eng3Location"), "")
        aircraftItem.Eng4Location = NullSafeString(dr("Eng4Location"), "")

        ' The propeller slots follow the same fixed four-slot pattern and do not depend on
        ' PropCount; APULocation is read within this block.
        aircraftItem.Prop1Mfg = NullSafeString(dr("Prop1Mfg"), "")
        aircraftItem.Prop1Model = NullSafeString(dr("Prop1Model"), "")
        aircraftItem.Prop2Mfg = NullSafeString(dr("Prop2Mfg"), "")
        aircraftItem.Prop2Model = NullSafeString(dr("Prop2Model"), "")
        aircraftItem.Prop3Mfg = NullSafeString(dr("Prop3Mfg"), "")
        aircraftItem.Prop3Model = NullSafeString(dr("Prop3Model"), "")
        aircraftItem.Prop4Mfg = NullSafeString(dr("Prop4Mfg"), "")
        aircraftItem.Prop4Model = NullSafeString(dr("Prop4Model"), "")
        aircraftItem.Prop1Location = NullSafeString(dr("Prop1Location"), "")
        aircraftItem.Prop2Location = NullSafeString(dr("Prop2Location"), "")
        aircraftItem.Prop3Location = NullSafeString(dr("Prop3Location"), "")
        aircraftItem.Prop4Location = NullSafeString(dr("Prop4Location"), "")
        aircraftItem.APULocation = NullSafeString(dr("APULocation"), "")
        aircraftItem.Prop1SerialNum = NullSafeString(dr("Prop1SerialNum"), "")
        aircraftItem.Prop2SerialNum = NullSafeString(dr("Prop2SerialNum"), "")
        aircraftItem.Prop3SerialNum = NullSafeString(dr("Prop3SerialNum"), "")
        aircraftItem.Prop4SerialNum = NullSafeString(dr("Prop4SerialNum"), "")
        aircraftItem.Prop1Hours = NullSafeDouble(dr("Prop1Hours"), 0)
        aircraftItem.Prop2Hours = NullSafeDouble(dr("Prop2Hours"), 0)
        aircraftItem.Prop3Hours = NullSafeDouble(dr("Prop3Hours"), 0)
        aircraftItem.Prop4Hours = NullSafeDouble(dr("Prop4Hours"), 0)
        aircraftItem.Prop1AvgHours = NullSafeDouble(dr("Prop1AvgHours"), 0)
        aircraftItem.Prop2AvgHours = NullSafeDouble(dr("Prop2AvgHours"), 0)
        aircraftItem.Prop3AvgHours = NullSafeDouble(dr("Prop3AvgHours"), 0)
        aircraftItem.Prop4AvgHours = NullSafeDouble(dr("Prop4AvgHours"), 0)
        aircraftItem.Prop1Cycles = NullSafeDouble(dr("Prop1Cycles"), 0)
        aircraftItem.Prop2Cycles = NullSafeDouble(dr("Prop2Cycles"), 0)
        aircraftItem.Prop3Cycles = NullSafeDouble(dr("Prop3Cycles"), 0)
        aircraftItem.Prop4Cycles = NullSafeDouble(dr("Prop4Cycles"), 0)
        aircraftItem.Prop1AvgCycles = NullSafeDouble(dr("Prop1AvgCycles"), 0)
        aircraftItem.Prop2AvgCycles = NullSafeDouble(dr("Prop2AvgCycles"), 0)
        aircraftItem.Prop3AvgCycles = NullSafeDouble(dr("Prop3AvgCycles"), 0)
        aircraftItem.Prop4AvgCycles = NullSafeDouble(dr("Prop4AvgCycles"), 0)
        aircraftItem.Prop1HourMeter = NullSafeDouble(dr("Prop1HourMeter"), 0)
        aircraftItem.Prop2HourMeter = NullSafeDouble(dr("Prop2HourMeter"), 0)
        aircraftItem.Prop3HourMeter = NullSafeDouble(dr("Prop3HourMeter"), 0)
        aircraftItem.Prop4HourMeter = NullSafeDouble(dr("Prop4HourMeter"), 0)

        aircraftItem.APUMfg = NullSafeString(dr("APUMfg"), "")
        aircraftItem.APUModel = NullSafeString(dr("APUModel"), "")
        aircraftItem.APUSerialNum = NullSafeString(dr("APUSerialNum"), "")
        aircraftItem.APUHours = NullSafeDouble(dr("APUHours"), 0)
        aircraftItem.APUAvgHours = NullSafeDouble(dr("APUAvgHours"), 0)
        aircraftItem.APUCycles = NullSafeDouble(dr("APUCycles"), 0)
        aircraftItem.APUAvgCycles = NullSafeDouble(dr("APUAvgCycles"), 0)
        aircraftItem.APUHourMeter = NullSafeDouble(dr("APUHourMeter"), 0)
        aircraftItem.CustNotes = NullSafeString(dr("CustNotes"), "")
        aircraftItem.AirframeNotes = NullSafeString(dr("AirframeNotes"), "")
        aircraftItem.Eng1Notes = NullSafeString(dr("Eng1Notes"), "")
        aircraftItem.Eng2Notes = NullSafeString(dr("Eng2Notes"), "")
        aircraftItem.Eng3Notes = NullSafeString(dr("Eng3Notes"), "")
        aircraftItem.Eng4Notes = NullSafeString(dr("Eng4Notes"), "")
        aircraftItem.Prop1Notes = NullSafeString(dr("Prop1Notes"), "")
        aircraftItem.Prop2Notes = NullSafeString(dr("Prop2Notes"), "")
        aircraftItem.Prop3Notes = NullSafeString(dr("Prop3Notes"), "")
        aircraftItem.Prop4Notes = NullSafeString(dr("Prop4Notes"), "")
        aircraftItem.APUNotes = NullSafeString(dr("APUNotes"), "")
        ' RecLocked, LockedBy and LockedAt describe the lock state as stored in the row when it
        ' was read. The lock decision below depends on RecLocked.
        aircraftItem.RecLocked = NullSafeBoolean(dr("RecLocked"))
        aircraftItem.LockedBy = NullSafeString(dr("LockedBy"), "")
        ' LockedAt is read as an Integer with a fallback of -1, so an unlocked row with a NULL
        ' value shows up as -1.
        aircraftItem.LockedAt = NullSafeInteger(dr("LockedAt"), -1)

        'Set tab text
        SetTabText()

        ' The result is fixed as True before the lock and backup steps. From here on, a normal
        ' return always reports success, and an exception from either call still escapes the
        ' method.
        retVal = True

        'Now lock the record if needed...
        If aircraftItem.RecLocked = False And bLockRecord = True Then
            ' The lock is attempted only when both conditions hold. If the row was already locked
            ' and bLockRecord is True, LockAircraft is skipped and the method still returns True,
            ' so the caller must check aircraftItem.RecLocked and LockedBy. The call uses
            ' nAircraftID, and this method does not update aircraftItem.RecLocked afterwards.
            LockAircraft(nAircraftID)
        End If

        'Back up records for this aircraft
        BackupRecords(m_PrimaryConnStr, nAircraftID)

        ' BackupRecords runs on every successful find, whether or not a lock was requested or
        ' taken. It uses the same primary connection string and ID as the query.
        Return retVal

    End Function

End Class
