' Displays a maximized report-viewer form listing an aircraft's components, with the header values
' supplied through properties before the form loads. The caller sets TailNum, the airframe
' strings, the weight figures, Sections, SortedBy and SortOrder. The Load handler turns the
' strings and a logo path into report parameters, looks the aircraft up by tail number, and
' gathers component rows into one ArrayList by calling LoadComponentsForFlightStatusReport once
' for each selected section. The combined list is sorted, bound to ACComponentBindingSource and
' rendered, all inside Load, so property changes made after the form is shown never reach the
' report.
Imports Microsoft.Reporting.WinForms
Imports SkinSoft.OSSkin.OSSkin

Public Class RBFlightStatusReport
    ''' <summary>
    ''' Sort key handed to every section loader and again to the final sort of the combined list;
    ''' stays 0 unless SortedBy is set.
    ''' </summary>
    Private m_nSortBy As Integer = 0
    ''' <summary>
    ''' Sort direction, used alongside m_nSortBy in those same two places; stays 0 unless SortOrder
    ''' is set.
    ''' </summary>
    Private m_nSortOrder As Integer = 0
    ''' <summary>
    ''' Bit mask of sections to load. Load ANDs it with each K_SECTION_ constant, so with the
    ''' default of 0 no loader runs and the report is bound to an empty list.
    ''' </summary>
    Private m_nSectionsToPrint As Integer = 0

    '*********************************************************************************
    '      Properties
    '*********************************************************************************
    Private m_sTailNum As String
    ''' <summary>
    ''' These strings and m_sTailNum are read only in Load, where each becomes the report parameter
    ''' of the matching name; a value never set is passed to the report as is.
    ''' </summary>
    Private m_sAFMfg As String
    Private m_sAFModel As String
    Private m_sAFSerialNum As String
    Private m_sAFTotalTime As String
    Private m_sAFCycles As String
    Private m_sAFRIN As String
    Private m_sAFHourMeter As String
    ''' <summary>
    ''' The weight figures are carried as text and reach the report only as parameters; no
    ''' arithmetic is done on them here.
    ''' </summary>
    Private m_sAFEmptyWeight As String
    Private m_sAFEmptyWeightCG As String
    Private m_sAFUsefulLoad As String

    Public Property EmptyWeight() As String
        Get
            Return m_sAFEmptyWeight
        End Get
        Set(value As String)
            m_sAFEmptyWeight = value
        End Set
    End Property

    Public Property EmptyWeightCG() As String
        Get
            Return m_sAFEmptyWeightCG
        End Get
        Set(value As String)
            m_sAFEmptyWeightCG = value
        End Set
    End Property

    Public Property UsefulLoad() As String
        Get
            Return m_sAFUsefulLoad
        End Get
        Set(value As String)
            m_sAFUsefulLoad = value
        End Set
    End Property

    ''' <summary>
    ''' Load reads the sort settings both through the fields (loader calls) and through these
    ''' properties (final sort); since the properties return the fields, both places see the same
    ''' value.
    ''' </summary>
    Public Property SortedBy() As Integer
        Get
            Return m_nSortBy
        End Get
        Set(value As Integer)
            m_nSortBy = value
        End Set
    End Property

    Public Property SortOrder() As Integer
        Get
            Return m_nSortOrder
        End Get
        Set(value As Integer)
            m_nSortOrder = value
        End Set
    End Property

    ''' <summary>
    ''' Combine K_SECTION_ flags with Or. For example, K_SECTION_AIRFRAME Or K_SECTION_APU makes
    ''' Load call the loader with section numbers 1 and 10 only.
    ''' </summary>
    Public Property Sections() As Integer
        Get
            Return m_nSectionsToPrint
        End Get
        Set(value As Integer)
            m_nSectionsToPrint = value
        End Set
    End Property

    ''' <summary>
    ''' TailNum fills paramTailNum and is also the key used to find the aircraft whose components
    ''' are listed.
    ''' </summary>
    Public Property TailNum() As String
        Get
            Return m_sTailNum
        End Get
        Set(value As String)
            m_sTailNum = value
        End Set
    End Property

    Public Property AFMfg() As String
        Get
            Return m_sAFMfg
        End Get
        Set(value As String)
            m_sAFMfg = value
        End Set
    End Property

    Public Property AFModel() As String
        Get
            Return m_sAFModel
        End Get
        Set(value As String)
            m_sAFModel = value
        End Set
    End Property

    Public Property AFSerialNum() As String
        Get
            Return m_sAFSerialNum
        End Get
        Set(value As String)
            m_sAFSerialNum = value
        End Set
    End Property

    Public Property AFTotalTime() As String
        Get
            Return m_sAFTotalTime
        End Get
        Set(value As String)
            m_sAFTotalTime = value
        End Set
    End Property

    Public Property AFCycles() As String
        Get
            Return m_sAFCycles
        End Get
        Set(value As String)
            m_sAFCycles = value
        End Set
    End Property

    Public Property AFRIN() As String
        Get
            Return m_sAFRIN
        End Get
        Set(value As String)
            m_sAFRIN = value
        End Set
    End Property

    Public Property AFHourMeter() As String
        Get
            Return m_sAFHourMeter
        End Get
        Set(value As String)
            m_sAFHourMeter = value
        End Set
    End Property

    '**********************************************************************
    '   Form Load Event
    '**********************************************************************
    Private Sub RBFlightStatusReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RemoveSkin(Me.ReportViewer1, False)
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ReportViewer1.LocalReport.EnableExternalImages = True
        Dim logo As String

        logo = "file:///" + My.Application.Info.DirectoryPath() + "\logo.bmp"

        Dim rptParamLogoPath, rptParamTailNumber, rptParamAFMfg, rptParamAFModel, rptParamAFSerialNum As ReportParameter
        Dim rptParamAFTotalTime, rptParamAFCycles, rptParamAFRIN As ReportParameter
        Dim rptParamAFHourMeter, rptParamAFEmptyWeight, rptParamAFEmptyWeightCG As ReportParameter
        Dim rptParamAFUsefulLoad As ReportParameter

        rptParamLogoPath = New ReportParameter("paramLogoPath", logo)
        rptParamLogoPath.Visible = True
        ' Each SetParameters call sets a single parameter, whose name must match one declared in
        ' the report definition. The order among these calls does not matter, but all of them must
        ' come before RefreshReport.
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {rptParamLogoPath})

        '*********************************************************************************
        '   Setup parameters
        '*********************************************************************************
        rptParamTailNumber = New ReportParameter("paramTailNum", TailNum)
        rptParamTailNumber.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {rptParamTailNumber})

        rptParamAFMfg = New ReportParameter("paramAFMfg", AFMfg)
        rptParamAFMfg.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {rptParamAFMfg})

        rptParamAFModel = New ReportParameter("paramAFModel", AFModel)
        rptParamAFModel.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {rptParamAFModel})

        rptParamAFSerialNum = New ReportParameter("paramAFSerialNum", AFSerialNum)
        rptParamAFSerialNum.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {rptParamAFSerialNum})

        rptParamAFTotalTime = New ReportParameter("paramAFTotalTime", AFTotalTime)
        rptParamAFTotalTime.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {rptParamAFTotalTime})

        rptParamAFCycles = New ReportParameter("paramAFCycles", AFCycles)
        rptParamAFCycles.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {rptParamAFCycles})

        rptParamAFRIN = New ReportParameter("paramAFRIN", AFRIN)
        rptParamAFRIN.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {rptParamAFRIN})

        rptParamAFHourMeter = New ReportParameter("paramAFHourMeter", AFHourMeter)
        rptParamAFHourMeter.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {rptParamAFHourMeter})

        ' The three weight parameters are set only by this form; the on-condition report form has
        ' no equivalents.
        rptParamAFEmptyWeight = New ReportParameter("paramAFEmptyWeight", EmptyWeight)
        rptParamAFEmptyWeight.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {rptParamAFEmptyWeight})

        rptParamAFEmptyWeightCG = New ReportParameter("paramAFEmptyWeightCG", EmptyWeightCG)
        rptParamAFEmptyWeightCG.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {rptParamAFEmptyWeightCG})

        rptParamAFUsefulLoad = New ReportParameter("paramAFUsefulLoad", UsefulLoad)
        rptParamAFUsefulLoad.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {rptParamAFUsefulLoad})

        '*********************************************************************************
        '   Create an Aircraft Component instance for updating timestamp on report
        '*********************************************************************************
        Dim ACStatus As ACComponent

        Dim Aircraft As Aircraft
        ' Looks up the aircraft by tail number, passing the same object as the target. AircraftID
        ' is read from it right afterwards, so every loader below uses whatever ID this call
        ' leaves there.
        Aircraft = New Aircraft
        Aircraft.TailNum = Me.TailNum
        Aircraft.FindAircraftInWorkDB(Aircraft.TailNum, Aircraft)

        'get all components for the a/c and store into an array list
        Dim oACComponentsArray As ArrayList
        oACComponentsArray = New ArrayList
        Dim oLoadComponent As ACComponent
        oLoadComponent = New ACComponent
        ' oLoadComponent serves only to call the loader; its AircraftID is passed back into each
        ' call as the first argument.
        oLoadComponent.AircraftID = Aircraft.AircraftID


        '   Get engine related components
        If (Me.Sections And K_SECTION_AIRFRAME) Then
            ' Each block tests one bit of Sections, and a nonzero And result counts as True. All
            ' the blocks append to the same oACComponentsArray, so rows build up in section order
            ' 1 through 10.
            oLoadComponent.LoadComponentsForFlightStatusReport(oLoadComponent.AircraftID, oACComponentsArray, 1, Me.m_nSortBy, Me.m_nSortOrder)
        End If
        '   Get propeller related components
        If (Me.Sections And K_SECTION_ENG1) Then
            oLoadComponent.LoadComponentsForFlightStatusReport(oLoadComponent.AircraftID, oACComponentsArray, 2, Me.m_nSortBy, Me.m_nSortOrder)
        End If

        '   Get Airframe related components
        If (Me.Sections And K_SECTION_ENG2) Then
            oLoadComponent.LoadComponentsForFlightStatusReport(oLoadComponent.AircraftID, oACComponentsArray, 3, Me.m_nSortBy, Me.m_nSortOrder)
        End If

        If (Me.Sections And K_SECTION_ENG3) Then
            oLoadComponent.LoadComponentsForFlightStatusReport(oLoadComponent.AircraftID, oACComponentsArray, 4, Me.m_nSortBy, Me.m_nSortOrder)
        End If

        If (Me.Sections And K_SECTION_ENG4) Then
            oLoadComponent.LoadComponentsForFlightStatusReport(oLoadComponent.AircraftID, oACComponentsArray, 5, Me.m_nSortBy, Me.m_nSortOrder)
        End If

        If (Me.Sections And K_SECTION_PROP1) Then
            oLoadComponent.LoadComponentsForFlightStatusReport(oLoadComponent.AircraftID, oACComponentsArray, 6, Me.m_nSortBy, Me.m_nSortOrder)
        End If

        If (Me.Sections And K_SECTION_PROP2) Then
            oLoadComponent.LoadComponentsForFlightStatusReport(oLoadComponent.AircraftID, oACComponentsArray, 7, Me.m_nSortBy, Me.m_nSortOrder)
        End If

        '   Get time, cycle and inspection components
        If (Me.Sections And K_SECTION_PROP3) Then
            oLoadComponent.LoadComponentsForFlightStatusReport(oLoadComponent.AircraftID, oACComponentsArray, 8, Me.m_nSortBy, Me.m_nSortOrder)
        End If

        '   Get Vor and Check from component
        If (Me.Sections And K_SECTION_PROP4) Then
            oLoadComponent.LoadComponentsForFlightStatusReport(oLoadComponent.AircraftID, oACComponentsArray, 9, Me.m_nSortBy, Me.m_nSortOrder)
        End If

        '   Get ADs and SBs components
        If (Me.Sections And K_SECTION_APU) Then
            oLoadComponent.LoadComponentsForFlightStatusReport(oLoadComponent.AircraftID, oACComponentsArray, 10, Me.m_nSortBy, Me.m_nSortOrder)
        End If

        ACStatus = New ACComponent
        ' Rows arrive grouped by section. This call gets the whole combined list with the same
        ' keys the loaders used, and it is what orders rows across section boundaries.
        ACStatus.SortComponentsArray(oACComponentsArray, Me.SortedBy, Me.SortOrder)
        ' The designer wires the report data source "ZalvoNia_ACComponent" to this binding source, so
        ' this assignment is what feeds the rows to the report.
        Me.ACComponentBindingSource.DataSource = oACComponentsArray

        ' Print layout shows the report paginated the way it would print.
        Me.ReportViewer1.SetDisplayMode(DisplayMode.PrintLayout)
        Me.ReportViewer1.Update()

        ' RefreshReport renders using the parameters and the bound list set above, so it must stay
        ' last.
        Me.ReportViewer1.RefreshReport()
    End Sub
End Class
