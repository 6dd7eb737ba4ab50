' Validates and cleans an aircraft record in place, and reads a record's current lock state from
' the primary database. ValidateAircraft takes an Aircraft object and rewrites its string fields
' directly on that object. It reports only whether TailNum is present. IsAircraftLocked loads the
' row for SelectedAircraft.AircraftID through the class fields m_sSQLCmd and m_PrimaryConnStr. It
' copies LockedBy, RecLocked and LockedAt back onto that same object, so after the call the
' caller's object holds the stored lock state. It then returns RecLocked.
Partial Public Class Aircraft
    'use a primary and secondary database- only modify records in the primary


    Public Function ValidateAircraft(ByVal aircraftToValidate As Aircraft) As Boolean
        ' isValid starts True, and only the TailNum check below can turn it False. The cleaning
        ' steps still run on an invalid record, so the caller's object is changed whatever the
        ' result.
        Dim isValid As Boolean = True
        'Make sure the required strings are correct
        If String.IsNullOrEmpty(aircraftToValidate.TailNum) Then
            ' An empty or Nothing tail number marks the record invalid, but the method does not
            ' return early here.
            isValid = False
        End If
        'Fill in the optional strings with a space
        If String.IsNullOrEmpty(aircraftToValidate.CustName) Then
            ' String.IsNullOrEmpty covers both Nothing and "", so either becomes a single space.
            ' That leaves a real string for the Replace call on this field further down.
            aircraftToValidate.CustName = " "
        End If
        If String.IsNullOrEmpty(aircraftToValidate.CustCompany) Then
            aircraftToValidate.CustCompany = " "
        End If
        'Remove all the apostrophe in the strings
        aircraftToValidate.TailNum = aircraftToValidate.TailNum.Replace("'", "´")
        aircraftToValidate.CreatedBy = aircraftToValidate.CreatedBy.Replace("'", "´")

        ' These customer and contact fields get the same apostrophe replacement. CustName and
        ' CustCompany hold at least " " by this point.
        aircraftToValidate.CustName = aircraftToValidate.CustName.Replace("'", "´")
        aircraftToValidate.CustCompany = aircraftToValidate.CustCompany.Replace("'", "´")
        aircraftToValidate.Addr1 = aircraftToValidate.Addr1.Replace("'", "´")
        aircraftToValidate.Addr2 = aircraftToValidate.Addr2.Replace("'", "´")
        aircraftToValidate.City = aircraftToValidate.City.Replace("'", "´")
        aircraftToValidate.State = aircraftToValidate.State.Replace("'", "´")
        aircraftToValidate.ZIP = aircraftToValidate.ZIP.Replace("'", "´")
        aircraftToValidate.Country = aircraftToValidate.Country.Replace("'", "´")
        aircraftToValidate.Phone = aircraftToValidate.Phone.Replace("'", "´")
        aircraftToValidate.Fax = aircraftToValidate.Fax.Replace("'", "´")
        aircraftToValidate.Email = aircraftToValidate.Email.Replace("'", "´")
        aircraftToValidate.CustNotes = aircraftToValidate.CustNotes.Replace("'", "´")

        ' The tab captions go through the same apostrophe replacement.
        aircraftToValidate.Tab1Text = aircraftToValidate.Tab1Text.Replace("'", "´")
        aircraftToValidate.Tab2Text = aircraftToValidate.Tab2Text.Replace("'", "´")
        aircraftToValidate.Tab3Text = aircraftToValidate.Tab3Text.Replace("'", "´")
        aircraftToValidate.Tab4Text = aircraftToValidate.Tab4Text.Replace("'", "´")
        aircraftToValidate.Tab5Text = aircraftToValidate.Tab5Text.Replace("'", "´")
        aircraftToValidate.Tab6Text = aircraftToValidate.Tab6Text.Replace("'", "´")
        aircraftToValidate.Tab7Text = aircraftToValidate.Tab7Text.Replace("'", "´")
        aircraftToValidate.Tab8Text = aircraftToValidate.Tab8Text.Replace("'", "´")
        aircraftToValidate.Tab9Text = aircraftToValidate.Tab9Text.Replace("'", "´")
        aircraftToValidate.Tab10Text = aircraftToValidate.Tab10Text.Replace("'", "´")

        ' The tab image values get the same replacement as the captions.
        aircraftToValidate.Tab1Image = aircraftToValidate.Tab1Image.Replace("'", "´")
        aircraftToValidate.Tab2Image = aircraftToValidate.Tab2Image.Replace("'", "´")
        aircraftToValidate.Tab3Image = aircraftToValidate.Tab3Image.Replace("'", "´")
        aircraftToValidate.Tab4Image = aircraftToValidate.Tab4Image.Replace("'", "´")
        aircraftToValidate.Tab5Image = aircraftToValidate.Tab5Image.Replace("'", "´")
        aircraftToValidate.Tab6Image = aircraftToValidate.Tab6Image.Replace("'", "´")
        aircraftToValidate.Tab7Image = aircraftToValidate.Tab7Image.Replace("'", "´")
        aircraftToValidate.Tab8Image = aircraftToValidate.Tab8Image.Replace("'", "´")
        aircraftToValidate.Tab9Image = aircraftToValidate.Tab9Image.Replace("'", "´")

        aircraftToValidate.Tab10Text = aircraftToValidate.Tab10Text.Replace("'", "´")
        ' The notes for the airframe, each engine, each propeller and the APU are cleaned the same
        ' way.
        aircraftToValidate.AirframeNotes = aircraftToValidate.AirframeNotes.Replace("'", "´")
        aircraftToValidate.Eng1Notes = aircraftToValidate.Eng1Notes.Replace("'", "´")
        aircraftToValidate.Eng2Notes = aircraftToValidate.Eng2Notes.Replace("'", "´")
        aircraftToValidate.Eng3Notes = aircraftToValidate.Eng3Notes.Replace("'", "´")
        aircraftToValidate.Eng4Notes = aircraftToValidate.Eng4Notes.Replace("'", "´")
        aircraftToValidate.Prop1Notes = aircraftToValidate.Prop1Notes.Replace("'", "´")
        aircraftToValidate.Prop2Notes = aircraftToValidate.Prop2Notes.Replace("'", "´")
        aircraftToValidate.Prop3Notes = aircraftToValidate.Prop3Notes.Replace("'", "´")
        aircraftToValidate.Prop4Notes = aircraftToValidate.Prop4Notes.Replace("'", "´")
        aircraftToValidate.APUNotes = aircraftToValidate.APUNotes.Replace("'", "´")

        ' Serial numbers are cleaned the same way. A serial such as "AB'12" is stored as "AB´12",
        ' so later lookups must use the replaced form.
        aircraftToValidate.AirframeSerialNum = aircraftToValidate.AirframeSerialNum.Replace("'", "´")
        aircraftToValidate.Eng1SerialNum = aircraftToValidate.Eng1SerialNum.Replace("'", "´")
        aircraftToValidate.Eng2SerialNum = aircraftToValidate.Eng2SerialNum.Replace("'", "´")
        aircraftToValidate.Eng3SerialNum = aircraftToValidate.Eng3SerialNum.Replace("'", "´")
        aircraftToValidate.Eng4SerialNum = aircraftToValidate.Eng4SerialNum.Replace("'", "´")
        aircraftToValidate.Prop1SerialNum = aircraftToValidate.Prop1SerialNum.Replace("'", "´")
        aircraftToValidate.Prop2SerialNum = aircraftToValidate.Prop2SerialNum.Replace("'", "´")
        aircraftToValidate.Prop3SerialNum = aircraftToValidate.Prop3SerialNum.Replace("'", "´")
        aircraftToValidate.Prop4SerialNum = aircraftToValidate.Prop4SerialNum.Replace("'", "´")
        aircraftToValidate.APUSerialNum = aircraftToValidate.APUSerialNum.Replace("'", "´")

        ' The location fields for the engines, propellers and APU get the same replacement.
        aircraftToValidate.Eng1Location = aircraftToValidate.Eng1Location.Replace("'", "´")
        aircraftToValidate.Eng2Location = aircraftToValidate.Eng2Location.Replace("'", "´")
        aircraftToValidate.Eng3Location = aircraftToValidate.Eng3Location.Replace("'", "´")
        aircraftToValidate.Eng4Location = aircraftToValidate.Eng4Location.Replace("'", "´")
        aircraftToValidate.Prop1Location = aircraftToValidate.Prop1Location.Replace("'", "´")
        aircraftToValidate.Prop2Location = aircraftToValidate.Prop2Location.Replace("'", "´")
        aircraftToValidate.Prop3Location = aircraftToValidate.Prop3Location.Replace("'", "´")
        aircraftToValidate.Prop4Location = aircraftToValidate.Prop4Location.Replace("'", "´")
        aircraftToValidate.APULocation = aircraftToValidate.APULocation.Replace("'", "´")

        ' The manufacturer fields get the same replacement.
        aircraftToValidate.AirframeMfg = aircraftToValidate.AirframeMfg.Replace("'", "´")
        aircraftToValidate.Eng1Mfg = aircraftToValidate.Eng1Mfg.Replace("'", "´")
        aircraftToValidate.Eng2Mfg = aircraftToValidate.Eng2Mfg.Replace("'", "´")
        aircraftToValidate.Eng3Mfg = aircraftToValidate.Eng3Mfg.Replace("'", "´")
        aircraftToValidate.Eng4Mfg = aircraftToValidate.Eng4Mfg.Replace("'", "´")
        aircraftToValidate.Prop1Mfg = aircraftToValidate.Prop1Mfg.Replace("'", "´")
        aircraftToValidate.Prop2Mfg = aircraftToValidate.Prop2Mfg.Replace("'", "´")
        aircraftToValidate.Prop3Mfg = aircraftToValidate.Prop3Mfg.Replace("'", "´")
        aircraftToValidate.Prop4Mfg = aircraftToValidate.Prop4Mfg.Replace("'", "´")
        aircraftToValidate.APUMfg = aircraftToValidate.APUMfg.Replace("'", "´")

        ' The model fields get the same replacement, continued for the propellers and the APU
        ' below.
        aircraftToValidate.AirframeModel = aircraftToValidate.AirframeModel.Replace("'", "´")
        aircraftToValidate.Eng1Model = aircraftToValidate.Eng1Model.Replace("'", "´")
        aircraftToValidate.Eng2Model = aircraftToValidate.Eng2Model.Replace("'", "´")
        aircraftToValidate.Eng3Model = aircraftToValidate.Eng3Model.Replace("'", "´")
        aircraftToValidate.Eng4Model = aircraftToValidate.Eng4Model.Replace("'", "´")

        aircraftToValidate.Prop1Model = aircraftToValidate.Prop1Model.Replace("'", "´")
        aircraftToValidate.Prop2Model = aircraftToValidate.Prop2Model.Replace("'", "´")
        aircraftToValidate.Prop3Model = aircraftToValidate.Prop3Model.Replace("'", "´")
        aircraftToValidate.Prop4Model = aircraftToValidate.Prop4Model.Replace("'", "´")
        aircraftToValidate.APUModel = aircraftToValidate.APUModel.Replace("'", "´")

        ' The return value reflects only the TailNum check. All the field rewrites above have
        ' already been applied to the caller's object.
        Return isValid
    End Function

    ''' <summary>
    ''' SelectedAircraft is updated with the lock fields read from the database, so callers see its
    ''' LockedBy, RecLocked and LockedAt refreshed.
    ''' </summary>
    Public Function IsAircraftLocked(ByRef SelectedAircraft As Aircraft) As Boolean
        Dim dsDataSet As DataSet
        Dim oCurAircraft As Aircraft
        Dim dbConn As OleDb.OleDbConnection
        Dim da As OleDb.OleDbDataAdapter
        Dim curRow As DataRow
        Dim iRowCount As Integer

        ' The function name is assigned False, which is the result unless the RecLocked read below
        ' sets it.
        IsAircraftLocked = False
        ' m_sSQLCmd is a class field and is overwritten here. The query excludes rows flagged
        ' Deleted and matches on the record's AircraftID.
        m_sSQLCmd = "select * from Aircraft where Deleted=False and ID = " & SelectedAircraft.AircraftID


        oCurAircraft = New Aircraft
        ' The read goes to the primary connection, so the lock state comes from the database that
        ' records are modified in.
        dbConn = New OleDb.OleDbConnection(m_PrimaryConnStr)
        dbConn.Open()

        da = New OleDb.OleDbDataAdapter(m_sSQLCmd, dbConn)

        dsDataSet = New DataSet
        ' The rows are loaded into a table named "Aircraft". The row count and row lookups below
        ' use that same name.
        da.Fill(dsDataSet, "Aircraft")

        ' The connection can be closed before reading rows because Fill has already copied the
        ' results into the DataSet.
        dbConn.Close()
        iRowCount = dsDataSet.Tables("Aircraft").Rows.Count()
        ' No match, such as an unknown ID or a row flagged Deleted, raises an ApplicationException
        ' instead of reporting the record as unlocked.
        If iRowCount = 0 Then
            Throw New ApplicationException("Specified aircraft record not found.")
        End If
        ' Only the first returned row is used.
        curRow = dsDataSet.Tables("Aircraft").Rows(0)

        ' Null-safe reads supply the defaults: "" for LockedBy and -1 for LockedAt, so a record
        ' that was never locked still fills these fields.
        SelectedAircraft.LockedBy = Util.NullSafeString(curRow("LockedBy"), "")
        SelectedAircraft.RecLocked = Util.NullSafeBoolean(curRow("RecLocked"))
        SelectedAircraft.LockedAt = Util.NullSafeInteger(curRow("LockedAt"), -1)

        ' The result mirrors the RecLocked value just copied onto SelectedAircraft, so the return
        ' value and the object always agree.
        IsAircraftLocked = SelectedAircraft.RecLocked

    End Function

End Class
