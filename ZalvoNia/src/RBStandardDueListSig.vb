' Shows a printable due-list report for one aircraft in a maximized form. The caller sets the
' properties before the form is shown, because the Load handler reads them there. The header
' strings become report parameters, and TailNum locates the aircraft. The SectionsToPrint bit
' mask, ForecastDays, SortedBy and SortOrder choose and order the component rows. Rows from every
' selected section are collected into one ArrayList, sorted as a whole, and bound to the component
' binding source before the viewer is refreshed.
Imports Microsoft.Reporting.WinForms
Imports SkinSoft.OSSkin

Public Class RBStandardDueListSig

    ''' <summary>
    ''' The integer settings start at 0, so a SectionsToPrint left unset selects no section and the
    ''' report gets an empty component list. The string fields stay Nothing until set.
    ''' </summary>
    Private m_nSectionsToPrint As Integer = 0
    Private m_nSections As Integer = 0
    Private m_nSortOrder As Integer = 0
    Private m_nSortedBy As Integer = 0
    Private m_sTailNum As String
    Private m_sAFMfg As String
    Private m_sAFModel As String
    Private m_sAFSerialNum As String
    Private m_sAFTotalTime As String
    Private m_sAFCycles As String
    Private m_sAFRIN As String
    Private m_sAFHourMeter As String
    Private m_sForecastDays As String
    Private m_sStartDate As String
    Private m_sEndDate As String

    ''' <summary>
    ''' Bit mask tested against the K_SECTION_* flags in the Load handler; each set flag adds one
    ''' section's components to the report.
    ''' </summary>
    Public Property SectionsToPrint() As Integer
        Get
            Return m_nSectionsToPrint
        End Get
        Set(value As Integer)
            m_nSectionsToPrint = value
        End Set
    End Property

    Public Property Sections() As Integer
        Get
            Return m_nSections
        End Get
        Set(value As Integer)
            m_nSections = value
        End Set
    End Property

    ''' <summary>
    ''' SortOrder and SortedBy are passed both to every per-section load and to the final sort of
    ''' the combined list.
    ''' </summary>
    Public Property SortOrder() As Integer
        Get
            Return m_nSortOrder
        End Get
        Set(value As Integer)
            m_nSortOrder = value
        End Set
    End Property

    Public Property SortedBy() As Integer
        Get
            Return m_nSortedBy
        End Get
        Set(value As Integer)
            m_nSortedBy = value
        End Set
    End Property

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
    ''' Held as text so it can go straight into a report parameter, but the Load handler also
    ''' converts it with CInt for each section load, so it must hold a number. For example, "30"
    ''' gives 30, while non-numeric text makes the conversion throw.
    ''' </summary>
    Public Property ForecastDays() As String
        Get
            Return m_sForecastDays
        End Get
        Set(value As String)
            m_sForecastDays = value
        End Set
    End Property

    Public Property StartDate() As String
        Get
            Return m_sStartDate
        End Get
        Set(value As String)
            m_sStartDate = value
        End Set
    End Property

    Public Property EndDate() As String
        Get
            Return m_sEndDate
        End Get
        Set(value As String)
            m_sEndDate = value
        End Set
    End Property


    ''' <summary>
    ''' Runs when the form loads, and the order matters: parameters are set first, then data is
    ''' loaded and sorted, then the binding sources get the list before RefreshReport renders it.
    ''' </summary>
    Private Sub RBStandardDueList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Call OSSkin.RemoveSkin(Me.ReportViewer1, False)


        Me.WindowState = FormWindowState.Maximized

        ' External images must be enabled for the report to load the logo through the file URI
        ' built next, which points at logo.bmp in the folder the application runs from.
        Me.ReportViewer1.LocalReport.EnableExternalImages = True
        Dim sDirectory As String = "file:///" + My.Application.Info.DirectoryPath + "\logo.bmp"

        Dim paramLogoPath As New ReportParameter("paramLogoPath", sDirectory)
        paramLogoPath.Visible = True
        ' Each SetParameters call passes a one-element array, so parameters are set one at a time.
        ' Every name used here must match a parameter declared in the report definition.
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramLogoPath})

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

        ' ForecastDays, StartDate and EndDate go to the report as text exactly as the caller set
        ' them; this form does not check or reformat them.
        Dim paramForecastDays As New ReportParameter("paramForecastDays", Me.ForecastDays)
        paramForecastDays.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramForecastDays})

        Dim paramStartDate As New ReportParameter("paramStartDate", Me.StartDate)
        paramStartDate.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramStartDate})

        Dim paramEndDate As New ReportParameter("paramEndDate", Me.EndDate)
        paramEndDate.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramEndDate})

        Dim paramAFHourMeter As New ReportParameter("paramAFHourMeter", Me.AFHourMeter)
        paramAFHourMeter.Visible = True
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramAFHourMeter})

        Dim component As ACComponent
        Dim component2 As ACComponent
        Dim ACComponentArray As ArrayList


        Dim aircraft As New Aircraft
        aircraft.TailNum = Me.TailNum
        ' FindAircraftInWorkDB is given the tail number and the same Aircraft object, which it
        ' fills in. Its AircraftID then keys every section load below.
        aircraft.FindAircraftInWorkDB(aircraft.TailNum, aircraft)
        ACComponentArray = New ArrayList
        component2 = New ACComponent
        component2.AircraftID = aircraft.AircraftID
        ' Each block tests one flag of the mask and, if it is set, appends that section's rows to
        ' the shared ArrayList. The section codes 1 to 10 follow the order airframe, engines 1 to
        ' 4, propellers 1 to 4, APU. For example, a mask holding only the airframe and APU flags
        ' makes two calls, with codes 1 and 10, and the list holds airframe rows followed by APU
        ' rows until the sort below.
        If (Me.SectionsToPrint And K_SECTION_AIRFRAME) <> 0 Then
            component2.LoadComponentsForDueReport(component2.AircraftID, CInt(Me.ForecastDays), ACComponentArray, 1, Me.SortedBy, Me.SortOrder, False)

        End If

        If (Me.SectionsToPrint And K_SECTION_ENG1) <> 0 Then
            component2.LoadComponentsForDueReport(component2.AircraftID, CInt(Me.ForecastDays), ACComponentArray, 2, Me.SortedBy, Me.SortOrder, False)

        End If

        If (Me.SectionsToPrint And K_SECTION_ENG2) <> 0 Then
            component2.LoadComponentsForDueReport(component2.AircraftID, CInt(Me.ForecastDays), ACComponentArray, 3, Me.SortedBy, Me.SortOrder, False)

        End If


        If (Me.SectionsToPrint And K_SECTION_ENG3) <> 0 Then
            component2.LoadComponentsForDueReport(component2.AircraftID, CInt(Me.ForecastDays), ACComponentArray, 4, Me.SortedBy, Me.SortOrder, False)

        End If


        If (Me.SectionsToPrint And K_SECTION_ENG4) <> 0 Then
            component2.LoadComponentsForDueReport(component2.AircraftID, CInt(Me.ForecastDays), ACComponentArray, 5, Me.SortedBy, Me.SortOrder, False)

        End If

        If (Me.SectionsToPrint And K_SECTION_PROP1) <> 0 Then
            component2.LoadComponentsForDueReport(component2.AircraftID, CInt(Me.ForecastDays), ACComponentArray, 6, Me.SortedBy, Me.SortOrder, False)

        End If

        If (Me.SectionsToPrint And K_SECTION_PROP2) <> 0 Then
            component2.LoadComponentsForDueReport(component2.AircraftID, CInt(Me.ForecastDays), ACComponentArray, 7, Me.SortedBy, Me.SortOrder, False)

        End If


        If (Me.SectionsToPrint And K_SECTION_PROP3) <> 0 Then
            component2.LoadComponentsForDueReport(component2.AircraftID, CInt(Me.ForecastDays), ACComponentArray, 8, Me.SortedBy, Me.SortOrder, False)

        End If


        If (Me.SectionsToPrint And K_SECTION_PROP4) <> 0 Then
            component2.LoadComponentsForDueReport(component2.AircraftID, CInt(Me.ForecastDays), ACComponentArray, 9, Me.SortedBy, Me.SortOrder, False)

        End If

        If (Me.SectionsToPrint And K_SECTION_APU) <> 0 Then
            component2.LoadComponentsForDueReport(component2.AircraftID, CInt(Me.ForecastDays), ACComponentArray, 10, Me.SortedBy, Me.SortOrder, False)

        End If


        component = New ACComponent
        ' A new ACComponent is created just to call SortComponentsArray, which receives the whole
        ' combined list, so the ordering spans rows from every selected section.
        component.SortComponentsArray(ACComponentArray, Me.SortedBy, Me.SortOrder)


        ' Binds the record found above, so the aircraft data source holds the same aircraft the
        ' components were loaded for.
        AircraftBindingSource.DataSource = aircraft
        ' Only this binding source is registered with the report, under the name
        ' ZalvoNia_ACComponent.
        ACComponentBindingSource.DataSource = ACComponentArray

        ' Print layout shows the report paged as it would print. RefreshReport must come after the
        ' data sources are assigned so the rendered report uses the loaded list.
        Me.ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
        Me.ReportViewer1.Update()

        Me.ReportViewer1.RefreshReport()

    End Sub

End Class
