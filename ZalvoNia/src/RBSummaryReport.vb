' Shows a one-aircraft component summary in a ReportViewer. The caller fills the public properties
' before the form loads: tail number, airframe header strings, sort options and a section bitmask.
' On Load, the header strings become report parameters and the aircraft is looked up by tail
' number. Components for each selected section are then appended into one list. The aircraft and
' the list go to the binding sources that feed the report, and the viewer is refreshed in print
' layout.
Imports ZalvoNia.DQLib
Imports MTCommonLib.CommonClass
Imports Microsoft.Reporting.WinForms

Public Class RBSummaryReport
   ''' <summary>
   ''' Bitmask tested against the K_SECTION_* constants in Load, where each set bit adds one
   ''' section's components. With zero, no components are loaded and the report gets an empty
   ''' component list.
   ''' </summary>
   Private m_SectionsToPrint As Int32
   ''' <summary>
   ''' Passed unchanged, together with m_SortBy, to every LoadComponentsForReport call, so all
   ''' selected sections share one ordering.
   ''' </summary>
   Private m_SortOrder As Int32
   Private m_SortBy As Int32
   Public Property SortOrder As Int32
      Get
         Return m_SortOrder
      End Get
      Set(ByVal value As Int32)
         m_SortOrder = value
      End Set
   End Property
   Public Property SortBy As Int32
      Get
         Return m_SortBy
      End Get
      Set(ByVal value As Int32)
         m_SortBy = value
      End Set
   End Property
   Public Property SectionsToPrint As Int32
      Get
         Return m_SectionsToPrint
      End Get
      Set(ByVal value As Int32)
         m_SectionsToPrint = value
      End Set
   End Property
   Private m_AircraftItem As Aircraft
   Private m_ACComponentItems As ACComponent()
   Private m_sTailNum As String
   ''' <summary>
   ''' These header strings go to the report verbatim as parameters, with no formatting or null
   ''' handling here.
   ''' </summary>
   Dim m_sAFMfg As String
   Dim m_sAFModel As String
   Dim m_sAFSerialNum As String
   Dim m_sAFTotalTime As String
   Dim m_sAFCycles As String
   Dim m_sAFRIN As String
   Dim m_sAFHourMeter As String
   Dim m_sForecastDays As String
   Dim m_sStartDate As String
   Dim m_sEndDate As String
   Public Property AircraftItem() As Aircraft
      Get
         Return m_AircraftItem
      End Get
      Set(ByVal value As Aircraft)
         m_AircraftItem = value
      End Set
   End Property
   Public Property TailNum As String
      Get
         Return m_sTailNum
      End Get
      Set(ByVal value As String)
         m_sTailNum = value
      End Set
   End Property
    Public Property AFMfg As String
        Get
            Return m_sAFMfg
        End Get
        Set(ByVal value As String)
            m_sAFMfg = value
        End Set
    End Property
    Public Property AFModel As String
        Get
            Return m_sAFModel
        End Get
        Set(ByVal value As String)
            m_sAFModel = value
        End Set
    End Property
    Public Property AFSerialNum As String
        Get
            Return m_sAFSerialNum
        End Get
        Set(ByVal value As String)
            m_sAFSerialNum = value
        End Set
    End Property
    Public Property AFTotalTime As String
        Get
            Return m_sAFTotalTime
        End Get
        Set(ByVal value As String)
            m_sAFTotalTime = value
        End Set
    End Property
    Public Property AFCycles As String
        Get
            Return m_sAFCycles
        End Get
        Set(ByVal value As String)
            m_sAFCycles = value
        End Set
    End Property
    Public Property AFRIN As String
        Get
            Return m_sAFRIN
        End Get
        Set(ByVal value As String)
            m_sAFRIN = value
        End Set
    End Property
    Public Property AFHourMeter As String
        Get
            Return m_sAFHourMeter
        End Get
        Set(ByVal value As String)
            m_sAFHourMeter = value
        End Set
    End Property
    Public Property ForecastDays As String
        Get
            Return m_sForecastDays
        End Get
        Set(ByVal value As String)
            m_sForecastDays = value
        End Set
    End Property
    Public Property StartDate As String
        Get
            Return m_sStartDate
        End Get
        Set(ByVal value As String)
            m_sStartDate = value
        End Set
    End Property
    Public Property EndDate As String
        Get
            Return m_sEndDate
        End Get
        Set(ByVal value As String)
            m_sEndDate = value
        End Set
    End Property
   ''' <summary>
   ''' Load reads every property once, so values set after the form is shown do not reach the
   ''' report.
   ''' </summary>
   Private Sub RBSummaryReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

      ' Removes the skinning library's styling from the viewer control only; the rest of the form
      ' keeps its skin.
      SkinSoft.OSSkin.OSSkin.RemoveSkin(ReportViewer1, False)
      Me.WindowState = System.Windows.Forms.FormWindowState.Maximized

      'Allow External Image usage
      Me.ReportViewer1.LocalReport.EnableExternalImages = True

      ' One variable is reused for each parameter, and each SetParameters call sets a single named
      ' value. Each name must match a parameter declared in the report definition.
      Dim rp1 As ReportParameter

      '-- Logo
      Dim logo As String = "file:///" + My.Application.Info.DirectoryPath + "\logo.bmp"
      'Logo path
      rp1 = New ReportParameter("paramLogoPath", logo)
      rp1.Visible = True
      Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {rp1})

      '-- Tailnumber
      rp1 = New ReportParameter("paramTailNum", TailNum)
      rp1.Visible = True
      Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {rp1})

      'AFMfg
      rp1 = New ReportParameter("paramAFMfg", AFMfg)
      rp1.Visible = True
      Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {rp1})

      'AFModel
      rp1 = New ReportParameter("paramAFModel", AFModel)
      rp1.Visible = True
      Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {rp1})

      'AFSerialNum
      rp1 = New ReportParameter("paramAFSerialNum", AFSerialNum)
      rp1.Visible = True
      Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {rp1})

      'AFTotalTime
      rp1 = New ReportParameter("paramAFTotalTime", AFTotalTime)
      rp1.Visible = True
      Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {rp1})

      'AFCycles
      rp1 = New ReportParameter("paramAFCycles", AFCycles)
      rp1.Visible = True
      Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {rp1})

      'AFRIN
      rp1 = New ReportParameter("paramAFRIN", AFRIN)
      rp1.Visible = True
      Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {rp1})

      'AFHourMeter
      rp1 = New ReportParameter("paramAFHourMeter", AFHourMeter)
      rp1.Visible = True
      Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {rp1})

      ' A fresh Aircraft is filled by FindAircraftInWorkDB, which receives the object itself as
      ' the target along with its tail number. Its AircraftID then drives the component queries.
      Dim m_Aircraft As New Aircraft
      Dim ACComponentList As ArrayList
      m_Aircraft.TailNum = TailNum
      m_Aircraft.FindAircraftInWorkDB(m_Aircraft.TailNum, m_Aircraft)

      '--To display only the parts selected by user
      ACComponentList = New ArrayList
      Dim acc As ACComponent
      ' This instance only carries AircraftID and runs the loads. Every call appends into the same
      ' ACComponentList, so report rows follow the order the sections are tested: airframe,
      ' engines 1 to 4, props 1 to 4, then APU.
      acc = New ACComponent
      acc.AircraftID = m_Aircraft.AircraftID

      '--- Logic for "Sections" to print in report
      If (Me.SectionsToPrint And K_SECTION_AIRFRAME) Then
         ' The final False is the same for every section, so all sections are loaded with
         ' identical options apart from the section number.
         acc.LoadComponentsForReport(acc.AircraftID, ACComponentList, 1, SortBy, SortOrder, False)
      End If
      If (Me.SectionsToPrint And K_SECTION_ENG1) Then
         acc.LoadComponentsForReport(acc.AircraftID, ACComponentList, 2, SortBy, SortOrder, False)
      End If
      If (Me.SectionsToPrint And K_SECTION_ENG2) Then
         acc.LoadComponentsForReport(acc.AircraftID, ACComponentList, 3, SortBy, SortOrder, False)
      End If
      If (Me.SectionsToPrint And K_SECTION_ENG3) Then
         acc.LoadComponentsForReport(acc.AircraftID, ACComponentList, 4, SortBy, SortOrder, False)
      End If
      If (Me.SectionsToPrint And K_SECTION_ENG4) Then
         acc.LoadComponentsForReport(acc.AircraftID, ACComponentList, 5, SortBy, SortOrder, False)
      End If
      If (Me.SectionsToPrint And K_SECTION_PROP1) Then
         acc.LoadComponentsForReport(acc.AircraftID, ACComponentList, 6, SortBy, SortOrder, False)
      End If
      If (Me.SectionsToPrint And K_SECTION_PROP2) Then
         acc.LoadComponentsForReport(acc.AircraftID, ACComponentList, 7, SortBy, SortOrder, False)
      End If
      If (Me.SectionsToPrint And K_SECTION_PROP3) Then
         acc.LoadComponentsForReport(acc.AircraftID, ACComponentList, 8, SortBy, SortOrder, False)
      End If
      If (Me.SectionsToPrint And K_SECTION_PROP4) Then
         acc.LoadComponentsForReport(acc.AircraftID, ACComponentList, 9, SortBy, SortOrder, False)
      End If
      If (Me.SectionsToPrint And K_SECTION_APU) Then
         acc.LoadComponentsForReport(acc.AircraftID, ACComponentList, 10, SortBy, SortOrder, False)
      End If

      ' Feeds the aircraft record to the report through its binding source, alongside the
      ' component rows set next.
      Me.AircraftBindingSource.DataSource = m_Aircraft
      ' The designer registers this binding source as the report dataset "ZalvoNia_ACComponent", so
      ' the rows must go through it.
      Me.ACComponentBindingSource.DataSource = ACComponentList

      ' Print layout shows page boundaries as they will print. The refresh must come after both
      ' data sources are assigned, or the report renders before its rows exist.
      Me.ReportViewer1.SetDisplayMode(DisplayMode.PrintLayout)
      Me.ReportViewer1.Update()
      Me.ReportViewer1.RefreshReport()
   End Sub
End Class
