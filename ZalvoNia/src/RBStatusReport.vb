' Shows a printable status report for one aircraft in a maximized form, following the same path as
' the due-list form but without a forecast period or date range. The caller sets the properties
' before showing the form. The Load handler turns the header strings into report parameters, finds
' the aircraft by TailNum, and loads component rows for each section flagged in the Sections mask
' into one ArrayList. It then sorts that list, binds it and refreshes the viewer.
Imports Microsoft.Reporting.WinForms
Imports SkinSoft.OSSkin

Public Class RBStatusReport
    ''' <summary>
    ''' The sort settings and the section mask start at 0; with the mask at 0 no section is loaded
    ''' and the report shows no component rows.
    ''' </summary>
    Private m_nSortBy As Integer = 0
    Private m_nSortOrder As Integer = 0
    Private m_nSectionsToPrint As Integer = 0
    Private m_sTailNum As String
    Private m_sAFMfg As String
    Private m_sAFModel As String
    Private m_sAFSerialNum As String
    Private m_sAFTotalTime As String
    Private m_sAFCycles As String
    Private m_sAFRIN As String
    Private m_sAFHourMeter As String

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
    ''' Sections reads and writes m_nSectionsToPrint, the value the Load handler tests against the
    ''' K_SECTION_* flags.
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
    ''' TailNum is used twice: as a report parameter and as the key for finding the aircraft record.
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


    ''' <summary>
    ''' All properties must be set before the form is shown, because this handler is where they are
    ''' read.
    ''' </summary>
    Private Sub RBStatusReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call OSSkin.RemoveSkin(Me.ReportViewer1, False)

        Me.WindowState = FormWindowState.Maximized
        ' External images are needed for the logo parameter, which carries a file URI to logo.bmp
        ' in the application's own folder.
        Me.ReportViewer1.LocalReport.EnableExternalImages = True

        Dim sDirectory As String = "file:///" + My.Application.Info.DirectoryPath + "\logo.bmp"

        Dim paramLogoPath As New ReportParameter("paramLogoPath", sDirectory)
        paramLogoPath.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramLogoPath})

        ' Parameters are set one per SetParameters call. Each name must match a parameter declared
        ' in the report definition, and the values are passed as text exactly as set.
        Dim paramTailNum As New ReportParameter("paramTailNum", Me.TailNum)
        paramTailNum.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramTailNum})

        Dim paramAFMfg As New ReportParameter("paramAFMfg", Me.AFMfg)
        paramAFMfg.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramAFMfg})

        Dim paramAFModel As New ReportParameter("paramAFModel", Me.AFModel)
        paramAFModel.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramAFModel})

        Dim paramAFSerialNum As New ReportParameter("paramAFSerialNum", Me.AFSerialNum)
        paramAFSerialNum.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramAFSerialNum})

        Dim paramAFTotalTime As New ReportParameter("paramAFTotalTime", Me.AFTotalTime)
        paramAFTotalTime.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramAFTotalTime})

        Dim paramAFCycles As New ReportParameter("paramAFCycles", Me.AFCycles)
        paramAFCycles.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramAFCycles})

        Dim paramAFRIN As New ReportParameter("paramAFRIN", Me.AFRIN)
        paramAFRIN.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramAFRIN})

        Dim paramAFHourMeter As New ReportParameter("paramAFHourMeter", Me.AFHourMeter)
        paramAFHourMeter.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramAFHourMeter})

        Dim component As ACComponent
        Dim component2 As ACComponent
        Dim ACComponentArray As ArrayList


        Dim aircraft As New Aircraft
        aircraft.TailNum = Me.TailNum
        ' The lookup fills the Aircraft object passed in. Its AircraftID is copied to the loader
        ' so all section loads use the same aircraft.
        aircraft.FindAircraftInWorkDB(aircraft.TailNum, aircraft)
        ACComponentArray = New ArrayList
        component2 = New ACComponent
        component2.AircraftID = aircraft.AircraftID
        ' Section codes 1 to 10 follow the flag order airframe, engines 1 to 4, propellers 1 to 4,
        ' APU, and every matching call appends to the same list. For example, a mask with only the
        ' ENG1 and PROP1 flags yields calls with codes 2 and 6. Unlike the due-list loads, no
        ' forecast period is passed.
        If (Me.Sections And K_SECTION_AIRFRAME) <> 0 Then
            component2.LoadComponentsForStatusReport(component2.AircraftID, ACComponentArray, 1, Me.SortedBy, Me.SortOrder, False)

        End If

        If (Me.Sections And K_SECTION_ENG1) <> 0 Then
            component2.LoadComponentsForStatusReport(component2.AircraftID, ACComponentArray, 2, Me.SortedBy, Me.SortOrder, False)


        End If

        If (Me.Sections And K_SECTION_ENG2) <> 0 Then
            component2.LoadComponentsForStatusReport(component2.AircraftID, ACComponentArray, 3, Me.SortedBy, Me.SortOrder, False)

        End If


        If (Me.Sections And K_SECTION_ENG3) <> 0 Then
            component2.LoadComponentsForStatusReport(component2.AircraftID, ACComponentArray, 4, Me.SortedBy, Me.SortOrder, False)

        End If


        If (Me.Sections And K_SECTION_ENG4) <> 0 Then
            component2.LoadComponentsForStatusReport(component2.AircraftID, ACComponentArray, 5, Me.SortedBy, Me.SortOrder, False)

        End If


        If (Me.Sections And K_SECTION_PROP1) <> 0 Then
            component2.LoadComponentsForStatusReport(component2.AircraftID, ACComponentArray, 6, Me.SortedBy, Me.SortOrder, False)

        End If

        If (Me.Sections And K_SECTION_PROP2) <> 0 Then
            component2.LoadComponentsForStatusReport(component2.AircraftID, ACComponentArray, 7, Me.SortedBy, Me.SortOrder, False)

        End If


        If (Me.Sections And K_SECTION_PROP3) <> 0 Then
            component2.LoadComponentsForStatusReport(component2.AircraftID, ACComponentArray, 8, Me.SortedBy, Me.SortOrder, False)

        End If


        If (Me.Sections And K_SECTION_PROP4) <> 0 Then
            component2.LoadComponentsForStatusReport(component2.AircraftID, ACComponentArray, 9, Me.SortedBy, Me.SortOrder, False)

        End If


        If (Me.Sections And K_SECTION_APU) <> 0 Then
            component2.LoadComponentsForStatusReport(component2.AircraftID, ACComponentArray, 10, Me.SortedBy, Me.SortOrder, False)

        End If


        component = New ACComponent
        ' The combined list is sorted once after all sections are in, using the same SortedBy and
        ' SortOrder passed to each load, so the order spans every selected section.
        component.SortComponentsArray(ACComponentArray, Me.SortedBy, Me.SortOrder)


        ' Replaces the designer's data source. The report reads only the component source,
        ' ZalvoNia_ACComponent.
        AircraftBindingSource.DataSource = aircraft
        ACComponentBindingSource.DataSource = ACComponentArray

        ' Print layout pages the report as it would print. RefreshReport comes last so it renders
        ' with the binding sources set above.
        Me.ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
        Me.ReportViewer1.Update()
        Me.ReportViewer1.RefreshReport()

    End Sub


End Class
