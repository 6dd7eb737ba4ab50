' Looks up one non-deleted aircraft by tail number in the work database and copies that row's
' columns into a caller-supplied Aircraft object. The query text is stored in the class field
' m_sSQLCmd and run through an OleDb adapter into a DataSet. The connection is closed before any
' row is read. Every column except the two dates passes through a NullSafe helper along with a
' fallback value, while the dates use CDate directly. After the copy, SetTabText runs on the
' current instance, and the Boolean result tells the caller whether a row was found.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb

Partial Public Class Aircraft


	''' <summary>
	''' Returns True after copying the first matching row into aircraftItem, or False after showing
	''' a warning when nothing matches. aircraftItem must already refer to an object, because only
	''' its members are assigned and the reference itself is never replaced despite ByRef. On the
	''' False path nothing in aircraftItem is changed.
	''' </summary>
	Public Function FindAircraftInWorkDB(ByVal sTailNum As String, ByRef aircraftItem As Aircraft) As Boolean

		' Set to True only just before the final return, because the empty-result path returns
		' False directly.
		Dim bResults As Boolean = False

		' Rows flagged Deleted are excluded, so a soft-deleted aircraft with this tail number is
		' not found. The text overwrites the class field m_sSQLCmd, so other code reading that
		' field afterwards sees this query.
		m_sSQLCmd = "select * from Aircraft where Deleted = False and TailNum = ?"
		Dim DBConn As OleDbConnection
		DBConn = New OleDbConnection(ZalvoNia.m_WorkConnStr)
		' The connection is opened outside the Try, so a failure to open reaches the caller with
		' nothing yet to close.
		DBConn.Open()
		Dim cmd As OleDbDataAdapter = New OleDbDataAdapter(m_sSQLCmd, DBConn)
		' OleDb binds parameters by position, not by name, so this value fills the single ?
		' placeholder and the name @TailNum plays no part in matching. Any added placeholder needs
		' a value added in the same order.
		cmd.SelectCommand.Parameters.AddWithValue("@TailNum", sTailNum)
		Dim DS As DataSet = New DataSet
		Try
			' Fill leaves an already-open connection open, so the Finally is what closes it,
			' whether Fill succeeds or throws. The table name Aircraft given here must match the
			' lookups below.
			cmd.Fill(DS, "Aircraft")
		Finally
			DBConn.Close()
		End Try

		' From here on all data is read from the in-memory DataSet, after the connection has been
		' closed.
		Dim iNumRecs As Integer = DS.Tables.Item("Aircraft").Rows.Count()

		' An unknown tail number is reported to the user with a message box and a False return
		' rather than an exception.
		If iNumRecs = 0 Then
			MessageBox.Show("No aircraft records found during search!", "Warning", MessageBoxButtons.OK)
			Return False
		End If

		' Only the first row is used. The query has no ORDER BY, so if several non-deleted rows
		' share a tail number, the row copied depends on the order the database returns.
		Dim rowItem As DataRow = DS.Tables.Item("Aircraft").Rows(0)

		' Each column is looked up by name, so a column missing from the table makes the indexer
		' throw ArgumentException partway through the copy. The second argument passed to each
		' helper is its fallback: -1 for the ID, an empty string for text and 0 for most
		' measurements.
		aircraftItem.AircraftID = NullSafeInteger(rowItem("ID"), -1)
		aircraftItem.TailNum = NullSafeString(rowItem("TailNum"), "")
		aircraftItem.IsFixedWing = NullSafeBoolean(rowItem("IsFixedWing"))
		aircraftItem.CustName = NullSafeString(rowItem("CustName"), "")
		aircraftItem.CustCompany = NullSafeString(rowItem("CustCompany"), "")
		aircraftItem.Addr1 = NullSafeString(rowItem("Addr1"), "")
		aircraftItem.Addr2 = NullSafeString(rowItem("Addr2"), "")
		aircraftItem.City = NullSafeString(rowItem("City"), "")
		aircraftItem.State = NullSafeString(rowItem("State"), "")
		aircraftItem.ZIP = NullSafeString(rowItem("ZIP"), "")
		aircraftItem.Country = NullSafeString(rowItem("Country"), "")
		aircraftItem.Phone = NullSafeString(rowItem("Phone"), "")
		aircraftItem.Fax = NullSafeString(rowItem("Fax"), "")
		aircraftItem.Email = NullSafeString(rowItem("Email"), "")
		aircraftItem.CustNotes = NullSafeString(rowItem("CustNotes"), "")
		aircraftItem.CreatedBy = NullSafeString(rowItem("CreatedBy"), "")
		' Unlike the other columns, the two dates go through CDate with no fallback, so a DBNull
		' in LastUpdatedOn or LastFlightDate throws InvalidCastException. The method then ends
		' with aircraftItem only partly filled by the lines above.
		aircraftItem.LastUpdatedOn = CDate(rowItem("LastUpdatedOn"))
		aircraftItem.LastFlightDate = CDate(rowItem("LastFlightDate"))
		' Weight and load values are copied as strings with an empty-string fallback and are not
		' converted to numbers here.
		aircraftItem.EmptyWeight = NullSafeString(rowItem("EmptyWeight"), "")
		aircraftItem.EmptyWeightCG = NullSafeString(rowItem("EmptyWeightCG"), "")
		aircraftItem.UsefulLoad = NullSafeString(rowItem("UsefulLoad"), "")
		' EngineCount and PropCount get -1 as their fallback, unlike the measurement columns
		' below, which get 0.
		aircraftItem.EngineCount = NullSafeInteger(rowItem("EngineCount"), -1)
		aircraftItem.PropCount = NullSafeInteger(rowItem("PropCount"), -1)
		' Ten text and image column pairs are copied as strings, and SetTabText is called only
		' after all of them are set.
		aircraftItem.Tab1Text = NullSafeString(rowItem("Tab1Text"), "")
		aircraftItem.Tab1Image = NullSafeString(rowItem("Tab1Image"), "")
		aircraftItem.Tab2Text = NullSafeString(rowItem("Tab2Text"), "")
		aircraftItem.Tab2Image = NullSafeString(rowItem("Tab2Image"), "")
		aircraftItem.Tab3Text = NullSafeString(rowItem("Tab3Text"), "")
		aircraftItem.Tab3Image = NullSafeString(rowItem("Tab3Image"), "")
		aircraftItem.Tab4Text = NullSafeString(rowItem("Tab4Text"), "")
		aircraftItem.Tab4Image = NullSafeString(rowItem("Tab4Image"), "")
		aircraftItem.Tab5Text = NullSafeString(rowItem("Tab5Text"), "")
		aircraftItem.Tab5Image = NullSafeString(rowItem("Tab5Image"), "")
		aircraftItem.Tab6Text = NullSafeString(rowItem("Tab6Text"), "")
		aircraftItem.Tab6Image = NullSafeString(rowItem("Tab6Image"), "")
		aircraftItem.Tab7Text = NullSafeString(rowItem("Tab7Text"), "")
		aircraftItem.Tab7Image = NullSafeString(rowItem("Tab7Image"), "")
		aircraftItem.Tab8Text = NullSafeString(rowItem("Tab8Text"), "")
		aircraftItem.Tab8Image = NullSafeString(rowItem("Tab8Image"), "")
		aircraftItem.Tab9Text = NullSafeString(rowItem("Tab9Text"), "")
		aircraftItem.Tab9Image = NullSafeString(rowItem("Tab9Image"), "")
		aircraftItem.Tab10Text = NullSafeString(rowItem("Tab10Text"), "")
		aircraftItem.Tab10Image = NullSafeString(rowItem("Tab10Image"), "")
		aircraftItem.AirframeMfg = NullSafeString(rowItem("AirframeMfg"), "")
		aircraftItem.AirframeModel = NullSafeString(rowItem("AirframeModel"), "")
		aircraftItem.AirframeSerialNum = NullSafeString(rowItem("AirframeSerialNum"), "")
		' Airframe totals and averages are read as Double with a 0 fallback. AirframeLandings
		' alone is read as an Integer, while its average stays a Double.
		aircraftItem.AirframeHours = NullSafeDouble(rowItem("AirframeHours"), 0)
		aircraftItem.AirframeAvgHours = NullSafeDouble(rowItem("AirframeAvgHours"), 0)
		aircraftItem.AirframeCycles = NullSafeDouble(rowItem("AirframeCycles"), 0)
		aircraftItem.AirframeAvgCycles = NullSafeDouble(rowItem("AirframeAvgCycles"), 0)
		aircraftItem.AirframeRIN = NullSafeDouble(rowItem("AirframeRIN"), 0)
		aircraftItem.AirframeAvgRIN = NullSafeDouble(rowItem("AirframeAvgRIN"), 0)
		aircraftItem.AirframeLandings = NullSafeInteger(rowItem("AirframeLandings"), 0)
		aircraftItem.AirframeAvgLandings = NullSafeDouble(rowItem("AirframeAvgLandings"), 0)
		aircraftItem.AirframeHourMeter = NullSafeDouble(rowItem("AirframeHourMeter"), 0)
		' Engine fields are copied for all four positions regardless of EngineCount, so an unused
		' position simply carries whatever the row holds or the fallback.
		aircraftItem.Eng1Mfg = NullSafeString(rowItem("Eng1Mfg"), "")
		aircraftItem.Eng1Model = NullSafeString(rowItem("Eng1Model"), "")
		aircraftItem.Eng2Mfg = NullSafeString(rowItem("Eng2Mfg"), "")
		aircraftItem.Eng2Model = NullSafeString(rowItem("Eng2Model"), "")
		aircraftItem.Eng3Mfg = NullSafeString(rowItem("Eng3Mfg"), "")
		aircraftItem.Eng3Model = NullSafeString(rowItem("Eng3Model"), "")
		aircraftItem.Eng4Mfg = NullSafeString(rowItem("Eng4Mfg"), "")
		aircraftItem.Eng4Model = NullSafeString(rowItem("Eng4Model"), "")
		aircraftItem.Eng1SerialNum = NullSafeString(rowItem("Eng1SerialNum"), "")
		aircraftItem.Eng2SerialNum = NullSafeString(rowItem("Eng2SerialNum"), "")
		aircraftItem.Eng3SerialNum = NullSafeString(rowItem("Eng3SerialNum"), "")
		aircraftItem.Eng4SerialNum = NullSafeString(rowItem("Eng4SerialNum"), "")
		aircraftItem.Eng1Hours = NullSafeDouble(rowItem("Eng1Hours"), 0)
		aircraftItem.Eng2Hours = NullSafeDouble(rowItem("Eng2Hours"), 0)
		aircraftItem.Eng3Hours = NullSafeDouble(rowItem("Eng3Hours"), 0)
		aircraftItem.Eng4Hours = NullSafeDouble(rowItem("Eng4Hours"), 0)
		aircraftItem.Eng1AvgHours = NullSafeDouble(rowItem("Eng1AvgHours"), 0)
		aircraftItem.Eng2AvgHours = NullSafeDouble(rowItem("Eng2AvgHours"), 0)
		aircraftItem.Eng3AvgHours = NullSafeDouble(rowItem("Eng3AvgHours"), 0)
		aircraftItem.Eng4AvgHours = NullSafeDouble(rowItem("Eng4AvgHours"), 0)
		aircraftItem.Eng1Cycles = NullSafeDouble(rowItem("Eng1Cycles"), 0)
		aircraftItem.Eng2Cycles = NullSafeDouble(rowItem("Eng2Cycles"), 0)
		aircraftItem.Eng3Cycles = NullSafeDouble(rowItem("Eng3Cycles"), 0)
		aircraftItem.Eng4Cycles = NullSafeDouble(rowItem("Eng4Cycles"), 0)
		aircraftItem.Eng1AvgCycles = NullSafeDouble(rowItem("Eng1AvgCycles"), 0)
		aircraftItem.Eng2AvgCycles = NullSafeDouble(rowItem("Eng2AvgCycles"), 0)
		aircraftItem.Eng3AvgCycles = NullSafeDouble(rowItem("Eng3AvgCycles"), 0)
		aircraftItem.Eng4AvgCycles = NullSafeDouble(rowItem("Eng4AvgCycles"), 0)
		aircraftItem.Eng1HourMeter = NullSafeDouble(rowItem("Eng1HourMeter"), 0)
		aircraftItem.Eng2HourMeter = NullSafeDouble(rowItem("Eng2HourMeter"), 0)
		aircraftItem.Eng3HourMeter = NullSafeDouble(rowItem("Eng3HourMeter"), 0)
		aircraftItem.Eng4HourMeter = NullSafeDouble(rowItem("Eng4HourMeter"), 0)
		aircraftItem.Eng1Location = NullSafeString(rowItem("Eng1Location"), "")
		aircraftItem.Eng2Location = NullSafeString(rowItem("Eng2Location"), "")
		aircraftItem.Eng3Location = NullSafeString(rowItem("Eng3Location"), "")
		aircraftItem.Eng4Location = NullSafeString(rowItem("Eng4Location"), "")
		' Propeller fields are likewise copied for all four positions regardless of PropCount, and
		' APULocation is read among them.
		aircraftItem.Prop1Mfg = NullSafeString(rowItem("Prop1Mfg"), "")
		aircraftItem.Prop1Model = NullSafeString(rowItem("Prop1Model"), "")
		aircraftItem.Prop2Mfg = NullSafeString(rowItem("Prop2Mfg"), "")
		aircraftItem.Prop2Model = NullSafeString(rowItem("Prop2Model"), "")
		aircraftItem.Prop3Mfg = NullSafeString(rowItem("Prop3Mfg"), "")
		aircraftItem.Prop3Model = NullSafeString(rowItem("Prop3Model"), "")
		aircraftItem.Prop4Mfg = NullSafeString(rowItem("Prop4Mfg"), "")
		aircraftItem.Prop4Model = NullSafeString(rowItem("Prop4Model"), "")
		aircraftItem.Prop1Location = NullSafeString(rowItem("Prop1Location"), "")
		aircraftItem.Prop2Location = NullSafeString(rowItem("Prop2Location"), "")
		aircraftItem.Prop3Location = NullSafeString(rowItem("Prop3Location"), "")
		aircraftItem.Prop4Location = NullSafeString(rowItem("Prop4Location"), "")
		aircraftItem.APULocation = NullSafeString(rowItem("APULocation"), "")
		aircraftItem.Prop1SerialNum = NullSafeString(rowItem("Prop1SerialNum"), "")
		aircraftItem.Prop2SerialNum = NullSafeString(rowItem("Prop2SerialNum"), "")
		aircraftItem.Prop3SerialNum = NullSafeString(rowItem("Prop3SerialNum"), "")
		aircraftItem.Prop4SerialNum = NullSafeString(rowItem("Prop4SerialNum"), "")
		aircraftItem.Prop1Hours = NullSafeDouble(rowItem("Prop1Hours"), 0)
		aircraftItem.Prop2Hours = NullSafeDouble(rowItem("Prop2Hours"), 0)
		aircraftItem.Prop3Hours = NullSafeDouble(rowItem("Prop3Hours"), 0)
		aircraftItem.Prop4Hours = NullSafeDouble(rowItem("Prop4Hours"), 0)
		aircraftItem.Prop1AvgHours = NullSafeDouble(rowItem("Prop1AvgHours"), 0)
		aircraftItem.Prop2AvgHours = NullSafeDouble(rowItem("Prop2AvgHours"), 0)
		aircraftItem.Prop3AvgHours = NullSafeDouble(rowItem("Prop3AvgHours"), 0)
		aircraftItem.Prop4AvgHours = NullSafeDouble(rowItem("Prop4AvgHours"), 0)
		aircraftItem.Prop1Cycles = NullSafeDouble(rowItem("Prop1Cycles"), 0)
		aircraftItem.Prop2Cycles = NullSafeDouble(rowItem("Prop2Cycles"), 0)
		aircraftItem.Prop3Cycles = NullSafeDouble(rowItem("Prop3Cycles"), 0)
		aircraftItem.Prop4Cycles = NullSafeDouble(rowItem("Prop4Cycles"), 0)
		aircraftItem.Prop1AvgCycles = NullSafeDouble(rowItem("Prop1AvgCycles"), 0)
		aircraftItem.Prop2AvgCycles = NullSafeDouble(rowItem("Prop2AvgCycles"), 0)
		aircraftItem.Prop3AvgCycles = NullSafeDouble(rowItem("Prop3AvgCycles"), 0)
		aircraftItem.Prop4AvgCycles = NullSafeDouble(rowItem("Prop4AvgCycles"), 0)
		aircraftItem.Prop1HourMeter = NullSafeDouble(rowItem("Prop1HourMeter"), 0)
		aircraftItem.Prop2HourMeter = NullSafeDouble(rowItem("Prop2HourMeter"), 0)
		aircraftItem.Prop3HourMeter = NullSafeDouble(rowItem("Prop3HourMeter"), 0)
		aircraftItem.Prop4HourMeter = NullSafeDouble(rowItem("Prop4HourMeter"), 0)
		aircraftItem.APUMfg = NullSafeString(rowItem("APUMfg"), "")
		aircraftItem.APUModel = NullSafeString(rowItem("APUModel"), "")
		aircraftItem.APUSerialNum = NullSafeString(rowItem("APUSerialNum"), "")
		aircraftItem.APUHours = NullSafeDouble(rowItem("APUHours"), 0)
		aircraftItem.APUAvgHours = NullSafeDouble(rowItem("APUAvgHours"), 0)
		aircraftItem.APUCycles = NullSafeDouble(rowItem("APUCycles"), 0)
		aircraftItem.APUAvgCycles = NullSafeDouble(rowItem("APUAvgCycles"), 0)
		aircraftItem.APUHourMeter = NullSafeDouble(rowItem("APUHourMeter"), 0)
		' Reads the same column as the earlier CustNotes assignment, so this later assignment sets
		' the final value.
		aircraftItem.CustNotes = NullSafeString(rowItem("CustNotes"), "")
		aircraftItem.AirframeNotes = NullSafeString(rowItem("AirframeNotes"), "")
		aircraftItem.Eng1Notes = NullSafeString(rowItem("Eng1Notes"), "")
		aircraftItem.Eng2Notes = NullSafeString(rowItem("Eng2Notes"), "")
		aircraftItem.Eng3Notes = NullSafeString(rowItem("Eng3Notes"), "")
		aircraftItem.Eng4Notes = NullSafeString(rowItem("Eng4Notes"), "")
		aircraftItem.Prop1Notes = NullSafeString(rowItem("Prop1Notes"), "")
		aircraftItem.Prop2Notes = NullSafeString(rowItem("Prop2Notes"), "")
		aircraftItem.Prop3Notes = NullSafeString(rowItem("Prop3Notes"), "")
		aircraftItem.Prop4Notes = NullSafeString(rowItem("Prop4Notes"), "")
		aircraftItem.APUNotes = NullSafeString(rowItem("APUNotes"), "")
		' For the lock state, RecLocked is read through NullSafeBoolean with no fallback passed,
		' and LockedAt is read as an Integer with -1 as its fallback.
		aircraftItem.RecLocked = NullSafeBoolean(rowItem("RecLocked"))
		aircraftItem.LockedBy = NullSafeString(rowItem("LockedBy"), "")
		aircraftItem.LockedAt = NullSafeInteger(rowItem("LockedAt"), -1)

		' Called on the current instance rather than on aircraftItem, once every field, including
		' the ten tab pairs, has been copied.
		SetTabText()

		bResults = True
		Return bResults

	End Function

End Class
