' Displays a maximized report-viewer form listing an aircraft's components, with rows supplied by
' LoadOCComponentsForReport. The caller sets TailNum, the airframe strings, Sections, SortedBy and
' SortOrder. The Load handler turns the strings and a logo path into report parameters, finds the
' aircraft by tail number, and appends the rows for each selected section to one ArrayList. That
' list is sorted, bound to ACComponentBindingSource and rendered, all within Load, so properties
' set after the form is shown are not reflected.
Imports SkinSoft.OSSkin.OSSkin
Imports Microsoft.Reporting.WinForms

Public Class RBOnConditionReport
    ''' <summary>
    ''' Sort key passed to each section loader and to the final sort; stays 0 unless SortedBy is
    ''' set.
    ''' </summary>
    Private m_nSortBy As Integer = 0
    ''' <summary>
    ''' Sort direction, used together with m_nSortBy in the same two places; stays 0 unless
    ''' SortOrder is set.
    ''' </summary>
    Private m_nSortOrder As Integer = 0
    ''' <summary>
    ''' Bit mask of sections to load. With the default of 0, every And test in Load fails, no loader
    ''' runs, and the report is bound to an empty list.
    ''' </summary>
    Private m_nSectionsToPrint As Integer = 0

    '*********************************************************************************
    '      Properties
    '*********************************************************************************
    Private m_sTailNum As String
    ''' <summary>
    ''' These strings and m_sTailNum are read only in Load, where each is passed as is to the report
    ''' parameter of the matching name.
    ''' </summary>
    Private m_sAFMfg As String
    Private m_sAFModel As String
    Private m_sAFSerialNum As String
    Private m_sAFTotalTime As String
    Private m_sAFCycles As String
    Private m_sAFRIN As String
    Private m_sAFHourMeter As String

    ''' <summary>
    ''' The property and its field always hold the same value, so the loader calls (field) and the
    ''' final sort (property) use identical keys.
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
    ''' Build this from K_SECTION_ flags with Or. For example, K_SECTION_ENG1 Or K_SECTION_PROP1
    ''' makes Load call the loader with section numbers 2 and 6.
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
    ''' TailNum fills paramTailNum and is also the lookup key for the aircraft whose components are
    ''' loaded.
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
    Private Sub RBOnConditionReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RemoveSkin(Me.ReportViewer1, False)
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ReportViewer1.LocalReport.EnableExternalImages = True
        Dim logo As String

        logo = "file:///" + My.Application.Info.DirectoryPath() + "\logo.bmp"

        Dim rptParamLogoPath, rptParamTailNumber, rptParamAFMfg, rptParamAFModel, rptParamAFSerialNum As ReportParameter
        Dim rptParamAFTotalTime, rptParamAFCycles, rptParamAFRIN As ReportParameter
        Dim rptParamAFHourMeter As ReportParameter

        rptParamLogoPath = New ReportParameter("paramLogoPath", logo)
        rptParamLogoPath.Visible = True
        ' One parameter is set per call, and each name must be declared in the report definition.
        ' All of these must be set before RefreshReport runs.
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

        '*********************************************************************************
        '   Create an Aircraft Component instance for updating timestamp on report
        '*********************************************************************************
        Dim ACStatus As ACComponent

        Dim Aircraft As Aircraft
        Aircraft = New Aircraft
        Aircraft.TailNum = Me.TailNum
        ' The aircraft object is both the caller and the target of the lookup, and its AircraftID
        ' is read on the next lines, so the loaders use whatever ID this call leaves there.
        Aircraft.FindAircraftInWorkDB(Aircraft.TailNum, Aircraft)

        'get all components for the a/c and store into an array list
        Dim oACComponentsArray As ArrayList
        oACComponentsArray = New ArrayList
        Dim oLoadComponent As ACComponent
        oLoadComponent = New ACComponent
        oLoadComponent.AircraftID = Aircraft.AircraftID


        '   Get engine related components
        If (Me.Sections And K_SECTION_AIRFRAME) Then
            ' A nonzero And of Sections with the constant counts as True. Every selected section
            ' appends to the same list, so rows accumulate in section order 1 to 10.
            oLoadComponent.LoadOCComponentsForReport(oLoadComponent.AircraftID, oACComponentsArray, 1, Me.m_nSortBy, Me.m_nSortOrder)
        End If
        '   Get propeller related components
        If (Me.Sections And K_SECTION_ENG1) Then
            oLoadComponent.LoadOCComponentsForReport(oLoadComponent.AircraftID, oACComponentsArray, 2, Me.m_nSortBy, Me.m_nSortOrder)
        End If

        '   Get Airframe related components
        If (Me.Sections And K_SECTION_ENG2) Then
            oLoadComponent.LoadOCComponentsForReport(oLoadComponent.AircraftID, oACComponentsArray, 3, Me.m_nSortBy, Me.m_nSortOrder)
        End If

        If (Me.Sections And K_SECTION_ENG3) Then
            oLoadComponent.LoadOCComponentsForReport(oLoadComponent.AircraftID, oACComponentsArray, 4, Me.m_nSortBy, Me.m_nSortOrder)
        End If

        If (Me.Sections And K_SECTION_ENG4) Then
            oLoadComponent.LoadOCComponentsForReport(oLoadComponent.AircraftID, oACComponentsArray, 5, Me.m_nSortBy, Me.m_nSortOrder)
        End If

        If (Me.Sections And K_SECTION_PROP1) Then
            oLoadComponent.LoadOCComponentsForReport(oLoadComponent.AircraftID, oACComponentsArray, 6, Me.m_nSortBy, Me.m_nSortOrder)
        End If

        If (Me.Sections And K_SECTION_PROP2) Then
            oLoadComponent.LoadOCComponentsForReport(oLoadComponent.AircraftID, oACComponentsArray, 7, Me.m_nSortBy, Me.m_nSortOrder)
        End If

        '   Get time, cycle and inspection components
        If (Me.Sections And K_SECTION_PROP3) Then
            oLoadComponent.LoadOCComponentsForReport(oLoadComponent.AircraftID, oACComponentsArray, 8, Me.m_nSortBy, Me.m_nSortOrder)
        End If

        '   Get Vor and Check from component
        If (Me.Sections And K_SECTION_PROP4) Then
            oLoadComponent.LoadOCComponentsForReport(oLoadComponent.AircraftID, oACComponentsArray, 9, Me.m_nSortBy, Me.m_nSortOrder)
        End If

        '   Get ADs and SBs components
        If (Me.Sections And K_SECTION_APU) Then
            oLoadComponent.LoadOCComponentsForReport(oLoadComponent.AircraftID, oACComponentsArray, 10, Me.m_nSortBy, Me.m_nSortOrder)
        End If

        ACStatus = New ACComponent
        ' The rows are grouped by section until this call sorts the whole combined list with the
        ' keys the loaders were given.
        ACStatus.SortComponentsArray(oACComponentsArray, Me.SortedBy, Me.SortOrder)
        ' The report data source "ZalvoNia_ACComponent" reads from this binding source, so this is
        ' the point where the rows reach the report.
        Me.ACComponentBindingSource.DataSource = oACComponentsArray

        ' Shows the report as paginated pages, the way it would print.
        Me.ReportViewer1.SetDisplayMode(DisplayMode.PrintLayout)
        Me.ReportViewer1.Update()

        ' Rendering picks up the parameters and the bound list set earlier, so this call must
        ' remain last.
        Me.ReportViewer1.RefreshReport()
    End Sub
End Class
