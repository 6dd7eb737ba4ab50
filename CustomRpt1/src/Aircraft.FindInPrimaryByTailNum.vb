' Looks up one non-deleted aircraft by tail number in the primary OLE DB database and copies that
' record's columns into an Aircraft object supplied by the caller. A data adapter fills a DataSet,
' and a Finally block closes the connection whether or not the fill throws. If nothing matches, a
' warning box is shown and False is returned. Otherwise only the first row is read, nearly every
' column goes through one of Util's null-safe helpers, and True is returned. The query text is
' written into the instance field m_sSQLCmd, and the connection string is read from
' m_PrimaryConnStr.
Imports System.Data.OleDb


Partial Public Class Aircraft


    ''' <summary>
    ''' The method only sets properties on aircraftItem and never assigns a new instance, so the
    ''' caller must pass an existing object; passing Nothing raises a NullReferenceException at the
    ''' first assignment after a match. Exceptions from Open, Fill, a missing column or a date
    ''' conversion are not caught here, so they reach the caller.
    ''' </summary>
    Public Function FindAircraftInPrimaryDB(ByVal sTailNum As String, ByRef aircraftItem As Aircraft) As Boolean

        ' Stays False unless every field is copied; the no-match branch returns a literal False
        ' instead.
        Dim bRetValue As Boolean = False

        ' The question mark is an OLE DB positional placeholder, so the parameter added below
        ' binds by position, not by its name. Rows flagged Deleted never match. Assigning the
        ' shared field replaces any query text that other members of the class left in m_sSQLCmd.
        m_sSQLCmd = "select * from Aircraft where Deleted = False and TailNum = ?"

        ' The connection is opened before the fill, and the adapter leaves an already open
        ' connection open, so it has to be closed explicitly.
        Dim objCn As New System.Data.OleDb.OleDbConnection(m_PrimaryConnStr)
        objCn.Open()

        ' create a new DataAdapter
        Dim objAdapter As System.Data.OleDb.OleDbDataAdapter = New System.Data.OleDb.OleDbDataAdapter(m_sSQLCmd, objCn)
        ' If(sTailNum, "") turns a Nothing tail number into an empty string, so the parameter
        ' always carries a String value. A Nothing input therefore searches for rows whose TailNum
        ' equals the empty string.
        objAdapter.SelectCommand.Parameters.AddWithValue("@TailNum", If(sTailNum, ""))

        ' create an empty DataSet
        Dim objDS As New System.Data.DataSet

        ' Only the fill is guarded. After the Finally runs, all later reads work on the
        ' disconnected DataSet, so nothing below needs the connection.
        Try
            ' now fill the DataSet using the DataAdapter
            objAdapter.Fill(objDS, "Aircraft")
        Finally
            ' Closing here releases the connection even if Fill throws; the exception still
            ' propagates after the close.
            objCn.Close()
        End Try


        ' How many records did we get back?
        Dim NumRows As Integer = objDS.Tables("Aircraft").Rows.Count
        ' An empty result set is the only case in which the method returns False without throwing.
        If NumRows = 0 Then

            ' Shows a modal box, so this call blocks until the user dismisses it and needs a
            ' context where Windows Forms UI can be displayed.
            System.Windows.Forms.MessageBox.Show("No aircraft records found during search!", "Warning", System.Windows.Forms.MessageBoxButtons.OK)
            ' Returns before any assignment, so aircraftItem keeps whatever values it held before
            ' the call.
            Return False

        End If

        ' If several non-deleted rows share the tail number, only the first one is used. The query
        ' has no ORDER BY, so which row comes first is up to the database.
        Dim objRow As DataRow = objDS.Tables("Aircraft").Rows(0)

        ' The fallback arguments differ by field. ID, EngineCount, PropCount and LockedAt pass -1,
        ' hour, cycle and landing figures pass 0, and text fields pass an empty string.
        aircraftItem.AircraftID = Util.NullSafeInteger(objRow("ID"), -1)

        aircraftItem.TailNum = Util.NullSafeString(objRow("TailNum"), "")
        ' NullSafeBoolean is called without a fallback argument, unlike the other helpers.
        aircraftItem.IsFixedWing = Util.NullSafeBoolean(objRow("IsFixedWing"))

        aircraftItem.CustName = Util.NullSafeString(objRow("CustName"), "")
        aircraftItem.CustCompany = Util.NullSafeString(objRow("CustCompany"), "")
        aircraftItem.Addr1 = Util.NullSafeString(objRow("Addr1"), "")
        aircraftItem.Addr2 = Util.NullSafeString(objRow("Addr2"), "")
        aircraftItem.City = Util.NullSafeString(objRow("City"), "")
        aircraftItem.State = Util.NullSafeString(objRow("State"), "")
        aircraftItem.ZIP = Util.NullSafeString(objRow("ZIP"), "")
        aircraftItem.Country = Util.NullSafeString(objRow("Country"), "")
        aircraftItem.Phone = Util.NullSafeString(objRow("Phone"), "")
        aircraftItem.Fax = Util.NullSafeString(objRow("Fax"), "")
        aircraftItem.Email = Util.NullSafeString(objRow("Email"), "")
        aircraftItem.CustNotes = Util.NullSafeString(objRow("CustNotes"), "")

        aircraftItem.CreatedBy = Util.NullSafeString(objRow("CreatedBy"), "")

        ' These two dates use CDate directly instead of a null-safe helper. A DBNull in either
        ' column makes the conversion throw, and aircraftItem is left with the fields above
        ' already overwritten.
        aircraftItem.LastUpdatedOn = CDate(objRow("LastUpdatedOn"))
        aircraftItem.LastFlightDate = CDate(objRow("LastFlightDate"))

        ' Weight and load values are kept as strings, not numbers, so callers must parse them
        ' before doing any arithmetic.
        aircraftItem.EmptyWeight = Util.NullSafeString(objRow("EmptyWeight"), "")
        aircraftItem.EmptyWeightCG = Util.NullSafeString(objRow("EmptyWeightCG"), "")
        aircraftItem.UsefulLoad = Util.NullSafeString(objRow("UsefulLoad"), "")

        ' With -1 as the fallback, a null count can be told apart from a stored zero.
        aircraftItem.EngineCount = Util.NullSafeInteger(objRow("EngineCount"), -1)
        aircraftItem.PropCount = Util.NullSafeInteger(objRow("PropCount"), -1)

        ' Ten text and image pairs, all read as strings; each empty or null column comes through
        ' as the supplied empty-string fallback.
        aircraftItem.Tab1Text = Util.NullSafeString(objRow("Tab1Text"), "")
        aircraftItem.Tab1Image = Util.NullSafeString(objRow("Tab1Image"), "")
        aircraftItem.Tab2Text = Util.NullSafeString(objRow("Tab2Text"), "")
        aircraftItem.Tab2Image = Util.NullSafeString(objRow("Tab2Image"), "")
        aircraftItem.Tab3Text = Util.NullSafeString(objRow("Tab3Text"), "")
        aircraftItem.Tab3Image = Util.NullSafeString(objRow("Tab3Image"), "")
        aircraftItem.Tab4Text = Util.NullSafeString(objRow("Tab4Text"), "")
        aircraftItem.Tab4Image = Util.NullSafeString(objRow("Tab4Image"), "")
        aircraftItem.Tab5Text = Util.NullSafeString(objRow("Tab5Text"), "")
        aircraftItem.Tab5Image = Util.NullSafeString(objRow("Tab5Image"), "")
        aircraftItem.Tab6Text = Util.NullSafeString(objRow("Tab6Text"), "")
        aircraftItem.Tab6Image = Util.NullSafeString(objRow("Tab6Image"), "")
        aircraftItem.Tab7Text = Util.NullSafeString(objRow("Tab7Text"), "")
        aircraftItem.Tab7Image = Util.NullSafeString(objRow("Tab7Image"), "")
        aircraftItem.Tab8Text = Util.NullSafeString(objRow("Tab8Text"), "")
        aircraftItem.Tab8Image = Util.NullSafeString(objRow("Tab8Image"), "")
        aircraftItem.Tab9Text = Util.NullSafeString(objRow("Tab9Text"), "")
        aircraftItem.Tab9Image = Util.NullSafeString(objRow("Tab9Image"), "")
        aircraftItem.Tab10Text = Util.NullSafeString(objRow("Tab10Text"), "")
        aircraftItem.Tab10Image = Util.NullSafeString(objRow("Tab10Image"), "")

        aircraftItem.AirframeMfg = Util.NullSafeString(objRow("AirframeMfg"), "")
        aircraftItem.AirframeModel = Util.NullSafeString(objRow("AirframeModel"), "")
        aircraftItem.AirframeSerialNum = Util.NullSafeString(objRow("AirframeSerialNum"), "")
        ' Hours, cycles and RIN figures are read as Double with 0 as the fallback, so a null value
        ' looks the same as a stored zero.
        aircraftItem.AirframeHours = Util.NullSafeDouble(objRow("AirframeHours"), 0)
        aircraftItem.AirframeAvgHours = Util.NullSafeDouble(objRow("AirframeAvgHours"), 0)
        aircraftItem.AirframeCycles = Util.NullSafeDouble(objRow("AirframeCycles"), 0)
        aircraftItem.AirframeAvgCycles = Util.NullSafeDouble(objRow("AirframeAvgCycles"), 0)
        aircraftItem.AirframeRIN = Util.NullSafeDouble(objRow("AirframeRIN"), 0)
        aircraftItem.AirframeAvgRIN = Util.NullSafeDouble(objRow("AirframeAvgRIN"), 0)
        ' Landings is the only airframe counter read as an Integer, while its average is a Double.
        aircraftItem.AirframeLandings = Util.NullSafeInteger(objRow("AirframeLandings"), 0)
        aircraftItem.AirframeAvgLandings = Util.NullSafeDouble(objRow("AirframeAvgLandings"), 0)
        aircraftItem.AirframeHourMeter = Util.NullSafeDouble(objRow("AirframeHourMeter"), 0)

        ' All four engine slots are read whatever EngineCount holds, so a slot with null columns
        ' receives the supplied empty-string or 0 fallbacks.
        aircraftItem.Eng1Mfg = Util.NullSafeString(objRow("Eng1Mfg"), "")
        aircraftItem.Eng1Model = Util.NullSafeString(objRow("Eng1Model"), "")
        aircraftItem.Eng2Mfg = Util.NullSafeString(objRow("Eng2Mfg"), "")
        aircraftItem.Eng2Model = Util.NullSafeString(objRow("Eng2Model"), "")
        aircraftItem.Eng3Mfg = Util.NullSafeString(objRow("Eng3Mfg"), "")
        aircraftItem.Eng3Model = Util.NullSafeString(objRow("Eng3Model"), "")
        aircraftItem.Eng4Mfg = Util.NullSafeString(objRow("Eng4Mfg"), "")
        aircraftItem.Eng4Model = Util.NullSafeString(objRow("Eng4Model"), "")

        aircraftItem.Eng1SerialNum = Util.NullSafeString(objRow("Eng1SerialNum"), "")
        aircraftItem.Eng2SerialNum = Util.NullSafeString(objRow("Eng2SerialNum"), "")
        aircraftItem.Eng3SerialNum = Util.NullSafeString(objRow("Eng3SerialNum"), "")
        aircraftItem.Eng4SerialNum = Util.NullSafeString(objRow("Eng4SerialNum"), "")
        ' Each engine figure is read slot by slot, in the same Hours, AvgHours, Cycles, AvgCycles
        ' and HourMeter pattern used for the airframe.
        aircraftItem.Eng1Hours = Util.NullSafeDouble(objRow("Eng1Hours"), 0)
        aircraftItem.Eng2Hours = Util.NullSafeDouble(objRow("Eng2Hours"), 0)
        aircraftItem.Eng3Hours = Util.NullSafeDouble(objRow("Eng3Hours"), 0)
        aircraftItem.Eng4Hours = Util.NullSafeDouble(objRow("Eng4Hours"), 0)
        aircraftItem.Eng1AvgHours = Util.NullSafeDouble(objRow("Eng1AvgHours"), 0)
        aircraftItem.Eng2AvgHours = Util.NullSafeDouble(objRow("Eng2AvgHours"), 0)
        aircraftItem.Eng3AvgHours = Util.NullSafeDouble(objRow("Eng3AvgHours"), 0)
        aircraftItem.Eng4AvgHours = Util.NullSafeDouble(objRow("Eng4AvgHours"), 0)
        aircraftItem.Eng1Cycles = Util.NullSafeDouble(objRow("Eng1Cycles"), 0)
        aircraftItem.Eng2Cycles = Util.NullSafeDouble(objRow("Eng2Cycles"), 0)
        aircraftItem.Eng3Cycles = Util.NullSafeDouble(objRow("Eng3Cycles"), 0)
        aircraftItem.Eng4Cycles = Util.NullSafeDouble(objRow("Eng4Cycles"), 0)
        aircraftItem.Eng1AvgCycles = Util.NullSafeDouble(objRow("Eng1AvgCycles"), 0)
        aircraftItem.Eng2AvgCycles = Util.NullSafeDouble(objRow("Eng2AvgCycles"), 0)
        aircraftItem.Eng3AvgCycles = Util.NullSafeDouble(objRow("Eng3AvgCycles"), 0)
        aircraftItem.Eng4AvgCycles = Util.NullSafeDouble(objRow("Eng4AvgCycles"), 0)
        aircraftItem.Eng1HourMeter = Util.NullSafeDouble(objRow("Eng1HourMeter"), 0)
        aircraftItem.Eng2HourMeter = Util.NullSafeDouble(objRow("Eng2HourMeter"), 0)
        aircraftItem.Eng3HourMeter = Util.NullSafeDouble(objRow("Eng3HourMeter"), 0)
        aircraftItem.Eng4HourMeter = Util.NullSafeDouble(objRow("Eng4HourMeter"), 0)

        aircraftItem.Eng1Location = Util.NullSafeString(objRow("Eng1Location"), "")
        aircraftItem.Eng2Location = Util.NullSafeString(objRow("Eng2Location"), "")
        aircraftItem.Eng3Location = Util.NullSafeString(objRow("Eng3Location"), "")
        aircraftItem.Eng4Location = Util.NullSafeString(objRow("Eng4Location"), "")


        ' All four propeller slots are read whatever PropCount holds, following the same pattern
        ' as the engines.
        aircraftItem.Prop1Mfg = Util.NullSafeString(objRow("Prop1Mfg"), "")
        aircraftItem.Prop1Model = Util.NullSafeString(objRow("Prop1Model"), "")
        aircraftItem.Prop2Mfg = Util.NullSafeString(objRow("Prop2Mfg"), "")
        aircraftItem.Prop2Model = Util.NullSafeString(objRow("Prop2Model"), "")
        aircraftItem.Prop3Mfg = Util.NullSafeString(objRow("Prop3Mfg"), "")
        aircraftItem.Prop3Model = Util.NullSafeString(objRow("Prop3Model"), "")
        aircraftItem.Prop4Mfg = Util.NullSafeString(objRow("Prop4Mfg"), "")
        aircraftItem.Prop4Model = Util.NullSafeString(objRow("Prop4Model"), "")

        aircraftItem.Prop1Location = Util.NullSafeString(objRow("Prop1Location"), "")
        aircraftItem.Prop2Location = Util.NullSafeString(objRow("Prop2Location"), "")
        aircraftItem.Prop3Location = Util.NullSafeString(objRow("Prop3Location"), "")
        aircraftItem.Prop4Location = Util.NullSafeString(objRow("Prop4Location"), "")
        ' The APU location is read together with the propeller locations, but it belongs to the
        ' single APU described below.
        aircraftItem.APULocation = Util.NullSafeString(objRow("APULocation"), "")

        aircraftItem.Prop1SerialNum = Util.NullSafeString(objRow("Prop1SerialNum"), "")
        aircraftItem.Prop2SerialNum = Util.NullSafeString(objRow("Prop2SerialNum"), "")
        aircraftItem.Prop3SerialNum = Util.NullSafeString(objRow("Prop3SerialNum"), "")
        aircraftItem.Prop4SerialNum = Util.NullSafeString(objRow("Prop4SerialNum"), "")
        aircraftItem.Prop1Hours = Util.NullSafeDouble(objRow("Prop1Hours"), 0)
        aircraftItem.Prop2Hours = Util.NullSafeDouble(objRow("Prop2Hours"), 0)
        aircraftItem.Prop3Hours = Util.NullSafeDouble(objRow("Prop3Hours"), 0)
        aircraftItem.Prop4Hours = Util.NullSafeDouble(objRow("Prop4Hours"), 0)
        aircraftItem.Prop1AvgHours = Util.NullSafeDouble(objRow("Prop1AvgHours"), 0)
        aircraftItem.Prop2AvgHours = Util.NullSafeDouble(objRow("Prop2AvgHours"), 0)
        aircraftItem.Prop3AvgHours = Util.NullSafeDouble(objRow("Prop3AvgHours"), 0)
        aircraftItem.Prop4AvgHours = Util.NullSafeDouble(objRow("Prop4AvgHours"), 0)
        aircraftItem.Prop1Cycles = Util.NullSafeDouble(objRow("Prop1Cycles"), 0)
        aircraftItem.Prop2Cycles = Util.NullSafeDouble(objRow("Prop2Cycles"), 0)
        aircraftItem.Prop3Cycles = Util.NullSafeDouble(objRow("Prop3Cycles"), 0)
        aircraftItem.Prop4Cycles = Util.NullSafeDouble(objRow("Prop4Cycles"), 0)
        aircraftItem.Prop1AvgCycles = Util.NullSafeDouble(objRow("Prop1AvgCycles"), 0)
        aircraftItem.Prop2AvgCycles = Util.NullSafeDouble(objRow("Prop2AvgCycles"), 0)
        aircraftItem.Prop3AvgCycles = Util.NullSafeDouble(objRow("Prop3AvgCycles"), 0)
        aircraftItem.Prop4AvgCycles = Util.NullSafeDouble(objRow("Prop4AvgCycles"), 0)
        aircraftItem.Prop1HourMeter = Util.NullSafeDouble(objRow("Prop1HourMeter"), 0)
        aircraftItem.Prop2HourMeter = Util.NullSafeDouble(objRow("Prop2HourMeter"), 0)
        aircraftItem.Prop3HourMeter = Util.NullSafeDouble(objRow("Prop3HourMeter"), 0)
        aircraftItem.Prop4HourMeter = Util.NullSafeDouble(objRow("Prop4HourMeter"), 0)


        ' There is only one APU slot. Its figures follow the same Double-with-0 convention as the
        ' engines and propellers.
        aircraftItem.APUMfg = Util.NullSafeString(objRow("APUMfg"), "")
        aircraftItem.APUModel = Util.NullSafeString(objRow("APUModel"), "")
        aircraftItem.APUSerialNum = Util.NullSafeString(objRow("APUSerialNum"), "")
        aircraftItem.APUHours = Util.NullSafeDouble(objRow("APUHours"), 0)
        aircraftItem.APUAvgHours = Util.NullSafeDouble(objRow("APUAvgHours"), 0)
        aircraftItem.APUCycles = Util.NullSafeDouble(objRow("APUCycles"), 0)
        aircraftItem.APUAvgCycles = Util.NullSafeDouble(objRow("APUAvgCycles"), 0)
        aircraftItem.APUHourMeter = Util.NullSafeDouble(objRow("APUHourMeter"), 0)


        ' CustNotes was already set earlier from the same column, so this second read gives the
        ' same value.
        aircraftItem.CustNotes = Util.NullSafeString(objRow("CustNotes"), "")
        aircraftItem.AirframeNotes = Util.NullSafeString(objRow("AirframeNotes"), "")
        aircraftItem.Eng1Notes = Util.NullSafeString(objRow("Eng1Notes"), "")
        aircraftItem.Eng2Notes = Util.NullSafeString(objRow("Eng2Notes"), "")
        aircraftItem.Eng3Notes = Util.NullSafeString(objRow("Eng3Notes"), "")
        aircraftItem.Eng4Notes = Util.NullSafeString(objRow("Eng4Notes"), "")
        aircraftItem.Prop1Notes = Util.NullSafeString(objRow("Prop1Notes"), "")
        aircraftItem.Prop2Notes = Util.NullSafeString(objRow("Prop2Notes"), "")
        aircraftItem.Prop3Notes = Util.NullSafeString(objRow("Prop3Notes"), "")
        aircraftItem.Prop4Notes = Util.NullSafeString(objRow("Prop4Notes"), "")
        aircraftItem.APUNotes = Util.NullSafeString(objRow("APUNotes"), "")


        ' The lock columns are copied as stored; the method reads a locked record the same way as
        ' an unlocked one.
        aircraftItem.RecLocked = Util.NullSafeBoolean(objRow("RecLocked"))
        aircraftItem.LockedBy = Util.NullSafeString(objRow("LockedBy"), "")
        ' LockedAt is read as an Integer with -1 as the fallback, not as a date.
        aircraftItem.LockedAt = Util.NullSafeInteger(objRow("LockedAt"), -1)

        ' This line is reached only when a row was found and every column above was read without
        ' an exception.
        bRetValue = True

        Return bRetValue

    End Function


End Class
