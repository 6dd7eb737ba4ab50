''' <summary>
''' Report window for the due list by section. The caller fills the public properties, which store
''' values with no checks. Load pushes the header values to the report as parameters and fills the
''' component list for the selected sections.
''' </summary>
Public Class RBDueListBySection
    ''' <summary>
    ''' First engine's header strings, in the six-field order Mfg, Model, SerialNum, HourMeter,
    ''' TotalHours, TotalCycles that each later engine, propeller and APU block repeats. All of
    ''' these fields start as Nothing and change only through their property setters.
    ''' </summary>
    Private _Eng1Mfg As String
    Private _Eng1Model As String
    Private _Eng1SerialNum As String
    Private _Eng1HourMeter As String
    Private _Eng1TotalHours As String
    Private _Eng1TotalCycles As String
    ''' <summary>
    ''' Second engine block. Load reads it only through the Eng2 properties when it builds the
    ''' paramEng2 parameters.
    ''' </summary>
    Private _Eng2Mfg As String
    Private _Eng2Model As String
    Private _Eng2SerialNum As String
    Private _Eng2HourMeter As String
    Private _Eng2TotalHours As String
    Private _Eng2TotalCycles As String
    ''' <summary>
    ''' Third engine block. Nothing in this form compares or combines it with the other engines, so
    ''' each block can be set or left unset on its own.
    ''' </summary>
    Private _Eng3Mfg As String
    Private _Eng3Model As String
    Private _Eng3SerialNum As String
    Private _Eng3HourMeter As String
    Private _Eng3TotalHours As String
    Private _Eng3TotalCycles As String
    ''' <summary>
    ''' Fourth engine block, the last of the engine groups. Load reads it after engines one to three
    ''' and before the first propeller.
    ''' </summary>
    Private _Eng4Mfg As String
    Private _Eng4Model As String
    Private _Eng4SerialNum As String
    Private _Eng4HourMeter As String
    Private _Eng4TotalHours As String
    Private _Eng4TotalCycles As String
    ''' <summary>
    ''' First propeller block. Its values end up only in paramProp1 report parameters. Component
    ''' rows for propeller 1 are chosen by the section mask instead.
    ''' </summary>
    Private _Prop1Mfg As String
    Private _Prop1Model As String
    Private _Prop1SerialNum As String
    Private _Prop1HourMeter As String
    Private _Prop1TotalHours As String
    Private _Prop1TotalCycles As String
    ''' <summary>
    ''' Second propeller block, which Load reads into the paramProp2 parameters.
    ''' </summary>
    Private _Prop2Mfg As String
    Private _Prop2Model As String
    Private _Prop2SerialNum As String
    Private _Prop2HourMeter As String
    Private _Prop2TotalHours As String
    Private _Prop2TotalCycles As String
    ''' <summary>
    ''' Third propeller block, which Load reads into the paramProp3 parameters.
    ''' </summary>
    Private _Prop3Mfg As String
    Private _Prop3Model As String
    Private _Prop3SerialNum As String
    Private _Prop3HourMeter As String
    Private _Prop3TotalHours As String
    Private _Prop3TotalCycles As String
    ''' <summary>
    ''' Fourth propeller block, which Load reads into the paramProp4 parameters just before the APU
    ''' group.
    ''' </summary>
    Private _Prop4Mfg As String
    Private _Prop4Model As String
    Private _Prop4SerialNum As String
    Private _Prop4HourMeter As String
    Private _Prop4TotalHours As String
    Private _Prop4TotalCycles As String
    ''' <summary>
    ''' APU header strings, the last group of header fields. Load sends them after all four
    ''' propellers, under paramAPU names.
    ''' </summary>
    Private _APUMfg As String
    Private _APUModel As String
    Private _APUSerialNum As String
    Private _APUHourMeter As String
    Private _APUTotalHours As String
    Private _APUTotalCycles As String
    ''' <summary>
    ''' SectionsToPrint holds the section bit mask read in Load. Its default of 0 selects no
    ''' section.
    ''' </summary>
    Private m_nSectionsToPrint As Int32 = 0
    Private m_nSections As Int32 = 0
    ''' <summary>
    ''' SortOrder and SortedBy are integer codes that are passed unchanged to the component loader
    ''' and the sorter. Their meaning is defined there, not in this form.
    ''' </summary>
    Private m_nSortOrder As Int32 = 0
    ''' <summary>
    ''' Stays 0 when the caller never sets SortedBy. In that case 0 is the value every load call and
    ''' the sort receive.
    ''' </summary>
    Private m_nSortedBy As Int32 = 0
    ''' <summary>
    ''' TailNum is the key for the aircraft lookup in Load as well as a header value on the report.
    ''' </summary>
    Private m_sTailNum As String
    ''' <summary>
    ''' The airframe fields from here to m_sAFHourMeter each back an AF property. In Load each
    ''' becomes a paramAF parameter with the same suffix, so for example AFSerialNum goes out as
    ''' paramAFSerialNum.
    ''' </summary>
    Private m_sAFMfg As String
    Private m_sAFModel As String
    Private m_sAFSerialNum As String
    Private m_sAFTotalTime As String
    Private m_sAFCycles As String
    ''' <summary>
    ''' Stored and sent as given. The form uses it for nothing beyond passing it to paramAFRIN.
    ''' </summary>
    Private m_sAFRIN As String
    Private m_sAFHourMeter As String
    ''' <summary>
    ''' The forecast days and the start and end dates are kept as strings and are never parsed in
    ''' this form. ForecastDays goes both to the report and to every component load call.
    ''' </summary>
    Private m_sForecastDays As String
    ''' <summary>
    ''' Start and end dates travel only to paramStartDate and paramEndDate. They do not narrow the
    ''' component loads, which take ForecastDays instead.
    ''' </summary>
    Private m_sStartDate As String
    ''' <summary>
    ''' No order between the two dates is enforced in this form, because neither value is ever
    ''' turned into a date.
    ''' </summary>
    Private m_sEndDate As String
    Private m_AFLandings As String

    ''' <summary>
    ''' Bit mask of the sections to load. Load shows which bit belongs to which section.
    ''' </summary>
    Public Property SectionsToPrint() As Int32
        Get
            Return m_nSectionsToPrint
        End Get
        Set(ByVal Value As Int32)
            m_nSectionsToPrint = Value
        End Set
    End Property

    Public Property Sections() As Int32
        Get
            Return m_nSections
        End Get
        Set(ByVal Value As Int32)
            m_nSections = Value
        End Set
    End Property
    ''' <summary>
    ''' One setting feeds both the section load calls and the single sort call in Load. Within one
    ''' load pass, the two stages therefore always receive the same code.
    ''' </summary>
    Public Property SortOrder() As Int32
        Get
            Return m_nSortOrder
        End Get
        Set(ByVal Value As Int32)
            m_nSortOrder = Value
        End Set
    End Property

    ''' <summary>
    ''' Passed next to SortOrder in every load call and in the sort. In both places the argument
    ''' order is SortedBy first, then SortOrder, which matters if either method signature changes.
    ''' </summary>
    Public Property SortedBy() As Int32
        Get
            Return m_nSortedBy
        End Get
        Set(ByVal Value As Int32)
            m_nSortedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' The same TailNum value is shown on the report as paramTailNum and copied into the Aircraft
    ''' object for the database lookup. The header therefore shows the tail number that was looked
    ''' up.
    ''' </summary>
    Public Property TailNum() As String
        Get
            Return m_sTailNum
        End Get
        Set(ByVal value As String)
            m_sTailNum = value
        End Set
    End Property
    ''' <summary>
    ''' Goes to paramAFMfg unchanged. Like the other AF properties it has no effect on the aircraft
    ''' lookup, which uses TailNum alone.
    ''' </summary>
    Public Property AFMfg() As String
        Get
            Return m_sAFMfg
        End Get
        Set(ByVal value As String)
            m_sAFMfg = value
        End Set
    End Property
    Public Property AFModel() As String
        Get
            Return m_sAFModel
        End Get
        Set(ByVal value As String)
            m_sAFModel = value
        End Set
    End Property
    Public Property AFSerialNum() As String
        Get
            Return m_sAFSerialNum
        End Get
        Set(ByVal value As String)
            m_sAFSerialNum = value
        End Set
    End Property
    ''' <summary>
    ''' Display string only. No arithmetic is done on it, so its units and formatting are whatever
    ''' the caller supplies.
    ''' </summary>
    Public Property AFTotalTime() As String
        Get
            Return m_sAFTotalTime
        End Get
        Set(ByVal value As String)
            m_sAFTotalTime = value
        End Set
    End Property
    ''' <summary>
    ''' Feeds paramAFCycles. The property name and the parameter name differ only by the param
    ''' prefix.
    ''' </summary>
    Public Property AFCycles() As String
        Get
            Return m_sAFCycles
        End Get
        Set(ByVal value As String)
            m_sAFCycles = value
        End Set
    End Property
    ''' <summary>
    ''' Backs paramAFRIN and nothing else in this form.
    ''' </summary>
    Public Property AFRIN() As String
        Get
            Return m_sAFRIN
        End Get
        Set(ByVal value As String)
            m_sAFRIN = value
        End Set
    End Property
    ''' <summary>
    ''' Sent as paramAFHourMeter, the last airframe parameter Load sets, after the forecast and date
    ''' parameters.
    ''' </summary>
    Public Property AFHourMeter() As String
        Get
            Return m_sAFHourMeter
        End Get
        Set(ByVal value As String)
            m_sAFHourMeter = value
        End Set
    End Property
    Public Property AFLandings() As String
        Get
            Return m_AFLandings
        End Get
        Set(ByVal value As String)
            m_AFLandings = value
        End Set
    End Property

    ''' <summary>
    ''' Passed unchanged as a string to the report and to the component loader. Nothing here checks
    ''' that it holds a number.
    ''' </summary>
    Public Property ForecastDays() As String
        Get
            Return m_sForecastDays
        End Get
        Set(ByVal value As String)
            m_sForecastDays = value
        End Set
    End Property

    ''' <summary>
    ''' StartDate and EndDate are display values for the report header. No code here derives them
    ''' from ForecastDays, nor ForecastDays from them.
    ''' </summary>
    Public Property StartDate() As String
        Get
            Return m_sStartDate
        End Get
        Set(ByVal value As String)
            m_sStartDate = value
        End Set
    End Property
    Public Property EndDate() As String
        Get
            Return m_sEndDate
        End Get
        Set(ByVal value As String)
            m_sEndDate = value
        End Set
    End Property
    ''' <summary>
    ''' The engine, propeller and APU properties are display strings that go straight into report
    ''' parameters. None of them affects which components are loaded.
    ''' </summary>
    Public Property Eng1Mfg() As String
        Get
            Return _Eng1Mfg
        End Get
        Set(ByVal value As String)
            _Eng1Mfg = value
        End Set
    End Property
    Public Property Eng1Model() As String
        Get
            Return _Eng1Model
        End Get
        Set(ByVal value As String)
            _Eng1Model = value
        End Set
    End Property
    Public Property Eng1SerialNum() As String
        Get
            Return _Eng1SerialNum
        End Get
        Set(ByVal value As String)
            _Eng1SerialNum = value
        End Set
    End Property
    Public Property Eng1HourMeter() As String
        Get
            Return _Eng1HourMeter
        End Get
        Set(ByVal value As String)
            _Eng1HourMeter = value
        End Set
    End Property
    Public Property Eng1TotalHours() As String
        Get
            Return _Eng1TotalHours
        End Get
        Set(ByVal value As String)
            _Eng1TotalHours = value
        End Set
    End Property
    Public Property Eng1TotalCycles() As String
        Get
            Return _Eng1TotalCycles
        End Get
        Set(ByVal value As String)
            _Eng1TotalCycles = value
        End Set
    End Property
    Public Property Eng2Mfg() As String
        Get
            Return _Eng2Mfg
        End Get
        Set(ByVal value As String)
            _Eng2Mfg = value
        End Set
    End Property
    Public Property Eng2Model() As String
        Get
            Return _Eng2Model
        End Get
        Set(ByVal value As String)
            _Eng2Model = value
        End Set
    End Property
    Public Property Eng2SerialNum() As String
        Get
            Return _Eng2SerialNum
        End Get
        Set(ByVal value As String)
            _Eng2SerialNum = value
        End Set
    End Property
    Public Property Eng2HourMeter() As String
        Get
            Return _Eng2HourMeter
        End Get
        Set(ByVal value As String)
            _Eng2HourMeter = value
        End Set
    End Property
    Public Property Eng2TotalHours() As String
        Get
            Return _Eng2TotalHours
        End Get
        Set(ByVal value As String)
            _Eng2TotalHours = value
        End Set
    End Property
    Public Property Eng2TotalCycles() As String
        Get
            Return _Eng2TotalCycles
        End Get
        Set(ByVal value As String)
            _Eng2TotalCycles = value
        End Set
    End Property
    Public Property Eng3Mfg() As String
        Get
            Return _Eng3Mfg
        End Get
        Set(ByVal value As String)
            _Eng3Mfg = value
        End Set
    End Property
    Public Property Eng3Model() As String
        Get
            Return _Eng3Model
        End Get
        Set(ByVal value As String)
            _Eng3Model = value
        End Set
    End Property
    Public Property Eng3SerialNum() As String
        Get
            Return _Eng3SerialNum
        End Get
        Set(ByVal value As String)
            _Eng3SerialNum = value
        End Set
    End Property
    Public Property Eng3HourMeter() As String
        Get
            Return _Eng3HourMeter
        End Get
        Set(ByVal value As String)
            _Eng3HourMeter = value
        End Set
    End Property
    Public Property Eng3TotalHours() As String
        Get
            Return _Eng3TotalHours
        End Get
        Set(ByVal value As String)
            _Eng3TotalHours = value
        End Set
    End Property
    Public Property Eng3TotalCycles() As String
        Get
            Return _Eng3TotalCycles
        End Get
        Set(ByVal value As String)
            _Eng3TotalCycles = value
        End Set
    End Property
    Public Property Eng4Mfg() As String
        Get
            Return _Eng4Mfg
        End Get
        Set(ByVal value As String)
            _Eng4Mfg = value
        End Set
    End Property
    Public Property Eng4Model() As String
        Get
            Return _Eng4Model
        End Get
        Set(ByVal value As String)
            _Eng4Model = value
        End Set
    End Property
    Public Property Eng4SerialNum() As String
        Get
            Return _Eng4SerialNum
        End Get
        Set(ByVal value As String)
            _Eng4SerialNum = value
        End Set
    End Property
    Public Property Eng4HourMeter() As String
        Get
            Return _Eng4HourMeter
        End Get
        Set(ByVal value As String)
            _Eng4HourMeter = value
        End Set
    End Property
    Public Property Eng4TotalHours() As String
        Get
            Return _Eng4TotalHours
        End Get
        Set(ByVal value As String)
            _Eng4TotalHours = value
        End Set
    End Property
    Public Property Eng4TotalCycles() As String
        Get
            Return _Eng4TotalCycles
        End Get
        Set(ByVal value As String)
            _Eng4TotalCycles = value
        End Set
    End Property
    ''' <summary>
    ''' Propeller properties follow the engine pattern exactly. Adding a field to one propeller
    ''' means adding it to all four and to the matching block in Load.
    ''' </summary>
    Public Property Prop1Mfg() As String
        Get
            Return _Prop1Mfg
        End Get
        Set(ByVal value As String)
            _Prop1Mfg = value
        End Set
    End Property
    Public Property Prop1Model() As String
        Get
            Return _Prop1Model
        End Get
        Set(ByVal value As String)
            _Prop1Model = value
        End Set
    End Property
    Public Property Prop1SerialNum() As String
        Get
            Return _Prop1SerialNum
        End Get
        Set(ByVal value As String)
            _Prop1SerialNum = value
        End Set
    End Property
    Public Property Prop1HourMeter() As String
        Get
            Return _Prop1HourMeter
        End Get
        Set(ByVal value As String)
            _Prop1HourMeter = value
        End Set
    End Property
    Public Property Prop1TotalHours() As String
        Get
            Return _Prop1TotalHours
        End Get
        Set(ByVal value As String)
            _Prop1TotalHours = value
        End Set
    End Property
    Public Property Prop1TotalCycles() As String
        Get
            Return _Prop1TotalCycles
        End Get
        Set(ByVal value As String)
            _Prop1TotalCycles = value
        End Set
    End Property
    Public Property Prop2Mfg() As String
        Get
            Return _Prop2Mfg
        End Get
        Set(ByVal value As String)
            _Prop2Mfg = value
        End Set
    End Property
    Public Property Prop2Model() As String
        Get
            Return _Prop2Model
        End Get
        Set(ByVal value As String)
            _Prop2Model = value
        End Set
    End Property
    Public Property Prop2SerialNum() As String
        Get
            Return _Prop2SerialNum
        End Get
        Set(ByVal value As String)
            _Prop2SerialNum = value
        End Set
    End Property
    Public Property Prop2HourMeter() As String
        Get
            Return _Prop2HourMeter
        End Get
        Set(ByVal value As String)
            _Prop2HourMeter = value
        End Set
    End Property
    Public Property Prop2TotalHours() As String
        Get
            Return _Prop2TotalHours
        End Get
        Set(ByVal value As String)
            _Prop2TotalHours = value
        End Set
    End Property
    Public Property Prop2TotalCycles() As String
        Get
            Return _Prop2TotalCycles
        End Get
        Set(ByVal value As String)
            _Prop2TotalCycles = value
        End Set
    End Property
    Public Property Prop3Mfg() As String
        Get
            Return _Prop3Mfg
        End Get
        Set(ByVal value As String)
            _Prop3Mfg = value
        End Set
    End Property
    Public Property Prop3Model() As String
        Get
            Return _Prop3Model
        End Get
        Set(ByVal value As String)
            _Prop3Model = value
        End Set
    End Property
    Public Property Prop3SerialNum() As String
        Get
            Return _Prop3SerialNum
        End Get
        Set(ByVal value As String)
            _Prop3SerialNum = value
        End Set
    End Property
    Public Property Prop3HourMeter() As String
        Get
            Return _Prop3HourMeter
        End Get
        Set(ByVal value As String)
            _Prop3HourMeter = value
        End Set
    End Property
    Public Property Prop3TotalHours() As String
        Get
            Return _Prop3TotalHours
        End Get
        Set(ByVal value As String)
            _Prop3TotalHours = value
        End Set
    End Property
    Public Property Prop3TotalCycles() As String
        Get
            Return _Prop3TotalCycles
        End Get
        Set(ByVal value As String)
            _Prop3TotalCycles = value
        End Set
    End Property
    Public Property Prop4Mfg() As String
        Get
            Return _Prop4Mfg
        End Get
        Set(ByVal value As String)
            _Prop4Mfg = value
        End Set
    End Property
    Public Property Prop4Model() As String
        Get
            Return _Prop4Model
        End Get
        Set(ByVal value As String)
            _Prop4Model = value
        End Set
    End Property
    Public Property Prop4SerialNum() As String
        Get
            Return _Prop4SerialNum
        End Get
        Set(ByVal value As String)
            _Prop4SerialNum = value
        End Set
    End Property
    Public Property Prop4HourMeter() As String
        Get
            Return _Prop4HourMeter
        End Get
        Set(ByVal value As String)
            _Prop4HourMeter = value
        End Set
    End Property
    Public Property Prop4TotalHours() As String
        Get
            Return _Prop4TotalHours
        End Get
        Set(ByVal value As String)
            _Prop4TotalHours = value
        End Set
    End Property
    Public Property Prop4TotalCycles() As String
        Get
            Return _Prop4TotalCycles
        End Get
        Set(ByVal value As String)
            _Prop4TotalCycles = value
        End Set
    End Property
    ''' <summary>
    ''' The APU properties mirror the six of a single engine. There is only one APU group, and Load
    ''' reads it last among the header values.
    ''' </summary>
    Public Property APUMfg() As String
        Get
            Return _APUMfg
        End Get
        Set(ByVal value As String)
            _APUMfg = value
        End Set
    End Property
    Public Property APUModel() As String
        Get
            Return _APUModel
        End Get
        Set(ByVal value As String)
            _APUModel = value
        End Set
    End Property
    Public Property APUSerialNum() As String
        Get
            Return _APUSerialNum
        End Get
        Set(ByVal value As String)
            _APUSerialNum = value
        End Set
    End Property
    Public Property APUHourMeter() As String
        Get
            Return _APUHourMeter
        End Get
        Set(ByVal value As String)
            _APUHourMeter = value
        End Set
    End Property
    Public Property APUTotalHours() As String
        Get
            Return _APUTotalHours
        End Get
        Set(ByVal value As String)
            _APUTotalHours = value
        End Set
    End Property
    ''' <summary>
    ''' Sent as paramAPUCycles, the final header parameter set before the aircraft lookup begins.
    ''' </summary>
    Public Property APUTotalCycles() As String
        Get
            Return _APUTotalCycles
        End Get
        Set(ByVal value As String)
            _APUTotalCycles = value
        End Set
    End Property

    ''' <summary>
    ''' Load reads every header property and the section, sort and forecast settings in one pass.
    ''' The caller must set all of them before the form is shown, because values set afterwards are
    ''' not read again.
    ''' </summary>
    Private Sub RBDueListBySection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Only ReportViewer1 is passed, so the OSSkin skin is removed from the viewer alone.
        SkinSoft.OSSkin.OSSkin.RemoveSkin(ReportViewer1, False)
        ' The window opens maximized whatever the designer's 586 by 357 size.
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        ' Report Viewer loads an image from a file URI only while external images are enabled, and
        ' the logo parameter below depends on this. The designer sets the same flag.
        Me.ReportViewer1.LocalReport.EnableExternalImages = True

        ' Loader for every selected section. It is used only for its AircraftID and its load
        ' method, and the report is never bound to it.
        Dim oACComponent1 As ACComponent
        ' A second, separate instance whose only job in this method is the sort. It is created
        ' after every load call has finished.
        Dim oACComponent2 As ACComponent
        ' The one list that all section loads fill, the sort reorders and ACComponentBindingSource
        ' finally exposes to the report.
        Dim AL_ACComponent As ArrayList
        ' Filled by the tail number lookup and later bound to AircraftBindingSource. The aircraft
        ' binding source receives this object rather than the header property values.
        Dim oAircraft As Aircraft
        'Update report header variables

        Dim sPath As String = "file:///" + My.Application.Info.DirectoryPath + "\logo.bmp"
        ' The logo reaches the report only as this string parameter, not as embedded image data.
        Dim paramLogoPath As New Microsoft.Reporting.WinForms.ReportParameter("paramLogoPath", sPath)
        ' Every parameter in Load gets Visible set to True before it is passed in. A new parameter
        ' added here should follow the same pattern as its neighbours.
        paramLogoPath.Visible = True
        ' Each parameter is set by its own SetParameters call. Every name must match a parameter
        ' defined in the embedded DueListBySectionRpt.rdlc, or Report Viewer throws when it is
        ' set. Values are passed as given, with no formatting or parsing here.
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramLogoPath})

        ' The header tail number is the caller's TailNum exactly as set, not the value held in the
        ' Aircraft object after the lookup further down.
        Dim paramTailNum As New Microsoft.Reporting.WinForms.ReportParameter("paramTailNum", TailNum)
        paramTailNum.Visible = True
        ' With one SetParameters call per parameter, this method makes 57 such calls in total,
        ' each naming a single parameter.
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramTailNum})

        'Update frame parameters
        Dim paramAFMfg As New Microsoft.Reporting.WinForms.ReportParameter("paramAFMfg", AFMfg)
        paramAFMfg.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramAFMfg})

        Dim paramAFModel As New Microsoft.Reporting.WinForms.ReportParameter("paramAFModel", AFModel)
        paramAFModel.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramAFModel})

        Dim paramAFSerialNum As New Microsoft.Reporting.WinForms.ReportParameter("paramAFSerialNum", AFSerialNum)
        paramAFSerialNum.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramAFSerialNum})

        ' Airframe total time keeps the TotalTime name on both sides. Only the engine, propeller
        ' and APU groups pair a TotalHours property with a TotalTime parameter.
        Dim paramAFTotalTime As New Microsoft.Reporting.WinForms.ReportParameter("paramAFTotalTime", AFTotalTime)
        paramAFTotalTime.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramAFTotalTime})

        ' Airframe cycles go to paramAFCycles, mirroring the Cycles parameters of the engine,
        ' propeller and APU groups set further down.
        Dim paramAFCycles As New Microsoft.Reporting.WinForms.ReportParameter("paramAFCycles", AFCycles)
        paramAFCycles.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramAFCycles})

        Dim paramAFRIN As New Microsoft.Reporting.WinForms.ReportParameter("paramAFRIN", AFRIN)
        paramAFRIN.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramAFRIN})

        Dim paramForecastDays As New Microsoft.Reporting.WinForms.ReportParameter("paramForecastDays", ForecastDays)
        paramForecastDays.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramForecastDays})

        Dim paramStartDate As New Microsoft.Reporting.WinForms.ReportParameter("paramStartDate", StartDate)
        paramStartDate.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramStartDate})

        Dim paramEndDate As New Microsoft.Reporting.WinForms.ReportParameter("paramEndDate", EndDate)
        paramEndDate.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramEndDate})

        ' The airframe hour meter is set after the forecast and date parameters rather than with
        ' the other airframe values, still in its own SetParameters call.
        Dim paramAFHourMeter As New Microsoft.Reporting.WinForms.ReportParameter("paramAFHourMeter", AFHourMeter)
        paramAFHourMeter.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramAFHourMeter})

        'Update engine 1 parameters
        Dim paramEng1Mfg As New Microsoft.Reporting.WinForms.ReportParameter("paramEng1Mfg", Eng1Mfg)
        paramEng1Mfg.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramEng1Mfg})

        Dim paramEng1Model As New Microsoft.Reporting.WinForms.ReportParameter("paramEng1Model", Eng1Model)
        paramEng1Model.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramEng1Model})

        Dim paramEng1SerialNum As New Microsoft.Reporting.WinForms.ReportParameter("paramEng1SerialNum", Eng1SerialNum)
        paramEng1SerialNum.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramEng1SerialNum})

        ' The report parameter is named TotalTime while the source property is TotalHours. Cycles
        ' parameters take the TotalCycles properties in the same way. This pairing repeats for
        ' every engine, every propeller and the APU, so keep the report-side names when renaming
        ' either side.
        Dim paramEng1TotalTime As New Microsoft.Reporting.WinForms.ReportParameter("paramEng1TotalTime", Eng1TotalHours)
        paramEng1TotalTime.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramEng1TotalTime})

        Dim paramEng1Cycles As New Microsoft.Reporting.WinForms.ReportParameter("paramEng1Cycles", Eng1TotalCycles)
        paramEng1Cycles.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramEng1Cycles})

        'Update engine 2 parameters
        Dim paramEng2Mfg As New Microsoft.Reporting.WinForms.ReportParameter("paramEng2Mfg", Eng2Mfg)
        paramEng2Mfg.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramEng2Mfg})

        Dim paramEng2Model As New Microsoft.Reporting.WinForms.ReportParameter("paramEng2Model", Eng2Model)
        paramEng2Model.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramEng2Model})

        Dim paramEng2SerialNum As New Microsoft.Reporting.WinForms.ReportParameter("paramEng2SerialNum", Eng2SerialNum)
        paramEng2SerialNum.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramEng2SerialNum})

        Dim paramEng2TotalTime As New Microsoft.Reporting.WinForms.ReportParameter("paramEng2TotalTime", Eng2TotalHours)
        paramEng2TotalTime.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramEng2TotalTime})

        Dim paramEng2Cycles As New Microsoft.Reporting.WinForms.ReportParameter("paramEng2Cycles", Eng2TotalCycles)
        paramEng2Cycles.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramEng2Cycles})

        'Update engine 3 parameters
        Dim paramEng3Mfg As New Microsoft.Reporting.WinForms.ReportParameter("paramEng3Mfg", Eng3Mfg)
        paramEng3Mfg.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramEng3Mfg})

        Dim paramEng3Model As New Microsoft.Reporting.WinForms.ReportParameter("paramEng3Model", Eng3Model)
        paramEng3Model.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramEng3Model})

        Dim paramEng3SerialNum As New Microsoft.Reporting.WinForms.ReportParameter("paramEng3SerialNum", Eng3SerialNum)
        paramEng3SerialNum.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramEng3SerialNum})

        Dim paramEng3TotalTime As New Microsoft.Reporting.WinForms.ReportParameter("paramEng3TotalTime", Eng3TotalHours)
        paramEng3TotalTime.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramEng3TotalTime})

        Dim paramEng3Cycles As New Microsoft.Reporting.WinForms.ReportParameter("paramEng3Cycles", Eng3TotalCycles)
        paramEng3Cycles.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramEng3Cycles})

        'Update engine 4 parameters
        Dim paramEng4Mfg As New Microsoft.Reporting.WinForms.ReportParameter("paramEng4Mfg", Eng4Mfg)
        paramEng4Mfg.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramEng4Mfg})

        Dim paramEng4Model As New Microsoft.Reporting.WinForms.ReportParameter("paramEng4Model", Eng4Model)
        paramEng4Model.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramEng4Model})

        Dim paramEng4SerialNum As New Microsoft.Reporting.WinForms.ReportParameter("paramEng4SerialNum", Eng4SerialNum)
        paramEng4SerialNum.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramEng4SerialNum})

        Dim paramEng4TotalTime As New Microsoft.Reporting.WinForms.ReportParameter("paramEng4TotalTime", Eng4TotalHours)
        paramEng4TotalTime.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramEng4TotalTime})

        Dim paramEng4Cycles As New Microsoft.Reporting.WinForms.ReportParameter("paramEng4Cycles", Eng4TotalCycles)
        paramEng4Cycles.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramEng4Cycles})

        'Update prop 1 parameters
        Dim paramProp1Mfg As New Microsoft.Reporting.WinForms.ReportParameter("paramProp1Mfg", Prop1Mfg)
        paramProp1Mfg.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramProp1Mfg})

        Dim paramProp1Model As New Microsoft.Reporting.WinForms.ReportParameter("paramProp1Model", Prop1Model)
        paramProp1Model.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramProp1Model})

        Dim paramProp1SerialNum As New Microsoft.Reporting.WinForms.ReportParameter("paramProp1SerialNum", Prop1SerialNum)
        paramProp1SerialNum.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramProp1SerialNum})

        Dim paramProp1TotalTime As New Microsoft.Reporting.WinForms.ReportParameter("paramProp1TotalTime", Prop1TotalHours)
        paramProp1TotalTime.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramProp1TotalTime})

        Dim paramProp1Cycles As New Microsoft.Reporting.WinForms.ReportParameter("paramProp1Cycles", Prop1TotalCycles)
        paramProp1Cycles.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramProp1Cycles})

        'Update prop 2 parameters
        Dim paramProp2Mfg As New Microsoft.Reporting.WinForms.ReportParameter("paramProp2Mfg", Prop2Mfg)
        paramProp2Mfg.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramProp2Mfg})

        Dim paramProp2Model As New Microsoft.Reporting.WinForms.ReportParameter("paramProp2Model", Prop2Model)
        paramProp2Model.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramProp2Model})

        Dim paramProp2SerialNum As New Microsoft.Reporting.WinForms.ReportParameter("paramProp2SerialNum", Prop2SerialNum)
        paramProp2SerialNum.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramProp2SerialNum})

        Dim paramProp2TotalTime As New Microsoft.Reporting.WinForms.ReportParameter("paramProp2TotalTime", Prop2TotalHours)
        paramProp2TotalTime.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramProp2TotalTime})

        Dim paramProp2Cycles As New Microsoft.Reporting.WinForms.ReportParameter("paramProp2Cycles", Prop2TotalCycles)
        paramProp2Cycles.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramProp2Cycles})

        'Update prop 3 parameters
        Dim paramProp3Mfg As New Microsoft.Reporting.WinForms.ReportParameter("paramProp3Mfg", Prop3Mfg)
        paramProp3Mfg.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramProp3Mfg})

        Dim paramProp3Model As New Microsoft.Reporting.WinForms.ReportParameter("paramProp3Model", Prop3Model)
        paramProp3Model.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramProp3Model})

        Dim paramProp3SerialNum As New Microsoft.Reporting.WinForms.ReportParameter("paramProp3SerialNum", Prop3SerialNum)
        paramProp3SerialNum.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramProp3SerialNum})

        Dim paramProp3TotalTime As New Microsoft.Reporting.WinForms.ReportParameter("paramProp3TotalTime", Prop3TotalHours)
        paramProp3TotalTime.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramProp3TotalTime})

        Dim paramProp3Cycles As New Microsoft.Reporting.WinForms.ReportParameter("paramProp3Cycles", Prop3TotalCycles)
        paramProp3Cycles.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramProp3Cycles})

        'Update prop 4 parameters
        Dim paramProp4Mfg As New Microsoft.Reporting.WinForms.ReportParameter("paramProp4Mfg", Prop4Mfg)
        paramProp4Mfg.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramProp4Mfg})

        Dim paramProp4Model As New Microsoft.Reporting.WinForms.ReportParameter("paramProp4Model", Prop4Model)
        paramProp4Model.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramProp4Model})

        Dim paramProp4SerialNum As New Microsoft.Reporting.WinForms.ReportParameter("paramProp4SerialNum", Prop4SerialNum)
        paramProp4SerialNum.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramProp4SerialNum})

        Dim paramProp4TotalTime As New Microsoft.Reporting.WinForms.ReportParameter("paramProp4TotalTime", Prop4TotalHours)
        paramProp4TotalTime.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramProp4TotalTime})

        Dim paramProp4Cycles As New Microsoft.Reporting.WinForms.ReportParameter("paramProp4Cycles", Prop4TotalCycles)
        paramProp4Cycles.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramProp4Cycles})

        'Update APU parameters
        Dim paramAPUMfg As New Microsoft.Reporting.WinForms.ReportParameter("paramAPUMfg", APUMfg)
        paramAPUMfg.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramAPUMfg})

        Dim paramAPUModel As New Microsoft.Reporting.WinForms.ReportParameter("paramAPUModel", APUModel)
        paramAPUModel.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramAPUModel})

        Dim paramAPUSerialNum As New Microsoft.Reporting.WinForms.ReportParameter("paramAPUSerialNum", APUSerialNum)
        paramAPUSerialNum.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramAPUSerialNum})

        Dim paramAPUTotalTime As New Microsoft.Reporting.WinForms.ReportParameter("paramAPUTotalTime", APUTotalHours)
        paramAPUTotalTime.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramAPUTotalTime})

        Dim paramAPUCycles As New Microsoft.Reporting.WinForms.ReportParameter("paramAPUCycles", APUTotalCycles)
        paramAPUCycles.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramAPUCycles})

        ' A fresh Aircraft is created each time the form loads, so no state from an earlier lookup
        ' carries over.
        oAircraft = New Aircraft
        ' The lookup call reads its tail number back from this property, so it must be assigned
        ' before FindAircraftInWorkDB runs.
        oAircraft.TailNum = TailNum
        ' The aircraft is looked up by tail number and the result is written into oAircraft. Its
        ' AircraftID selects the components below, so TailNum must be set before the form loads.
        oAircraft.FindAircraftInWorkDB(oAircraft.TailNum, oAircraft)

        ' Created empty after the lookup. If no section bit is set, it stays empty but is still
        ' sorted and bound.
        AL_ACComponent = New ArrayList

        ' One ACComponent instance serves as the loader for every section, and each call is given
        ' the same AL_ACComponent list, so rows are gathered in the fixed order of the checks
        ' below. A mask of zero runs no load, and the report gets an empty component list.
        oACComponent1 = New ACComponent
        ' Every load call below passes oACComponent1.AircraftID as its first argument, which is
        ' this copied value. All sections are therefore loaded for the aircraft the lookup
        ' produced.
        oACComponent1.AircraftID = oAircraft.AircraftID
        ' SectionsToPrint is a bit mask in which section n is selected by the bit worth 2 raised
        ' to n, so section 1 is 2 and section 10 is 1024. The Integer result of And is turned into
        ' a Boolean, and any nonzero result counts as selected. For example, 1030 is 1024 + 4 + 2
        ' and loads sections 1, 2 and 10. The bit worth 1 selects nothing in these checks.
        If (SectionsToPrint And K_SECTION_AIRFRAME) Then
            ' Each load call takes the aircraft ID, ForecastDays, the shared list, a section code
            ' from 1 to 10, SortedBy, SortOrder and False. Only the section code changes between
            ' the ten calls, and the airframe uses code 1.
            oACComponent1.LoadComponentsForDueReport(oACComponent1.AircraftID, ForecastDays, AL_ACComponent, 1, SortedBy, SortOrder, False) 'FH
        End If

        ' Engine 1 uses section code 2. With a mask selecting both engine 1 and propeller 1, the
        ' calls run with codes 2 then 6, so engine rows are gathered ahead of propeller rows until
        ' the sort.
        If (SectionsToPrint And K_SECTION_ENG1) Then
            oACComponent1.LoadComponentsForDueReport(oACComponent1.AircraftID, ForecastDays, AL_ACComponent, 2, SortedBy, SortOrder, False) 'Eng1
        End If
        ' Engine 2 uses section code 3. Each check is independent, so any mix of bits can be
        ' selected and no section depends on another.
        If (SectionsToPrint And K_SECTION_ENG2) Then
            oACComponent1.LoadComponentsForDueReport(oACComponent1.AircraftID, ForecastDays, AL_ACComponent, 3, SortedBy, SortOrder, False) 'Eng2
        End If
        ' Engine 3 uses section code 4.
        If (SectionsToPrint And K_SECTION_ENG3) Then
            oACComponent1.LoadComponentsForDueReport(oACComponent1.AircraftID, ForecastDays, AL_ACComponent, 4, SortedBy, SortOrder, False) 'Eng3
        End If
        ' Engine 4 uses section code 5, the last engine section.
        If (SectionsToPrint And K_SECTION_ENG4) Then
            oACComponent1.LoadComponentsForDueReport(oACComponent1.AircraftID, ForecastDays, AL_ACComponent, 5, SortedBy, SortOrder, False) 'Eng4
        End If
        ' Propeller sections run from code 6 for propeller 1 to code 9 for propeller 4.
        If (SectionsToPrint And K_SECTION_PROP1) Then
            oACComponent1.LoadComponentsForDueReport(oACComponent1.AircraftID, ForecastDays, AL_ACComponent, 6, SortedBy, SortOrder, False) 'Prop1
        End If
        ' Propeller 2 uses section code 7.
        If (SectionsToPrint And K_SECTION_PROP2) Then
            oACComponent1.LoadComponentsForDueReport(oACComponent1.AircraftID, ForecastDays, AL_ACComponent, 7, SortedBy, SortOrder, False) 'Prop2
        End If
        ' Propeller 3 uses section code 8.
        If (SectionsToPrint And K_SECTION_PROP3) Then
            oACComponent1.LoadComponentsForDueReport(oACComponent1.AircraftID, ForecastDays, AL_ACComponent, 8, SortedBy, SortOrder, False) 'Prop3
        End If
        ' Propeller 4 uses section code 9.
        If (SectionsToPrint And K_SECTION_PROP4) Then
            oACComponent1.LoadComponentsForDueReport(oACComponent1.AircraftID, ForecastDays, AL_ACComponent, 9, SortedBy, SortOrder, False) 'Prop4
        End If
        ' The APU uses section code 10, the highest code and the last load, so its rows sit at the
        ' end of the list before sorting.
        If (SectionsToPrint And K_SECTION_APU) Then
            oACComponent1.LoadComponentsForDueReport(oACComponent1.AircraftID, ForecastDays, AL_ACComponent, 10, SortedBy, SortOrder, False) 'APU
        End If

        ' Sorting runs once over the combined list after every selected section has been loaded,
        ' so the chosen order applies across rows from all sections, not only within one load
        ' call. SortedBy and SortOrder are passed here unchanged, just as they are to each load
        ' call.
        oACComponent2 = New ACComponent
        ' Nothing is taken back from this call. The report shows whatever order AL_ACComponent
        ' itself holds once the call returns.
        oACComponent2.SortComponentsArray(AL_ACComponent, SortedBy, SortOrder)
        ' The binding sources get their data only after the list is complete and sorted. The
        ' report's ZalvoNia_ACComponent dataset reads through ACComponentBindingSource, so the list
        ' object assigned here is the data the report shows.
        AircraftBindingSource.DataSource = oAircraft
        ' The report shows exactly the rows and order that the loads and the sort left in this
        ' list object.
        ACComponentBindingSource.DataSource = AL_ACComponent

        ' Print layout shows pages as they will print, so page breaks are visible before the user
        ' prints.
        Me.ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)

        'refresh report viewer
        Me.ReportViewer1.Update()
        ' RefreshReport comes last so the report is processed with every parameter and both data
        ' sources already in place. Calling it earlier would process the report before the
        ' component list is bound.
        Me.ReportViewer1.RefreshReport()
    End Sub

End Class
