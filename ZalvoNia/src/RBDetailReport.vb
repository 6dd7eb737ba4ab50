' Shows a detail report for one aircraft in a maximised report viewer. The caller sets the tail
' number, the airframe figures, the sort field, the sort order and the section bitmask before the
' form is shown, because Load reads each of them only once. Load passes the airframe values to the
' report as named parameters. It then looks up the aircraft by tail number and appends the
' components of each selected section to a single list. It sorts that list and binds it to the
' binding source, and only then refreshes the viewer so that it renders with the data.
Imports System
Imports System.Collections
Imports Microsoft.Reporting.WinForms

Public Class RBDetailReport

    Public Sub New()
        MyBase.New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Sort field index, passed unchanged to every LoadComponentsForDetailReport call and to
    ''' SortComponentsArray; its meaning is defined there.
    ''' </summary>
    Dim m_nSortBy As Integer = 0
    Public Property SortedBy() As Integer
        Get
            Return m_nSortBy

        End Get
        Set(ByVal value As Integer)
            m_nSortBy = value
        End Set
    End Property

    ''' <summary>
    ''' Sort direction, passed along in the same way as SortedBy.
    ''' </summary>
    Dim m_nSortOrder As Integer = 0
    Public Property SortOrder() As Integer
        Get
            Return m_nSortOrder

        End Get
        Set(ByVal value As Integer)
            m_nSortOrder = value
        End Set
    End Property

    ''' <summary>
    ''' Bitmask of K_SECTION_ flags, where each set bit adds one section's components. If it is
    ''' zero, no load call runs and the report gets an empty component list. For example, if only
    ''' K_SECTION_AIRFRAME and K_SECTION_APU are set, only the loads for sections 1 and 10 run.
    ''' </summary>
    Dim m_nSectionsToPrint As Integer = 0
    Public Property Sections() As Integer
        Get
            Return m_nSectionsToPrint

        End Get
        Set(ByVal value As Integer)
            m_nSectionsToPrint = value
        End Set
    End Property

    ''' <summary>
    ''' Used twice: as a report parameter, and to look up the aircraft whose ID selects the
    ''' components, so it must be set before the form loads.
    ''' </summary>
    Dim m_sTailNum As String
    Public Property TailNum() As String
        Get
            Return m_sTailNum

        End Get
        Set(ByVal value As String)
            m_sTailNum = value
        End Set
    End Property

    ''' <summary>
    ''' This and the other airframe string properties are passed to the report exactly as given,
    ''' with no checking or formatting here.
    ''' </summary>
    Dim m_sAFMfg As String
    Public Property AFMfg() As String
        Get
            Return m_sAFMfg

        End Get
        Set(ByVal value As String)
            m_sAFMfg = value
        End Set
    End Property

    Dim m_sAFModel As String
    Public Property AFModel() As String
        Get
            Return m_sAFModel

        End Get
        Set(ByVal value As String)
            m_sAFModel = value
        End Set
    End Property

    Dim m_sAFSerialNum As String
    Public Property AFSerialNum() As String
        Get
            Return m_sAFSerialNum

        End Get
        Set(ByVal value As String)
            m_sAFSerialNum = value
        End Set
    End Property

    Dim m_sAFTotalTime As String
    Public Property AFTotalTime() As String
        Get
            Return m_sAFTotalTime

        End Get
        Set(ByVal value As String)
            m_sAFTotalTime = value
        End Set
    End Property

    Dim m_sAFCycles As String
    Public Property AFCycles() As String
        Get
            Return m_sAFCycles

        End Get
        Set(ByVal value As String)
            m_sAFCycles = value
        End Set
    End Property

    Dim m_sAFRIN As String
    Public Property AFRIN() As String
        Get
            Return m_sAFRIN

        End Get
        Set(ByVal value As String)
            m_sAFRIN = value
        End Set
    End Property


    Dim m_sAFHourMeter As String
    Public Property AFHourMeter() As String
        Get
            Return m_sAFHourMeter

        End Get
        Set(ByVal value As String)
            m_sAFHourMeter = value
        End Set
    End Property

    Dim m_sAFLandings As String

    Public Property AFLandings() As String
        Get
            Return m_sAFLandings

        End Get
        Set(ByVal value As String)
            m_sAFLandings = value
        End Set
    End Property

    Private Sub RBDetailReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Skinsoft Bug?  Causes upset to location of various.  Fixed by removing control.
        SkinSoft.OSSkin.OSSkin.RemoveSkin(ReportViewer1, False)
        Me.WindowState = FormWindowState.Maximized
        ReportViewer1.LocalReport.EnableExternalImages = True

        ' Above line allows us to use "blob", but lets define a path so it looks in the correct place for the logo (.bmp)
        ' Logo path is currently hardcoded to dir where program was launched.
        Dim sLogoPath As String
        sLogoPath = "file:///" & My.Application.Info.DirectoryPath & "\logo.bmp"

        'Set the report parameters for the report
        Dim paramLogoPath As New Microsoft.Reporting.WinForms.ReportParameter("paramLogoPath", sLogoPath)
        paramLogoPath.Visible = True
        ' Each SetParameters call sets one named parameter, and that name has to match a parameter
        ' defined in the report. The same pattern repeats for every value below.
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramLogoPath})

        ' paramTailNum
        Dim paramTailNum As New Microsoft.Reporting.WinForms.ReportParameter("paramTailNum", TailNum)
        paramTailNum.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramTailNum})

        ' paramAFMfg
        Dim paramAFMfg As New Microsoft.Reporting.WinForms.ReportParameter("paramAFMfg", AFMfg)
        paramAFMfg.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramAFMfg})

        ' paramAFModel
        Dim paramAFModel As New Microsoft.Reporting.WinForms.ReportParameter("paramAFModel", AFModel)
        paramAFModel.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramAFModel})

        ' paramAFSerialNum
        Dim paramAFSerialNum As New Microsoft.Reporting.WinForms.ReportParameter("paramAFSerialNum", AFSerialNum)
        paramAFSerialNum.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramAFSerialNum})


        ' paramAFTotalTime
        Dim paramAFTotalTime As New Microsoft.Reporting.WinForms.ReportParameter("paramAFTotalTime", AFTotalTime)
        paramAFTotalTime.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramAFTotalTime})


        ' paramAFCycles
        Dim paramAFCycles As New Microsoft.Reporting.WinForms.ReportParameter("paramAFCycles", AFCycles)
        paramAFCycles.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramAFCycles})

        ' paramAFRIN
        Dim paramAFRIN As New Microsoft.Reporting.WinForms.ReportParameter("paramAFRIN", AFRIN)
        paramAFRIN.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramAFRIN})

        ' paramAFHourMeter
        Dim paramAFHourMeter As New Microsoft.Reporting.WinForms.ReportParameter("paramAFHourMeter", AFHourMeter)
        paramAFHourMeter.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramAFHourMeter})

        ' paramAFLandings
        Dim paramAFLandings As New Microsoft.Reporting.WinForms.ReportParameter("paramAFLandings", AFLandings)
        paramAFLandings.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramAFLandings})


        Dim mACComponent As ArrayList
        Dim ACComponent As ACComponent
        Dim ACSubComp As ACComponent

        ' Get aircraft 
        ' We already know tail number
        Dim mAircraft As New Aircraft()
        mAircraft.TailNum = Me.TailNum
        ' The component queries below use whatever AircraftID this lookup leaves on mAircraft.
        mAircraft.FindAircraftInWorkDB(mAircraft.TailNum, mAircraft)

        ' Get components 
        mACComponent = New ArrayList
        ' This instance only carries the AircraftID and the load method; the results build up in
        ' mACComponent.
        ACComponent = New ACComponent
        ACComponent.AircraftID = mAircraft.AircraftID

        ' Pass sort field and sort order to report
        ' Load components for the aircraft in order selected and by those selected..
        If (Me.Sections And K_SECTION_AIRFRAME) <> 0 Then
            ACComponent.LoadComponentsForDetailReport(ACComponent.AircraftID, mACComponent, 1, Me.SortedBy, Me.SortOrder, False)
        End If
        If (Me.Sections And K_SECTION_ENG1) <> 0 Then
            ACComponent.LoadComponentsForDetailReport(ACComponent.AircraftID, mACComponent, 2, Me.SortedBy, Me.SortOrder, False)
        End If
        If (Me.Sections And K_SECTION_ENG2) <> 0 Then
            ACComponent.LoadComponentsForDetailReport(ACComponent.AircraftID, mACComponent, 3, Me.SortedBy, Me.SortOrder, False)
        End If
        If (Me.Sections And K_SECTION_ENG3) <> 0 Then
            ACComponent.LoadComponentsForDetailReport(ACComponent.AircraftID, mACComponent, 4, Me.SortedBy, Me.SortOrder, False)
        End If
        If (Me.Sections And K_SECTION_ENG4) <> 0 Then
            ACComponent.LoadComponentsForDetailReport(ACComponent.AircraftID, mACComponent, 5, Me.SortedBy, Me.SortOrder, False)
        End If
        If (Me.Sections And K_SECTION_PROP1) <> 0 Then
            ACComponent.LoadComponentsForDetailReport(ACComponent.AircraftID, mACComponent, 6, Me.SortedBy, Me.SortOrder, False)
        End If
        If (Me.Sections And K_SECTION_PROP2) <> 0 Then
            ACComponent.LoadComponentsForDetailReport(ACComponent.AircraftID, mACComponent, 7, Me.SortedBy, Me.SortOrder, False)
        End If
        If (Me.Sections And K_SECTION_PROP3) <> 0 Then
            ACComponent.LoadComponentsForDetailReport(ACComponent.AircraftID, mACComponent, 8, Me.SortedBy, Me.SortOrder, False)
        End If
        If (Me.Sections And K_SECTION_PROP4) <> 0 Then
            ACComponent.LoadComponentsForDetailReport(ACComponent.AircraftID, mACComponent, 9, Me.SortedBy, Me.SortOrder, False)
        End If
        If (Me.Sections And K_SECTION_APU) <> 0 Then
            ACComponent.LoadComponentsForDetailReport(ACComponent.AircraftID, mACComponent, 10, Me.SortedBy, Me.SortOrder, False)
        End If

        ' Call sort method so we can include any sort by subcomponents
        ACSubComp = New ACComponent
        ' This runs once, after every selected section has been appended, so the whole combined
        ' list is ordered by the same field and direction that were passed to each load call.
        ACSubComp.SortComponentsArray(mACComponent, Me.SortedBy, Me.SortOrder)

        ' Both report data sources named ZalvoNia_ACComponent read this binding source.
        Me.ACComponentBindingSource.DataSource = mACComponent

        ' Print layout is set before RefreshReport, so the first render after the parameters and
        ' data are bound already appears as printed pages.
        Me.ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
        ReportViewer1.Update()
        Me.ReportViewer1.RefreshReport()

    End Sub

End Class
