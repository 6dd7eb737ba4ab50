' Shows a maintenance due list for one aircraft in a maximized report viewer form. Callers fill
' the properties before the form loads, because the Load handler reads them only once. The handler
' sends the header strings to the report as parameters and finds the aircraft by tail number. It
' then gathers components into one list for each section flag set in SectionsToPrint, sorts the
' merged list, binds the aircraft and the list to the designer's binding sources, and renders the
' report in print layout.
Imports Microsoft.Reporting.WinForms
Imports SkinSoft.OSSkin.OSSkin

''' <summary>
''' Nothing is fetched until Load runs, so properties changed after the form is shown do not reach
''' the report.
''' </summary>
Public Class RBStandardDueList
    ''' <summary>
    ''' SectionsToPrint is a bit mask tested against the K_SECTION_* constants. Its default of 0
    ''' matches no flag, so no section's components are loaded.
    ''' </summary>
    Private m_nSectionsToPrint As Integer = 0
    Private m_nSections As Integer = 0
    ''' <summary>
    ''' SortOrder and SortedBy go unchanged to every LoadComponentsForDueReport call and to the
    ''' final SortComponentsArray call, so both steps use the same ordering.
    ''' </summary>
    Private m_nSortOrder As Integer = 0
    Private m_nSortedBy As Integer = 0
    ''' <summary>
    ''' The aircraft header values are kept as strings and passed to the report as parameter values
    ''' with no conversion or checking.
    ''' </summary>
    Private m_sTailNum As String
    Private m_sAFMfg As String
    Private m_sAFModel As String
    Private m_sAFSerialNum As String
    Private m_sAFTotalTime As String
    Private m_sAFCycles As String
    Private m_sAFRIN As String
    Private m_sAFHourMeter As String
    ''' <summary>
    ''' ForecastDays serves as a report parameter and is also passed to each per-section component
    ''' load.
    ''' </summary>
    Private m_sForecastDays As String
    Private m_sStartDate As String
    Private m_sEndDate As String

    Property SectionsToPrint() As Integer
        Get
            Return m_nSectionsToPrint
        End Get
        Set(ByVal value As Integer)
            m_nSectionsToPrint = value
        End Set
    End Property

    Property Sections() As Integer
        Get
            Return m_nSections
        End Get
        Set(ByVal value As Integer)
            m_nSections = value
        End Set
    End Property

    Property SortOrder() As Integer
        Get
            Return m_nSortOrder
        End Get
        Set(ByVal value As Integer)
            m_nSortOrder = value
        End Set
    End Property

    Property SortedBy() As Integer
        Get
            Return m_nSortedBy
        End Get
        Set(ByVal value As Integer)
            m_nSortedBy = value
        End Set
    End Property

    ''' <summary>
    ''' TailNum is both a report parameter and the key used to look up the aircraft record in Load.
    ''' </summary>
    Property TailNum() As String
        Get
            Return m_sTailNum
        End Get
        Set(ByVal value As String)
            m_sTailNum = value
        End Set
    End Property

    Property AFMfg() As String
        Get
            Return m_sAFMfg
        End Get
        Set(ByVal value As String)
            m_sAFMfg = value
        End Set
    End Property

    Property AFModel() As String
        Get
            Return m_sAFModel
        End Get
        Set(ByVal value As String)
            m_sAFModel = value
        End Set
    End Property

    Property AFSerialNum() As String
        Get
            Return m_sAFSerialNum
        End Get
        Set(ByVal value As String)
            m_sAFSerialNum = value
        End Set
    End Property

    Property AFTotalTime() As String
        Get
            Return m_sAFTotalTime
        End Get
        Set(ByVal value As String)
            m_sAFTotalTime = value
        End Set
    End Property

    Property AFCycles() As String
        Get
            Return m_sAFCycles
        End Get
        Set(ByVal value As String)
            m_sAFCycles = value
        End Set
    End Property

    Property AFRIN() As String
        Get
            Return m_sAFRIN
        End Get
        Set(ByVal value As String)
            m_sAFRIN = value
        End Set
    End Property

    Property AFHourMeter() As String
        Get
            Return m_sAFHourMeter
        End Get
        Set(ByVal value As String)
            m_sAFHourMeter = value
        End Set
    End Property

    Property ForecastDays() As String
        Get
            Return m_sForecastDays
        End Get
        Set(ByVal value As String)
            m_sForecastDays = value
        End Set
    End Property

    Property StartDate() As String
        Get
            Return m_sStartDate
        End Get
        Set(ByVal value As String)
            m_sStartDate = value
        End Set
    End Property

    Property EndDate() As String
        Get
            Return m_sEndDate
        End Get
        Set(ByVal value As String)
            m_sEndDate = value
        End Set
    End Property

    ''' <summary>
    ''' Reads the properties once to build the parameters and the data, then renders. Both binding
    ''' sources must be filled before RefreshReport at the end.
    ''' </summary>
    Private Sub RBStandardDueList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Remove skin from control
        RemoveSkin(ReportViewer1, False)

        Me.WindowState = FormWindowState.Maximized

        ' The logo is given as a file URI parameter, and a local report only loads images from
        ' outside the report when this flag is set.
        Me.ReportViewer1.LocalReport.EnableExternalImages = True

        Dim ReportPath As String = "file:///" & My.Application.Info.DirectoryPath & "\logo.bmp"
        Dim ParamLogo As New ReportParameter("paramLogoPath", ReportPath)
        ParamLogo.Visible = True
        ' Each SetParameters call sends a one-element array. Parameters set in earlier calls keep
        ' their values, so the separate calls add up to the full set.
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ParamLogo})
        Dim ParamTailNum As New ReportParameter("paramTailNum", TailNum)
        ParamTailNum.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ParamTailNum})
        Dim ParamAFMfg As New ReportParameter("paramAFMfg", AFMfg)
        ParamAFMfg.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ParamAFMfg})
        Dim ParamAFModel As New ReportParameter("paramAFModel", AFModel)
        ParamAFModel.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ParamAFModel})
        Dim ParamAFSerialNum As New ReportParameter("paramAFSerialNum", AFSerialNum)
        ParamAFSerialNum.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ParamAFSerialNum})
        Dim ParamAFTotalTime As New ReportParameter("paramAFTotalTime", AFTotalTime)
        ParamAFTotalTime.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ParamAFTotalTime})
        Dim ParamAFCycles As New ReportParameter("paramAFCycles", AFCycles)
        ParamAFCycles.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ParamAFCycles})
        Dim ParamAFRIN As New ReportParameter("paramAFRIN", AFRIN)
        ParamAFRIN.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ParamAFRIN})
        Dim ParamForecastDays As New ReportParameter("paramForecastDays", ForecastDays)
        ParamForecastDays.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ParamForecastDays})
        Dim ParamStartDate As New ReportParameter("paramStartDate", StartDate)
        ParamStartDate.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ParamStartDate})
        Dim ParamEndDate As New ReportParameter("paramEndDate", EndDate)
        ParamEndDate.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ParamEndDate})
        Dim ParamAFHourMeter As New ReportParameter("paramAFHourMeter", AFHourMeter)
        ParamAFHourMeter.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ParamAFHourMeter})

        ' FindAircraftInWorkDB receives the tail number and the object itself. AircraftID is read
        ' from AC after this call, so the lookup must come before the component queries.
        Dim AC As New Aircraft()

        AC.TailNum = TailNum
        AC.FindAircraftInWorkDB(AC.TailNum, AC)

        ' One list is shared by every section load below, so components from all selected sections
        ' end up together in a single report dataset.
        Dim arrComponentsFiltered As New ArrayList
        Dim Component As New ACComponent
        Component.AircraftID = AC.AircraftID
        ' now find components by section
        If (SectionsToPrint And K_SECTION_AIRFRAME) Then
            Component.LoadComponentsForDueReport(Component.AircraftID, ForecastDays, arrComponentsFiltered, 1, SortedBy, SortOrder, False)
        End If
        ' A nonzero And result counts as True here, so any set bit of the engine 1 flag selects
        ' section 2.
        If (SectionsToPrint And K_SECTION_ENG1) Then
            Component.LoadComponentsForDueReport(Component.AircraftID, ForecastDays, arrComponentsFiltered, 2, SortedBy, SortOrder, False)
        End If
        If (SectionsToPrint And K_SECTION_ENG2) Then
            Component.LoadComponentsForDueReport(Component.AircraftID, ForecastDays, arrComponentsFiltered, 3, SortedBy, SortOrder, False)
        End If
        If (SectionsToPrint And K_SECTION_ENG3) Then
            Component.LoadComponentsForDueReport(Component.AircraftID, ForecastDays, arrComponentsFiltered, 4, SortedBy, SortOrder, False)
        End If
        If (SectionsToPrint And K_SECTION_ENG4) Then
            Component.LoadComponentsForDueReport(Component.AircraftID, ForecastDays, arrComponentsFiltered, 5, SortedBy, SortOrder, False)
        End If
        ' Propeller sections start at 6, right after the four engine sections.
        If (SectionsToPrint And K_SECTION_PROP1) Then
            Component.LoadComponentsForDueReport(Component.AircraftID, ForecastDays, arrComponentsFiltered, 6, SortedBy, SortOrder, False)
        End If
        If (SectionsToPrint And K_SECTION_PROP2) Then
            Component.LoadComponentsForDueReport(Component.AircraftID, ForecastDays, arrComponentsFiltered, 7, SortedBy, SortOrder, False)
        End If
        If (SectionsToPrint And K_SECTION_PROP3) Then
            Component.LoadComponentsForDueReport(Component.AircraftID, ForecastDays, arrComponentsFiltered, 8, SortedBy, SortOrder, False)
        End If
        If (SectionsToPrint And K_SECTION_PROP4) Then
            Component.LoadComponentsForDueReport(Component.AircraftID, ForecastDays, arrComponentsFiltered, 9, SortedBy, SortOrder, False)
        End If
        ' The APU is the last section checked, so its components are appended after all the others
        ' before the final sort.
        If (SectionsToPrint And K_SECTION_APU) Then
            Component.LoadComponentsForDueReport(Component.AircraftID, ForecastDays, arrComponentsFiltered, 10, SortedBy, SortOrder, False)
        End If

        ' Each load call sorts only its own section, so the merged list is sorted again as a
        ' whole. The fresh ACComponent instance is used only to call the sort.
        Dim C As New ACComponent
        C.SortComponentsArray(arrComponentsFiltered, SortedBy, SortOrder)

        ' The aircraft binding source holds a single Aircraft object, which supplies the aircraft
        ' fields to the report.
        AircraftBindingSource.DataSource = AC
        ' The report dataset ZalvoNia_ACComponent is bound to this binding source in the designer.
        ' Its data must be assigned before RefreshReport.
        ACComponentBindingSource.DataSource = arrComponentsFiltered

        ' Print layout shows pages as they would print instead of the continuous interactive view.
        Me.ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)

        Me.ReportViewer1.Update()
        ' RefreshReport comes last so that the parameters and both data sources set above are in
        ' place when the report processes.
        Me.ReportViewer1.RefreshReport()

    End Sub
End Class
