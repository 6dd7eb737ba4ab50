' Checks and rewrites an aircraft record's text fields in place, and reads its lock state from the
' database. ValidateAircraft reports whether a tail number is present, fills blank customer name
' and company with a space, and swaps straight apostrophes for acute accents in a fixed set of
' text fields. IsAircraftLocked looks up the undeleted Aircraft row with the record's ID and
' copies its LockedBy, RecLocked and LockedAt columns onto the same object. It then returns the
' lock flag. It builds its query in the class field m_sSQLCmd, so that field holds this query
' after the call.
Imports System.Data.OleDb


Partial Public Class Aircraft

    ''' <summary>
    ''' Returns False only when TailNum is Nothing or empty; every other field is rewritten rather
    ''' than rejected. The rewriting runs whatever the result, so the caller's object is changed
    ''' even when the method returns False.
    ''' </summary>
    Public Function ValidateAircraft(ByVal aircraftToValidate As Aircraft) As Boolean

        ' The tail number test below is the only step that can clear this flag.
        Dim valid As Boolean = True
        If String.IsNullOrEmpty(aircraftToValidate.TailNum) Then
            valid = False
        End If

        ' An empty or Nothing name or company becomes a single space. That also means the Replace
        ' calls below see a string for these two fields whatever came in.
        If String.IsNullOrEmpty(aircraftToValidate.CustName) Then
            aircraftToValidate.CustName = " "
        End If

        If String.IsNullOrEmpty(aircraftToValidate.CustCompany) Then
            aircraftToValidate.CustCompany = " "
        End If

        ' From here each listed field is rewritten by calling Replace on its current value. A
        ' property that returns Nothing would throw at its line, so these fields are expected to
        ' hold strings by now, even empty ones. Example: "O'Neil" becomes "O´Neil", so the saved
        ' text no longer contains the single quote that delimits SQL string literals.
        aircraftToValidate.TailNum = aircraftToValidate.TailNum.Replace("'", "´")
        aircraftToValidate.CreatedBy = aircraftToValidate.CreatedBy.Replace("'", "´")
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
        ' The tab image fields get the same apostrophe swap as the text fields, so any name or
        ' path stored there is also changed.
        aircraftToValidate.Tab1Image = aircraftToValidate.Tab1Image.Replace("'", "´")
        aircraftToValidate.Tab2Image = aircraftToValidate.Tab2Image.Replace("'", "´")
        aircraftToValidate.Tab3Image = aircraftToValidate.Tab3Image.Replace("'", "´")
        aircraftToValidate.Tab4Image = aircraftToValidate.Tab4Image.Replace("'", "´")
        aircraftToValidate.Tab5Image = aircraftToValidate.Tab5Image.Replace("'", "´")
        aircraftToValidate.Tab6Image = aircraftToValidate.Tab6Image.Replace("'", "´")
        aircraftToValidate.Tab7Image = aircraftToValidate.Tab7Image.Replace("'", "´")
        aircraftToValidate.Tab8Image = aircraftToValidate.Tab8Image.Replace("'", "´")
        aircraftToValidate.Tab9Image = aircraftToValidate.Tab9Image.Replace("'", "´")
        aircraftToValidate.Tab10Image = aircraftToValidate.Tab10Image.Replace("'", "´")
        ' Notes, serial numbers, locations, makers and models follow for the airframe, four
        ' engines, four propellers and the APU. A new text field added to the class gets no swap
        ' unless a line is added here.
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
        aircraftToValidate.Eng1Location = aircraftToValidate.Eng1Location.Replace("'", "´")
        aircraftToValidate.Eng2Location = aircraftToValidate.Eng2Location.Replace("'", "´")
        aircraftToValidate.Eng3Location = aircraftToValidate.Eng3Location.Replace("'", "´")
        aircraftToValidate.Eng4Location = aircraftToValidate.Eng4Location.Replace("'", "´")
        aircraftToValidate.Prop1Location = aircraftToValidate.Prop1Location.Replace("'", "´")
        aircraftToValidate.Prop2Location = aircraftToValidate.Prop2Location.Replace("'", "´")
        aircraftToValidate.Prop3Location = aircraftToValidate.Prop3Location.Replace("'", "´")
        aircraftToValidate.Prop4Location = aircraftToValidate.Prop4Location.Replace("'", "´")
        aircraftToValidate.APULocation = aircraftToValidate.APULocation.Replace("'", "´")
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

        ' True here means only that TailNum was non-empty on entry.
        Return valid
    End Function

    ''' <summary>
    ''' Refreshes the lock fields of SelectedAircraft from the database and returns its RecLocked
    ''' value. It throws ApplicationException when no undeleted row has that ID.
    ''' </summary>
    Public Function IsAircraftLocked(ByRef SelectedAircraft As Aircraft) As Boolean
        'returns true if locked, False if not 
        Dim bIsLocked As Boolean = False

        ' Rows marked Deleted are skipped, so a deleted aircraft takes the not-found path below.
        ' The ID is added as plain text without quotes; for example, ID 42 gives "... and ID =
        ' 42".
        m_sSQLCmd = "select * from Aircraft where Deleted=False and ID = "
        m_sSQLCmd += CStr(SelectedAircraft.AircraftID)

        Dim newJob As New Aircraft

        ' A new connection is made on each call from m_PrimaryConnStr, so each call reads the
        ' current row.
        Dim dbConn As New OleDbConnection(m_PrimaryConnStr)

        Dim ds As New DataSet
        ' The Finally closes the connection even when Open or Fill throws. The error still reaches
        ' the caller, and the row checks below are then not reached.
        Try
            dbConn.Open()
            Dim da As New OleDbDataAdapter(m_sSQLCmd, dbConn)
            da.Fill(ds, "Aircraft")
        Finally
            dbConn.Close()
        End Try

        'should only 1 record but if more than 1, then get first record
        Dim checkCount As Integer = ds.Tables("Aircraft").Rows.Count
        ' Zero rows means the ID is missing or the record is deleted. Both cases raise the same
        ' exception.
        If checkCount = 0 Then
            Throw New ApplicationException("Specified aircraft record not found.")
        End If

        ' Only the first row is read; any further rows with the same ID are ignored.
        Dim dr As DataRow = ds.Tables("Aircraft").Rows(0)
        ' NULL columns fall back to defaults: LockedBy becomes an empty string, and LockedAt
        ' becomes -1, which keeps it apart from any stored value of 0 or more.
        SelectedAircraft.LockedBy = NullSafeString(dr("LockedBy"), "")
        SelectedAircraft.RecLocked = NullSafeBoolean(dr("RecLocked"))
        SelectedAircraft.LockedAt = NullSafeInteger(dr("LockedAt"), -1)
        ' The result is exactly the value just stored on SelectedAircraft, so the caller can read
        ' the lock state from the return value or from the object.
        bIsLocked = SelectedAircraft.RecLocked

        Return bIsLocked
    End Function
End Class
