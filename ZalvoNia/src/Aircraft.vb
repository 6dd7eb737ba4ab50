' Holds one aircraft record in memory as plain fields: identity and customer contact details,
' weight figures, ten tab label and image pairs, tracking figures for the airframe, four numbered
' engine and propeller slots and one APU, free-text notes, and record-lock state. Each public
' property is a bare get/set over its private field, with no validation, conversion, events or
' side effects, so any order of calls works and reads return exactly what was last written.
' Nothing in the class ties fields to each other: counts, averages, dates and lock fields stay
' consistent only if the caller keeps them so. A new instance reads as blank, with empty strings,
' zeros, False and Date.MinValue, rather than Nothing for strings.
Partial Public Class Aircraft

    Private m_sSQLCmd As String = ""
    ''' <summary>
    ''' Starts at 0 and changes only through AircraftID, so an instance that has not had a key
    ''' assigned reports 0; nothing here checks that the value is unique or positive.
    ''' </summary>
    Private m_nAircraftID As Integer
    ''' <summary>
    ''' Defaults to False, so a freshly created instance reads as not fixed wing until IsFixedWing
    ''' is set explicitly.
    ''' </summary>
    Private m_bIsFixedWing As Boolean
    ''' <summary>
    ''' Every string field starts as "" rather than Nothing, so reading its property on a new
    ''' instance gives a value that can be concatenated or measured without a null check. A setter
    ''' that is passed Nothing stores Nothing and removes that guarantee for the field.
    ''' </summary>
    Private m_sTailNum As String = ""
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
    ''' Weight and balance figures are kept as text, not numbers, so no parsing happens here: "1850"
    ''' and "1,850 lb" are both stored verbatim, and any arithmetic has to convert the text first
    ''' and cope with values that do not parse.
    ''' </summary>
    Private m_sEmptyWeight As String = ""
    Private m_sEmptyWeightCG As String = ""
    Private m_sUsefulLoad As String = ""
    ''' <summary>
    ''' Both Date fields default to Date.MinValue and are never filled in by this class, so that
    ''' value is what LastUpdatedOn and LastFlightDate return until a caller assigns a real date.
    ''' </summary>
    Private m_dtLastUpdatedOn As Date
    Private m_dtLastFlightDate As Date

    ''' <summary>
    ''' Stored apart from the numbered slots below and not linked to them: setting EngineCount to 2
    ''' leaves the Eng3 and Eng4 fields holding whatever they held before, and setting it to 4 does
    ''' not fill any empty slot.
    ''' </summary>
    Private m_nEngineCount As Integer
    Private m_nPropCount As Integer

    ''' <summary>
    ''' Ten text and image pairs matched only by the number in their names. The image is held as a
    ''' string, so the class loads no picture and owns no resource that needs disposing.
    ''' </summary>
    Private m_sTab1Text As String = ""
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

    ''' <summary>
    ''' Hours, cycles and RIN are Double so that fractional values such as 1234.5 survive intact.
    ''' Landings is the only Integer total in the airframe group, so it cannot hold a fraction,
    ''' while its AvgLandings counterpart can.
    ''' </summary>
    Private m_sAirframeSerialNum As String = ""
    Private m_dAirframeHours As Double
    Private m_dAirframeCycles As Double
    Private m_dAirframeRIN As Double
    Private m_nAirframeLandings As Integer
    Private m_dAirframeAvgHours As Double
    Private m_dAirframeAvgCycles As Double
    Private m_dAirframeAvgRIN As Double
    Private m_dAirframeAvgLandings As Double
    ''' <summary>
    ''' Kept separately from m_dAirframeHours; writing one never updates the other, so a hour-meter
    ''' reading of 812.3 and a total of 1234.5 can sit side by side.
    ''' </summary>
    Private m_dAirframeHourMeter As Double

    ''' <summary>
    ''' Components are stored as fixed slots numbered 1 to 4 instead of arrays, so code that walks
    ''' them has to name each slot, and a fifth slot would need a new field and property pair for
    ''' every attribute here.
    ''' </summary>
    Private m_sEng1SerialNum As String = ""
    Private m_sEng2SerialNum As String = ""
    Private m_sEng3SerialNum As String = ""
    Private m_sEng4SerialNum As String = ""

    ''' <summary>
    ''' Free-text positions for each slot; no format is imposed, and two slots may hold the same
    ''' text.
    ''' </summary>
    Private m_sEng1Location As String = ""
    Private m_sEng2Location As String = ""
    Private m_sEng3Location As String = ""
    Private m_sEng4Location As String = ""

    Private m_sProp1Location As String = ""
    Private m_sProp2Location As String = ""
    Private m_sProp3Location As String = ""
    Private m_sProp4Location As String = ""

    ''' <summary>
    ''' Only one APU slot exists, so its fields carry no number, unlike the engine and propeller
    ''' groups.
    ''' </summary>
    Private m_sAPULocation As String = ""

    ''' <summary>
    ''' Per-slot totals as given by the caller; a slot beyond EngineCount still keeps and returns
    ''' its last value.
    ''' </summary>
    Private m_dEng1Hours As Double
    Private m_dEng2Hours As Double
    Private m_dEng3Hours As Double
    Private m_dEng4Hours As Double
    
    ''' <summary>
    ''' These values are stored, not computed: nothing here derives them from the matching Hours
    ''' fields, so updating Eng1Hours leaves Eng1AvgHours unchanged.
    ''' </summary>
    Private m_dEng1AvgHours As Double
    Private m_dEng2AvgHours As Double
    Private m_dEng3AvgHours As Double
    Private m_dEng4AvgHours As Double

    ''' <summary>
    ''' Cycles use Double like hours, so a total such as 350.0 and a fractional figure are both
    ''' accepted.
    ''' </summary>
    Private m_dEng1Cycles As Double
    Private m_dEng2Cycles As Double
    Private m_dEng3Cycles As Double
    Private m_dEng4Cycles As Double

    Private m_dEng1AvgCycles As Double
    Private m_dEng2AvgCycles As Double
    Private m_dEng3AvgCycles As Double
    Private m_dEng4AvgCycles As Double

    ''' <summary>
    ''' Propeller slots repeat the engine layout attribute by attribute, with the same 1 to 4
    ''' numbering and no link to PropCount.
    ''' </summary>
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

    ''' <summary>
    ''' The APU group mirrors one engine slot's set of numbers and also has its own location, make,
    ''' model, hour meter and notes fields further down.
    ''' </summary>
    Private m_sAPUSerialNum As String = ""
    Private m_dAPUHours As Double
    Private m_dAPUAvgHours As Double
    Private m_dAPUCycles As Double
    Private m_dAPUAvgCycles As Double

    ''' <summary>
    ''' Make and model are independent strings; setting a model does not check or change the
    ''' matching make.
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
    ''' Hour meters are separate from the Hours totals of each slot and are not kept in step with
    ''' them.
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
    ''' One notes field per component, ten in all counting the airframe, the four engines, the four
    ''' propellers and the APU; CustNotes above is separate.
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

    ''' <summary>
    ''' The three lock fields are independent: setting RecLocked to True fills neither LockedBy nor
    ''' LockedAt, and setting it back to False does not clear them.
    ''' </summary>
    Private m_bRecLocked As Boolean = False
    Private m_sLockedBy As String = ""
    ''' <summary>
    ''' Kept as a Long defaulting to 0; the class does not interpret the number, it only stores what
    ''' LockedAt is given.
    ''' </summary>
    Private m_lLockedAt As Long = 0

    ''' <summary>
    ''' Accepts any Long, including 0 and negative values, without checking it against RecLocked or
    ''' LockedBy.
    ''' </summary>
    Public Property LockedAt() As Long
        Get
            Return m_lLockedAt
        End Get
        Set(ByVal vNewVal As Long)
            m_lLockedAt = vNewVal
        End Set
    End Property

    ''' <summary>
    ''' A plain field with no synchronization of its own; the flag only records whatever state the
    ''' caller last wrote.
    ''' </summary>
    Public Property RecLocked() As Boolean
        Get
            Return m_bRecLocked
        End Get
        Set(ByVal vNewVal As Boolean)
            m_bRecLocked = vNewVal
        End Set
    End Property

    ''' <summary>
    ''' Any string is stored as given, including "" while RecLocked is True.
    ''' </summary>
    Public Property LockedBy() As String
        Get
            Return m_sLockedBy
        End Get
        Set(ByVal vNewVal As String)
            m_sLockedBy = vNewVal
        End Set
    End Property

    ''' <summary>
    ''' Stored without trimming or case folding, so " N123" and "n123" are kept as values different
    ''' from "N123", and any comparison against them has to normalise first.
    ''' </summary>
    Public Property TailNum() As String
        Get
            Return m_sTailNum
        End Get
        Set(ByVal vNewVal As String)
            m_sTailNum = vNewVal
        End Set
    End Property

    ''' <summary>
    ''' No uniqueness or range check here; two instances can carry the same value and both report
    ''' it.
    ''' </summary>
    Public Property AircraftID() As Integer
        Get
            Return m_nAircraftID
        End Get
        Set(ByVal vNewVal As Integer)
            m_nAircraftID = vNewVal
        End Set
    End Property

    ''' <summary>
    ''' Has no effect on PropCount or the propeller fields; a record can be marked not fixed wing
    ''' and still hold propeller data.
    ''' </summary>
    Public Property IsFixedWing() As Boolean
        Get
            Return m_bIsFixedWing
        End Get
        Set(ByVal vNewVal As Boolean)
            m_bIsFixedWing = vNewVal
        End Set
    End Property

    ''' <summary>
    ''' Returns exactly the stored text, so reading back gives "1,850 lb" if that is what was
    ''' written, not a number.
    ''' </summary>
    Public Property EmptyWeight() As String
        Get
            Return m_sEmptyWeight
        End Get
        Set(ByVal vNewVal As String)
            m_sEmptyWeight = vNewVal
        End Set
    End Property

    ''' <summary>
    ''' Same text-only handling as EmptyWeight: no unit is attached, and "" stands for not entered.
    ''' </summary>
    Public Property EmptyWeightCG() As String
        Get
            Return m_sEmptyWeightCG
        End Get
        Set(ByVal vNewVal As String)
            m_sEmptyWeightCG = vNewVal
        End Set
    End Property

    ''' <summary>
    ''' Not calculated from EmptyWeight; each weight property is written and read on its own.
    ''' </summary>
    Public Property UsefulLoad() As String
        Get
            Return m_sUsefulLoad
        End Get
        Set(ByVal vNewVal As String)
            m_sUsefulLoad = vNewVal
        End Set
    End Property


    ''' <summary>
    ''' Customer contact details are held directly on the aircraft instance, so two aircraft for the
    ''' same customer each hold their own set of these values.
    ''' </summary>
    Public Property CustName() As String
        Get
            Return m_sCustName
        End Get
        Set(ByVal vNewVal As String)
            m_sCustName = vNewVal
        End Set
    End Property
    Public Property CustCompany() As String
        Get
            Return m_sCustCompany
        End Get
        Set(ByVal vNewVal As String)
            m_sCustCompany = vNewVal
        End Set
    End Property
    ''' <summary>
    ''' Two free address lines; Addr2 may stay "" while Addr1 is filled, and nothing reorders them.
    ''' </summary>
    Public Property Addr1() As String
        Get
            Return m_sAddr1
        End Get
        Set(ByVal vNewVal As String)
            m_sAddr1 = vNewVal
        End Set
    End Property
    Public Property Addr2() As String
        Get
            Return m_sAddr2
        End Get
        Set(ByVal vNewVal As String)
            m_sAddr2 = vNewVal
        End Set
    End Property
    Public Property City() As String
        Get
            Return m_sCity
        End Get
        Set(ByVal vNewVal As String)
            m_sCity = vNewVal
        End Set
    End Property
    ''' <summary>
    ''' Region stored as free text; no list of allowed values is checked.
    ''' </summary>
    Public Property State() As String
        Get
            Return m_sState
        End Get
        Set(ByVal vNewVal As String)
            m_sState = vNewVal
        End Set
    End Property
    ''' <summary>
    ''' Held as text so leading zeros survive: "02134" keeps five characters, where an Integer would
    ''' turn it into 2134.
    ''' </summary>
    Public Property ZIP() As String
        Get
            Return m_sZIP
        End Get
        Set(ByVal vNewVal As String)
            m_sZIP = vNewVal
        End Set
    End Property
    Public Property Country() As String
        Get
            Return m_sCountry
        End Get
        Set(ByVal vNewVal As String)
            m_sCountry = vNewVal
        End Set
    End Property
    ''' <summary>
    ''' Phone and fax are stored as typed, with no digit filtering, so "(555) 010-0000" and
    ''' "5550100000" are different values.
    ''' </summary>
    Public Property Phone() As String
        Get
            Return m_sPhone
        End Get
        Set(ByVal vNewVal As String)
            m_sPhone = vNewVal
        End Set
    End Property
    Public Property Fax() As String
        Get
            Return m_sFax
        End Get
        Set(ByVal vNewVal As String)
            m_sFax = vNewVal
        End Set
    End Property
    ''' <summary>
    ''' No address format is checked; any string, including "", is accepted.
    ''' </summary>
    Public Property Email() As String
        Get
            Return m_sEmail
        End Get
        Set(ByVal vNewVal As String)
            m_sEmail = vNewVal
        End Set
    End Property
    Public Property CustNotes() As String
        Get
            Return m_sCustNotes
        End Get
        Set(ByVal vNewVal As String)
            m_sCustNotes = vNewVal
        End Set
    End Property
    ''' <summary>
    ''' Settable at any time like every other property; the class does not fix it at construction.
    ''' </summary>
    Public Property CreatedBy() As String
        Get
            Return m_sCreatedBy
        End Get
        Set(ByVal vNewVal As String)
            m_sCreatedBy = vNewVal
        End Set
    End Property

    ''' <summary>
    ''' Not stamped automatically when another property changes; the caller has to assign it when
    ''' saving.
    ''' </summary>
    Public Property LastUpdatedOn() As Date
        Get
            Return m_dtLastUpdatedOn
        End Get
        Set(ByVal vNewVal As Date)
            m_dtLastUpdatedOn = vNewVal
        End Set
    End Property

    ''' <summary>
    ''' Independent of LastUpdatedOn; neither date is compared with the other or with the current
    ''' date.
    ''' </summary>
    Public Property LastFlightDate() As Date
        Get
            Return m_dtLastFlightDate
        End Get
        Set(ByVal vNewVal As Date)
            m_dtLastFlightDate = vNewVal
        End Set

    End Property

    ''' <summary>
    ''' Accepts any Integer, including 0, negative values or numbers above 4, even though only four
    ''' engine slots exist.
    ''' </summary>
    Public Property EngineCount() As Integer
        Get
            Return m_nEngineCount
        End Get
        Set(ByVal vNewVal As Integer)
            m_nEngineCount = vNewVal
        End Set
    End Property

    ''' <summary>
    ''' Same unchecked Integer as EngineCount; nothing confirms that the matching Prop slots are
    ''' filled.
    ''' </summary>
    Public Property PropCount() As Integer
        Get
            Return m_nPropCount
        End Get
        Set(ByVal vNewVal As Integer)
            m_nPropCount = vNewVal
        End Set
    End Property


    ''' <summary>
    ''' Tab texts and images are paired only by number: Tab1Text belongs with Tab1Image, and setting
    ''' one leaves the other untouched.
    ''' </summary>
    Public Property Tab1Text() As String
        Get
            Return m_sTab1Text
        End Get
        Set(ByVal vNewVal As String)
            m_sTab1Text = vNewVal

        End Set
    End Property

    Public Property Tab2Text() As String
        Get
            Return m_sTab2Text
        End Get
        Set(ByVal vNewVal As String)
            m_sTab2Text = vNewVal

        End Set
    End Property

    Public Property Tab3Text() As String
        Get
            Return m_sTab3Text
        End Get
        Set(ByVal vNewVal As String)
            m_sTab3Text = vNewVal

        End Set
    End Property

    Public Property Tab4Text() As String
        Get
            Return m_sTab4Text
        End Get
        Set(ByVal vNewVal As String)
            m_sTab4Text = vNewVal

        End Set
    End Property

    Public Property Tab5Text() As String
        Get
            Return m_sTab5Text
        End Get
        Set(ByVal vNewVal As String)
            m_sTab5Text = vNewVal

        End Set
    End Property

    Public Property Tab6Text() As String
        Get
            Return m_sTab6Text
        End Get
        Set(ByVal vNewVal As String)
            m_sTab6Text = vNewVal

        End Set
    End Property

    Public Property Tab7Text() As String
        Get
            Return m_sTab7Text
        End Get
        Set(ByVal vNewVal As String)
            m_sTab7Text = vNewVal

        End Set
    End Property

    Public Property Tab8Text() As String
        Get
            Return m_sTab8Text
        End Get
        Set(ByVal vNewVal As String)
            m_sTab8Text = vNewVal

        End Set
    End Property

    Public Property Tab9Text() As String
        Get
            Return m_sTab9Text
        End Get
        Set(ByVal vNewVal As String)
            m_sTab9Text = vNewVal

        End Set
    End Property

    Public Property Tab10Text() As String
        Get
            Return m_sTab10Text
        End Get
        Set(ByVal vNewVal As String)
            m_sTab10Text = vNewVal

        End Set
    End Property

    ''' <summary>
    ''' The image is a string held as given; it is not checked against any file or resource when
    ''' set.
    ''' </summary>
    Public Property Tab1Image() As String
        Get
            Return m_sTab1Image
        End Get
        Set(ByVal vNewVal As String)
            m_sTab1Image = vNewVal

        End Set
    End Property

    Public Property Tab2Image() As String
        Get
            Return m_sTab2Image
        End Get
        Set(ByVal vNewVal As String)
            m_sTab2Image = vNewVal

        End Set
    End Property

    Public Property Tab3Image() As String
        Get
            Return m_sTab3Image
        End Get
        Set(ByVal vNewVal As String)
            m_sTab3Image = vNewVal

        End Set
    End Property

    Public Property Tab4Image() As String
        Get
            Return m_sTab4Image
        End Get
        Set(ByVal vNewVal As String)
            m_sTab4Image = vNewVal

        End Set
    End Property

    Public Property Tab5Image() As String
        Get
            Return m_sTab5Image
        End Get
        Set(ByVal vNewVal As String)
            m_sTab5Image = vNewVal

        End Set
    End Property

    Public Property Tab6Image() As String
        Get
            Return m_sTab6Image
        End Get
        Set(ByVal vNewVal As String)
            m_sTab6Image = vNewVal

        End Set
    End Property

    Public Property Tab7Image() As String
        Get
            Return m_sTab7Image
        End Get
        Set(ByVal vNewVal As String)
            m_sTab7Image = vNewVal

        End Set
    End Property

    Public Property Tab8Image() As String
        Get
            Return m_sTab8Image
        End Get
        Set(ByVal vNewVal As String)
            m_sTab8Image = vNewVal

        End Set
    End Property

    Public Property Tab9Image() As String
        Get
            Return m_sTab9Image
        End Get
        Set(ByVal vNewVal As String)
            m_sTab9Image = vNewVal

        End Set
    End Property

    Public Property Tab10Image() As String
        Get
            Return m_sTab10Image
        End Get
        Set(ByVal vNewVal As String)
            m_sTab10Image = vNewVal

        End Set
    End Property

    'Tracking properties: Airframe 
    Public Property AirframeSerialNum() As String
        Get
            ' Airframe serial stored without trimming or case changes, as with TailNum.
            Return m_sAirframeSerialNum
        End Get
        Set(ByVal vNewVal As String)
            m_sAirframeSerialNum = vNewVal

        End Set
    End Property

    Public Property AirframeHours() As Double
        Get
            ' Total hours as a Double; negative values are stored as readily as positive ones.
            Return m_dAirframeHours
        End Get
        Set(ByVal vNewVal As Double)
            m_dAirframeHours = vNewVal

        End Set
    End Property

    Public Property AirframeAvgHours() As Double
        Get
            ' A stored figure only; it is not worked out from AirframeHours or any date.
            Return m_dAirframeAvgHours
        End Get
        Set(ByVal vNewVal As Double)
            m_dAirframeAvgHours = vNewVal

        End Set
    End Property

    Public Property AirframeCycles() As Double
        Get
            ' Cycles kept as Double, matching the engine and propeller cycle fields.
            Return m_dAirframeCycles
        End Get
        Set(ByVal vNewVal As Double)
            m_dAirframeCycles = vNewVal

        End Set
    End Property

    Public Property AirframeAvgCycles() As Double
        Get
            Return m_dAirframeAvgCycles
        End Get
        Set(ByVal vNewVal As Double)
            m_dAirframeAvgCycles = vNewVal

        End Set
    End Property

    Public Property AirframeRIN() As Double
        Get
            ' Stored and returned unchanged, following the same pattern as hours and cycles.
            Return m_dAirframeRIN
        End Get
        Set(ByVal vNewVal As Double)
            m_dAirframeRIN = vNewVal

        End Set
    End Property

    Public Property AirframeAvgRIN() As Double
        Get
            Return m_dAirframeAvgRIN
        End Get
        Set(ByVal vNewVal As Double)
            m_dAirframeAvgRIN = vNewVal

        End Set
    End Property

    Public Property AirframeLandings() As Integer
        Get
            ' Integer, unlike the Double AvgLandings below, so the total tops out at
            ' Integer.MaxValue (2,147,483,647) and cannot hold 2.5.
            Return m_nAirframeLandings
        End Get
        Set(ByVal vNewVal As Integer)
            m_nAirframeLandings = vNewVal

        End Set
    End Property

    Public Property AirframeAvgLandings() As Double
        Get
            ' Can carry a fraction such as 2.5 even though the matching total is a whole number.
            Return m_dAirframeAvgLandings
        End Get
        Set(ByVal vNewVal As Double)
            m_dAirframeAvgLandings = vNewVal

        End Set
    End Property

    Public Property AirframeHourMeter() As Double
        Get
            ' Independent of AirframeHours; a new meter reading does not add to or replace the
            ' total.
            Return m_dAirframeHourMeter
        End Get
        Set(ByVal vNewVal As Double)
            m_dAirframeHourMeter = vNewVal

        End Set
    End Property

    'Tracking Properties: Engs
    Public Property Eng1SerialNum() As String
        Get
            ' Engine slot 1; slots 2 to 4 follow the same pattern with their own fields, and no
            ' code here moves values between slots.
            Return m_sEng1SerialNum
        End Get
        Set(ByVal vNewVal As String)
            m_sEng1SerialNum = vNewVal

        End Set
    End Property

    Public Property Eng2SerialNum() As String
        Get
            Return m_sEng2SerialNum
        End Get
        Set(ByVal vNewVal As String)
            m_sEng2SerialNum = vNewVal

        End Set
    End Property

    Public Property Eng3SerialNum() As String
        Get
            Return m_sEng3SerialNum
        End Get
        Set(ByVal vNewVal As String)
            m_sEng3SerialNum = vNewVal

        End Set
    End Property

    Public Property Eng4SerialNum() As String
        Get
            Return m_sEng4SerialNum
        End Get
        Set(ByVal vNewVal As String)
            m_sEng4SerialNum = vNewVal

        End Set
    End Property

    Public Property Eng1Hours() As Double
        Get
            ' Each engine's hours are independent of AirframeHours and of the other engines'
            ' hours.
            Return m_dEng1Hours
        End Get
        Set(ByVal vNewVal As Double)
            m_dEng1Hours = vNewVal

        End Set
    End Property

    Public Property Eng2Hours() As Double
        Get
            Return m_dEng2Hours
        End Get
        Set(ByVal vNewVal As Double)
            m_dEng2Hours = vNewVal

        End Set
    End Property

    Public Property Eng3Hours() As Double
        Get
            Return m_dEng3Hours
        End Get
        Set(ByVal vNewVal As Double)
            m_dEng3Hours = vNewVal

        End Set
    End Property

    Public Property Eng4Hours() As Double
        Get
            Return m_dEng4Hours
        End Get
        Set(ByVal vNewVal As Double)
            m_dEng4Hours = vNewVal

        End Set
    End Property

    Public Property Eng1AvgHours() As Double
        Get
            ' Set by the caller; nothing recalculates it when Eng1Hours or Eng1Cycles changes.
            Return m_dEng1AvgHours
        End Get
        Set(ByVal vNewVal As Double)
            m_dEng1AvgHours = vNewVal

        End Set
    End Property

    Public Property Eng2AvgHours() As Double
        Get
            Return m_dEng2AvgHours
        End Get
        Set(ByVal vNewVal As Double)
            m_dEng2AvgHours = vNewVal

        End Set
    End Property

    Public Property Eng3AvgHours() As Double
        Get
            Return m_dEng3AvgHours
        End Get
        Set(ByVal vNewVal As Double)
            m_dEng3AvgHours = vNewVal

        End Set
    End Property

    Public Property Eng4AvgHours() As Double
        Get
            Return m_dEng4AvgHours
        End Get
        Set(ByVal vNewVal As Double)
            m_dEng4AvgHours = vNewVal

        End Set
    End Property

    Public Property Eng1Cycles() As Double
        Get
            ' Double like the airframe cycles, so a whole count such as 350 is held as 350.0.
            Return m_dEng1Cycles
        End Get
        Set(ByVal vNewVal As Double)
            m_dEng1Cycles = vNewVal

        End Set
    End Property

    Public Property Eng2Cycles() As Double
        Get
            Return m_dEng2Cycles
        End Get
        Set(ByVal vNewVal As Double)
            m_dEng2Cycles = vNewVal

        End Set
    End Property

    Public Property Eng3Cycles() As Double
        Get
            Return m_dEng3Cycles
        End Get
        Set(ByVal vNewVal As Double)
            m_dEng3Cycles = vNewVal

        End Set
    End Property

    Public Property Eng4Cycles() As Double
        Get
            Return m_dEng4Cycles
        End Get
        Set(ByVal vNewVal As Double)
            m_dEng4Cycles = vNewVal

        End Set
    End Property

    Public Property Eng1AvgCycles() As Double
        Get
            ' Stored figure only, with no link to Eng1Cycles.
            Return m_dEng1AvgCycles
        End Get
        Set(ByVal vNewVal As Double)
            m_dEng1AvgCycles = vNewVal

        End Set
    End Property

    Public Property Eng2AvgCycles() As Double
        Get
            Return m_dEng2AvgCycles
        End Get
        Set(ByVal vNewVal As Double)
            m_dEng2AvgCycles = vNewVal

        End Set
    End Property

    Public Property Eng3AvgCycles() As Double
        Get
            Return m_dEng3AvgCycles
        End Get
        Set(ByVal vNewVal As Double)
            m_dEng3AvgCycles = vNewVal

        End Set
    End Property

    Public Property Eng4AvgCycles() As Double
        Get
            Return m_dEng4AvgCycles
        End Get
        Set(ByVal vNewVal As Double)
            m_dEng4AvgCycles = vNewVal

        End Set
    End Property

    Public Property Eng1HourMeter() As Double
        Get
            ' Kept apart from Eng1Hours, so both a meter reading and a running total can be
            ' recorded for the same engine.
            Return m_dEng1HourMeter
        End Get
        Set(ByVal vNewVal As Double)
            m_dEng1HourMeter = vNewVal

        End Set
    End Property

    Public Property Eng2HourMeter() As Double
        Get
            Return m_dEng2HourMeter
        End Get
        Set(ByVal vNewVal As Double)
            m_dEng2HourMeter = vNewVal

        End Set
    End Property

    Public Property Eng3HourMeter() As Double
        Get
            Return m_dEng3HourMeter
        End Get
        Set(ByVal vNewVal As Double)
            m_dEng3HourMeter = vNewVal

        End Set
    End Property

    Public Property Eng4HourMeter() As Double
        Get
            Return m_dEng4HourMeter
        End Get
        Set(ByVal vNewVal As Double)
            m_dEng4HourMeter = vNewVal

        End Set
    End Property

    'Tracking Properties: Props
    Public Property Prop1SerialNum() As String
        Get
            ' Propeller slot 1; its properties mirror the engine slot layout but read from
            ' separate fields.
            Return m_sProp1SerialNum
        End Get
        Set(ByVal vNewVal As String)
            m_sProp1SerialNum = vNewVal

        End Set
    End Property
    Public Property Prop2SerialNum() As String
        Get
            Return m_sProp2SerialNum
        End Get
        Set(ByVal vNewVal As String)
            m_sProp2SerialNum = vNewVal

        End Set
    End Property
    Public Property Prop3SerialNum() As String
        Get
            Return m_sProp3SerialNum
        End Get
        Set(ByVal vNewVal As String)
            m_sProp3SerialNum = vNewVal

        End Set
    End Property
    Public Property Prop4SerialNum() As String
        Get
            Return m_sProp4SerialNum
        End Get
        Set(ByVal vNewVal As String)
            m_sProp4SerialNum = vNewVal

        End Set
    End Property

    Public Property Prop1Hours() As Double
        Get
            ' Independent of the engine and airframe hours; no total is shared between components.
            Return m_dProp1Hours
        End Get
        Set(ByVal vNewVal As Double)
            m_dProp1Hours = vNewVal

        End Set
    End Property
    Public Property Prop2Hours() As Double
        Get
            Return m_dProp2Hours
        End Get
        Set(ByVal vNewVal As Double)
            m_dProp2Hours = vNewVal

        End Set
    End Property
    Public Property Prop3Hours() As Double
        Get
            Return m_dProp3Hours
        End Get
        Set(ByVal vNewVal As Double)
            m_dProp3Hours = vNewVal

        End Set
    End Property
    Public Property Prop4Hours() As Double
        Get
            Return m_dProp4Hours
        End Get
        Set(ByVal vNewVal As Double)
            m_dProp4Hours = vNewVal

        End Set
    End Property

    Public Property Prop1AvgHours() As Double
        Get
            ' Stored only; not derived from Prop1Hours.
            Return m_dProp1AvgHours
        End Get
        Set(ByVal vNewVal As Double)
            m_dProp1AvgHours = vNewVal

        End Set
    End Property

    Public Property Prop2AvgHours() As Double
        Get
            Return m_dProp2AvgHours
        End Get
        Set(ByVal vNewVal As Double)
            m_dProp2AvgHours = vNewVal

        End Set
    End Property

    Public Property Prop3AvgHours() As Double
        Get
            Return m_dProp3AvgHours
        End Get
        Set(ByVal vNewVal As Double)
            m_dProp3AvgHours = vNewVal

        End Set
    End Property

    Public Property Prop4AvgHours() As Double
        Get
            Return m_dProp4AvgHours
        End Get
        Set(ByVal vNewVal As Double)
            m_dProp4AvgHours = vNewVal

        End Set
    End Property


    Public Property Prop1Cycles() As Double
        Get
            ' Cycles as Double, matching the other components.
            Return m_dProp1Cycles
        End Get
        Set(ByVal vNewVal As Double)
            m_dProp1Cycles = vNewVal

        End Set
    End Property

    Public Property Prop2Cycles() As Double
        Get
            Return m_dProp2Cycles
        End Get
        Set(ByVal vNewVal As Double)
            m_dProp2Cycles = vNewVal

        End Set
    End Property

    Public Property Prop3Cycles() As Double
        Get
            Return m_dProp3Cycles
        End Get
        Set(ByVal vNewVal As Double)
            m_dProp3Cycles = vNewVal

        End Set
    End Property

    Public Property Prop4Cycles() As Double
        Get
            Return m_dProp4Cycles
        End Get
        Set(ByVal vNewVal As Double)
            m_dProp4Cycles = vNewVal

        End Set
    End Property

    Public Property Prop1AvgCycles() As Double
        Get
            ' Written and read as given, with no tie to Prop1Cycles.
            Return m_dProp1AvgCycles
        End Get
        Set(ByVal vNewVal As Double)
            m_dProp1AvgCycles = vNewVal

        End Set
    End Property

    Public Property Prop2AvgCycles() As Double
        Get
            Return m_dProp2AvgCycles
        End Get
        Set(ByVal vNewVal As Double)
            m_dProp2AvgCycles = vNewVal

        End Set
    End Property

    Public Property Prop3AvgCycles() As Double
        Get
            Return m_dProp3AvgCycles
        End Get
        Set(ByVal vNewVal As Double)
            m_dProp3AvgCycles = vNewVal

        End Set
    End Property

    Public Property Prop4AvgCycles() As Double
        Get
            Return m_dProp4AvgCycles
        End Get
        Set(ByVal vNewVal As Double)
            m_dProp4AvgCycles = vNewVal

        End Set
    End Property

    Public Property Eng1Location() As String
        Get
            ' Free-text location; two engines may hold the same text, and nothing checks it
            ' against EngineCount.
            Return m_sEng1Location
        End Get
        Set(ByVal vNewVal As String)
            m_sEng1Location = vNewVal

        End Set
    End Property

    Public Property Eng2Location() As String
        Get
            Return m_sEng2Location
        End Get
        Set(ByVal vNewVal As String)
            m_sEng2Location = vNewVal

        End Set
    End Property

    Public Property Eng3Location() As String
        Get
            Return m_sEng3Location
        End Get
        Set(ByVal vNewVal As String)
            m_sEng3Location = vNewVal

        End Set
    End Property

    Public Property Eng4Location() As String
        Get
            Return m_sEng4Location
        End Get
        Set(ByVal vNewVal As String)
            m_sEng4Location = vNewVal

        End Set
    End Property

    Public Property Prop1Location() As String
        Get
            ' As with the engine locations, an empty string here simply means nothing was entered.
            Return m_sProp1Location
        End Get
        Set(ByVal vNewVal As String)
            m_sProp1Location = vNewVal

        End Set
    End Property

    Public Property Prop2Location() As String
        Get
            Return m_sProp2Location
        End Get
        Set(ByVal vNewVal As String)
            m_sProp2Location = vNewVal

        End Set
    End Property

    Public Property Prop3Location() As String
        Get
            Return m_sProp3Location
        End Get
        Set(ByVal vNewVal As String)
            m_sProp3Location = vNewVal

        End Set
    End Property

    Public Property Prop4Location() As String
        Get
            Return m_sProp4Location
        End Get
        Set(ByVal vNewVal As String)
            m_sProp4Location = vNewVal

        End Set
    End Property

    Public Property APULocation() As String
        Get
            ' Single APU location, with no slot number.
            Return m_sAPULocation
        End Get
        Set(ByVal vNewVal As String)
            m_sAPULocation = vNewVal

        End Set
    End Property


    Public Property AirframeMfg() As String
        Get
            ' Airframe make and model are separate strings; neither is checked against a list.
            Return m_sAirframeMfg
        End Get
        Set(ByVal vNewVal As String)
            m_sAirframeMfg = vNewVal

        End Set
    End Property

    Public Property AirframeModel() As String
        Get
            Return m_sAirframeModel
        End Get
        Set(ByVal vNewVal As String)
            m_sAirframeModel = vNewVal

        End Set
    End Property

    Public Property Eng1Mfg() As String
        Get
            ' Engine make and model are kept per slot, so engines in different slots can differ.
            Return m_sEng1Mfg
        End Get
        Set(ByVal vNewVal As String)
            m_sEng1Mfg = vNewVal

        End Set
    End Property

    Public Property Eng1Model() As String
        Get
            Return m_sEng1Model
        End Get
        Set(ByVal vNewVal As String)
            m_sEng1Model = vNewVal

        End Set
    End Property

    Public Property Eng2Mfg() As String
        Get
            Return m_sEng2Mfg
        End Get
        Set(ByVal vNewVal As String)
            m_sEng2Mfg = vNewVal

        End Set
    End Property

    Public Property Eng2Model() As String
        Get
            Return m_sEng2Model
        End Get
        Set(ByVal vNewVal As String)
            m_sEng2Model = vNewVal

        End Set
    End Property

    Public Property Eng3Mfg() As String
        Get
            Return m_sEng3Mfg
        End Get
        Set(ByVal vNewVal As String)
            m_sEng3Mfg = vNewVal

        End Set
    End Property

    Public Property Eng3Model() As String
        Get
            Return m_sEng3Model
        End Get
        Set(ByVal vNewVal As String)
            m_sEng3Model = vNewVal

        End Set
    End Property

    Public Property Eng4Mfg() As String
        Get
            Return m_sEng4Mfg
        End Get
        Set(ByVal vNewVal As String)
            m_sEng4Mfg = vNewVal

        End Set
    End Property

    Public Property Eng4Model() As String
        Get
            Return m_sEng4Model
        End Get
        Set(ByVal vNewVal As String)
            m_sEng4Model = vNewVal

        End Set
    End Property

    Public Property APUMfg() As String
        Get
            ' The APU's make and model sit between the engine and propeller groups, but that
            ' placement does not affect how they are stored or read.
            Return m_sAPUMfg
        End Get
        Set(ByVal vNewVal As String)
            m_sAPUMfg = vNewVal

        End Set
    End Property

    Public Property APUModel() As String
        Get
            Return m_sAPUModel
        End Get
        Set(ByVal vNewVal As String)
            m_sAPUModel = vNewVal

        End Set
    End Property

    Public Property Prop1Mfg() As String
        Get
            ' Propeller make per slot; like the other slots, it stays set even when PropCount is
            ' lower.
            Return m_sProp1Mfg
        End Get
        Set(ByVal vNewVal As String)
            m_sProp1Mfg = vNewVal

        End Set
    End Property

    Public Property Prop2Mfg() As String
        Get
            Return m_sProp2Mfg
        End Get
        Set(ByVal vNewVal As String)
            m_sProp2Mfg = vNewVal

        End Set
    End Property

    Public Property Prop3Mfg() As String
        Get
            Return m_sProp3Mfg
        End Get
        Set(ByVal vNewVal As String)
            m_sProp3Mfg = vNewVal

        End Set
    End Property

    Public Property Prop4Mfg() As String
        Get
            Return m_sProp4Mfg
        End Get
        Set(ByVal vNewVal As String)
            m_sProp4Mfg = vNewVal

        End Set
    End Property

    Public Property Prop1Model() As String
        Get
            ' Propeller model per slot, independent of Prop1Mfg.
            Return m_sProp1Model
        End Get
        Set(ByVal vNewVal As String)
            m_sProp1Model = vNewVal

        End Set
    End Property

    Public Property Prop2Model() As String
        Get
            Return m_sProp2Model
        End Get
        Set(ByVal vNewVal As String)
            m_sProp2Model = vNewVal

        End Set
    End Property

    Public Property Prop3Model() As String
        Get
            Return m_sProp3Model
        End Get
        Set(ByVal vNewVal As String)
            m_sProp3Model = vNewVal

        End Set
    End Property

    Public Property Prop4Model() As String
        Get
            Return m_sProp4Model
        End Get
        Set(ByVal vNewVal As String)
            m_sProp4Model = vNewVal

        End Set
    End Property

    Public Property Prop1HourMeter() As Double
        Get
            ' Propeller hour meter kept apart from Prop1Hours, with no update between them.
            Return m_dProp1HourMeter
        End Get
        Set(ByVal vNewVal As Double)
            m_dProp1HourMeter = vNewVal

        End Set
    End Property

    Public Property Prop2HourMeter() As Double
        Get
            Return m_dProp2HourMeter
        End Get
        Set(ByVal vNewVal As Double)
            m_dProp2HourMeter = vNewVal

        End Set
    End Property

    Public Property Prop3HourMeter() As Double
        Get
            Return m_dProp3HourMeter
        End Get
        Set(ByVal vNewVal As Double)
            m_dProp3HourMeter = vNewVal

        End Set
    End Property

    Public Property Prop4HourMeter() As Double
        Get
            Return m_dProp4HourMeter
        End Get
        Set(ByVal vNewVal As Double)
            m_dProp4HourMeter = vNewVal

        End Set
    End Property


    'Tracking Properties: APU
    Public Property APUSerialNum() As String
        Get
            ' APU serial stored as typed, with the same text-only handling as the other serial
            ' numbers.
            Return m_sAPUSerialNum
        End Get
        Set(ByVal vNewVal As String)
            m_sAPUSerialNum = vNewVal

        End Set
    End Property

    Public Property APUHours() As Double
        Get
            ' APU totals are separate from the engine and airframe figures.
            Return m_dAPUHours
        End Get
        Set(ByVal vNewVal As Double)
            m_dAPUHours = vNewVal

        End Set
    End Property

    Public Property APUAvgHours() As Double
        Get
            ' Stored value, not computed from APUHours.
            Return m_dAPUAvgHours
        End Get
        Set(ByVal vNewVal As Double)
            m_dAPUAvgHours = vNewVal

        End Set
    End Property

    Public Property APUCycles() As Double
        Get
            ' Double, matching the other cycle fields.
            Return m_dAPUCycles
        End Get
        Set(ByVal vNewVal As Double)
            m_dAPUCycles = vNewVal

        End Set
    End Property

    Public Property APUAvgCycles() As Double
        Get
            ' Written and read as given, with no tie to APUCycles.
            Return m_dAPUAvgCycles
        End Get
        Set(ByVal vNewVal As Double)
            m_dAPUAvgCycles = vNewVal

        End Set
    End Property

    Public Property APUHourMeter() As Double
        Get
            ' APU meter reading, independent of APUHours.
            Return m_dAPUHourMeter
        End Get
        Set(ByVal vNewVal As Double)
            m_dAPUHourMeter = vNewVal

        End Set
    End Property

    'General Notes tabs
    Public Property AirframeNotes() As String
        Get
            ' Airframe notes are free text of any length the String type allows; no trimming is
            ' applied.
            Return m_sAirframeNotes
        End Get
        Set(ByVal vNewVal As String)
            m_sAirframeNotes = vNewVal

        End Set
    End Property

    Public Property Eng1Notes() As String
        Get
            ' Per-engine notes stay with their slot number, so they do not follow an engine whose
            ' details are moved to another slot.
            Return m_sEng1Notes
        End Get
        Set(ByVal vNewVal As String)
            m_sEng1Notes = vNewVal

        End Set
    End Property
    Public Property Eng2Notes() As String
        Get
            Return m_sEng2Notes
        End Get
        Set(ByVal vNewVal As String)
            m_sEng2Notes = vNewVal

        End Set
    End Property
    Public Property Eng3Notes() As String
        Get
            Return m_sEng3Notes
        End Get
        Set(ByVal vNewVal As String)
            m_sEng3Notes = vNewVal

        End Set
    End Property
    Public Property Eng4Notes() As String
        Get
            Return m_sEng4Notes
        End Get
        Set(ByVal vNewVal As String)
            m_sEng4Notes = vNewVal

        End Set
    End Property

    Public Property Prop1Notes() As String
        Get
            ' Per-propeller notes follow the same slot rule as the engine notes.
            Return m_sProp1Notes
        End Get
        Set(ByVal vNewVal As String)
            m_sProp1Notes = vNewVal

        End Set
    End Property
    Public Property Prop2Notes() As String
        Get
            Return m_sProp2Notes
        End Get
        Set(ByVal vNewVal As String)
            m_sProp2Notes = vNewVal

        End Set
    End Property
    Public Property Prop3Notes() As String
        Get
            Return m_sProp3Notes
        End Get
        Set(ByVal vNewVal As String)
            m_sProp3Notes = vNewVal

        End Set
    End Property
    Public Property Prop4Notes() As String
        Get
            Return m_sProp4Notes
        End Get
        Set(ByVal vNewVal As String)
            m_sProp4Notes = vNewVal

        End Set
    End Property

    Public Property APUNotes() As String
        Get
            ' APU notes, the last of the ten notes fields; like every other property, it stores
            ' and returns the value unchanged.
            Return m_sAPUNotes
        End Get
        Set(ByVal vNewVal As String)
            m_sAPUNotes = vNewVal

        End Set
    End Property

End Class
