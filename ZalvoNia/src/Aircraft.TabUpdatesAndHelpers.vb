' Saves per-tab component details of an aircraft to the work database, and checks for or reads
' back aircraft records. Both tab-number switches map tabs 1 to 10 onto the airframe, four
' engines, four props and the APU. For each tab they update the shared ZalvoNia.m_SelectedAircraft
' object and its form controls, then run a positional-parameter UPDATE against the Aircraft table.
' SaveAircraftTabItems writes all ten tab captions and images in one statement, and SetTabText
' fills blank captions with defaults. The lookup helpers query by tail number, or read the
' identity of the last insert on a connection the caller supplies.
Imports System.Data.OleDb
Partial Public Class Aircraft

    ''' <summary>
    ''' Copies serial number, manufacturer, model, hours and cycles for one component tab into the
    ''' selected aircraft, its on-screen fields and the database row. It returns False only when the
    ''' database write throws.
    ''' </summary>
    Public Function UpdateAircraftHeaderInfo(nAircraftID As Integer, nTabNumber As Integer, sSerialNum As String, dNewHours As Double, dNewCycles As Double, sMfg As String, sModel As String) As Boolean

        ' Starts as True, and only the Catch block below lowers it, so a statement that matches no
        ' row still reports success.
        UpdateAircraftHeaderInfo = True
        Dim strCmd As String
        Dim cmd As OleDbCommand
        Dim cn As OleDbConnection
        ' Each fragment is a "Column=?" piece of the SET clause, and the Select Case fills them
        ' for the chosen tab.
        Dim sSerialNumberColumnSQL As String = ""
        Dim sMfgSQL As String = ""
        Dim sModelSQL As String = ""
        Dim sCyclesSQL As String = ""
        Dim sHoursSQL As String = ""

        ' Tab numbers 2 to 5 are engines 1 to 4, 6 to 9 are props 1 to 4, and 10 is the APU.
        Select Case nTabNumber
            Case 1
                'Update Aircraft Model header only (not the airframe model)
                'Need to do this to show the change in the VIEW selection
                'All other updates are performed in the Aircraft Model cls
            Case 2
                ' For tab 2 the SET clause becomes
                ' Eng1SerialNum=?,Eng1Mfg=?,Eng1Model=?,Eng1Hours=?,Eng1Cycles=?, which matches
                ' the fixed order in which parameters are added below.
                sSerialNumberColumnSQL = "Eng1SerialNum=?"
                sMfgSQL = "Eng1Mfg=?"
                sModelSQL = "Eng1Model=?"
                sHoursSQL = "Eng1Hours=?"
                sCyclesSQL = "Eng1Cycles=?"

                ' The shared in-memory aircraft is changed before the database write, so it keeps
                ' the new values even if the UPDATE later fails.
                ZalvoNia.m_SelectedAircraft.Eng1SerialNum = sSerialNum
                ZalvoNia.m_SelectedAircraft.Eng1Mfg = sMfg
                ZalvoNia.m_SelectedAircraft.Eng1Model = sModel
                ZalvoNia.m_SelectedAircraft.Eng1Hours = dNewHours
                ZalvoNia.m_SelectedAircraft.Eng1Cycles = dNewCycles

                ' N2 gives two decimals with group separators, so 1234.5 hours shows as 1,234.50
                ' under a culture that uses comma grouping.
                ZalvoNia.edEng1TotalHours.Text = String.Format("{0:N2}", dNewHours)
                ZalvoNia.edEng1TotalCycles.Text = String.Format("{0:N2}", dNewCycles)
                ZalvoNia.cbEng1Mfg.Text = sMfg
                ZalvoNia.cbEng1Model.Text = sModel
                ZalvoNia.edEng1SerialNum.Text = sSerialNum

            Case 3
                sSerialNumberColumnSQL = "Eng2SerialNum=?"
                sMfgSQL = "Eng2Mfg=?"
                sModelSQL = "Eng2Model=?"
                sHoursSQL = "Eng2Hours=?"
                sCyclesSQL = "Eng2Cycles=?"

                ZalvoNia.m_SelectedAircraft.Eng2SerialNum = sSerialNum
                ZalvoNia.m_SelectedAircraft.Eng2Mfg = sMfg
                ZalvoNia.m_SelectedAircraft.Eng2Model = sModel
                ZalvoNia.m_SelectedAircraft.Eng2Hours = dNewHours
                ZalvoNia.m_SelectedAircraft.Eng2Cycles = dNewCycles

                ZalvoNia.edEng2TotalHours.Text = String.Format("{0:N2}", dNewHours)
                ZalvoNia.edEng2TotalCycles.Text = String.Format("{0:N2}", dNewCycles)
                ZalvoNia.cbEng2Mfg.Text = sMfg
                ZalvoNia.cbEng2Model.Text = sModel
                ZalvoNia.edEng2SerialNum.Text = sSerialNum
            Case 4
                sSerialNumberColumnSQL = "Eng3SerialNum=?"
                sMfgSQL = "Eng3Mfg=?"
                sModelSQL = "Eng3Model=?"
                sHoursSQL = "Eng3Hours=?"
                sCyclesSQL = "Eng3Cycles=?"

                ZalvoNia.m_SelectedAircraft.Eng3SerialNum = sSerialNum
                ZalvoNia.m_SelectedAircraft.Eng3Mfg = sMfg
                ZalvoNia.m_SelectedAircraft.Eng3Model = sModel
                ZalvoNia.m_SelectedAircraft.Eng3Hours = dNewHours
                ZalvoNia.m_SelectedAircraft.Eng3Cycles = dNewCycles

                ZalvoNia.edEng3TotalHours.Text = String.Format("{0:N2}", dNewHours)
                ZalvoNia.edEng3TotalCycles.Text = String.Format("{0:N2}", dNewCycles)
                ZalvoNia.cbEng3Mfg.Text = sMfg
                ZalvoNia.cbEng3Model.Text = sModel
                ZalvoNia.edEng3SerialNum.Text = sSerialNum

            Case 5
                sSerialNumberColumnSQL = "Eng4SerialNum=?"
                sMfgSQL = "Eng4Mfg=?"
                sModelSQL = "Eng4Model=?"
                sHoursSQL = "Eng4Hours=?"
                sCyclesSQL = "Eng4Cycles=?"

                ZalvoNia.m_SelectedAircraft.Eng4SerialNum = sSerialNum
                ZalvoNia.m_SelectedAircraft.Eng4Mfg = sMfg
                ZalvoNia.m_SelectedAircraft.Eng4Model = sModel
                ZalvoNia.m_SelectedAircraft.Eng4Hours = dNewHours
                ZalvoNia.m_SelectedAircraft.Eng4Cycles = dNewCycles

                ZalvoNia.edEng4TotalHours.Text = String.Format("{0:N2}", dNewHours)
                ZalvoNia.edEng4TotalCycles.Text = String.Format("{0:N2}", dNewCycles)
                ZalvoNia.cbEng4Mfg.Text = sMfg
                ZalvoNia.cbEng4Model.Text = sModel
                ZalvoNia.edEng4SerialNum.Text = sSerialNum
            ' Prop tabs use the same five-column pattern as the engine tabs, with the Prop1 to
            ' Prop4 column prefixes.
            Case 6
                sSerialNumberColumnSQL = "Prop1SerialNum=?"
                sMfgSQL = "Prop1Mfg=?"
                sModelSQL = "Prop1Model=?"
                sHoursSQL = "Prop1Hours=?"
                sCyclesSQL = "Prop1Cycles=?"

                ZalvoNia.m_SelectedAircraft.Prop1SerialNum = sSerialNum
                ZalvoNia.m_SelectedAircraft.Prop1Mfg = sMfg
                ZalvoNia.m_SelectedAircraft.Prop1Model = sModel
                ZalvoNia.m_SelectedAircraft.Prop1Hours = dNewHours
                ZalvoNia.m_SelectedAircraft.Prop1Cycles = dNewCycles

                ZalvoNia.edProp1TotalHours.Text = String.Format("{0:N2}", dNewHours)
                ZalvoNia.edProp1TotalCycles.Text = String.Format("{0:N2}", dNewCycles)
                ZalvoNia.cbProp1Mfg.Text = sMfg
                ZalvoNia.cbProp1Model.Text = sModel
                ZalvoNia.edProp1SerialNum.Text = sSerialNum

            Case 7
                sSerialNumberColumnSQL = "Prop2SerialNum=?"
                sMfgSQL = "Prop2Mfg=?"
                sModelSQL = "Prop2Model=?"
                sHoursSQL = "Prop2Hours=?"
                sCyclesSQL = "Prop2Cycles=?"

                ZalvoNia.m_SelectedAircraft.Prop2SerialNum = sSerialNum
                ZalvoNia.m_SelectedAircraft.Prop2Mfg = sMfg
                ZalvoNia.m_SelectedAircraft.Prop2Model = sModel
                ZalvoNia.m_SelectedAircraft.Prop2Hours = dNewHours
                ZalvoNia.m_SelectedAircraft.Prop2Cycles = dNewCycles

                ZalvoNia.edProp2TotalHours.Text = String.Format("{0:N2}", dNewHours)
                ZalvoNia.edProp2TotalCycles.Text = String.Format("{0:N2}", dNewCycles)
                ZalvoNia.cbProp2Mfg.Text = sMfg
                ZalvoNia.cbProp2Model.Text = sModel
                ZalvoNia.edProp2SerialNum.Text = sSerialNum
            Case 8
                sSerialNumberColumnSQL = "Prop3SerialNum=?"
                sMfgSQL = "Prop3Mfg=?"
                sModelSQL = "Prop3Model=?"
                sHoursSQL = "Prop3Hours=?"
                sCyclesSQL = "Prop3Cycles=?"

                ZalvoNia.m_SelectedAircraft.Prop3SerialNum = sSerialNum
                ZalvoNia.m_SelectedAircraft.Prop3Mfg = sMfg
                ZalvoNia.m_SelectedAircraft.Prop3Model = sModel
                ZalvoNia.m_SelectedAircraft.Prop3Hours = dNewHours
                ZalvoNia.m_SelectedAircraft.Prop3Cycles = dNewCycles

                ZalvoNia.edProp3TotalHours.Text = String.Format("{0:N2}", dNewHours)
                ZalvoNia.edProp3TotalCycles.Text = String.Format("{0:N2}", dNewCycles)
                ZalvoNia.cbProp3Mfg.Text = sMfg
                ZalvoNia.cbProp3Model.Text = sModel
                ZalvoNia.edProp3SerialNum.Text = sSerialNum

            Case 9
                sSerialNumberColumnSQL = "Prop4SerialNum=?"
                sMfgSQL = "Prop4Mfg=?"
                sModelSQL = "Prop4Model=?"
                sHoursSQL = "Prop4Hours=?"
                sCyclesSQL = "Prop4Cycles=?"

                ZalvoNia.m_SelectedAircraft.Prop4SerialNum = sSerialNum
                ZalvoNia.m_SelectedAircraft.Prop4Mfg = sMfg
                ZalvoNia.m_SelectedAircraft.Prop4Model = sModel
                ZalvoNia.m_SelectedAircraft.Prop4Hours = dNewHours
                ZalvoNia.m_SelectedAircraft.Prop4Cycles = dNewCycles

                ZalvoNia.edProp4TotalHours.Text = String.Format("{0:N2}", dNewHours)
                ZalvoNia.edProp4TotalCycles.Text = String.Format("{0:N2}", dNewCycles)
                ZalvoNia.cbProp4Mfg.Text = sMfg
                ZalvoNia.cbProp4Model.Text = sModel
                ZalvoNia.edProp4SerialNum.Text = sSerialNum

            ' The APU tab writes to APU-prefixed columns and controls, following the same pattern
            ' as the other components.
            Case 10

                sSerialNumberColumnSQL = "APUSerialNum=?"
                sMfgSQL = "APUMfg=?"
                sModelSQL = "APUModel=?"
                sHoursSQL = "APUHours=?"
                sCyclesSQL = "APUCycles=?"

                ZalvoNia.m_SelectedAircraft.APUSerialNum = sSerialNum
                ZalvoNia.m_SelectedAircraft.APUMfg = sMfg
                ZalvoNia.m_SelectedAircraft.APUModel = sModel
                ZalvoNia.m_SelectedAircraft.APUHours = dNewHours
                ZalvoNia.m_SelectedAircraft.APUCycles = dNewCycles

                ZalvoNia.edAPUTotalHours.Text = String.Format("{0:N2}", dNewHours)
                ZalvoNia.edAPUTotalCycles.Text = String.Format("{0:N2}", dNewCycles)
                ZalvoNia.cbAPUMfg.Text = sMfg
                ZalvoNia.cbAPUModel.Text = sModel
                ZalvoNia.edAPUSerialNum.Text = sSerialNum

        End Select

        ' The connection is opened outside the Try, so a failure to open throws to the caller
        ' instead of showing the message box.
        cn = New OleDbConnection(ZalvoNia.m_WorkConnStr)
        cn.Open()

        cmd = New OleDbCommand


        ' For tab 6 this builds "Update Aircraft Set
        ' Prop1SerialNum=?,Prop1Mfg=?,Prop1Model=?,Prop1Hours=?,Prop1Cycles=? where Deleted=False
        ' and ID = ?". Rows flagged Deleted are never changed.
        strCmd = "Update Aircraft Set " &
        sSerialNumberColumnSQL & "," &
        sMfgSQL & "," &
        sModelSQL & "," &
        sHoursSQL & "," &
        sCyclesSQL &
        " where Deleted=False and ID = ?"
        Try
            With cmd
                .Connection = cn
                .CommandText = strCmd
                .CommandType = CommandType.Text
                ' OleDb binds "?" markers by position, not by name, so the order of these
                ' AddWithValue calls must match the column order in strCmd. A Nothing string is
                ' sent as an empty string.
                .Parameters.AddWithValue("SerialNum", If(sSerialNum, ""))
                .Parameters.AddWithValue("Mfg", If(sMfg, ""))
                .Parameters.AddWithValue("Model", If(sModel, ""))
                ' Hours and cycles are bound as Double, which matches the fourth and fifth markers
                ' in the SET clause.
                .Parameters.AddWithValue("Hours", dNewHours)
                .Parameters.AddWithValue("Cycles", dNewCycles)
                ' The ID is added last because its marker is the last one, in the WHERE clause.
                .Parameters.AddWithValue("ID", nAircraftID)
                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            UpdateAircraftHeaderInfo = False
            ' The error is shown to the user and False is returned. The form fields and
            ' m_SelectedAircraft already set above keep the new values.
            MessageBox.Show("Error during UpdateAircraftHeaderInfo" & vbNewLine & ex.Message, "Error During Update", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Closing in Finally releases the connection on both success and failure.
            cn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Writes all ten tab images and captions from updAircraft to the row with nAircraftID, and
    ''' sets its Updated flag. It returns False only when the UPDATE throws.
    ''' </summary>
    Public Function SaveAircraftTabItems(nAircraftID As Integer, updAircraft As Aircraft) As Boolean

        SaveAircraftTabItems = True

        Dim cn As OleDbConnection
        cn = New OleDbConnection(ZalvoNia.m_WorkConnStr)

        cn.Open()
        Dim cmd As OleDbCommand

        cmd = New OleDbCommand

        Dim strCmd As String


        ' The Updated value is joined into the SQL text as the string form of True instead of
        ' being bound, so only 21 "?" markers remain: 20 tab values plus the ID.
        strCmd = "Update Aircraft Set Tab1image=?,Tab2image=?" &
                    ",Tab3image=?,Tab4image=?" &
                    ",Tab5image=?,Tab6image=?" &
                    ",Tab7image=?,Tab8image=?" &
                    ",Tab9image=?,Tab10image=?" &
                    ",Tab1Text=?,Tab2Text=?" &
                    ",Tab3Text=?,Tab4Text=?" &
                    ",Tab5Text=?,Tab6Text=?" &
                    ",Tab7Text=?,Tab8Text=?" &
                    ",Tab9Text=?,Tab10Text=?" &
                    ",Updated=" & True &
                    " where Deleted=False and ID = ?"
        Try
            With cmd
                .Connection = cn
                .CommandText = strCmd
                .CommandType = CommandType.Text
                ' Parameters must follow the marker order exactly: images 1 to 10, then texts 1 to
                ' 10, then ID. Any Nothing image or text is stored as an empty string.
                .Parameters.AddWithValue("Tab1image", If(updAircraft.Tab1Image, ""))
                .Parameters.AddWithValue("Tab2image", If(updAircraft.Tab2Image, ""))
                .Parameters.AddWithValue("Tab3image", If(updAircraft.Tab3Image, ""))
                .Parameters.AddWithValue("Tab4image", If(updAircraft.Tab4Image, ""))
                .Parameters.AddWithValue("Tab5image", If(updAircraft.Tab5Image, ""))
                .Parameters.AddWithValue("Tab6image", If(updAircraft.Tab6Image, ""))
                .Parameters.AddWithValue("Tab7image", If(updAircraft.Tab7Image, ""))
                .Parameters.AddWithValue("Tab8image", If(updAircraft.Tab8Image, ""))
                .Parameters.AddWithValue("Tab9image", If(updAircraft.Tab9Image, ""))
                .Parameters.AddWithValue("Tab10image", If(updAircraft.Tab10Image, ""))
                .Parameters.AddWithValue("Tab1Text", If(updAircraft.Tab1Text, ""))
                .Parameters.AddWithValue("Tab2Text", If(updAircraft.Tab2Text, ""))
                .Parameters.AddWithValue("Tab3Text", If(updAircraft.Tab3Text, ""))
                .Parameters.AddWithValue("Tab4Text", If(updAircraft.Tab4Text, ""))
                .Parameters.AddWithValue("Tab5Text", If(updAircraft.Tab5Text, ""))
                .Parameters.AddWithValue("Tab6Text", If(updAircraft.Tab6Text, ""))
                .Parameters.AddWithValue("Tab7Text", If(updAircraft.Tab7Text, ""))
                .Parameters.AddWithValue("Tab8Text", If(updAircraft.Tab8Text, ""))
                .Parameters.AddWithValue("Tab9Text", If(updAircraft.Tab9Text, ""))
                .Parameters.AddWithValue("Tab10Text", If(updAircraft.Tab10Text, ""))
                ' The ID binds to the single marker in the WHERE clause, so it must stay the last
                ' parameter added.
                .Parameters.AddWithValue("ID", nAircraftID)
                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            SaveAircraftTabItems = False
            ' The failure is reported with a critical message box, and the Finally block still
            ' closes the connection.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            cn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Reports whether any row that is not deleted has the given tail number. It checks the primary
    ''' database, not the work database used by the update methods.
    ''' </summary>
    Public Function AircraftAlreadyExists(ByRef sTailNum As String) As Boolean
        Dim adapt As OleDbDataAdapter
        Dim ds As DataSet
        Dim aircfCount As Integer
        Dim sConnStr As String

        ' m_sSQLCmd is a class-level field, so this call overwrites whatever SQL text it held
        ' before.
        m_sSQLCmd = "select * from Aircraft where Deleted = False and TailNum = ?"

        ' prepare command 
        sConnStr = ZalvoNia.m_PrimaryConnStr

        'execute query to SQL database (pass connection string as parameter)
        Dim cn As OleDbConnection
        ' The connection is opened explicitly here and closed straight after Fill, before the row
        ' count is read.
        cn = New OleDbConnection(sConnStr)
        cn.Open()

        'open connection to database and carry query,
        'then put result into adapter to fill dataset with table

        adapt = New OleDbDataAdapter(m_sSQLCmd, cn)
        ' The tail number is bound as the only positional parameter. Nothing becomes an empty
        ' string, which matches only rows whose TailNum is an empty string.
        adapt.SelectCommand.Parameters.AddWithValue("TailNum", If(sTailNum, ""))
        ds = New DataSet
        adapt.Fill(ds, "Aircraft")
        ' The filled DataSet stays usable after the close, because Fill has already copied the
        ' rows into memory.
        cn.Close()
        aircfCount = ds.Tables("Aircraft").Rows.Count()

        ' Any count above zero, duplicates included, counts as already on file. A result of False
        ' means no live row has this tail number.
        If aircfCount = 0 Then
            AircraftAlreadyExists = False      'Aircraft is NOT on file
        Else
            AircraftAlreadyExists = True     'Aircraft is already on file
        End If

    End Function
    Public Function GetLastAddedAircraftID(cn As OleDbConnection) As Integer
        Dim da As OleDbDataAdapter
        Dim ds As DataSet
        Dim nCount As Integer
        Dim dr As DataRow
        Dim bIsDBNull As Boolean

        ' -1 is the "not found" value used on every return path.
        GetLastAddedAircraftID = -1

        Dim nAircraftID As Integer = -1
        ' SELECT @@IDENTITY gives the last autonumber value generated on this connection. The
        ' table name only anchors the query, and the value comes back in column 0.
        Dim sSQL As String = "SELECT @@IDENTITY from Aircraft"

        da = New OleDbDataAdapter(sSQL, cn)
        ds = New DataSet
        da.Fill(ds, "Aircraft")

        ' An empty result returns -1 without reading any row.
        nCount = ds.Tables("Aircraft").Rows.Count()
        If nCount = 0 Then
            Return nAircraftID
        End If

        dr = ds.Tables("Aircraft").Rows(0)

        If bIsDBNull = False Then
            ' Column 0 of the first row holds the identity. Util.NullSafeInteger is given -1 as
            ' its fallback, in line with the "not found" value above.
            nAircraftID = Util.NullSafeInteger(dr(0), -1)
        End If

        Return nAircraftID

    End Function
    ''' <summary>
    ''' Replaces each blank or Nothing tab caption with a default, and leaves captions that already
    ''' have text unchanged.
    ''' </summary>
    Private Sub SetTabText()
        If String.IsNullOrEmpty(Tab1Text) Then
            Tab1Text = "Airframe"
        End If
        If String.IsNullOrEmpty(Tab2Text) Then
            Tab2Text = "Eng 1"
        End If
        If String.IsNullOrEmpty(Tab3Text) Then
            Tab3Text = "Eng 2"
        End If
        If String.IsNullOrEmpty(Tab4Text) Then
            Tab4Text = "Eng 3"
        End If
        If String.IsNullOrEmpty(Tab5Text) Then
            Tab5Text = "Eng 4"
        End If
        If String.IsNullOrEmpty(Tab6Text) Then
            ' Tabs 6 and 7 default to Prop 1 and Prop 2 when IsFixedWing is True, and to Main
            ' Rotor and Tail Rotor otherwise. Tabs 8 and 9 keep prop captions in both cases.
            If IsFixedWing = True Then
                Tab6Text = "Prop 1"
            Else
                Tab6Text = "Main Rotor"
            End If

        End If
        If String.IsNullOrEmpty(Tab7Text) Then
            If IsFixedWing = True Then
                Tab7Text = "Prop 2"
            Else
                Tab7Text = "Tail Rotor"
            End If
        End If

        If String.IsNullOrEmpty(Tab8Text) Then
            Tab8Text = "Prop 3"
        End If

        If String.IsNullOrEmpty(Tab9Text) Then
            Tab9Text = "Prop 4"
        End If

        If String.IsNullOrEmpty(Tab10Text) Then
            Tab10Text = "APU"
        End If


    End Sub
    ''' <summary>
    ''' Stores one component's hour-meter reading in m_SelectedAircraft, its on-screen field and the
    ''' work database. It returns False only if the UPDATE throws.
    ''' </summary>
    Public Function UpdateAircraftHourMeter(nAircraftID As Integer, nTabNumber As Integer, dNewHours As Double) As Boolean

        UpdateAircraftHourMeter = True

        Dim cn As OleDbConnection

        Dim strCmd As String
        Dim sColumnName As String = ""

        ' Tab 1 is the airframe here, unlike in UpdateAircraftHeaderInfo, and 2 to 10 map to the
        ' same engine, prop and APU order.
        Select Case nTabNumber
            Case 1
                sColumnName = "AirframeHourMeter"
                ZalvoNia.m_SelectedAircraft.AirframeHourMeter = dNewHours
                ZalvoNia.edAirframeHourMeter.Text = String.Format("{0:N2}", dNewHours)
            Case 2
                sColumnName = "Eng1HourMeter"
                ZalvoNia.m_SelectedAircraft.Eng1HourMeter = dNewHours
                ZalvoNia.edEng1HourMeter.Text = String.Format("{0:N2}", dNewHours)
            Case 3
                sColumnName = "Eng2HourMeter"
                ZalvoNia.m_SelectedAircraft.Eng2HourMeter = dNewHours
                ZalvoNia.edEng2HourMeter.Text = String.Format("{0:N2}", dNewHours)
            Case 4
                sColumnName = "Eng3HourMeter"
                ZalvoNia.m_SelectedAircraft.Eng3HourMeter = dNewHours
                ZalvoNia.edEng3HourMeter.Text = String.Format("{0:N2}", dNewHours)
            Case 5
                sColumnName = "Eng4HourMeter"
                ZalvoNia.m_SelectedAircraft.Eng4HourMeter = dNewHours
                ZalvoNia.edEng4HourMeter.Text = String.Format("{0:N2}", dNewHours)
            Case 6
                sColumnName = "Prop1HourMeter"
                ZalvoNia.m_SelectedAircraft.Prop1HourMeter = dNewHours
                ZalvoNia.edProp1HourMeter.Text = String.Format("{0:N2}", dNewHours)
            Case 7
                sColumnName = "Prop2HourMeter"
                ZalvoNia.m_SelectedAircraft.Prop2HourMeter = dNewHours
                ZalvoNia.edProp2HourMeter.Text = String.Format("{0:N2}", dNewHours)
            Case 8
                sColumnName = "Prop3HourMeter"
                ZalvoNia.m_SelectedAircraft.Prop3HourMeter = dNewHours
                ZalvoNia.edProp3HourMeter.Text = String.Format("{0:N2}", dNewHours)
            Case 9
                sColumnName = "Prop4HourMeter"
                ZalvoNia.m_SelectedAircraft.Prop4HourMeter = dNewHours
                ZalvoNia.edProp4HourMeter.Text = String.Format("{0:N2}", dNewHours)
            Case 10
                sColumnName = "APUHourMeter"
                ZalvoNia.m_SelectedAircraft.APUHourMeter = dNewHours
                ZalvoNia.edAPUHourMeter.Text = String.Format("{0:N2}", dNewHours)
        End Select

        cn = New OleDbConnection(ZalvoNia.m_WorkConnStr)
        cn.Open()

        ' For tab 3 this gives "update aircraft set Eng2HourMeter=? where Deleted=False and ID=?".
        strCmd = "update aircraft set " & sColumnName & "=? where Deleted=False and ID=?"

        Dim cmd As New OleDbCommand
        With cmd
            .Connection = cn
            ' The parameter name is only a label. Binding is positional, so the hours value must
            ' be added before the ID.
            .Parameters.AddWithValue(sColumnName, dNewHours)
            .Parameters.AddWithValue("ID", nAircraftID)
            .CommandText = strCmd
            ' Only the execute is inside the Try. Failures in the switch or in opening the
            ' connection reach the caller without a message box.
            Try
                .ExecuteNonQuery()
            Catch ex As Exception
                UpdateAircraftHourMeter = False
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            Finally
                cn.Close()
            End Try
        End With
    End Function

End Class
