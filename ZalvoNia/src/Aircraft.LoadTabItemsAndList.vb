' Reads aircraft records from an OLE DB database into Aircraft objects. LoadTabItems queries one
' non-deleted row by ID through the work connection string. It copies only that row's ID and its
' ten caption and image pairs onto an object the caller supplies. LoadAircrafts queries every
' non-deleted row, sorted by TailNum, through the primary connection string, and appends one fully
' populated new Aircraft per row to the caller's list. Both write their SQL into m_sSQLCmd, fill a
' disconnected DataSet table named "Aircraft", and close the connection before reading any row, so
' neither depends on the other and they can run in either order.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports System.Windows.Forms

Partial Public Class Aircraft

    ''' <summary>
    ''' Fills the tab captions and image names of aircraftItem from the non-deleted Aircraft row
    ''' whose ID is nAircraftID. Returns True when a row was loaded and False when none matched.
    ''' </summary>
    Public Function LoadTabItems(ByVal nAircraftID As Integer, ByRef aircraftItem As Aircraft) As Boolean
        ' Stays False on every early exit and becomes True only after all twenty tab fields are
        ' copied.
        Dim bLoaded As Boolean = False

        ' nAircraftID is not saved in class, so load here
        m_sSQLCmd = "select * from Aircraft where Deleted = False and ID = " + nAircraftID.ToString

        ' Uses the work connection string, while LoadAircrafts uses the primary one, so the two
        ' methods can read from different databases.
        Dim dbConn As New OleDbConnection(ZalvoNia.m_WorkConnStr)
        ' Only an OleDbException from Open is caught here; any other exception type raised while
        ' opening goes straight to the caller.
        Try
            dbConn.Open()
        Catch exc As OleDb.OleDbException
            ' The user is told the application will close before the process ends.
            MessageBox.Show("Open failed in LoadTabItems." & ControlChars.NewLine & "Please report to Tech Support at 800.555.0199." & vbNewLine & vbNewLine & "Application will close.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Ends the process with exit code 1100, so on an open failure the caller never
            ' receives a return value.
            Environment.Exit(1100)
            Return False
        End Try

        Dim dbAdapter As New OleDbDataAdapter(m_sSQLCmd, dbConn)
        Dim dbDataSet As New DataSet()

        ' There is no Catch, so an error during Fill reaches the caller, but the Finally still
        ' closes the connection first.
        Try
            dbAdapter.Fill(dbDataSet, "Aircraft")
        Finally
            dbConn.Close()
        End Try
        ' Fill creates the "Aircraft" table even when the query returns no rows, so the count
        ' below reads zero rather than failing on a missing table.
        Dim nResultCount As Integer

        nResultCount = dbDataSet.Tables("Aircraft").Rows.Count
        ' On no match the user sees a warning and aircraftItem keeps all of its previous values.
        If nResultCount = 0 Then
            MessageBox.Show("No aircraft records found during search!", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        ' The query filters on ID, so the first row is taken as the match; if several rows shared
        ' that ID, only the first would be used.
        Dim m_drTemp As DataRow = dbDataSet.Tables("Aircraft").Rows(0)
        ' aircraftItem must already be an object, because its properties are set directly and no
        ' new instance is assigned, so passing Nothing fails here. -1 is the fallback handed to
        ' NullSafeInteger for the ID; the tab strings fall back to an empty string.
        aircraftItem.AircraftID = Util.NullSafeInteger(m_drTemp.Item("ID"), -1)
        aircraftItem.Tab1Text = Util.NullSafeString(m_drTemp.Item("Tab1Text"), "")
        aircraftItem.Tab1Image = Util.NullSafeString(m_drTemp.Item("Tab1Image"), "")
        aircraftItem.Tab2Text = Util.NullSafeString(m_drTemp.Item("Tab2Text"), "")
        aircraftItem.Tab2Image = Util.NullSafeString(m_drTemp.Item("Tab2Image"), "")
        aircraftItem.Tab3Text = Util.NullSafeString(m_drTemp.Item("Tab3Text"), "")
        aircraftItem.Tab3Image = Util.NullSafeString(m_drTemp.Item("Tab3Image"), "")
        aircraftItem.Tab4Text = Util.NullSafeString(m_drTemp.Item("Tab4Text"), "")
        aircraftItem.Tab4Image = Util.NullSafeString(m_drTemp.Item("Tab4Image"), "")
        aircraftItem.Tab5Text = Util.NullSafeString(m_drTemp.Item("Tab5Text"), "")
        aircraftItem.Tab5Image = Util.NullSafeString(m_drTemp.Item("Tab5Image"), "")
        aircraftItem.Tab6Text = Util.NullSafeString(m_drTemp.Item("Tab6Text"), "")
        aircraftItem.Tab6Image = Util.NullSafeString(m_drTemp.Item("Tab6Image"), "")
        aircraftItem.Tab7Text = Util.NullSafeString(m_drTemp.Item("Tab7Text"), "")
        aircraftItem.Tab7Image = Util.NullSafeString(m_drTemp.Item("Tab7Image"), "")
        aircraftItem.Tab8Text = Util.NullSafeString(m_drTemp.Item("Tab8Text"), "")
        aircraftItem.Tab8Image = Util.NullSafeString(m_drTemp.Item("Tab8Image"), "")
        aircraftItem.Tab9Text = Util.NullSafeString(m_drTemp.Item("Tab9Text"), "")
        aircraftItem.Tab9Image = Util.NullSafeString(m_drTemp.Item("Tab9Image"), "")
        aircraftItem.Tab10Text = Util.NullSafeString(m_drTemp.Item("Tab10Text"), "")
        ' Only the ID and tab fields are written here; every other property of aircraftItem keeps
        ' whatever it held before the call.
        aircraftItem.Tab10Image = Util.NullSafeString(m_drTemp.Item("Tab10Image"), "")

        bLoaded = True
        Return bLoaded

    End Function

    ''' <summary>
    ''' Returns True when at least one non-deleted aircraft was read, and False when none were. The
    ''' list is appended to, not cleared: if it already holds 2 entries and the table has 3 live
    ''' rows, it ends with 5, in ascending TailNum order after the existing ones.
    ''' </summary>
    Public Function LoadAircrafts(ByRef aircraftArray As ArrayList) As Boolean
        Dim bLoaded As Boolean = False

        m_sSQLCmd = "select * from Aircraft where Deleted=False Order by TailNum ASC"

        ' Open sits outside any Try, so a connection failure here goes to the caller as an
        ' exception, with no message box and no process exit as in LoadTabItems.
        Dim dbConn As New OleDbConnection(ZalvoNia.m_PrimaryConnStr)
        dbConn.Open()
        Dim sSQLCmd As String
        sSQLCmd = m_sSQLCmd
        Dim dbAdapter As New OleDbDataAdapter(m_sSQLCmd, dbConn)
        Dim dbDataSet As New DataSet()

        ' In this case, only one table
        Try
            ' A single table named "Aircraft" is filled, and both the row count and the loop below
            ' look it up by that name.
            dbAdapter.Fill(dbDataSet, "Aircraft")
        Finally
            ' Close and Dispose both run even if Fill throws. After this, rows are read only from
            ' the in-memory DataSet.
            dbConn.Close()
            dbConn.Dispose()
        End Try
        dbConn = Nothing

        Dim nResultCount As Integer

        nResultCount = dbDataSet.Tables("Aircraft").Rows.Count
        ' On an empty result the method returns False without a message, and the caller's list is
        ' left untouched.
        If nResultCount = 0 Then
            Return False
        Else
            bLoaded = True
        End If

        ' Fill the Aircraft Array, one Aircraft object at a time
        Dim m_drTemp As DataRow
        Dim m_AircraftTemp As Aircraft

        m_drTemp = dbDataSet.Tables("Aircraft").Rows(0) ' Non-zero so read first record

        ' For Each rebinds m_drTemp to each row in the order the query sorted them, so the list
        ' ends in TailNum order.
        For Each m_drTemp In dbDataSet.Tables("Aircraft").Rows
            m_AircraftTemp = New Aircraft

            ' Each pass creates a fresh object, so every list entry is a separate Aircraft rather
            ' than one instance reused and overwritten.
            m_AircraftTemp = New Global.ZalvoNia.Aircraft
            m_AircraftTemp.AircraftID = Util.NullSafeInteger(m_drTemp.Item("ID"), -1)
            m_AircraftTemp.TailNum = Util.NullSafeString(m_drTemp.Item("TailNum"), "")
            ' NullSafeBoolean is called with no fallback argument, unlike the string, integer and
            ' double helpers.
            m_AircraftTemp.IsFixedWing = Util.NullSafeBoolean(m_drTemp.Item("IsFixedWing"))
            m_AircraftTemp.CustName = Util.NullSafeString(m_drTemp.Item("CustName"), "")
            m_AircraftTemp.CustCompany = Util.NullSafeString(m_drTemp.Item("CustCompany"), "")
            m_AircraftTemp.Addr1 = Util.NullSafeString(m_drTemp.Item("Addr1"), "")
            m_AircraftTemp.Addr2 = Util.NullSafeString(m_drTemp.Item("Addr2"), "")
            m_AircraftTemp.City = Util.NullSafeString(m_drTemp.Item("City"), "")
            m_AircraftTemp.State = Util.NullSafeString(m_drTemp.Item("State"), "")
            m_AircraftTemp.ZIP = Util.NullSafeString(m_drTemp.Item("ZIP"), "")
            m_AircraftTemp.Country = Util.NullSafeString(m_drTemp.Item("Country"), "")
            m_AircraftTemp.Phone = Util.NullSafeString(m_drTemp.Item("Phone"), "")
            m_AircraftTemp.Fax = Util.NullSafeString(m_drTemp.Item("Fax"), "")
            m_AircraftTemp.Email = Util.NullSafeString(m_drTemp.Item("Email"), "")
            m_AircraftTemp.CustNotes = Util.NullSafeString(m_drTemp.Item("CustNotes"), "")
            m_AircraftTemp.CreatedBy = Util.NullSafeString(m_drTemp.Item("CreatedBy"), "")

            ' Both dates go through CDate rather than a null-safe helper, so a row with a null or
            ' non-date value in either column raises an exception. Entries already added to the
            ' list stay there when that happens.
            m_AircraftTemp.LastUpdatedOn = CDate(m_drTemp.Item("LastUpdatedOn"))
            m_AircraftTemp.LastFlightDate = CDate(m_drTemp.Item("LastFlightDate"))

            ' The engine and prop counts use -1 as their fallback, while AirframeLandings below
            ' uses 0, so a maintainer checking for missing counts must look for different values.
            m_AircraftTemp.EngineCount = Util.NullSafeInteger(m_drTemp.Item("EngineCount"), -1)
            m_AircraftTemp.PropCount = Util.NullSafeInteger(m_drTemp.Item("PropCount"), -1)
            m_AircraftTemp.Tab1Text = Util.NullSafeString(m_drTemp.Item("Tab1Text"), "")
            m_AircraftTemp.Tab1Image = Util.NullSafeString(m_drTemp.Item("Tab1Image"), "")
            m_AircraftTemp.Tab2Text = Util.NullSafeString(m_drTemp.Item("Tab2Text"), "")
            m_AircraftTemp.Tab2Image = Util.NullSafeString(m_drTemp.Item("Tab2Image"), "")
            m_AircraftTemp.Tab3Text = Util.NullSafeString(m_drTemp.Item("Tab3Text"), "")
            m_AircraftTemp.Tab3Image = Util.NullSafeString(m_drTemp.Item("Tab3Image"), "")
            m_AircraftTemp.Tab4Text = Util.NullSafeString(m_drTemp.Item("Tab4Text"), "")
            m_AircraftTemp.Tab4Image = Util.NullSafeString(m_drTemp.Item("Tab4Image"), "")
            m_AircraftTemp.Tab5Text = Util.NullSafeString(m_drTemp.Item("Tab5Text"), "")
            m_AircraftTemp.Tab5Image = Util.NullSafeString(m_drTemp.Item("Tab5Image"), "")
            m_AircraftTemp.Tab6Text = Util.NullSafeString(m_drTemp.Item("Tab6Text"), "")
            m_AircraftTemp.Tab6Image = Util.NullSafeString(m_drTemp.Item("Tab6Image"), "")
            m_AircraftTemp.Tab7Text = Util.NullSafeString(m_drTemp.Item("Tab7Text"), "")
            m_AircraftTemp.Tab7Image = Util.NullSafeString(m_drTemp.Item("Tab7Image"), "")
            m_AircraftTemp.Tab8Text = Util.NullSafeString(m_drTemp.Item("Tab8Text"), "")
            m_AircraftTemp.Tab8Image = Util.NullSafeString(m_drTemp.Item("Tab8Image"), "")
            m_AircraftTemp.Tab9Text = Util.NullSafeString(m_drTemp.Item("Tab9Text"), "")
            m_AircraftTemp.Tab9Image = Util.NullSafeString(m_drTemp.Item("Tab9Image"), "")
            m_AircraftTemp.Tab10Text = Util.NullSafeString(m_drTemp.Item("Tab10Text"), "")
            m_AircraftTemp.Tab10Image = Util.NullSafeString(m_drTemp.Item("Tab10Image"), "")

            m_AircraftTemp.AirframeSerialNum = Util.NullSafeString(m_drTemp.Item("AirframeSerialNum"), "")
            ' The hour, cycle, RIN, average and meter figures are read as Double with fallback 0,
            ' so a missing value is indistinguishable from a true zero.
            m_AircraftTemp.AirframeHours = Util.NullSafeDouble(m_drTemp.Item("AirframeHours"), 0)
            m_AircraftTemp.AirframeCycles = Util.NullSafeDouble(m_drTemp.Item("AirframeCycles"), 0)
            m_AircraftTemp.AirframeRIN = Util.NullSafeDouble(m_drTemp.Item("AirframeRIN"), 0)
            m_AircraftTemp.AirframeAvgRIN = Util.NullSafeDouble(m_drTemp.Item("AirframeAvgRIN"), 0)
            m_AircraftTemp.AirframeHourMeter = Util.NullSafeDouble(m_drTemp.Item("AirframeHourMeter"), 0)
            m_AircraftTemp.AirframeAvgLandings = Util.NullSafeDouble(m_drTemp.Item("AirframeAvgLandings"), 0)
            m_AircraftTemp.AirframeLandings = Util.NullSafeInteger(m_drTemp.Item("AirframeLandings"), 0)

            ' The engine slots run 1 to 4 and are read whatever EngineCount holds, so unused slots
            ' still receive their column values or the empty-string fallback.
            m_AircraftTemp.Eng1Mfg = Util.NullSafeString(m_drTemp.Item("Eng1Mfg"), "")
            m_AircraftTemp.Eng1Model = Util.NullSafeString(m_drTemp.Item("Eng1Model"), "")
            m_AircraftTemp.Eng2Mfg = Util.NullSafeString(m_drTemp.Item("Eng2Mfg"), "")
            m_AircraftTemp.Eng2Model = Util.NullSafeString(m_drTemp.Item("Eng2Model"), "")
            m_AircraftTemp.Eng3Mfg = Util.NullSafeString(m_drTemp.Item("Eng3Mfg"), "")
            m_AircraftTemp.Eng3Model = Util.NullSafeString(m_drTemp.Item("Eng3Model"), "")
            m_AircraftTemp.Eng4Mfg = Util.NullSafeString(m_drTemp.Item("Eng4Mfg"), "")
            m_AircraftTemp.Eng4Model = Util.NullSafeString(m_drTemp.Item("Eng4Model"), "")
            m_AircraftTemp.Eng1SerialNum = Util.NullSafeString(m_drTemp.Item("Eng1SerialNum"), "")
            m_AircraftTemp.Eng2SerialNum = Util.NullSafeString(m_drTemp.Item("Eng2SerialNum"), "")
            m_AircraftTemp.Eng3SerialNum = Util.NullSafeString(m_drTemp.Item("Eng3SerialNum"), "")
            m_AircraftTemp.Eng4SerialNum = Util.NullSafeString(m_drTemp.Item("Eng4SerialNum"), "")
            m_AircraftTemp.Eng1Location = Util.NullSafeString(m_drTemp.Item("Eng1Location"), "")
            m_AircraftTemp.Eng2Location = Util.NullSafeString(m_drTemp.Item("Eng2Location"), "")
            m_AircraftTemp.Eng3Location = Util.NullSafeString(m_drTemp.Item("Eng3Location"), "")
            m_AircraftTemp.Eng4Location = Util.NullSafeString(m_drTemp.Item("Eng4Location"), "")
            m_AircraftTemp.Eng1Location = Util.NullSafeString(m_drTemp.Item("Eng1Location"), "")
            m_AircraftTemp.Eng2Location = Util.NullSafeString(m_drTemp.Item("Eng2Location"), "")
            m_AircraftTemp.Eng3Location = Util.NullSafeString(m_drTemp.Item("Eng3Location"), "")
            m_AircraftTemp.Eng4Location = Util.NullSafeString(m_drTemp.Item("Eng4Location"), "")
            m_AircraftTemp.APULocation = Util.NullSafeString(m_drTemp.Item("APULocation"), "")

            m_AircraftTemp.Eng1Hours = Util.NullSafeDouble(m_drTemp.Item("Eng1Hours"), 0)
            m_AircraftTemp.Eng2Hours = Util.NullSafeDouble(m_drTemp.Item("Eng2Hours"), 0)
            m_AircraftTemp.Eng3Hours = Util.NullSafeDouble(m_drTemp.Item("Eng3Hours"), 0)
            m_AircraftTemp.Eng4Hours = Util.NullSafeDouble(m_drTemp.Item("Eng4Hours"), 0)

            m_AircraftTemp.Eng1AvgHours = Util.NullSafeDouble(m_drTemp.Item("Eng1AvgHours"), 0)
            m_AircraftTemp.Eng2AvgHours = Util.NullSafeDouble(m_drTemp.Item("Eng2AvgHours"), 0)
            m_AircraftTemp.Eng3AvgHours = Util.NullSafeDouble(m_drTemp.Item("Eng3AvgHours"), 0)
            m_AircraftTemp.Eng4AvgHours = Util.NullSafeDouble(m_drTemp.Item("Eng4AvgHours"), 0)

            m_AircraftTemp.Eng1Cycles = Util.NullSafeDouble(m_drTemp.Item("Eng1Cycles"), 0)
            m_AircraftTemp.Eng2Cycles = Util.NullSafeDouble(m_drTemp.Item("Eng2Cycles"), 0)
            m_AircraftTemp.Eng3Cycles = Util.NullSafeDouble(m_drTemp.Item("Eng3Cycles"), 0)
            m_AircraftTemp.Eng4Cycles = Util.NullSafeDouble(m_drTemp.Item("Eng4Cycles"), 0)

            m_AircraftTemp.Eng1AvgCycles = Util.NullSafeDouble(m_drTemp.Item("Eng1AvgCycles"), 0)
            m_AircraftTemp.Eng2AvgCycles = Util.NullSafeDouble(m_drTemp.Item("Eng2AvgCycles"), 0)
            m_AircraftTemp.Eng3AvgCycles = Util.NullSafeDouble(m_drTemp.Item("Eng3AvgCycles"), 0)
            m_AircraftTemp.Eng4AvgCycles = Util.NullSafeDouble(m_drTemp.Item("Eng4AvgCycles"), 0)

            m_AircraftTemp.Eng1HourMeter = Util.NullSafeDouble(m_drTemp.Item("Eng1HourMeter"), 0)
            m_AircraftTemp.Eng2HourMeter = Util.NullSafeDouble(m_drTemp.Item("Eng2HourMeter"), 0)
            m_AircraftTemp.Eng3HourMeter = Util.NullSafeDouble(m_drTemp.Item("Eng3HourMeter"), 0)
            m_AircraftTemp.Eng4HourMeter = Util.NullSafeDouble(m_drTemp.Item("Eng4HourMeter"), 0)

            ' The prop slots also run 1 to 4 and are filled independently of PropCount.
            m_AircraftTemp.Prop1Mfg = Util.NullSafeString(m_drTemp.Item("Prop1Mfg"), "")
            m_AircraftTemp.Prop1Model = Util.NullSafeString(m_drTemp.Item("Prop1Model"), "")
            m_AircraftTemp.Prop2Mfg = Util.NullSafeString(m_drTemp.Item("Prop2Mfg"), "")
            m_AircraftTemp.Prop2Model = Util.NullSafeString(m_drTemp.Item("Prop2Model"), "")
            m_AircraftTemp.Prop3Mfg = Util.NullSafeString(m_drTemp.Item("Prop3Mfg"), "")
            m_AircraftTemp.Prop3Model = Util.NullSafeString(m_drTemp.Item("Prop3Model"), "")
            m_AircraftTemp.Prop4Mfg = Util.NullSafeString(m_drTemp.Item("Prop4Mfg"), "")
            m_AircraftTemp.Prop4Model = Util.NullSafeString(m_drTemp.Item("Prop4Model"), "")
            m_AircraftTemp.Prop1SerialNum = Util.NullSafeString(m_drTemp.Item("Prop1SerialNum"), "")
            m_AircraftTemp.Prop2SerialNum = Util.NullSafeString(m_drTemp.Item("Prop2SerialNum"), "")
            m_AircraftTemp.Prop3SerialNum = Util.NullSafeString(m_drTemp.Item("Prop3SerialNum"), "")
            m_AircraftTemp.Prop4SerialNum = Util.NullSafeString(m_drTemp.Item("Prop4SerialNum"), "")

            m_AircraftTemp.Prop1Hours = Util.NullSafeDouble(m_drTemp.Item("Prop1Hours"), 0)
            m_AircraftTemp.Prop2Hours = Util.NullSafeDouble(m_drTemp.Item("Prop2Hours"), 0)
            m_AircraftTemp.Prop3Hours = Util.NullSafeDouble(m_drTemp.Item("Prop3Hours"), 0)
            m_AircraftTemp.Prop4Hours = Util.NullSafeDouble(m_drTemp.Item("Prop4Hours"), 0)
            m_AircraftTemp.Prop1AvgHours = Util.NullSafeDouble(m_drTemp.Item("Prop1AvgHours"), 0)
            m_AircraftTemp.Prop2AvgHours = Util.NullSafeDouble(m_drTemp.Item("Prop2AvgHours"), 0)
            m_AircraftTemp.Prop3AvgHours = Util.NullSafeDouble(m_drTemp.Item("Prop3AvgHours"), 0)
            m_AircraftTemp.Prop4AvgHours = Util.NullSafeDouble(m_drTemp.Item("Prop4AvgHours"), 0)

            m_AircraftTemp.Prop1Cycles = Util.NullSafeDouble(m_drTemp.Item("Prop1Cycles"), 0)
            m_AircraftTemp.Prop2Cycles = Util.NullSafeDouble(m_drTemp.Item("Prop2Cycles"), 0)
            m_AircraftTemp.Prop3Cycles = Util.NullSafeDouble(m_drTemp.Item("Prop3Cycles"), 0)
            m_AircraftTemp.Prop4Cycles = Util.NullSafeDouble(m_drTemp.Item("Prop4Cycles"), 0)
            m_AircraftTemp.Prop1AvgCycles = Util.NullSafeDouble(m_drTemp.Item("Prop1AvgCycles"), 0)
            m_AircraftTemp.Prop2AvgCycles = Util.NullSafeDouble(m_drTemp.Item("Prop2AvgCycles"), 0)
            m_AircraftTemp.Prop3AvgCycles = Util.NullSafeDouble(m_drTemp.Item("Prop3AvgCycles"), 0)
            m_AircraftTemp.Prop4AvgCycles = Util.NullSafeDouble(m_drTemp.Item("Prop4AvgCycles"), 0)

            m_AircraftTemp.Prop1HourMeter = Util.NullSafeDouble(m_drTemp.Item("Prop1HourMeter"), 0)
            m_AircraftTemp.Prop2HourMeter = Util.NullSafeDouble(m_drTemp.Item("Prop2HourMeter"), 0)
            m_AircraftTemp.Prop3HourMeter = Util.NullSafeDouble(m_drTemp.Item("Prop3HourMeter"), 0)
            m_AircraftTemp.Prop4HourMeter = Util.NullSafeDouble(m_drTemp.Item("Prop4HourMeter"), 0)

            ' The APU fields follow the same pattern as the engine and prop fields: a serial
            ' string, hour and cycle totals with averages, and a meter reading, each falling back
            ' to 0 or an empty string.
            m_AircraftTemp.APUSerialNum = Util.NullSafeString(m_drTemp.Item("APUSerialNum"), "")
            m_AircraftTemp.APUHours = Util.NullSafeDouble(m_drTemp.Item("APUHours"), 0)
            m_AircraftTemp.APUAvgHours = Util.NullSafeDouble(m_drTemp.Item("APUAvgHours"), 0)
            m_AircraftTemp.APUCycles = Util.NullSafeDouble(m_drTemp.Item("APUCycles"), 0)
            m_AircraftTemp.APUAvgCycles = Util.NullSafeDouble(m_drTemp.Item("APUAvgCycles"), 0)
            m_AircraftTemp.APUHourMeter = Util.NullSafeDouble(m_drTemp.Item("APUHourMeter"), 0)

            m_AircraftTemp.AirframeNotes = Util.NullSafeString(m_drTemp.Item("AirframeNotes"), "")

            m_AircraftTemp.Eng1Notes = Util.NullSafeString(m_drTemp.Item("Eng1Notes"), "")
            m_AircraftTemp.Eng2Notes = Util.NullSafeString(m_drTemp.Item("Eng2Notes"), "")
            m_AircraftTemp.Eng3Notes = Util.NullSafeString(m_drTemp.Item("Eng3Notes"), "")
            m_AircraftTemp.Eng4Notes = Util.NullSafeString(m_drTemp.Item("Eng4Notes"), "")

            m_AircraftTemp.Prop1Notes = Util.NullSafeString(m_drTemp.Item("Prop1Notes"), "")
            m_AircraftTemp.Prop2Notes = Util.NullSafeString(m_drTemp.Item("Prop2Notes"), "")
            m_AircraftTemp.Prop3Notes = Util.NullSafeString(m_drTemp.Item("Prop3Notes"), "")
            m_AircraftTemp.Prop4Notes = Util.NullSafeString(m_drTemp.Item("Prop4Notes"), "")

            m_AircraftTemp.APUNotes = Util.NullSafeString(m_drTemp.Item("APUNotes"), "")

            ' The lock state comes from the row as it was read. Nothing here sets or clears a
            ' lock, and LockedAt is read as an Integer with fallback -1.
            m_AircraftTemp.RecLocked = Util.NullSafeBoolean(m_drTemp.Item("RecLocked"))
            m_AircraftTemp.LockedBy = Util.NullSafeString(m_drTemp.Item("LockedBy"), "")
            m_AircraftTemp.LockedAt = Util.NullSafeInteger(m_drTemp.Item("LockedAt"), -1)

            ' The object is appended only after every column assignment succeeds, so an exception
            ' on a row leaves that row out of the list.
            aircraftArray.Add(m_AircraftTemp)
        Next m_drTemp

        ' The values have already been copied into the Aircraft objects, so disposing the DataSet
        ' does not affect the list.
        dbDataSet.Dispose()
        dbDataSet = Nothing
        ' bLoaded can only be True here, because the empty case returned earlier.
        Return bLoaded
    End Function

End Class
