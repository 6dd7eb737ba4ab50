' Writes an edited aircraft back to its row in the Aircraft table using six UPDATE statements in
' sequence, each covering one group of columns and each matched on the same ID and a not-deleted
' condition. The input is validated first. One OleDbCommand and one connection are reused: before
' each statement the parameter list is cleared and rebuilt, and the connection is opened, then
' closed in a Finally block. A failing step shows a message box naming its step number and returns
' False at once. Steps that already ran are not undone, and later steps are skipped.
Imports System.Data.OleDb
Partial Public Class Aircraft

    ''' <summary>
    ''' Copies every column from updAircraft into the row whose ID is nAircraftID, ignoring any ID
    ''' held inside updAircraft itself. bUsePrimaryDB picks which of the class's two connection
    ''' strings is used. The result is False if validation fails or if any step throws an
    ''' OleDbException. Other exception types are not caught and propagate to the caller, after the
    ''' Finally block has closed the connection.
    ''' </summary>
    Public Function UpdateAircraft(ByVal nAircraftID As Integer, ByVal updAircraft As Aircraft, Optional ByVal bUsePrimaryDB As Boolean = False) As Boolean
        ' Starts as True and is set to False only in the Catch blocks, so it doubles as the
        ' continue flag checked after each step.
        Dim bRet As Boolean = True

        ' Validation happens before any connection is created, so a rejected aircraft leaves the
        ' database untouched and shows no message from this method.
        If Not ValidateAircraft(updAircraft) Then Return False

        Dim dbConn As OleDbConnection
        Dim cmd As New OleDbCommand

        dbConn = Nothing
        Dim msg As String = Nothing
        Dim cmdText As String = Nothing

        ' The chosen connection object serves all six steps, so every group of columns goes to the
        ' same database.
        If bUsePrimaryDB Then
            dbConn = New OleDbConnection(m_PrimaryConnStr)
        Else
            dbConn = New OleDbConnection(m_WorkConnStr)
        End If

        '
        '  Basic Data
        '
        With cmd
            ' The row must exist with Deleted=False. If no row matches, ExecuteNonQuery affects
            ' zero rows without raising an error, and because the row count is ignored the method
            ' still returns True. This statement has 33 placeholders: 32 column assignments plus
            ' the ID in the WHERE clause.
            cmdText = "Update Aircraft Set TailNum=?,IsFixedWing=?,CustName=?,CustCompany=?,Addr1=?,Addr2=?,City=?," & _
                "State=?,ZIP=?,Country=?,Phone=?,Fax=?,Email=?,CustNotes=?,CreatedBy=?,LastUpdatedOn=?," & _
                "LastFlightDate=?,EmptyWeight=?,EmptyWeightCG=?,UsefulLoad=?,EngineCount=?,PropCount=?," & _
                "AirframeNotes=?,Eng1Notes=?,Eng2Notes=?,Eng3Notes=?," & _
                "Eng4Notes=?,Prop1Notes=?,Prop2Notes=?,Prop3Notes=?," & _
                "Prop4Notes=?,APUNotes=?  where Deleted=False and ID=?"

            ' OLE DB binds "?" placeholders by position, not by name, so the names passed to
            ' AddWithValue are only labels. Each parameter must be added in exactly the order its
            ' column appears in cmdText. Swapping two lines would silently write values into the
            ' wrong columns, or fail on a type mismatch.
            .Parameters.AddWithValue("TailNum", updAircraft.TailNum)
            .Parameters.AddWithValue("IsFixedWing", updAircraft.IsFixedWing)
            .Parameters.AddWithValue("CustName", updAircraft.CustName)
            .Parameters.AddWithValue("CustCompany", updAircraft.CustCompany)

            .Parameters.AddWithValue("Addr1", updAircraft.Addr1)
            .Parameters.AddWithValue("Addr2", updAircraft.Addr2)
            .Parameters.AddWithValue("City", updAircraft.City)
            .Parameters.AddWithValue("State", updAircraft.State)
            .Parameters.AddWithValue("ZIP", updAircraft.ZIP)
            .Parameters.AddWithValue("Country", updAircraft.Country)

            .Parameters.AddWithValue("Phone", updAircraft.Phone)
            .Parameters.AddWithValue("Fax", updAircraft.Fax)
            .Parameters.AddWithValue("Email", updAircraft.Email)
            .Parameters.AddWithValue("CustNotes", updAircraft.CustNotes)
            ' CreatedBy is rewritten from the object on every update, so it must already be filled
            ' in on updAircraft or the stored value is overwritten.
            .Parameters.AddWithValue("CreatedBy", updAircraft.CreatedBy)

            ' The update time is generated here rather than taken from updAircraft. It is sent as
            ' text in the current culture's short date format, so the time of day is dropped.
            .Parameters.AddWithValue("LastUpdatedOn", Now.ToShortDateString)
            ' LastFlightDate is also sent as a short date string, so how it is stored depends on
            ' the provider converting that text for the column.
            .Parameters.AddWithValue("LastFlightDate", updAircraft.LastFlightDate.ToShortDateString)

            .Parameters.AddWithValue("EmptyWeight", updAircraft.EmptyWeight)
            .Parameters.AddWithValue("EmptyWeightCG", updAircraft.EmptyWeightCG)
            .Parameters.AddWithValue("UsefulLoad", updAircraft.UsefulLoad)
            .Parameters.AddWithValue("EngineCount", updAircraft.EngineCount)
            .Parameters.AddWithValue("PropCount", updAircraft.PropCount)

            .Parameters.AddWithValue("AirframeNotes", updAircraft.AirframeNotes)
            .Parameters.AddWithValue("Eng1Notes", updAircraft.Eng1Notes)
            .Parameters.AddWithValue("Eng2Notes", updAircraft.Eng2Notes)
            .Parameters.AddWithValue("Eng3Notes", updAircraft.Eng3Notes)
            .Parameters.AddWithValue("Eng4Notes", updAircraft.Eng4Notes)
            .Parameters.AddWithValue("Prop1Notes", updAircraft.Prop1Notes)
            .Parameters.AddWithValue("Prop2Notes", updAircraft.Prop2Notes)
            .Parameters.AddWithValue("Prop3Notes", updAircraft.Prop3Notes)
            .Parameters.AddWithValue("Prop4Notes", updAircraft.Prop4Notes)
            .Parameters.AddWithValue("APUNotes", updAircraft.APUNotes)

            ' The ID goes last because it fills the final placeholder, the one in the WHERE
            ' clause. The same ordering is repeated in every later step.
            .Parameters.AddWithValue("ID", nAircraftID)

            ' Open, run and Close happen per step rather than once for the whole method. The
            ' Finally block guarantees the connection is closed even on failure, which the next
            ' step's Open relies on.
            Try
                dbConn.Open()
                .Connection = dbConn
                .CommandText = cmdText
                .ExecuteNonQuery()
            Catch ex As OleDbException
                bRet = False
                msg = ex.Message
            Finally
                dbConn.Close()
            End Try

            ' The number in the caption, 1 through 6, tells the user which column group failed. No
            ' transaction is used, so when step 3 fails, steps 1 and 2 are already saved in the
            ' row.
            If Not bRet Then
                MessageBox.Show(msg, "UpdateAircraft(1) Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return bRet
            End If
            '
            '  Info Numbers
            '
            cmdText = "Update Aircraft Set AirframeHours=?,AirframeCycles=?,AirframeRIN=?," & _
                "AirframeAvgRIN=? where Deleted=False and ID=?"

            ' Without Clear, the 33 parameters from the first step would stay in front of these
            ' five. The positional binding would then feed the wrong values into these
            ' placeholders.
            .Parameters.Clear()
            .Parameters.AddWithValue("AirframeHours", updAircraft.AirframeHours)
            .Parameters.AddWithValue("AirframeCycles", updAircraft.AirframeCycles)
            .Parameters.AddWithValue("AirframeRIN", updAircraft.AirframeRIN)
            .Parameters.AddWithValue("AirframeAvgRIN", updAircraft.AirframeAvgRIN)
            .Parameters.AddWithValue("ID", nAircraftID)

            Try
                ' A closed OleDbConnection can be opened again with the same connection string,
                ' which is how one connection object serves all six steps.
                dbConn.Open()
                .Connection = dbConn
                .CommandText = cmdText
                .ExecuteNonQuery()
            Catch ex As OleDbException
                bRet = False
                msg = ex.Message
            Finally
                dbConn.Close()
            End Try

            If Not bRet Then
                MessageBox.Show(msg, "UpdateAircraft(2) Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return bRet
            End If
            '
            '  Serial Numbers & Locations
            '
            cmdText = "Update Aircraft Set AirframeSerialNum=?,AirframeHourMeter=?,Eng1SerialNum=?,Eng2SerialNum=?,Eng3SerialNum=?,Eng4SerialNum=?," & _
                "Prop1SerialNum=?,Prop2SerialNum=?,Prop3SerialNum=?," & _
                "Prop4SerialNum=?,APUSerialNum=?,Eng1Location=?,Eng2Location=?," & _
                "Eng3Location=?,Eng4Location=?,Prop1Location=?,Prop2Location=?," & _
                "Prop3Location=?,Prop4Location=?,APULocation=? where Deleted=False and ID=?"

            ' All four engine and four propeller slots are written whatever EngineCount and
            ' PropCount hold, so unused slots take whatever values updAircraft carries.
            .Parameters.Clear()
            .Parameters.AddWithValue("AirframeSerialNum", updAircraft.AirframeSerialNum)
            .Parameters.AddWithValue("AirframeHourMeter", updAircraft.AirframeHourMeter)
            .Parameters.AddWithValue("Eng1SerialNum", updAircraft.Eng1SerialNum)
            .Parameters.AddWithValue("Eng2SerialNum", updAircraft.Eng2SerialNum)
            .Parameters.AddWithValue("Eng3SerialNum", updAircraft.Eng3SerialNum)
            .Parameters.AddWithValue("Eng4SerialNum", updAircraft.Eng4SerialNum)
            .Parameters.AddWithValue("Prop1SerialNum", updAircraft.Prop1SerialNum)
            .Parameters.AddWithValue("Prop2SerialNum", updAircraft.Prop2SerialNum)
            .Parameters.AddWithValue("Prop3SerialNum", updAircraft.Prop3SerialNum)
            .Parameters.AddWithValue("Prop4SerialNum", updAircraft.Prop4SerialNum)
            .Parameters.AddWithValue("APUSerialNum", updAircraft.APUSerialNum)

            .Parameters.AddWithValue("Eng1Location", updAircraft.Eng1Location)
            .Parameters.AddWithValue("Eng2Location", updAircraft.Eng2Location)
            .Parameters.AddWithValue("Eng3Location", updAircraft.Eng3Location)
            .Parameters.AddWithValue("Eng4Location", updAircraft.Eng4Location)
            .Parameters.AddWithValue("Prop1Location", updAircraft.Prop1Location)
            .Parameters.AddWithValue("Prop2Location", updAircraft.Prop2Location)
            .Parameters.AddWithValue("Prop3Location", updAircraft.Prop3Location)
            .Parameters.AddWithValue("Prop4Location", updAircraft.Prop4Location)
            .Parameters.AddWithValue("APULocation", updAircraft.APULocation)
            .Parameters.AddWithValue("ID", nAircraftID)

            Try
                dbConn.Open()
                .Connection = dbConn
                .CommandText = cmdText
                .ExecuteNonQuery()
            Catch ex As OleDbException
                bRet = False
                msg = ex.Message
            Finally
                dbConn.Close()
            End Try

            If Not bRet Then
                MessageBox.Show(msg, "UpdateAircraft(3) Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return bRet
            End If

            ' This step covers current hours and cycles per component plus the average figures: 9
            ' hours, 9 cycles, 4 airframe averages/landings and 9 average hours, plus the ID,
            ' giving 32 placeholders.
            cmdText = "Update Aircraft Set Eng1Hours=?,Eng2Hours=?,Eng3Hours=?," & _
                "Eng4Hours=?,Prop1Hours=?,Prop2Hours=?,Prop3Hours=?," & _
                "Prop4Hours=?,APUHours=?,Eng1Cycles=?,Eng2Cycles=?,Eng3Cycles=?,Eng4Cycles=?," & _
                "Prop1Cycles=?,Prop2Cycles=?,Prop3Cycles=?,Prop4Cycles=?,APUCycles=?," & _
                "AirframeAvgHours=?,AirframeAvgCycles=?,AirframeAvgLandings=?,AirframeLandings=?," & _
                "Eng1AvgHours=?,Eng2AvgHours=?,Eng3AvgHours=?," & _
                "Eng4AvgHours=?,Prop1AvgHours=?,Prop2AvgHours=?," & _
                "Prop3AvgHours=?,Prop4AvgHours=?,APUAvgHours=? where Deleted=False and ID=?"

            .Parameters.Clear()
            .Parameters.AddWithValue("Eng1Hours", updAircraft.Eng1Hours)
            .Parameters.AddWithValue("Eng2Hours", updAircraft.Eng2Hours)
            .Parameters.AddWithValue("Eng3Hours", updAircraft.Eng3Hours)
            .Parameters.AddWithValue("Eng4Hours", updAircraft.Eng4Hours)
            .Parameters.AddWithValue("Prop1Hours", updAircraft.Prop1Hours)
            .Parameters.AddWithValue("Prop2Hours", updAircraft.Prop2Hours)
            .Parameters.AddWithValue("Prop3Hours", updAircraft.Prop3Hours)
            .Parameters.AddWithValue("Prop4Hours", updAircraft.Prop4Hours)
            .Parameters.AddWithValue("APUHours", updAircraft.APUHours)

            .Parameters.AddWithValue("Eng1Cycles", updAircraft.Eng1Cycles)
            .Parameters.AddWithValue("Eng2Cycles", updAircraft.Eng2Cycles)
            .Parameters.AddWithValue("Eng3Cycles", updAircraft.Eng3Cycles)
            .Parameters.AddWithValue("Eng4Cycles", updAircraft.Eng4Cycles)
            .Parameters.AddWithValue("Prop1Cycles", updAircraft.Prop1Cycles)
            .Parameters.AddWithValue("Prop2Cycles", updAircraft.Prop2Cycles)
            .Parameters.AddWithValue("Prop3Cycles", updAircraft.Prop3Cycles)
            .Parameters.AddWithValue("Prop4Cycles", updAircraft.Prop4Cycles)
            .Parameters.AddWithValue("APUCycles", updAircraft.APUCycles)

            ' AirframeAvgLandings comes before AirframeLandings here because that is the column
            ' order in cmdText, not alphabetical or logical order.
            .Parameters.AddWithValue("AirframeAvgHours", updAircraft.AirframeAvgHours)
            .Parameters.AddWithValue("AirframeAvgCycles", updAircraft.AirframeAvgCycles)
            .Parameters.AddWithValue("AirframeAvgLandings", updAircraft.AirframeAvgLandings)
            .Parameters.AddWithValue("AirframeLandings", updAircraft.AirframeLandings)

            .Parameters.AddWithValue("Eng1AvgHours", updAircraft.Eng1AvgHours)
            .Parameters.AddWithValue("Eng2AvgHours", updAircraft.Eng2AvgHours)
            .Parameters.AddWithValue("Eng3AvgHours", updAircraft.Eng3AvgHours)
            .Parameters.AddWithValue("Eng4AvgHours", updAircraft.Eng4AvgHours)
            .Parameters.AddWithValue("Prop1AvgHours", updAircraft.Prop1AvgHours)
            .Parameters.AddWithValue("Prop2AvgHours", updAircraft.Prop2AvgHours)
            .Parameters.AddWithValue("Prop3AvgHours", updAircraft.Prop3AvgHours)
            .Parameters.AddWithValue("Prop4AvgHours", updAircraft.Prop4AvgHours)
            .Parameters.AddWithValue("APUAvgHours", updAircraft.APUAvgHours)
            .Parameters.AddWithValue("ID", nAircraftID)

            Try
                dbConn.Open()
                .Connection = dbConn
                .CommandText = cmdText
                .ExecuteNonQuery()
            Catch ex As OleDbException
                bRet = False
                msg = ex.Message
            Finally
                dbConn.Close()
            End Try

            If Not bRet Then
                MessageBox.Show(msg, "UpdateAircraft(4) Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return bRet
            End If

            ' This is the largest statement, with 40 placeholders: 9 average-cycle columns, 20
            ' manufacturer/model columns, 8 hour meters, the Updated flag, the APU hour meter and
            ' the ID. Updated sits between Prop4HourMeter and APUHourMeter, and the parameter list
            ' mirrors that exact position.
            cmdText = "Update Aircraft Set Eng1AvgCycles=?,Eng2AvgCycles=?,Eng3AvgCycles=?," & _
                "Eng4AvgCycles=?,Prop1AvgCycles=?,Prop2AvgCycles=?,Prop3AvgCycles=?," & _
                "Prop4AvgCycles=?,APUAvgCycles=?," & _
                "AirframeMfg=?,AirframeModel=?,Eng1Mfg=?,Eng1Model=?," & _
                "Eng2Mfg=?,Eng2Model=?,Eng3Mfg=?,Eng3Model=?," & _
                "Eng4Mfg=?,Eng4Model=?,Prop1Mfg=?,Prop1Model=?," & _
                "Prop2Mfg=?,Prop2Model=?,Prop3Mfg=?,Prop3Model=?," & _
                "Prop4Mfg=?,Prop4Model=?,APUMfg=?,APUModel=?," & _
                "Eng1HourMeter=?,Eng2HourMeter=?,Eng3HourMeter=?," & _
                "Eng4HourMeter=?,Prop1HourMeter=?,Prop2HourMeter=?," & _
                "Prop3HourMeter=?,Prop4HourMeter=?,Updated=?,APUHourMeter=? where Deleted=False and ID = ?"

            .Parameters.Clear()
            .Parameters.AddWithValue("Eng1AvgCycles", updAircraft.Eng1AvgCycles)
            .Parameters.AddWithValue("Eng2AvgCycles", updAircraft.Eng2AvgCycles)
            .Parameters.AddWithValue("Eng3AvgCycles", updAircraft.Eng3AvgCycles)
            .Parameters.AddWithValue("Eng4AvgCycles", updAircraft.Eng4AvgCycles)
            .Parameters.AddWithValue("Prop1AvgCycles", updAircraft.Prop1AvgCycles)
            .Parameters.AddWithValue("Prop2AvgCycles", updAircraft.Prop2AvgCycles)
            .Parameters.AddWithValue("Prop3AvgCycles", updAircraft.Prop3AvgCycles)
            .Parameters.AddWithValue("Prop4AvgCycles", updAircraft.Prop4AvgCycles)
            .Parameters.AddWithValue("APUAvgCycles", updAircraft.APUAvgCycles)
            .Parameters.AddWithValue("AirframeMfg", updAircraft.AirframeMfg)
            .Parameters.AddWithValue("AirframeModel", updAircraft.AirframeModel)
            .Parameters.AddWithValue("Eng1Mfg", updAircraft.Eng1Mfg)
            .Parameters.AddWithValue("Eng1Model", updAircraft.Eng1Model)
            .Parameters.AddWithValue("Eng2Mfg", updAircraft.Eng2Mfg)
            .Parameters.AddWithValue("Eng2Model", updAircraft.Eng2Model)
            .Parameters.AddWithValue("Eng3Mfg", updAircraft.Eng3Mfg)
            .Parameters.AddWithValue("Eng3Model", updAircraft.Eng3Model)
            .Parameters.AddWithValue("Eng4Mfg", updAircraft.Eng4Mfg)
            .Parameters.AddWithValue("Eng4Model", updAircraft.Eng4Model)
            .Parameters.AddWithValue("Prop1Mfg", updAircraft.Prop1Mfg)
            .Parameters.AddWithValue("Prop1Model", updAircraft.Prop1Model)
            .Parameters.AddWithValue("Prop2Mfg", updAircraft.Prop2Mfg)
            .Parameters.AddWithValue("Prop2Model", updAircraft.Prop2Model)
            .Parameters.AddWithValue("Prop3Mfg", updAircraft.Prop3Mfg)
            .Parameters.AddWithValue("Prop3Model", updAircraft.Prop3Model)
            .Parameters.AddWithValue("Prop4Mfg", updAircraft.Prop4Mfg)
            .Parameters.AddWithValue("Prop4Model", updAircraft.Prop4Model)
            .Parameters.AddWithValue("APUMfg", updAircraft.APUMfg)
            .Parameters.AddWithValue("APUModel", updAircraft.APUModel)
            .Parameters.AddWithValue("Eng1HourMeter", updAircraft.Eng1HourMeter)
            .Parameters.AddWithValue("Eng2HourMeter", updAircraft.Eng2HourMeter)
            .Parameters.AddWithValue("Eng3HourMeter", updAircraft.Eng3HourMeter)
            .Parameters.AddWithValue("Eng4HourMeter", updAircraft.Eng4HourMeter)
            .Parameters.AddWithValue("Prop1HourMeter", updAircraft.Prop1HourMeter)
            .Parameters.AddWithValue("Prop2HourMeter", updAircraft.Prop2HourMeter)
            .Parameters.AddWithValue("Prop3HourMeter", updAircraft.Prop3HourMeter)
            .Parameters.AddWithValue("Prop4HourMeter", updAircraft.Prop4HourMeter)
            ' Updated is always written as True, not read from updAircraft. It is set only if
            ' steps 1 through 4 succeeded and this statement runs.
            .Parameters.AddWithValue("Updated", True)
            ' APUHourMeter is added after Updated to match its place in cmdText, even though it
            ' belongs with the other hour meters above.
            .Parameters.AddWithValue("APUHourMeter", updAircraft.APUHourMeter)
            .Parameters.AddWithValue("ID", nAircraftID)
            Try
                dbConn.Open()
                .Connection = dbConn
                .CommandText = cmdText
                .ExecuteNonQuery()
            Catch ex As OleDbException
                bRet = False
                msg = ex.Message
            Finally
                dbConn.Close()
            End Try

            If Not bRet Then
                MessageBox.Show(msg, "UpdateAircraft(5) Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return bRet
            End If
            '
            '  Tabs' stuff
            '
            cmdText = "Update Aircraft Set Tab1Text=?,Tab1Image=?,Tab2Text=?,Tab2Image=?," & _
                "Tab3Text=?,Tab3Image=?,Tab4Text=?,Tab4Image=?," & _
                "Tab5Text=?,Tab5Image=?,Tab6Text=?,Tab6Image=?," & _
                "Tab7Text=?,Tab7Image=?,Tab8Text=?,Tab8Image=?," & _
                "Tab9Text=?,Tab9Image=?,Tab10Text=?,Tab10Image=? where Deleted=False and ID = ?"

            .Parameters.Clear()
            .Parameters.AddWithValue("Tab1Text", updAircraft.Tab1Text)
            .Parameters.AddWithValue("Tab1Image", updAircraft.Tab1Image)
            .Parameters.AddWithValue("Tab2Text", updAircraft.Tab2Text)
            .Parameters.AddWithValue("Tab2Image", updAircraft.Tab2Image)
            .Parameters.AddWithValue("Tab3Text", updAircraft.Tab3Text)
            .Parameters.AddWithValue("Tab3Image", updAircraft.Tab3Image)
            .Parameters.AddWithValue("Tab4Text", updAircraft.Tab4Text)
            .Parameters.AddWithValue("Tab4Image", updAircraft.Tab4Image)
            .Parameters.AddWithValue("Tab5Text", updAircraft.Tab5Text)
            .Parameters.AddWithValue("Tab5Image", updAircraft.Tab5Image)
            .Parameters.AddWithValue("Tab6Text", updAircraft.Tab6Text)
            .Parameters.AddWithValue("Tab6Image", updAircraft.Tab6Image)
            .Parameters.AddWithValue("Tab7Text", updAircraft.Tab7Text)
            .Parameters.AddWithValue("Tab7Image", updAircraft.Tab7Image)
            .Parameters.AddWithValue("Tab8Text", updAircraft.Tab8Text)
            .Parameters.AddWithValue("Tab8Image", updAircraft.Tab8Image)
            .Parameters.AddWithValue("Tab9Text", updAircraft.Tab9Text)
            .Parameters.AddWithValue("Tab9Image", updAircraft.Tab9Image)
            .Parameters.AddWithValue("Tab10Text", updAircraft.Tab10Text)
            .Parameters.AddWithValue("Tab10Image", updAircraft.Tab10Image)
            .Parameters.AddWithValue("ID", nAircraftID)

            Try
                dbConn.Open()
                .Connection = dbConn
                .CommandText = cmdText
                ' The earlier groups are already saved when this runs. A failure here leaves the
                ' row with new basic, serial, hour and model data but its old tab contents.
                .ExecuteNonQuery()

            Catch ex As OleDbException
                bRet = False
                msg = ex.Message
            Finally
                dbConn.Close()
            End Try

            ' This is the last failure check. Reaching the code after End With means all six
            ' statements ran without an OleDbException.
            If Not bRet Then
                MessageBox.Show(msg, "UpdateAircraft(6) Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return bRet
            End If

        End With

        ' bRet can only be True here, because every failure path has already returned. A True
        ' result means no step raised a provider error, not that a matching row was found.
        Return bRet
    End Function


End Class
