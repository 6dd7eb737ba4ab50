' Handles the item dialog's document slots, its OK, Cancel and Clear buttons, input validation,
' and the switching of entry pages by item type and tracking unit. On OK, the flow is: access
' check, ValidateInput, UpdateComponentValues, then AddComponent or UpdateComponent.
' UpdateComponentValues copies the form into ComponentInfo, cleans the text, calls
' SetUpdatedValues, sets TrackBy and the compliance flags, and passes each filled document slot to
' MoveDocument. These methods share state through ComponentInfo, m_DocumentItems, SelectedItemType
' and m_ctlSelectItemRadioBtn. The unit radios call SetItemTypePage, which chooses the visible tab
' page and prefills installed-at values from the aircraft totals.
Imports gCommon
Imports Ordnung
Imports LicenseApps
Imports System.ServiceModel
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic

Partial Public Class CreateItem
    Inherits Form

#Region "Documents"
    ''' <summary>
    ''' Reads the five document description and name pairs for the current ComponentID into
    ''' m_DocumentItems. Returns False when no non-deleted row matches, and True once the row is
    ''' read.
    ''' </summary>
    Public Function LoadComponentDocuments() As Boolean

        Dim bResult As Boolean = False

        ' The ID is concatenated into the SQL text, so ComponentInfo.ComponentID must already hold
        ' the saved component's ID.
        m_sSQLCmd = "select * from Components where ID = " & ComponentInfo.ComponentID & " and Deleted=False"

        Dim Conn As New OleDbConnection(m_WorkConnStr)
        Conn.Open()

StartRetrieveDocs:
        Dim sCriteria As String = m_sSQLCmd
        Dim olDA As New OleDbDataAdapter(m_sSQLCmd, Conn)
        Dim olDS As New DataSet
        ' Fill copies the result into the disconnected DataSet, so the connection can be closed
        ' and disposed straight after it.
        olDA.Fill(olDS, "Components")
        Conn.Close()
        Conn.Dispose()
        Conn = Nothing

        Dim recCount As Integer = olDS.Tables("Components").Rows.Count
        ' With no matching row, m_DocumentItems is left exactly as it was.
        If recCount = 0 Then
            Return False
        End If
        bResult = True

        Dim olDR As DataRow
        ' Only the first row is read; the ID filter should match a single record.
        olDR = olDS.Tables("Components").Rows(0)

        ' Each pair is read from columns DocDescN and DocNameN, N from 1 to 5, with an empty
        ' string as the default for Util.NullSafeString.
        m_DocumentItems.DocDesc1 = Util.NullSafeString(olDR.Item("DocDesc1"), "")
        m_DocumentItems.DocName1 = Util.NullSafeString(olDR.Item("DocName1"), "")

        m_DocumentItems.DocDesc2 = Util.NullSafeString(olDR.Item("DocDesc2"), "")
        m_DocumentItems.DocName2 = Util.NullSafeString(olDR.Item("DocName2"), "")

        m_DocumentItems.DocDesc3 = Util.NullSafeString(olDR.Item("DocDesc3"), "")
        m_DocumentItems.DocName3 = Util.NullSafeString(olDR.Item("DocName3"), "")

        m_DocumentItems.DocDesc4 = Util.NullSafeString(olDR.Item("DocDesc4"), "")
        m_DocumentItems.DocName4 = Util.NullSafeString(olDR.Item("DocName4"), "")

        m_DocumentItems.DocDesc5 = Util.NullSafeString(olDR.Item("DocDesc5"), "")
        m_DocumentItems.DocName5 = Util.NullSafeString(olDR.Item("DocName5"), "")

        olDS.Dispose()
        olDS = Nothing

        Return bResult


    End Function

    ''' <summary>
    ''' Moves a select document from original location to the local 'Documents' folder
    ''' located where the primary ZalvoNia DB is stored.  Then it updates the Components table
    ''' with the new location.
    ''' </summary>
    Public Function MoveDocument(ByVal sDocName As String, ByVal nDocSlot As Integer) As Boolean

        ' Stays True unless folder creation, the copy or the table update fails; each failure
        ' shows its own message box.
        Dim bResult As Boolean = True

        Dim Conn As OleDbConnection
        Dim olCmd As OleDbCommand

        ' Set the proper relative document path
        Dim sDocPath As String = System.IO.Path.GetDirectoryName(m_PrimaryDBPath) & K_DOC_RELATIVE_PATH

        ' Exit if the file is already in the document folder
        Dim fInfo As String = System.IO.Path.GetDirectoryName(sDocName)
        ' This is a substring test on the directory text, so a document anywhere under the
        ' documents folder path counts as already moved.
        If fInfo.Contains(sDocPath) Then
            Return True
        End If

        ' If the documents are stored elsewhere, fix the path
        ' used for copying and saving
        If sDocName.StartsWith(K_DOC_RELATIVE_PATH) Then
            ' A name stored relative to the documents folder is rebuilt on the folder beside the
            ' primary DB, keeping only the file name.
            sDocName = sDocPath & "\" & System.IO.Path.GetFileName(sDocName)
            ' Joining with "\" can double a separator when the relative constant already ends with
            ' one; this collapses it.
            sDocName = sDocName.Replace("\\", "\")
        End If

        ' Create the 'Documents' folder as needed
        If My.Computer.FileSystem.DirectoryExists(sDocPath) = False Then
            Try
                My.Computer.FileSystem.CreateDirectory(sDocPath)
            Catch ex As Exception
                MessageBox.Show("Error creating folder: " & sDocPath & vbCrLf & ex.Message, _
                    "Could not create document storage folder!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try
        End If

        ' The target keeps the source file name, so two sources with the same file name map to one
        ' target.
        Dim sNewDoc As String = sDocPath & "\" & System.IO.Path.GetFileName(sDocName)

        ' Copy the file to the new folder if it is not already there
        If My.Computer.FileSystem.FileExists(sNewDoc) = False Then
            Try
                ' Runs only when the target is missing, and with overwrite False; an existing file
                ' of that name is kept unchanged and just reused.
                System.IO.File.Copy(sDocName, sNewDoc, False)
            Catch ex As Exception
                MessageBox.Show("Error moving document: " & sDocName & vbCrLf & ex.Message, _
                    "Could not move document.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try
        End If

        ' Update the document location in the Components table
        Conn = New OleDbConnection(m_WorkConnStr)
        Conn.Open()
        olCmd = New OleDbCommand

        ' NOTE: The [] brackets must be used since Access 2007
        ' considers DocName# to be a one word, reserved keyword (missing space)
        Dim sSQL As String = "Update [Components] set DocName" & nDocSlot & "=? where ID=" & ComponentInfo.ComponentID

        ' nDocSlot picks the column. For slot 3 the text reads "Update [Components] set DocName3=?
        ' where ID=…", and the single ? takes the value of sDocName as adjusted above.
        Try
            With olCmd
                .Connection = Conn
                .CommandText = sSQL
                .CommandType = CommandType.Text
                ' OleDb binds parameters by position, not by name, so "@DocName" only labels the
                ' value for the lone ? placeholder.
                .Parameters.AddWithValue("@DocName", sDocName)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            bResult = False
            MessageBox.Show("Error updating document location info." & vbCrLf & ex.Message, "Error", _
              MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs on both success and failure, so the connection opened for the update is always
            ' closed here.
            Conn.Close()
        End Try

        Return bResult

    End Function

#End Region

#Region "Click Events"

    ''' <summary>
    ''' Asks before the tracking unit changes, with No as the default button. Returns True only on
    ''' Yes. On Yes it only reminds the user to press Clear, because no values are cleared here.
    ''' </summary>
    Private Function LifeCycleValueChangeAlert() As Boolean

        Dim sMessage As String = "Warning - This will result in the  Life-Cycle" & vbCrLf & _
        "Measurement values being reset to default values." & vbCrLf & vbCrLf & _
        "Are you sure you want to change this setting?"
        Dim bConifrm As DialogResult = MessageBox.Show(sMessage, "Warning", _
                                MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
        If bConifrm = Windows.Forms.DialogResult.Yes Then
            MessageBox.Show("Please press the 'Clear' button to remove any life-cycle numeric values entered.", _
                "Notice", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return True
        Else
            Return False

        End If


    End Function


    Private Sub imgCalculator_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgCalculator.Click

        ' Shown modeless and owned by this form, so the user can keep editing while the calculator
        ' is open.
        Dim frmCalculator As New DateIntervalCalculator
        frmCalculator.Show(Me)

    End Sub

    ''' <summary>
    ''' After confirmation, blanks every life-cycle field on all four entry pages, whatever the
    ''' current item type.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        Dim nResult As Integer = MessageBox.Show(Me, _
            "Clear numeric Life-Cycle measurement values?", "Confirm Clear", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

        ' No is the default button, so pressing Enter leaves the fields untouched.
        If nResult = Windows.Forms.DialogResult.No Then Return

        edAccumUsage.Text = ""

        edCompDate_LOP.Text = ""
        edCompDate_SinceNew.Text = ""
        edCompDate_SinceOH.Text = ""

        edCompGen_InstallTime.Text = ""
        edCompGen_TOPAtInstall.Text = ""
        edCompGen_LOP.Text = ""
        edCompGen_SinceNew.Text = ""
        edCompGen_SinceOH.Text = ""

        edItemDate_IntervalDays.Text = ""

        edItemGen_InstalledCW.Text = ""
        edItemGen_Interval.Text = ""
        edItemGen_NextDue.Text = ""

        dtCompDate_DueDate.Text = ""
        dtCompDate_InstalledDate.Text = ""

        dtCompGen_DueDate.Text = ""
        dtItemGen_DueDate.Text = ""

        dtItemDate_DateCW.Text = ""
        dtItemDate_DueDate.Text = ""

        ' The component overhaul and replacement radios are also disabled here; the date-only
        ' page's compliance radios are not touched.
        radioCompGen_OH.Checked = False
        radioCompGen_Replaced.Checked = False

        radioCompGen_OH.Enabled = False
        radioCompGen_Replaced.Enabled = False


    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' When security is on, only the admin level may save; any other level gets a notice and
        ' the dialog stays open.
        If m_bSecurityEnabled And (m_userAccessLevel <> K_ACCESS_LEVEL.admin) Then
            Beep()
            MessageBox.Show("Functionality unavailable to View-Only users.", "Notice", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        ' Only a missing description fails validation. ValidateInput has already set ItemType and
        ' TrackBy, which UpdateComponentValues and SetUpdatedValues depend on.
        If ValidateInput() = False Then
            Beep()
            Exit Sub
        End If

        ' Must run before Add/Update, because it loads every form value into ComponentInfo.
        UpdateComponentValues()

        ' A new item needs its aircraft, tab and position in the list before AddComponent can
        ' store it.
        If Me.Mode = _Mode.K_MODE_ADD Then
            ComponentInfo.AircraftID = m_nSelectedAircraftID
            ComponentInfo.TabNumber = TabNumber
            ComponentInfo.ItemIndex = ItemIndex

            If ComponentInfo.AddComponent(ComponentInfo, False) = False Then
                MessageBox.Show("Unable to add item [ " & ComponentInfo.Desc & " ]", "Item Not Added", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' A failed save still closes the form, but with Cancel so the caller can tell that
                ' nothing was stored.
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Else
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If

        Else
            If ComponentInfo.UpdateComponent(ComponentInfo.ComponentID, ComponentInfo) = False Then
                MessageBox.Show("Unable to update item [ " & ComponentInfo.Desc & " ]", "Item Not Updated", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Else
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If

        End If

        ' Closes in every path that passed validation, whether the save succeeded or failed.
        Me.Close()

    End Sub

#Region "OK - Update Component Values"

    ''' <summary>
    ''' Copies the dialog's fields into ComponentInfo for saving. It also selects the tab page
    ''' matching the tracking unit and relocates any attached documents.
    ''' </summary>
    Private Sub UpdateComponentValues()

        ' Get the values entered in chrome part of dialog
        ComponentInfo.Desc = edItemDesc.Text
        ComponentInfo.AssyPartNum = edAssyPartNum.Text
        ComponentInfo.SerialNum = edSerialNum.Text
        ComponentInfo.ATA = edATA.Text
        ComponentInfo.IRN = edInsRefNum.Text
        ComponentInfo.Location = edLocation.Text

        ComponentInfo.TaskNotes = edTaskNotes.Text
        ComponentInfo.Notes = edNotes.Text

        ' These replace the EnteredBy and EnteredOn values that ValidateInput set, using the text
        ' of the modified-by and created-on boxes.
        ComponentInfo.EnteredBy = edModifiedBy.Text
        ComponentInfo.EnteredOn = edCreatedOn.Text

        ' Converts the combo text into the item type value that SetUpdatedValues tests.
        ComponentInfo.ItemType = ComponentInfo.ItemTypeIntVal(cbItemType.Text)

        ComponentInfo.IsOnConditionItem = checkOnConditionItem.Checked
        ComponentInfo.IsFlightStatusItem = checkFlightStatusItem.Checked
        ComponentInfo.HighLightItem = checkHilightItem.Checked

        ComponentInfo.AccumUsage = edAccumUsage.Text

        ' Update values based on type of item - AD/SB/Insp, Comp, Publication
        Select Case SelectedItemType
            ' For AD, service info, inspection and publication items this branch only switches the
            ' visible page; their values come from SetUpdatedValues.
            Case Is = _ItemType.AD, _ItemType.ServiceInfo, _ItemType.Inspection, _ItemType.Publication

                If radioHours.Checked Or radioCycles.Checked _
                        Or radioRIN.Checked Or radioLandings.Checked Then
                    ProfileTabControl.SelectedTab = ItemGenPage

                ElseIf radioDateOnly.Checked Then
                    ProfileTabControl.SelectedTab = ItemDateOnlyPage
                End If

            ' Component values come from the general page for hours, cycles, RIN or landings, and
            ' from the date-only page otherwise. With DateOnly, InstalledAtHours holds the
            ' installed date text.
            Case Is = _ItemType.Component

                If radioHours.Checked Or radioCycles.Checked _
                        Or radioRIN.Checked Or radioLandings.Checked Then
                    ComponentInfo.SinceNewHours = edCompGen_SinceNew.Text
                    ComponentInfo.SinceOHHours = edCompGen_SinceOH.Text
                    ComponentInfo.InstalledAtHours = edCompGen_InstallTime.Text
                    ComponentInfo.TOPAtInstall = edCompGen_TOPAtInstall.Text
                    ComponentInfo.LifeOfPart = edCompGen_LOP.Text
                    ComponentInfo.DueDate = dtCompGen_DueDate.Text

                ElseIf radioDateOnly.Checked Then
                    ComponentInfo.SinceNewHours = edCompDate_SinceNew.Text
                    ComponentInfo.SinceOHHours = edCompDate_SinceOH.Text
                    ComponentInfo.DateInstalled = dtCompDate_InstalledDate.Text
                    ComponentInfo.LifeOfPart = edCompDate_LOP.Text
                    ComponentInfo.DueDate = dtCompDate_DueDate.Text

                    ' Overwrite hours value with date due
                    ComponentInfo.InstalledAtHours = dtCompDate_InstalledDate.Text

                End If

        End Select

        ' Clean up text elements
        CleanString(ComponentInfo.Desc)
        ' VB passes a property ByRef by copying it in and writing the result back, so each
        ' property receives the cleaned text.
        CleanString(ComponentInfo.AssyPartNum)
        CleanString(ComponentInfo.ATA)
        CleanString(ComponentInfo.IRN)
        CleanString(ComponentInfo.Location)
        CleanString(ComponentInfo.TaskNotes)
        CleanString(ComponentInfo.Notes)
        CleanString(ComponentInfo.EnteredBy)

        CleanString(ComponentInfo.AccumUsage)

        ' Life of part values
        CleanString(ComponentInfo.SinceNewHours)
        ' Only the life-of-part fields are cleaned. SetUpdatedValues, called next, reassigns them
        ' from the raw text boxes for components.
        CleanString(ComponentInfo.SinceOHHours)
        CleanString(ComponentInfo.TOPAtInstall)
        CleanString(ComponentInfo.LifeOfPart)

        ' Track Usage and dates
        SetUpdatedValues(ComponentInfo)

        ' If no unit radio is checked, TrackBy keeps the value it already had.
        If radioHours.Checked Then
            ComponentInfo.TrackBy = ACComponent._TrackBy.Hours

        ElseIf radioCycles.Checked Then
            ComponentInfo.TrackBy = ACComponent._TrackBy.Cycles

        ElseIf radioRIN.Checked Then
            ComponentInfo.TrackBy = ACComponent._TrackBy.RIN

        ElseIf radioDateOnly.Checked Then
            ComponentInfo.TrackBy = ACComponent._TrackBy.DateOnly

        ElseIf radioLandings.Checked Then
            ComponentInfo.TrackBy = ACComponent._TrackBy.Landings

        End If

        ' Component compliance options
        If radioCompGen_OH.Checked Then
            ' With neither radio checked, both compliance flags keep their previous values.
            ComponentInfo.CompliedViaOH = True
            ComponentInfo.CompliedViaReplacement = False

        ElseIf radioCompGen_Replaced.Checked Then
            ComponentInfo.CompliedViaOH = False
            ComponentInfo.CompliedViaReplacement = True

        End If

        ' Move documents to the local documents folder
        If String.IsNullOrEmpty(m_DocumentItems.DocName1) = False Then MoveDocument(m_DocumentItems.DocName1, 1)
        ' Every filled slot is passed to MoveDocument. Its result is not checked, so a failed move
        ' shows its message and the save continues.
        If String.IsNullOrEmpty(m_DocumentItems.DocName2) = False Then MoveDocument(m_DocumentItems.DocName2, 2)
        If String.IsNullOrEmpty(m_DocumentItems.DocName3) = False Then MoveDocument(m_DocumentItems.DocName3, 3)
        If String.IsNullOrEmpty(m_DocumentItems.DocName4) = False Then MoveDocument(m_DocumentItems.DocName4, 4)
        If String.IsNullOrEmpty(m_DocumentItems.DocName5) = False Then MoveDocument(m_DocumentItems.DocName5, 5)

    End Sub

    ''' <summary>
    ''' Fills the unit-specific fields from the tab page matching compItem.ItemType and
    ''' compItem.TrackBy. Both must be set before the call; other item types are left alone.
    ''' </summary>
    Private Sub SetUpdatedValues(ByRef compItem As ACComponent)

        If compItem.ItemType = _ItemType.Component Then

            ' The first case covers the four counted units and reads the general page; DateOnly
            ' reads the date-only page.
            Select Case compItem.TrackBy

                Case ACComponent._TrackBy.Cycles, ACComponent._TrackBy.RIN, _
                     ACComponent._TrackBy.Hours, ACComponent._TrackBy.Landings

                    compItem.SinceNewHours = edCompGen_SinceNew.Text
                    compItem.SinceOHHours = edCompGen_SinceOH.Text
                    compItem.InstalledAtHours = edCompGen_InstallTime.Text
                    compItem.TOPAtInstall = edCompGen_TOPAtInstall.Text
                    compItem.LifeOfPart = edCompGen_LOP.Text
                    compItem.DueDate = dtCompGen_DueDate.Text

                Case ACComponent._TrackBy.DateOnly
                    compItem.SinceNewHours = edCompDate_SinceNew.Text
                    compItem.SinceOHHours = edCompDate_SinceOH.Text
                    compItem.LifeOfPart = edCompDate_LOP.Text
                    compItem.DueDate = dtCompDate_DueDate.Text

                    ' Purposeful assignment of date value to the Hours field since 
                    ' the date is used to perform the due date calculation
                    compItem.InstalledAtHours = dtCompDate_InstalledDate.Text

            End Select

        ElseIf compItem.ItemType = _ItemType.AD _
                Or compItem.ItemType = _ItemType.ServiceInfo _
                Or compItem.ItemType = _ItemType.Inspection _
                Or compItem.ItemType = _ItemType.Publication Then

            ' For AD, service info, inspection and publication items, the complied-with value and
            ' the interval are stored in InstalledAtHours and LifeOfPart.
            Select Case compItem.TrackBy

                Case ACComponent._TrackBy.Cycles, ACComponent._TrackBy.RIN, _
                     ACComponent._TrackBy.Hours, ACComponent._TrackBy.Landings
                    compItem.InstalledAtHours = edItemGen_InstalledCW.Text
                    compItem.LifeOfPart = edItemGen_Interval.Text

                    Dim nValue As Double = 0
                    ' The next-due value is complied-with plus interval, with 0 used for text that
                    ' cannot be read. For example, 1200 and 100 give 1300, displayed with N1 as
                    ' "1,300.0" in a culture that groups with commas.
                    nValue = Util.NullSafeDouble(compItem.InstalledAtHours, 0) + Util.NullSafeDouble(compItem.LifeOfPart, 0)
                    edItemGen_NextDue.Text = String.Format("{0:N1}", nValue)

                    ' The projected date is taken as displayed; it is not worked out from the
                    ' numbers above.
                    compItem.ProjectedDate = dtItemGen_DueDate.Text

                Case ACComponent._TrackBy.DateOnly
                    compItem.LifeOfPart = edItemDate_IntervalDays.Text
                    ' For date-only items, InstalledAtHours carries the complied-with date and
                    ' LifeOfPart carries the interval in days.
                    compItem.InstalledAtHours = dtItemDate_DateCW.Text
                    compItem.ProjectedDate = dtItemDate_DueDate.Text

            End Select

        End If

    End Sub

#End Region

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        ' On a form shown with ShowDialog, setting DialogResult closes the dialog and returns
        ' Cancel to the caller.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

#End Region

#Region "Validation"

    ' Returns True if validation succeeds.
    Private Function ValidateInput() As Boolean
        ' Beyond the description check, this fills ComponentInfo with provisional values, cleans
        ' them, and sets ItemType and TrackBy before the save.
        Dim bResult As Boolean = True


        ' Check that item description is present
        If String.IsNullOrEmpty(edItemDesc.Text) Then
            bResult = False
            ' An empty message clears the error icon, so a corrected field loses its mark on the
            ' next OK.
            ErrMsg.SetError(edItemDesc, "Item description required")
        Else
            ErrMsg.SetError(edItemDesc, "")
        End If

        ' Assign temporary values to be used for the add
        ComponentInfo.Desc = edItemDesc.Text
        ComponentInfo.AssyPartNum = edAssyPartNum.Text
        ComponentInfo.SerialNum = edSerialNum.Text
        ComponentInfo.ATA = edATA.Text
        ComponentInfo.IRN = edInsRefNum.Text
        ComponentInfo.Location = edLocation.Text
        ComponentInfo.TaskNotes = edTaskNotes.Text
        ComponentInfo.Notes = edNotes.Text
        ' EnteredOn becomes the current time here; UpdateComponentValues later replaces it with
        ' the created-on box text.
        ComponentInfo.EnteredOn = Now
        ' The application user name wins; the Windows account name is used only when that name is
        ' empty.
        If String.IsNullOrEmpty(m_sUserName) = False Then
            ComponentInfo.EnteredBy = m_sUserName
        Else
            ComponentInfo.EnteredBy = My.User.Name
        End If

        ' Clean-up entry values
        CleanString(ComponentInfo.Desc)
        CleanString(ComponentInfo.AssyPartNum)
        CleanString(ComponentInfo.SerialNum)
        CleanString(ComponentInfo.ATA)
        CleanString(ComponentInfo.IRN)
        CleanString(ComponentInfo.Location)
        CleanString(ComponentInfo.TaskNotes)
        CleanString(ComponentInfo.Notes)
        CleanString(ComponentInfo.EnteredBy)

        ' ItemType is set even when validation fails, so ComponentInfo may be changed by an OK
        ' that is rejected.
        ComponentInfo.ItemType = ComponentInfo.ItemTypeIntVal(cbItemType.Text)

        ' The checks run in order Hours, Cycles, RIN, DateOnly, Landings, and the first checked
        ' radio decides TrackBy.
        If radioHours.Checked Then
            ComponentInfo.TrackBy = ACComponent._TrackBy.Hours

        ElseIf radioCycles.Checked Then
            ComponentInfo.TrackBy = ACComponent._TrackBy.Cycles

        ElseIf radioRIN.Checked Then
            ComponentInfo.TrackBy = ACComponent._TrackBy.RIN

        ElseIf radioDateOnly.Checked Then
            ComponentInfo.TrackBy = ACComponent._TrackBy.DateOnly

        ElseIf radioLandings.Checked Then
            ComponentInfo.TrackBy = ACComponent._TrackBy.Landings

        End If

        ' False only when the description is empty; no other field is checked.
        Return bResult

    End Function

#End Region

    ''' <summary>
    ''' Replaces each apostrophe with an acute accent (´), then trims the ends. For example, "
    ''' O'Hare " becomes "O´Hare". Nothing and empty strings are returned unchanged.
    ''' </summary>
    Private Sub CleanString(ByRef sStringToClean As String)
        If String.IsNullOrEmpty(sStringToClean) Then Return

        ' The replacement comes before the trim, so it works on the whole string.
        sStringToClean = sStringToClean.Replace("'", "´")
        sStringToClean = sStringToClean.Trim()

    End Sub

    ''' <summary>
    ''' Shared by the five unit radios. A switch raises this twice, once for the radio losing its
    ''' check and once for the one gaining it, so SetItemTypePage runs twice.
    ''' </summary>
    Private Sub radioUnitTypeSelection_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        radioHours.CheckedChanged, radioCycles.CheckedChanged, _
        radioRIN.CheckedChanged, radioDateOnly.CheckedChanged, radioLandings.CheckedChanged

        Dim radioCurr As RadioButton = CType(sender, RadioButton)
        ' The radio losing its check is remembered, so radio_Click can restore it when the user
        ' declines the change.
        If radioCurr.Checked = False Then
            ' This to void check event bubbling.
            Me.m_ctlSelectItemRadioBtn = radioCurr
        End If

        ' Runs for both check states, so the page always follows whichever radio is checked at
        ' that moment.
        SetItemTypePage()

    End Sub
    ''' <summary>
    ''' On-condition items cannot be tracked by date only, so the DateOnly radio is disabled while
    ''' this box is checked.
    ''' </summary>
    Private Sub checkOnConditionItem_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles checkOnConditionItem.CheckedChanged

        If checkOnConditionItem.Checked Then
            radioDateOnly.Enabled = False

            If radioDateOnly.Checked Then
            End If
        Else
            radioDateOnly.Enabled = True
        End If

    End Sub


    ''' <summary>
    ''' Asks for confirmation after a unit radio is clicked, and restores the previously checked
    ''' radio when the user answers No.
    ''' </summary>
    Private Sub radio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles radioHours.Click, _
        radioCycles.Click, radioRIN.Click, radioDateOnly.Click, radioLandings.Click

        ' Skips the prompt until m_bLoaded is set, so setting the radios while the form loads
        ' raises no warning.
        If m_bLoaded = False Then Exit Sub

        Dim radioCurr As RadioButton = CType(sender, RadioButton)

        ' Re-checking the stored radio raises CheckedChanged again, which runs SetItemTypePage and
        ' brings back the earlier page.
        If LifeCycleValueChangeAlert() = False Then
            ' re-check previously checked radio
            m_ctlSelectItemRadioBtn.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Focus goes back to the combo after the page switch, which can move focus to the tab control.
    ''' </summary>
    Private Sub cbItemType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbItemType.SelectedIndexChanged
        SetItemTypePage()
        cbItemType.Focus()

    End Sub


    ''' <summary>
    ''' Resets the input label, the accumulated-usage lock and all compliance choices, then maps the
    ''' combo text to SelectedItemType. It then shows the matching tab page and prefills the
    ''' installed-at value from the aircraft totals.
    ''' </summary>
    Private Sub SetItemTypePage()
        Me.lblInputType.Text = "AD, SB, Inspect. or Pub. Input"

        Me.edAccumUsage.ReadOnly = True
        Me.btnEditAccumUsage.Enabled = False

        ' Unchecking checkCompDate_Comply raises its handler, which disables the date-page
        ' overhaul and replacement radios.
        Me.checkCompDate_Comply.Checked = False
        Me.radioCompDate_OH.Checked = False
        Me.radioCompDate_Replaced.Checked = False

        Me.radioCompGen_OH.Checked = False
        Me.radioCompGen_Replaced.Checked = False

        ' Set form to appropriate Entry page tab
        Select Case cbItemType.Text
            ' Text matching none of these cases leaves SelectedItemType unchanged, so the page
            ' follows the last recognised type.
            Case Is = "AD"
                Me.SelectedItemType = _ItemType.AD

            Case Is = "Service Info"
                Me.SelectedItemType = _ItemType.ServiceInfo

            Case Is = "Inspection"
                Me.SelectedItemType = _ItemType.Inspection

            Case Is = "Publication"
                Me.SelectedItemType = _ItemType.Publication

            Case Is = "Component"
                Me.SelectedItemType = _ItemType.Component
                Me.lblInputType.Text = "Component Input"

                Me.btnEditAccumUsage.Enabled = True

        End Select

        ' Any installed-at value already typed is overwritten with the current total. For example,
        ' TotalHours 1234.56 becomes "1,234.6" with N1.
        Select Case Me.SelectedItemType
            Case Is = _ItemType.AD, _ItemType.ServiceInfo, _ItemType.Inspection, _ItemType.Publication

                If radioHours.Checked Then
                    Me.ProfileTabControl.SelectedTab = ItemGenPage
                    Me.edItemGen_InstalledCW.Text = String.Format("{0:N1}", Me.TotalHours)

                ElseIf radioCycles.Checked Then
                    Me.ProfileTabControl.SelectedTab = ItemGenPage
                    Me.edItemGen_InstalledCW.Text = String.Format("{0:N1}", Me.TotalCycles)

                ElseIf radioRIN.Checked Then
                    Me.ProfileTabControl.SelectedTab = ItemGenPage
                    Me.edItemGen_InstalledCW.Text = String.Format("{0:N1}", Me.TotalRIN)

                ElseIf radioLandings.Checked Then
                    Me.ProfileTabControl.SelectedTab = ItemGenPage
                    Me.edItemGen_InstalledCW.Text = String.Format("{0:N1}", Me.TotalLandings)

                Else
                    ' DateOnly, or no unit checked at all, shows the date-only item page.
                    Me.ProfileTabControl.SelectedTab = ItemDateOnlyPage
                End If

            Case Is = _ItemType.Component
                If radioHours.Checked Then
                    Me.ProfileTabControl.SelectedTab = ComponentGenPage
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", Me.TotalHours)

                ElseIf radioCycles.Checked Then
                    Me.ProfileTabControl.SelectedTab = ComponentGenPage
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", Me.TotalCycles)

                ElseIf radioRIN.Checked Then
                    Me.ProfileTabControl.SelectedTab = ComponentGenPage
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", Me.TotalRIN)

                ElseIf radioLandings.Checked Then
                    Me.ProfileTabControl.SelectedTab = ComponentGenPage
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", Me.TotalLandings)

                Else
                    ' As on the item side, every case other than the four counted units shows the
                    ' component date-only page.
                    Me.ProfileTabControl.SelectedTab = ComponentDateOnlyPage
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Unlocks the life-of-part box only after a confirmation that defaults to No.
    ''' </summary>
    Private Sub btnCompGen_EditLifeOfPart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCompGen_EditLifeOfPart.Click

        Dim dialogInfo As DialogResult = MessageBox.Show("Caution: Changing the Life of Part will alter the data entered." & _
            vbCrLf & vbCrLf & "Do you wish to continue?", "Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)

        If dialogInfo = Windows.Forms.DialogResult.No Then Exit Sub

        ' Focus moves into the box so the user can start typing at once.
        edCompGen_LOP.ReadOnly = False
        edCompGen_LOP.Focus()

    End Sub

    Private Sub medHour_LifeOfPart_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        edCompGen_LOP.ReadOnly = True
    End Sub

    ''' <summary>
    ''' Unlocks the accumulated-usage box after confirmation; SetItemTypePage enables this button
    ''' only for components.
    ''' </summary>
    Private Sub btnHour_EditAccumUsage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditAccumUsage.Click

        Dim dialogInfo As DialogResult = MessageBox.Show("Caution: Changing the Accumulated Usage will alter the data entered." & _
           vbCrLf & vbCrLf & "Do you wish to continue?", "Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)

        If dialogInfo = Windows.Forms.DialogResult.No Then Exit Sub

        edAccumUsage.ReadOnly = False
        edAccumUsage.Focus()

    End Sub

    ''' <summary>
    ''' Locks the box again on leave, so each further edit needs a new confirmation.
    ''' </summary>
    Private Sub edHour_AccumUsage_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles edAccumUsage.Leave
        edAccumUsage.ReadOnly = True
    End Sub

    ''' <summary>
    ''' The overhaul and replacement radios on the date-only page are usable only while the comply
    ''' box is checked.
    ''' </summary>
    Private Sub checkCompDate_Comply_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles checkCompDate_Comply.CheckedChanged

        radioCompDate_Replaced.Enabled = checkCompDate_Comply.Checked
        radioCompDate_OH.Enabled = checkCompDate_Comply.Checked

    End Sub

    ''' <summary>
    ''' Documents can only be added to a saved component. Each dropped file opens its own
    ''' AddItemDocument dialog.
    ''' </summary>
    Private Sub DocumentsListView_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DocumentsListView.DragDrop

        ' An ID of 0 means the component has not been stored yet, so the drop is refused.
        If Me.ComponentInfo.ComponentID = 0 Then
            e.Effect = DragDropEffects.None
            MsgBox("Please add this component first before attempting to add documents to it.", MsgBoxStyle.Exclamation, "Notice")
            Return
        End If

        ' FileDrop data is an array of the full paths of the dropped files.
        Dim sDropItems() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())

        For Each item As String In sDropItems
            Dim frmAdd As New AddItemDocument
            frmAdd.ComponentID = Me.ComponentInfo.ComponentID
            frmAdd.OriginalDocumentName = item

            ' A row holding the description, with the name as a sub-item, is added only when the
            ' dialog returns OK; cancelled files are skipped.
            If frmAdd.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Dim subItem As ListViewItem = DocumentsListView.Items.Add(frmAdd.DocDesc)
                subItem.SubItems.Add(frmAdd.DocName)
            End If

        Next

        ' Called once after every dropped file has been handled.
        RefreshDocumentsListView()

    End Sub

End Class
