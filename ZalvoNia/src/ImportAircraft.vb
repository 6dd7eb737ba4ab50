' Imports one aircraft and its component records from an XML import file into the database through
' a dialog form. Browse stores the chosen path in ImportFileSpec. Import then walks the file with
' a forward-only XmlReader, handing that reader to ParseAircraft at an Aircraft or Aircraft-CLR
' element and to ParseComponents at a Components element. ParseAircraft saves an Aircraft and
' leaves the new record's ID in NewAircraftID, which ParseComponents writes into every component
' it saves. The aircraft element's name also sets m_bDecryptRequired, which decides whether
' component descriptions are decrypted, so the aircraft element must come before the components.
Imports System.Xml
Imports System.Data.OleDb

''' <summary>
''' Dialog form whose Import button drives the whole import. Values from one import stay in its
''' fields until the next import overwrites them.
''' </summary>
Public Class ImportAircraft
#Region " Constructors "
    Sub New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
#End Region
#Region " Private Variables "
    ''' <summary>
    ''' Decides whether ParseComponents decrypts each component Description. btnImport_Click sets it
    ''' from the aircraft element's name: True for Aircraft, False for Aircraft-CLR. It starts True,
    ''' so components read before any aircraft element is seen are decrypted.
    ''' </summary>
    Private m_bDecryptRequired As Boolean = True
    ''' <summary>
    ''' Backing store for NewAircraftID. A value of 0 means the aircraft was not stored; any other
    ''' value is the ID returned after the add, and it becomes the AircraftID of each imported
    ''' component. It is only cleared inside ParseAircraft, so until then it holds the value from
    ''' the previous import on this form.
    ''' </summary>
    Private m_nNewAircraftID As Integer
    ''' <summary>
    ''' Aircraft built by the most recent ParseAircraft call; each call replaces it with a new
    ''' instance.
    ''' </summary>
    Private m_NewAircraft As Aircraft
    Private m_NewComponent As ACComponent
    ''' <summary>
    ''' Full path of the chosen import file. It stays Nothing until a Browse succeeds, and
    ''' btnImport_Click checks for that before opening anything.
    ''' </summary>
    Private m_sImportFileSpec As String
#End Region
#Region " Public Properties "
    ''' <summary>
    ''' Callers can read this after an import to tell a stored aircraft (non-zero) from a failed add
    ''' (0).
    ''' </summary>
    Public Property NewAircraftID() As Integer
        Get
            Return m_nNewAircraftID
        End Get
        Set(ByVal value As Integer)
            m_nNewAircraftID = value
        End Set
    End Property
    Public Property NewAircraft() As Aircraft
        Get
            Return m_NewAircraft
        End Get
        Set(ByVal value As Aircraft)
            m_NewAircraft = value
        End Set
    End Property
    Public Property NewComponent() As ACComponent
        Get
            Return m_NewComponent
        End Get
        Set(ByVal value As ACComponent)
            m_NewComponent = value
        End Set
    End Property
    ''' <summary>
    ''' btnImport_Click opens the path held here, not the text in edImportLocation, so only a path
    ''' stored through this property is ever imported.
    ''' </summary>
    Public Property ImportFileSpec() As String
        Get
            Return m_sImportFileSpec
        End Get
        Set(ByVal value As String)
            m_sImportFileSpec = value
        End Set
    End Property
#End Region
#Region " Events "
    ''' <summary>
    ''' Lets the user pick the import file. If the dialog is cancelled, the previous selection and
    ''' the text box stay as they were.
    ''' </summary>
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        ' Set on every click, so each browse starts in the current user's desktop folder.
        OpenImportFileDialog.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        ' The text before the bar is the label shown to the user and the pattern after it is the
        ' one applied, so only .mxl files are listed.
        OpenImportFileDialog.Filter = "ZalvoNia import file(*.mxl)|*.mxl"
        OpenImportFileDialog.Title = "Select file to import"

        ' Passing Me makes this form the owner of the dialog while it is shown.
        If OpenImportFileDialog.ShowDialog(Me) = DialogResult.OK Then
            'Stash a local copy of the filespec for later use
            Me.ImportFileSpec = OpenImportFileDialog.FileName

            'Display the selection for the user
            Me.edImportLocation.Text = Me.ImportFileSpec
        End If
    End Sub
    ''' <summary>
    ''' Setting DialogResult on a form shown modally closes it. A successful import never sets
    ''' DialogResult, so the form stays open after Import and is left through this button.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
    ''' <summary>
    ''' Runs the whole import: it checks that a file was chosen, walks the XML, dispatches to the
    ''' two parsers, then updates the main form. A failed aircraft add stops the import before any
    ''' component is read.
    ''' </summary>
    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        ' Guards against clicking Import before Browse. Nothing is opened or changed in that case.
        If String.IsNullOrEmpty(Me.ImportFileSpec) Then
            MessageBox.Show("Please select a file to import and try again.", _
                            "No file selected", _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim bContinue As Boolean

        ' The Using block disposes the reader, which closes the file, on normal exit and also when
        ' Exit Sub or an exception leaves the block. XmlReader.Create throws if the path cannot be
        ' opened, and this happens before the cursor or status text change.
        Using rdrZalvoNiaXML As XmlReader = XmlReader.Create(Me.ImportFileSpec)

            Me.Cursor = Cursors.WaitCursor

            ' Progress is written to the main window's status strip. This text is replaced at the
            ' end or on the failure path.
            ZalvoNia.AppToolStripStatus.Text = "Importing aircraft records..."

            bContinue = True

            ' Read moves one node at a time. The parsers advance this same reader much further, so
            ' after a parser returns, the checks below test whatever node it stopped on, and the
            ' next Read continues from there.
            While (rdrZalvoNiaXML.Read)
                'See if importing new-style file that includes aircraft and components
                If (rdrZalvoNiaXML.NodeType = XmlNodeType.Element) AndAlso _
                   ((rdrZalvoNiaXML.Name = "Aircraft") Or _
                   (rdrZalvoNiaXML.Name = "Aircraft-CLR")) Then

                    ' The element name picks the encoding of the component descriptions that
                    ' follow: Aircraft means encrypted and Aircraft-CLR means plain text.
                    If rdrZalvoNiaXML.Name = "Aircraft" Then
                        Me.m_bDecryptRequired = True
                    ElseIf rdrZalvoNiaXML.Name = "Aircraft-CLR" Then
                        Me.m_bDecryptRequired = False
                    End If

                    'We are looking at the input file containing new-style aircraft and components.  
                    'Process the matching aircraft.
                    ParseAircraft(rdrZalvoNiaXML)
                    ' ParseAircraft sets NewAircraftID to 0 before saving and replaces it only
                    ' when AddAircraft reports success, so 0 here means the record was not stored.
                    ' Leaving at this point skips the Components section, so no components are
                    ' written for an aircraft that does not exist. The Using block still disposes
                    ' the reader on this exit.
                    If Me.NewAircraftID = 0 Then
                        Me.Cursor = Cursors.Default
                        ZalvoNia.AppToolStripStatus.Text = "Aircraft import failed"
                        MessageBox.Show("The aircraft could not be added to the database. No components were imported.", _
                                        "Import Failed", _
                                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                End If
                ' Components is matched on the node the reader is currently on, which may be a
                ' node ParseAircraft stopped at or one reached by Read. ParseComponents keeps
                ' searching until the document ends, so after it returns the outer Read finds
                ' nothing more and the loop finishes.
                If (rdrZalvoNiaXML.NodeType = XmlNodeType.Element And rdrZalvoNiaXML.Name = "Components") Then
                    ParseComponents(rdrZalvoNiaXML)
                End If
            End While
        End Using

        'wrap-up here

        ZalvoNia.AppToolStripStatus.Text = "Aircraft records imported"
        ' The cursor and status text are restored here, or when the aircraft add fails. An
        ' exception earlier in the import leaves the wait cursor and the "Importing" text in place.
        Me.Cursor = Cursors.Default
        ' The wrap-up runs whenever the loop ends without the failure exit. That includes a file
        ' with no aircraft element at all, which adds nothing but still shows the same status
        ' text. It clears the main form's changed flag, updates its title bar and refreshes its
        ' aircraft list view.
        ZalvoNia.m_bRecordChanged = False
        ZalvoNia.SetTitleBarText(False)
        ZalvoNia.RefreshAircraftListView()
    End Sub
#End Region
#Region " Private Methods "
    ''' <summary>
    ''' Reads one aircraft record field by field, then saves it. Each ReadToFollowing searches
    ''' forward for the next element with that name anywhere in the rest of the document, and
    ''' ReadString returns its text (an empty string for an empty element or at end of file). The
    ''' reads therefore must follow the file's exact element order: if an element is missing, the
    ''' search jumps ahead to a later element of that name, and every read after it shifts or comes
    ''' back empty.
    ''' </summary>
    Private Sub ParseAircraft(ByVal myReader As XmlReader)
        'This routine handles the parsing of a full aircraft record.
        Dim strAddr1 As String, strAddr2 As String, strAPULocation As String
        ' One string per field. Every value is read as text first and converted only when it is
        ' copied onto the Aircraft below.
        Dim strCustCompany As String, strCustName As String, strCustNotes As String
        Dim strEmail As String, strEng1Location As String, strEng1Mfg As String
        Dim strEng1Model As String, strEng2Location As String, strEng2Mfg As String
        Dim strEng2Model As String, strEng3Location As String, strEng3Mfg As String
        Dim strEng3Model As String, strEng4Location As String, strEng4Mfg As String
        Dim strEng4Model As String, strEngineCount As String, strAPUNotes As String
        Dim strPropCount As String, strAirframeAvgHours As String, strProp1Cycles As String
        Dim strAirframeAvgCycles As String, strEng2Cycles As String, strAPUAvgCycles As String
        Dim strAPUCycles As String, strAPUHours As String, strAPUMfg As String, strAPUModel As String
        Dim strAirframeCycles As String, strAirframeHourMeter As String, strAirframeHours As String
        Dim strAirframeLandings As String, strAirframeMfg As String, strAirframeModel As String
        Dim strAirframeNotes As String, strAirframeRIN As String, strAirframeSerialNum As String
        Dim strEng1AvgCycles As String, strEng1AvgHours As String, strEng1Cycles As String
        Dim strEng1HourMeter As String, strEng2AvgCycles As String, strEng2AvgHours As String
        Dim strEng2HourMeter As String, strEng1Hours As String, strEng2Hours As String
        Dim strEng3Hours As String, strEng4Hours As String
        Dim strEng1Notes As String, strEng2Notes As String, strEng3Notes As String
        Dim strEng4Notes As String, strEng1SerialNum As String, strEng2SerialNum As String
        Dim strEng3SerialNum As String, strEng4SerialNum As String, strAPUSerialNum As String
        Dim strProp3SerialNum As String, strProp4SerialNum As String, strProp1Location As String
        Dim strProp2Location As String, strProp3Location As String, strProp4Location As String
        Dim strProp1Mfg As String, strProp1Model As String, strProp2Mfg As String, strProp2Model As String
        Dim strProp3Mfg As String, strProp3Model As String, strProp4Mfg As String, strProp4Model As String
        Dim strProp1Notes As String, strProp2Notes As String, strProp3Notes As String, strProp4Notes As String
        Dim strProp1SerialNum As String, strProp2SerialNum As String
        Dim strProp1HourMeter As String, strProp2HourMeter As String, strProp3HourMeter As String
        Dim strProp4HourMeter As String, strAPUHourMeter As String
        Dim strEng3AvgCycles As String, strEng3AvgHours As String
        Dim strEng3HourMeter As String, strEng4AvgCycles As String, strEng4AvgHours As String
        Dim strEng4HourMeter As String, strProp1AvgCycles As String, strProp1AvgHours As String
        Dim strProp2AvgCycles As String, strProp2AvgHours As String, strProp3AvgCycles As String
        Dim strProp3AvgHours As String, strProp4AvgCycles As String, strProp4AvgHours As String
        Dim strProp1Hours As String, strProp2Hours As String, strProp3Hours As String, strProp4Hours As String
        Dim strEng3Cycles As String, strEng4Cycles As String, strProp2Cycles As String, strProp3Cycles As String
        Dim strProp4Cycles As String, strAPUAvgHours As String, strAirframeAvgLandings As String
        Dim strTailNum As String, strAirframeRINAvg As String, strLastFlightDate As String
        Dim strLastUpdatedOn As String, strUsefulLoadOptimum As String, strTab9Text As String
        Dim strTab10Text As String, strTab1Text As String, strTab1Image As String
        Dim strTab2Text As String, strTab2Image As String, strTab3Text As String, strTab3Image As String
        Dim strTab4Text As String, strTab4Image As String, strTab5Text As String, strTab5Image As String
        Dim strTab6Text As String, strTab6Image As String, strTab7Text As String, strTab7Image As String
        Dim strTab8Text As String, strTab8Image As String, strTab9Image As String, strTab10Image As String
        Dim strEmptyWeight As String, strEmptyWeightCG As String, strCreatedBy As String, strCity As String
        Dim strSate As String, strZip As String, strCountry As String, strPhone As String
        Dim strFax As String
        'Aircraft
        myReader.ReadToFollowing("ID")
        ' Reading ID first places the reader at the start of the aircraft record. The stored
        ' record's ID comes from GetLastAddedAircraftID, not from this element.
        Dim strID As String = myReader.ReadString

        myReader.ReadToFollowing("TailNum")
        strTailNum = myReader.ReadString

        'Use the tail number entered by the user, if any, in place of the one read in.
        Dim strNewTailNum As String = Util.NullSafeString(Me.edTailNum.Text, "")
        ' Only trailing spaces are trimmed and leading spaces are kept. For example, ' AB1  '
        ' becomes ' AB1' and replaces the file's tail number, while a box holding only spaces
        ' trims to an empty string and the file's value is kept.
        strNewTailNum = strNewTailNum.TrimEnd(" "c)
        If Not String.IsNullOrEmpty(strNewTailNum) Then
            strTailNum = strNewTailNum
            ' Shown once per import, before anything is saved, and only when the override is used.
            MessageBox.Show("[" & strTailNum & "] will be used as the tail number for the imported file.", _
                            "Tail Number Set", _
                            MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If

        myReader.ReadToFollowing("IsFixedWing")
        ' Kept as text here and converted with Util.NullSafeBoolean when copied onto the Aircraft.
        Dim strIsFixedWing As String = myReader.ReadString

        myReader.ReadToFollowing("CustName")
        strCustName = myReader.ReadString

        myReader.ReadToFollowing("CustCompany")
        strCustCompany = myReader.ReadString

        myReader.ReadToFollowing("Addr1")
        strAddr1 = myReader.ReadString

        myReader.ReadToFollowing("Addr2")
        strAddr2 = myReader.ReadString

        myReader.ReadToFollowing("City")
        strCity = myReader.ReadString

        myReader.ReadToFollowing("State")
        ' The State element fills strSate, which is assigned to Aircraft.State below.
        strSate = myReader.ReadString

        myReader.ReadToFollowing("ZIP")
        strZip = myReader.ReadString

        myReader.ReadToFollowing("Country")
        strCountry = myReader.ReadString

        myReader.ReadToFollowing("Phone")
        strPhone = myReader.ReadString

        myReader.ReadToFollowing("Fax")
        strFax = myReader.ReadString

        myReader.ReadToFollowing("Email")
        strEmail = myReader.ReadString

        myReader.ReadToFollowing("CustNotes")
        strCustNotes = myReader.ReadString

        myReader.ReadToFollowing("CreatedBy")
        strCreatedBy = myReader.ReadString

        ' LastUpdatedOn and LastFlightDate are later converted with CDate, so these two elements
        ' must hold valid dates. Empty text does not convert.
        myReader.ReadToFollowing("LastUpdatedOn")
        strLastUpdatedOn = myReader.ReadString

        myReader.ReadToFollowing("LastFlightDate")
        strLastFlightDate = myReader.ReadString

        ' The weight elements stay as strings and are assigned without conversion.
        myReader.ReadToFollowing("EmptyWeight")
        strEmptyWeight = myReader.ReadString

        myReader.ReadToFollowing("EmptyWeightCG")
        strEmptyWeightCG = myReader.ReadString

        myReader.ReadToFollowing("UsefulLoad")
        ' The file element is UsefulLoad. Only the element name has to match the file, not the
        ' variable name.
        strUsefulLoadOptimum = myReader.ReadString

        ' The engine and propeller counts are converted with Util.NullSafeInteger, passing 0 as
        ' the default.
        myReader.ReadToFollowing("EngineCount")
        strEngineCount = myReader.ReadString

        myReader.ReadToFollowing("PropCount")
        strPropCount = myReader.ReadString

        ' Ten Text/Image pairs follow, with each TabNText element read before its TabNImage
        ' element. All twenty values are copied as plain strings.
        myReader.ReadToFollowing("Tab1Text")
        strTab1Text = myReader.ReadString

        myReader.ReadToFollowing("Tab1Image")
        strTab1Image = myReader.ReadString

        myReader.ReadToFollowing("Tab2Text")
        strTab2Text = myReader.ReadString

        myReader.ReadToFollowing("Tab2Image")
        strTab2Image = myReader.ReadString

        myReader.ReadToFollowing("Tab3Text")
        strTab3Text = myReader.ReadString

        myReader.ReadToFollowing("Tab3Image")
        strTab3Image = myReader.ReadString

        myReader.ReadToFollowing("Tab4Text")
        strTab4Text = myReader.ReadString

        myReader.ReadToFollowing("Tab4Image")
        strTab4Image = myReader.ReadString

        myReader.ReadToFollowing("Tab5Text")
        strTab5Text = myReader.ReadString

        myReader.ReadToFollowing("Tab5Image")
        strTab5Image = myReader.ReadString

        myReader.ReadToFollowing("Tab6Text")
        strTab6Text = myReader.ReadString

        myReader.ReadToFollowing("Tab6Image")
        strTab6Image = myReader.ReadString

        myReader.ReadToFollowing("Tab7Text")
        strTab7Text = myReader.ReadString

        myReader.ReadToFollowing("Tab7Image")
        strTab7Image = myReader.ReadString

        myReader.ReadToFollowing("Tab8Text")
        strTab8Text = myReader.ReadString

        myReader.ReadToFollowing("Tab8Image")
        strTab8Image = myReader.ReadString

        myReader.ReadToFollowing("Tab9Text")
        strTab9Text = myReader.ReadString

        myReader.ReadToFollowing("Tab9Image")
        strTab9Image = myReader.ReadString

        myReader.ReadToFollowing("Tab10Text")
        strTab10Text = myReader.ReadString

        myReader.ReadToFollowing("Tab10Image")
        strTab10Image = myReader.ReadString

        ' Free-text notes for the airframe, four engines, four propellers and the APU, read in
        ' that fixed order.
        myReader.ReadToFollowing("AirframeNotes")
        strAirframeNotes = myReader.ReadString

        myReader.ReadToFollowing("Eng1Notes")
        strEng1Notes = myReader.ReadString

        myReader.ReadToFollowing("Eng2Notes")
        strEng2Notes = myReader.ReadString

        myReader.ReadToFollowing("Eng3Notes")
        strEng3Notes = myReader.ReadString

        myReader.ReadToFollowing("Eng4Notes")
        strEng4Notes = myReader.ReadString

        myReader.ReadToFollowing("Prop1Notes")
        strProp1Notes = myReader.ReadString

        myReader.ReadToFollowing("Prop2Notes")
        strProp2Notes = myReader.ReadString

        myReader.ReadToFollowing("Prop3Notes")
        strProp3Notes = myReader.ReadString

        myReader.ReadToFollowing("Prop4Notes")
        strProp4Notes = myReader.ReadString

        myReader.ReadToFollowing("APUNotes")
        strAPUNotes = myReader.ReadString

        ' These two are converted with CDbl below rather than Util.NullSafeDouble, so they must
        ' hold numeric text.
        myReader.ReadToFollowing("AirframeHours")
        strAirframeHours = myReader.ReadString

        myReader.ReadToFollowing("AirframeCycles")
        strAirframeCycles = myReader.ReadString

        ' Serial numbers, and the locations after them, stay as strings and are copied unchanged.
        myReader.ReadToFollowing("AirframeSerialNum")
        strAirframeSerialNum = myReader.ReadString

        myReader.ReadToFollowing("Eng1SerialNum")
        strEng1SerialNum = myReader.ReadString

        myReader.ReadToFollowing("Eng2SerialNum")
        strEng2SerialNum = myReader.ReadString

        myReader.ReadToFollowing("Eng3SerialNum")
        strEng3SerialNum = myReader.ReadString

        myReader.ReadToFollowing("Eng4SerialNum")
        strEng4SerialNum = myReader.ReadString

        myReader.ReadToFollowing("Prop1SerialNum")
        strProp1SerialNum = myReader.ReadString

        myReader.ReadToFollowing("Prop2SerialNum")
        strProp2SerialNum = myReader.ReadString

        myReader.ReadToFollowing("Prop3SerialNum")
        strProp3SerialNum = myReader.ReadString

        myReader.ReadToFollowing("Prop4SerialNum")
        strProp4SerialNum = myReader.ReadString

        myReader.ReadToFollowing("APUSerialNum")
        strAPUSerialNum = myReader.ReadString

        myReader.ReadToFollowing("Eng1Location")
        strEng1Location = myReader.ReadString

        myReader.ReadToFollowing("Eng2Location")
        strEng2Location = myReader.ReadString

        myReader.ReadToFollowing("Eng3Location")
        strEng3Location = myReader.ReadString

        myReader.ReadToFollowing("Eng4Location")
        strEng4Location = myReader.ReadString

        myReader.ReadToFollowing("Prop1Location")
        strProp1Location = myReader.ReadString

        myReader.ReadToFollowing("Prop2Location")
        strProp2Location = myReader.ReadString

        myReader.ReadToFollowing("Prop3Location")
        strProp3Location = myReader.ReadString

        myReader.ReadToFollowing("Prop4Location")
        strProp4Location = myReader.ReadString

        myReader.ReadToFollowing("APULocation")
        strAPULocation = myReader.ReadString

        ' From here on the hours, cycles, averages and hour meters are read in blocks of airframe
        ' or engines 1-4, then propellers 1-4, then APU. That order must match the file.
        myReader.ReadToFollowing("Eng1Hours")
        strEng1Hours = myReader.ReadString

        myReader.ReadToFollowing("Eng2Hours")
        strEng2Hours = myReader.ReadString

        myReader.ReadToFollowing("Eng3Hours")
        strEng3Hours = myReader.ReadString

        myReader.ReadToFollowing("Eng4Hours")
        strEng4Hours = myReader.ReadString

        myReader.ReadToFollowing("Prop1Hours")
        strProp1Hours = myReader.ReadString

        myReader.ReadToFollowing("Prop2Hours")
        strProp2Hours = myReader.ReadString

        myReader.ReadToFollowing("Prop3Hours")
        strProp3Hours = myReader.ReadString

        myReader.ReadToFollowing("Prop4Hours")
        strProp4Hours = myReader.ReadString

        myReader.ReadToFollowing("APUHours")
        strAPUHours = myReader.ReadString

        ' Cycle counts are converted to Double, not Integer, when copied below.
        myReader.ReadToFollowing("Eng1Cycles")
        strEng1Cycles = myReader.ReadString

        myReader.ReadToFollowing("Eng2Cycles")
        strEng2Cycles = myReader.ReadString

        myReader.ReadToFollowing("Eng3Cycles")
        strEng3Cycles = myReader.ReadString

        myReader.ReadToFollowing("Eng4Cycles")
        strEng4Cycles = myReader.ReadString

        myReader.ReadToFollowing("Prop1Cycles")
        strProp1Cycles = myReader.ReadString

        myReader.ReadToFollowing("Prop2Cycles")
        strProp2Cycles = myReader.ReadString

        myReader.ReadToFollowing("Prop3Cycles")
        strProp3Cycles = myReader.ReadString

        myReader.ReadToFollowing("Prop4Cycles")
        strProp4Cycles = myReader.ReadString

        myReader.ReadToFollowing("APUCycles")
        strAPUCycles = myReader.ReadString

        myReader.ReadToFollowing("AirframeRIN")
        strAirframeRIN = myReader.ReadString

        ' The file's AirframeAvgRIN element is held in strAirframeRINAvg and ends up in
        ' Aircraft.AirframeAvgRIN.
        myReader.ReadToFollowing("AirframeAvgRIN")
        strAirframeRINAvg = myReader.ReadString

        myReader.ReadToFollowing("AirframeAvgHours")
        strAirframeAvgHours = myReader.ReadString

        myReader.ReadToFollowing("Eng1AvgHours")
        strEng1AvgHours = myReader.ReadString

        myReader.ReadToFollowing("Eng2AvgHours")
        strEng2AvgHours = myReader.ReadString

        myReader.ReadToFollowing("Eng3AvgHours")
        strEng3AvgHours = myReader.ReadString

        myReader.ReadToFollowing("Eng4AvgHours")
        strEng4AvgHours = myReader.ReadString

        myReader.ReadToFollowing("Prop1AvgHours")
        strProp1AvgHours = myReader.ReadString

        myReader.ReadToFollowing("Prop2AvgHours")
        strProp2AvgHours = myReader.ReadString

        myReader.ReadToFollowing("Prop3AvgHours")
        strProp3AvgHours = myReader.ReadString

        myReader.ReadToFollowing("Prop4AvgHours")
        strProp4AvgHours = myReader.ReadString

        myReader.ReadToFollowing("APUAvgHours")
        strAPUAvgHours = myReader.ReadString

        myReader.ReadToFollowing("AirframeAvgCycles")
        strAirframeAvgCycles = myReader.ReadString

        myReader.ReadToFollowing("Eng1AvgCycles")
        strEng1AvgCycles = myReader.ReadString

        myReader.ReadToFollowing("Eng2AvgCycles")
        strEng2AvgCycles = myReader.ReadString

        myReader.ReadToFollowing("Eng3AvgCycles")
        strEng3AvgCycles = myReader.ReadString

        myReader.ReadToFollowing("Eng4AvgCycles")
        strEng4AvgCycles = myReader.ReadString

        myReader.ReadToFollowing("Prop1AvgCycles")
        strProp1AvgCycles = myReader.ReadString

        myReader.ReadToFollowing("Prop2AvgCycles")
        strProp2AvgCycles = myReader.ReadString

        myReader.ReadToFollowing("Prop3AvgCycles")
        strProp3AvgCycles = myReader.ReadString

        myReader.ReadToFollowing("Prop4AvgCycles")
        strProp4AvgCycles = myReader.ReadString

        myReader.ReadToFollowing("APUAvgCycles")
        strAPUAvgCycles = myReader.ReadString

        ' Each unit's Mfg element must come before its Model element to match these alternating
        ' reads.
        myReader.ReadToFollowing("AirframeMfg")
        strAirframeMfg = myReader.ReadString

        myReader.ReadToFollowing("AirframeModel")
        strAirframeModel = myReader.ReadString

        myReader.ReadToFollowing("Eng1Mfg")
        strEng1Mfg = myReader.ReadString

        myReader.ReadToFollowing("Eng1Model")
        strEng1Model = myReader.ReadString

        myReader.ReadToFollowing("Eng2Mfg")
        strEng2Mfg = myReader.ReadString

        myReader.ReadToFollowing("Eng2Model")
        strEng2Model = myReader.ReadString

        myReader.ReadToFollowing("Eng3Mfg")
        strEng3Mfg = myReader.ReadString

        myReader.ReadToFollowing("Eng3Model")
        strEng3Model = myReader.ReadString

        myReader.ReadToFollowing("Eng4Mfg")
        strEng4Mfg = myReader.ReadString

        myReader.ReadToFollowing("Eng4Model")
        strEng4Model = myReader.ReadString

        myReader.ReadToFollowing("Prop1Mfg")
        strProp1Mfg = myReader.ReadString

        myReader.ReadToFollowing("Prop1Model")
        strProp1Model = myReader.ReadString

        myReader.ReadToFollowing("Prop2Mfg")
        strProp2Mfg = myReader.ReadString


        myReader.ReadToFollowing("Prop2Model")
        strProp2Model = myReader.ReadString

        myReader.ReadToFollowing("Prop3Mfg")
        strProp3Mfg = myReader.ReadString


        myReader.ReadToFollowing("Prop3Model")
        strProp3Model = myReader.ReadString

        myReader.ReadToFollowing("Prop4Mfg")
        strProp4Mfg = myReader.ReadString

        myReader.ReadToFollowing("Prop4Model")
        strProp4Model = myReader.ReadString

        myReader.ReadToFollowing("APUMfg")
        strAPUMfg = myReader.ReadString

        myReader.ReadToFollowing("APUModel")
        strAPUModel = myReader.ReadString

        myReader.ReadToFollowing("AirframeHourMeter")
        strAirframeHourMeter = myReader.ReadString

        ' AirframeLandings is the only usage count here converted to Integer. The average landings
        ' value that follows is converted to Double.
        myReader.ReadToFollowing("AirframeLandings")
        strAirframeLandings = myReader.ReadString

        myReader.ReadToFollowing("AirframeAvgLandings")
        strAirframeAvgLandings = myReader.ReadString

        myReader.ReadToFollowing("Eng1HourMeter")
        strEng1HourMeter = myReader.ReadString

        myReader.ReadToFollowing("Eng2HourMeter")
        strEng2HourMeter = myReader.ReadString

        myReader.ReadToFollowing("Eng3HourMeter")
        strEng3HourMeter = myReader.ReadString

        myReader.ReadToFollowing("Eng4HourMeter")
        strEng4HourMeter = myReader.ReadString

        myReader.ReadToFollowing("Prop1HourMeter")
        strProp1HourMeter = myReader.ReadString

        myReader.ReadToFollowing("Prop2HourMeter")
        strProp2HourMeter = myReader.ReadString

        myReader.ReadToFollowing("Prop3HourMeter")
        strProp3HourMeter = myReader.ReadString

        myReader.ReadToFollowing("Prop4HourMeter")
        strProp4HourMeter = myReader.ReadString

        myReader.ReadToFollowing("APUHourMeter")
        ' APUHourMeter is the last aircraft field. After this read the reader sits inside or just
        ' past that element, and btnImport_Click continues from there.
        strAPUHourMeter = myReader.ReadString

        'Create a new instance of aircraft with our input parameters
        Me.NewAircraft = New Aircraft()

        ' Either the file's tail number or the override taken from edTailNum above.
        Me.NewAircraft.TailNum = strTailNum
        ' Unlike the numeric conversions, Util.NullSafeBoolean is called here without a default
        ' argument.
        Me.NewAircraft.IsFixedWing = Util.NullSafeBoolean(strIsFixedWing)
        Me.NewAircraft.CustName = strCustName
        Me.NewAircraft.CustCompany = strCustCompany
        Me.NewAircraft.Addr1 = strAddr1
        Me.NewAircraft.Addr2 = strAddr2
        Me.NewAircraft.City = strCity
        Me.NewAircraft.State = strSate
        Me.NewAircraft.ZIP = strZip
        Me.NewAircraft.Country = strCountry
        Me.NewAircraft.Phone = strPhone
        Me.NewAircraft.Fax = strFax
        Me.NewAircraft.Email = strEmail
        Me.NewAircraft.CustNotes = strCustNotes
        Me.NewAircraft.CreatedBy = strCreatedBy
        ' CDate parses by the current culture's date settings and throws InvalidCastException when
        ' it cannot. The exception leaves ParseAircraft before anything is saved.
        Me.NewAircraft.LastUpdatedOn = CDate(strLastUpdatedOn)
        Me.NewAircraft.LastFlightDate = CDate(strLastFlightDate)
        ' Weight and useful-load values are stored as text, exactly as read.
        Me.NewAircraft.EmptyWeight = strEmptyWeight
        Me.NewAircraft.EmptyWeightCG = strEmptyWeightCG
        Me.NewAircraft.UsefulLoad = strUsefulLoadOptimum
        ' Both counts pass 0 as the default argument to Util.NullSafeInteger.
        Me.NewAircraft.EngineCount = Util.NullSafeInteger(strEngineCount, 0)
        Me.NewAircraft.PropCount = Util.NullSafeInteger(strPropCount, 0)
        ' Tab text and image strings are assigned exactly as read, with no decoding.
        Me.NewAircraft.Tab1Text = strTab1Text
        Me.NewAircraft.Tab1Image = strTab1Image
        Me.NewAircraft.Tab2Text = strTab2Text
        Me.NewAircraft.Tab2Image = strTab2Image
        Me.NewAircraft.Tab3Text = strTab3Text
        Me.NewAircraft.Tab3Image = strTab3Image
        Me.NewAircraft.Tab4Text = strTab4Text
        Me.NewAircraft.Tab4Image = strTab4Image
        Me.NewAircraft.Tab5Text = strTab5Text
        Me.NewAircraft.Tab5Image = strTab5Image
        Me.NewAircraft.Tab6Text = strTab6Text
        Me.NewAircraft.Tab6Image = strTab6Image
        Me.NewAircraft.Tab7Text = strTab7Text
        Me.NewAircraft.Tab7Image = strTab7Image
        Me.NewAircraft.Tab8Text = strTab8Text
        Me.NewAircraft.Tab8Image = strTab8Image
        Me.NewAircraft.Tab9Text = strTab9Text
        Me.NewAircraft.Tab9Image = strTab9Image
        Me.NewAircraft.Tab10Text = strTab10Text
        Me.NewAircraft.Tab10Image = strTab10Image
        Me.NewAircraft.AirframeNotes = strAirframeNotes
        Me.NewAircraft.Eng1Notes = strEng1Notes
        Me.NewAircraft.Eng2Notes = strEng2Notes
        Me.NewAircraft.Eng3Notes = strEng3Notes
        Me.NewAircraft.Eng4Notes = strEng4Notes
        Me.NewAircraft.Prop1Notes = strProp1Notes
        Me.NewAircraft.Prop2Notes = strProp2Notes
        Me.NewAircraft.Prop3Notes = strProp3Notes
        Me.NewAircraft.Prop4Notes = strProp4Notes
        Me.NewAircraft.APUNotes = strAPUNotes
        ' CDbl uses the current culture's number format and throws on empty or non-numeric text.
        ' Only these two aircraft fields are converted this way.
        Me.NewAircraft.AirframeHours = CDbl(strAirframeHours)
        Me.NewAircraft.AirframeCycles = CDbl(strAirframeCycles)
        Me.NewAircraft.AirframeSerialNum = strAirframeSerialNum
        Me.NewAircraft.Eng1SerialNum = strEng1SerialNum
        Me.NewAircraft.Eng2SerialNum = strEng2SerialNum
        Me.NewAircraft.Eng3SerialNum = strEng3SerialNum
        Me.NewAircraft.Eng4SerialNum = strEng4SerialNum
        Me.NewAircraft.Prop1SerialNum = strProp1SerialNum
        Me.NewAircraft.Prop2SerialNum = strProp2SerialNum
        Me.NewAircraft.Prop3SerialNum = strProp3SerialNum
        Me.NewAircraft.Prop4SerialNum = strProp4SerialNum
        Me.NewAircraft.APUSerialNum = strAPUSerialNum
        Me.NewAircraft.Eng1Location = strEng1Location
        Me.NewAircraft.Eng2Location = strEng2Location
        Me.NewAircraft.Eng3Location = strEng3Location
        Me.NewAircraft.Eng4Location = strEng4Location
        Me.NewAircraft.Prop1Location = strProp1Location
        Me.NewAircraft.Prop2Location = strProp2Location
        Me.NewAircraft.Prop3Location = strProp3Location
        Me.NewAircraft.Prop4Location = strProp4Location
        Me.NewAircraft.APULocation = strAPULocation
        ' Every per-unit hours and cycles value goes through Util.NullSafeDouble with 0 passed as
        ' the default.
        Me.NewAircraft.Eng1Hours = Util.NullSafeDouble(strEng1Hours, 0)
        Me.NewAircraft.Eng2Hours = Util.NullSafeDouble(strEng2Hours, 0)
        Me.NewAircraft.Eng3Hours = Util.NullSafeDouble(strEng3Hours, 0)
        Me.NewAircraft.Eng4Hours = Util.NullSafeDouble(strEng4Hours, 0)
        Me.NewAircraft.Prop1Hours = Util.NullSafeDouble(strProp1Hours, 0)
        Me.NewAircraft.Prop2Hours = Util.NullSafeDouble(strProp2Hours, 0)
        Me.NewAircraft.Prop3Hours = Util.NullSafeDouble(strProp3Hours, 0)
        Me.NewAircraft.Prop4Hours = Util.NullSafeDouble(strProp4Hours, 0)
        Me.NewAircraft.APUHours = Util.NullSafeDouble(strAPUHours, 0)
        Me.NewAircraft.Eng1Cycles = Util.NullSafeDouble(strEng1Cycles, 0)
        Me.NewAircraft.Eng2Cycles = Util.NullSafeDouble(strEng2Cycles, 0)
        Me.NewAircraft.Eng3Cycles = Util.NullSafeDouble(strEng3Cycles, 0)
        Me.NewAircraft.Eng4Cycles = Util.NullSafeDouble(strEng4Cycles, 0)
        Me.NewAircraft.Prop1Cycles = Util.NullSafeDouble(strProp1Cycles, 0)
        Me.NewAircraft.Prop2Cycles = Util.NullSafeDouble(strProp2Cycles, 0)
        Me.NewAircraft.Prop3Cycles = Util.NullSafeDouble(strProp3Cycles, 0)
        Me.NewAircraft.Prop4Cycles = Util.NullSafeDouble(strProp4Cycles, 0)
        Me.NewAircraft.APUCycles = Util.NullSafeDouble(strAPUCycles, 0)
        ' RIN values use the same Double conversion with a default of 0.
        Me.NewAircraft.AirframeRIN = Util.NullSafeDouble(strAirframeRIN, 0)
        Me.NewAircraft.AirframeAvgRIN = Util.NullSafeDouble(strAirframeRINAvg, 0)
        Me.NewAircraft.AirframeAvgHours = Util.NullSafeDouble(strAirframeAvgHours, 0)
        Me.NewAircraft.Eng1AvgHours = Util.NullSafeDouble(strEng1AvgHours, 0)
        Me.NewAircraft.Eng2AvgHours = Util.NullSafeDouble(strEng2AvgHours, 0)
        Me.NewAircraft.Eng3AvgHours = Util.NullSafeDouble(strEng3AvgHours, 0)
        Me.NewAircraft.Eng4AvgHours = Util.NullSafeDouble(strEng4AvgHours, 0)
        Me.NewAircraft.Prop1AvgHours = Util.NullSafeDouble(strProp1AvgHours, 0)
        Me.NewAircraft.Prop2AvgHours = Util.NullSafeDouble(strProp2AvgHours, 0)
        Me.NewAircraft.Prop3AvgHours = Util.NullSafeDouble(strProp3AvgHours, 0)
        Me.NewAircraft.Prop4AvgHours = Util.NullSafeDouble(strProp4AvgHours, 0)
        Me.NewAircraft.APUAvgHours = Util.NullSafeDouble(strAPUAvgHours, 0)
        Me.NewAircraft.AirframeAvgCycles = Util.NullSafeDouble(strAirframeAvgCycles, 0)
        Me.NewAircraft.Eng1AvgCycles = Util.NullSafeDouble(strEng1AvgCycles, 0)
        Me.NewAircraft.Eng2AvgCycles = Util.NullSafeDouble(strEng2AvgCycles, 0)
        Me.NewAircraft.Eng3AvgCycles = Util.NullSafeDouble(strEng3AvgCycles, 0)
        Me.NewAircraft.Eng4AvgCycles = Util.NullSafeDouble(strEng4AvgCycles, 0)
        Me.NewAircraft.Prop1AvgCycles = Util.NullSafeDouble(strProp1AvgCycles, 0)
        Me.NewAircraft.Prop2AvgCycles = Util.NullSafeDouble(strProp2AvgCycles, 0)
        Me.NewAircraft.Prop3AvgCycles = Util.NullSafeDouble(strProp3AvgCycles, 0)
        Me.NewAircraft.Prop4AvgCycles = Util.NullSafeDouble(strProp4AvgCycles, 0)
        Me.NewAircraft.APUAvgCycles = Util.NullSafeDouble(strAPUAvgCycles, 0)
        ' Manufacturer and model names are copied as strings, exactly as read.
        Me.NewAircraft.AirframeMfg = strAirframeMfg
        Me.NewAircraft.AirframeModel = strAirframeModel
        Me.NewAircraft.Eng1Mfg = strEng1Mfg
        Me.NewAircraft.Eng1Model = strEng1Model
        Me.NewAircraft.Eng2Mfg = strEng2Mfg
        Me.NewAircraft.Eng2Model = strEng2Model
        Me.NewAircraft.Eng3Mfg = strEng3Mfg
        Me.NewAircraft.Eng3Model = strEng3Model
        Me.NewAircraft.Eng4Mfg = strEng4Mfg
        Me.NewAircraft.Eng4Model = strEng4Model
        Me.NewAircraft.Prop1Mfg = strProp1Mfg
        Me.NewAircraft.Prop1Model = strProp1Model
        Me.NewAircraft.Prop2Mfg = strProp2Mfg
        Me.NewAircraft.Prop2Model = strProp2Model
        Me.NewAircraft.Prop3Mfg = strProp3Mfg
        Me.NewAircraft.Prop3Model = strProp3Model
        Me.NewAircraft.Prop4Mfg = strProp4Mfg
        Me.NewAircraft.Prop4Model = strProp4Model
        Me.NewAircraft.APUMfg = strAPUMfg
        Me.NewAircraft.APUModel = strAPUModel
        ' Hour-meter readings are converted to Double, apart from the Integer landings count
        ' below.
        Me.NewAircraft.AirframeHourMeter = Util.NullSafeDouble(strAirframeHourMeter, 0)
        Me.NewAircraft.AirframeLandings = Util.NullSafeInteger(strAirframeLandings, 0)
        Me.NewAircraft.AirframeAvgLandings = Util.NullSafeDouble(strAirframeAvgLandings, 0)
        Me.NewAircraft.Eng1HourMeter = Util.NullSafeDouble(strEng1HourMeter, 0)
        Me.NewAircraft.Eng2HourMeter = Util.NullSafeDouble(strEng2HourMeter, 0)
        Me.NewAircraft.Eng3HourMeter = Util.NullSafeDouble(strEng3HourMeter, 0)
        Me.NewAircraft.Eng4HourMeter = Util.NullSafeDouble(strEng4HourMeter, 0)
        Me.NewAircraft.Prop1HourMeter = Util.NullSafeDouble(strProp1HourMeter, 0)
        Me.NewAircraft.Prop2HourMeter = Util.NullSafeDouble(strProp2HourMeter, 0)
        Me.NewAircraft.Prop3HourMeter = Util.NullSafeDouble(strProp3HourMeter, 0)
        Me.NewAircraft.Prop4HourMeter = Util.NullSafeDouble(strProp4HourMeter, 0)
        Me.NewAircraft.APUHourMeter = Util.NullSafeDouble(strAPUHourMeter, 0)

        'Ok, we now have an aircraft populated for this record.  See if we can
        'add it via our class method

        'Add aircraft to database
        Dim TestConnection As New OleDbConnection
        ' Cleared before the add so that a failed AddAircraft leaves 0 for btnImport_Click to
        ' detect.
        Me.NewAircraftID = 0

        ' The Finally block closes and disposes the connection whether the calls succeed, return
        ' False or throw.
        Try
            ' AddAircraft is called on the new instance and also receives it as its argument,
            ' together with the connection. The ID lookup runs on the same connection object,
            ' directly after the add, and only when the add reported success.
            If Me.NewAircraft.AddAircraft(Me.NewAircraft, TestConnection) Then
                Me.NewAircraftID = Me.NewAircraft.GetLastAddedAircraftID(TestConnection)
            End If
        Finally
            TestConnection.Close()
            TestConnection.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Reads every remaining component record and saves each one under NewAircraftID. Each pass of
    ''' the loop searches forward for the next ID element anywhere in the rest of the document, so
    ''' it does not stop at the end of Components and runs until the document ends. Within a pass
    ''' the fields are read in the file's fixed order, as in ParseAircraft. It has no access
    ''' modifier, so it is Public.
    ''' </summary>
    Sub ParseComponents(ByVal myReader As XmlReader)
        ' Counts only components whose AddComponent call returned True. Failed adds are neither
        ' counted nor reported one by one.
        Dim ImportedCount As Integer = 0

        While myReader.ReadToFollowing("ID")

            ' The ID read only places the reader at the start of the component. The fields below
            ' are located from here.
            Dim strID As String = myReader.ReadString
            'An instance of a component and process what we read in accordingly
            Dim NewComponent As ACComponent

            ' All component fields are held as text, and each one is assigned on every pass before
            ' it is used.
            Dim strAccumUsage As String, strAssemblyCycles As String
            Dim strAssemblyHours As String, strAssemblyMfg As String, strAssemblyModel As String
            Dim strAssemblySerialNumber As String, strATA As String
            Dim strDesc As String, strEnteredBy As String, strEnteredOn As String, strAssyPartNum As String
            Dim strTOPAtInstall As String, strHighlightItem As String, strSinceOHHours As String
            Dim strInstalledAtHours As String, strIRN As String, strIsAssemblyItem As String
            Dim strIsFlightStatusItem As String, strIsOnConditionItem As String, strIsShelved As String
            Dim strItemIndex As String, strItemType As String, strLifeOfPart As String, strTaskNotes As String
            Dim strLocation As String, strCompliedViaOH As String, strCompliedViaReplacement As String
            Dim strNotes As String, strProjectedDate As String, strDueDate As String
            Dim strDateInstalled As String, strDocName1 As String, strSerialNum As String
            Dim strDocName2 As String, strDocName3 As String, strDocName4 As String, strDocName5 As String
            Dim strSignOffBy As String, strSignOffCertNum As String, strSignOffDate As String
            Dim strSinceNewHours As String, strTabNumber As String, strTrackBy As String
            Dim strDocDesc1 As String, strDocDesc2 As String, strDocDesc3 As String, strDocDesc4 As String
            Dim strDocDesc5 As String

            'Component
            myReader.ReadToFollowing("TabNumber")
            ' TabNumber must be the first field after ID, because the reads follow the file's
            ' element order.
            strTabNumber = myReader.ReadString

            myReader.ReadToFollowing("ItemIndex")
            strItemIndex = myReader.ReadString

            myReader.ReadToFollowing("ItemType")
            strItemType = myReader.ReadString

            myReader.ReadToFollowing("Description")
            strDesc = myReader.ReadString

            'If this is an ZalvoNiaXML file written since release of 2.2.5, then
            'the description field is encrypted and we need to decrypt it here
            If Me.m_bDecryptRequired Then
                ' A new Registration object is created for each encrypted description. The flag
                ' was set once by btnImport_Click, so the same choice applies to every component
                ' in the file.
                Dim rc As New Registration
                strDesc = rc.Decrypt(strDesc)
            End If

            myReader.ReadToFollowing("AssyPartNum")
            strAssyPartNum = myReader.ReadString

            myReader.ReadToFollowing("SerialNum")
            strSerialNum = myReader.ReadString

            myReader.ReadToFollowing("ATA")
            strATA = myReader.ReadString

            myReader.ReadToFollowing("Location")
            strLocation = myReader.ReadString

            myReader.ReadToFollowing("TrackBy")
            strTrackBy = myReader.ReadString

            myReader.ReadToFollowing("AccumUsage")
            strAccumUsage = myReader.ReadString

            myReader.ReadToFollowing("SinceNewHours")
            strSinceNewHours = myReader.ReadString

            myReader.ReadToFollowing("SinceOHHours")
            strSinceOHHours = myReader.ReadString

            myReader.ReadToFollowing("InstalledAtHours")
            strInstalledAtHours = myReader.ReadString

            myReader.ReadToFollowing("TOPAtInstall")
            strTOPAtInstall = myReader.ReadString

            ' TOPAtInstall is kept only for ItemType 2. CInt rounds to even, so '1' clears the
            ' value, '2' keeps it, '2.5' rounds to 2 and keeps it, and '2.6' rounds to 3 and
            ' clears it. For empty or non-numeric text CInt throws, the empty Catch swallows the
            ' error, and the value read from the file is kept.
            Try
                If CInt(strItemType) <> 2 Then
                    strTOPAtInstall = ""
                End If
            Catch
            End Try
            myReader.ReadToFollowing("LifeOfPart")
            strLifeOfPart = myReader.ReadString

            myReader.ReadToFollowing("ProjectedDate")
            strProjectedDate = myReader.ReadString

            myReader.ReadToFollowing("DueDate")
            strDueDate = myReader.ReadString

            myReader.ReadToFollowing("CompliedViaReplacement")
            strCompliedViaReplacement = myReader.ReadString

            myReader.ReadToFollowing("CompliedViaOH")
            strCompliedViaOH = myReader.ReadString

            myReader.ReadToFollowing("DateInstalled")
            ' DateInstalled, ProjectedDate, DueDate and SignOffDate all stay as text. Only
            ' EnteredOn is converted to a date below.
            strDateInstalled = myReader.ReadString

            myReader.ReadToFollowing("Notes")
            strNotes = myReader.ReadString

            myReader.ReadToFollowing("TaskNotes")
            strTaskNotes = myReader.ReadString

            ' These four flags, and HighlightItem, are converted with Util.NullSafeBoolean below.
            myReader.ReadToFollowing("IsShelved")
            strIsShelved = myReader.ReadString

            myReader.ReadToFollowing("IsAssemblyItem")
            strIsAssemblyItem = myReader.ReadString

            myReader.ReadToFollowing("IsFlightStatusItem")
            strIsFlightStatusItem = myReader.ReadString

            myReader.ReadToFollowing("IsOnConditionItem")
            strIsOnConditionItem = myReader.ReadString

            myReader.ReadToFollowing("EnteredBy")
            strEnteredBy = myReader.ReadString

            myReader.ReadToFollowing("EnteredOn")
            strEnteredOn = myReader.ReadString

            myReader.ReadToFollowing("SignOffBy")
            strSignOffBy = myReader.ReadString

            myReader.ReadToFollowing("SignOffCertNum")
            strSignOffCertNum = myReader.ReadString

            myReader.ReadToFollowing("SignOffDate")
            strSignOffDate = myReader.ReadString

            myReader.ReadToFollowing("HighlightItem")
            strHighlightItem = myReader.ReadString

            ' The assembly fields describe the parent assembly. Only its hours and cycles are
            ' converted to numbers.
            myReader.ReadToFollowing("AssemblySerialNum")
            strAssemblySerialNumber = myReader.ReadString

            myReader.ReadToFollowing("AssemblyMfg")
            strAssemblyMfg = myReader.ReadString

            myReader.ReadToFollowing("AssemblyModel")
            strAssemblyModel = myReader.ReadString

            myReader.ReadToFollowing("AssemblyHours")
            strAssemblyHours = myReader.ReadString

            myReader.ReadToFollowing("AssemblyCycles")
            strAssemblyCycles = myReader.ReadString

            ' Five document description/name pairs follow, with each DocDesc element read before
            ' its DocName element.
            myReader.ReadToFollowing("DocDesc1")
            strDocDesc1 = myReader.ReadString

            myReader.ReadToFollowing("DocName1")
            strDocName1 = myReader.ReadString

            myReader.ReadToFollowing("DocDesc2")
            strDocDesc2 = myReader.ReadString

            myReader.ReadToFollowing("DocName2")
            strDocName2 = myReader.ReadString

            myReader.ReadToFollowing("DocDesc3")
            strDocDesc3 = myReader.ReadString

            myReader.ReadToFollowing("DocName3")
            strDocName3 = myReader.ReadString

            myReader.ReadToFollowing("DocDesc4")
            strDocDesc4 = myReader.ReadString

            myReader.ReadToFollowing("DocName4")
            strDocName4 = myReader.ReadString

            myReader.ReadToFollowing("DocDesc5")
            strDocDesc5 = myReader.ReadString

            myReader.ReadToFollowing("DocName5")
            strDocName5 = myReader.ReadString

            ' IRN is the last field of a component. The next pass of the loop searches for the
            ' following ID from here.
            myReader.ReadToFollowing("IRN")
            strIRN = myReader.ReadString

            ' A new ACComponent on each pass, so no values carry over from the previous component.
            ' Its AircraftID is taken from NewAircraftID, as set by ParseAircraft in this import.
            NewComponent = New ACComponent

            'Init the class variables with the values
            NewComponent.AircraftID = Me.NewAircraftID
            ' The integer fields pass their default as the second argument: 0 for tab number, item
            ' index and item type.
            NewComponent.TabNumber = Util.NullSafeInteger(strTabNumber, 0)
            NewComponent.ItemIndex = Util.NullSafeInteger(strItemIndex, 0)
            NewComponent.ItemType = Util.NullSafeInteger(strItemType, 0)
            ' The description passes '<No desc specified>' as its default, where the other text
            ' fields pass an empty string.
            NewComponent.Desc = Util.NullSafeString(strDesc, "<No desc specified>")
            NewComponent.AssyPartNum = Util.NullSafeString(strAssyPartNum, "")
            NewComponent.SerialNum = Util.NullSafeString(strSerialNum, "")
            NewComponent.ATA = Util.NullSafeString(strATA, "")
            NewComponent.Location = Util.NullSafeString(strLocation, "")
            ' TrackBy passes -1 as its default, unlike the other integers, which pass 0.
            NewComponent.TrackBy = Util.NullSafeInteger(strTrackBy, -1)
            NewComponent.AccumUsage = Util.NullSafeString(strAccumUsage, "")
            NewComponent.SinceNewHours = Util.NullSafeString(strSinceNewHours, "")
            NewComponent.SinceOHHours = Util.NullSafeString(strSinceOHHours, "")
            NewComponent.InstalledAtHours = Util.NullSafeString(strInstalledAtHours, "")
            NewComponent.TOPAtInstall = Util.NullSafeString(strTOPAtInstall, "")
            NewComponent.LifeOfPart = Util.NullSafeString(strLifeOfPart, "")
            NewComponent.ProjectedDate = Util.NullSafeString(strProjectedDate, "")
            NewComponent.DueDate = Util.NullSafeString(strDueDate, "")
            ' The compliance flags are converted from the file's text by Util.NullSafeBoolean,
            ' which gets no default argument.
            NewComponent.CompliedViaReplacement = Util.NullSafeBoolean(strCompliedViaReplacement)
            NewComponent.CompliedViaOH = Util.NullSafeBoolean(strCompliedViaOH)
            NewComponent.DateInstalled = Util.NullSafeString(strDateInstalled, "")
            NewComponent.Notes = Util.NullSafeString(strNotes, "")
            NewComponent.TaskNotes = Util.NullSafeString(strTaskNotes, "")
            NewComponent.IsShelved = Util.NullSafeBoolean(strIsShelved)
            NewComponent.IsAssemblyItem = Util.NullSafeBoolean(strIsAssemblyItem)
            NewComponent.IsFlightStatusItem = Util.NullSafeBoolean(strIsFlightStatusItem)
            NewComponent.IsOnConditionItem = Util.NullSafeBoolean(strIsOnConditionItem)
            NewComponent.EnteredBy = Util.NullSafeString(strEnteredBy, "")
            ' EnteredOn goes through CDate directly, so an empty or unparseable value throws and
            ' leaves the loop. Components saved in earlier passes are not undone here, and the
            ' count message below is not shown.
            NewComponent.EnteredOn = CDate(strEnteredOn)
            NewComponent.SignOffBy = Util.NullSafeString(strSignOffBy, "")
            NewComponent.SignOffDate = Util.NullSafeString(strSignOffDate, "")
            NewComponent.HighLightItem = Util.NullSafeBoolean(strHighlightItem)
            NewComponent.AssemblySerialNum = Util.NullSafeString(strAssemblySerialNumber, "")
            NewComponent.AssemblyMfg = Util.NullSafeString(strAssemblyMfg, "")
            NewComponent.AssemblyModel = Util.NullSafeString(strAssemblyModel, "")
            ' Assembly hours and cycles are the only component fields converted to Double, each
            ' passing 0 as its default.
            NewComponent.AssemblyHours = Util.NullSafeDouble(strAssemblyHours, 0)
            NewComponent.AssemblyCycles = Util.NullSafeDouble(strAssemblyCycles, 0)
            ' Document descriptions and names are copied as text, with an empty string passed as
            ' the default.
            NewComponent.DocDesc1 = Util.NullSafeString(strDocDesc1, "")
            NewComponent.DocName1 = Util.NullSafeString(strDocName1, "")
            NewComponent.DocDesc2 = Util.NullSafeString(strDocDesc2, "")
            NewComponent.DocName2 = Util.NullSafeString(strDocName2, "")
            NewComponent.DocDesc3 = Util.NullSafeString(strDocDesc3, "")
            NewComponent.DocName3 = Util.NullSafeString(strDocName3, "")
            NewComponent.DocDesc4 = Util.NullSafeString(strDocDesc4, "")
            NewComponent.DocName4 = Util.NullSafeString(strDocName4, "")
            NewComponent.DocDesc5 = Util.NullSafeString(strDocDesc5, "")
            NewComponent.DocName5 = Util.NullSafeString(strDocName5, "")
            NewComponent.IRN = Util.NullSafeString(strIRN, "")

            'Call our method to add this component to the db
            If NewComponent.AddComponent(NewComponent, True) Then
                ' Only a True return is counted. The loop moves on to the next component either
                ' way.
                ImportedCount = ImportedCount + 1
            End If
        End While

        ' Shown once after the last component, even when the count is 0. It reports successful
        ' adds only.
        MessageBox.Show(ImportedCount & " items imported.  Please review to make certain aircraft was correctly imported.", _
                    "Import Finished", _
                    MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

    End Sub
#End Region
End Class
