' Reads every aircraft row not flagged Deleted from the work database into new Aircraft objects,
' and soft-deletes one aircraft in the primary database before passing its ID on to ACComponent
' for its components. Loading and deleting use different connection strings, m_WorkConnStr and
' m_PrimaryConnStr, which are fields kept elsewhere in the class along with m_sSQLCmd. Each method
' opens its own connection and closes it before returning. Neither method needs the other to run
' first.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb

Partial Public Class Aircraft

    ''' <summary>
    ''' Appends one Aircraft per undeleted row to the caller's list without clearing it first, so
    ''' entries already in aircraftArray stay in front of the new ones. Returns True only when the
    ''' query found at least one row. aircraftArray must be a live list whenever rows exist, because
    ''' Add is called on it for each row.
    ''' </summary>
    Public Function LoadWorkAircrafts(ByRef aircraftArray As ArrayList) As Boolean
        ' The result stays False on the empty path. A database error does not return False: it
        ' leaves the function as an exception.
        LoadWorkAircrafts = False

        ' Ensures that if a lot of Deleted aircrafts are in the db, they aren't loaded into memory
        m_sSQLCmd = "select * from Aircraft where Deleted=False Order by TailNum ASC"

        ' Open sits outside the Try, so a failed open raises straight to the caller and no Finally
        ' runs for it.
        Dim adoCnn As New OleDbConnection(m_WorkConnStr)
        adoCnn.Open()

        Dim adoCmd As String = m_sSQLCmd
        Dim adoAdapter As OleDbDataAdapter = New OleDbDataAdapter(m_sSQLCmd, adoCnn)
        Dim adoDataset As New DataSet
        ' The Finally closes the connection even when Fill throws. There is no Catch, so that
        ' exception still reaches the caller.
        Try
            ' Fill leaves an already-open connection open, which is why the Finally has to close
            ' it explicitly.
            adoAdapter.Fill(adoDataset, "Aircraft")
        Finally
            adoCnn.Close()
            adoCnn.Dispose()
        End Try
        adoCnn = Nothing

        ' "Aircraft" is the table name given to Fill above, not the database table, so the two
        ' names must stay in step.
        Dim nNumAircraft As Integer = adoDataset.Tables("Aircraft").Rows.Count
        ' On an empty result the list is left exactly as the caller passed it.
        If nNumAircraft = 0 Then
            Return False
        End If

        LoadWorkAircrafts = True

        ' Indexing row 0 is reached only after the zero-row check, so it is in range. The For Each
        ' then reassigns curRow on every pass.
        Dim curRow As DataRow = adoDataset.Tables("Aircraft").Rows(0)
        For Each curRow In adoDataset.Tables("Aircraft").Rows
            ' A fresh object per row keeps each list entry independent of the others.
            Dim curAircraft As Aircraft = New Aircraft
            curAircraft = New Aircraft
            ' A null ID becomes -1, a value a real key would not normally hold.
            curAircraft.AircraftID = NullSafeInteger(curRow("ID"), -1)
            curAircraft.TailNum = NullSafeString(curRow("TailNum"), "")
            curAircraft.IsFixedWing = NullSafeBoolean(curRow("IsFixedWing"))
            curAircraft.CustName = NullSafeString(curRow("CustName"), "")
            curAircraft.CustCompany = NullSafeString(curRow("CustCompany"), "")
            curAircraft.Addr1 = NullSafeString(curRow("Addr1"), "")
            curAircraft.Addr2 = NullSafeString(curRow("Addr2"), "")
            curAircraft.City = NullSafeString(curRow("City"), "")
            curAircraft.State = NullSafeString(curRow("State"), "")
            curAircraft.ZIP = NullSafeString(curRow("ZIP"), "")
            curAircraft.Country = NullSafeString(curRow("Country"), "")
            curAircraft.Phone = NullSafeString(curRow("Phone"), "")
            curAircraft.Fax = NullSafeString(curRow("Fax"), "")
            curAircraft.Email = NullSafeString(curRow("Email"), "")
            curAircraft.CustNotes = NullSafeString(curRow("CustNotes"), "")
            curAircraft.CreatedBy = NullSafeString(curRow("CreatedBy"), "")
            ' These two dates use CDate with no null handling, so a DBNull here throws
            ' InvalidCastException. Rows handled before that one are already in aircraftArray when
            ' the exception leaves the function.
            curAircraft.LastUpdatedOn = CDate(curRow("LastUpdatedOn"))
            curAircraft.LastFlightDate = CDate(curRow("LastFlightDate"))
            ' A null count becomes -1, while null readings below become 0. A caller can therefore
            ' tell a missing count from a count of zero.
            curAircraft.EngineCount = NullSafeInteger(curRow("EngineCount"), -1)
            curAircraft.PropCount = NullSafeInteger(curRow("PropCount"), -1)
            curAircraft.Tab1Text = NullSafeString(curRow("Tab1Text"), "")
            curAircraft.Tab1Image = NullSafeString(curRow("Tab1Image"), "")
            curAircraft.Tab2Text = NullSafeString(curRow("Tab2Text"), "")
            curAircraft.Tab2Image = NullSafeString(curRow("Tab2Image"), "")
            curAircraft.Tab3Text = NullSafeString(curRow("Tab3Text"), "")
            curAircraft.Tab3Image = NullSafeString(curRow("Tab3Image"), "")
            curAircraft.Tab4Text = NullSafeString(curRow("Tab4Text"), "")
            curAircraft.Tab4Image = NullSafeString(curRow("Tab4Image"), "")
            curAircraft.Tab5Text = NullSafeString(curRow("Tab5Text"), "")
            curAircraft.Tab5Image = NullSafeString(curRow("Tab5Image"), "")
            curAircraft.Tab6Text = NullSafeString(curRow("Tab6Text"), "")
            curAircraft.Tab6Image = NullSafeString(curRow("Tab6Image"), "")
            curAircraft.Tab7Text = NullSafeString(curRow("Tab7Text"), "")
            curAircraft.Tab7Image = NullSafeString(curRow("Tab7Image"), "")
            curAircraft.Tab8Text = NullSafeString(curRow("Tab8Text"), "")
            curAircraft.Tab8Image = NullSafeString(curRow("Tab8Image"), "")
            curAircraft.Tab9Text = NullSafeString(curRow("Tab9Text"), "")
            curAircraft.Tab9Image = NullSafeString(curRow("Tab9Image"), "")
            curAircraft.Tab10Text = NullSafeString(curRow("Tab10Text"), "")
            curAircraft.Tab10Image = NullSafeString(curRow("Tab10Image"), "")
            curAircraft.AirframeSerialNum = NullSafeString(curRow("AirframeSerialNum"), "")
            ' Hour, cycle, RIN and meter readings are read as Double, and null becomes 0.
            curAircraft.AirframeHours = NullSafeDouble(curRow("AirframeHours"), 0)
            curAircraft.AirframeCycles = NullSafeDouble(curRow("AirframeCycles"), 0)
            curAircraft.AirframeRIN = NullSafeDouble(curRow("AirframeRIN"), 0)
            curAircraft.AirframeAvgRIN = NullSafeDouble(curRow("AirframeAvgRIN"), 0)
            curAircraft.AirframeHourMeter = NullSafeDouble(curRow("AirframeHourMeter"), 0)
            curAircraft.AirframeAvgLandings = NullSafeDouble(curRow("AirframeAvgLandings"), 0)
            ' Landings is read as Integer, unlike the Double counters around it.
            curAircraft.AirframeLandings = NullSafeInteger(curRow("AirframeLandings"), 0)
            curAircraft.Eng1Mfg = NullSafeString(curRow("Eng1Mfg"), "")
            curAircraft.Eng1Model = NullSafeString(curRow("Eng1Model"), "")
            curAircraft.Eng2Mfg = NullSafeString(curRow("Eng2Mfg"), "")
            curAircraft.Eng2Model = NullSafeString(curRow("Eng2Model"), "")
            curAircraft.Eng3Mfg = NullSafeString(curRow("Eng3Mfg"), "")
            curAircraft.Eng3Model = NullSafeString(curRow("Eng3Model"), "")
            curAircraft.Eng4Mfg = NullSafeString(curRow("Eng4Mfg"), "")
            curAircraft.Eng4Model = NullSafeString(curRow("Eng4Model"), "")
            curAircraft.Eng1SerialNum = NullSafeString(curRow("Eng1SerialNum"), "")
            curAircraft.Eng2SerialNum = NullSafeString(curRow("Eng2SerialNum"), "")
            curAircraft.Eng3SerialNum = NullSafeString(curRow("Eng3SerialNum"), "")
            curAircraft.Eng4SerialNum = NullSafeString(curRow("Eng4SerialNum"), "")
            curAircraft.Eng1Location = NullSafeString(curRow("Eng1Location"), "")
            curAircraft.Eng2Location = NullSafeString(curRow("Eng2Location"), "")
            curAircraft.Eng3Location = NullSafeString(curRow("Eng3Location"), "")
            curAircraft.Eng4Location = NullSafeString(curRow("Eng4Location"), "")
            curAircraft.Eng1Location = NullSafeString(curRow("Eng1Location"), "")
            curAircraft.Eng2Location = NullSafeString(curRow("Eng2Location"), "")
            curAircraft.Eng3Location = NullSafeString(curRow("Eng3Location"), "")
            curAircraft.Eng4Location = NullSafeString(curRow("Eng4Location"), "")
            curAircraft.APULocation = NullSafeString(curRow("APULocation"), "")
            curAircraft.Eng1Hours = NullSafeDouble(curRow("Eng1Hours"), 0)
            curAircraft.Eng2Hours = NullSafeDouble(curRow("Eng2Hours"), 0)
            curAircraft.Eng3Hours = NullSafeDouble(curRow("Eng3Hours"), 0)
            curAircraft.Eng4Hours = NullSafeDouble(curRow("Eng4Hours"), 0)
            curAircraft.Eng1AvgHours = NullSafeDouble(curRow("Eng1AvgHours"), 0)
            curAircraft.Eng2AvgHours = NullSafeDouble(curRow("Eng2AvgHours"), 0)
            curAircraft.Eng3AvgHours = NullSafeDouble(curRow("Eng3AvgHours"), 0)
            curAircraft.Eng4AvgHours = NullSafeDouble(curRow("Eng4AvgHours"), 0)
            curAircraft.Eng1Cycles = NullSafeDouble(curRow("Eng1Cycles"), 0)
            curAircraft.Eng2Cycles = NullSafeDouble(curRow("Eng2Cycles"), 0)
            curAircraft.Eng3Cycles = NullSafeDouble(curRow("Eng3Cycles"), 0)
            curAircraft.Eng4Cycles = NullSafeDouble(curRow("Eng4Cycles"), 0)
            curAircraft.Eng1AvgCycles = NullSafeDouble(curRow("Eng1AvgCycles"), 0)
            curAircraft.Eng2AvgCycles = NullSafeDouble(curRow("Eng2AvgCycles"), 0)
            curAircraft.Eng3AvgCycles = NullSafeDouble(curRow("Eng3AvgCycles"), 0)
            curAircraft.Eng4AvgCycles = NullSafeDouble(curRow("Eng4AvgCycles"), 0)
            curAircraft.Eng1HourMeter = NullSafeDouble(curRow("Eng1HourMeter"), 0)
            curAircraft.Eng2HourMeter = NullSafeDouble(curRow("Eng2HourMeter"), 0)
            curAircraft.Eng3HourMeter = NullSafeDouble(curRow("Eng3HourMeter"), 0)
            curAircraft.Eng4HourMeter = NullSafeDouble(curRow("Eng4HourMeter"), 0)
            curAircraft.Prop1Mfg = NullSafeString(curRow("Prop1Mfg"), "")
            curAircraft.Prop1Model = NullSafeString(curRow("Prop1Model"), "")
            curAircraft.Prop2Mfg = NullSafeString(curRow("Prop2Mfg"), "")
            curAircraft.Prop2Model = NullSafeString(curRow("Prop2Model"), "")
            curAircraft.Prop3Mfg = NullSafeString(curRow("Prop3Mfg"), "")
            curAircraft.Prop3Model = NullSafeString(curRow("Prop3Model"), "")
            curAircraft.Prop4Mfg = NullSafeString(curRow("Prop4Mfg"), "")
            curAircraft.Prop4Model = NullSafeString(curRow("Prop4Model"), "")
            curAircraft.Prop1SerialNum = NullSafeString(curRow("Prop1SerialNum"), "")
            curAircraft.Prop2SerialNum = NullSafeString(curRow("Prop2SerialNum"), "")
            curAircraft.Prop3SerialNum = NullSafeString(curRow("Prop3SerialNum"), "")
            curAircraft.Prop4SerialNum = NullSafeString(curRow("Prop4SerialNum"), "")
            curAircraft.Prop1Hours = NullSafeDouble(curRow("Prop1Hours"), 0)
            curAircraft.Prop2Hours = NullSafeDouble(curRow("Prop2Hours"), 0)
            curAircraft.Prop3Hours = NullSafeDouble(curRow("Prop3Hours"), 0)
            curAircraft.Prop4Hours = NullSafeDouble(curRow("Prop4Hours"), 0)
            curAircraft.Prop1AvgHours = NullSafeDouble(curRow("Prop1AvgHours"), 0)
            curAircraft.Prop2AvgHours = NullSafeDouble(curRow("Prop2AvgHours"), 0)
            curAircraft.Prop3AvgHours = NullSafeDouble(curRow("Prop3AvgHours"), 0)
            curAircraft.Prop4AvgHours = NullSafeDouble(curRow("Prop4AvgHours"), 0)
            curAircraft.Prop1Cycles = NullSafeDouble(curRow("Prop1Cycles"), 0)
            curAircraft.Prop2Cycles = NullSafeDouble(curRow("Prop2Cycles"), 0)
            curAircraft.Prop3Cycles = NullSafeDouble(curRow("Prop3Cycles"), 0)
            curAircraft.Prop4Cycles = NullSafeDouble(curRow("Prop4Cycles"), 0)
            curAircraft.Prop1AvgCycles = NullSafeDouble(curRow("Prop1AvgCycles"), 0)
            curAircraft.Prop2AvgCycles = NullSafeDouble(curRow("Prop2AvgCycles"), 0)
            curAircraft.Prop3AvgCycles = NullSafeDouble(curRow("Prop3AvgCycles"), 0)
            curAircraft.Prop4AvgCycles = NullSafeDouble(curRow("Prop4AvgCycles"), 0)
            curAircraft.Prop1HourMeter = NullSafeDouble(curRow("Prop1HourMeter"), 0)
            curAircraft.Prop2HourMeter = NullSafeDouble(curRow("Prop2HourMeter"), 0)
            curAircraft.Prop3HourMeter = NullSafeDouble(curRow("Prop3HourMeter"), 0)
            curAircraft.Prop4HourMeter = NullSafeDouble(curRow("Prop4HourMeter"), 0)
            curAircraft.APUSerialNum = NullSafeString(curRow("APUSerialNum"), "")
            curAircraft.APUHours = NullSafeDouble(curRow("APUHours"), 0)
            curAircraft.APUAvgHours = NullSafeDouble(curRow("APUAvgHours"), 0)
            curAircraft.APUCycles = NullSafeDouble(curRow("APUCycles"), 0)
            curAircraft.APUAvgCycles = NullSafeDouble(curRow("APUAvgCycles"), 0)
            curAircraft.APUHourMeter = NullSafeDouble(curRow("APUHourMeter"), 0)
            curAircraft.AirframeNotes = NullSafeString(curRow("AirframeNotes"), "")
            curAircraft.Eng1Notes = NullSafeString(curRow("Eng1Notes"), "")
            curAircraft.Eng2Notes = NullSafeString(curRow("Eng2Notes"), "")
            curAircraft.Eng3Notes = NullSafeString(curRow("Eng3Notes"), "")
            curAircraft.Eng4Notes = NullSafeString(curRow("Eng4Notes"), "")
            curAircraft.Prop1Notes = NullSafeString(curRow("Prop1Notes"), "")
            curAircraft.Prop2Notes = NullSafeString(curRow("Prop2Notes"), "")
            curAircraft.Prop3Notes = NullSafeString(curRow("Prop3Notes"), "")
            curAircraft.Prop4Notes = NullSafeString(curRow("Prop4Notes"), "")
            curAircraft.APUNotes = NullSafeString(curRow("APUNotes"), "")
            ' DeleteAircraft only flags a row whose RecLocked is False, so this value tells
            ' whether a delete of this aircraft can succeed.
            curAircraft.RecLocked = NullSafeBoolean(curRow("RecLocked"))
            curAircraft.LockedBy = NullSafeString(curRow("LockedBy"), "")
            ' A null LockedAt becomes -1.
            curAircraft.LockedAt = NullSafeInteger(curRow("LockedAt"), -1)
            ' Because of the ORDER BY, new entries are appended in ascending TailNum order.
            aircraftArray.Add(curAircraft)
        Next

        ' Every value has been copied into Aircraft objects by now, so releasing the DataSet loses
        ' nothing.
        adoDataset.Dispose()
        adoDataset = Nothing

    End Function

    ''' <summary>
    ''' Soft delete: the row is flagged Deleted=True and stays in the table, so LoadWorkAircrafts
    ''' filters it out afterwards. Returns False when the update throws, after showing the
    ''' error in a message box, or when no row was updated because the record is locked.
    ''' </summary>
    Public Function DeleteAircraft(nAircraftID As Integer) As Boolean
        ' Starts True and is cleared either by an exception or by an update that touches no row.
        DeleteAircraft = True

        ' Writes go to the primary connection, while LoadWorkAircrafts reads the work connection.
        ' The flag shows up in a later load only if both point at the same data. Open is outside
        ' the Try, so a failure here throws rather than returning False.
        Dim adoCnn As New OleDbConnection(m_PrimaryConnStr)
        adoCnn.Open()

        Dim adoCmd As New OleDbCommand
        ' OLE DB binds ? placeholders by position, and the name "@ID" is not used for binding.
        ' Adding another ? means adding its parameter in the same order. The WHERE clause does not
        ' test Deleted, so flagging an unlocked, already-deleted row again still counts as one
        ' updated row.
        Dim strSQL As String = "Update Aircraft set Deleted=True where RecLocked=False and ID = ?"

        Try
            With adoCmd
                .Connection = adoCnn
                .CommandText = strSQL
                .CommandType = CommandType.Text
                .Parameters.AddWithValue("@ID", nAircraftID)
                ' ExecuteNonQuery returns the number of rows changed. For example, ID 42 with
                ' RecLocked=True, or an ID that is not in the table, gives 0, and the function
                ' returns False with the components left untouched.
                If .ExecuteNonQuery() = 0 Then
                    DeleteAircraft = False
                End If
            End With
        Catch ex As Exception
            ' The exception is turned into a message box and a False result, so the caller never
            ' sees it.
            DeleteAircraft = False
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            ' The connection is closed in Finally, before the component step, so the aircraft
            ' update is already done whatever happens next.
            adoCnn.Close()
        End Try

        ' Components are updated only after the aircraft update returned without an exception
        ' and changed a row.
        If DeleteAircraft = True Then
            ' Update Aircraft Components for this Aircraft as well
            Dim acComponent As New ACComponent
            ' This call runs on its own after the aircraft connection has closed. Nothing from it
            ' changes DeleteAircraft's result, and an exception it raises would leave the aircraft
            ' flagged while propagating to the caller.
            acComponent.DeleteComponentsForAircraft(nAircraftID)
        End If

    End Function

End Class
