Imports System.IO
Imports System.Windows.Forms
Imports System.Xml
Imports System.Text

''' <summary>
''' Writes one aircraft, looked up by AircraftID, and all of its components to an .mxl XML file. The
''' caller sets AircraftID and TailNum before showing the form, and Browse fills ExportFileSpec.
''' </summary>
Public Class ExportAircraft

    ''' <summary>
    ''' Only btnExport_KeyDown sets this, from the Control flag of the last key pressed while the
    ''' Export button had focus. When True, Description is written as plain text under an
    ''' "Aircraft-CLR" root. Nothing else resets it, so a later mouse click keeps whatever the last
    ''' key press left.
    ''' </summary>
    Private m_bControlKeyDown As Boolean = False
    ''' <summary>
    ''' Filled by LoadComponents during each export and then walked by the For Each loop with a loop
    ''' variable typed ACComponent, so every element must be an ACComponent or the cast in the loop
    ''' fails. No shown code reads it outside btnExport_Click.
    ''' </summary>
    Private m_ComponentList As ArrayList
    ''' <summary>
    ''' Taken from the loaded list before writing and reported to the user afterward. Every list
    ''' entry gets exactly one Components element, so the reported number matches the file.
    ''' </summary>
    Private m_nComponentItemCount As Integer = 0
    ''' <summary>
    ''' Replaced with a fresh instance on every export, so any value the caller sets here is not
    ''' what gets written.
    ''' </summary>
    Private m_SelAircraft As Aircraft
    ''' <summary>
    ''' The only key used to look up the aircraft at export time. It stays 0 until the caller sets
    ''' it.
    ''' </summary>
    Private m_nAircraftID As Integer = 0
    ''' <summary>
    ''' Used only for display when the form loads. The TailNum element in the file comes from the
    ''' record found by AircraftID.
    ''' </summary>
    Private m_sTailNum As String
    ''' <summary>
    ''' Nothing or empty means no target has been chosen yet, and Export refuses to run in that
    ''' state.
    ''' </summary>
    Private m_sExportFileSpec As String

    ''' <summary>
    ''' Plain pass-through. After a successful export it returns the record that was actually
    ''' written, so a caller can read it back once the dialog closes. Before any export it returns
    ''' whatever the caller last assigned, or Nothing.
    ''' </summary>
    Public Property SelAircraft() As Aircraft
        Get
            Return m_SelAircraft
        End Get
        Set(ByVal value As Aircraft)
            m_SelAircraft = value
        End Set
    End Property
    ''' <summary>
    ''' Accepts any Integer without checks, including 0 or negative values. A bad ID is only noticed
    ''' when FindAircraft reports failure inside btnExport_Click.
    ''' </summary>
    Public Property AircraftID() As Integer
        Get
            Return m_nAircraftID
        End Get
        Set(ByVal value As Integer)
            m_nAircraftID = value
        End Set
    End Property
    ''' <summary>
    ''' Nothing ties this to AircraftID. If the two disagree, the form shows one tail number while
    ''' the file gets the TailNum of the record found by AircraftID.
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
    ''' The setter does no checking. A caller that assigns a path here directly skips the overwrite
    ''' prompt in btnBrowse_Click, and Export then replaces that file without asking.
    ''' </summary>
    Public Property ExportFileSpec() As String
        Get
            Return m_sExportFileSpec
        End Get
        Set(ByVal value As String)
            m_sExportFileSpec = value
        End Set
    End Property

    ''' <summary>
    ''' Both checks run before the writer is created, so an early exit leaves any existing file at
    ''' ExportFileSpec untouched.
    ''' </summary>
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        ' Nothing and "" are both caught here. A string of only spaces passes this check and goes
        ' on to the writer as a path.
        If String.IsNullOrEmpty(Me.ExportFileSpec) Then
            ' The form stays open after this message, so the user can Browse and press Export
            ' again.
            MessageBox.Show("Please select a file to export to and try again.", "No file selected", _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The new instance both makes the FindAircraft call and is passed in to be filled by it.
        Me.SelAircraft = New Aircraft
        ' A True result continues to the writer. A False result stops the export, but SelAircraft
        ' has already been replaced by the new, possibly partly filled instance.
        If Me.SelAircraft.FindAircraft(Me.AircraftID, Me.SelAircraft, False) = False Then
            ' The message does not include the AircraftID. A caller that never set the ID (so it
            ' is still 0) gets the same text as any other failed lookup.
            MessageBox.Show("FindAircraft failed for selected aircraft.  " & _
                            "Export not possible.", "Error during export", MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
            Exit Sub
        End If

        ' One writer produces the whole document. The order of the Write calls below is the
        ' element order in the file, so moving a block moves that element in the output.
        Dim xtw As XmlTextWriter
        ' Creating the writer from a file name creates or overwrites the file at once. Browse is
        ' where the user confirmed the overwrite.
        xtw = New XmlTextWriter(Me.ExportFileSpec, System.Text.Encoding.UTF8)
        ' True writes standalone="yes" in the XML declaration.
        xtw.WriteStartDocument(True)
        ' Indentation applies to everything written after this point. The declaration already
        ' written is unaffected.
        xtw.Formatting = Formatting.Indented
        ' With 4 per level, root children such as TailNum start 4 spaces in, and the fields inside
        ' each Components element start 8 spaces in.
        xtw.Indentation = 4
        ' The root name is the only mark in the file of whether Description values are plain or
        ' encrypted. It must follow the same flag as the encryption step in the component loop.
        If m_bControlKeyDown = True Then
            ' Picked when the last key press on the Export button had Ctrl held. Descriptions are
            ' then written unencrypted (see the component loop).
            xtw.WriteStartElement("Aircraft-CLR")
        Else
            ' Normal root. Descriptions under it go through Registration.Encrypt.
            xtw.WriteStartElement("Aircraft")
        End If

        ' Create ID # -- assigned at Import
        xtw.WriteStartElement("ID")
        ' No text is written between start and end, so XmlTextWriter writes this as a self-closing
        ' <ID />.
        xtw.WriteEndElement()

        ' Create Aircraft
        xtw.WriteStartElement("TailNum")
        ' WriteString escapes markup characters, so a value such as "A&B <x>" is stored as
        ' "A&amp;B &lt;x&gt;" and still reads back as the original text.
        xtw.WriteString(Me.SelAircraft.TailNum)
        xtw.WriteEndElement()

        xtw.WriteStartElement("IsFixedWing")
        ' WriteString takes a String, so any non-String property is converted by Visual Basic's
        ' implicit conversion. For a Boolean that gives the text "True" or "False".
        xtw.WriteString(Me.SelAircraft.IsFixedWing)
        xtw.WriteEndElement()

        xtw.WriteStartElement("CustName")
        xtw.WriteString(Me.SelAircraft.CustName)
        xtw.WriteEndElement()

        xtw.WriteStartElement("CustCompany")
        xtw.WriteString(Me.SelAircraft.CustCompany)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Addr1")
        xtw.WriteString(Me.SelAircraft.Addr1)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Addr2")
        xtw.WriteString(Me.SelAircraft.Addr2)
        xtw.WriteEndElement()

        xtw.WriteStartElement("City")
        xtw.WriteString(Me.SelAircraft.City)
        xtw.WriteEndElement()

        xtw.WriteStartElement("State")
        xtw.WriteString(Me.SelAircraft.State)
        xtw.WriteEndElement()

        xtw.WriteStartElement("ZIP")
        xtw.WriteString(Me.SelAircraft.ZIP)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Country")
        xtw.WriteString(Me.SelAircraft.Country)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Phone")
        xtw.WriteString(Me.SelAircraft.Phone)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Fax")
        xtw.WriteString(Me.SelAircraft.Fax)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Email")
        xtw.WriteString(Me.SelAircraft.Email)
        xtw.WriteEndElement()

        xtw.WriteStartElement("CustNotes")
        xtw.WriteString(Me.SelAircraft.CustNotes)
        xtw.WriteEndElement()

        xtw.WriteStartElement("CreatedBy")
        xtw.WriteString(Me.SelAircraft.CreatedBy)
        xtw.WriteEndElement()

        xtw.WriteStartElement("LastUpdatedOn")
        ' If this property is a Date, the implicit conversion to String uses the current culture's
        ' date format. The same record can then produce different text on machines with different
        ' regional settings.
        xtw.WriteString(Me.SelAircraft.LastUpdatedOn)
        xtw.WriteEndElement()

        xtw.WriteStartElement("LastFlightDate")
        xtw.WriteString(Me.SelAircraft.LastFlightDate)
        xtw.WriteEndElement()

        xtw.WriteStartElement("EmptyWeight")
        ' If this is a numeric type, the conversion to text uses the current culture's decimal
        ' separator. For example, 1234.5 can come out as "1234,5" under a culture that uses a
        ' comma.
        xtw.WriteString(Me.SelAircraft.EmptyWeight)
        xtw.WriteEndElement()

        xtw.WriteStartElement("EmptyWeightCG")
        xtw.WriteString(Me.SelAircraft.EmptyWeightCG)
        xtw.WriteEndElement()

        xtw.WriteStartElement("UsefulLoad")
        xtw.WriteString(Me.SelAircraft.UsefulLoad)
        xtw.WriteEndElement()

        xtw.WriteStartElement("EngineCount")
        xtw.WriteString(Me.SelAircraft.EngineCount)
        xtw.WriteEndElement()

        xtw.WriteStartElement("PropCount")
        xtw.WriteString(Me.SelAircraft.PropCount)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Tab1Text")
        ' Each tab is written as a Text element followed by its Image element, for tabs 1 through
        ' 10 in turn. All twenty elements are written whether or not a tab is used.
        xtw.WriteString(Me.SelAircraft.Tab1Text)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Tab1Image")
        xtw.WriteString(Me.SelAircraft.Tab1Image)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Tab2Text")
        xtw.WriteString(Me.SelAircraft.Tab2Text)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Tab2Image")
        xtw.WriteString(Me.SelAircraft.Tab2Image)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Tab3Text")
        xtw.WriteString(Me.SelAircraft.Tab3Text)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Tab3Image")
        xtw.WriteString(Me.SelAircraft.Tab3Image)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Tab4Text")
        xtw.WriteString(Me.SelAircraft.Tab4Text)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Tab4Image")
        xtw.WriteString(Me.SelAircraft.Tab4Image)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Tab5Text")
        xtw.WriteString(Me.SelAircraft.Tab5Text)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Tab5Image")
        xtw.WriteString(Me.SelAircraft.Tab5Image)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Tab6Text")
        xtw.WriteString(Me.SelAircraft.Tab6Text)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Tab6Image")
        xtw.WriteString(Me.SelAircraft.Tab6Image)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Tab7Text")
        xtw.WriteString(Me.SelAircraft.Tab7Text)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Tab7Image")
        xtw.WriteString(Me.SelAircraft.Tab7Image)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Tab8Text")
        xtw.WriteString(Me.SelAircraft.Tab8Text)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Tab8Image")
        xtw.WriteString(Me.SelAircraft.Tab8Image)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Tab9Text")
        xtw.WriteString(Me.SelAircraft.Tab9Text)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Tab9Image")
        xtw.WriteString(Me.SelAircraft.Tab9Image)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Tab10Text")
        xtw.WriteString(Me.SelAircraft.Tab10Text)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Tab10Image")
        xtw.WriteString(Me.SelAircraft.Tab10Image)
        xtw.WriteEndElement()

        xtw.WriteStartElement("AirframeNotes")
        xtw.WriteString(Me.SelAircraft.AirframeNotes)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Eng1Notes")
        ' All four engine slots and all four propeller slots are written for every aircraft,
        ' whatever EngineCount and PropCount hold. Unused slots simply carry whatever the record
        ' stores.
        xtw.WriteString(Me.SelAircraft.Eng1Notes)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Eng2Notes")
        xtw.WriteString(Me.SelAircraft.Eng2Notes)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Eng3Notes")
        xtw.WriteString(Me.SelAircraft.Eng3Notes)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Eng4Notes")
        xtw.WriteString(Me.SelAircraft.Eng4Notes)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Prop1Notes")
        xtw.WriteString(Me.SelAircraft.Prop1Notes)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Prop2Notes")
        xtw.WriteString(Me.SelAircraft.Prop2Notes)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Prop3Notes")
        xtw.WriteString(Me.SelAircraft.Prop3Notes)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Prop4Notes")
        xtw.WriteString(Me.SelAircraft.Prop4Notes)
        xtw.WriteEndElement()

        xtw.WriteStartElement("APUNotes")
        xtw.WriteString(Me.SelAircraft.APUNotes)
        xtw.WriteEndElement()

        xtw.WriteStartElement("AirframeHours")
        ' Airframe hours and cycles come right after the notes block. The per-engine, per-prop and
        ' APU values follow further down in blocks grouped by kind (serials, locations, hours,
        ' cycles), not by unit.
        xtw.WriteString(Me.SelAircraft.AirframeHours)
        xtw.WriteEndElement()

        xtw.WriteStartElement("AirframeCycles")
        xtw.WriteString(Me.SelAircraft.AirframeCycles)
        xtw.WriteEndElement()

        xtw.WriteStartElement("AirframeSerialNum")
        xtw.WriteString(Me.SelAircraft.AirframeSerialNum)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Eng1SerialNum")
        xtw.WriteString(Me.SelAircraft.Eng1SerialNum)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Eng2SerialNum")
        xtw.WriteString(Me.SelAircraft.Eng2SerialNum)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Eng3SerialNum")
        xtw.WriteString(Me.SelAircraft.Eng3SerialNum)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Eng4SerialNum")
        xtw.WriteString(Me.SelAircraft.Eng4SerialNum)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Prop1SerialNum")
        xtw.WriteString(Me.SelAircraft.Prop1SerialNum)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Prop2SerialNum")
        xtw.WriteString(Me.SelAircraft.Prop2SerialNum)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Prop3SerialNum")
        xtw.WriteString(Me.SelAircraft.Prop3SerialNum)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Prop4SerialNum")
        xtw.WriteString(Me.SelAircraft.Prop4SerialNum)
        xtw.WriteEndElement()

        xtw.WriteStartElement("APUSerialNum")
        xtw.WriteString(Me.SelAircraft.APUSerialNum)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Eng1Location")
        xtw.WriteString(Me.SelAircraft.Eng1Location)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Eng2Location")
        xtw.WriteString(Me.SelAircraft.Eng2Location)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Eng3Location")
        xtw.WriteString(Me.SelAircraft.Eng3Location)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Eng4Location")
        xtw.WriteString(Me.SelAircraft.Eng4Location)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Prop1Location")
        xtw.WriteString(Me.SelAircraft.Prop1Location)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Prop2Location")
        xtw.WriteString(Me.SelAircraft.Prop2Location)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Prop3Location")
        xtw.WriteString(Me.SelAircraft.Prop3Location)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Prop4Location")
        xtw.WriteString(Me.SelAircraft.Prop4Location)
        xtw.WriteEndElement()

        xtw.WriteStartElement("APULocation")
        xtw.WriteString(Me.SelAircraft.APULocation)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Eng1Hours")
        ' Hours and cycles per unit are written in the fixed order engines 1–4, props 1–4, then
        ' APU. The same order is repeated for the average and hour-meter blocks below.
        xtw.WriteString(Me.SelAircraft.Eng1Hours)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Eng2Hours")
        xtw.WriteString(Me.SelAircraft.Eng2Hours)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Eng3Hours")
        xtw.WriteString(Me.SelAircraft.Eng3Hours)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Eng4Hours")
        xtw.WriteString(Me.SelAircraft.Eng4Hours)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Prop1Hours")
        xtw.WriteString(Me.SelAircraft.Prop1Hours)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Prop2Hours")
        xtw.WriteString(Me.SelAircraft.Prop2Hours)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Prop3Hours")
        xtw.WriteString(Me.SelAircraft.Prop3Hours)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Prop4Hours")
        xtw.WriteString(Me.SelAircraft.Prop4Hours)
        xtw.WriteEndElement()

        xtw.WriteStartElement("APUHours")
        xtw.WriteString(Me.SelAircraft.APUHours)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Eng1Cycles")
        xtw.WriteString(Me.SelAircraft.Eng1Cycles)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Eng2Cycles")
        xtw.WriteString(Me.SelAircraft.Eng2Cycles)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Eng3Cycles")
        xtw.WriteString(Me.SelAircraft.Eng3Cycles)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Eng4Cycles")
        xtw.WriteString(Me.SelAircraft.Eng4Cycles)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Prop1Cycles")
        xtw.WriteString(Me.SelAircraft.Prop1Cycles)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Prop2Cycles")
        xtw.WriteString(Me.SelAircraft.Prop2Cycles)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Prop3Cycles")
        xtw.WriteString(Me.SelAircraft.Prop3Cycles)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Prop4Cycles")
        xtw.WriteString(Me.SelAircraft.Prop4Cycles)
        xtw.WriteEndElement()

        xtw.WriteStartElement("APUCycles")
        xtw.WriteString(Me.SelAircraft.APUCycles)
        xtw.WriteEndElement()

        xtw.WriteStartElement("AirframeRIN")
        xtw.WriteString(Me.SelAircraft.AirframeRIN)
        xtw.WriteEndElement()

        xtw.WriteStartElement("AirframeAvgRIN")
        xtw.WriteString(Me.SelAircraft.AirframeAvgRIN)
        xtw.WriteEndElement()

        xtw.WriteStartElement("AirframeAvgHours")
        xtw.WriteString(Me.SelAircraft.AirframeAvgHours)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Eng1AvgHours")
        xtw.WriteString(Me.SelAircraft.Eng1AvgHours)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Eng2AvgHours")
        xtw.WriteString(Me.SelAircraft.Eng2AvgHours)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Eng3AvgHours")
        xtw.WriteString(Me.SelAircraft.Eng3AvgHours)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Eng4AvgHours")
        xtw.WriteString(Me.SelAircraft.Eng4AvgHours)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Prop1AvgHours")
        xtw.WriteString(Me.SelAircraft.Prop1AvgHours)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Prop2AvgHours")
        xtw.WriteString(Me.SelAircraft.Prop2AvgHours)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Prop3AvgHours")
        xtw.WriteString(Me.SelAircraft.Prop3AvgHours)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Prop4AvgHours")
        xtw.WriteString(Me.SelAircraft.Prop4AvgHours)
        xtw.WriteEndElement()

        xtw.WriteStartElement("APUAvgHours")
        xtw.WriteString(Me.SelAircraft.APUAvgHours)
        xtw.WriteEndElement()

        xtw.WriteStartElement("AirframeAvgCycles")
        xtw.WriteString(Me.SelAircraft.AirframeAvgCycles)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Eng1AvgCycles")
        xtw.WriteString(Me.SelAircraft.Eng1AvgCycles)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Eng2AvgCycles")
        xtw.WriteString(Me.SelAircraft.Eng2AvgCycles)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Eng3AvgCycles")
        xtw.WriteString(Me.SelAircraft.Eng3AvgCycles)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Eng4AvgCycles")
        xtw.WriteString(Me.SelAircraft.Eng4AvgCycles)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Prop1AvgCycles")
        xtw.WriteString(Me.SelAircraft.Prop1AvgCycles)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Prop2AvgCycles")
        xtw.WriteString(Me.SelAircraft.Prop2AvgCycles)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Prop3AvgCycles")
        xtw.WriteString(Me.SelAircraft.Prop3AvgCycles)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Prop4AvgCycles")
        xtw.WriteString(Me.SelAircraft.Prop4AvgCycles)
        xtw.WriteEndElement()

        xtw.WriteStartElement("APUAvgCycles")
        xtw.WriteString(Me.SelAircraft.APUAvgCycles)
        xtw.WriteEndElement()

        xtw.WriteStartElement("AirframeMfg")
        ' Manufacturer and model are written as a pair for each unit, unlike the earlier blocks,
        ' which group one kind of value across all units.
        xtw.WriteString(Me.SelAircraft.AirframeMfg)
        xtw.WriteEndElement()

        xtw.WriteStartElement("AirframeModel")
        xtw.WriteString(Me.SelAircraft.AirframeModel)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Eng1Mfg")
        xtw.WriteString(Me.SelAircraft.Eng1Mfg)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Eng1Model")
        xtw.WriteString(Me.SelAircraft.Eng1Model)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Eng2Mfg")
        xtw.WriteString(Me.SelAircraft.Eng2Mfg)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Eng2Model")
        xtw.WriteString(Me.SelAircraft.Eng2Model)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Eng3Mfg")
        xtw.WriteString(Me.SelAircraft.Eng3Mfg)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Eng3Model")
        xtw.WriteString(Me.SelAircraft.Eng3Model)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Eng4Mfg")
        xtw.WriteString(Me.SelAircraft.Eng4Mfg)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Eng4Model")
        xtw.WriteString(Me.SelAircraft.Eng4Model)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Prop1Mfg")
        xtw.WriteString(Me.SelAircraft.Prop1Mfg)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Prop1Model")
        xtw.WriteString(Me.SelAircraft.Prop1Model)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Prop2Mfg")
        xtw.WriteString(Me.SelAircraft.Prop2Mfg)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Prop2Model")
        xtw.WriteString(Me.SelAircraft.Prop2Model)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Prop3Mfg")
        xtw.WriteString(Me.SelAircraft.Prop3Mfg)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Prop3Model")
        xtw.WriteString(Me.SelAircraft.Prop3Model)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Prop4Mfg")
        xtw.WriteString(Me.SelAircraft.Prop4Mfg)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Prop4Model")
        xtw.WriteString(Me.SelAircraft.Prop4Model)
        xtw.WriteEndElement()

        xtw.WriteStartElement("APUMfg")
        xtw.WriteString(Me.SelAircraft.APUMfg)
        xtw.WriteEndElement()

        xtw.WriteStartElement("APUModel")
        xtw.WriteString(Me.SelAircraft.APUModel)
        xtw.WriteEndElement()

        xtw.WriteStartElement("AirframeHourMeter")
        xtw.WriteString(Me.SelAircraft.AirframeHourMeter)
        xtw.WriteEndElement()

        xtw.WriteStartElement("AirframeLandings")
        xtw.WriteString(Me.SelAircraft.AirframeLandings)
        xtw.WriteEndElement()

        xtw.WriteStartElement("AirframeAvgLandings")
        xtw.WriteString(Me.SelAircraft.AirframeAvgLandings)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Eng1HourMeter")
        xtw.WriteString(Me.SelAircraft.Eng1HourMeter)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Eng2HourMeter")
        xtw.WriteString(Me.SelAircraft.Eng2HourMeter)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Eng3HourMeter")
        xtw.WriteString(Me.SelAircraft.Eng3HourMeter)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Eng4HourMeter")
        xtw.WriteString(Me.SelAircraft.Eng4HourMeter)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Prop1HourMeter")
        xtw.WriteString(Me.SelAircraft.Prop1HourMeter)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Prop2HourMeter")
        xtw.WriteString(Me.SelAircraft.Prop2HourMeter)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Prop3HourMeter")
        xtw.WriteString(Me.SelAircraft.Prop3HourMeter)
        xtw.WriteEndElement()

        xtw.WriteStartElement("Prop4HourMeter")
        xtw.WriteString(Me.SelAircraft.Prop4HourMeter)
        xtw.WriteEndElement()

        xtw.WriteStartElement("APUHourMeter")
        xtw.WriteString(Me.SelAircraft.APUHourMeter)
        ' Last aircraft-level element. Everything after this point is written inside Components
        ' elements.
        xtw.WriteEndElement()

        'Create Items
        m_ComponentList = New ArrayList
        ' The list is recreated on every export so components from an earlier click are not
        ' written twice.
        Dim acComps As New ACComponent
        ' m_ComponentList is handed in for LoadComponents to fill. acComps is used only to make
        ' this call and is not read again. The count and the loop below both depend on this exact
        ' list object.
        acComps.LoadComponents(Me.SelAircraft, m_ComponentList, -1, False, False)

        ' Captured before the loop so the closing message reports the number loaded. Since the
        ' loop writes one Components element per entry, this also equals the number of Components
        ' elements in the file.
        m_nComponentItemCount = m_ComponentList.Count

        Dim comp As ACComponent
        ' Reused for each component. It is reassigned from comp.Desc at the start of each pass, so
        ' an encrypted value never carries over to the next item.
        Dim sCompDescription As String
        ' Each component becomes its own Components element directly under the root, after all
        ' aircraft fields. An empty list writes no Components elements at all.
        For Each comp In m_ComponentList

            ' One Components element per list entry. The name is plural even though each element
            ' holds a single item.
            xtw.WriteStartElement("Components")

            ' Written empty, like the aircraft-level ID.
            xtw.WriteStartElement("ID")
            xtw.WriteEndElement()

            xtw.WriteStartElement("TabNumber")
            ' Each component value is converted to text the same way as the aircraft fields, so
            ' the culture rules noted above apply to dates and numbers here too.
            xtw.WriteString(comp.TabNumber)
            xtw.WriteEndElement()

            xtw.WriteStartElement("ItemIndex")
            xtw.WriteString(comp.ItemIndex)
            xtw.WriteEndElement()

            xtw.WriteStartElement("ItemType")
            xtw.WriteString(comp.ItemType)
            xtw.WriteEndElement()

            'COMP.DESC
            sCompDescription = comp.Desc
            ' Only Description is encrypted. Notes, TaskNotes, document names and every other
            ' field are written as stored. A new Registration is created for each component.
            If m_bControlKeyDown = False Then
                Dim crypt As New Registration
                ' Encrypt receives comp.Desc directly. Its result replaces the plain text held in
                ' sCompDescription, and only that result reaches the file.
                sCompDescription = crypt.Encrypt(comp.Desc)
            End If
            xtw.WriteStartElement("Description")
            ' Writes either the plain or the encrypted description. WriteString escapes any markup
            ' characters in the encrypted text just as it does for plain text.
            xtw.WriteString(sCompDescription)
            xtw.WriteEndElement()

            xtw.WriteStartElement("AssyPartNum")
            xtw.WriteString(comp.AssyPartNum)
            xtw.WriteEndElement()

            xtw.WriteStartElement("SerialNum")
            xtw.WriteString(comp.SerialNum)
            xtw.WriteEndElement()

            xtw.WriteStartElement("ATA")
            xtw.WriteString(comp.ATA)
            xtw.WriteEndElement()

            xtw.WriteStartElement("Location")
            xtw.WriteString(comp.Location)
            xtw.WriteEndElement()

            xtw.WriteStartElement("TrackBy")
            xtw.WriteString(comp.TrackBy)
            xtw.WriteEndElement()

            xtw.WriteStartElement("AccumUsage")
            xtw.WriteString(comp.AccumUsage)
            xtw.WriteEndElement()

            xtw.WriteStartElement("SinceNewHours")
            xtw.WriteString(comp.SinceNewHours)
            xtw.WriteEndElement()

            xtw.WriteStartElement("SinceOHHours")
            xtw.WriteString(comp.SinceOHHours)
            xtw.WriteEndElement()

            xtw.WriteStartElement("InstalledAtHours")
            xtw.WriteString(comp.InstalledAtHours)
            xtw.WriteEndElement()

            xtw.WriteStartElement("TOPAtInstall")
            xtw.WriteString(comp.TOPAtInstall)
            xtw.WriteEndElement()

            xtw.WriteStartElement("LifeOfPart")
            xtw.WriteString(comp.LifeOfPart)
            xtw.WriteEndElement()

            xtw.WriteStartElement("ProjectedDate")
            ' ProjectedDate, DueDate and DateInstalled below are date-like fields. If they are
            ' Date values, they are subject to the culture-dependent conversion described for
            ' LastUpdatedOn.
            xtw.WriteString(comp.ProjectedDate)
            xtw.WriteEndElement()

            xtw.WriteStartElement("DueDate")
            xtw.WriteString(comp.DueDate)
            xtw.WriteEndElement()

            xtw.WriteStartElement("CompliedViaReplacement")
            ' If CompliedViaReplacement and CompliedViaOH are Boolean, they appear in the file as
            ' "True" or "False" text.
            xtw.WriteString(comp.CompliedViaReplacement)
            xtw.WriteEndElement()

            xtw.WriteStartElement("CompliedViaOH")
            xtw.WriteString(comp.CompliedViaOH)
            xtw.WriteEndElement()

            xtw.WriteStartElement("DateInstalled")
            xtw.WriteString(comp.DateInstalled)
            xtw.WriteEndElement()

            xtw.WriteStartElement("Notes")
            ' Free-text notes are written unencrypted in both modes. Only Description depends on
            ' the Ctrl flag.
            xtw.WriteString(comp.Notes)
            xtw.WriteEndElement()

            xtw.WriteStartElement("TaskNotes")
            xtw.WriteString(comp.TaskNotes)
            xtw.WriteEndElement()

            xtw.WriteStartElement("IsShelved")
            xtw.WriteString(comp.IsShelved)
            xtw.WriteEndElement()

            xtw.WriteStartElement("IsAssemblyItem")
            xtw.WriteString(comp.IsAssemblyItem)
            xtw.WriteEndElement()

            xtw.WriteStartElement("IsFlightStatusItem")
            xtw.WriteString(comp.IsFlightStatusItem)
            xtw.WriteEndElement()

            xtw.WriteStartElement("IsOnConditionItem")
            xtw.WriteString(comp.IsOnConditionItem)
            xtw.WriteEndElement()

            xtw.WriteStartElement("EnteredBy")
            xtw.WriteString(comp.EnteredBy)
            xtw.WriteEndElement()

            xtw.WriteStartElement("EnteredOn")
            xtw.WriteString(comp.EnteredOn)
            xtw.WriteEndElement()

            xtw.WriteStartElement("SignOffBy")
            ' The sign-off name, certificate number and date are written as stored, with no change
            ' for plain-text mode.
            xtw.WriteString(comp.SignOffBy)
            xtw.WriteEndElement()

            xtw.WriteStartElement("SignOffCertNum")
            xtw.WriteString(comp.SignOffCertNum)
            xtw.WriteEndElement()

            xtw.WriteStartElement("SignOffDate")
            xtw.WriteString(comp.SignOffDate)
            xtw.WriteEndElement()

            ' The element is spelled HighlightItem while the property is HighLightItem; the
            ' element spelling is what appears in the file.
            xtw.WriteStartElement("HighlightItem")
            xtw.WriteString(comp.HighLightItem)
            xtw.WriteEndElement()

            xtw.WriteStartElement("AssemblySerialNum")
            xtw.WriteString(comp.AssemblySerialNum)
            xtw.WriteEndElement()

            xtw.WriteStartElement("AssemblyMfg")
            xtw.WriteString(comp.AssemblyMfg)
            xtw.WriteEndElement()

            xtw.WriteStartElement("AssemblyModel")
            xtw.WriteString(comp.AssemblyModel)
            xtw.WriteEndElement()

            xtw.WriteStartElement("AssemblyHours")
            xtw.WriteString(comp.AssemblyHours)
            xtw.WriteEndElement()

            xtw.WriteStartElement("AssemblyCycles")
            xtw.WriteString(comp.AssemblyCycles)
            xtw.WriteEndElement()

            xtw.WriteStartElement("DocDesc1")
            ' Five description/name pairs are written for every component, in order 1 through 5,
            ' even when most of them are empty.
            xtw.WriteString(comp.DocDesc1)
            xtw.WriteEndElement()

            xtw.WriteStartElement("DocName1")
            xtw.WriteString(comp.DocName1)
            xtw.WriteEndElement()

            xtw.WriteStartElement("DocDesc2")
            xtw.WriteString(comp.DocDesc2)
            xtw.WriteEndElement()

            xtw.WriteStartElement("DocName2")
            xtw.WriteString(comp.DocName2)
            xtw.WriteEndElement()

            xtw.WriteStartElement("DocDesc3")
            xtw.WriteString(comp.DocDesc3)
            xtw.WriteEndElement()

            xtw.WriteStartElement("DocName3")
            xtw.WriteString(comp.DocName3)
            xtw.WriteEndElement()

            xtw.WriteStartElement("DocDesc4")
            xtw.WriteString(comp.DocDesc4)
            xtw.WriteEndElement()

            xtw.WriteStartElement("DocName4")
            xtw.WriteString(comp.DocName4)
            xtw.WriteEndElement()

            xtw.WriteStartElement("DocDesc5")
            xtw.WriteString(comp.DocDesc5)
            xtw.WriteEndElement()

            xtw.WriteStartElement("DocName5")
            xtw.WriteString(comp.DocName5)
            xtw.WriteEndElement()

            'Create IRN - added 1.1.4
            xtw.WriteStartElement("IRN")
            ' IRN is the last field inside each Components element. Any new per-component field
            ' added after it should still come before the WriteEndElement that closes the item.
            xtw.WriteString(comp.IRN)
            xtw.WriteEndElement()

            ' Closes this component's Components element.
            xtw.WriteEndElement()

        Next comp

        ' Closes the Aircraft or Aircraft-CLR root element.
        xtw.WriteEndElement()
        ' WriteEndDocument closes any elements still open. Here the root is already closed, so it
        ' only ends the document.
        xtw.WriteEndDocument()
        ' Close flushes and releases the file; until this call the file on disk may be incomplete.
        xtw.Close()

        ' Zero components is shown as a warning, but the file has still been written with all the
        ' aircraft fields.
        If m_nComponentItemCount <> 0 Then
            ' The count is joined into the text with &, which converts the Integer to text. For
            ' example, 12 items exported to a file on the Desktop show "12 components written to"
            ' followed by the full path.
            MessageBox.Show(m_nComponentItemCount & " components written to " & _
                            Me.ExportFileSpec & _
                            vbCrLf & vbCrLf & _
                            "Please make certain that the expected number of items were exported.", _
                            "Aircraft Exported", _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' Reached only when LoadComponents returned an empty list. The file still holds every
            ' aircraft field under its root, with no Components elements.
            MessageBox.Show("No component items exported." & vbCrLf & _
                            "This should only happen if an aircraft had no maintenance items.", _
                            "Notice", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Setting DialogResult closes a form shown with ShowDialog. btnClose also carries Cancel as
    ''' its DialogResult and is the form's CancelButton, so Esc has the same effect.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' A non-None DialogResult hides a form shown with ShowDialog. Cancel is what that
        ' ShowDialog call returns to the caller, whether or not an export was done.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' An OpenFileDialog with CheckFileExists turned off is used here as a save picker, so the
    ''' overwrite prompt has to be done by hand below.
    ''' </summary>
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        ' The Desktop is set as the starting folder, and the filter is reapplied, on every Browse.
        Me.OpenExportFileDialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        ' The text before the bar is what the dialog shows as the file type. The *.mxl pattern
        ' after it limits which files are listed.
        Me.OpenExportFileDialog.Filter = "ZalvoNia export file(*.mxl)|*.mxl"

        ' Cancelling the dialog keeps the previous selection and display unchanged.
        If Me.OpenExportFileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' A name that does not exist yet skips the prompt and is stored directly below.
            If IO.File.Exists(OpenExportFileDialog.FileName) Then
                ' The default button is No, so pressing Enter keeps the existing file.
                If MessageBox.Show("Selected file already exists.  If you continue," & vbCrLf & _
                                   "it will be replaced.  Continue anyway?", "Replace File?", _
                                                    MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                                    MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    ' Declining clears the selection, so Export stays blocked until a new file is
                    ' picked.
                    Me.ExportFileSpec = ""
                    ' The display box is cleared together with ExportFileSpec, so the form never
                    ' shows a path that Export would not use.
                    Me.edExportLocation.Text = ""
                    ' Leaving here skips the assignments below, so the declined file name is not
                    ' kept.
                    Exit Sub
                End If
            End If
            ' Reached for a new file name or an overwrite the user confirmed. This is the only
            ' place in the form that sets a non-empty target.
            Me.ExportFileSpec = OpenExportFileDialog.FileName
            ' Keeps the read-only view in step with the value Export checks.
            Me.edExportLocation.Text = Me.ExportFileSpec
        End If
    End Sub

    ''' <summary>
    ''' Only the display box is filled here. The export target stays empty until Browse sets it.
    ''' </summary>
    Private Sub ExportAircraft_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Runs once when the form first loads. Changing TailNum after that does not update the
        ' box.
        Me.edAircraftToExport.Text = Me.TailNum
    End Sub

    ''' <summary>
    ''' KeyDown also fires when Ctrl alone is pressed, with e.Control True. Tapping Ctrl while the
    ''' button has focus is therefore enough to switch the next export to plain-text descriptions.
    ''' </summary>
    Private Sub btnExport_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnExport.KeyDown
        ' This handler only sees keys while btnExport has focus. A key press with Ctrl held there,
        ' such as Ctrl+Space, turns on plain-text mode, and any later key pressed without Ctrl
        ' turns it off again.
        m_bControlKeyDown = e.Control
    End Sub
End Class
