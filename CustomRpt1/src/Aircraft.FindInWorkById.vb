' Looks up one aircraft record by its integer ID in the work database over OLE DB and copies every
' column of the first matching row into the properties of an Aircraft object the caller passes in.
' The connection string comes from the shared field m_WorkConnStr, and the query text is kept in
' the field m_sSQLCmd. The results are loaded into a DataSet table named "Aircraft", and the
' connection is closed before any row is read, so all the mapping works on a disconnected copy.
' Most columns go through the NullSafe helpers imported from CustomRpt1.Util, each given a
' fallback value. The two date columns are converted directly instead. The Boolean result tells
' the caller whether the object was filled.
Option Strict Off
Option Explicit On

Imports CustomRpt1.Util

Partial Public Class Aircraft
#Region " Find() Methods "

  ''' <summary>
  ''' Returns False after showing a warning box when no row has the ID, leaving aircraftItem
  ''' unchanged, and True once every property is assigned. The object is filled through its
  ''' properties and never replaced, so the caller must pass an existing instance; passing Nothing
  ''' makes the first assignment throw a NullReferenceException.
  ''' </summary>
  Public Function FindAircraftInWorkDB(ByVal nAircraftID As Integer, ByRef aircraftItem As Aircraft) As Boolean

    Dim bResult As Boolean = False

    ' The ID is an Integer, so its text is only digits with an optional minus sign. m_sSQLCmd is a
    ' class field, so each call overwrites it and it still holds the last query afterwards.
    m_sSQLCmd = "select * from Aircraft where ID = " & nAircraftID.ToString
    Dim conn As New OleDb.OleDbConnection(m_WorkConnStr)
    ' Open sits outside the Try, so a failure to connect goes straight to the caller with nothing
    ' to close.
    conn.Open()

    ' The adapter gets an already open connection. Fill leaves an open connection open, so the
    ' Close in the Finally block is what releases it.
    Dim ad As New OleDb.OleDbDataAdapter(m_sSQLCmd, conn)

    ' Load the query results into a dataset

    Dim ds As New DataSet
    Try
      ' The table is named "Aircraft" so the later lookups by that name find it. If Fill throws,
      ' the connection is still closed and the exception then reaches the caller.
      ad.Fill(ds, "Aircraft")
    Finally
      conn.Close()
    End Try

    Dim nRowCount As Integer

    ' Only Rows(0) is used below, so if more than one row matches, the extra rows are ignored.
    nRowCount = ds.Tables("Aircraft").Rows.Count
    If nRowCount = 0 Then
      Dim sMsg As String = "No aircraft record found in work DB during search!"
      MessageBox.Show(sMsg, "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
      Return False
    End If

    ' The assignments below run in order with no Try. If one throws, the properties set before it
    ' keep their new values and the rest keep their old ones.
    Dim row As DataRow = ds.Tables("Aircraft").Rows(0)

    ' A null ID becomes -1. Because of the row check above, the object still counts as found.
    aircraftItem.AircraftID = NullSafeInteger(row("ID"), -1)
    aircraftItem.TailNum = NullSafeString(row("TailNum"), "")
    ' NullSafeBoolean is called without a fallback argument, unlike the string, integer and double
    ' helpers.
    aircraftItem.IsFixedWing = NullSafeBoolean(row("IsFixedWing"))

    aircraftItem.CustName = NullSafeString(row("CustName"), "")
    aircraftItem.CustCompany = NullSafeString(row("CustCompany"), "")
    aircraftItem.Addr1 = NullSafeString(row("Addr1"), "")
    aircraftItem.Addr2 = NullSafeString(row("Addr2"), "")
    aircraftItem.City = NullSafeString(row("City"), "")
    aircraftItem.State = NullSafeString(row("State"), "")
    aircraftItem.ZIP = NullSafeString(row("ZIP"), "")
    aircraftItem.Country = NullSafeString(row("Country"), "")
    aircraftItem.Phone = NullSafeString(row("Phone"), "")
    aircraftItem.Fax = NullSafeString(row("Fax"), "")
    aircraftItem.Email = NullSafeString(row("Email"), "")
    aircraftItem.CustNotes = NullSafeString(row("CustNotes"), "")
    aircraftItem.CreatedBy = NullSafeString(row("CreatedBy"), "")
    ' CDate has no null handling. A DBNull in LastUpdatedOn or LastFlightDate makes it throw an
    ' InvalidCastException, leaving the object partly filled.
    aircraftItem.LastUpdatedOn = CDate(row("LastUpdatedOn"))
    aircraftItem.LastFlightDate = CDate(row("LastFlightDate"))

    ' The weight and CG values are kept as strings, so an empty value becomes "" rather than a
    ' number.
    aircraftItem.EmptyWeight = NullSafeString(row("EmptyWeight"), "")
    aircraftItem.EmptyWeightCG = NullSafeString(row("EmptyWeightCG"), "")
    aircraftItem.UsefulLoad = NullSafeString(row("UsefulLoad"), "")

    ' A null count becomes -1, which keeps an unknown count apart from a real count of zero.
    aircraftItem.EngineCount = NullSafeInteger(row("EngineCount"), -1)
    aircraftItem.PropCount = NullSafeInteger(row("PropCount"), -1)

    ' Each of the ten tabs has a text column and an image column, and both become "" when null.
    aircraftItem.Tab1Text = NullSafeString(row("Tab1Text"), "")
    aircraftItem.Tab1Image = NullSafeString(row("Tab1Image"), "")

    aircraftItem.Tab2Text = NullSafeString(row("Tab2Text"), "")
    aircraftItem.Tab2Image = NullSafeString(row("Tab2Image"), "")

    aircraftItem.Tab3Text = NullSafeString(row("Tab3Text"), "")
    aircraftItem.Tab3Image = NullSafeString(row("Tab3Image"), "")

    aircraftItem.Tab4Text = NullSafeString(row("Tab4Text"), "")
    aircraftItem.Tab4Image = NullSafeString(row("Tab4Image"), "")

    aircraftItem.Tab5Text = NullSafeString(row("Tab5Text"), "")
    aircraftItem.Tab5Image = NullSafeString(row("Tab5Image"), "")

    aircraftItem.Tab6Text = NullSafeString(row("Tab6Text"), "")
    aircraftItem.Tab6Image = NullSafeString(row("Tab6Image"), "")

    aircraftItem.Tab7Text = NullSafeString(row("Tab7Text"), "")
    aircraftItem.Tab7Image = NullSafeString(row("Tab7Image"), "")

    aircraftItem.Tab8Text = NullSafeString(row("Tab8Text"), "")
    aircraftItem.Tab8Image = NullSafeString(row("Tab8Image"), "")

    aircraftItem.Tab9Text = NullSafeString(row("Tab9Text"), "")
    aircraftItem.Tab9Image = NullSafeString(row("Tab9Image"), "")

    aircraftItem.Tab10Text = NullSafeString(row("Tab10Text"), "")
    aircraftItem.Tab10Image = NullSafeString(row("Tab10Image"), "")


    aircraftItem.AirframeMfg = NullSafeString(row("AirframeMfg"), "")
    aircraftItem.AirframeModel = NullSafeString(row("AirframeModel"), "")
    aircraftItem.AirframeSerialNum = NullSafeString(row("AirframeSerialNum"), "")
    ' Airframe usage figures fall back to 0. Landings is read as an integer and the rest as
    ' doubles, so a null value and a real zero look the same afterwards.
    aircraftItem.AirframeHours = NullSafeDouble(row("AirframeHours"), 0)
    aircraftItem.AirframeAvgHours = NullSafeDouble(row("AirframeAvgHours"), 0)
    aircraftItem.AirframeCycles = NullSafeDouble(row("AirframeCycles"), 0)
    aircraftItem.AirframeAvgCycles = NullSafeDouble(row("AirframeAvgCycles"), 0)
    aircraftItem.AirframeRIN = NullSafeDouble(row("AirframeRIN"), 0)
    aircraftItem.AirframeAvgRIN = NullSafeDouble(row("AirframeAvgRIN"), 0)
    aircraftItem.AirframeLandings = NullSafeInteger(row("AirframeLandings"), 0)
    aircraftItem.AirframeAvgLandings = NullSafeDouble(row("AirframeAvgLandings"), 0)
    aircraftItem.AirframeHourMeter = NullSafeDouble(row("AirframeHourMeter"), 0)

    ' All four engine slots are read whatever EngineCount holds. The query uses select *, so each
    ' named column must exist in the table, or the DataRow indexer throws an ArgumentException.
    aircraftItem.Eng1Mfg = NullSafeString(row("Eng1Mfg"), "")
    aircraftItem.Eng1Model = NullSafeString(row("Eng1Model"), "")
    aircraftItem.Eng2Mfg = NullSafeString(row("Eng2Mfg"), "")
    aircraftItem.Eng2Model = NullSafeString(row("Eng2Model"), "")
    aircraftItem.Eng3Mfg = NullSafeString(row("Eng3Mfg"), "")
    aircraftItem.Eng3Model = NullSafeString(row("Eng3Model"), "")
    aircraftItem.Eng4Mfg = NullSafeString(row("Eng4Mfg"), "")
    aircraftItem.Eng4Model = NullSafeString(row("Eng4Model"), "")

    aircraftItem.Eng1SerialNum = NullSafeString(row("Eng1SerialNum"), "")
    aircraftItem.Eng2SerialNum = NullSafeString(row("Eng2SerialNum"), "")
    aircraftItem.Eng3SerialNum = NullSafeString(row("Eng3SerialNum"), "")
    aircraftItem.Eng4SerialNum = NullSafeString(row("Eng4SerialNum"), "")

    ' Engine hours, cycles and hour-meter values follow the same rule as the airframe: doubles
    ' with 0 for null.
    aircraftItem.Eng1Hours = NullSafeDouble(row("Eng1Hours"), 0)
    aircraftItem.Eng2Hours = NullSafeDouble(row("Eng2Hours"), 0)
    aircraftItem.Eng3Hours = NullSafeDouble(row("Eng3Hours"), 0)
    aircraftItem.Eng4Hours = NullSafeDouble(row("Eng4Hours"), 0)

    aircraftItem.Eng1AvgHours = NullSafeDouble(row("Eng1AvgHours"), 0)
    aircraftItem.Eng2AvgHours = NullSafeDouble(row("Eng2AvgHours"), 0)
    aircraftItem.Eng3AvgHours = NullSafeDouble(row("Eng3AvgHours"), 0)
    aircraftItem.Eng4AvgHours = NullSafeDouble(row("Eng4AvgHours"), 0)

    aircraftItem.Eng1Cycles = NullSafeDouble(row("Eng1Cycles"), 0)
    aircraftItem.Eng2Cycles = NullSafeDouble(row("Eng2Cycles"), 0)
    aircraftItem.Eng3Cycles = NullSafeDouble(row("Eng3Cycles"), 0)
    aircraftItem.Eng4Cycles = NullSafeDouble(row("Eng4Cycles"), 0)

    aircraftItem.Eng1AvgCycles = NullSafeDouble(row("Eng1AvgCycles"), 0)
    aircraftItem.Eng2AvgCycles = NullSafeDouble(row("Eng2AvgCycles"), 0)
    aircraftItem.Eng3AvgCycles = NullSafeDouble(row("Eng3AvgCycles"), 0)
    aircraftItem.Eng4AvgCycles = NullSafeDouble(row("Eng4AvgCycles"), 0)

    aircraftItem.Eng1HourMeter = NullSafeDouble(row("Eng1HourMeter"), 0)
    aircraftItem.Eng2HourMeter = NullSafeDouble(row("Eng2HourMeter"), 0)
    aircraftItem.Eng3HourMeter = NullSafeDouble(row("Eng3HourMeter"), 0)
    aircraftItem.Eng4HourMeter = NullSafeDouble(row("Eng4HourMeter"), 0)

    aircraftItem.Eng1Location = NullSafeString(row("Eng1Location"), "")
    aircraftItem.Eng2Location = NullSafeString(row("Eng2Location"), "")
    aircraftItem.Eng3Location = NullSafeString(row("Eng3Location"), "")
    aircraftItem.Eng4Location = NullSafeString(row("Eng4Location"), "")

    ' Propeller fields repeat the engine pattern for four slots, independent of PropCount.
    aircraftItem.Prop1Mfg = NullSafeString(row("Prop1Mfg"), "")
    aircraftItem.Prop1Model = NullSafeString(row("Prop1Model"), "")
    aircraftItem.Prop2Mfg = NullSafeString(row("Prop2Mfg"), "")
    aircraftItem.Prop2Model = NullSafeString(row("Prop2Model"), "")
    aircraftItem.Prop3Mfg = NullSafeString(row("Prop3Mfg"), "")
    aircraftItem.Prop3Model = NullSafeString(row("Prop3Model"), "")
    aircraftItem.Prop4Mfg = NullSafeString(row("Prop4Mfg"), "")
    aircraftItem.Prop4Model = NullSafeString(row("Prop4Model"), "")

    aircraftItem.Prop1Location = NullSafeString(row("Prop1Location"), "")
    aircraftItem.Prop2Location = NullSafeString(row("Prop2Location"), "")
    aircraftItem.Prop3Location = NullSafeString(row("Prop3Location"), "")
    aircraftItem.Prop4Location = NullSafeString(row("Prop4Location"), "")
    ' The APU location is read together with the propeller locations; the other APU fields follow
    ' after the propeller block.
    aircraftItem.APULocation = NullSafeString(row("APULocation"), "")

    aircraftItem.Prop1SerialNum = NullSafeString(row("Prop1SerialNum"), "")
    aircraftItem.Prop2SerialNum = NullSafeString(row("Prop2SerialNum"), "")
    aircraftItem.Prop3SerialNum = NullSafeString(row("Prop3SerialNum"), "")
    aircraftItem.Prop4SerialNum = NullSafeString(row("Prop4SerialNum"), "")

    ' Propeller usage figures are doubles with 0 for null, the same as the engine ones.
    aircraftItem.Prop1Hours = NullSafeDouble(row("Prop1Hours"), 0)
    aircraftItem.Prop2Hours = NullSafeDouble(row("Prop2Hours"), 0)
    aircraftItem.Prop3Hours = NullSafeDouble(row("Prop3Hours"), 0)
    aircraftItem.Prop4Hours = NullSafeDouble(row("Prop4Hours"), 0)

    aircraftItem.Prop1AvgHours = NullSafeDouble(row("Prop1AvgHours"), 0)
    aircraftItem.Prop2AvgHours = NullSafeDouble(row("Prop2AvgHours"), 0)
    aircraftItem.Prop3AvgHours = NullSafeDouble(row("Prop3AvgHours"), 0)
    aircraftItem.Prop4AvgHours = NullSafeDouble(row("Prop4AvgHours"), 0)

    aircraftItem.Prop1Cycles = NullSafeDouble(row("Prop1Cycles"), 0)
    aircraftItem.Prop2Cycles = NullSafeDouble(row("Prop2Cycles"), 0)
    aircraftItem.Prop3Cycles = NullSafeDouble(row("Prop3Cycles"), 0)
    aircraftItem.Prop4Cycles = NullSafeDouble(row("Prop4Cycles"), 0)

    aircraftItem.Prop1AvgCycles = NullSafeDouble(row("Prop1AvgCycles"), 0)
    aircraftItem.Prop2AvgCycles = NullSafeDouble(row("Prop2AvgCycles"), 0)
    aircraftItem.Prop3AvgCycles = NullSafeDouble(row("Prop3AvgCycles"), 0)
    aircraftItem.Prop4AvgCycles = NullSafeDouble(row("Prop4AvgCycles"), 0)

    aircraftItem.Prop1HourMeter = NullSafeDouble(row("Prop1HourMeter"), 0)
    aircraftItem.Prop2HourMeter = NullSafeDouble(row("Prop2HourMeter"), 0)
    aircraftItem.Prop3HourMeter = NullSafeDouble(row("Prop3HourMeter"), 0)
    aircraftItem.Prop4HourMeter = NullSafeDouble(row("Prop4HourMeter"), 0)

    ' The APU has a single set of columns with no numbered slots, but the same string and double
    ' defaults.
    aircraftItem.APUMfg = NullSafeString(row("APUMfg"), "")
    aircraftItem.APUModel = NullSafeString(row("APUModel"), "")
    aircraftItem.APUSerialNum = NullSafeString(row("APUSerialNum"), "")
    aircraftItem.APUHours = NullSafeDouble(row("APUHours"), 0)
    aircraftItem.APUAvgHours = NullSafeDouble(row("APUAvgHours"), 0)
    aircraftItem.APUCycles = NullSafeDouble(row("APUCycles"), 0)
    aircraftItem.APUAvgCycles = NullSafeDouble(row("APUAvgCycles"), 0)
    aircraftItem.APUHourMeter = NullSafeDouble(row("APUHourMeter"), 0)

    aircraftItem.CustNotes = NullSafeString(row("CustNotes"), "")
    aircraftItem.AirframeNotes = NullSafeString(row("AirframeNotes"), "")

    ' Notes for each engine and propeller slot become "" when null.
    aircraftItem.Eng1Notes = NullSafeString(row("Eng1Notes"), "")
    aircraftItem.Eng2Notes = NullSafeString(row("Eng2Notes"), "")
    aircraftItem.Eng3Notes = NullSafeString(row("Eng3Notes"), "")
    aircraftItem.Eng4Notes = NullSafeString(row("Eng4Notes"), "")

    aircraftItem.Prop1Notes = NullSafeString(row("Prop1Notes"), "")
    aircraftItem.Prop2Notes = NullSafeString(row("Prop2Notes"), "")
    aircraftItem.Prop3Notes = NullSafeString(row("Prop3Notes"), "")
    aircraftItem.Prop4Notes = NullSafeString(row("Prop4Notes"), "")

    aircraftItem.APUNotes = NullSafeString(row("APUNotes"), "")

    ' The lock state is read along with the data. LockedAt is an integer where -1 stands for null,
    ' while LockedBy falls back to "".
    aircraftItem.RecLocked = NullSafeBoolean(row("RecLocked"))
    aircraftItem.LockedBy = NullSafeString(row("LockedBy"), "")
    aircraftItem.LockedAt = NullSafeInteger(row("LockedAt"), -1)

    ' True is reached only after every assignment above has run without throwing.
    Return True

  End Function

#End Region
End Class
