' Shows a maximized due report for one aircraft, driven entirely by positional command-line
' arguments. The constructor copies those arguments into properties and ends the process with exit
' code 300 if fewer than fifteen are present. The Load handler then reformats the numeric airframe
' values and passes them and a logo path to the local report as parameters. It looks up the
' aircraft by tail number, ending with exit code 301 if it is not found. Finally it gathers
' component rows for each section selected in the SectionsToPrint bit mask, sorts them, and binds
' both aircraft and rows before rendering.
Imports System.IO
Imports Microsoft.Reporting.WinForms

Public Class CustomRpt

    ''' <summary>
    ''' Shared across all instances; the Load handler points it at the aircraft being reported on
    ''' before the database lookup runs.
    ''' </summary>
    Public Shared m_SelectedAircraft As Aircraft = Nothing

    ''' <summary>
    ''' Set in the constructor from command-line arguments: SectionsToPrint from 10, SortedBy from
    ''' 11, SortOrder from 12, SectionsTogether from 13 and ForecastDays from 14.
    ''' </summary>
    Public Property SortOrder() As Integer
    Public Property SortedBy() As Integer
    Public Property SectionsToPrint() As Integer
    Public Property SectionsTogether() As Integer
    Public Property ForecastDays() As Integer
    Public Property WindowTitle() As String
    Public Property TailNum() As String

    ''' <summary>
    ''' Hold the raw text of arguments 2 to 9; the Load handler reformats several of these in place
    ''' before passing them to the report.
    ''' </summary>
    Public Property AFMfg() As String
    Public Property AFModel() As String
    Public Property AFSerialNum() As String
    Public Property AFTotalTime() As String
    Public Property AFCycles() As String
    Public Property AFRIN() As String
    Public Property AFHourMeter() As String
    Public Property AFLandings() As String

    Public Sub New()

        'This call is required by the Windows Form Designer.
        Try
            InitializeComponent()
            '
            'get parameters from "command line"
            '
            If (Environment.GetCommandLineArgs.Length < 15) Then
                MessageBox.Show("Invalid Report Start", "Error Creating Reports", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Exit ends the process immediately with code 300, so no later line of the
                ' constructor or form runs.
                Environment.Exit(300)
            End If
            Dim CommandLineArgs(14) As String
            CommandLineArgs = Environment.GetCommandLineArgs
            Me.TailNum = CommandLineArgs(1)
            Me.AFMfg = CommandLineArgs(2)
            Me.AFModel = CommandLineArgs(3)
            Me.AFSerialNum = CommandLineArgs(4)
            Me.AFHourMeter = CommandLineArgs(5)
            Me.AFTotalTime = CommandLineArgs(6)
            Me.AFCycles = CommandLineArgs(7)
            Me.AFRIN = CommandLineArgs(8)
            Me.AFLandings = CommandLineArgs(9)
            ' These five properties are Integer, so each string is converted on assignment. A
            ' non-numeric value raises an exception, the Catch below shows its message, and the
            ' properties not yet assigned keep their default of 0.
            Me.SectionsToPrint = CommandLineArgs(10)
            Me.SortedBy = CommandLineArgs(11)
            Me.SortOrder = CommandLineArgs(12)
            Me.SectionsTogether = CommandLineArgs(13)
            Me.ForecastDays = CommandLineArgs(14)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    Private Sub CustomRpt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '
        'maximize window
        '
        Me.WindowState = FormWindowState.Maximized
        '
        'set up logo on rpt
        '
        ReportViewer1.LocalReport.EnableExternalImages = True
        File.Exists(My.Application.Info.DirectoryPath & "\logo.bmp")
        ' Builds a file URI to logo.bmp beside the executable; the report can load it only as an
        ' external image, which is why EnableExternalImages is set above.
        Dim paramLogoPath As String = "file:///" & My.Application.Info.DirectoryPath & "\logo.bmp"
        Dim LogoParameter As New ReportParameter("paramLogoPath", paramLogoPath)
        LogoParameter.Visible = True

        ' Each parameter is sent in its own SetParameters call, and each name such as
        ' paramLogoPath must match a parameter defined in the report.
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {LogoParameter})
        Dim nFirstNonZero As Integer
        Dim sHourMeter As String = Me.AFHourMeter

        ' Skips leading zeros in the hour meter text before it is parsed, so "000123.5" becomes
        ' "123.5". If every character is "0", the loop ends at sHourMeter.Length and Substring
        ' returns an empty string. CDbl then fails and the field stays empty.
        For nFirstNonZero = 0 To sHourMeter.Length - 1
            If (sHourMeter.Chars(nFirstNonZero) <> "0") Then
                Exit For
            End If
        Next
        AFHourMeter = sHourMeter.Substring(nFirstNonZero)
        '
        ' trim the leading 0s
        '
        Try
            ' Formats with two decimals and culture group separators; for example, 1234.5 becomes
            ' "1,234.50" under an en-US culture. The empty Catch keeps the zero-stripped text when
            ' parsing fails.
            AFHourMeter = String.Format("{0:N2}", CDbl(AFHourMeter))
        Catch
        End Try

        Try
            ' Uses one decimal place, so 1234.56 becomes "1,234.6" under en-US, and unparsable
            ' text passes through unchanged. Cycles and RIN below follow the same pattern.
            AFTotalTime = String.Format("{0:N1}", CDbl(AFTotalTime))
        Catch
        End Try

        Try
            AFCycles = String.Format("{0:N1}", CDbl(AFCycles))
        Catch
        End Try

        Try
            AFRIN = String.Format("{0:N1}", CDbl(AFRIN))
        Catch
        End Try

        Try
            ' Uses no decimals, so 12.6 rounds to "13".
            AFLandings = String.Format("{0:N0}", CDbl(AFLandings))
        Catch
        End Try

        Dim TailNumParameter As New ReportParameter("paramTailNum", Me.TailNum)
        TailNumParameter.Visible = True

        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {TailNumParameter})


        Dim AFMfgParameter As New ReportParameter("paramAFMfg", Me.AFMfg)
        AFMfgParameter.Visible = True

        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {AFMfgParameter})

        Dim AFModelParameter As New ReportParameter("paramAFModel", Me.AFModel)
        AFModelParameter.Visible = True

        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {AFModelParameter})

        Dim AFSerialNumParameter As New ReportParameter("paramAFSerialNum", Me.AFSerialNum)
        AFSerialNumParameter.Visible = True

        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {AFSerialNumParameter})

        Dim AFTotalTimeParameter As New ReportParameter("paramAFTotalTime", Me.AFTotalTime)
        AFTotalTimeParameter.Visible = True

        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {AFTotalTimeParameter})

        Dim AFCyclesParameter As New ReportParameter("paramAFCycles", Me.AFCycles)
        AFCyclesParameter.Visible = True

        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {AFCyclesParameter})

        Dim AFRINParameter As New ReportParameter("paramAFRIN", Me.AFRIN)
        AFRINParameter.Visible = True

        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {AFRINParameter})

        Dim AFHourMeterParameter As New ReportParameter("paramAFHourMeter", Me.AFHourMeter)
        AFHourMeterParameter.Visible = True

        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {AFHourMeterParameter})

        AFLandings = "0" ' for now

        Dim AFLandingsParameter As New ReportParameter("paramAFLandings", Me.AFLandings)
        AFLandingsParameter.Visible = True

        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {AFLandingsParameter})
        '
        ' set dataset
        '
        Dim curr_ACComponent As ACComponent
        Dim curr_Aircraft As Aircraft

        curr_Aircraft = New Aircraft
        curr_Aircraft.TailNum = Me.TailNum
        m_SelectedAircraft = curr_Aircraft

        ' The aircraft object is passed both as caller and as target, and the AircraftID read
        ' below comes from it after this call. Exit code 301 ends the process without showing the
        ' report.
        If curr_Aircraft.FindAircraftInWorkDB(curr_Aircraft.TailNum, curr_Aircraft) = False Then
            System.Windows.Forms.MessageBox.Show("Could not find aircraft [" & curr_Aircraft.TailNum & "] in database." & _
                vbCrLf & "Report not created.", "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Hand)
            Environment.Exit(301)
        End If

        Dim SectionAC_List As New ArrayList ' ArrayList
        curr_ACComponent = New ACComponent
        curr_ACComponent.AircraftID = curr_Aircraft.AircraftID

        ' SectionsToPrint is a bit mask of the K_SECTION_ values, with each bit selecting one
        ' section number from 1 (airframe) to 10 (APU). For example, 6 = 2 + 4 loads sections 1
        ' and 2, and 2046 loads all ten. The same list is passed to every call, so rows from all
        ' chosen sections collect in it.
        If (Me.SectionsToPrint And K_SECTION_AIRFRAME) <> 0 Then
            curr_ACComponent.LoadONLYComponentsForDueReport(curr_ACComponent.AircraftID, 100, SectionAC_List, 1, Me.SortedBy, Me.SortOrder, False)
        End If

        If (Me.SectionsToPrint And K_SECTION_ENG1) <> 0 Then
            curr_ACComponent.LoadONLYComponentsForDueReport(curr_ACComponent.AircraftID, 100, SectionAC_List, 2, Me.SortedBy, Me.SortOrder, False)
        End If
        If (Me.SectionsToPrint And K_SECTION_ENG2) <> 0 Then
            curr_ACComponent.LoadONLYComponentsForDueReport(curr_ACComponent.AircraftID, 100, SectionAC_List, 3, Me.SortedBy, Me.SortOrder, False)
        End If
        If (Me.SectionsToPrint And K_SECTION_ENG3) <> 0 Then
            curr_ACComponent.LoadONLYComponentsForDueReport(curr_ACComponent.AircraftID, 100, SectionAC_List, 4, Me.SortedBy, Me.SortOrder, False)
        End If
        If (Me.SectionsToPrint And K_SECTION_ENG4) <> 0 Then
            curr_ACComponent.LoadONLYComponentsForDueReport(curr_ACComponent.AircraftID, 100, SectionAC_List, 5, Me.SortedBy, Me.SortOrder, False)
        End If
        If (Me.SectionsToPrint And K_SECTION_PROP1) <> 0 Then
            curr_ACComponent.LoadONLYComponentsForDueReport(curr_ACComponent.AircraftID, 100, SectionAC_List, 6, Me.SortedBy, Me.SortOrder, False)
        End If
        If (Me.SectionsToPrint And K_SECTION_PROP2) <> 0 Then
            curr_ACComponent.LoadONLYComponentsForDueReport(curr_ACComponent.AircraftID, 100, SectionAC_List, 7, Me.SortedBy, Me.SortOrder, False)
        End If
        If (Me.SectionsToPrint And K_SECTION_PROP3) <> 0 Then
            curr_ACComponent.LoadONLYComponentsForDueReport(curr_ACComponent.AircraftID, 100, SectionAC_List, 8, Me.SortedBy, Me.SortOrder, False)
        End If
        If (Me.SectionsToPrint And K_SECTION_PROP4) <> 0 Then
            curr_ACComponent.LoadONLYComponentsForDueReport(curr_ACComponent.AircraftID, 100, SectionAC_List, 9, Me.SortedBy, Me.SortOrder, False)
        End If
        If (Me.SectionsToPrint And K_SECTION_APU) <> 0 Then
            curr_ACComponent.LoadONLYComponentsForDueReport(curr_ACComponent.AircraftID, 100, SectionAC_List, 10, Me.SortedBy, Me.SortOrder, False)
        End If

        ' sort
        Dim utility_AC_Component As New ACComponent
        ' Sorts the combined list once, after all sections are loaded, using the sort key and
        ' direction from the command line.
        utility_AC_Component.SortComponentsArray(SectionAC_List, Me.SortedBy, Me.SortOrder)

        ' Supplies the looked-up aircraft to the report's aircraft data source.
        Me.AircraftBindingSource.DataSource = curr_Aircraft
        ' The report reads its rows through this binding source under the data source name
        ' "ZalvoNia_ACComponent", so that name must match the dataset in the embedded report.
        Me.ACComponentBindingSource.DataSource = SectionAC_List

        Me.ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
        ' Renders with the parameters and data sources set above; it runs last so the report sees
        ' all of them.
        Me.ReportViewer1.RefreshReport()


    End Sub

End Class
