' Lets the user pick a report type, the sections to include, a sort key and order, and a number of
' forecast days, then produces the chosen report. The View click copies those choices into the m_
' fields. It then chooses the heading values through SetReportValues, using the airframe for
' several sections or a single component when only one is checked. Finally it dispatches on the
' report name to one Show method. Each built-in Show method copies the fields and values from the
' ZalvoNia form into a new report form and shows it modally, while the three custom slots pass
' everything as quoted arguments to a separate program. Load fills the report list and the section
' captions, and the combo's change handler enables the controls that the selected report uses, so
' the View click relies on both having run.
Imports System.IO

Public Class ReportBuilder

    ''' <summary>
    ''' Number of days ahead, copied from numForecastDays on each View click. The due-list reports
    ''' add it to today for their end date and pass it on as text; the custom slots pass it as an
    ''' argument.
    ''' </summary>
    Private m_nForecastDays As Integer = 0
    ''' <summary>
    ''' Mask of the checked section boxes, rebuilt from zero on every View click. Zero means nothing
    ''' was chosen, and the click stops before any report is opened.
    ''' </summary>
    Private m_SectionsToPrint As Integer = 0
    ''' <summary>
    ''' Text of the chosen combo entry. The View dispatch compares it, ignoring case, against the
    ''' fixed report names.
    ''' </summary>
    Private m_sReportTypeSelected As String = ""
    ''' <summary>
    ''' Separate-or-together layout. When neither layout radio is checked at View time it keeps its
    ''' earlier value, which starts as together.
    ''' </summary>
    Private m_Sections As Integer = K_SECTIONS_TOGETHER
    ''' <summary>
    ''' Sort key. The first checked sort radio sets it; with none checked it keeps its earlier
    ''' value, which starts as description.
    ''' </summary>
    Private m_SortedBy As Integer = K_SORTBY_DESCRIPTION
    ''' <summary>
    ''' Set on every View click: ascending only when radioSortAscending is checked, descending
    ''' otherwise.
    ''' </summary>
    Private m_SortOrder As Integer = 0
    ''' <summary>
    ''' Created in Load and used again in FormClosed, so nothing may use it before Load has run.
    ''' </summary>
    Private FormSettings As FormSettingStore

    ''' <summary>
    ''' Heading values, written only by SetReportValues during the View click. They hold either the
    ''' airframe's data or one component's, and every built-in report copies them into its AF
    ''' properties.
    ''' </summary>
    Private m_sTailNum As String = ""
    Private m_sMfg As String = ""
    Private m_sModel As String = ""
    Private m_sSerialNum As String = ""
    Private m_sTotalTime As String = ""
    Private m_sTotalCycles As String = ""
    ''' <summary>
    ''' Arrives already passed through String.Format. Each report method strips its leading zeros
    ''' before handing it on.
    ''' </summary>
    Private m_sHourMeter As String = ""
    ''' <summary>
    ''' True when the airframe box is checked or more than one box is checked. When it is false the
    ''' heading describes one component, and the reports show n/a for RIN.
    ''' </summary>
    Private m_bUseAFHeading As Boolean = False

    ''' <summary>
    ''' Written through its backing field by comboReportStyle_SelectedIndexChanged, and read by the
    ''' View dispatch and by that handler.
    ''' </summary>
    Public Property ReportTypeSelected() As String
        Get
            Return m_sReportTypeSelected
        End Get
        Set(ByVal value As String)
            m_sReportTypeSelected = value
        End Set
    End Property

    ''' <summary>
    ''' Gathers every choice on the form into the m_ fields, picks the heading values, then opens
    ''' the matching report. The order matters because each Show method reads the fields rather than
    ''' the controls, so the fields must be filled before the dispatch runs.
    ''' </summary>
    Private Sub btnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnView.Click

        Dim nCount As Int16 = 0
        ' Both are reset on every click, so a box unchecked since the last run leaves neither its
        ' flag nor the airframe heading behind.
        m_SectionsToPrint = 0
        m_bUseAFHeading = False

        Util.TakeTypedNumber(numForecastDays)
        m_nForecastDays = numForecastDays.Value

        ' Each checked box ORs its constant into the mask and adds one to nCount. Only the
        ' airframe box also sets m_bUseAFHeading, and nCount, not the mask, decides below whether
        ' one or several sections were chosen.
        If cbAirframe.Checked = True Then
            m_SectionsToPrint = m_SectionsToPrint Or K_SECTION_AIRFRAME
            nCount += 1
            m_bUseAFHeading = True
        End If
        If cbEng1.Checked = True Then m_SectionsToPrint = m_SectionsToPrint Or K_SECTION_ENG1 : nCount += 1
        If cbEng2.Checked = True Then m_SectionsToPrint = m_SectionsToPrint Or K_SECTION_ENG2 : nCount += 1
        If cbEng3.Checked = True Then m_SectionsToPrint = m_SectionsToPrint Or K_SECTION_ENG3 : nCount += 1
        If cbEng4.Checked = True Then m_SectionsToPrint = m_SectionsToPrint Or K_SECTION_ENG4 : nCount += 1
        If cbProp1.Checked = True Then m_SectionsToPrint = m_SectionsToPrint Or K_SECTION_PROP1 : nCount += 1
        If cbProp2.Checked = True Then m_SectionsToPrint = m_SectionsToPrint Or K_SECTION_PROP2 : nCount += 1
        If cbProp3.Checked = True Then m_SectionsToPrint = m_SectionsToPrint Or K_SECTION_PROP3 : nCount += 1
        If cbProp4.Checked = True Then m_SectionsToPrint = m_SectionsToPrint Or K_SECTION_PROP4 : nCount += 1
        If cbAPU.Checked = True Then m_SectionsToPrint = m_SectionsToPrint Or K_SECTION_APU : nCount += 1

        ' With no box checked the mask is still zero, so the user is warned and the method exits.
        ' The layout, sort and report-type handling below is skipped, and those fields keep their
        ' previous values.
        If m_SectionsToPrint = 0 Then
            MessageBox.Show("Please specify the sections that you want to include and try again.", "Notice", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The heading comes from the airframe when its box is checked or nCount exceeds one. For
        ' example, Eng1 and Prop1 checked gives nCount 2, so the airframe heading is used although
        ' its box is off. Otherwise exactly one non-airframe box is checked, so exactly one of the
        ' If lines below calls SetReportValues. The tail number always comes from edTailNum, and
        ' the other six values come from that component.
        If (m_bUseAFHeading = True) Or (nCount > 1) Then
            ' Using Airframe data (via use of Airframe Checkbox) or more than 1 sub-section is checked/selected
            m_bUseAFHeading = True
            SetReportValues(ZalvoNia.edTailNum.Text, ZalvoNia.cbAirframeMfg.Text, ZalvoNia.cbAirframeModel.Text, ZalvoNia.edAirframeSerialNum.Text,
                            ZalvoNia.edAirframeTotalHours.Text, ZalvoNia.edAirframeTotalCycles.Text, String.Format("{0:N1}", ZalvoNia.edAirframeHourMeter.Text))
        ElseIf (m_bUseAFHeading = False) And (nCount = 1) Then
            ' Only ONE sub-section is checked/selected, so swap out the Airframe data w/ sub-section data
            If cbEng1.Checked = True Then _
                SetReportValues(ZalvoNia.edTailNum.Text, ZalvoNia.cbEng1Mfg.Text, ZalvoNia.cbEng1Model.Text, ZalvoNia.edEng1SerialNum.Text, ZalvoNia.edEng1TotalHours.Text, ZalvoNia.edEng1TotalCycles.Text, String.Format("{0:N1}", ZalvoNia.edEng1HourMeter.Text))
            If cbEng2.Checked = True Then _
                SetReportValues(ZalvoNia.edTailNum.Text, ZalvoNia.cbEng2Mfg.Text, ZalvoNia.cbEng2Model.Text, ZalvoNia.edEng2SerialNum.Text, ZalvoNia.edEng2TotalHours.Text, ZalvoNia.edEng2TotalCycles.Text, String.Format("{0:N1}", ZalvoNia.edEng2HourMeter.Text))
            If cbEng3.Checked = True Then _
                SetReportValues(ZalvoNia.edTailNum.Text, ZalvoNia.cbEng3Mfg.Text, ZalvoNia.cbEng3Model.Text, ZalvoNia.edEng3SerialNum.Text, ZalvoNia.edEng3TotalHours.Text, ZalvoNia.edEng3TotalCycles.Text, String.Format("{0:N1}", ZalvoNia.edEng3HourMeter.Text))
            If cbEng4.Checked = True Then _
                SetReportValues(ZalvoNia.edTailNum.Text, ZalvoNia.cbEng4Mfg.Text, ZalvoNia.cbEng4Model.Text, ZalvoNia.edEng4SerialNum.Text, ZalvoNia.edEng4TotalHours.Text, ZalvoNia.edEng4TotalCycles.Text, String.Format("{0:N1}", ZalvoNia.edEng4HourMeter.Text))
            If cbProp1.Checked = True Then _
                SetReportValues(ZalvoNia.edTailNum.Text, ZalvoNia.cbProp1Mfg.Text, ZalvoNia.cbProp1Model.Text, ZalvoNia.edProp1SerialNum.Text, ZalvoNia.edProp1TotalHours.Text, ZalvoNia.edProp1TotalCycles.Text, String.Format("{0:N1}", ZalvoNia.edProp1HourMeter.Text))
            If cbProp2.Checked = True Then _
                SetReportValues(ZalvoNia.edTailNum.Text, ZalvoNia.cbProp2Mfg.Text, ZalvoNia.cbProp2Model.Text, ZalvoNia.edProp2SerialNum.Text, ZalvoNia.edProp2TotalHours.Text, ZalvoNia.edProp2TotalCycles.Text, String.Format("{0:N1}", ZalvoNia.edProp2HourMeter.Text))
            If cbProp3.Checked = True Then _
                SetReportValues(ZalvoNia.edTailNum.Text, ZalvoNia.cbProp3Mfg.Text, ZalvoNia.cbProp3Model.Text, ZalvoNia.edProp3SerialNum.Text, ZalvoNia.edProp3TotalHours.Text, ZalvoNia.edProp3TotalCycles.Text, String.Format("{0:N1}", ZalvoNia.edProp3HourMeter.Text))
            If cbProp4.Checked = True Then _
                SetReportValues(ZalvoNia.edTailNum.Text, ZalvoNia.cbProp4Mfg.Text, ZalvoNia.cbProp4Model.Text, ZalvoNia.edProp4SerialNum.Text, ZalvoNia.edProp4TotalHours.Text, ZalvoNia.edProp4TotalCycles.Text, String.Format("{0:N1}", ZalvoNia.edProp4HourMeter.Text))
            If cbAPU.Checked = True Then _
                SetReportValues(ZalvoNia.edTailNum.Text, ZalvoNia.cbAPUMfg.Text, ZalvoNia.cbAPUModel.Text, ZalvoNia.edAPUSerialNum.Text, ZalvoNia.edAPUTotalHours.Text, ZalvoNia.edAPUTotalCycles.Text, String.Format("{0:N1}", ZalvoNia.edAPUHourMeter.Text))
        End If

        ' If neither layout radio is checked, m_Sections keeps its last value.
        If radioSectionsSeparately.Checked = True Then
            m_Sections = K_SECTIONS_SEPARATE
        ElseIf radioSectionsTogether.Checked = True Then
            m_Sections = K_SECTIONS_TOGETHER
        End If

        ' Radios are tested in this order and the first checked one wins; with none checked,
        ' m_SortedBy keeps its previous value.
        If radioSortByDesc.Checked = True Then
            m_SortedBy = K_SORTBY_DESCRIPTION
        ElseIf radioSortByType.Checked = True Then
            m_SortedBy = K_SORTBY_TYPE
        ElseIf radioSortByATA.Checked = True Then
            m_SortedBy = K_SORTBY_ATA
        ElseIf radioSortByPartNum.Checked = True Then
            m_SortedBy = K_SORTBY_PARTNUM
        ElseIf radioSortBySerialNum.Checked = True Then
            m_SortedBy = K_SORTBY_SERIALNUM
        ElseIf radioSortByTrackedBy.Checked = True Then
            m_SortedBy = K_SORTBY_TRACKEDBY
        ElseIf radioSortByProjectedDate.Checked = True Then
            m_SortedBy = K_SORTBY_PROJECTEDDATE
        ElseIf radioSortByDaysRemaining.Checked = True Then
            m_SortedBy = K_SORTBY_DAYSREMAINING
        ElseIf radioSortByLocation.Checked = True Then
            m_SortedBy = K_SORTBY_LOCATION
        ElseIf radioSortByComments.Checked = True Then
            m_SortedBy = K_SORTBY_COMMENTS
        ElseIf radioSortByLineNum.Checked = True Then
            m_SortedBy = K_SORTBY_LINENUM
        End If

        If radioSortAscending.Checked = True Then
            m_SortOrder = K_SORT_ORDER_ASCENDING
        Else
            m_SortOrder = K_SORT_ORDER_DESCENDING
        End If

        ' The wait cursor spans the whole dispatch. Built-in reports open with ShowDialog, so the
        ' cursor stays set on this form until the report window closes and the reset at the end
        ' runs.
        Cursor = Cursors.WaitCursor
        ' Names are compared ignoring case. The two due-list styles also branch on layout:
        ' separate goes to the by-section forms and together to the standard ones. None of the
        ' other built-in reports read m_Sections.
        If String.Compare(ReportTypeSelected, "Due List Style Report", True) = 0 Then
            If m_Sections = K_SECTIONS_SEPARATE Then
                ShowDueListBySectionReport()
            Else
                ShowStandardDueList()
            End If
        ElseIf String.Compare(ReportTypeSelected, "Due List Style w/ Sig", True) = 0 Then
            If m_Sections = K_SECTIONS_SEPARATE Then
                ShowDueListBySectionWithSigReport()
            Else
                ShowStandardDueListWithSig()
            End If
        ElseIf String.Compare(ReportTypeSelected, "Summary Listing", True) = 0 Then
            ShowSummaryReport()
        ElseIf String.Compare(ReportTypeSelected, "Status Report", True) = 0 Then
            ShowStatusReport()
        ElseIf String.Compare(ReportTypeSelected, "Detail Report", True) = 0 Then
            ShowDetailReport()
        ElseIf String.Compare(ReportTypeSelected, "Flight Status Report", True) = 0 Then
            ShowFlightStatusReport()
        ElseIf String.Compare(ReportTypeSelected, "On Condition Report", True) = 0 Then
            ShowOnConditionReport()
        ElseIf String.Compare(ReportTypeSelected, "Set Custom Reports...", True) = 0 Then
            'Nothing really, one needs to just leave
        Else
            ' ********** Custom Report Slot1
            If comboReportStyle.SelectedIndex = 9 Then
                ' Custom entries reach this Else because their text begins with a space and so
                ' matches no name above. They are told apart by position: indexes 9, 10 and 11
                ' follow the order in which SetReportStyleItems adds them. Any other unmatched
                ' index opens nothing.
                ShowCustom1Report()
            ElseIf comboReportStyle.SelectedIndex = 10 Then
                ' ********** Custom Report Slot2
                ShowCustom2Report()
            ElseIf comboReportStyle.SelectedIndex = 11 Then
                ' ********** Custom Report Slot3
                ShowCustom3Report()
            End If
        End If
        ' Also reached right after a custom report program has been started, replacing the
        ' AppStarting cursor that those methods set.
        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Fills an RBStandardDueList from the heading fields and View settings, then shows it modally.
    ''' The start date is today, and the end date is today plus the forecast days, so with the
    ''' default 30 it is 30 days after today. Both dates are short date strings in the current
    ''' culture.
    ''' </summary>
    Private Sub ShowStandardDueList()

        Dim newSTDDLReport As New RBStandardDueList
        Dim toDate As DateTime = Nothing
        Dim nCount As Integer
        Dim hMeter As String

        newSTDDLReport.TailNum = m_sTailNum
        newSTDDLReport.AFMfg = m_sMfg
        newSTDDLReport.AFModel = m_sModel
        newSTDDLReport.AFSerialNum = m_sSerialNum
        newSTDDLReport.AFTotalTime = m_sTotalTime
        newSTDDLReport.AFCycles = m_sTotalCycles
        ' RIN is always read from the airframe field. When the heading describes a single
        ' component it is replaced with n/a, so airframe and component data are never mixed.
        newSTDDLReport.AFRIN = String.Format("{0:N1}", ZalvoNia.edAirframeTotalRIN.Text)
        If m_bUseAFHeading = False Then
            newSTDDLReport.AFRIN = "n/a"
        End If
        newSTDDLReport.StartDate = Now.ToShortDateString
        toDate = Now.AddDays(m_nForecastDays)
        newSTDDLReport.EndDate = toDate.ToShortDateString

        ' ****** For the Hour Meter... strip off leading zero character(s)
        hMeter = m_sHourMeter

        ' Leading-zero strip. The loop stops at the first non-zero character, and nCount holds its
        ' index. For example, 00123.4 stops at index 2 and gives 123.4. If every character is zero
        ' the loop runs to the end and nCount ends at Length, so 000 becomes an empty string; an
        ' empty input skips the loop and stays empty.
        For nCount = 0 To hMeter.Length - 1
            If hMeter.Chars(nCount) = "0" Then
                ' Do nothing
            Else
                Exit For
            End If
        Next
        hMeter = hMeter.Substring(nCount)
        '**************************************************************

        newSTDDLReport.AFHourMeter = hMeter

        ' ForecastDays goes over as text while the sort and section values stay numeric. Sections
        ' carries the layout choice and SectionsToPrint the checkbox mask.
        newSTDDLReport.ForecastDays = m_nForecastDays.ToString
        newSTDDLReport.SortedBy = m_SortedBy
        newSTDDLReport.SortOrder = m_SortOrder
        newSTDDLReport.Sections = m_Sections
        newSTDDLReport.SectionsToPrint = m_SectionsToPrint

        newSTDDLReport.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' Same steps as ShowStandardDueList, filling the signature variant instead. A change to the
    ''' heading, date or zero-strip steps in one has to be repeated in the other to keep the two
    ''' reports alike.
    ''' </summary>
    Private Sub ShowStandardDueListWithSig()

        Dim newSTDDLReport As New RBStandardDueListSig
        Dim toDate As DateTime = Nothing
        Dim nCount As Integer
        Dim hMeter As String

        newSTDDLReport.TailNum = m_sTailNum
        newSTDDLReport.AFMfg = m_sMfg
        newSTDDLReport.AFModel = m_sModel
        newSTDDLReport.AFSerialNum = m_sSerialNum
        newSTDDLReport.AFTotalTime = m_sTotalTime
        newSTDDLReport.AFCycles = m_sTotalCycles
        newSTDDLReport.AFRIN = String.Format("{0:N1}", ZalvoNia.edAirframeTotalRIN.Text)
        If m_bUseAFHeading = False Then
            newSTDDLReport.AFRIN = "n/a"
        End If
        newSTDDLReport.StartDate = Now.ToShortDateString
        toDate = Now.AddDays(m_nForecastDays)
        newSTDDLReport.EndDate = toDate.ToShortDateString

        ' ****** For the Hour Meter... strip off leading zero character(s)
        hMeter = m_sHourMeter

        For nCount = 0 To hMeter.Length - 1
            If hMeter.Chars(nCount) = "0" Then
                ' Do nothing
            Else
                Exit For
            End If
        Next
        hMeter = hMeter.Substring(nCount)
        '**************************************************************

        newSTDDLReport.AFHourMeter = hMeter

        newSTDDLReport.ForecastDays = m_nForecastDays.ToString
        newSTDDLReport.SortedBy = m_SortedBy
        newSTDDLReport.SortOrder = m_SortOrder
        newSTDDLReport.Sections = m_Sections
        newSTDDLReport.SectionsToPrint = m_SectionsToPrint

        newSTDDLReport.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' Used for the due-list style when sections are printed separately. Besides the heading, it
    ''' hands over every component's make, model, serial, hour meter, hours and cycles straight from
    ''' the ZalvoNia form, whether or not that component's box is checked. The checkbox mask goes
    ''' over in SectionsToPrint alongside them.
    ''' </summary>
    Private Sub ShowDueListBySectionReport()

        Dim newDLBySectionReport As New RBDueListBySection
        Dim toDate As DateTime = Nothing
        Dim nCount As Integer
        Dim hMeter As String

        newDLBySectionReport.TailNum = m_sTailNum
        newDLBySectionReport.AFMfg = m_sMfg
        newDLBySectionReport.AFModel = m_sModel
        newDLBySectionReport.AFSerialNum = m_sSerialNum
        newDLBySectionReport.AFTotalTime = m_sTotalTime
        newDLBySectionReport.AFCycles = m_sTotalCycles
        newDLBySectionReport.AFRIN = String.Format("{0:N1}", ZalvoNia.edAirframeTotalRIN.Text)
        If m_bUseAFHeading = False Then
            newDLBySectionReport.AFRIN = "n/a"
        End If
        newDLBySectionReport.StartDate = Now.ToShortDateString
        toDate = Now.AddDays(m_nForecastDays)
        newDLBySectionReport.EndDate = toDate.ToShortDateString

        ' ****** For the Hour Meter... strip off leading zero character(s)
        hMeter = m_sHourMeter

        For nCount = 0 To hMeter.Length - 1
            If hMeter.Chars(nCount) = "0" Then
                ' Do nothing
            Else
                Exit For
            End If
        Next
        hMeter = hMeter.Substring(nCount)
        '**************************************************************

        newDLBySectionReport.AFHourMeter = hMeter

        ' Landings come straight from the airframe field and, unlike RIN, are not replaced with
        ' n/a when the heading describes a single component.
        newDLBySectionReport.AFLandings = ZalvoNia.edAirframeTotalLandings.Text
        newDLBySectionReport.ForecastDays = m_nForecastDays.ToString
        newDLBySectionReport.SortedBy = m_SortedBy
        newDLBySectionReport.SortOrder = m_SortOrder
        newDLBySectionReport.Sections = m_Sections
        newDLBySectionReport.SectionsToPrint = m_SectionsToPrint

        ' Component hour meters are passed as typed, without the leading-zero strip applied to the
        ' heading's hour meter.
        newDLBySectionReport.Eng1Mfg = ZalvoNia.cbEng1Mfg.Text
        newDLBySectionReport.Eng1Model = ZalvoNia.cbEng1Model.Text
        newDLBySectionReport.Eng1SerialNum = ZalvoNia.edEng1SerialNum.Text
        newDLBySectionReport.Eng1HourMeter = ZalvoNia.edEng1HourMeter.Text
        newDLBySectionReport.Eng1TotalHours = ZalvoNia.edEng1TotalHours.Text
        newDLBySectionReport.Eng1TotalCycles = ZalvoNia.edEng1TotalCycles.Text

        newDLBySectionReport.Eng2Mfg = ZalvoNia.cbEng2Mfg.Text
        newDLBySectionReport.Eng2Model = ZalvoNia.cbEng2Model.Text
        newDLBySectionReport.Eng2SerialNum = ZalvoNia.edEng2SerialNum.Text
        newDLBySectionReport.Eng2HourMeter = ZalvoNia.edEng2HourMeter.Text
        newDLBySectionReport.Eng2TotalHours = ZalvoNia.edEng2TotalHours.Text
        newDLBySectionReport.Eng2TotalCycles = ZalvoNia.edEng2TotalCycles.Text

        newDLBySectionReport.Eng3Mfg = ZalvoNia.cbEng3Mfg.Text
        newDLBySectionReport.Eng3Model = ZalvoNia.cbEng3Model.Text
        newDLBySectionReport.Eng3SerialNum = ZalvoNia.edEng3SerialNum.Text
        newDLBySectionReport.Eng3HourMeter = ZalvoNia.edEng3HourMeter.Text
        newDLBySectionReport.Eng3TotalHours = ZalvoNia.edEng3TotalHours.Text
        newDLBySectionReport.Eng3TotalCycles = ZalvoNia.edEng3TotalCycles.Text

        newDLBySectionReport.Eng4Mfg = ZalvoNia.cbEng4Mfg.Text
        newDLBySectionReport.Eng4Model = ZalvoNia.cbEng4Model.Text
        newDLBySectionReport.Eng4SerialNum = ZalvoNia.edEng4SerialNum.Text
        newDLBySectionReport.Eng4HourMeter = ZalvoNia.edEng4HourMeter.Text
        newDLBySectionReport.Eng4TotalHours = ZalvoNia.edEng4TotalHours.Text
        newDLBySectionReport.Eng4TotalCycles = ZalvoNia.edEng4TotalCycles.Text

        newDLBySectionReport.Prop1Mfg = ZalvoNia.cbProp1Mfg.Text
        newDLBySectionReport.Prop1Model = ZalvoNia.cbProp1Model.Text
        newDLBySectionReport.Prop1SerialNum = ZalvoNia.edProp1SerialNum.Text
        newDLBySectionReport.Prop1HourMeter = ZalvoNia.edProp1HourMeter.Text
        newDLBySectionReport.Prop1TotalHours = ZalvoNia.edProp1TotalHours.Text
        newDLBySectionReport.Prop1TotalCycles = ZalvoNia.edProp1TotalCycles.Text

        newDLBySectionReport.Prop2Mfg = ZalvoNia.cbProp2Mfg.Text
        newDLBySectionReport.Prop2Model = ZalvoNia.cbProp2Model.Text
        newDLBySectionReport.Prop2SerialNum = ZalvoNia.edProp2SerialNum.Text
        newDLBySectionReport.Prop2HourMeter = ZalvoNia.edProp2HourMeter.Text
        newDLBySectionReport.Prop2TotalHours = ZalvoNia.edProp2TotalHours.Text
        newDLBySectionReport.Prop2TotalCycles = ZalvoNia.edProp2TotalCycles.Text

        newDLBySectionReport.Prop3Mfg = ZalvoNia.cbProp3Mfg.Text
        newDLBySectionReport.Prop3Model = ZalvoNia.cbProp3Model.Text
        newDLBySectionReport.Prop3SerialNum = ZalvoNia.edProp3SerialNum.Text
        newDLBySectionReport.Prop3HourMeter = ZalvoNia.edProp3HourMeter.Text
        newDLBySectionReport.Prop3TotalHours = ZalvoNia.edProp3TotalHours.Text
        newDLBySectionReport.Prop3TotalCycles = ZalvoNia.edProp3TotalCycles.Text

        newDLBySectionReport.Prop4Mfg = ZalvoNia.cbProp4Mfg.Text
        newDLBySectionReport.Prop4Model = ZalvoNia.cbProp4Model.Text
        newDLBySectionReport.Prop4SerialNum = ZalvoNia.edProp4SerialNum.Text
        newDLBySectionReport.Prop4HourMeter = ZalvoNia.edProp4HourMeter.Text
        newDLBySectionReport.Prop4TotalHours = ZalvoNia.edProp4TotalHours.Text
        newDLBySectionReport.Prop4TotalCycles = ZalvoNia.edProp4TotalCycles.Text

        newDLBySectionReport.APUMfg = ZalvoNia.cbAPUMfg.Text
        newDLBySectionReport.APUModel = ZalvoNia.cbAPUModel.Text
        newDLBySectionReport.APUSerialNum = ZalvoNia.edAPUSerialNum.Text
        newDLBySectionReport.APUHourMeter = ZalvoNia.edAPUHourMeter.Text
        newDLBySectionReport.APUTotalHours = ZalvoNia.edAPUTotalHours.Text
        newDLBySectionReport.APUTotalCycles = ZalvoNia.edAPUTotalCycles.Text

        newDLBySectionReport.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' Signature variant of the by-section due list. It mirrors ShowDueListBySectionReport field
    ''' for field, including the raw component values and the airframe landings, so the two need
    ''' changing together.
    ''' </summary>
    Private Sub ShowDueListBySectionWithSigReport()

        Dim newDLBySectionSigReport As New RBDueListBySectionSig
        Dim toDate As DateTime = Nothing
        Dim nCount As Integer
        Dim hMeter As String

        newDLBySectionSigReport.TailNum = m_sTailNum
        newDLBySectionSigReport.AFMfg = m_sMfg
        newDLBySectionSigReport.AFModel = m_sModel
        newDLBySectionSigReport.AFSerialNum = m_sSerialNum
        newDLBySectionSigReport.AFTotalTime = m_sTotalTime
        newDLBySectionSigReport.AFCycles = m_sTotalCycles
        newDLBySectionSigReport.AFRIN = String.Format("{0:N1}", ZalvoNia.edAirframeTotalRIN.Text)
        If m_bUseAFHeading = False Then
            newDLBySectionSigReport.AFRIN = "n/a"
        End If
        newDLBySectionSigReport.StartDate = Now.ToShortDateString
        toDate = Now.AddDays(m_nForecastDays)
        newDLBySectionSigReport.EndDate = toDate.ToShortDateString

        ' ****** For the Hour Meter... strip off leading zero character(s)
        hMeter = m_sHourMeter

        For nCount = 0 To hMeter.Length - 1
            If hMeter.Chars(nCount) = "0" Then
                ' Do nothing
            Else
                Exit For
            End If
        Next
        hMeter = hMeter.Substring(nCount)
        '**************************************************************

        newDLBySectionSigReport.AFHourMeter = hMeter

        newDLBySectionSigReport.AFLandings = ZalvoNia.edAirframeTotalLandings.Text
        newDLBySectionSigReport.ForecastDays = m_nForecastDays.ToString
        newDLBySectionSigReport.SortedBy = m_SortedBy
        newDLBySectionSigReport.SortOrder = m_SortOrder
        newDLBySectionSigReport.Sections = m_Sections
        newDLBySectionSigReport.SectionsToPrint = m_SectionsToPrint

        newDLBySectionSigReport.Eng1Mfg = ZalvoNia.cbEng1Mfg.Text
        newDLBySectionSigReport.Eng1Model = ZalvoNia.cbEng1Model.Text
        newDLBySectionSigReport.Eng1SerialNum = ZalvoNia.edEng1SerialNum.Text
        newDLBySectionSigReport.Eng1HourMeter = ZalvoNia.edEng1HourMeter.Text
        newDLBySectionSigReport.Eng1TotalHours = ZalvoNia.edEng1TotalHours.Text
        newDLBySectionSigReport.Eng1TotalCycles = ZalvoNia.edEng1TotalCycles.Text

        newDLBySectionSigReport.Eng2Mfg = ZalvoNia.cbEng2Mfg.Text
        newDLBySectionSigReport.Eng2Model = ZalvoNia.cbEng2Model.Text
        newDLBySectionSigReport.Eng2SerialNum = ZalvoNia.edEng2SerialNum.Text
        newDLBySectionSigReport.Eng2HourMeter = ZalvoNia.edEng2HourMeter.Text
        newDLBySectionSigReport.Eng2TotalHours = ZalvoNia.edEng2TotalHours.Text
        newDLBySectionSigReport.Eng2TotalCycles = ZalvoNia.edEng2TotalCycles.Text

        newDLBySectionSigReport.Eng3Mfg = ZalvoNia.cbEng3Mfg.Text
        newDLBySectionSigReport.Eng3Model = ZalvoNia.cbEng3Model.Text
        newDLBySectionSigReport.Eng3SerialNum = ZalvoNia.edEng3SerialNum.Text
        newDLBySectionSigReport.Eng3HourMeter = ZalvoNia.edEng3HourMeter.Text
        newDLBySectionSigReport.Eng3TotalHours = ZalvoNia.edEng3TotalHours.Text
        newDLBySectionSigReport.Eng3TotalCycles = ZalvoNia.edEng3TotalCycles.Text

        newDLBySectionSigReport.Eng4Mfg = ZalvoNia.cbEng4Mfg.Text
        newDLBySectionSigReport.Eng4Model = ZalvoNia.cbEng4Model.Text
        newDLBySectionSigReport.Eng4SerialNum = ZalvoNia.edEng4SerialNum.Text
        newDLBySectionSigReport.Eng4HourMeter = ZalvoNia.edEng4HourMeter.Text
        newDLBySectionSigReport.Eng4TotalHours = ZalvoNia.edEng4TotalHours.Text
        newDLBySectionSigReport.Eng4TotalCycles = ZalvoNia.edEng4TotalCycles.Text

        newDLBySectionSigReport.Prop1Mfg = ZalvoNia.cbProp1Mfg.Text
        newDLBySectionSigReport.Prop1Model = ZalvoNia.cbProp1Model.Text
        newDLBySectionSigReport.Prop1SerialNum = ZalvoNia.edProp1SerialNum.Text
        newDLBySectionSigReport.Prop1HourMeter = ZalvoNia.edProp1HourMeter.Text
        newDLBySectionSigReport.Prop1TotalHours = ZalvoNia.edProp1TotalHours.Text
        newDLBySectionSigReport.Prop1TotalCycles = ZalvoNia.edProp1TotalCycles.Text

        newDLBySectionSigReport.Prop2Mfg = ZalvoNia.cbProp2Mfg.Text
        newDLBySectionSigReport.Prop2Model = ZalvoNia.cbProp2Model.Text
        newDLBySectionSigReport.Prop2SerialNum = ZalvoNia.edProp2SerialNum.Text
        newDLBySectionSigReport.Prop2HourMeter = ZalvoNia.edProp2HourMeter.Text
        newDLBySectionSigReport.Prop2TotalHours = ZalvoNia.edProp2TotalHours.Text
        newDLBySectionSigReport.Prop2TotalCycles = ZalvoNia.edProp2TotalCycles.Text

        newDLBySectionSigReport.Prop3Mfg = ZalvoNia.cbProp3Mfg.Text
        newDLBySectionSigReport.Prop3Model = ZalvoNia.cbProp3Model.Text
        newDLBySectionSigReport.Prop3SerialNum = ZalvoNia.edProp3SerialNum.Text
        newDLBySectionSigReport.Prop3HourMeter = ZalvoNia.edProp3HourMeter.Text
        newDLBySectionSigReport.Prop3TotalHours = ZalvoNia.edProp3TotalHours.Text
        newDLBySectionSigReport.Prop3TotalCycles = ZalvoNia.edProp3TotalCycles.Text

        newDLBySectionSigReport.Prop4Mfg = ZalvoNia.cbProp4Mfg.Text
        newDLBySectionSigReport.Prop4Model = ZalvoNia.cbProp4Model.Text
        newDLBySectionSigReport.Prop4SerialNum = ZalvoNia.edProp4SerialNum.Text
        newDLBySectionSigReport.Prop4HourMeter = ZalvoNia.edProp4HourMeter.Text
        newDLBySectionSigReport.Prop4TotalHours = ZalvoNia.edProp4TotalHours.Text
        newDLBySectionSigReport.Prop4TotalCycles = ZalvoNia.edProp4TotalCycles.Text

        newDLBySectionSigReport.APUMfg = ZalvoNia.cbAPUMfg.Text
        newDLBySectionSigReport.APUModel = ZalvoNia.cbAPUModel.Text
        newDLBySectionSigReport.APUSerialNum = ZalvoNia.edAPUSerialNum.Text
        newDLBySectionSigReport.APUHourMeter = ZalvoNia.edAPUHourMeter.Text
        newDLBySectionSigReport.APUTotalHours = ZalvoNia.edAPUTotalHours.Text
        newDLBySectionSigReport.APUTotalCycles = ZalvoNia.edAPUTotalCycles.Text

        newDLBySectionSigReport.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' Builds the summary listing. Unlike the due lists it sets no dates or forecast days, and its
    ''' sort-key property is named SortBy rather than SortedBy.
    ''' </summary>
    Private Sub ShowSummaryReport()

        Dim newAcftReport As New RBSummaryReport
        Dim acft As Aircraft
        Dim nCount As Integer
        Dim hMeter As String

        ' ***** The aircraft is looked up again here so that all of its
        ' ***** property values are populated for the report.
        acft = New Aircraft
        acft.TailNum = ZalvoNia.edTailNum.Text
        acft.FindAircraftInWorkDB(acft.TailNum, acft)

        newAcftReport.TailNum = m_sTailNum
        newAcftReport.AFMfg = m_sMfg
        newAcftReport.AFModel = m_sModel
        newAcftReport.AFSerialNum = m_sSerialNum
        newAcftReport.AFTotalTime = m_sTotalTime
        newAcftReport.AFCycles = m_sTotalCycles
        newAcftReport.AFRIN = String.Format("{0:N1}", ZalvoNia.edAirframeTotalRIN.Text)
        If m_bUseAFHeading = False Then
            newAcftReport.AFRIN = "n/a"
        End If

        ' ****** For the Hour Meter... strip off leading zero character(s)
        hMeter = m_sHourMeter

        For nCount = 0 To hMeter.Length - 1
            If hMeter.Chars(nCount) = "0" Then
                ' Do nothing
            Else
                Exit For
            End If
        Next
        hMeter = hMeter.Substring(nCount)
        '**************************************************************

        newAcftReport.AFHourMeter = hMeter

        ' Only the checkbox mask is sent; the separate-or-together layout plays no part in this
        ' report.
        newAcftReport.SectionsToPrint = m_SectionsToPrint
        newAcftReport.SortBy = m_SortedBy
        newAcftReport.SortOrder = m_SortOrder

        newAcftReport.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' The status report gets the heading, the zero-stripped hour meter and the sort settings, but
    ''' no dates or forecast days.
    ''' </summary>
    Private Sub ShowStatusReport()

        Dim newStatusReport As New RBStatusReport
        Dim nCount As Integer
        Dim hMeter As String

        newStatusReport.TailNum = m_sTailNum
        newStatusReport.AFMfg = m_sMfg
        newStatusReport.AFModel = m_sModel
        newStatusReport.AFSerialNum = m_sSerialNum
        newStatusReport.AFTotalTime = m_sTotalTime
        newStatusReport.AFCycles = m_sTotalCycles
        newStatusReport.AFRIN = String.Format("{0:N1}", ZalvoNia.edAirframeTotalRIN.Text)
        If m_bUseAFHeading = False Then
            newStatusReport.AFRIN = "n/a"
        End If
        ' Here the property named Sections receives the checkbox mask, not the
        ' separate-or-together layout that the due-list forms receive under that name.
        newStatusReport.Sections = m_SectionsToPrint

        ' ****** For the Hour Meter... strip off leading zero character(s)
        hMeter = m_sHourMeter

        For nCount = 0 To hMeter.Length - 1
            If hMeter.Chars(nCount) = "0" Then
                ' Do nothing
            Else
                Exit For
            End If
        Next
        hMeter = hMeter.Substring(nCount)
        '**************************************************************

        newStatusReport.AFHourMeter = hMeter

        newStatusReport.SortedBy = m_SortedBy
        newStatusReport.SortOrder = m_SortOrder

        newStatusReport.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' The detail report gets the same heading and sort values as the status report, plus the
    ''' airframe landings.
    ''' </summary>
    Private Sub ShowDetailReport()

        Dim newDetailReport As New RBDetailReport
        Dim nCount As Integer
        Dim hMeter As String

        newDetailReport.TailNum = m_sTailNum
        newDetailReport.AFMfg = m_sMfg
        newDetailReport.AFModel = m_sModel
        newDetailReport.AFSerialNum = m_sSerialNum
        newDetailReport.AFTotalTime = m_sTotalTime
        newDetailReport.AFCycles = m_sTotalCycles
        newDetailReport.AFRIN = String.Format("{0:N1}", ZalvoNia.edAirframeTotalRIN.Text)
        ' Landings are set before the single-component check and are left as they are there; only
        ' RIN becomes n/a.
        newDetailReport.AFLandings = String.Format("{0:N0}", ZalvoNia.edAirframeTotalLandings.Text)
        If m_bUseAFHeading = False Then
            newDetailReport.AFRIN = "n/a"
        End If

        ' As in the status report, Sections here means the checkbox mask.
        newDetailReport.Sections = m_SectionsToPrint

        ' ****** For the Hour Meter... strip off leading zero character(s)
        hMeter = m_sHourMeter

        For nCount = 0 To hMeter.Length - 1
            If hMeter.Chars(nCount) = "0" Then
                ' Do nothing
            Else
                Exit For
            End If
        Next
        hMeter = hMeter.Substring(nCount)
        '**************************************************************

        newDetailReport.AFHourMeter = hMeter

        newDetailReport.SortedBy = m_SortedBy
        newDetailReport.SortOrder = m_SortOrder

        newDetailReport.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' The only writer of the seven heading fields. btnView_Click calls it once per click, before
    ''' any report method reads them, and the values are stored exactly as given, with no trimming
    ''' or checks.
    ''' </summary>
    Private Sub SetReportValues(ByVal sTail As String, ByVal sMfg As String, ByVal sModel As String, ByVal sSerial As String, ByVal sTime As String, ByVal sCycles As String, ByVal sHourMeter As String)

        m_sTailNum = sTail
        m_sMfg = sMfg
        m_sModel = sModel
        m_sSerialNum = sSerial
        m_sTotalTime = sTime
        m_sTotalCycles = sCycles
        m_sHourMeter = sHourMeter

    End Sub

    ''' <summary>
    ''' The flight status report gets the heading, the sort settings and the checkbox mask, plus
    ''' three weight values taken from the selected aircraft.
    ''' </summary>
    Private Sub ShowFlightStatusReport()

        Dim newFlightStatusReport As New RBFlightStatusReport
        Dim nCount As Integer
        Dim hMeter As String

        newFlightStatusReport.TailNum = m_sTailNum
        newFlightStatusReport.AFMfg = m_sMfg
        newFlightStatusReport.AFModel = m_sModel
        newFlightStatusReport.AFSerialNum = m_sSerialNum
        newFlightStatusReport.AFTotalTime = m_sTotalTime
        newFlightStatusReport.AFCycles = m_sTotalCycles
        newFlightStatusReport.AFRIN = String.Format("{0:N1}", ZalvoNia.edAirframeTotalRIN.Text)
        If m_bUseAFHeading = False Then
            newFlightStatusReport.AFRIN = "n/a"
        End If
        ' These come from the ZalvoNia form's selected aircraft object, not from the heading, so
        ' they are the same whichever sections are checked.
        newFlightStatusReport.EmptyWeight = ZalvoNia.m_SelectedAircraft.EmptyWeight
        newFlightStatusReport.EmptyWeightCG = ZalvoNia.m_SelectedAircraft.EmptyWeightCG
        newFlightStatusReport.UsefulLoad = ZalvoNia.m_SelectedAircraft.UsefulLoad
        newFlightStatusReport.Sections = m_SectionsToPrint

        ' ****** For the Hour Meter... strip off leading zero character(s)
        hMeter = m_sHourMeter

        For nCount = 0 To hMeter.Length - 1
            If hMeter.Chars(nCount) = "0" Then
                ' Do nothing
            Else
                Exit For
            End If
        Next
        hMeter = hMeter.Substring(nCount)
        '**************************************************************

        newFlightStatusReport.AFHourMeter = hMeter

        newFlightStatusReport.SortedBy = m_SortedBy
        newFlightStatusReport.SortOrder = m_SortOrder

        newFlightStatusReport.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' The on-condition report gets the same values as the status report: heading, checkbox mask
    ''' and sort settings, with no weights, landings or dates.
    ''' </summary>
    Private Sub ShowOnConditionReport()

        Dim newOnConditionReport As New RBOnConditionReport
        Dim nCount As Integer
        Dim hMeter As String

        newOnConditionReport.TailNum = m_sTailNum
        newOnConditionReport.AFMfg = m_sMfg
        newOnConditionReport.AFModel = m_sModel
        newOnConditionReport.AFSerialNum = m_sSerialNum
        newOnConditionReport.AFTotalTime = m_sTotalTime
        newOnConditionReport.AFCycles = m_sTotalCycles
        newOnConditionReport.AFRIN = String.Format("{0:N1}", ZalvoNia.edAirframeTotalRIN.Text)
        If m_bUseAFHeading = False Then
            newOnConditionReport.AFRIN = "n/a"
        End If
        newOnConditionReport.Sections = m_SectionsToPrint

        ' ****** For the Hour Meter... strip off leading zero character(s)
        hMeter = m_sHourMeter

        For nCount = 0 To hMeter.Length - 1
            If hMeter.Chars(nCount) = "0" Then
                ' Do nothing
            Else
                Exit For
            End If
        Next
        hMeter = hMeter.Substring(nCount)
        '**************************************************************

        newOnConditionReport.AFHourMeter = hMeter

        newOnConditionReport.SortedBy = m_SortedBy
        newOnConditionReport.SortOrder = m_SortOrder

        newOnConditionReport.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' Saves the form's settings through the store created in Load.
    ''' </summary>
    Private Sub ReportBuilder_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        FormSettings.SaveSettings(Me)
    End Sub

    ''' <summary>
    ''' The settings store must exist before FormClosed can save. Setting SelectedIndex inside
    ''' SetReportStyleItems raises the combo's SelectedIndexChanged, which records the first report
    ''' type and enables its controls before the labels and defaults are set.
    ''' </summary>
    Private Sub ReportBuilder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        FormSettings = New FormSettingStore("Software\ZalvoNiaWinPos\", Me.Name)
        FormSettings.ApplySettings(Me)

        SetReportStyleItems()
        SetLabels()

        ' **** Set default values
        numForecastDays.Value = 30
        ' These defaults are set after ApplySettings, so they are what these two controls show
        ' when the form opens.
        radioSortByDesc.Checked = True

    End Sub

    ''' <summary>
    ''' Rebuilds the report list, where position matters. Indexes 0 to 6 are the built-in reports, 7
    ''' is the separator that the combo handler rejects, 8 opens the custom-report editor, and 9 to
    ''' 11 are the three custom slots that btnView_Click picks by index.
    ''' </summary>
    Private Sub SetReportStyleItems()

        comboReportStyle.Items.Clear()
        comboReportStyle.Items.Add("Due List Style Report")
        comboReportStyle.Items.Add("Due List Style w/ Sig")
        comboReportStyle.Items.Add("Summary Listing")
        comboReportStyle.Items.Add("Status Report")
        comboReportStyle.Items.Add("Detail Report")
        comboReportStyle.Items.Add("Flight Status Report")
        comboReportStyle.Items.Add("On Condition Report")
        comboReportStyle.Items.Add("-------")
        comboReportStyle.Items.Add("Set Custom Reports...")
        ' The leading space keeps a custom description from ever comparing equal to a built-in
        ' name, since String.Compare does not trim. The descriptions are read from My.Settings on
        ' each rebuild, so the list shows their current values.
        comboReportStyle.Items.Add(" " & My.Settings.Custom1RptDesc)
        comboReportStyle.Items.Add(" " & My.Settings.Custom2RptDesc)
        comboReportStyle.Items.Add(" " & My.Settings.Custom3RptDesc)
        ' After Clear, setting index 0 changes the selection and raises SelectedIndexChanged.
        ' Every rebuild therefore ends with the first built-in report selected and its controls
        ' enabled.
        comboReportStyle.SelectedIndex = 0 '"Due List Style Report"

    End Sub

    ''' <summary>
    ''' The captions of the ten section boxes come from the aircraft's ten tab texts, refreshed from
    ''' the work database first. They are paired by position, from Tab1 for the airframe box through
    ''' Tab10 for the APU box.
    ''' </summary>
    Private Sub SetLabels()

        Dim acft As Aircraft

        ' Looks up by AircraftID, whereas ShowSummaryReport looks up by tail number.
        acft = ZalvoNia.m_SelectedAircraft
        acft.FindAircraftInWorkDB(acft.AircraftID, acft)

        cbAirframe.Text = acft.Tab1Text
        cbEng1.Text = acft.Tab2Text
        cbEng2.Text = acft.Tab3Text
        cbEng3.Text = acft.Tab4Text
        cbEng4.Text = acft.Tab5Text
        cbProp1.Text = acft.Tab6Text
        cbProp2.Text = acft.Tab7Text
        cbProp3.Text = acft.Tab8Text
        cbProp4.Text = acft.Tab9Text
        cbAPU.Text = acft.Tab10Text

    End Sub

    ''' <summary>
    ''' Runs on every selection change, including those raised by setting SelectedIndex in code. It
    ''' records the report type, resets the sort and layout controls, then enables or disables items
    ''' for the chosen report.
    ''' </summary>
    Private Sub comboReportStyle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboReportStyle.SelectedIndexChanged

        Dim newUpdateCustomReport As UpdateCustomReport

        ' Any entry whose text contains five dashes, the separator or a custom description
        ' containing them, beeps and jumps back to index 0. That jump re-runs this handler for the
        ' first report before Return is reached.
        If comboReportStyle.Text.Contains("-----") Then
            Beep()
            comboReportStyle.SelectedIndex = 0
            Return
        End If

        m_sReportTypeSelected = comboReportStyle.Text
        ' Every type starts with these sort radios enabled and the layout and forecast controls
        ' disabled, and the branches below switch only individual items. radioSortByLineNum is not
        ' among the radios EnableAllSortItems sets, so nothing here changes it.
        EnableAllSortItems(True)
        ' Disable most items to start out with.....
        radioSectionsSeparately.Enabled = False
        radioSectionsTogether.Enabled = False
        numForecastDays.Enabled = False

        ' Only the two due-list styles enable forecast days and the layout radios, and only their
        ' Show methods pass those values on to a report form.
        If String.Compare(ReportTypeSelected, "Due List Style Report", True) = 0 Then
            radioSortByLocation.Enabled = False
            radioSortByComments.Enabled = False
            numForecastDays.Enabled = True
            radioSectionsSeparately.Enabled = True
            radioSectionsTogether.Enabled = True

        ElseIf String.Compare(ReportTypeSelected, "Due List Style w/ Sig", True) = 0 Then
            radioSortByLocation.Enabled = False
            radioSortByComments.Enabled = False
            numForecastDays.Enabled = True
            radioSectionsSeparately.Enabled = True
            radioSectionsTogether.Enabled = True

        ElseIf String.Compare(ReportTypeSelected, "Summary Listing", True) = 0 Then
            radioSortByTrackedBy.Enabled = False
            radioSortByProjectedDate.Enabled = False
            radioSortByDaysRemaining.Enabled = False
            radioSortByLocation.Enabled = False

        ElseIf String.Compare(ReportTypeSelected, "Status Report", True) = 0 Then
            radioSortByLocation.Enabled = False

        ElseIf String.Compare(ReportTypeSelected, "Detail Report", True) = 0 Then
            radioSortByDaysRemaining.Enabled = False

        ElseIf String.Compare(ReportTypeSelected, "Set Custom Reports...", True) = 0 Then
            ' All sort radios are disabled while the editor is shown modally. The list is then
            ' rebuilt, and that rebuild selects index 0, which re-runs this handler for the first
            ' report type and re-enables its controls.
            EnableAllSortItems(False)
            newUpdateCustomReport = New UpdateCustomReport
            newUpdateCustomReport.ShowDialog(Me)
            SetReportStyleItems()

        ElseIf String.Compare(ReportTypeSelected, "Flight Status Report", True) = 0 Then
            radioSortByDaysRemaining.Enabled = False

        ElseIf String.Compare(ReportTypeSelected, "On Condition Report", True) = 0 Then
            radioSortByProjectedDate.Enabled = False
            radioSortByDaysRemaining.Enabled = False

        Else
            ' Custom slots reach this branch with every sort radio enabled and with the layout and
            ' forecast controls still disabled from above.
            EnableAllSortItems(True)

        End If

    End Sub

    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        SelectAllReportSections(True)
    End Sub

    Private Sub btnSelectNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectNone.Click
        SelectAllReportSections(False)
    End Sub

    ''' <summary>
    ''' Checks or clears all ten section boxes at once for the Select All and Select None buttons.
    ''' </summary>
    Private Sub SelectAllReportSections(ByVal bSelectAllSections As Boolean)

        cbAirframe.Checked = bSelectAllSections
        cbEng1.Checked = bSelectAllSections
        cbEng2.Checked = bSelectAllSections
        cbEng3.Checked = bSelectAllSections
        cbEng4.Checked = bSelectAllSections
        cbProp1.Checked = bSelectAllSections
        cbProp2.Checked = bSelectAllSections
        cbProp3.Checked = bSelectAllSections
        cbProp4.Checked = bSelectAllSections
        cbAPU.Checked = bSelectAllSections

    End Sub

    ''' <summary>
    ''' Switches the ten sort-key radios listed here; the ascending and descending radios and
    ''' radioSortByLineNum are left as they are.
    ''' </summary>
    Private Sub EnableAllSortItems(ByVal bEnableAllItems As Boolean)

        radioSortByDesc.Enabled = bEnableAllItems
        radioSortByType.Enabled = bEnableAllItems
        radioSortByATA.Enabled = bEnableAllItems
        radioSortByPartNum.Enabled = bEnableAllItems
        radioSortBySerialNum.Enabled = bEnableAllItems
        radioSortByTrackedBy.Enabled = bEnableAllItems
        radioSortByProjectedDate.Enabled = bEnableAllItems
        radioSortByDaysRemaining.Enabled = bEnableAllItems
        radioSortByLocation.Enabled = bEnableAllItems
        radioSortByComments.Enabled = bEnableAllItems

    End Sub

    ''' <summary>
    ''' Setting DialogResult gives the result to a caller that opened this form with ShowDialog.
    ''' Close then closes the form either way, and FormClosed saves the settings.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clicking the separate-sections radio also performs a click on the sort-by-type radio, which
    ''' makes type the checked sort key for the next View.
    ''' </summary>
    Private Sub radioSectionsSeparately_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioSectionsSeparately.Click
        radioSortByType.PerformClick()
    End Sub

    ' Wraps a value in quotes for a command line, escaping embedded quotes and trailing backslashes
    Private Shared Function QuoteArgument(ByVal sValue As String) As String
        ' First pattern: a run of backslashes followed by a quote has the run doubled and the
        ' quote escaped, so a"b becomes a\"b and a\"b becomes a\\\"b. The second pattern doubles
        ' backslashes at the very end, so C:\dir\ becomes C:\dir\\ and cannot escape the closing
        ' quote. Appending "" lets a Nothing value pass into Regex.Replace instead of failing.
        Dim sEscaped As String = System.Text.RegularExpressions.Regex.Replace(sValue & "", "(\\*)""", "$1$1\""")
        sEscaped = System.Text.RegularExpressions.Regex.Replace(sEscaped, "(\\+)$", "$1$1")
        Return Chr(34) & sEscaped & Chr(34)
    End Function

    ''' <summary>
    ''' Starts the first custom report as a separate program rather than a form. The values are read
    ''' straight from the ZalvoNia form, not from the heading fields, so the single-component
    ''' heading swap and the hour-meter strip do not apply here.
    ''' </summary>
    Private Sub ShowCustom1Report()

        ' The arguments are positional: nine airframe values, then the mask, sort key, sort order,
        ' layout and forecast days, then six values for each of the nine components, then per-day
        ' hour and cycle averages for each, 86 in all. Inserting or reordering an entry shifts
        ' every later argument. The five Integer fields become text on the way into the String
        ' array.
        Dim strArgs() As String = _
        {ZalvoNia.edTailNum.Text _
        , ZalvoNia.cbAirframeMfg.Text _
        , ZalvoNia.cbAirframeModel.Text _
        , ZalvoNia.edAirframeSerialNum.Text _
        , ZalvoNia.edAirframeHourMeter.Text _
        , ZalvoNia.edAirframeTotalHours.Text _
        , ZalvoNia.edAirframeTotalCycles.Text _
        , ZalvoNia.edAirframeTotalRIN.Text _
        , ZalvoNia.edAirframeTotalLandings.Text _
        , m_SectionsToPrint _
        , m_SortedBy _
        , m_SortOrder _
        , m_Sections _
        , m_nForecastDays _
        , ZalvoNia.cbEng1Mfg.Text _
        , ZalvoNia.cbEng1Model.Text _
        , ZalvoNia.edEng1SerialNum.Text _
        , ZalvoNia.edEng1HourMeter.Text _
        , ZalvoNia.edEng1TotalHours.Text _
        , ZalvoNia.edEng1TotalCycles.Text _
        , ZalvoNia.cbEng2Mfg.Text _
        , ZalvoNia.cbEng2Model.Text _
        , ZalvoNia.edEng2SerialNum.Text _
        , ZalvoNia.edEng2HourMeter.Text _
        , ZalvoNia.edEng2TotalHours.Text _
        , ZalvoNia.edEng2TotalCycles.Text _
        , ZalvoNia.cbEng3Mfg.Text _
        , ZalvoNia.cbEng3Model.Text _
        , ZalvoNia.edEng3SerialNum.Text _
        , ZalvoNia.edEng3HourMeter.Text _
        , ZalvoNia.edEng3TotalHours.Text _
        , ZalvoNia.edEng3TotalCycles.Text _
        , ZalvoNia.cbEng4Mfg.Text _
        , ZalvoNia.cbEng4Model.Text _
        , ZalvoNia.edEng4SerialNum.Text _
        , ZalvoNia.edEng4HourMeter.Text _
        , ZalvoNia.edEng4TotalHours.Text _
        , ZalvoNia.edEng4TotalCycles.Text _
        , ZalvoNia.cbProp1Mfg.Text _
        , ZalvoNia.cbProp1Model.Text _
        , ZalvoNia.edProp1SerialNum.Text _
        , ZalvoNia.edProp1HourMeter.Text _
        , ZalvoNia.edProp1TotalHours.Text _
        , ZalvoNia.edProp1TotalCycles.Text _
        , ZalvoNia.cbProp2Mfg.Text _
        , ZalvoNia.cbProp2Model.Text _
        , ZalvoNia.edProp2SerialNum.Text _
        , ZalvoNia.edProp2HourMeter.Text _
        , ZalvoNia.edProp2TotalHours.Text _
        , ZalvoNia.edProp2TotalCycles.Text _
        , ZalvoNia.cbProp3Mfg.Text _
        , ZalvoNia.cbProp3Model.Text _
        , ZalvoNia.edProp3SerialNum.Text _
        , ZalvoNia.edProp3HourMeter.Text _
        , ZalvoNia.edProp3TotalHours.Text _
        , ZalvoNia.edProp3TotalCycles.Text _
        , ZalvoNia.cbProp4Mfg.Text _
        , ZalvoNia.cbProp4Model.Text _
        , ZalvoNia.edProp4SerialNum.Text _
        , ZalvoNia.edProp4HourMeter.Text _
        , ZalvoNia.edProp4TotalHours.Text _
        , ZalvoNia.edProp4TotalCycles.Text _
        , ZalvoNia.cbAPUMfg.Text _
        , ZalvoNia.cbAPUModel.Text _
        , ZalvoNia.edAPUSerialNum.Text _
        , ZalvoNia.edAPUHourMeter.Text _
        , ZalvoNia.edAPUTotalHours.Text _
        , ZalvoNia.edAPUTotalCycles.Text _
        , ZalvoNia.edEng1AvgHoursDay.Text _
        , ZalvoNia.edEng1AvgCyclesDay.Text _
        , ZalvoNia.edEng2AvgHoursDay.Text _
        , ZalvoNia.edEng2AvgCyclesDay.Text _
        , ZalvoNia.edEng3AvgHoursDay.Text _
        , ZalvoNia.edEng3AvgCyclesDay.Text _
        , ZalvoNia.edEng4AvgHoursDay.Text _
        , ZalvoNia.edEng4AvgCyclesDay.Text _
        , ZalvoNia.edProp1AvgHoursDay.Text _
        , ZalvoNia.edProp1AvgCyclesDay.Text _
        , ZalvoNia.edProp2AvgHoursDay.Text _
        , ZalvoNia.edProp2AvgCyclesDay.Text _
        , ZalvoNia.edProp3AvgHoursDay.Text _
        , ZalvoNia.edProp3AvgCyclesDay.Text _
        , ZalvoNia.edProp4AvgHoursDay.Text _
        , ZalvoNia.edProp4AvgCyclesDay.Text _
        , ZalvoNia.edAPUAvgHoursDay.Text _
        , ZalvoNia.edAPUAvgCyclesDay.Text}

        ' Each value is quoted on its own and followed by a space, so a value containing spaces or
        ' quotes still arrives as a single argument. The finished string ends with one trailing
        ' space.
        Dim sArgs As String = ""
        For Each s As String In strArgs
            sArgs = sArgs & QuoteArgument(s) & " "
        Next

        ' The program is expected in the application's own folder. Slots 1, 2 and 3 run
        ' CustomRpt1, CustomRpt2 and CustomRpt3. The system's separator lets the started program
        ' find the libraries beside it.
        Dim sExe As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "CustomRpt1.exe")

        ' If the executable is missing, the user is told and nothing is started.
        If Not File.Exists(sExe) Then
            MessageBox.Show("Custom report support file missing, so report will not be created.", "Report File Missing", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Process.Start returns without waiting, so this method and the View click finish while
        ' the report program runs. A failure to start is caught and its message shown.
        Try
            Cursor = Cursors.AppStarting
            System.Diagnostics.Process.Start(sExe, sArgs)
        Catch x As Exception
            MessageBox.Show(x.Message, "Error starting custom report subsystem.", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Second custom slot. It sends the same 86 arguments in the same order as slot 1 and starts
    ''' CustomRpt2.exe from the application folder.
    ''' </summary>
    Private Sub ShowCustom2Report()

        Dim strArgs() As String = _
        {ZalvoNia.edTailNum.Text _
        , ZalvoNia.cbAirframeMfg.Text _
        , ZalvoNia.cbAirframeModel.Text _
        , ZalvoNia.edAirframeSerialNum.Text _
        , ZalvoNia.edAirframeHourMeter.Text _
        , ZalvoNia.edAirframeTotalHours.Text _
        , ZalvoNia.edAirframeTotalCycles.Text _
        , ZalvoNia.edAirframeTotalRIN.Text _
        , ZalvoNia.edAirframeTotalLandings.Text _
        , m_SectionsToPrint _
        , m_SortedBy _
        , m_SortOrder _
        , m_Sections _
        , m_nForecastDays _
        , ZalvoNia.cbEng1Mfg.Text _
        , ZalvoNia.cbEng1Model.Text _
        , ZalvoNia.edEng1SerialNum.Text _
        , ZalvoNia.edEng1HourMeter.Text _
        , ZalvoNia.edEng1TotalHours.Text _
        , ZalvoNia.edEng1TotalCycles.Text _
        , ZalvoNia.cbEng2Mfg.Text _
        , ZalvoNia.cbEng2Model.Text _
        , ZalvoNia.edEng2SerialNum.Text _
        , ZalvoNia.edEng2HourMeter.Text _
        , ZalvoNia.edEng2TotalHours.Text _
        , ZalvoNia.edEng2TotalCycles.Text _
        , ZalvoNia.cbEng3Mfg.Text _
        , ZalvoNia.cbEng3Model.Text _
        , ZalvoNia.edEng3SerialNum.Text _
        , ZalvoNia.edEng3HourMeter.Text _
        , ZalvoNia.edEng3TotalHours.Text _
        , ZalvoNia.edEng3TotalCycles.Text _
        , ZalvoNia.cbEng4Mfg.Text _
        , ZalvoNia.cbEng4Model.Text _
        , ZalvoNia.edEng4SerialNum.Text _
        , ZalvoNia.edEng4HourMeter.Text _
        , ZalvoNia.edEng4TotalHours.Text _
        , ZalvoNia.edEng4TotalCycles.Text _
        , ZalvoNia.cbProp1Mfg.Text _
        , ZalvoNia.cbProp1Model.Text _
        , ZalvoNia.edProp1SerialNum.Text _
        , ZalvoNia.edProp1HourMeter.Text _
        , ZalvoNia.edProp1TotalHours.Text _
        , ZalvoNia.edProp1TotalCycles.Text _
        , ZalvoNia.cbProp2Mfg.Text _
        , ZalvoNia.cbProp2Model.Text _
        , ZalvoNia.edProp2SerialNum.Text _
        , ZalvoNia.edProp2HourMeter.Text _
        , ZalvoNia.edProp2TotalHours.Text _
        , ZalvoNia.edProp2TotalCycles.Text _
        , ZalvoNia.cbProp3Mfg.Text _
        , ZalvoNia.cbProp3Model.Text _
        , ZalvoNia.edProp3SerialNum.Text _
        , ZalvoNia.edProp3HourMeter.Text _
        , ZalvoNia.edProp3TotalHours.Text _
        , ZalvoNia.edProp3TotalCycles.Text _
        , ZalvoNia.cbProp4Mfg.Text _
        , ZalvoNia.cbProp4Model.Text _
        , ZalvoNia.edProp4SerialNum.Text _
        , ZalvoNia.edProp4HourMeter.Text _
        , ZalvoNia.edProp4TotalHours.Text _
        , ZalvoNia.edProp4TotalCycles.Text _
        , ZalvoNia.cbAPUMfg.Text _
        , ZalvoNia.cbAPUModel.Text _
        , ZalvoNia.edAPUSerialNum.Text _
        , ZalvoNia.edAPUHourMeter.Text _
        , ZalvoNia.edAPUTotalHours.Text _
        , ZalvoNia.edAPUTotalCycles.Text _
        , ZalvoNia.edEng1AvgHoursDay.Text _
        , ZalvoNia.edEng1AvgCyclesDay.Text _
        , ZalvoNia.edEng2AvgHoursDay.Text _
        , ZalvoNia.edEng2AvgCyclesDay.Text _
        , ZalvoNia.edEng3AvgHoursDay.Text _
        , ZalvoNia.edEng3AvgCyclesDay.Text _
        , ZalvoNia.edEng4AvgHoursDay.Text _
        , ZalvoNia.edEng4AvgCyclesDay.Text _
        , ZalvoNia.edProp1AvgHoursDay.Text _
        , ZalvoNia.edProp1AvgCyclesDay.Text _
        , ZalvoNia.edProp2AvgHoursDay.Text _
        , ZalvoNia.edProp2AvgCyclesDay.Text _
        , ZalvoNia.edProp3AvgHoursDay.Text _
        , ZalvoNia.edProp3AvgCyclesDay.Text _
        , ZalvoNia.edProp4AvgHoursDay.Text _
        , ZalvoNia.edProp4AvgCyclesDay.Text _
        , ZalvoNia.edAPUAvgHoursDay.Text _
        , ZalvoNia.edAPUAvgCyclesDay.Text}

        Dim sArgs As String = ""
        For Each s As String In strArgs
            sArgs = sArgs & QuoteArgument(s) & " "
        Next

        ' Joining with a backslash here yields the same folder-plus-file path that Path.Combine
        ' builds in slot 1.
        Dim sExe As String = My.Application.Info.DirectoryPath & "\CustomRpt2.exe"

        If Not File.Exists(sExe) Then
            MessageBox.Show("Custom reporting support file missing, so report will not be created.", "Report File Missing", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Try
            Cursor = Cursors.AppStarting
            System.Diagnostics.Process.Start(sExe, sArgs)
        Catch x As Exception
            MessageBox.Show(x.Message, "Error starting custom report subsystem.", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Third custom slot, the same as the second apart from the executable name. Each of the three
    ''' methods builds its own copy of the argument list, so a change to one list has to be made in
    ''' all three.
    ''' </summary>
    Private Sub ShowCustom3Report()

        Dim strArgs() As String = _
        {ZalvoNia.edTailNum.Text _
        , ZalvoNia.cbAirframeMfg.Text _
        , ZalvoNia.cbAirframeModel.Text _
        , ZalvoNia.edAirframeSerialNum.Text _
        , ZalvoNia.edAirframeHourMeter.Text _
        , ZalvoNia.edAirframeTotalHours.Text _
        , ZalvoNia.edAirframeTotalCycles.Text _
        , ZalvoNia.edAirframeTotalRIN.Text _
        , ZalvoNia.edAirframeTotalLandings.Text _
        , m_SectionsToPrint _
        , m_SortedBy _
        , m_SortOrder _
        , m_Sections _
        , m_nForecastDays _
        , ZalvoNia.cbEng1Mfg.Text _
        , ZalvoNia.cbEng1Model.Text _
        , ZalvoNia.edEng1SerialNum.Text _
        , ZalvoNia.edEng1HourMeter.Text _
        , ZalvoNia.edEng1TotalHours.Text _
        , ZalvoNia.edEng1TotalCycles.Text _
        , ZalvoNia.cbEng2Mfg.Text _
        , ZalvoNia.cbEng2Model.Text _
        , ZalvoNia.edEng2SerialNum.Text _
        , ZalvoNia.edEng2HourMeter.Text _
        , ZalvoNia.edEng2TotalHours.Text _
        , ZalvoNia.edEng2TotalCycles.Text _
        , ZalvoNia.cbEng3Mfg.Text _
        , ZalvoNia.cbEng3Model.Text _
        , ZalvoNia.edEng3SerialNum.Text _
        , ZalvoNia.edEng3HourMeter.Text _
        , ZalvoNia.edEng3TotalHours.Text _
        , ZalvoNia.edEng3TotalCycles.Text _
        , ZalvoNia.cbEng4Mfg.Text _
        , ZalvoNia.cbEng4Model.Text _
        , ZalvoNia.edEng4SerialNum.Text _
        , ZalvoNia.edEng4HourMeter.Text _
        , ZalvoNia.edEng4TotalHours.Text _
        , ZalvoNia.edEng4TotalCycles.Text _
        , ZalvoNia.cbProp1Mfg.Text _
        , ZalvoNia.cbProp1Model.Text _
        , ZalvoNia.edProp1SerialNum.Text _
        , ZalvoNia.edProp1HourMeter.Text _
        , ZalvoNia.edProp1TotalHours.Text _
        , ZalvoNia.edProp1TotalCycles.Text _
        , ZalvoNia.cbProp2Mfg.Text _
        , ZalvoNia.cbProp2Model.Text _
        , ZalvoNia.edProp2SerialNum.Text _
        , ZalvoNia.edProp2HourMeter.Text _
        , ZalvoNia.edProp2TotalHours.Text _
        , ZalvoNia.edProp2TotalCycles.Text _
        , ZalvoNia.cbProp3Mfg.Text _
        , ZalvoNia.cbProp3Model.Text _
        , ZalvoNia.edProp3SerialNum.Text _
        , ZalvoNia.edProp3HourMeter.Text _
        , ZalvoNia.edProp3TotalHours.Text _
        , ZalvoNia.edProp3TotalCycles.Text _
        , ZalvoNia.cbProp4Mfg.Text _
        , ZalvoNia.cbProp4Model.Text _
        , ZalvoNia.edProp4SerialNum.Text _
        , ZalvoNia.edProp4HourMeter.Text _
        , ZalvoNia.edProp4TotalHours.Text _
        , ZalvoNia.edProp4TotalCycles.Text _
        , ZalvoNia.cbAPUMfg.Text _
        , ZalvoNia.cbAPUModel.Text _
        , ZalvoNia.edAPUSerialNum.Text _
        , ZalvoNia.edAPUHourMeter.Text _
        , ZalvoNia.edAPUTotalHours.Text _
        , ZalvoNia.edAPUTotalCycles.Text _
        , ZalvoNia.edEng1AvgHoursDay.Text _
        , ZalvoNia.edEng1AvgCyclesDay.Text _
        , ZalvoNia.edEng2AvgHoursDay.Text _
        , ZalvoNia.edEng2AvgCyclesDay.Text _
        , ZalvoNia.edEng3AvgHoursDay.Text _
        , ZalvoNia.edEng3AvgCyclesDay.Text _
        , ZalvoNia.edEng4AvgHoursDay.Text _
        , ZalvoNia.edEng4AvgCyclesDay.Text _
        , ZalvoNia.edProp1AvgHoursDay.Text _
        , ZalvoNia.edProp1AvgCyclesDay.Text _
        , ZalvoNia.edProp2AvgHoursDay.Text _
        , ZalvoNia.edProp2AvgCyclesDay.Text _
        , ZalvoNia.edProp3AvgHoursDay.Text _
        , ZalvoNia.edProp3AvgCyclesDay.Text _
        , ZalvoNia.edProp4AvgHoursDay.Text _
        , ZalvoNia.edProp4AvgCyclesDay.Text _
        , ZalvoNia.edAPUAvgHoursDay.Text _
        , ZalvoNia.edAPUAvgCyclesDay.Text}

        Dim sArgs As String = ""
        For Each s As String In strArgs
            sArgs = sArgs & QuoteArgument(s) & " "
        Next

        Dim sExe As String = My.Application.Info.DirectoryPath & "\CustomRpt3.exe"

        If Not File.Exists(sExe) Then
            MessageBox.Show("Custom reporting support file missing, so report will not be created.", "Report File Missing", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Try
            Cursor = Cursors.AppStarting
            ' As in the other slots, the AppStarting cursor set here is replaced by Default as
            ' soon as btnView_Click resumes.
            System.Diagnostics.Process.Start(sExe, sArgs)
        Catch x As Exception
            MessageBox.Show(x.Message, "Error starting custom report subsystem.", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Class
