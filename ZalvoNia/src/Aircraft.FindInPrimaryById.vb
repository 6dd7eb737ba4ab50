' Loads one aircraft record by its integer ID from the primary OleDb database and copies its
' columns onto an Aircraft object the caller supplies. A connection is built from m_PrimaryConnStr
' and used to fill a DataSet table named "Aircraft" from the SQL text held in the instance field
' m_sSQLCmd. The connection is closed before any row is read, so all later work runs on the
' disconnected DataSet. If nothing matches, the method shows a warning box and returns False.
' Otherwise it maps the first row column by column through Util helpers, calls SetTabText on the
' current instance and returns True.
Imports System
Imports System.Data
Imports System.Data.OleDb


Partial Public Class Aircraft

#Region "Aircraft Methods"

    ''' <summary>
    ''' The return value reports whether a matching, non-deleted row was found. aircraftItem must
    ''' refer to an existing object, because the method sets its properties and never creates it.
    ''' Writing through Nothing would raise NullReferenceException on the first assignment. On the
    ''' False path the object is left exactly as the caller passed it.
    ''' </summary>
    Public Function FindAircraftInPrimaryDB(ByVal nAircraftID As Integer, ByRef aircraftItem As Aircraft) As Boolean

        ' This flag only becomes True at the end of the mapping. The no-row path returns False
        ' directly without touching it.
        Dim bFoundAircraft As Boolean = False

        '   *** Primary DB SEARCH *** 
        '#######################################################
        '#   Search the Primary DB for an aircraft with the
        '#   specified ID
        m_sSQLCmd = "select * from Aircraft where Deleted=False and ID = " & CStr(nAircraftID)
        '#
        Dim oleDbPrimaryConn As OleDbConnection = New OleDbConnection(m_PrimaryConnStr)
        ' Open runs before the Try block, so a failure to open propagates straight out of the
        ' method and the Finally below does not run for it. The query string concatenates the
        ' integer ID. For example, ID 42 produces "where Deleted=False and ID = 42". Rows flagged
        ' as deleted are therefore never returned.
        oleDbPrimaryConn.Open()
        ' The adapter reads its command from m_sSQLCmd. Because that is an instance field, the
        ' last query text stays there after this call returns.
        Dim oleDbDataAdapter As New OleDbDataAdapter(m_sSQLCmd, oleDbPrimaryConn)
        ' The DataSet holds the fetched rows in memory, so they stay readable after the connection
        ' is closed and disposed below.
        Dim DS As New DataSet()
        ' Only the Fill is protected. Once it finishes or throws, the connection is released
        ' either way.
        Try
            ' Fill creates a table named "Aircraft" inside DS. Every later lookup uses
            ' DS.Tables("Aircraft"), so the two names must stay identical or the lookups find no
            ' table.
            oleDbDataAdapter.Fill(DS, "Aircraft")
        Finally
            ' Closing and disposing in Finally releases the connection even if Fill throws. In
            ' that case the exception still leaves the method, and no message box is shown.
            oleDbPrimaryConn.Close()
            oleDbPrimaryConn.Dispose()
        End Try
        '#----------------------
        '#   Look for a record
        '#   returned from the 
        '#   primary DB search
        '#
        Dim Rows As Integer = DS.Tables("Aircraft").Rows.Count
        ' Zero rows covers two cases: an ID that does not exist, or a matching row that has
        ' Deleted set to True. The user cannot tell these apart from the message.
        If Rows = 0 Then
            ' The warning is modal, so the method blocks until the user clicks OK. Only after that
            ' does it report False.
            MessageBox.Show("No aircraft records found during search!", "Warning", MessageBoxButtons.OK)
            ' Returning here leaves aircraftItem untouched, so the caller must check the result
            ' before using the object.
            Return False
        End If

        ' Declared separately and then bound to the first row of the filled table.
        Dim dataRow As DataRow
        ' Only row 0 is used. If several non-deleted rows shared the same ID, the rest would be
        ' ignored. The query has no ORDER BY, so which row comes first is whatever the provider
        ' returns.
        dataRow = DS.Tables("Aircraft").Rows(0)
        '#======================================
        '#   Now, put the aircraft data from the 
        '#   DB search into the Aircraft structure
        '#
        aircraftItem.AircraftID = Util.NullSafeInteger(dataRow("ID"), -1)
        aircraftItem.TailNum = Util.NullSafeString(dataRow("TailNum"), "")
        aircraftItem.IsFixedWing = Util.NullSafeBoolean(dataRow("IsFixedWing"))
        aircraftItem.CustName = Util.NullSafeString(dataRow("CustName"), "")
        aircraftItem.CustCompany = Util.NullSafeString(dataRow("CustCompany"), "")
        aircraftItem.Addr1 = Util.NullSafeString(dataRow("Addr1"), "")
        aircraftItem.Addr2 = Util.NullSafeString(dataRow("Addr2"), "")
        aircraftItem.City = Util.NullSafeString(dataRow("City"), "")
        aircraftItem.State = Util.NullSafeString(dataRow("State"), "")
        aircraftItem.ZIP = Util.NullSafeString(dataRow("ZIP"), "")
        aircraftItem.Country = Util.NullSafeString(dataRow("Country"), "")
        aircraftItem.Phone = Util.NullSafeString(dataRow("Phone"), "")
        aircraftItem.Fax = Util.NullSafeString(dataRow("Fax"), "")
        aircraftItem.Email = Util.NullSafeString(dataRow("Email"), "")
        aircraftItem.CustNotes = Util.NullSafeString(dataRow("CustNotes"), "")
        aircraftItem.CreatedBy = Util.NullSafeString(dataRow("CreatedBy"), "")
        ' Unlike the other columns, both dates go through CDate directly. A DBNull in
        ' LastUpdatedOn or LastFlightDate raises InvalidCastException here. The earlier properties
        ' of aircraftItem have already been assigned by then, so the object is left partly filled.
        aircraftItem.LastUpdatedOn = CDate(dataRow("LastUpdatedOn"))
        aircraftItem.LastFlightDate = CDate(dataRow("LastFlightDate"))
        ' The weight and load figures are read as text, not numbers, so callers receive whatever
        ' string the column holds.
        aircraftItem.EmptyWeight = Util.NullSafeString(dataRow("EmptyWeight"), "")
        aircraftItem.EmptyWeightCG = Util.NullSafeString(dataRow("EmptyWeightCG"), "")
        aircraftItem.UsefulLoad = Util.NullSafeString(dataRow("UsefulLoad"), "")
        ' The engine and propeller counts use -1 as their second value. The measurement columns
        ' further down use 0 instead.
        aircraftItem.EngineCount = Util.NullSafeInteger(dataRow("EngineCount"), -1)
        aircraftItem.PropCount = Util.NullSafeInteger(dataRow("PropCount"), -1)
        aircraftItem.Tab1Text = Util.NullSafeString(dataRow("Tab1Text"), "")
        aircraftItem.Tab1Image = Util.NullSafeString(dataRow("Tab1Image"), "")
        aircraftItem.Tab2Text = Util.NullSafeString(dataRow("Tab2Text"), "")
        aircraftItem.Tab2Image = Util.NullSafeString(dataRow("Tab2Image"), "")
        aircraftItem.Tab3Text = Util.NullSafeString(dataRow("Tab3Text"), "")
        aircraftItem.Tab3Image = Util.NullSafeString(dataRow("Tab3Image"), "")
        aircraftItem.Tab4Text = Util.NullSafeString(dataRow("Tab4Text"), "")
        aircraftItem.Tab4Image = Util.NullSafeString(dataRow("Tab4Image"), "")
        aircraftItem.Tab5Text = Util.NullSafeString(dataRow("Tab5Text"), "")
        aircraftItem.Tab5Image = Util.NullSafeString(dataRow("Tab5Image"), "")
        aircraftItem.Tab6Text = Util.NullSafeString(dataRow("Tab6Text"), "")
        aircraftItem.Tab6Image = Util.NullSafeString(dataRow("Tab6Image"), "")
        aircraftItem.Tab7Text = Util.NullSafeString(dataRow("Tab7Text"), "")
        aircraftItem.Tab7Image = Util.NullSafeString(dataRow("Tab7Image"), "")
        aircraftItem.Tab8Text = Util.NullSafeString(dataRow("Tab8Text"), "")
        aircraftItem.Tab8Image = Util.NullSafeString(dataRow("Tab8Image"), "")
        aircraftItem.Tab9Text = Util.NullSafeString(dataRow("Tab9Text"), "")
        aircraftItem.Tab9Image = Util.NullSafeString(dataRow("Tab9Image"), "")
        aircraftItem.Tab10Text = Util.NullSafeString(dataRow("Tab10Text"), "")
        aircraftItem.Tab10Image = Util.NullSafeString(dataRow("Tab10Image"), "")
        aircraftItem.AirframeMfg = Util.NullSafeString(dataRow("AirframeMfg"), "")
        aircraftItem.AirframeModel = Util.NullSafeString(dataRow("AirframeModel"), "")
        aircraftItem.AirframeSerialNum = Util.NullSafeString(dataRow("AirframeSerialNum"), "")
        ' The airframe totals and averages are all read as Double with 0 as the second value.
        aircraftItem.AirframeHours = Util.NullSafeDouble(dataRow("AirframeHours"), 0)
        aircraftItem.AirframeAvgHours = Util.NullSafeDouble(dataRow("AirframeAvgHours"), 0)
        aircraftItem.AirframeCycles = Util.NullSafeDouble(dataRow("AirframeCycles"), 0)
        aircraftItem.AirframeAvgCycles = Util.NullSafeDouble(dataRow("AirframeAvgCycles"), 0)
        aircraftItem.AirframeRIN = Util.NullSafeDouble(dataRow("AirframeRIN"), 0)
        aircraftItem.AirframeAvgRIN = Util.NullSafeDouble(dataRow("AirframeAvgRIN"), 0)
        ' Landings are read as Integer, while the average landings on the next line are read as
        ' Double.
        aircraftItem.AirframeLandings = Util.NullSafeInteger(dataRow("AirframeLandings"), 0)
        aircraftItem.AirframeAvgLandings = Util.NullSafeDouble(dataRow("AirframeAvgLandings"), 0)
        aircraftItem.AirframeHourMeter = Util.NullSafeDouble(dataRow("AirframeHourMeter"), 0)
        ' All four engine slots are read whatever EngineCount holds. A two-engine record still
        ' fills Eng3 and Eng4 from their columns.
        aircraftItem.Eng1Mfg = Util.NullSafeString(dataRow("Eng1Mfg"), "")
        aircraftItem.Eng1Model = Util.NullSafeString(dataRow("Eng1Model"), "")
        aircraftItem.Eng2Mfg = Util.NullSafeString(dataRow("Eng2Mfg"), "")
        aircraftItem.Eng2Model = Util.NullSafeString(dataRow("Eng2Model"), "")
        aircraftItem.Eng3Mfg = Util.NullSafeString(dataRow("Eng3Mfg"), "")
        aircraftItem.Eng3Model = Util.NullSafeString(dataRow("Eng3Model"), "")
        aircraftItem.Eng4Mfg = Util.NullSafeString(dataRow("Eng4Mfg"), "")
        aircraftItem.Eng4Model = Util.NullSafeString(dataRow("Eng4Model"), "")
        aircraftItem.Eng1SerialNum = Util.NullSafeString(dataRow("Eng1SerialNum"), "")
        aircraftItem.Eng2SerialNum = Util.NullSafeString(dataRow("Eng2SerialNum"), "")
        aircraftItem.Eng3SerialNum = Util.NullSafeString(dataRow("Eng3SerialNum"), "")
        aircraftItem.Eng4SerialNum = Util.NullSafeString(dataRow("Eng4SerialNum"), "")
        ' The engine hours, averages, cycles and meters are read as Double per slot, each with 0
        ' as the second value.
        aircraftItem.Eng1Hours = Util.NullSafeDouble(dataRow("Eng1Hours"), 0)
        aircraftItem.Eng2Hours = Util.NullSafeDouble(dataRow("Eng2Hours"), 0)
        aircraftItem.Eng3Hours = Util.NullSafeDouble(dataRow("Eng3Hours"), 0)
        aircraftItem.Eng4Hours = Util.NullSafeDouble(dataRow("Eng4Hours"), 0)
        aircraftItem.Eng1AvgHours = Util.NullSafeDouble(dataRow("Eng1AvgHours"), 0)
        aircraftItem.Eng2AvgHours = Util.NullSafeDouble(dataRow("Eng2AvgHours"), 0)
        aircraftItem.Eng3AvgHours = Util.NullSafeDouble(dataRow("Eng3AvgHours"), 0)
        aircraftItem.Eng4AvgHours = Util.NullSafeDouble(dataRow("Eng4AvgHours"), 0)
        aircraftItem.Eng1Cycles = Util.NullSafeDouble(dataRow("Eng1Cycles"), 0)
        aircraftItem.Eng2Cycles = Util.NullSafeDouble(dataRow("Eng2Cycles"), 0)
        aircraftItem.Eng3Cycles = Util.NullSafeDouble(dataRow("Eng3Cycles"), 0)
        aircraftItem.Eng4Cycles = Util.NullSafeDouble(dataRow("Eng4Cycles"), 0)
        aircraftItem.Eng1AvgCycles = Util.NullSafeDouble(dataRow("Eng1AvgCycles"), 0)
        aircraftItem.Eng2AvgCycles = Util.NullSafeDouble(dataRow("Eng2AvgCycles"), 0)
        aircraftItem.Eng3AvgCycles = Util.NullSafeDouble(dataRow("Eng3AvgCycles"), 0)
        aircraftItem.Eng4AvgCycles = Util.NullSafeDouble(dataRow("Eng4AvgCycles"), 0)
        aircraftItem.Eng1HourMeter = Util.NullSafeDouble(dataRow("Eng1HourMeter"), 0)
        aircraftItem.Eng2HourMeter = Util.NullSafeDouble(dataRow("Eng2HourMeter"), 0)
        aircraftItem.Eng3HourMeter = Util.NullSafeDouble(dataRow("Eng3HourMeter"), 0)
        aircraftItem.Eng4HourMeter = Util.NullSafeDouble(dataRow("Eng4HourMeter"), 0)
        ' Engine locations are plain text, one per slot.
        aircraftItem.Eng1Location = Util.NullSafeString(dataRow("Eng1Location"), "")
        aircraftItem.Eng2Location = Util.NullSafeString(dataRow("Eng2Location"), "")
        aircraftItem.Eng3Location = Util.NullSafeString(dataRow("Eng3Location"), "")
        aircraftItem.Eng4Location = Util.NullSafeString(dataRow("Eng4Location"), "")
        ' The propeller slots follow the same four-slot pattern as the engines and do not depend
        ' on PropCount.
        aircraftItem.Prop1Mfg = Util.NullSafeString(dataRow("Prop1Mfg"), "")
        aircraftItem.Prop1Model = Util.NullSafeString(dataRow("Prop1Model"), "")
        aircraftItem.Prop2Mfg = Util.NullSafeString(dataRow("Prop2Mfg"), "")
        aircraftItem.Prop2Model = Util.NullSafeString(dataRow("Prop2Model"), "")
        aircraftItem.Prop3Mfg = Util.NullSafeString(dataRow("Prop3Mfg"), "")
        aircraftItem.Prop3Model = Util.NullSafeString(dataRow("Prop3Model"), "")
        aircraftItem.Prop4Mfg = Util.NullSafeString(dataRow("Prop4Mfg"), "")
        aircraftItem.Prop4Model = Util.NullSafeString(dataRow("Prop4Model"), "")
        aircraftItem.Prop1Location = Util.NullSafeString(dataRow("Prop1Location"), "")
        aircraftItem.Prop2Location = Util.NullSafeString(dataRow("Prop2Location"), "")
        aircraftItem.Prop3Location = Util.NullSafeString(dataRow("Prop3Location"), "")
        aircraftItem.Prop4Location = Util.NullSafeString(dataRow("Prop4Location"), "")
        ' APULocation is set here, inside the propeller block. The other APU fields are read
        ' further down.
        aircraftItem.APULocation = Util.NullSafeString(dataRow("APULocation"), "")
        aircraftItem.Prop1SerialNum = Util.NullSafeString(dataRow("Prop1SerialNum"), "")
        aircraftItem.Prop2SerialNum = Util.NullSafeString(dataRow("Prop2SerialNum"), "")
        aircraftItem.Prop3SerialNum = Util.NullSafeString(dataRow("Prop3SerialNum"), "")
        aircraftItem.Prop4SerialNum = Util.NullSafeString(dataRow("Prop4SerialNum"), "")
        ' The propeller numeric fields are read as Double with 0 as the second value, matching the
        ' engines.
        aircraftItem.Prop1Hours = Util.NullSafeDouble(dataRow("Prop1Hours"), 0)
        aircraftItem.Prop2Hours = Util.NullSafeDouble(dataRow("Prop2Hours"), 0)
        aircraftItem.Prop3Hours = Util.NullSafeDouble(dataRow("Prop3Hours"), 0)
        aircraftItem.Prop4Hours = Util.NullSafeDouble(dataRow("Prop4Hours"), 0)
        aircraftItem.Prop1AvgHours = Util.NullSafeDouble(dataRow("Prop1AvgHours"), 0)
        aircraftItem.Prop2AvgHours = Util.NullSafeDouble(dataRow("Prop2AvgHours"), 0)
        aircraftItem.Prop3AvgHours = Util.NullSafeDouble(dataRow("Prop3AvgHours"), 0)
        aircraftItem.Prop4AvgHours = Util.NullSafeDouble(dataRow("Prop4AvgHours"), 0)
        aircraftItem.Prop1Cycles = Util.NullSafeDouble(dataRow("Prop1Cycles"), 0)
        aircraftItem.Prop2Cycles = Util.NullSafeDouble(dataRow("Prop2Cycles"), 0)
        aircraftItem.Prop3Cycles = Util.NullSafeDouble(dataRow("Prop3Cycles"), 0)
        aircraftItem.Prop4Cycles = Util.NullSafeDouble(dataRow("Prop4Cycles"), 0)
        aircraftItem.Prop1AvgCycles = Util.NullSafeDouble(dataRow("Prop1AvgCycles"), 0)
        aircraftItem.Prop2AvgCycles = Util.NullSafeDouble(dataRow("Prop2AvgCycles"), 0)
        aircraftItem.Prop3AvgCycles = Util.NullSafeDouble(dataRow("Prop3AvgCycles"), 0)
        aircraftItem.Prop4AvgCycles = Util.NullSafeDouble(dataRow("Prop4AvgCycles"), 0)
        aircraftItem.Prop1HourMeter = Util.NullSafeDouble(dataRow("Prop1HourMeter"), 0)
        aircraftItem.Prop2HourMeter = Util.NullSafeDouble(dataRow("Prop2HourMeter"), 0)
        aircraftItem.Prop3HourMeter = Util.NullSafeDouble(dataRow("Prop3HourMeter"), 0)
        aircraftItem.Prop4HourMeter = Util.NullSafeDouble(dataRow("Prop4HourMeter"), 0)
        ' The APU has a single slot with its own maker, model, serial number and numeric fields.
        aircraftItem.APUMfg = Util.NullSafeString(dataRow("APUMfg"), "")
        aircraftItem.APUModel = Util.NullSafeString(dataRow("APUModel"), "")
        aircraftItem.APUSerialNum = Util.NullSafeString(dataRow("APUSerialNum"), "")
        aircraftItem.APUHours = Util.NullSafeDouble(dataRow("APUHours"), 0)
        aircraftItem.APUAvgHours = Util.NullSafeDouble(dataRow("APUAvgHours"), 0)
        aircraftItem.APUCycles = Util.NullSafeDouble(dataRow("APUCycles"), 0)
        aircraftItem.APUAvgCycles = Util.NullSafeDouble(dataRow("APUAvgCycles"), 0)
        aircraftItem.APUHourMeter = Util.NullSafeDouble(dataRow("APUHourMeter"), 0)
        aircraftItem.CustNotes = Util.NullSafeString(dataRow("CustNotes"), "")
        ' The notes for the airframe, each engine and propeller slot, and the APU are copied as
        ' text with "" as the second value.
        aircraftItem.AirframeNotes = Util.NullSafeString(dataRow("AirframeNotes"), "")
        aircraftItem.Eng1Notes = Util.NullSafeString(dataRow("Eng1Notes"), "")
        aircraftItem.Eng2Notes = Util.NullSafeString(dataRow("Eng2Notes"), "")
        aircraftItem.Eng3Notes = Util.NullSafeString(dataRow("Eng3Notes"), "")
        aircraftItem.Eng4Notes = Util.NullSafeString(dataRow("Eng4Notes"), "")
        aircraftItem.Prop1Notes = Util.NullSafeString(dataRow("Prop1Notes"), "")
        aircraftItem.Prop2Notes = Util.NullSafeString(dataRow("Prop2Notes"), "")
        aircraftItem.Prop3Notes = Util.NullSafeString(dataRow("Prop3Notes"), "")
        aircraftItem.Prop4Notes = Util.NullSafeString(dataRow("Prop4Notes"), "")
        aircraftItem.APUNotes = Util.NullSafeString(dataRow("APUNotes"), "")
        ' The lock state is copied as stored. This method only reads RecLocked, LockedBy and
        ' LockedAt and never changes them in the database.
        aircraftItem.RecLocked = Util.NullSafeBoolean(dataRow("RecLocked"))
        aircraftItem.LockedBy = Util.NullSafeString(dataRow("LockedBy"), "")
        ' LockedAt is read as an Integer with -1 as the second value.
        aircraftItem.LockedAt = Util.NullSafeInteger(dataRow("LockedAt"), -1)
        ' SetTabText is called on Me, not on aircraftItem, and only after every field has been
        ' copied. When the two are different objects, it runs against the instance that performed
        ' the search.
        Me.SetTabText()
        ' This point is reached only when a row was found and every column conversion above
        ' succeeded.
        bFoundAircraft = True

        ' True means aircraftItem now holds the fields of the first matching non-deleted row.
        Return bFoundAircraft

    End Function


#End Region

End Class
