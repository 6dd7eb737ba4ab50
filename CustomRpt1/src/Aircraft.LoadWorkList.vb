' Loads every aircraft record not flagged Deleted from the work database and appends one new
' Aircraft object per row to a list the caller supplies. The query runs through an OleDb data
' adapter into a DataSet, and the connection is closed as soon as the fill completes. The rows are
' then mapped field by field with the Util null-safe converters. The method overwrites the class's
' m_sSQLCmd field on each call and needs m_WorkConnStr to be set beforehand. The Boolean result
' tells the caller whether any rows were found.
Imports System.Data.OleDb

Partial Public Class Aircraft

	''' <summary>
	''' The method appends and never clears aircraftArray, so calling it twice on the same list adds
	''' every aircraft twice. It returns False and leaves the list untouched when no non-deleted
	''' rows exist, and True otherwise; database errors are not caught and reach the caller.
	''' </summary>
	Public Function LoadWorkAircrafts(ByRef aircraftArray As ArrayList) As Boolean
		Dim result As Boolean = False
		' Sorting on TailNum fixes the order in which objects are appended, so list position
		' follows tail number in ascending order.
		m_sSQLCmd = "select * from Aircraft where Deleted=False Order by TailNum ASC" 'aircraft that are not deleted
		Dim dbConn As OleDbConnection = New OleDbConnection(m_WorkConnStr)
		Dim dbds As DataSet
		Dim dbda As OleDbDataAdapter
		Dim dRow As DataRow
		Dim num As Integer

		' Open sits outside the Try, so a connection failure is thrown straight to the caller
		' before any adapter exists.
		dbConn.Open()

		Dim cmd As String = m_sSQLCmd
		' The adapter receives an already-open connection, and Fill leaves an open connection
		' open, which is why the Finally below closes it explicitly.
		dbda = New OleDbDataAdapter(m_sSQLCmd, dbConn)
		dbds = New DataSet

		Try
			' Fill creates a table named Aircraft with every column, because the query uses select
			' *; all later lookups depend on that table name.
			dbda.Fill(dbds, "Aircraft")
		Finally
			' Close and Dispose run even if Fill throws, so the connection is released before the
			' exception propagates; everything after this point works only in memory.
			dbConn.Close()
			dbConn.Dispose()
		End Try
		dbConn = Nothing

		num = dbds.Tables("Aircraft").Rows.Count

		' An empty result is reported as False rather than as an empty success, so callers can
		' tell "no aircraft" apart from a filled list; nothing is added in that case.
		If num = 0 Then
			Return False
		End If

		result = True
		dRow = dbds.Tables("Aircraft").Rows(0)
		'Aircraft Type is irrelevant here!
		Dim row As System.Data.DataRow
		' Each DataRow becomes an independent Aircraft. Reading a column name that is missing from
		' the table throws, because the DataRow indexer rejects unknown names. Objects added
		' before such a failure remain in aircraftArray.
		For Each row In dbds.Tables("Aircraft").Rows
			Dim newAircraft As Aircraft
			newAircraft = New Aircraft()
			newAircraft = New Aircraft()
			' The null-safe defaults follow a pattern: -1 for IDs, counts and the lock time, an
			' empty string for text, and 0 for numeric measures. An AircraftID of -1 therefore
			' marks a row whose ID was null.
			newAircraft.AircraftID = Util.NullSafeInteger(row("ID"), -1)
			newAircraft.TailNum = Util.NullSafeString(row("TailNum"), "")
			newAircraft.IsFixedWing = Util.NullSafeBoolean(row("IsFixedWing"))
			newAircraft.CustName = Util.NullSafeString(row("CustName"), "")
			newAircraft.CustCompany = Util.NullSafeString(row("CustCompany"), "")
			newAircraft.Addr1 = Util.NullSafeString(row("Addr1"), "")
			newAircraft.Addr2 = Util.NullSafeString(row("Addr2"), "")
			newAircraft.City = Util.NullSafeString(row("City"), "")
			newAircraft.State = Util.NullSafeString(row("State"), "")
			newAircraft.ZIP = Util.NullSafeString(row("ZIP"), "")
			newAircraft.Country = Util.NullSafeString(row("Country"), "")
			newAircraft.Phone = Util.NullSafeString(row("Phone"), "")
			newAircraft.Fax = Util.NullSafeString(row("Fax"), "")
			newAircraft.Email = Util.NullSafeString(row("Email"), "")
			newAircraft.CustNotes = Util.NullSafeString(row("CustNotes"), "")
			newAircraft.CreatedBy = Util.NullSafeString(row("CreatedBy"), "")
			' Unlike the other fields, these two use CDate directly with no null-safe fallback. A
			' NULL in LastUpdatedOn or LastFlightDate therefore raises an exception and stops the
			' load partway through.
			newAircraft.LastUpdatedOn = CDate(row("LastUpdatedOn"))
			newAircraft.LastFlightDate = CDate(row("LastFlightDate"))
			newAircraft.EngineCount = Util.NullSafeInteger(row("EngineCount"), -1)
			newAircraft.PropCount = Util.NullSafeInteger(row("PropCount"), -1)
			'=== tabs now
			newAircraft.Tab1Text = Util.NullSafeString(row("Tab1Text"), "")
			newAircraft.Tab1Image = Util.NullSafeString(row("Tab1Image"), "")
			newAircraft.Tab2Text = Util.NullSafeString(row("Tab2Text"), "")
			newAircraft.Tab2Image = Util.NullSafeString(row("Tab2Image"), "")
			newAircraft.Tab3Text = Util.NullSafeString(row("Tab3Text"), "")
			newAircraft.Tab3Image = Util.NullSafeString(row("Tab3Image"), "")
			newAircraft.Tab4Text = Util.NullSafeString(row("Tab4Text"), "")
			newAircraft.Tab4Image = Util.NullSafeString(row("Tab4Image"), "")
			newAircraft.Tab5Text = Util.NullSafeString(row("Tab5Text"), "")
			newAircraft.Tab5Image = Util.NullSafeString(row("Tab5Image"), "")
			newAircraft.Tab6Text = Util.NullSafeString(row("Tab6Text"), "")
			newAircraft.Tab6Image = Util.NullSafeString(row("Tab6Image"), "")
			newAircraft.Tab7Text = Util.NullSafeString(row("Tab7Text"), "")
			newAircraft.Tab7Image = Util.NullSafeString(row("Tab7Image"), "")
			newAircraft.Tab8Text = Util.NullSafeString(row("Tab8Text"), "")
			newAircraft.Tab8Image = Util.NullSafeString(row("Tab8Image"), "")
			newAircraft.Tab9Text = Util.NullSafeString(row("Tab9Text"), "")
			newAircraft.Tab9Image = Util.NullSafeString(row("Tab9Image"), "")
			newAircraft.Tab10Text = Util.NullSafeString(row("Tab10Text"), "")
			newAircraft.Tab10Image = Util.NullSafeString(row("Tab10Image"), "")
			newAircraft.AirframeSerialNum = Util.NullSafeString(row("AirframeSerialNum"), "")
			' Hours, cycles, RIN and the averages are read as Double, while AirframeLandings is
			' read as Integer. A null in any of them becomes 0, which cannot be told apart from a
			' stored zero.
			newAircraft.AirframeHours = Util.NullSafeDouble(row("AirframeHours"), 0)
			newAircraft.AirframeCycles = Util.NullSafeDouble(row("AirframeCycles"), 0)
			newAircraft.AirframeRIN = Util.NullSafeDouble(row("AirframeRIN"), 0)
			newAircraft.AirframeAvgRIN = Util.NullSafeDouble(row("AirframeAvgRIN"), 0)
			newAircraft.AirframeHourMeter = Util.NullSafeDouble(row("AirframeHourMeter"), 0)
			newAircraft.AirframeAvgLandings = Util.NullSafeDouble(row("AirframeAvgLandings"), 0)
			newAircraft.AirframeLandings = Util.NullSafeInteger(row("AirframeLandings"), 0)
			' All four engine slots are filled regardless of EngineCount, so slots beyond the
			' engine count still receive whatever the row holds.
			newAircraft.Eng1Mfg = Util.NullSafeString(row("Eng1Mfg"), "")
			newAircraft.Eng1Model = Util.NullSafeString(row("Eng1Model"), "")
			newAircraft.Eng2Mfg = Util.NullSafeString(row("Eng2Mfg"), "")
			newAircraft.Eng2Model = Util.NullSafeString(row("Eng2Model"), "")
			newAircraft.Eng3Mfg = Util.NullSafeString(row("Eng3Mfg"), "")
			newAircraft.Eng3Model = Util.NullSafeString(row("Eng3Model"), "")
			newAircraft.Eng4Mfg = Util.NullSafeString(row("Eng4Mfg"), "")
			newAircraft.Eng4Model = Util.NullSafeString(row("Eng4Model"), "")
			newAircraft.Eng1SerialNum = Util.NullSafeString(row("Eng1SerialNum"), "")
			newAircraft.Eng2SerialNum = Util.NullSafeString(row("Eng2SerialNum"), "")
			newAircraft.Eng3SerialNum = Util.NullSafeString(row("Eng3SerialNum"), "")
			newAircraft.Eng4SerialNum = Util.NullSafeString(row("Eng4SerialNum"), "")
			'Locations
			newAircraft.Eng1Location = Util.NullSafeString(row("Eng1Location"), "")
			newAircraft.Eng2Location = Util.NullSafeString(row("Eng2Location"), "")
			newAircraft.Eng3Location = Util.NullSafeString(row("Eng3Location"), "")
			newAircraft.Eng4Location = Util.NullSafeString(row("Eng4Location"), "")
			newAircraft.Eng1Location = Util.NullSafeString(row("Eng1Location"), "")
			newAircraft.Eng2Location = Util.NullSafeString(row("Eng2Location"), "")
			newAircraft.Eng3Location = Util.NullSafeString(row("Eng3Location"), "")
			newAircraft.Eng4Location = Util.NullSafeString(row("Eng4Location"), "")
			newAircraft.APULocation = Util.NullSafeString(row("APULocation"), "")
			'Hours
			newAircraft.Eng1Hours = Util.NullSafeDouble(row("Eng1Hours"), 0)
			newAircraft.Eng2Hours = Util.NullSafeDouble(row("Eng2Hours"), 0)
			newAircraft.Eng3Hours = Util.NullSafeDouble(row("Eng3Hours"), 0)
			newAircraft.Eng4Hours = Util.NullSafeDouble(row("Eng4Hours"), 0)
			newAircraft.Eng1AvgHours = Util.NullSafeDouble(row("Eng1AvgHours"), 0)
			newAircraft.Eng2AvgHours = Util.NullSafeDouble(row("Eng2AvgHours"), 0)
			newAircraft.Eng3AvgHours = Util.NullSafeDouble(row("Eng3AvgHours"), 0)
			newAircraft.Eng4AvgHours = Util.NullSafeDouble(row("Eng4AvgHours"), 0)
			'Cycles
			newAircraft.Eng1Cycles = Util.NullSafeDouble(row("Eng1Cycles"), 0)
			newAircraft.Eng2Cycles = Util.NullSafeDouble(row("Eng2Cycles"), 0)
			newAircraft.Eng3Cycles = Util.NullSafeDouble(row("Eng3Cycles"), 0)
			newAircraft.Eng4Cycles = Util.NullSafeDouble(row("Eng4Cycles"), 0)
			newAircraft.Eng1AvgCycles = Util.NullSafeDouble(row("Eng1AvgCycles"), 0)
			newAircraft.Eng2AvgCycles = Util.NullSafeDouble(row("Eng2AvgCycles"), 0)
			newAircraft.Eng3AvgCycles = Util.NullSafeDouble(row("Eng3AvgCycles"), 0)
			newAircraft.Eng4AvgCycles = Util.NullSafeDouble(row("Eng4AvgCycles"), 0)
			'HourMeter
			newAircraft.Eng1HourMeter = Util.NullSafeDouble(row("Eng1HourMeter"), 0)
			newAircraft.Eng2HourMeter = Util.NullSafeDouble(row("Eng2HourMeter"), 0)
			newAircraft.Eng3HourMeter = Util.NullSafeDouble(row("Eng3HourMeter"), 0)
			newAircraft.Eng4HourMeter = Util.NullSafeDouble(row("Eng4HourMeter"), 0)
			'Mftg
			newAircraft.Prop1Mfg = Util.NullSafeString(row("Prop1Mfg"), "")
			newAircraft.Prop1Model = Util.NullSafeString(row("Prop1Model"), "")
			newAircraft.Prop2Mfg = Util.NullSafeString(row("Prop2Mfg"), "")
			newAircraft.Prop2Model = Util.NullSafeString(row("Prop2Model"), "")
			newAircraft.Prop3Mfg = Util.NullSafeString(row("Prop3Mfg"), "")
			newAircraft.Prop3Model = Util.NullSafeString(row("Prop3Model"), "")
			newAircraft.Prop4Mfg = Util.NullSafeString(row("Prop4Mfg"), "")
			newAircraft.Prop4Model = Util.NullSafeString(row("Prop4Model"), "")
			'SerialNum
			newAircraft.Prop1SerialNum = Util.NullSafeString(row("Prop1SerialNum"), "")
			newAircraft.Prop2SerialNum = Util.NullSafeString(row("Prop2SerialNum"), "")
			newAircraft.Prop3SerialNum = Util.NullSafeString(row("Prop3SerialNum"), "")
			newAircraft.Prop4SerialNum = Util.NullSafeString(row("Prop4SerialNum"), "")
			'Hours
			newAircraft.Prop1Hours = Util.NullSafeDouble(row("Prop1Hours"), 0)
			newAircraft.Prop2Hours = Util.NullSafeDouble(row("Prop2Hours"), 0)
			newAircraft.Prop3Hours = Util.NullSafeDouble(row("Prop3Hours"), 0)
			newAircraft.Prop4Hours = Util.NullSafeDouble(row("Prop4Hours"), 0)
			newAircraft.Prop1AvgHours = Util.NullSafeDouble(row("Prop1AvgHours"), 0)
			newAircraft.Prop2AvgHours = Util.NullSafeDouble(row("Prop2AvgHours"), 0)
			newAircraft.Prop3AvgHours = Util.NullSafeDouble(row("Prop3AvgHours"), 0)
			newAircraft.Prop4AvgHours = Util.NullSafeDouble(row("Prop4AvgHours"), 0)
			'Cycles
			newAircraft.Prop1Cycles = Util.NullSafeDouble(row("Prop1Cycles"), 0)
			newAircraft.Prop2Cycles = Util.NullSafeDouble(row("Prop2Cycles"), 0)
			newAircraft.Prop3Cycles = Util.NullSafeDouble(row("Prop3Cycles"), 0)
			newAircraft.Prop4Cycles = Util.NullSafeDouble(row("Prop4Cycles"), 0)
			newAircraft.Prop1AvgCycles = Util.NullSafeDouble(row("Prop1AvgCycles"), 0)
			newAircraft.Prop2AvgCycles = Util.NullSafeDouble(row("Prop2AvgCycles"), 0)
			newAircraft.Prop3AvgCycles = Util.NullSafeDouble(row("Prop3AvgCycles"), 0)
			newAircraft.Prop4AvgCycles = Util.NullSafeDouble(row("Prop4AvgCycles"), 0)
			'HourMeter
			newAircraft.Prop1HourMeter = Util.NullSafeDouble(row("Prop1HourMeter"), 0)
			newAircraft.Prop2HourMeter = Util.NullSafeDouble(row("Prop2HourMeter"), 0)
			newAircraft.Prop3HourMeter = Util.NullSafeDouble(row("Prop3HourMeter"), 0)
			newAircraft.Prop4HourMeter = Util.NullSafeDouble(row("Prop4HourMeter"), 0)
			'apu
			newAircraft.APUSerialNum = Util.NullSafeString(row("APUSerialNum"), "")
			newAircraft.APUHours = Util.NullSafeDouble(row("APUHours"), 0)
			newAircraft.APUAvgHours = Util.NullSafeDouble(row("APUAvgHours"), 0)
			newAircraft.APUCycles = Util.NullSafeDouble(row("APUCycles"), 0)
			newAircraft.APUAvgCycles = Util.NullSafeDouble(row("APUAvgCycles"), 0)
			newAircraft.APUHourMeter = Util.NullSafeDouble(row("APUHourMeter"), 0)
			'aircraft notes
			newAircraft.AirframeNotes = Util.NullSafeString(row("AirframeNotes"), "")
			newAircraft.Eng1Notes = Util.NullSafeString(row("Eng1Notes"), "")
			newAircraft.Eng2Notes = Util.NullSafeString(row("Eng2Notes"), "")
			newAircraft.Eng3Notes = Util.NullSafeString(row("Eng3Notes"), "")
			newAircraft.Eng4Notes = Util.NullSafeString(row("Eng4Notes"), "")
			newAircraft.Prop1Notes = Util.NullSafeString(row("Prop1Notes"), "")
			newAircraft.Prop2Notes = Util.NullSafeString(row("Prop2Notes"), "")
			newAircraft.Prop3Notes = Util.NullSafeString(row("Prop3Notes"), "")
			newAircraft.Prop4Notes = Util.NullSafeString(row("Prop4Notes"), "")
			newAircraft.APUNotes = Util.NullSafeString(row("APUNotes"), "")
			'mech work lock
			newAircraft.RecLocked = Util.NullSafeBoolean(row("RecLocked"))
			newAircraft.LockedBy = Util.NullSafeString(row("LockedBy"), "")
			newAircraft.LockedAt = Util.NullSafeInteger(row("LockedAt"), -1)

			' ArrayList is untyped, so callers must cast each entry back to Aircraft.
			aircraftArray.Add(newAircraft)
		Next


		' Only the in-memory DataSet is released here; the Aircraft objects hold values copied out
		' of it.
		dbds.Dispose()
		dbds = Nothing

		' result is always True on this path, because the empty case returned earlier.
		Return result

	End Function

End Class
