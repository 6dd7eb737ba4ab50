' Holds one aircraft record in memory. It covers owner contact details, the airframe, up to four
' engines, up to four propellers and one APU, ten tab caption and image pairs, and record-lock
' details. Each instance property is a plain get/set over a private backing field, with no
' validation, events or side effects, so the order of assignment does not matter. Fresh objects
' read "" for strings, 0 for numbers, False for flags and Date.MinValue for dates. Shared fields
' hold connection strings and database paths that are visible to every instance. The work-file
' connection string is built once, when the type is initialized.
Partial Public Class Aircraft

    Private m_sSQLCmd As String = ""
    ''' <summary>
    ''' Reads 0 on a new object until AircraftID is assigned. Nothing here checks that it matches a
    ''' stored record.
    ''' </summary>
    Private m_nAircraftID As Integer
    ''' <summary>
    ''' Defaults to False, so a freshly created object reports not fixed-wing until IsFixedWing is
    ''' set.
    ''' </summary>
    Private m_bIsFixedWing As Boolean
    ''' <summary>
    ''' Each string field starts as "", so getters on a new object return "" rather than Nothing. A
    ''' setter can still store Nothing, because none of them checks its value.
    ''' </summary>
    Private m_sTailNum As String = ""
    ''' <summary>
    ''' Customer and contact fields are free text. They are stored exactly as assigned, with no
    ''' trimming, casing or format rules.
    ''' </summary>
    Private m_sCustName As String = ""
    Private m_sCustCompany As String = ""
    Private m_sAddr1 As String = ""
    Private m_sAddr2 As String = ""
    Private m_sCity As String = ""
    Private m_sState As String = ""
    Private m_sZIP As String = ""
    Private m_sCountry As String = ""
    Private m_sPhone As String = ""
    Private m_sFax As String = ""
    Private m_sEmail As String = ""
    Private m_sCustNotes As String = ""
    Private m_sCreatedBy As String = ""
    ''' <summary>
    ''' Weight and load values are kept as String, not as numbers. Any text, including "" or
    ''' non-numeric input, is accepted, so arithmetic on them needs parsing that can fail.
    ''' </summary>
    Private m_sEmptyWeight As String = ""
    Private m_sEmptyWeightCG As String = ""
    Private m_sUsefulLoad As String = ""
    ''' <summary>
    ''' Date fields default to Date.MinValue (1/1/0001 00:00:00) until assigned. A caller cannot
    ''' tell an unset date from a deliberately stored minimum date.
    ''' </summary>
    Private m_dtLastUpdatedOn As Date
    Private m_dtLastFlightDate As Date
    ''' <summary>
    ''' Both counts default to 0 and are not linked to the four numbered engine and propeller slots
    ''' below.
    ''' </summary>
    Private m_nEngineCount As Integer
    Private m_nPropCount As Integer
    'Tab Names and Images
    Private m_sTab1Text As String = ""
    ''' <summary>
    ''' Ten text/image String pairs numbered 1 to 10. Each field is independent, so a caption can be
    ''' set with no image and the reverse.
    ''' </summary>
    Private m_sTab1Image As String = ""
    Private m_sTab2Text As String = ""
    Private m_sTab2Image As String = ""
    Private m_sTab3Text As String = ""
    Private m_sTab3Image As String = ""
    Private m_sTab4Text As String = ""
    Private m_sTab4Image As String = ""
    Private m_sTab5Text As String = ""
    Private m_sTab5Image As String = ""
    Private m_sTab6Text As String = ""
    Private m_sTab6Image As String = ""
    Private m_sTab7Text As String = ""
    Private m_sTab7Image As String = ""
    Private m_sTab8Text As String = ""
    Private m_sTab8Image As String = ""
    Private m_sTab9Text As String = ""
    Private m_sTab9Image As String = ""
    Private m_sTab10Text As String = ""
    Private m_sTab10Image As String = ""

    'Aircraft Details
    Private m_sAirframeSerialNum As String = ""
    ''' <summary>
    ''' Airframe hours, cycles and the RIN values are Double, so they accept fractions and
    ''' negatives. Averages are separate stored values, not computed from the totals.
    ''' </summary>
    Private m_dAirframeHours As Double
    Private m_dAirframeCycles As Double
    Private m_dAirframeRIN As Double
    ''' <summary>
    ''' Landings is the only Integer counter in this group. Its average is Double, so an average of
    ''' 2.5 landings can be kept while the total stays whole.
    ''' </summary>
    Private m_nAirframeLandings As Integer
    Private m_dAirframeAvgHours As Double
    Private m_dAirframeAvgCycles As Double
    Private m_dAirframeAvgRIN As Double
    Private m_dAirframeAvgLandings As Double
    Private m_dAirframeHourMeter As Double
    ''' <summary>
    ''' Engine data is laid out as four parallel slots. Fields sharing a digit (serial, location,
    ''' hours, cycles, make, model, meter, notes) describe the same engine.
    ''' </summary>
    Private m_sEng1SerialNum As String = ""
    Private m_sEng2SerialNum As String = ""
    Private m_sEng3SerialNum As String = ""
    Private m_sEng4SerialNum As String = ""
    Private m_sEng1Location As String = ""
    Private m_sEng2Location As String = ""
    Private m_sEng3Location As String = ""
    Private m_sEng4Location As String = ""
    ''' <summary>
    ''' Propeller location slots 1 to 4 follow the same numbering as the propeller serial, hour and
    ''' cycle fields.
    ''' </summary>
    Private m_sProp1Location As String = ""
    Private m_sProp2Location As String = ""
    Private m_sProp3Location As String = ""
    Private m_sProp4Location As String = ""
    ''' <summary>
    ''' The APU has a single slot, so its fields carry no number.
    ''' </summary>
    Private m_sAPULocation As String = ""
    Private m_dEng1Hours As Double
    Private m_dEng2Hours As Double
    Private m_dEng3Hours As Double
    Private m_dEng4Hours As Double
    Private m_dEng1AvgHours As Double
    Private m_dEng2AvgHours As Double
    Private m_dEng3AvgHours As Double
    Private m_dEng4AvgHours As Double
    ''' <summary>
    ''' Cycle counts for engines, propellers and the APU are Double even though they count events,
    ''' matching the airframe cycles field.
    ''' </summary>
    Private m_dEng1Cycles As Double
    Private m_dEng2Cycles As Double
    Private m_dEng3Cycles As Double
    Private m_dEng4Cycles As Double
    Private m_dEng1AvgCycles As Double
    Private m_dEng2AvgCycles As Double
    Private m_dEng3AvgCycles As Double
    Private m_dEng4AvgCycles As Double
    Private m_sProp1SerialNum As String = ""
    Private m_sProp2SerialNum As String = ""
    Private m_sProp3SerialNum As String = ""
    Private m_sProp4SerialNum As String = ""
    Private m_dProp1Hours As Double
    Private m_dProp2Hours As Double
    Private m_dProp3Hours As Double
    Private m_dProp4Hours As Double
    Private m_dProp1AvgHours As Double
    Private m_dProp2AvgHours As Double
    Private m_dProp3AvgHours As Double
    Private m_dProp4AvgHours As Double
    Private m_dProp1Cycles As Double
    Private m_dProp2Cycles As Double
    Private m_dProp3Cycles As Double
    Private m_dProp4Cycles As Double
    Private m_dProp1AvgCycles As Double
    Private m_dProp2AvgCycles As Double
    Private m_dProp3AvgCycles As Double
    Private m_dProp4AvgCycles As Double
    Private m_sAPUSerialNum As String = ""
    Private m_dAPUHours As Double
    Private m_dAPUAvgHours As Double
    Private m_dAPUCycles As Double
    Private m_dAPUAvgCycles As Double

    ''' <summary>
    ''' Manufacturer/model pairs for each component, stored as unchecked text.
    ''' </summary>
    Private m_sAirframeMfg As String = ""
    Private m_sAirframeModel As String = ""
    Private m_sEng1Mfg As String = ""
    Private m_sEng1Model As String = ""
    Private m_sEng2Mfg As String = ""
    Private m_sEng2Model As String = ""
    Private m_sEng3Mfg As String = ""
    Private m_sEng3Model As String = ""
    Private m_sEng4Mfg As String = ""
    Private m_sEng4Model As String = ""
    Private m_sProp1Mfg As String = ""
    Private m_sProp1Model As String = ""
    Private m_sProp2Mfg As String = ""
    Private m_sProp2Model As String = ""
    Private m_sProp3Mfg As String = ""
    Private m_sProp3Model As String = ""
    Private m_sProp4Mfg As String = ""
    Private m_sProp4Model As String = ""
    Private m_sAPUMfg As String = ""
    Private m_sAPUModel As String = ""

    ''' <summary>
    ''' Hour-meter readings are kept apart from the Hours fields. Setting one never changes the
    ''' other.
    ''' </summary>
    Private m_dEng1HourMeter As Double
    Private m_dEng2HourMeter As Double
    Private m_dEng3HourMeter As Double
    Private m_dEng4HourMeter As Double
    Private m_dProp1HourMeter As Double
    Private m_dProp2HourMeter As Double
    Private m_dProp3HourMeter As Double
    Private m_dProp4HourMeter As Double
    Private m_dAPUHourMeter As Double

    ''' <summary>
    ''' Free-text notes per component, one field for each slot.
    ''' </summary>
    Private m_sAirframeNotes As String = ""
    Private m_sEng1Notes As String = ""
    Private m_sEng2Notes As String = ""
    Private m_sEng3Notes As String = ""
    Private m_sEng4Notes As String = ""
    Private m_sProp1Notes As String = ""
    Private m_sProp2Notes As String = ""
    Private m_sProp3Notes As String = ""
    Private m_sProp4Notes As String = ""
    Private m_sAPUNotes As String = ""

    'Locking Fields.
    Private m_bRecLocked As Boolean = False
    ''' <summary>
    ''' The three lock values are independent: setting RecLocked does not clear or fill LockedBy or
    ''' LockedAt. Keeping them consistent is up to the caller.
    ''' </summary>
    Private m_sLockedBy As String = ""
    ''' <summary>
    ''' A Long starting at 0. Its unit is not defined here, so any Long the caller stores is kept
    ''' unchanged.
    ''' </summary>
    Private m_lLockedAt As Long = 0


    ''' <summary>
    ''' The Jet 4.0 OLE DB provider prefix ends in "Data Source=", so appending a database file path
    ''' yields a complete OleDb connection string. Jet 4.0 runs only in 32-bit processes.
    ''' </summary>
    Private Const K_CONN_BASE_STR As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source="

    ''' <summary>
    ''' Shared and Public fields: one value per process, empty until assigned. A change made
    ''' anywhere is seen through every Aircraft instance.
    ''' </summary>
    Public Shared m_PrimaryConnStr As String = ""
    Public Shared m_PrimaryDBPath As String = ""

    ''' <summary>
    ''' Spells out the same prefix as K_CONN_BASE_STR but with nothing after "Data Source=". It
    ''' names no database file until a path is appended, and m_SettingsDBPath is not joined to it
    ''' automatically.
    ''' </summary>
    Public Shared m_SettingsConnString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source="
    ''' <summary>
    ''' Built from the machine-wide CommonApplicationData folder, not a per-user folder, plus a
    ''' fixed subfolder and .bin file name joined with a literal backslash. If that folder resolves
    ''' to C:\ProgramData, the path is C:\ProgramData\ followed by the subfolder and file name.
    ''' </summary>
    Public Shared m_WorkDBPath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\ZalvoNia\_ZalvoNiaTMP.bin"
    ''' <summary>
    ''' Shared initializers run in declaration order, so m_WorkDBPath is already set when this line
    ''' runs. With the two lines swapped, Nothing would be appended and only the bare prefix would
    ''' remain. The string is computed once, so reassigning m_WorkDBPath later does not update it.
    ''' </summary>
    Public Shared m_WorkConnStr As String = K_CONN_BASE_STR & m_WorkDBPath

    ''' <summary>
    ''' Empty until assigned. Like the other Shared paths it is process-wide and writable by any
    ''' code.
    ''' </summary>
    Public Shared m_SettingsDBPath As String = ""

    'Aircraft Alerts 
    Private Const K_ALERT_DAYS As Integer = 7

    ''' <summary>
    ''' Returns and stores the raw Long without conversion. A value of 0 is the default and is
    ''' indistinguishable from an explicit 0.
    ''' </summary>
    Public Property LockedAt() As Long
        Get
            Return m_lLockedAt
        End Get
        Set(ByVal value As Long)
            m_lLockedAt = value
        End Set
    End Property

    ''' <summary>
    ''' Only flips the flag; the lock owner and lock time are untouched.
    ''' </summary>
    Public Property RecLocked() As Boolean
        Get
            Return m_bRecLocked
        End Get
        Set(ByVal value As Boolean)
            m_bRecLocked = value
        End Set
    End Property

    ''' <summary>
    ''' Keeps whatever name text is given. Clearing RecLocked leaves the previous name here unless
    ''' it is also reset.
    ''' </summary>
    Public Property LockedBy() As String
        Get
            Return m_sLockedBy
        End Get
        Set(ByVal value As String)
            m_sLockedBy = value
        End Set
    End Property

    ''' <summary>
    ''' No normalization is applied, so " N1" and "n1" are stored and compared as different values
    ''' from "N1".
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
    ''' Any Integer is accepted, including 0 and negatives; the setter performs no lookup.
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
    ''' A plain flag. No other property changes when it is set.
    ''' </summary>
    Public Property IsFixedWing() As Boolean
        Get
            Return m_bIsFixedWing
        End Get
        Set(ByVal value As Boolean)
            m_bIsFixedWing = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the text as stored. For example, "1,850" stays a string with a comma, and parsing it
    ''' is left to the caller.
    ''' </summary>
    Public Property EmptyWeight() As String
        Get
            Return m_sEmptyWeight
        End Get
        Set(ByVal value As String)
            m_sEmptyWeight = value
        End Set
    End Property

    ''' <summary>
    ''' Same string storage as EmptyWeight; the centre-of-gravity value is not checked against any
    ''' weight.
    ''' </summary>
    Public Property EmptyWeightCG() As String
        Get
            Return m_sEmptyWeightCG
        End Get
        Set(ByVal value As String)
            m_sEmptyWeightCG = value
        End Set
    End Property

    ''' <summary>
    ''' Stored as entered and not derived from EmptyWeight. Changing one leaves the other as it was.
    ''' </summary>
    Public Property UsefulLoad() As String
        Get
            Return m_sUsefulLoad
        End Get
        Set(ByVal value As String)
            m_sUsefulLoad = value
        End Set
    End Property

    ''' <summary>
    ''' Contact properties through Email each wrap one string field, and setting one never touches
    ''' another.
    ''' </summary>
    Public Property CustName() As String
        Get
            Return m_sCustName
        End Get
        Set(ByVal value As String)
            m_sCustName = value
        End Set
    End Property

    Public Property CustCompany() As String
        Get
            Return m_sCustCompany
        End Get
        Set(ByVal value As String)
            m_sCustCompany = value
        End Set
    End Property

    Public Property Addr1() As String
        Get
            Return m_sAddr1
        End Get
        Set(ByVal value As String)
            m_sAddr1 = value
        End Set
    End Property

    Public Property Addr2() As String
        Get
            Return m_sAddr2
        End Get
        Set(ByVal value As String)
            m_sAddr2 = value
        End Set
    End Property

    Public Property City() As String
        Get
            Return m_sCity
        End Get
        Set(ByVal value As String)
            m_sCity = value
        End Set
    End Property

    Public Property State() As String
        Get
            Return m_sState
        End Get
        Set(ByVal value As String)
            m_sState = value
        End Set
    End Property

    ''' <summary>
    ''' Kept as String, so a leading zero such as "02134" survives, which an Integer would drop.
    ''' </summary>
    Public Property ZIP() As String
        Get
            Return m_sZIP
        End Get
        Set(ByVal value As String)
            m_sZIP = value
        End Set
    End Property

    Public Property Country() As String
        Get
            Return m_sCountry
        End Get
        Set(ByVal value As String)
            m_sCountry = value
        End Set
    End Property

    ''' <summary>
    ''' Phone accepts any text; no digit or format check is made.
    ''' </summary>
    Public Property Phone() As String
        Get
            Return m_sPhone
        End Get
        Set(ByVal value As String)
            m_sPhone = value
        End Set
    End Property

    ''' <summary>
    ''' Same unchecked text storage as Phone.
    ''' </summary>
    Public Property Fax() As String
        Get
            Return m_sFax
        End Get
        Set(ByVal value As String)
            m_sFax = value
        End Set
    End Property

    ''' <summary>
    ''' No address validation; an empty or malformed value is stored as given.
    ''' </summary>
    Public Property Email() As String
        Get
            Return m_sEmail
        End Get
        Set(ByVal value As String)
            m_sEmail = value
        End Set
    End Property

    ''' <summary>
    ''' Multi-line or long text is kept whole, with no length limit applied here.
    ''' </summary>
    Public Property CustNotes() As String
        Get
            Return m_sCustNotes
        End Get
        Set(ByVal value As String)
            m_sCustNotes = value
        End Set
    End Property

    ''' <summary>
    ''' Plain text with no link to LockedBy, even when both hold a user name.
    ''' </summary>
    Public Property CreatedBy() As String
        Get
            Return m_sCreatedBy
        End Get
        Set(ByVal value As String)
            m_sCreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' Not refreshed automatically when other properties change; it reads Date.MinValue until a
    ''' caller sets it.
    ''' </summary>
    Public Property LastUpdatedOn() As Date
        Get
            Return m_dtLastUpdatedOn
        End Get
        Set(ByVal value As Date)
            m_dtLastUpdatedOn = value
        End Set
    End Property

    ''' <summary>
    ''' Reads Date.MinValue on a new object, so a date check against today sees a very old value
    ''' unless this is set.
    ''' </summary>
    Public Property LastFlightDate() As Date
        Get
            Return m_dtLastFlightDate
        End Get
        Set(ByVal value As Date)
            m_dtLastFlightDate = value
        End Set
    End Property

    ''' <summary>
    ''' No range check. Storing 6 or -1 is accepted even though only four engine slots exist.
    ''' </summary>
    Public Property EngineCount() As Integer
        Get
            Return m_nEngineCount
        End Get
        Set(ByVal value As Integer)
            m_nEngineCount = value
        End Set
    End Property

    ''' <summary>
    ''' Like EngineCount, any Integer is stored, and it is not checked against how many propeller
    ''' slots hold data.
    ''' </summary>
    Public Property PropCount() As Integer
        Get
            Return m_nPropCount
        End Get
        Set(ByVal value As Integer)
            m_nPropCount = value
        End Set
    End Property

    ''' <summary>
    ''' Caption properties 1 to 10 each wrap one field. A caption does not require the matching
    ''' TabNImage.
    ''' </summary>
    Public Property Tab1Text() As String
        Get
            Return m_sTab1Text
        End Get
        Set(ByVal value As String)
            m_sTab1Text = value
        End Set
    End Property

    ''' <summary>
    ''' Same plain storage as Tab1Text, for slot 2.
    ''' </summary>
    Public Property Tab2Text() As String
        Get
            Return m_sTab2Text
        End Get
        Set(ByVal value As String)
            m_sTab2Text = value
        End Set
    End Property

    Public Property Tab3Text() As String
        Get
            Return m_sTab3Text
        End Get
        Set(ByVal value As String)
            m_sTab3Text = value
        End Set
    End Property

    Public Property Tab4Text() As String
        Get
            Return m_sTab4Text
        End Get
        Set(ByVal value As String)
            m_sTab4Text = value
        End Set
    End Property

    Public Property Tab5Text() As String
        Get
            Return m_sTab5Text
        End Get
        Set(ByVal value As String)
            m_sTab5Text = value
        End Set
    End Property

    Public Property Tab6Text() As String
        Get
            Return m_sTab6Text
        End Get
        Set(ByVal value As String)
            m_sTab6Text = value
        End Set
    End Property

    Public Property Tab7Text() As String
        Get
            Return m_sTab7Text
        End Get
        Set(ByVal value As String)
            m_sTab7Text = value
        End Set
    End Property

    Public Property Tab8Text() As String
        Get
            Return m_sTab8Text
        End Get
        Set(ByVal value As String)
            m_sTab8Text = value
        End Set
    End Property

    Public Property Tab9Text() As String
        Get
            Return m_sTab9Text
        End Get
        Set(ByVal value As String)
            m_sTab9Text = value
        End Set
    End Property

    Public Property Tab10Text() As String
        Get
            Return m_sTab10Text
        End Get
        Set(ByVal value As String)
            m_sTab10Text = value
        End Set
    End Property

    ''' <summary>
    ''' Image properties hold text only. What the string refers to is left to the code that reads
    ''' it.
    ''' </summary>
    Public Property Tab1Image() As String
        Get
            Return m_sTab1Image
        End Get
        Set(ByVal value As String)
            m_sTab1Image = value
        End Set
    End Property

    ''' <summary>
    ''' Slot 2 image; independent of Tab2Text.
    ''' </summary>
    Public Property Tab2Image() As String
        Get
            Return m_sTab2Image
        End Get
        Set(ByVal value As String)
            m_sTab2Image = value
        End Set
    End Property

    Public Property Tab3Image() As String
        Get
            Return m_sTab3Image
        End Get
        Set(ByVal value As String)
            m_sTab3Image = value
        End Set
    End Property

    Public Property Tab4Image() As String
        Get
            Return m_sTab4Image
        End Get
        Set(ByVal value As String)
            m_sTab4Image = value
        End Set
    End Property

    Public Property Tab5Image() As String
        Get
            Return m_sTab5Image
        End Get
        Set(ByVal value As String)
            m_sTab5Image = value
        End Set
    End Property

    Public Property Tab6Image() As String
        Get
            Return m_sTab6Image
        End Get
        Set(ByVal value As String)
            m_sTab6Image = value
        End Set
    End Property

    Public Property Tab7Image() As String
        Get
            Return m_sTab7Image
        End Get
        Set(ByVal value As String)
            m_sTab7Image = value
        End Set
    End Property

    Public Property Tab8Image() As String
        Get
            Return m_sTab8Image
        End Get
        Set(ByVal value As String)
            m_sTab8Image = value
        End Set
    End Property

    Public Property Tab9Image() As String
        Get
            Return m_sTab9Image
        End Get
        Set(ByVal value As String)
            m_sTab9Image = value
        End Set
    End Property

    Public Property Tab10Image() As String
        Get
            Return m_sTab10Image
        End Get
        Set(ByVal value As String)
            m_sTab10Image = value
        End Set
    End Property

    ''' <summary>
    ''' Serial text is kept exactly as assigned, including surrounding spaces.
    ''' </summary>
    Public Property AirframeSerialNum() As String
        Get
            Return m_sAirframeSerialNum
        End Get
        Set(ByVal value As String)
            m_sAirframeSerialNum = value
        End Set
    End Property

    ''' <summary>
    ''' Accepts any Double. Assigning 1200 leaves AirframeAvgHours at its previous value, which is 0
    ''' on a new object.
    ''' </summary>
    Public Property AirframeHours() As Double
        Get
            Return m_dAirframeHours
        End Get
        Set(ByVal value As Double)
            m_dAirframeHours = value
        End Set
    End Property

    ''' <summary>
    ''' Not calculated from AirframeHours; it holds whatever average the caller last stored.
    ''' </summary>
    Public Property AirframeAvgHours() As Double
        Get
            Return m_dAirframeAvgHours
        End Get
        Set(ByVal value As Double)
            m_dAirframeAvgHours = value
        End Set
    End Property

    ''' <summary>
    ''' Double storage allows a value such as 3000.5 even though cycles count whole events.
    ''' </summary>
    Public Property AirframeCycles() As Double
        Get
            Return m_dAirframeCycles
        End Get
        Set(ByVal value As Double)
            m_dAirframeCycles = value
        End Set
    End Property

    ''' <summary>
    ''' Stored average, independent of AirframeCycles.
    ''' </summary>
    Public Property AirframeAvgCycles() As Double
        Get
            Return m_dAirframeAvgCycles
        End Get
        Set(ByVal value As Double)
            m_dAirframeAvgCycles = value
        End Set
    End Property

    ''' <summary>
    ''' Plain Double, handled like hours and cycles, with a separate stored average below.
    ''' </summary>
    Public Property AirframeRIN() As Double
        Get
            Return m_dAirframeRIN
        End Get
        Set(ByVal value As Double)
            m_dAirframeRIN = value
        End Set
    End Property

    ''' <summary>
    ''' Not derived from AirframeRIN; set separately.
    ''' </summary>
    Public Property AirframeAvgRIN() As Double
        Get
            Return m_dAirframeAvgRIN
        End Get
        Set(ByVal value As Double)
            m_dAirframeAvgRIN = value
        End Set
    End Property

    ''' <summary>
    ''' An Integer, so values above 2,147,483,647 cannot be stored, unlike the Double counters.
    ''' </summary>
    Public Property AirframeLandings() As Integer
        Get
            Return m_nAirframeLandings
        End Get
        Set(ByVal value As Integer)
            m_nAirframeLandings = value
        End Set
    End Property

    ''' <summary>
    ''' A Double average alongside the Integer total, so fractional averages are preserved.
    ''' </summary>
    Public Property AirframeAvgLandings() As Double
        Get
            Return m_dAirframeAvgLandings
        End Get
        Set(ByVal value As Double)
            m_dAirframeAvgLandings = value
        End Set
    End Property

    ''' <summary>
    ''' A meter reading kept apart from AirframeHours; the two can differ without any check.
    ''' </summary>
    Public Property AirframeHourMeter() As Double
        Get
            Return m_dAirframeHourMeter
        End Get
        Set(ByVal value As Double)
            m_dAirframeHourMeter = value
        End Set
    End Property

    'Engines
    Public Property Eng1SerialNum() As String
        Get
            Return m_sEng1SerialNum
        End Get
        Set(ByVal value As String)
            m_sEng1SerialNum = value
        End Set
    End Property

    ''' <summary>
    ''' Serial slots 2 to 4 match slot 1. A blank serial does not mark the slot as unused anywhere
    ''' in this class.
    ''' </summary>
    Public Property Eng2SerialNum() As String
        Get
            Return m_sEng2SerialNum
        End Get
        Set(ByVal value As String)
            m_sEng2SerialNum = value
        End Set
    End Property

    Public Property Eng3SerialNum() As String
        Get
            Return m_sEng3SerialNum
        End Get
        Set(ByVal value As String)
            m_sEng3SerialNum = value
        End Set
    End Property

    Public Property Eng4SerialNum() As String
        Get
            Return m_sEng4SerialNum
        End Get
        Set(ByVal value As String)
            m_sEng4SerialNum = value
        End Set
    End Property

    ''' <summary>
    ''' Engine hour totals per slot. Like the airframe values they accept any Double, including
    ''' negatives.
    ''' </summary>
    Public Property Eng1Hours() As Double
        Get
            Return m_dEng1Hours
        End Get
        Set(ByVal value As Double)
            m_dEng1Hours = value
        End Set
    End Property

    Public Property Eng2Hours() As Double
        Get
            Return m_dEng2Hours
        End Get
        Set(ByVal value As Double)
            m_dEng2Hours = value
        End Set
    End Property

    Public Property Eng3Hours() As Double
        Get
            Return m_dEng3Hours
        End Get
        Set(ByVal value As Double)
            m_dEng3Hours = value
        End Set
    End Property

    Public Property Eng4Hours() As Double
        Get
            Return m_dEng4Hours
        End Get
        Set(ByVal value As Double)
            m_dEng4Hours = value
        End Set
    End Property

    ''' <summary>
    ''' Engine averages are stored values, not computed from Eng1Hours to Eng4Hours.
    ''' </summary>
    Public Property Eng1AvgHours() As Double
        Get
            Return m_dEng1AvgHours
        End Get
        Set(ByVal value As Double)
            m_dEng1AvgHours = value
        End Set
    End Property

    Public Property Eng2AvgHours() As Double
        Get
            Return m_dEng2AvgHours
        End Get
        Set(ByVal value As Double)
            m_dEng2AvgHours = value
        End Set
    End Property

    Public Property Eng3AvgHours() As Double
        Get
            Return m_dEng3AvgHours
        End Get
        Set(ByVal value As Double)
            m_dEng3AvgHours = value
        End Set
    End Property

    Public Property Eng4AvgHours() As Double
        Get
            Return m_dEng4AvgHours
        End Get
        Set(ByVal value As Double)
            m_dEng4AvgHours = value
        End Set
    End Property

    ''' <summary>
    ''' Per-engine cycle totals as Double, one for each slot.
    ''' </summary>
    Public Property Eng1Cycles() As Double
        Get
            Return m_dEng1Cycles
        End Get
        Set(ByVal value As Double)
            m_dEng1Cycles = value
        End Set
    End Property

    Public Property Eng2Cycles() As Double
        Get
            Return m_dEng2Cycles
        End Get
        Set(ByVal value As Double)
            m_dEng2Cycles = value
        End Set
    End Property

    Public Property Eng3Cycles() As Double
        Get
            Return m_dEng3Cycles
        End Get
        Set(ByVal value As Double)
            m_dEng3Cycles = value
        End Set
    End Property

    Public Property Eng4Cycles() As Double
        Get
            Return m_dEng4Cycles
        End Get
        Set(ByVal value As Double)
            m_dEng4Cycles = value
        End Set
    End Property

    ''' <summary>
    ''' Average cycles per engine, stored separately from the totals.
    ''' </summary>
    Public Property Eng1AvgCycles() As Double
        Get
            Return m_dEng1AvgCycles
        End Get
        Set(ByVal value As Double)
            m_dEng1AvgCycles = value
        End Set
    End Property

    Public Property Eng2AvgCycles() As Double
        Get
            Return m_dEng2AvgCycles
        End Get
        Set(ByVal value As Double)
            m_dEng2AvgCycles = value
        End Set
    End Property

    Public Property Eng3AvgCycles() As Double
        Get
            Return m_dEng3AvgCycles
        End Get
        Set(ByVal value As Double)
            m_dEng3AvgCycles = value
        End Set
    End Property

    Public Property Eng4AvgCycles() As Double
        Get
            Return m_dEng4AvgCycles
        End Get
        Set(ByVal value As Double)
            m_dEng4AvgCycles = value
        End Set
    End Property

    ''' <summary>
    ''' Engine meter readings are independent of the engine hour totals.
    ''' </summary>
    Public Property Eng1HourMeter() As Double
        Get
            Return m_dEng1HourMeter
        End Get
        Set(ByVal value As Double)
            m_dEng1HourMeter = value
        End Set
    End Property

    Public Property Eng2HourMeter() As Double
        Get
            Return m_dEng2HourMeter
        End Get
        Set(ByVal value As Double)
            m_dEng2HourMeter = value
        End Set
    End Property

    Public Property Eng3HourMeter() As Double
        Get
            Return m_dEng3HourMeter
        End Get
        Set(ByVal value As Double)
            m_dEng3HourMeter = value
        End Set
    End Property

    Public Property Eng4HourMeter() As Double
        Get
            Return m_dEng4HourMeter
        End Get
        Set(ByVal value As Double)
            m_dEng4HourMeter = value
        End Set
    End Property

    ''' <summary>
    ''' Propeller serials for slots 1 to 4, stored as given.
    ''' </summary>
    Public Property Prop1SerialNum() As String
        Get
            Return m_sProp1SerialNum
        End Get
        Set(ByVal value As String)
            m_sProp1SerialNum = value
        End Set
    End Property

    Public Property Prop2SerialNum() As String
        Get
            Return m_sProp2SerialNum
        End Get
        Set(ByVal value As String)
            m_sProp2SerialNum = value
        End Set
    End Property

    Public Property Prop3SerialNum() As String
        Get
            Return m_sProp3SerialNum
        End Get
        Set(ByVal value As String)
            m_sProp3SerialNum = value
        End Set
    End Property

    Public Property Prop4SerialNum() As String
        Get
            Return m_sProp4SerialNum
        End Get
        Set(ByVal value As String)
            m_sProp4SerialNum = value
        End Set
    End Property

    ''' <summary>
    ''' Propeller hour totals; not tied to PropCount, so slot 4 can hold hours when PropCount is 2.
    ''' </summary>
    Public Property Prop1Hours() As Double
        Get
            Return m_dProp1Hours
        End Get
        Set(ByVal value As Double)
            m_dProp1Hours = value
        End Set
    End Property

    Public Property Prop2Hours() As Double
        Get
            Return m_dProp2Hours
        End Get
        Set(ByVal value As Double)
            m_dProp2Hours = value
        End Set
    End Property

    Public Property Prop3Hours() As Double
        Get
            Return m_dProp3Hours
        End Get
        Set(ByVal value As Double)
            m_dProp3Hours = value
        End Set
    End Property

    Public Property Prop4Hours() As Double
        Get
            Return m_dProp4Hours
        End Get
        Set(ByVal value As Double)
            m_dProp4Hours = value
        End Set
    End Property

    ''' <summary>
    ''' Stored propeller averages, separate from the totals.
    ''' </summary>
    Public Property Prop1AvgHours() As Double
        Get
            Return m_dProp1AvgHours
        End Get
        Set(ByVal value As Double)
            m_dProp1AvgHours = value
        End Set
    End Property

    Public Property Prop2AvgHours() As Double
        Get
            Return m_dProp2AvgHours
        End Get
        Set(ByVal value As Double)
            m_dProp2AvgHours = value
        End Set
    End Property

    Public Property Prop3AvgHours() As Double
        Get
            Return m_dProp3AvgHours
        End Get
        Set(ByVal value As Double)
            m_dProp3AvgHours = value
        End Set
    End Property

    Public Property Prop4AvgHours() As Double
        Get
            Return m_dProp4AvgHours
        End Get
        Set(ByVal value As Double)
            m_dProp4AvgHours = value
        End Set
    End Property

    ''' <summary>
    ''' Propeller cycle totals as Double, one per slot.
    ''' </summary>
    Public Property Prop1Cycles() As Double
        Get
            Return m_dProp1Cycles
        End Get
        Set(ByVal value As Double)
            m_dProp1Cycles = value
        End Set
    End Property

    Public Property Prop2Cycles() As Double
        Get
            Return m_dProp2Cycles
        End Get
        Set(ByVal value As Double)
            m_dProp2Cycles = value
        End Set
    End Property

    Public Property Prop3Cycles() As Double
        Get
            Return m_dProp3Cycles
        End Get
        Set(ByVal value As Double)
            m_dProp3Cycles = value
        End Set
    End Property

    Public Property Prop4Cycles() As Double
        Get
            Return m_dProp4Cycles
        End Get
        Set(ByVal value As Double)
            m_dProp4Cycles = value
        End Set
    End Property

    ''' <summary>
    ''' Average propeller cycles per slot, set independently.
    ''' </summary>
    Public Property Prop1AvgCycles() As Double
        Get
            Return m_dProp1AvgCycles
        End Get
        Set(ByVal value As Double)
            m_dProp1AvgCycles = value
        End Set
    End Property

    Public Property Prop2AvgCycles() As Double
        Get
            Return m_dProp2AvgCycles
        End Get
        Set(ByVal value As Double)
            m_dProp2AvgCycles = value
        End Set
    End Property

    Public Property Prop3AvgCycles() As Double
        Get
            Return m_dProp3AvgCycles
        End Get
        Set(ByVal value As Double)
            m_dProp3AvgCycles = value
        End Set
    End Property

    Public Property Prop4AvgCycles() As Double
        Get
            Return m_dProp4AvgCycles
        End Get
        Set(ByVal value As Double)
            m_dProp4AvgCycles = value
        End Set
    End Property

    ''' <summary>
    ''' Location text for each engine slot, with no check against the other engine locations.
    ''' </summary>
    Public Property Eng1Location() As String
        Get
            Return m_sEng1Location
        End Get
        Set(ByVal value As String)
            m_sEng1Location = value
        End Set
    End Property

    Public Property Eng2Location() As String
        Get
            Return m_sEng2Location
        End Get
        Set(ByVal value As String)
            m_sEng2Location = value
        End Set
    End Property

    Public Property Eng3Location() As String
        Get
            Return m_sEng3Location
        End Get
        Set(ByVal value As String)
            m_sEng3Location = value
        End Set
    End Property

    Public Property Eng4Location() As String
        Get
            Return m_sEng4Location
        End Get
        Set(ByVal value As String)
            m_sEng4Location = value
        End Set
    End Property

    ''' <summary>
    ''' Propeller location text per slot, stored as given.
    ''' </summary>
    Public Property Prop1Location() As String
        Get
            Return m_sProp1Location
        End Get
        Set(ByVal value As String)
            m_sProp1Location = value
        End Set
    End Property

    Public Property Prop2Location() As String
        Get
            Return m_sProp2Location
        End Get
        Set(ByVal value As String)
            m_sProp2Location = value
        End Set
    End Property

    Public Property Prop3Location() As String
        Get
            Return m_sProp3Location
        End Get
        Set(ByVal value As String)
            m_sProp3Location = value
        End Set
    End Property

    Public Property Prop4Location() As String
        Get
            Return m_sProp4Location
        End Get
        Set(ByVal value As String)
            m_sProp4Location = value
        End Set
    End Property

    ''' <summary>
    ''' Single APU location string.
    ''' </summary>
    Public Property APULocation() As String
        Get
            Return m_sAPULocation
        End Get
        Set(ByVal value As String)
            m_sAPULocation = value
        End Set
    End Property

    ''' <summary>
    ''' Airframe make and model text, kept separate from the component pairs below.
    ''' </summary>
    Public Property AirframeMfg() As String
        Get
            Return m_sAirframeMfg
        End Get
        Set(ByVal value As String)
            m_sAirframeMfg = value
        End Set
    End Property

    Public Property AirframeModel() As String
        Get
            Return m_sAirframeModel
        End Get
        Set(ByVal value As String)
            m_sAirframeModel = value
        End Set
    End Property

    ''' <summary>
    ''' Engine make/model properties are paired by slot number; setting a model never fills in its
    ''' make.
    ''' </summary>
    Public Property Eng1Mfg() As String
        Get
            Return m_sEng1Mfg
        End Get
        Set(ByVal value As String)
            m_sEng1Mfg = value
        End Set
    End Property

    Public Property Eng1Model() As String
        Get
            Return m_sEng1Model
        End Get
        Set(ByVal value As String)
            m_sEng1Model = value
        End Set
    End Property

    Public Property Eng2Mfg() As String
        Get
            Return m_sEng2Mfg
        End Get
        Set(ByVal value As String)
            m_sEng2Mfg = value
        End Set
    End Property

    Public Property Eng2Model() As String
        Get
            Return m_sEng2Model
        End Get
        Set(ByVal value As String)
            m_sEng2Model = value
        End Set
    End Property

    Public Property Eng3Mfg() As String
        Get
            Return m_sEng3Mfg
        End Get
        Set(ByVal value As String)
            m_sEng3Mfg = value
        End Set
    End Property

    Public Property Eng3Model() As String
        Get
            Return m_sEng3Model
        End Get
        Set(ByVal value As String)
            m_sEng3Model = value
        End Set
    End Property

    Public Property Eng4Mfg() As String
        Get
            Return m_sEng4Mfg
        End Get
        Set(ByVal value As String)
            m_sEng4Mfg = value
        End Set
    End Property

    Public Property Eng4Model() As String
        Get
            Return m_sEng4Model
        End Get
        Set(ByVal value As String)
            m_sEng4Model = value
        End Set
    End Property

    ''' <summary>
    ''' APU make and model, one pair.
    ''' </summary>
    Public Property APUMfg() As String
        Get
            Return m_sAPUMfg
        End Get
        Set(ByVal value As String)
            m_sAPUMfg = value
        End Set
    End Property

    Public Property APUModel() As String
        Get
            Return m_sAPUModel
        End Get
        Set(ByVal value As String)
            m_sAPUModel = value
        End Set
    End Property

    ''' <summary>
    ''' Propeller manufacturer properties for slots 1 to 4 come before the model properties, not
    ''' interleaved with them.
    ''' </summary>
    Public Property Prop1Mfg() As String
        Get
            Return m_sProp1Mfg
        End Get
        Set(ByVal value As String)
            m_sProp1Mfg = value
        End Set
    End Property

    Public Property Prop2Mfg() As String
        Get
            Return m_sProp2Mfg
        End Get
        Set(ByVal value As String)
            m_sProp2Mfg = value
        End Set
    End Property

    Public Property Prop3Mfg() As String
        Get
            Return m_sProp3Mfg
        End Get
        Set(ByVal value As String)
            m_sProp3Mfg = value
        End Set
    End Property

    Public Property Prop4Mfg() As String
        Get
            Return m_sProp4Mfg
        End Get
        Set(ByVal value As String)
            m_sProp4Mfg = value
        End Set
    End Property

    ''' <summary>
    ''' Propeller model text per slot, paired with PropNMfg by number.
    ''' </summary>
    Public Property Prop1Model() As String
        Get
            Return m_sProp1Model
        End Get
        Set(ByVal value As String)
            m_sProp1Model = value
        End Set
    End Property

    Public Property Prop2Model() As String
        Get
            Return m_sProp2Model
        End Get
        Set(ByVal value As String)
            m_sProp2Model = value
        End Set
    End Property

    Public Property Prop3Model() As String
        Get
            Return m_sProp3Model
        End Get
        Set(ByVal value As String)
            m_sProp3Model = value
        End Set
    End Property

    Public Property Prop4Model() As String
        Get
            Return m_sProp4Model
        End Get
        Set(ByVal value As String)
            m_sProp4Model = value
        End Set
    End Property

    ''' <summary>
    ''' Propeller meter readings, independent of the propeller hour totals.
    ''' </summary>
    Public Property Prop1HourMeter() As Double
        Get
            Return m_dProp1HourMeter
        End Get
        Set(ByVal value As Double)
            m_dProp1HourMeter = value
        End Set
    End Property

    Public Property Prop2HourMeter() As Double
        Get
            Return m_dProp2HourMeter
        End Get
        Set(ByVal value As Double)
            m_dProp2HourMeter = value
        End Set
    End Property

    Public Property Prop3HourMeter() As Double
        Get
            Return m_dProp3HourMeter
        End Get
        Set(ByVal value As Double)
            m_dProp3HourMeter = value
        End Set
    End Property

    Public Property Prop4HourMeter() As Double
        Get
            Return m_dProp4HourMeter
        End Get
        Set(ByVal value As Double)
            m_dProp4HourMeter = value
        End Set
    End Property

    ''' <summary>
    ''' APU serial text; blank by default like the other strings.
    ''' </summary>
    Public Property APUSerialNum() As String
        Get
            Return m_sAPUSerialNum
        End Get
        Set(ByVal value As String)
            m_sAPUSerialNum = value
        End Set
    End Property

    ''' <summary>
    ''' APU hour total as Double, with a separately stored average and cycle count.
    ''' </summary>
    Public Property APUHours() As Double
        Get
            Return m_dAPUHours
        End Get
        Set(ByVal value As Double)
            m_dAPUHours = value
        End Set
    End Property

    Public Property APUAvgHours() As Double
        Get
            Return m_dAPUAvgHours
        End Get
        Set(ByVal value As Double)
            m_dAPUAvgHours = value
        End Set
    End Property

    Public Property APUCycles() As Double
        Get
            Return m_dAPUCycles
        End Get
        Set(ByVal value As Double)
            m_dAPUCycles = value
        End Set
    End Property

    Public Property APUAvgCycles() As Double
        Get
            Return m_dAPUAvgCycles
        End Get
        Set(ByVal value As Double)
            m_dAPUAvgCycles = value
        End Set
    End Property

    ''' <summary>
    ''' APU meter reading, not linked to APUHours.
    ''' </summary>
    Public Property APUHourMeter() As Double
        Get
            Return m_dAPUHourMeter
        End Get
        Set(ByVal value As Double)
            m_dAPUHourMeter = value
        End Set
    End Property

    ''' <summary>
    ''' Airframe notes, kept apart from CustNotes.
    ''' </summary>
    Public Property AirframeNotes() As String
        Get
            Return m_sAirframeNotes
        End Get
        Set(ByVal value As String)
            m_sAirframeNotes = value
        End Set
    End Property

    ''' <summary>
    ''' Engine notes per slot, each with its own field.
    ''' </summary>
    Public Property Eng1Notes() As String
        Get
            Return m_sEng1Notes
        End Get
        Set(ByVal value As String)
            m_sEng1Notes = value
        End Set
    End Property

    Public Property Eng2Notes() As String
        Get
            Return m_sEng2Notes
        End Get
        Set(ByVal value As String)
            m_sEng2Notes = value
        End Set
    End Property

    Public Property Eng3Notes() As String
        Get
            Return m_sEng3Notes
        End Get
        Set(ByVal value As String)
            m_sEng3Notes = value
        End Set
    End Property

    Public Property Eng4Notes() As String
        Get
            Return m_sEng4Notes
        End Get
        Set(ByVal value As String)
            m_sEng4Notes = value
        End Set
    End Property

    ''' <summary>
    ''' Propeller notes per slot.
    ''' </summary>
    Public Property Prop1Notes() As String
        Get
            Return m_sProp1Notes
        End Get
        Set(ByVal value As String)
            m_sProp1Notes = value
        End Set
    End Property

    Public Property Prop2Notes() As String
        Get
            Return m_sProp2Notes
        End Get
        Set(ByVal value As String)
            m_sProp2Notes = value
        End Set
    End Property

    Public Property Prop3Notes() As String
        Get
            Return m_sProp3Notes
        End Get
        Set(ByVal value As String)
            m_sProp3Notes = value
        End Set
    End Property

    Public Property Prop4Notes() As String
        Get
            Return m_sProp4Notes
        End Get
        Set(ByVal value As String)
            m_sProp4Notes = value
        End Set
    End Property

    ''' <summary>
    ''' APU notes, the last of the per-component note fields.
    ''' </summary>
    Public Property APUNotes() As String
        Get
            Return m_sAPUNotes
        End Get
        Set(ByVal value As String)
            m_sAPUNotes = value
        End Set
    End Property


End Class
