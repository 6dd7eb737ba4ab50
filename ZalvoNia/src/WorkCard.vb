' Shows a work card for one aircraft as a local report in a maximized form. The caller sets
' AircraftItem and ComponentList before the form loads. The load handler looks the aircraft up by
' tail number, copies its hours, cycles and tab captions into this form's string properties, and
' sends each one to the report as a named parameter. It then binds the aircraft and the component
' list to the two binding sources and refreshes the viewer, so the report is rendered only after
' every parameter and data source is in place.
Imports Microsoft.Reporting.WinForms

Imports System.Security

Imports System.Drawing.Printing

Public Class WorkCard
    ''' <summary>
    ''' Aircraft supplied by the caller. The load handler reads its tail number and tab captions and
    ''' binds it as the report's aircraft data, so it must be set before the form is shown.
    ''' </summary>
    Private m_AircraftItem As Aircraft
    Private m_ACComponentItem As ACComponent

    Private m_sTailNum As String = String.Empty

    'Tab Text for Components
    Private m_sAirframeTabText As String = String.Empty
    ''' <summary>
    ''' Engine captions one to four. The load handler fills them from the aircraft's Tab2Text
    ''' through Tab5Text, in that order.
    ''' </summary>
    Private m_sEng1TabText As String = String.Empty
    Private m_sEng2TabText As String = String.Empty
    Private m_sEng3TabText As String = String.Empty
    Private m_sEng4TabText As String = String.Empty

    ''' <summary>
    ''' Propeller captions one to four, filled on load from Tab6Text through Tab9Text.
    ''' </summary>
    Private m_sProp1TabText As String = String.Empty
    Private m_sProp2TabText As String = String.Empty
    Private m_sProp3TabText As String = String.Empty
    Private m_sProp4TabText As String = String.Empty
    ''' <summary>
    ''' APU caption, filled on load from Tab10Text. The airframe caption above comes from Tab1Text.
    ''' </summary>
    Private m_sAPUTabText As String = String.Empty

    ''' <summary>
    ''' Only the load handler reads this property. Replacing it after the form has loaded leaves the
    ''' bound data and the report parameters as they were.
    ''' </summary>
    Public Property AircraftItem() As Aircraft
        Get
            Return m_AircraftItem
        End Get
        Set(ByVal value As Aircraft)
            m_AircraftItem = value
        End Set
    End Property

    Public Property ACComponentItem() As ACComponent
        Get
            Return m_ACComponentItem
        End Get
        Set(ByVal value As ACComponent)
            m_ACComponentItem = value
        End Set
    End Property

    Public Property TailNum() As String
        Get
            Return m_sTailNum
        End Get
        Set(ByVal value As String)
            m_sTailNum = value
        End Set
    End Property

    '**********************************************************************************************************
    'Tab Text for Components    *********************************************************************************
    '**********************************************************************************************************
    Public Property AirframeTabText() As String
        Get
            Return m_sAirframeTabText
        End Get
        Set(ByVal value As String)
            m_sAirframeTabText = value
        End Set
    End Property

    ''' <summary>
    ''' The load handler reassigns every caption property from AircraftItem, so any value a caller
    ''' sets on this or the other caption properties is overwritten when the form loads.
    ''' </summary>
    Public Property Eng1TabText() As String
        Get
            Return m_sEng1TabText
        End Get
        Set(ByVal value As String)
            m_sEng1TabText = value
        End Set
    End Property

    Public Property Eng2TabText() As String
        Get
            Return m_sEng2TabText
        End Get
        Set(ByVal value As String)
            m_sEng2TabText = value
        End Set
    End Property

    Public Property Eng3TabText() As String
        Get
            Return m_sEng3TabText
        End Get
        Set(ByVal value As String)
            m_sEng3TabText = value
        End Set
    End Property

    Public Property Eng4TabText() As String
        Get
            Return m_sEng4TabText
        End Get
        Set(ByVal value As String)
            m_sEng4TabText = value
        End Set
    End Property

    Public Property Prop1TabText() As String
        Get
            Return m_sProp1TabText
        End Get
        Set(ByVal value As String)
            m_sProp1TabText = value
        End Set
    End Property

    Public Property Prop2TabText() As String
        Get
            Return m_sProp2TabText
        End Get
        Set(ByVal value As String)
            m_sProp2TabText = value
        End Set
    End Property

    Public Property Prop3TabText() As String
        Get
            Return m_sProp3TabText
        End Get
        Set(ByVal value As String)
            m_sProp3TabText = value
        End Set
    End Property

    Public Property Prop4TabText() As String
        Get
            Return m_sProp4TabText
        End Get
        Set(ByVal value As String)
            m_sProp4TabText = value
        End Set
    End Property

    Public Property APUTabText() As String
        Get
            Return m_sAPUTabText
        End Get
        Set(ByVal value As String)
            m_sAPUTabText = value
        End Set
    End Property

    ''' <summary>
    ''' These auto-properties have no initializer, so they hold Nothing until the load handler
    ''' copies the aircraft's values in. They are strings and reach the report without formatting.
    ''' </summary>
    Public Property AFHours() As String

    Public Property AFCycles() As String

    Public Property AFRIN() As String

    Public Property Eng1Hours() As String

    Public Property Eng2Hours() As String

    Public Property Eng3Hours() As String

    Public Property Eng4Hours() As String

    Public Property Eng1Cycles() As String

    Public Property Eng2Cycles() As String

    Public Property Eng3Cycles() As String

    Public Property Eng4Cycles() As String

    Public Property Prop1Hours() As String

    Public Property Prop2Hours() As String

    Public Property Prop3Hours() As String

    Public Property Prop4Hours() As String

    Public Property Prop1Cycles() As String

    Public Property Prop2Cycles() As String

    Public Property Prop3Cycles() As String

    Public Property Prop4Cycles() As String

    Public Property APUHours() As String

    Public Property APUCycles() As String

    ''' <summary>
    ''' These are the rows for the component list on the card; the caller sets them before the form
    ''' loads, and they are bound to ZalvoNia_ACComponent there.
    ''' </summary>
    Public Property ComponentList() As ArrayList

    ''' <summary>
    ''' Runs once when the form loads and does all the work in order: lookup, copying, parameter
    ''' setup, binding and rendering. It depends on AircraftItem and ComponentList having been set
    ''' first.
    ''' </summary>
    Private Sub WorkCard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Takes the report viewer out of the application skin before the form is maximized.
        SkinSoft.OSSkin.OSSkin.RemoveSkin(WorkCardReportViewer, False)
        Me.WindowState = FormWindowState.Maximized

        ' The new instance is replaced on the next line, so the lookup below works on the caller's
        ' AircraftItem rather than on a blank aircraft.
        Dim objAircraft As New Aircraft
        objAircraft = AircraftItem
        ' Looks the aircraft up by its own tail number, with AircraftItem passed as the second
        ' argument. The hours and cycles below are read only after this call returns, so they
        ' reflect the state the lookup leaves in objAircraft.
        objAircraft.FindAircraftInWorkDB(objAircraft.TailNum, AircraftItem)
        ' Values are copied into this form's properties first, and the parameters further down
        ' read them from there. A change to one of these assignments therefore changes the
        ' matching report parameter.
        AFHours = objAircraft.AirframeHours
        AFCycles = objAircraft.AirframeCycles
        AFRIN = objAircraft.AirframeRIN
        Eng1Hours = objAircraft.Eng1Hours
        Eng2Hours = objAircraft.Eng2Hours
        Eng3Hours = objAircraft.Eng3Hours
        Eng4Hours = objAircraft.Eng4Hours
        Eng1Cycles = objAircraft.Eng1Cycles
        Eng2Cycles = objAircraft.Eng2Cycles
        Eng3Cycles = objAircraft.Eng3Cycles
        Eng4Cycles = objAircraft.Eng4Cycles
        Prop1Hours = objAircraft.Prop1Hours
        Prop2Hours = objAircraft.Prop2Hours
        Prop3Hours = objAircraft.Prop3Hours
        Prop4Hours = objAircraft.Prop4Hours
        Prop1Cycles = objAircraft.Prop1Cycles
        Prop2Cycles = objAircraft.Prop2Cycles
        Prop3Cycles = objAircraft.Prop3Cycles
        Prop4Cycles = objAircraft.Prop4Cycles
        APUHours = objAircraft.APUHours
        APUCycles = objAircraft.APUCycles
        ' Captions map by position: Tab1Text is the airframe, Tab2Text to Tab5Text are engines 1
        ' to 4, Tab6Text to Tab9Text are propellers 1 to 4, and Tab10Text is the APU. For example,
        ' Tab7Text becomes Prop2TabText and then paramProp2Label.
        AirframeTabText = AircraftItem.Tab1Text
        Eng1TabText = AircraftItem.Tab2Text
        Eng2TabText = AircraftItem.Tab3Text
        Eng3TabText = AircraftItem.Tab4Text
        Eng4TabText = AircraftItem.Tab5Text
        Prop1TabText = AircraftItem.Tab6Text
        Prop2TabText = AircraftItem.Tab7Text
        Prop3TabText = AircraftItem.Tab8Text
        Prop4TabText = AircraftItem.Tab9Text
        APUTabText = AircraftItem.Tab10Text
        ' The tail number parameter comes from objAircraft after the lookup, not from this form's
        ' TailNum property.
        Dim paramTailNum As New ReportParameter("paramTailNum", objAircraft.TailNum)
        paramTailNum.Visible = True
        ' Each SetParameters call passes a one-element array, so parameters are set one at a time.
        ' Every name here must match a parameter defined in the report, and a renamed report
        ' parameter has to be renamed in this handler too.
        WorkCardReportViewer.LocalReport.SetParameters(New ReportParameter() {paramTailNum})

        ' The label parameters carry the tab captions, so the report headings match the tab names
        ' the aircraft uses.
        Dim paramAirframeLabel As New ReportParameter("paramAirframeLabel", AirframeTabText)
        paramAirframeLabel.Visible = True
        WorkCardReportViewer.LocalReport.SetParameters(New ReportParameter() {paramAirframeLabel})

        Dim paramEng1Label As New ReportParameter("paramEng1Label", Eng1TabText)
        paramEng1Label.Visible = True
        WorkCardReportViewer.LocalReport.SetParameters(New ReportParameter() {paramEng1Label})

        Dim paramEng2Label As New ReportParameter("paramEng2Label", Eng2TabText)
        paramEng2Label.Visible = True
        WorkCardReportViewer.LocalReport.SetParameters(New ReportParameter() {paramEng2Label})

        Dim paramEng3Label As New ReportParameter("paramEng3Label", Eng3TabText)
        paramEng3Label.Visible = True
        WorkCardReportViewer.LocalReport.SetParameters(New ReportParameter() {paramEng3Label})

        Dim paramEng4Label As New ReportParameter("paramEng4Label", Eng4TabText)
        paramEng4Label.Visible = True
        WorkCardReportViewer.LocalReport.SetParameters(New ReportParameter() {paramEng4Label})

        Dim paramProp1Label As New ReportParameter("paramProp1Label", Prop1TabText)
        paramProp1Label.Visible = True
        WorkCardReportViewer.LocalReport.SetParameters(New ReportParameter() {paramProp1Label})

        Dim paramProp2Label As New ReportParameter("paramProp2Label", Prop2TabText)
        paramProp2Label.Visible = True
        WorkCardReportViewer.LocalReport.SetParameters(New ReportParameter() {paramProp2Label})

        Dim paramProp3Label As New ReportParameter("paramProp3Label", Prop3TabText)
        paramProp3Label.Visible = True
        WorkCardReportViewer.LocalReport.SetParameters(New ReportParameter() {paramProp3Label})

        Dim paramProp4Label As New ReportParameter("paramProp4Label", Prop4TabText)
        paramProp4Label.Visible = True
        WorkCardReportViewer.LocalReport.SetParameters(New ReportParameter() {paramProp4Label})

        Dim paramAPULabel As New ReportParameter("paramAPULabel", APUTabText)
        paramAPULabel.Visible = True
        WorkCardReportViewer.LocalReport.SetParameters(New ReportParameter() {paramAPULabel})

        ' The usage parameters start here. Airframe hours, cycles and RIN come first, then engine
        ' hours and cycles, then propeller hours and cycles, and finally the APU values. Each is
        ' sent as the string held in the matching property.
        Dim paramAFHours As New ReportParameter("paramAFHours", AFHours)
        paramAFHours.Visible = True
        WorkCardReportViewer.LocalReport.SetParameters(New ReportParameter() {paramAFHours})

        Dim paramAFCycles As New ReportParameter("paramAFCycles", AFCycles)
        paramAFCycles.Visible = True
        WorkCardReportViewer.LocalReport.SetParameters(New ReportParameter() {paramAFCycles})

        Dim paramAFRIN As New ReportParameter("paramAFRIN", AFRIN)
        paramAFRIN.Visible = True
        WorkCardReportViewer.LocalReport.SetParameters(New ReportParameter() {paramAFRIN})

        ' All four engine slots are sent whatever number of engines the aircraft has. This handler
        ' does not check the count.
        Dim paramEng1Hours As New ReportParameter("paramEng1Hours", Eng1Hours)
        paramEng1Hours.Visible = True
        WorkCardReportViewer.LocalReport.SetParameters(New ReportParameter() {paramEng1Hours})

        Dim paramEng2Hours As New ReportParameter("paramEng2Hours", Eng2Hours)
        paramEng2Hours.Visible = True
        WorkCardReportViewer.LocalReport.SetParameters(New ReportParameter() {paramEng2Hours})

        Dim paramEng3Hours As New ReportParameter("paramEng3Hours", Eng3Hours)
        paramEng3Hours.Visible = True
        WorkCardReportViewer.LocalReport.SetParameters(New ReportParameter() {paramEng3Hours})

        Dim paramEng4Hours As New ReportParameter("paramEng4Hours", Eng4Hours)
        paramEng4Hours.Visible = True
        WorkCardReportViewer.LocalReport.SetParameters(New ReportParameter() {paramEng4Hours})

        Dim paramEng1Cycles As New ReportParameter("paramEng1Cycles", Eng1Cycles)
        paramEng1Cycles.Visible = True
        WorkCardReportViewer.LocalReport.SetParameters(New ReportParameter() {paramEng1Cycles})

        Dim paramEng2Cycles As New ReportParameter("paramEng2Cycles", Eng2Cycles)
        paramEng2Cycles.Visible = True
        WorkCardReportViewer.LocalReport.SetParameters(New ReportParameter() {paramEng2Cycles})

        Dim paramEng3Cycles As New ReportParameter("paramEng3Cycles", Eng3Cycles)
        paramEng3Cycles.Visible = True
        WorkCardReportViewer.LocalReport.SetParameters(New ReportParameter() {paramEng3Cycles})

        Dim paramEng4Cycles As New ReportParameter("paramEng4Cycles", Eng4Cycles)
        paramEng4Cycles.Visible = True
        WorkCardReportViewer.LocalReport.SetParameters(New ReportParameter() {paramEng4Cycles})

        ' Propeller values follow the same pattern: hours for slots 1 to 4, then cycles for slots
        ' 1 to 4.
        Dim paramProp1Hours As New ReportParameter("paramProp1Hours", Prop1Hours)
        paramProp1Hours.Visible = True
        WorkCardReportViewer.LocalReport.SetParameters(New ReportParameter() {paramProp1Hours})

        Dim paramProp2Hours As New ReportParameter("paramProp2Hours", Prop2Hours)
        paramProp2Hours.Visible = True
        WorkCardReportViewer.LocalReport.SetParameters(New ReportParameter() {paramProp2Hours})

        Dim paramProp3Hours As New ReportParameter("paramProp3Hours", Prop3Hours)
        paramProp3Hours.Visible = True
        WorkCardReportViewer.LocalReport.SetParameters(New ReportParameter() {paramProp3Hours})

        Dim paramProp4Hours As New ReportParameter("paramProp4Hours", Prop4Hours)
        paramProp4Hours.Visible = True
        WorkCardReportViewer.LocalReport.SetParameters(New ReportParameter() {paramProp4Hours})

        Dim paramProp1Cycles As New ReportParameter("paramProp1Cycles", Prop1Cycles)
        paramProp1Cycles.Visible = True
        WorkCardReportViewer.LocalReport.SetParameters(New ReportParameter() {paramProp1Cycles})

        Dim paramProp2Cycles As New ReportParameter("paramProp2Cycles", Prop2Cycles)
        paramProp2Cycles.Visible = True
        WorkCardReportViewer.LocalReport.SetParameters(New ReportParameter() {paramProp2Cycles})

        Dim paramProp3Cycles As New ReportParameter("paramProp3Cycles", Prop3Cycles)
        paramProp3Cycles.Visible = True
        WorkCardReportViewer.LocalReport.SetParameters(New ReportParameter() {paramProp3Cycles})

        Dim paramProp4Cycles As New ReportParameter("paramProp4Cycles", Prop4Cycles)
        paramProp4Cycles.Visible = True
        WorkCardReportViewer.LocalReport.SetParameters(New ReportParameter() {paramProp4Cycles})

        ' APU hours and cycles are the last parameters. After the next call, every parameter this
        ' handler sets is in place.
        Dim paramAPUHours As New ReportParameter("paramAPUHours", APUHours)
        paramAPUHours.Visible = True
        WorkCardReportViewer.LocalReport.SetParameters(New ReportParameter() {paramAPUHours})

        Dim paramAPUCycles As New ReportParameter("paramAPUCycles", APUCycles)
        paramAPUCycles.Visible = True
        WorkCardReportViewer.LocalReport.SetParameters(New ReportParameter() {paramAPUCycles})
        ' The binding sources are handed to the report through the data source names
        ' ZalvoNia_Aircraft and ZalvoNia_ACComponent set in the designer. They are filled after the
        ' parameters and before the refresh.
        AircraftBindingSource.DataSource = AircraftItem
        ' ComponentList is an ArrayList, so nothing here checks the type of its rows. Each row
        ' must carry the fields that the report's component table reads.
        ACComponentBindingSource.DataSource = ComponentList
        ' Print layout shows the report paginated as it would print, instead of the normal
        ' interactive view.
        WorkCardReportViewer.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
        ' Update only repaints the control. RefreshReport on the next line processes the report
        ' with the parameters and data sources set above, so it must stay last.
        WorkCardReportViewer.Update()
        WorkCardReportViewer.RefreshReport()
    End Sub


End Class
