' Shows a printable due list for one aircraft's components, limited to the sections the caller
' picks. The caller sets the public properties first: header strings for the airframe, up to four
' engines, up to four propellers and an APU, plus the tail number, forecast days, a section
' bitmask and the sort settings. On Load the form copies the header strings into the local report
' as named parameters. It then finds the aircraft by tail number, gathers the due components for
' each selected section into one list, sorts that list and binds the aircraft and the list to the
' report's binding sources. Load reads every property once, so all of them must be set before the
' form is shown; later changes do not reach the report until it loads again.
Imports System.IO
Imports Microsoft.Reporting.WinForms
Imports SkinSoft.OSSkin
Public Class RBDueListBySectionSig

    ''' <summary>
    ''' Bitmask of sections to include. Load tests it with And against each K_SECTION_* flag, and
    ''' each set bit adds one section's components. The default of 0 selects no section, so the
    ''' report gets an empty component list.
    ''' </summary>
    Private m_nSectionsToPrint As Integer = 0
    Private m_nSections As Integer = 0
    ''' <summary>
    ''' Passed unchanged both to every LoadComponentsForDueReport call and to SortComponentsArray,
    ''' so loading and the final sort use the same setting.
    ''' </summary>
    Private m_nSortOrder As Integer = 0
    ''' <summary>
    ''' Passed alongside SortOrder to the loader and to the final sort; this form does not interpret
    ''' the value itself.
    ''' </summary>
    Private m_nSortedBy As Integer = 0
    ''' <summary>
    ''' Used twice: as the paramTailNum report value and as the key for the aircraft lookup that
    ''' supplies the AircraftID for every component load.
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
    ''' Kept as text because it goes to the report as a string parameter. Load also converts it with
    ''' CInt for each selected section, so text that cannot be read as a number throws an
    ''' InvalidCastException during Load once any section bit is set. A fractional value is rounded
    ''' to even, so "7.5" becomes 8.
    ''' </summary>
    Private m_sForecastDays As String
    ''' <summary>
    ''' Passed to the report only as display text; the component loading in Load does not use it.
    ''' </summary>
    Private m_sStartDate As String
    Private m_sEndDate As String
    Private m_AFLandings As String
    ''' <summary>
    ''' Engine fields come in groups of six per engine. Load sends Mfg, Model, SerialNum, TotalHours
    ''' and TotalCycles of each group to the report, under parameter names that use TotalTime and
    ''' Cycles for the last two.
    ''' </summary>
    Private _Eng1Mfg As String
    Private _Eng1Model As String
    Private _Eng1SerialNum As String
    Private _Eng1HourMeter As String
    Private _Eng1TotalHours As String
    Private _Eng1TotalCycles As String
    Private _Eng2Mfg As String
    Private _Eng2Model As String
    Private _Eng2SerialNum As String
    Private _Eng2HourMeter As String
    Private _Eng2TotalHours As String
    Private _Eng2TotalCycles As String
    Private _Eng3Mfg As String
    Private _Eng3Model As String
    Private _Eng3SerialNum As String
    Private _Eng3HourMeter As String
    Private _Eng3TotalHours As String
    Private _Eng3TotalCycles As String
    Private _Eng4Mfg As String
    Private _Eng4Model As String
    Private _Eng4SerialNum As String
    Private _Eng4HourMeter As String
    Private _Eng4TotalHours As String
    Private _Eng4TotalCycles As String
    ''' <summary>
    ''' Propeller fields follow the same six-field pattern and naming map as the engine fields, once
    ''' for each of the four propellers.
    ''' </summary>
    Private _Prop1Mfg As String
    Private _Prop1Model As String
    Private _Prop1SerialNum As String
    Private _Prop1HourMeter As String
    Private _Prop1TotalHours As String
    Private _Prop1TotalCycles As String
    Private _Prop2Mfg As String
    Private _Prop2Model As String
    Private _Prop2SerialNum As String
    Private _Prop2HourMeter As String
    Private _Prop2TotalHours As String
    Private _Prop2TotalCycles As String
    Private _Prop3Mfg As String
    Private _Prop3Model As String
    Private _Prop3SerialNum As String
    Private _Prop3HourMeter As String
    Private _Prop3TotalHours As String
    Private _Prop3TotalCycles As String
    Private _Prop4Mfg As String
    Private _Prop4Model As String
    Private _Prop4SerialNum As String
    Private _Prop4HourMeter As String
    Private _Prop4TotalHours As String
    Private _Prop4TotalCycles As String
    ''' <summary>
    ''' APU fields use the same six-field pattern, sent as the paramAPU* parameters.
    ''' </summary>
    Private _APUMfg As String
    Private _APUModel As String
    Private _APUSerialNum As String
    Private _APUHourMeter As String
    Private _APUTotalHours As String
    Private _APUTotalCycles As String

    ''' <summary>
    ''' Read only in Load, where it picks which of the ten sections are loaded; set it before the
    ''' form is shown.
    ''' </summary>
    Public Property SectionsToPrint() As Integer
        Get
            Return (m_nSectionsToPrint)
        End Get
        Set(ByVal value As Integer)
            m_nSectionsToPrint = value
        End Set
    End Property
    Public Property Sections() As Integer
        Get
            Return (m_nSections)
        End Get
        Set(ByVal value As Integer)
            m_nSections = value
        End Set
    End Property
    ''' <summary>
    ''' Stored unchanged and passed to both the per-section loads and the final sort in Load.
    ''' </summary>
    Public Property SortOrder() As Integer
        Get
            Return (m_nSortOrder)
        End Get
        Set(ByVal value As Integer)
            m_nSortOrder = value
        End Set
    End Property
    ''' <summary>
    ''' Paired with SortOrder; Load passes both to the loader and to SortComponentsArray.
    ''' </summary>
    Public Property SortedBy() As Integer
        Get
            Return (m_nSortedBy)
        End Get
        Set(ByVal value As Integer)
            m_nSortedBy = value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before Load. The aircraft lookup uses it, and the AircraftID that lookup leaves
    ''' on the aircraft drives every component query.
    ''' </summary>
    Public Property TailNum() As String
        Get
            Return (m_sTailNum)
        End Get
        Set(ByVal value As String)
            m_sTailNum = value
        End Set
    End Property
    Public Property AFMfg() As String
        Get
            Return (m_sAFMfg)
        End Get
        Set(ByVal value As String)
            m_sAFMfg = value
        End Set
    End Property
    Public Property AFModel() As String
        Get
            Return (m_sAFModel)
        End Get
        Set(ByVal value As String)
            m_sAFModel = value
        End Set
    End Property
    Public Property AFSerialNum() As String
        Get
            Return (m_sAFSerialNum)
        End Get
        Set(ByVal value As String)
            m_sAFSerialNum = value
        End Set
    End Property
    ''' <summary>
    ''' Sent to the report as paramAFTotalTime without any parsing or formatting, so the report
    ''' shows the text exactly as the caller supplied it.
    ''' </summary>
    Public Property AFTotalTime() As String
        Get
            Return (m_sAFTotalTime)
        End Get
        Set(ByVal value As String)
            m_sAFTotalTime = value
        End Set
    End Property
    Public Property AFCycles() As String
        Get
            Return (m_sAFCycles)
        End Get
        Set(ByVal value As String)
            m_sAFCycles = value
        End Set
    End Property
    Public Property AFRIN() As String
        Get
            Return (m_sAFRIN)
        End Get
        Set(ByVal value As String)
            m_sAFRIN = value
        End Set
    End Property
    Public Property AFHourMeter() As String
        Get
            Return (m_sAFHourMeter)
        End Get
        Set(ByVal value As String)
            m_sAFHourMeter = value
        End Set
    End Property
    ''' <summary>
    ''' Stores the text given to it; Load does not pass this value to the report.
    ''' </summary>
    Public Property AFLandings() As String
        Get
            Return (m_AFLandings)
        End Get
        Set(ByVal value As String)
            m_AFLandings = value
        End Set
    End Property
    ''' <summary>
    ''' Both displayed in the report and converted with CInt for every selected section's load. It
    ''' needs numeric text whenever SectionsToPrint has any bit set.
    ''' </summary>
    Public Property ForecastDays() As String
        Get
            Return (m_sForecastDays)
        End Get
        Set(ByVal value As String)
            m_sForecastDays = value
        End Set
    End Property
    ''' <summary>
    ''' Shown in the report header as given; this form does not check it against EndDate or use it
    ''' to filter rows.
    ''' </summary>
    Public Property StartDate() As String
        Get
            Return (m_sStartDate)
        End Get
        Set(ByVal value As String)
            m_sStartDate = value
        End Set
    End Property
    ''' <summary>
    ''' Passed through as display text like StartDate; Load does not parse it.
    ''' </summary>
    Public Property EndDate() As String
        Get
            Return (m_sEndDate)
        End Get
        Set(ByVal value As String)
            m_sEndDate = value
        End Set
    End Property
    Public Property Eng1Mfg() As String
        Get
            Return (_Eng1Mfg)
        End Get
        Set(ByVal value As String)
            _Eng1Mfg = value
        End Set
    End Property
    Public Property Eng1Model() As String
        Get
            Return (_Eng1Model)
        End Get
        Set(ByVal value As String)
            _Eng1Model = value
        End Set
    End Property
    Public Property Eng1SerialNum() As String
        Get
            Return (_Eng1SerialNum)
        End Get
        Set(ByVal value As String)
            _Eng1SerialNum = value
        End Set
    End Property
    Public Property Eng1HourMeter() As String
        Get
            Return (_Eng1HourMeter)
        End Get
        Set(ByVal value As String)
            _Eng1HourMeter = value
        End Set
    End Property
    ''' <summary>
    ''' Read by Load and sent as paramEng1TotalTime, not under a name that matches this property, so
    ''' renaming either side must keep that pairing.
    ''' </summary>
    Public Property Eng1TotalHours() As String
        Get
            Return (_Eng1TotalHours)
        End Get
        Set(ByVal value As String)
            _Eng1TotalHours = value
        End Set
    End Property
    ''' <summary>
    ''' Sent to the report as paramEng1Cycles.
    ''' </summary>
    Public Property Eng1TotalCycles() As String
        Get
            Return (_Eng1TotalCycles)
        End Get
        Set(ByVal value As String)
            _Eng1TotalCycles = value
        End Set
    End Property
    Public Property Eng2Mfg() As String
        Get
            Return (_Eng2Mfg)
        End Get
        Set(ByVal value As String)
            _Eng2Mfg = value
        End Set
    End Property
    Public Property Eng2Model() As String
        Get
            Return (_Eng2Model)
        End Get
        Set(ByVal value As String)
            _Eng2Model = value
        End Set
    End Property
    Public Property Eng2SerialNum() As String
        Get
            Return (_Eng2SerialNum)
        End Get
        Set(ByVal value As String)
            _Eng2SerialNum = value
        End Set
    End Property
    Public Property Eng2HourMeter() As String
        Get
            Return (_Eng2HourMeter)
        End Get
        Set(ByVal value As String)
            _Eng2HourMeter = value
        End Set
    End Property
    Public Property Eng2TotalHours() As String
        Get
            Return (_Eng2TotalHours)
        End Get
        Set(ByVal value As String)
            _Eng2TotalHours = value
        End Set
    End Property
    Public Property Eng2TotalCycles() As String
        Get
            Return (_Eng2TotalCycles)
        End Get
        Set(ByVal value As String)
            _Eng2TotalCycles = value
        End Set
    End Property
    Public Property Eng3Mfg() As String
        Get
            Return (_Eng3Mfg)
        End Get
        Set(ByVal value As String)
            _Eng3Mfg = value
        End Set
    End Property
    Public Property Eng3Model() As String
        Get
            Return (_Eng3Model)
        End Get
        Set(ByVal value As String)
            _Eng3Model = value
        End Set
    End Property
    Public Property Eng3SerialNum() As String
        Get
            Return (_Eng3SerialNum)
        End Get
        Set(ByVal value As String)
            _Eng3SerialNum = value
        End Set
    End Property
    Public Property Eng3HourMeter() As String
        Get
            Return (_Eng3HourMeter)
        End Get
        Set(ByVal value As String)
            _Eng3HourMeter = value
        End Set
    End Property
    Public Property Eng3TotalHours() As String
        Get
            Return (_Eng3TotalHours)
        End Get
        Set(ByVal value As String)
            _Eng3TotalHours = value
        End Set
    End Property
    Public Property Eng3TotalCycles() As String
        Get
            Return (_Eng3TotalCycles)
        End Get
        Set(ByVal value As String)
            _Eng3TotalCycles = value
        End Set
    End Property
    Public Property Eng4Mfg() As String
        Get
            Return (_Eng4Mfg)
        End Get
        Set(ByVal value As String)
            _Eng4Mfg = value
        End Set
    End Property
    Public Property Eng4Model() As String
        Get
            Return (_Eng4Model)
        End Get
        Set(ByVal value As String)
            _Eng4Model = value
        End Set
    End Property
    Public Property Eng4SerialNum() As String
        Get
            Return (_Eng4SerialNum)
        End Get
        Set(ByVal value As String)
            _Eng4SerialNum = value
        End Set
    End Property
    Public Property Eng4HourMeter() As String
        Get
            Return (_Eng4HourMeter)
        End Get
        Set(ByVal value As String)
            _Eng4HourMeter = value
        End Set
    End Property
    Public Property Eng4TotalHours() As String
        Get
            Return (_Eng4TotalHours)
        End Get
        Set(ByVal value As String)
            _Eng4TotalHours = value
        End Set
    End Property
    Public Property Eng4TotalCycles() As String
        Get
            Return (_Eng4TotalCycles)
        End Get
        Set(ByVal value As String)
            _Eng4TotalCycles = value
        End Set
    End Property
    Public Property Prop1Mfg() As String
        Get
            Return (_Prop1Mfg)
        End Get
        Set(ByVal value As String)
            _Prop1Mfg = value
        End Set
    End Property
    Public Property Prop1Model() As String
        Get
            Return (_Prop1Model)
        End Get
        Set(ByVal value As String)
            _Prop1Model = value
        End Set
    End Property
    Public Property Prop1SerialNum() As String
        Get
            Return (_Prop1SerialNum)
        End Get
        Set(ByVal value As String)
            _Prop1SerialNum = value
        End Set
    End Property
    Public Property Prop1HourMeter() As String
        Get
            Return (_Prop1HourMeter)
        End Get
        Set(ByVal value As String)
            _Prop1HourMeter = value
        End Set
    End Property
    ''' <summary>
    ''' Sent as paramProp1TotalTime, following the same renaming the engine hours use.
    ''' </summary>
    Public Property Prop1TotalHours() As String
        Get
            Return (_Prop1TotalHours)
        End Get
        Set(ByVal value As String)
            _Prop1TotalHours = value
        End Set
    End Property
    Public Property Prop1TotalCycles() As String
        Get
            Return (_Prop1TotalCycles)
        End Get
        Set(ByVal value As String)
            _Prop1TotalCycles = value
        End Set
    End Property
    Public Property Prop2Mfg() As String
        Get
            Return (_Prop2Mfg)
        End Get
        Set(ByVal value As String)
            _Prop2Mfg = value
        End Set
    End Property
    Public Property Prop2Model() As String
        Get
            Return (_Prop2Model)
        End Get
        Set(ByVal value As String)
            _Prop2Model = value
        End Set
    End Property
    Public Property Prop2SerialNum() As String
        Get
            Return (_Prop2SerialNum)
        End Get
        Set(ByVal value As String)
            _Prop2SerialNum = value
        End Set
    End Property
    Public Property Prop2HourMeter() As String
        Get
            Return (_Prop2HourMeter)
        End Get
        Set(ByVal value As String)
            _Prop2HourMeter = value
        End Set
    End Property
    Public Property Prop2TotalHours() As String
        Get
            Return (_Prop2TotalHours)
        End Get
        Set(ByVal value As String)
            _Prop2TotalHours = value
        End Set
    End Property
    Public Property Prop2TotalCycles() As String
        Get
            Return (_Prop2TotalCycles)
        End Get
        Set(ByVal value As String)
            _Prop2TotalCycles = value
        End Set
    End Property
    Public Property Prop3Mfg() As String
        Get
            Return (_Prop3Mfg)
        End Get
        Set(ByVal value As String)
            _Prop3Mfg = value
        End Set
    End Property
    Public Property Prop3Model() As String
        Get
            Return (_Prop3Model)
        End Get
        Set(ByVal value As String)
            _Prop3Model = value
        End Set
    End Property
    Public Property Prop3SerialNum() As String
        Get
            Return (_Prop3SerialNum)
        End Get
        Set(ByVal value As String)
            _Prop3SerialNum = value
        End Set
    End Property
    Public Property Prop3HourMeter() As String
        Get
            Return (_Prop3HourMeter)
        End Get
        Set(ByVal value As String)
            _Prop3HourMeter = value
        End Set
    End Property
    Public Property Prop3TotalHours() As String
        Get
            Return (_Prop3TotalHours)
        End Get
        Set(ByVal value As String)
            _Prop3TotalHours = value
        End Set
    End Property
    Public Property Prop3TotalCycles() As String
        Get
            Return (_Prop3TotalCycles)
        End Get
        Set(ByVal value As String)
            _Prop3TotalCycles = value
        End Set
    End Property
    Public Property Prop4Mfg() As String
        Get
            Return (_Prop4Mfg)
        End Get
        Set(ByVal value As String)
            _Prop4Mfg = value
        End Set
    End Property
    Public Property Prop4Model() As String
        Get
            Return (_Prop4Model)
        End Get
        Set(ByVal value As String)
            _Prop4Model = value
        End Set
    End Property
    Public Property Prop4SerialNum() As String
        Get
            Return (_Prop4SerialNum)
        End Get
        Set(ByVal value As String)
            _Prop4SerialNum = value
        End Set
    End Property
    Public Property Prop4HourMeter() As String
        Get
            Return (_Prop4HourMeter)
        End Get
        Set(ByVal value As String)
            _Prop4HourMeter = value
        End Set
    End Property
    Public Property Prop4TotalHours() As String
        Get
            Return (_Prop4TotalHours)
        End Get
        Set(ByVal value As String)
            _Prop4TotalHours = value
        End Set
    End Property
    Public Property Prop4TotalCycles() As String
        Get
            Return (_Prop4TotalCycles)
        End Get
        Set(ByVal value As String)
            _Prop4TotalCycles = value
        End Set
    End Property
    Public Property APUMfg() As String
        Get
            Return (_APUMfg)
        End Get
        Set(ByVal value As String)
            _APUMfg = value
        End Set
    End Property
    Public Property APUModel() As String
        Get
            Return (_APUModel)
        End Get
        Set(ByVal value As String)
            _APUModel = value
        End Set
    End Property
    Public Property APUSerialNum() As String
        Get
            Return (_APUSerialNum)
        End Get
        Set(ByVal value As String)
            _APUSerialNum = value
        End Set
    End Property
    Public Property APUHourMeter() As String
        Get
            Return (_APUHourMeter)
        End Get
        Set(ByVal value As String)
            _APUHourMeter = value
        End Set
    End Property
    ''' <summary>
    ''' Sent to the report as paramAPUTotalTime.
    ''' </summary>
    Public Property APUTotalHours() As String
        Get
            Return (_APUTotalHours)
        End Get
        Set(ByVal value As String)
            _APUTotalHours = value
        End Set
    End Property
    Public Property APUTotalCycles() As String
        Get
            Return (_APUTotalCycles)
        End Get
        Set(ByVal value As String)
            _APUTotalCycles = value
        End Set
    End Property

    ''' <summary>
    ''' Builds the whole report in one pass. It sets every header parameter, loads the aircraft,
    ''' collects the selected sections' components into one list, sorts it, binds the data sources
    ''' and only then refreshes the viewer. Refreshing last means the first render already has all
    ''' parameters and data in place.
    ''' </summary>
    Private Sub RBDueListBySectionSig_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Runs before any report setup, so the viewer control is handled by the skin library
        ' before its report is configured and drawn.
        OSSkin.RemoveSkin(ReportViewer1, False)

        ' The form opens maximized so the print-layout pages have the most room.
        Me.WindowState = FormWindowState.Maximized

     
        ' Ensure Application Logo Displays
        ReportViewer1.LocalReport.EnableExternalImages = True

        Dim appPath As String = "file:///" + My.Application.Info.DirectoryPath + "\logo.bmp"

        ' Every parameter name used in Load must be declared in the report definition.
        ' LocalReport.SetParameters throws when given a name the report does not define.
        Dim parameterLogoPath As ReportParameter = New ReportParameter("paramLogoPath", appPath)
        ' Visible affects only whether the parameter shows in the viewer's prompt area; it does
        ' not decide whether the value appears on the report body.
        parameterLogoPath.Visible = True
        ' Each SetParameters call passes a one-element array. Values set by earlier calls are
        ' kept, so the parameter blocks can run in any order.
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {parameterLogoPath})


        ' Carries the same tail number that keys the aircraft lookup further down, so the header
        ' and the data describe one aircraft.
        Dim paramTailNum As ReportParameter = New ReportParameter("paramTailNum", Me.TailNum)
        paramTailNum.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramTailNum})


        Dim paramAFMfg As ReportParameter = New ReportParameter("paramAFMfg", Me.AFMfg)
        paramAFMfg.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramAFMfg})


        Dim paramAFModel As ReportParameter = New ReportParameter("paramAFModel", Me.AFModel)
        paramAFModel.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramAFModel})

        Dim paramAFSerialNum As ReportParameter = New ReportParameter("paramAFSerialNum", Me.AFSerialNum)
        paramAFSerialNum.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramAFSerialNum})

        ' Airframe total time goes to the report as text exactly as the caller set it.
        Dim paramAFTotalTime As ReportParameter = New ReportParameter("paramAFTotalTime", Me.AFTotalTime)
        paramAFTotalTime.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramAFTotalTime})

        Dim paramAFCycles As ReportParameter = New ReportParameter("paramAFCycles", Me.AFCycles)
        paramAFCycles.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramAFCycles})

        ' Set in the same one-parameter-per-call way as the other airframe values.
        Dim paramAFRIN As ReportParameter = New ReportParameter("paramAFRIN", Me.AFRIN)
        paramAFRIN.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramAFRIN})

        ' Displayed as text here; the numeric form used for loading comes from a separate CInt
        ' conversion in each section block.
        Dim paramForecastDays As ReportParameter = New ReportParameter("paramForecastDays", Me.ForecastDays)
        paramForecastDays.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramForecastDays})


        ' The report only displays the start and end dates; the rows come from ForecastDays and
        ' the section bitmask.
        Dim paramStartDate As ReportParameter = New ReportParameter("paramStartDate", Me.StartDate)
        paramStartDate.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramStartDate})
         

        ' Same pattern as the start date: passed through for display only.
        Dim paramEndDate As ReportParameter = New ReportParameter("paramEndDate", Me.EndDate)
        paramEndDate.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramEndDate})


        ' Set after the dates; because parameters accumulate across calls, this position has no
        ' effect on the result.
        Dim paramAFHourMeter As ReportParameter = New ReportParameter("paramAFHourMeter", Me.AFHourMeter)
        paramAFHourMeter.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramAFHourMeter})

        '
        ' Engine 1
        Dim paramEng1Mfg As ReportParameter = New ReportParameter("paramEng1Mfg", Me.Eng1Mfg)
        paramEng1Mfg.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramEng1Mfg})


        ' Engine 1 parameters are always sent, whether or not the K_SECTION_ENG1 bit selects that
        ' engine's components.
        Dim paramEng1Model As ReportParameter = New ReportParameter("paramEng1Model", Me.Eng1Model)
        paramEng1Model.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramEng1Model})


        Dim paramEng1SerialNum As ReportParameter = New ReportParameter("paramEng1SerialNum", Me.Eng1SerialNum)
        paramEng1SerialNum.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramEng1SerialNum})


        ' The parameter name says TotalTime while the value is Eng1TotalHours. The name must match
        ' the report definition, so it cannot simply follow the property name.
        Dim paramEng1TotalTime As ReportParameter = New ReportParameter("paramEng1TotalTime", Me.Eng1TotalHours)
        paramEng1TotalTime.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramEng1TotalTime})

        ' Eng1TotalCycles is sent under the shorter name paramEng1Cycles.
        Dim paramEng1Cycles As ReportParameter = New ReportParameter("paramEng1Cycles", Me.Eng1TotalCycles)
        paramEng1Cycles.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramEng1Cycles})
        '
        ' Engine 2
        Dim paramEng2Mfg As ReportParameter = New ReportParameter("paramEng2Mfg", Me.Eng2Mfg)
        paramEng2Mfg.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramEng2Mfg})


        ' Engine 2 parameters follow the same naming map as engine 1 and are sent whether or not
        ' the section is selected.
        Dim paramEng2Model As ReportParameter = New ReportParameter("paramEng2Model", Me.Eng2Model)
        paramEng2Model.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramEng2Model})


        Dim paramEng2SerialNum As ReportParameter = New ReportParameter("paramEng2SerialNum", Me.Eng2SerialNum)
        paramEng2SerialNum.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramEng2SerialNum})

        ' Eng2TotalHours goes out as paramEng2TotalTime.
        Dim paramEng2TotalTime As ReportParameter = New ReportParameter("paramEng2TotalTime", Me.Eng2TotalHours)
        paramEng2TotalTime.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramEng2TotalTime})


        ' Eng2TotalCycles goes out as paramEng2Cycles.
        Dim paramEng2Cycles As ReportParameter = New ReportParameter("paramEng2Cycles", Me.Eng2TotalCycles)
        paramEng2Cycles.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramEng2Cycles})
        '
        ' Engine 3
        Dim paramEng3Mfg As ReportParameter = New ReportParameter("paramEng3Mfg", Me.Eng3Mfg)
        paramEng3Mfg.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramEng3Mfg})


        ' Engine 3 values are sent unconditionally, like the other engines.
        Dim paramEng3Model As ReportParameter = New ReportParameter("paramEng3Model", Me.Eng3Model)
        paramEng3Model.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramEng3Model})


        Dim paramEng3SerialNum As ReportParameter = New ReportParameter("paramEng3SerialNum", Me.Eng3SerialNum)
        paramEng3SerialNum.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramEng3SerialNum})

        ' Eng3TotalHours maps to paramEng3TotalTime.
        Dim paramEng3TotalTime As ReportParameter = New ReportParameter("paramEng3TotalTime", Me.Eng3TotalHours)
        paramEng3TotalTime.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramEng3TotalTime})


        Dim paramEng3Cycles As ReportParameter = New ReportParameter("paramEng3Cycles", Me.Eng3TotalCycles)
        paramEng3Cycles.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramEng3Cycles})

        '
        ' Engine 4
        Dim paramEng4Mfg As ReportParameter = New ReportParameter("paramEng4Mfg", Me.Eng4Mfg)
        paramEng4Mfg.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramEng4Mfg})


        ' Engine 4 values are sent unconditionally as well.
        Dim paramEng4Model As ReportParameter = New ReportParameter("paramEng4Model", Me.Eng4Model)
        paramEng4Model.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramEng4Model})


        Dim paramEng4SerialNum As ReportParameter = New ReportParameter("paramEng4SerialNum", Me.Eng4SerialNum)
        paramEng4SerialNum.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramEng4SerialNum})

        ' Eng4TotalHours maps to paramEng4TotalTime.
        Dim paramEng4TotalTime As ReportParameter = New ReportParameter("paramEng4TotalTime", Me.Eng4TotalHours)
        paramEng4TotalTime.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramEng4TotalTime})

        Dim paramEng4Cycles As ReportParameter = New ReportParameter("paramEng4Cycles", Me.Eng4TotalCycles)
        paramEng4Cycles.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramEng4Cycles})
        '
        ' Prop 1
        Dim paramProp1Mfg As ReportParameter = New ReportParameter("paramProp1Mfg", Me.Prop1Mfg)
        paramProp1Mfg.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramProp1Mfg})


        ' Propeller parameters repeat the engine pattern: Mfg, Model and SerialNum by their own
        ' names, then hours and cycles renamed to TotalTime and Cycles.
        Dim paramProp1Model As ReportParameter = New ReportParameter("paramProp1Model", Me.Prop1Model)
        paramProp1Model.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramProp1Model})


        Dim paramProp1SerialNum As ReportParameter = New ReportParameter("paramProp1SerialNum", Me.Prop1SerialNum)
        paramProp1SerialNum.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramProp1SerialNum})

        ' Prop1TotalHours maps to paramProp1TotalTime.
        Dim paramProp1TotalTime As ReportParameter = New ReportParameter("paramProp1TotalTime", Me.Prop1TotalHours)
        paramProp1TotalTime.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramProp1TotalTime})

        Dim paramProp1Cycles As ReportParameter = New ReportParameter("paramProp1Cycles", Me.Prop1TotalCycles)
        paramProp1Cycles.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramProp1Cycles})
        '
        ' Prop 2
        Dim paramProp2Mfg As ReportParameter = New ReportParameter("paramProp2Mfg", Me.Prop2Mfg)
        paramProp2Mfg.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramProp2Mfg})


        Dim paramProp2Model As ReportParameter = New ReportParameter("paramProp2Model", Me.Prop2Model)
        paramProp2Model.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramProp2Model})


        Dim paramProp2SerialNum As ReportParameter = New ReportParameter("paramProp2SerialNum", Me.Prop2SerialNum)
        paramProp2SerialNum.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramProp2SerialNum})

        ' Prop2TotalHours maps to paramProp2TotalTime.
        Dim paramProp2TotalTime As ReportParameter = New ReportParameter("paramProp2TotalTime", Me.Prop2TotalHours)
        paramProp2TotalTime.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramProp2TotalTime})

        Dim paramProp2Cycles As ReportParameter = New ReportParameter("paramProp2Cycles", Me.Prop2TotalCycles)
        paramProp2Cycles.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramProp2Cycles})
        '
        ' Prop 3
        Dim paramProp3Mfg As ReportParameter = New ReportParameter("paramProp3Mfg", Me.Prop3Mfg)
        paramProp3Mfg.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramProp3Mfg})


        Dim paramProp3Model As ReportParameter = New ReportParameter("paramProp3Model", Me.Prop3Model)
        paramProp3Model.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramProp3Model})


        Dim paramProp3SerialNum As ReportParameter = New ReportParameter("paramProp3SerialNum", Me.Prop3SerialNum)
        paramProp3SerialNum.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramProp3SerialNum})

        ' Prop3TotalHours maps to paramProp3TotalTime.
        Dim paramProp3TotalTime As ReportParameter = New ReportParameter("paramProp3TotalTime", Me.Prop3TotalHours)
        paramProp3TotalTime.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramProp3TotalTime})

        Dim paramProp3Cycles As ReportParameter = New ReportParameter("paramProp3Cycles", Me.Prop3TotalCycles)
        paramProp3Cycles.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramProp3Cycles})
        '
        ' Prop 4
        Dim paramProp4Mfg As ReportParameter = New ReportParameter("paramProp4Mfg", Me.Prop4Mfg)
        paramProp4Mfg.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramProp4Mfg})

        Dim paramProp4Model As ReportParameter = New ReportParameter("paramProp4Model", Me.Prop4Model)
        paramProp4Model.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramProp4Model})

        Dim paramProp4SerialNum As ReportParameter = New ReportParameter("paramProp4SerialNum", Me.Prop4SerialNum)
        paramProp4SerialNum.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramProp4SerialNum})

        ' Prop4TotalHours maps to paramProp4TotalTime.
        Dim paramProp4TotalTime As ReportParameter = New ReportParameter("paramProp4TotalTime", Me.Prop4TotalHours)
        paramProp4TotalTime.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramProp4TotalTime})

        Dim paramProp4Cycles As ReportParameter = New ReportParameter("paramProp4Cycles", Me.Prop4TotalCycles)
        paramProp4Cycles.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramProp4Cycles})


        '
        ' APU
        Dim paramAPUMfg As ReportParameter = New ReportParameter("paramAPUMfg", Me.APUMfg)
        paramAPUMfg.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramAPUMfg})


        ' APU header values are sent even when K_SECTION_APU is not set, so an unselected section
        ' can still show its header data.
        Dim paramAPUModel As ReportParameter = New ReportParameter("paramAPUModel", Me.APUModel)
        paramAPUModel.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramAPUModel})


        Dim paramAPUSerialNum As ReportParameter = New ReportParameter("paramAPUSerialNum", Me.APUSerialNum)
        paramAPUSerialNum.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramAPUSerialNum})

        ' APUTotalHours maps to paramAPUTotalTime.
        Dim paramAPUTotalTime As ReportParameter = New ReportParameter("paramAPUTotalTime", Me.APUTotalHours)
        paramAPUTotalTime.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramAPUTotalTime})

        ' This is the last parameter; no parameter is set after the data sources are bound.
        Dim paramAPUCycles As ReportParameter = New ReportParameter("paramAPUCycles", Me.APUTotalCycles)
        paramAPUCycles.Visible = True
        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramAPUCycles})



        ' The aircraft is found by tail number. The code below reads AircraftID from jAircraft
        ' after FindAircraftInWorkDB returns, so every component query depends on the ID that call
        ' leaves there.
        Dim jAircraft As New Aircraft()
        jAircraft.TailNum = TailNum
        jAircraft.FindAircraftInWorkDB(jAircraft.TailNum, jAircraft)

        ' This single list is passed to every selected section's load call and is then sorted and
        ' bound as a whole, so all sections end up in one report dataset.
        Dim jComponents As New System.Collections.ArrayList
        ' This instance is used only to hold the AircraftID and to call the loader; the loaded
        ' rows go into jComponents.
        Dim jComponent As New ACComponent
        jComponent.AircraftID = jAircraft.AircraftID

        ' Each block tests one flag, and the literal fourth argument names that section to the
        ' loader: 1 for the airframe, 2 to 5 for engines 1 to 4, 6 to 9 for propellers 1 to 4, and
        ' 10 for the APU. For example, SectionsToPrint = K_SECTION_AIRFRAME Or K_SECTION_APU runs
        ' only this block and the APU block.
        If (SectionsToPrint And K_SECTION_AIRFRAME) <> 0 Then
            ' ForecastDays is converted again in each block, so a bad value fails at the first
            ' selected section. The final False argument is the same in all ten calls.
            jComponent.LoadComponentsForDueReport(jComponent.AircraftID, CInt(ForecastDays), jComponents, 1, SortedBy, SortOrder, False)
        End If

        If (SectionsToPrint And K_SECTION_ENG1) <> 0 Then
            ' The flag and the literal 2 must stay paired; a mismatch would load another section's
            ' components under engine 1's selection.
            jComponent.LoadComponentsForDueReport(jComponent.AircraftID, CInt(ForecastDays), jComponents, 2, SortedBy, SortOrder, False)
        End If

        If (SectionsToPrint And K_SECTION_ENG2) <> 0 Then
            jComponent.LoadComponentsForDueReport(jComponent.AircraftID, CInt(ForecastDays), jComponents, 3, SortedBy, SortOrder, False)
        End If

        If (SectionsToPrint And K_SECTION_ENG3) <> 0 Then
            jComponent.LoadComponentsForDueReport(jComponent.AircraftID, CInt(ForecastDays), jComponents, 4, SortedBy, SortOrder, False)
        End If

        If (SectionsToPrint And K_SECTION_ENG4) <> 0 Then
            jComponent.LoadComponentsForDueReport(jComponent.AircraftID, CInt(ForecastDays), jComponents, 5, SortedBy, SortOrder, False)
        End If

        If (SectionsToPrint And K_SECTION_PROP1) <> 0 Then
            ' Propellers start at 6, continuing the numbering after the four engines.
            jComponent.LoadComponentsForDueReport(jComponent.AircraftID, CInt(ForecastDays), jComponents, 6, SortedBy, SortOrder, False)
        End If

        If (SectionsToPrint And K_SECTION_PROP2) <> 0 Then
            jComponent.LoadComponentsForDueReport(jComponent.AircraftID, CInt(ForecastDays), jComponents, 7, SortedBy, SortOrder, False)
        End If

        If (SectionsToPrint And K_SECTION_PROP3) <> 0 Then
            jComponent.LoadComponentsForDueReport(jComponent.AircraftID, CInt(ForecastDays), jComponents, 8, SortedBy, SortOrder, False)
        End If

        If (SectionsToPrint And K_SECTION_PROP4) <> 0 Then
            jComponent.LoadComponentsForDueReport(jComponent.AircraftID, CInt(ForecastDays), jComponents, 9, SortedBy, SortOrder, False)
        End If

        If (SectionsToPrint And K_SECTION_APU) <> 0 Then
            ' The APU is the last section, number 10.
            jComponent.LoadComponentsForDueReport(jComponent.AircraftID, CInt(ForecastDays), jComponents, 10, SortedBy, SortOrder, False)
        End If

        ' A separate ACComponent instance runs the sort; it does not need an AircraftID because it
        ' works only on the list passed in.
        Dim jACComponent As New ACComponent

        ' Runs once, after every selected section has been appended, with the same SortedBy and
        ' SortOrder the loads received.
        jACComponent.SortComponentsArray(jComponents, SortedBy, SortOrder)

        ' The aircraft binding source gets a single object, not a list, so the report's aircraft
        ' dataset has one record.
        AircraftBindingSource.DataSource = jAircraft
        ' This binding source is the one registered with the report under the data set name
        ' "ZalvoNia_ACComponent", so that name must match the data set in the .rdlc. Its design-time
        ' type ACComponent supplies the field list, and here the runtime ArrayList takes that
        ' type's place.
        ACComponentBindingSource.DataSource = jComponents
        ' Print layout shows the report as pages as they would print, not as one continuous
        ' scrolling view.
        ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
        ' Update only repaints the control; the report itself is processed by RefreshReport below.
        ReportViewer1.Update()
        ' Must come after both data sources and all parameters are set. Calling it earlier would
        ' render with missing parameters or an empty component list.
        ReportViewer1.RefreshReport()


    End Sub
End Class
